' State of the SQM-160 stand-in and its answers to each command of the protocol.
Imports System.Globalization

Public Class Monitor

    Private Class Film
        Public Name As String
        Public Density, Tooling, ZFactor, Thick, ThickSP As Double
        Public TimeSP, SensAvg As Integer
    End Class

    Private Const SENSORS As Integer = 6
    Private Shared ReadOnly inv As CultureInfo = CultureInfo.InvariantCulture

    Private ReadOnly films(99) As Film
    Private ReadOnly sys1(10) As Double ' timebase simmode freqdisp rateres ratefilt xtool1..6
    Private ReadOnly sys2(6) As Double ' fmin fmax rmin rmax tmin tmax etch
    Private activeFilm As Integer
    Private shutterOpen As Boolean
    Private ReadOnly thickness(SENSORS - 1) As Double ' Angstrom
    Private ReadOnly clock As Stopwatch = Stopwatch.StartNew()
    Private lastUpdate As Double
    Private timeZero As Double

    ' lowest and highest value the monitor takes for each film field and system parameter
    Private Shared ReadOnly filmMin() As Double = {0.5, 10, 0.1, 0, 0, 0, 1}
    Private Shared ReadOnly filmMax() As Double = {99.99, 399, 9.99, 9999, 9999, 5999, 63}
    Private Shared ReadOnly sys1Min() As Double = {0.1, 0, 0, 0, 1, 10, 10, 10, 10, 10, 10}
    Private Shared ReadOnly sys1Max() As Double = {2, 1, 3, 1, 20, 399, 399, 399, 399, 399, 399}
    Private Shared ReadOnly sys2Min() As Double = {1, 4, -99, -99, 0, 0, 0}
    Private Shared ReadOnly sys2Max() As Double = {6, 6.5, 999, 999, 9999, 9999, 1}

    Public Sub New()
        Defaults()
    End Sub

    ''' <summary>
    ''' Factory state: 99 films of unit material on sensor 1, film 1 active, shutter closed.
    ''' </summary>
    Private Sub Defaults()
        For n As Integer = 1 To 99
            films(n) = New Film With {.Name = ("FILM " & n).PadRight(8), .Density = 1, .Tooling = 100, .ZFactor = 1,
                                      .Thick = 0.5, .ThickSP = 0, .TimeSP = 0, .SensAvg = 1}
        Next
        Array.Copy(New Double() {0.25, 0, 0, 0, 4, 100, 100, 100, 100, 100, 100}, sys1, 11)
        Array.Copy(New Double() {5, 6, 0, 100, 0, 100, 0}, sys2, 7)
        activeFilm = 1
        shutterOpen = False
        Array.Clear(thickness, 0, SENSORS)
        timeZero = clock.Elapsed.TotalSeconds
    End Sub

    ''' <summary>
    ''' Deposition rate of a sensor in A/s: while the shutter is open each sensor grows at its own
    ''' base rate scaled by the active film's tooling.
    ''' </summary>
    Private Function Rate(ByVal sensor As Integer) As Double
        If Not shutterOpen Then Return 0
        Return (1.5 + 0.25 * sensor) * films(activeFilm).Tooling / 100
    End Function

    ''' <summary>
    ''' Crystal frequency in Hz: 6 MHz less the mass loading of the film grown on it.
    ''' </summary>
    Private Function Frequency(ByVal sensor As Integer) As Double
        Return 5990000 + 1000 * sensor - 0.814 * films(activeFilm).Density * thickness(sensor)
    End Function

    Private Sub Advance()
        Dim now As Double = clock.Elapsed.TotalSeconds
        For s As Integer = 0 To SENSORS - 1
            thickness(s) += Rate(s) * (now - lastUpdate)
        Next
        lastUpdate = now
    End Sub

    ''' <summary>
    ''' Average of a per-sensor value over the sensors in the active film's sensor mask.
    ''' </summary>
    Private Function Average(ByVal value As Func(Of Integer, Double)) As Double
        Dim sum As Double, count As Integer
        For s As Integer = 0 To SENSORS - 1
            If (films(activeFilm).SensAvg And (1 << s)) <> 0 Then
                sum += value(s)
                count += 1
            End If
        Next
        Return If(count = 0, 0, sum / count)
    End Function

    Private Shared Function Fmt(ByVal value As Double, ByVal format As String) As String
        Return value.ToString(format, inv)
    End Function

    ''' <summary>
    ''' Parses space-separated numbers; Nothing unless there are exactly as many as limits and each
    ''' lies within them.
    ''' </summary>
    Private Shared Function Values(ByVal text As String, ByVal min() As Double, ByVal max() As Double) As Double()
        Dim parts() As String = text.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If parts.Length <> min.Length Then Return Nothing
        Dim result(parts.Length - 1) As Double
        For i As Integer = 0 To parts.Length - 1
            If Not Double.TryParse(parts(i), NumberStyles.Float, inv, result(i)) Then Return Nothing
            If result(i) < min(i) - 0.0000001 Or result(i) > max(i) + 0.0000001 Then Return Nothing
        Next
        Return result
    End Function

    ''' <summary>
    ''' The reply payload to one command: reply code A (done), C (bad command) or D (bad data),
    ''' followed by the data asked for.
    ''' </summary>
    Public Function Answer(ByVal command As String) As String
        SyncLock Me
            Advance()
            If command = "" Then Return "C"
            Dim arg As String = command.Substring(1)
            Select Case command(0)
                Case "@"c
                    Return "AMON VER 2.05"
                Case "J"c
                    Return "A" & SENSORS
                Case "W"c
                    Dim sb As New Text.StringBuilder("A " & Fmt(clock.Elapsed.TotalSeconds - timeZero, "F1"))
                    For s As Integer = 0 To SENSORS - 1
                        sb.Append(" " & Fmt(Rate(s), "F2") & " " & Fmt(thickness(s), "F1") & " " & Fmt(Frequency(s), "F1"))
                    Next
                    Return sb.ToString()
                Case "M"c
                    Return "A" & Fmt(Average(AddressOf Rate), "F2")
                Case "O"c
                    Return "A" & Fmt(Average(Function(s) thickness(s)) / 1000, "F3")
                Case "A"c
                    Return FilmCommand(arg)
                Case "B"c
                    Return SystemCommand(arg, sys1, sys1Min, sys1Max)
                Case "C"c
                    Return SystemCommand(arg, sys2, sys2Min, sys2Max)
                Case "D"c
                    Dim n As Integer
                    If Not Integer.TryParse(arg, n) OrElse n < 1 Or n > 99 Then Return "D"
                    activeFilm = n
                    Return "A"
                Case "S"c
                    Array.Clear(thickness, 0, SENSORS)
                    Return "A"
                Case "T"c
                    timeZero = clock.Elapsed.TotalSeconds
                    Return "A"
                Case "Z"c
                    Defaults()
                    Return "A"
                Case "U"c
                    If arg = "?" Then Return "A" & If(shutterOpen, "1", "0")
                    If arg <> "0" And arg <> "1" Then Return "D"
                    shutterOpen = (arg = "1")
                    Return "A"
                Case Else
                    Return "C"
            End Select
        End SyncLock
    End Function

    ''' <summary>
    ''' "A" + chr(48 + n) + "?" reads film n; "A" + chr(48 + n) + name and values sets it. The
    ''' name travels with underscores for spaces and is kept with spaces.
    ''' </summary>
    Private Function FilmCommand(ByVal arg As String) As String
        If arg = "" Then Return "D"
        Dim n As Integer = AscW(arg(0)) - 48
        If n < 1 Or n > 99 Then Return "D"
        If arg.Substring(1) = "?" Then
            With films(n)
                Return "A" & .Name & " " & Fmt(.Density, "F2") & " " & Fmt(.Tooling, "F0") & " " & Fmt(.ZFactor, "F2") & " " &
                       Fmt(.Thick, "F3") & " " & Fmt(.ThickSP, "F3") & " " & .TimeSP & " " & .SensAvg
            End With
        End If
        If arg.Length < 10 Then Return "D"
        Dim v() As Double = Values(arg.Substring(9), filmMin, filmMax)
        If v Is Nothing Then Return "D"
        films(n) = New Film With {.Name = arg.Substring(1, 8).Replace("_"c, " "c), .Density = v(0), .Tooling = v(1),
                                  .ZFactor = v(2), .Thick = v(3), .ThickSP = v(4), .TimeSP = CInt(v(5)), .SensAvg = CInt(v(6))}
        Return "A"
    End Function

    Private Function SystemCommand(ByVal arg As String, ByVal target() As Double, ByVal min() As Double, ByVal max() As Double) As String
        If arg = "?" Then
            Return "A" & String.Join(" ", Array.ConvertAll(target, Function(x) Fmt(x, "0.###")))
        End If
        Dim v() As Double = Values(arg, min, max)
        If v Is Nothing Then Return "D"
        Array.Copy(v, target, v.Length)
        Return "A"
    End Function
End Class
