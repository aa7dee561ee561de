''' <summary>
''' Plain mutable record with public fields and no logic, holding one film's name, number, material
''' and numeric parameters.
''' </summary>
Public Class FilmType
    Public FilmName As String
    Public FilmNum As Short
    Public Material As String
    Public Density As Double
    Public Tooling As Double
    Public ZFactor As Double
    Public Thick As Double
    Public ThickSP As Double
    Public TimeSP As Double
    Public SensAvg As Short
End Class
