' Holds the program's shared constants and Public fields for run modes, link types, logging,
' display and graph selection, input limits and help topics, and a few helpers. The setup-file
' property keeps its value in memory and also writes it to the registry through SaveSetting.
' DiffSeconds and TimeDiff turn two times into seconds, and ShowFileName shortens a path for
' display.
Imports VB = Microsoft.VisualBasic

Module modUtil
    ''' <summary>
    ''' There are two sets of mode constants with different numbering: stop is 1 here but MODE_STOP
    ''' is 0, so a mode value must only be compared against constants from the same set.
    ''' </summary>
    Public Const LOAD_MODE As Short = 0
    Public Const STOP_MODE As Short = 1
    Public Const RUN_MODE As Short = 2
    Public Const CLOSE_MODE As Short = 3

    Public Const COMM_RS232 As Short = 0
    Public Const COMM_USB As Short = 1
    Public Const COMM_ENET As Short = 2

    Public gsLogFile As String
    Public gsBaseLogFilename As String
    Public gnLogType As Integer
    Public glLogStart As Long
    Public glLogEnd As Long
    Public gsloginterval As Single
    Public gbDataLogBound As Boolean
    Public gfLastLog As Single

    Public Const LOG_NONE As Short = 0
    Public Const LOG_OVERWRITE As Short = 1
    Public Const LOG_APPEND As Short = 2
    Public Const LOG_BYRUNNUM As Short = 3

    ''' <summary>
    ''' These bounds differ from DENS_MIN/DENS_MAX and ZFAC_MAX further down, so which pair a check
    ''' uses decides the result: a density of 0.3 passes 0.2–99.99 but fails 0.5–99.99.
    ''' </summary>
    Public Const MINDENSITY As Single = 0.5!
    Public Const MAXDENSITY As Single = 99.99!
    Public Const MINZFACTOR As Single = 0.1!
    Public Const MAXZFACTOR As Single = 10.0!

    Public Const ET_DATA As Integer = 0
    Public Const AVG_RATE_DATA As Integer = 1
    Public Const THICK_DATA As Integer = 2

    Public Const INST_STATERR As Integer = 92
    Public Const INST_RCVERR As Integer = 97
    Public Const INST_TOERR As Integer = 98

    Public Const PRINT_CURRENT As Short = -1

    Public Const ACTIVITY_GRID As Short = 0
    Public Const AVG_RATE_GRAPH As Short = 1
    Public Const CHAN_RATE_GRAPH As Short = 2
    Public Const AVG_THK_GRAPH As Short = 3
    Public Const CHAN_THK_GRAPH As Short = 4
    Public Const FREQUENCY_GRAPH As Short = 5

    Public Const RATE_DISPLAY As Short = 1
    Public Const THICK_DISPLAY As Short = 2
    Public Const FREQ_DISPLAY As Short = 3

    Public Const MAXSAMPLES As Integer = 500

    Public glRunMode As Integer
    Public gdPeriod As Double
    Public glLastShown As Integer
    Public gdFreqMax As Double
    Public gdFreqMin As Double
    Public gdFreqInit As Double
    Public glUnits As Integer
    Public glRate As Integer
    Public glRateFmt As String
    Public gnOnTop As Short
    Public gbEditLocked As Short
    Public glIniVer As Integer
    Public glRunNum As Integer
    Public gsCurrentLogFile As String
    Public glLogEnabled As Integer
    Public gdLogInterval As Double
    Public gdLastLog As Integer
    Public glXRange As Integer
    Public glXUnits As Integer
    Public glXScroll As Integer

    Public Const MODE_STOP As Short = 0
    Public Const MODE_RUN As Short = 1
    Public Const MODE_PAUSE As Short = 2

    Public Const PER_MIN As Double = 0.1
    Public Const PER_MAX As Short = 2
    Public Const DENS_MIN As Double = 0.2
    Public Const DENS_MAX As Double = 99.99
    Public Const ZFAC_MIN As Double = 0.1
    Public Const ZFAC_MAX As Double = 9.99
    Public Const TOOL_MIN As Short = 0
    Public Const TOOL_MAX As Short = 999

    Public Const OPEN_DIALOG As Short = 0
    Public Const SAVE_DIALOG As Short = 1

    Public Const HELP_CONTEXT As Short = 1
    Public Const HELP_QUIT As Short = 2
    ''' <summary>
    ''' HELP_INDEX and HELP_CONTENTS are both 3, and HELP_SETINDEX and HELP_SETCONTENTS are both 5,
    ''' so these pairs cannot be told apart by value.
    ''' </summary>
    Public Const HELP_INDEX As Short = 3
    Public Const HELP_CONTENTS As Short = 3
    Public Const HELP_HELPONHELP As Short = 4
    Public Const HELP_SETINDEX As Short = 5
    Public Const HELP_SETCONTENTS As Short = 5
    Public Const HELP_CONTEXTPOPUP As Short = 8
    Public Const HELP_FORCEFILE As Short = 9
    Public Const HELP_KEY As Short = 257
    Public Const HELP_COMMAND As Short = 258
    Public Const HELP_PARTIALKEY As Short = 261
    Public Const HELP_FINDER As Integer = 11

    Public Const HELP_INTRO As Short = 20
    Public Const HELP_INSTALL As Short = 40
    Public Const HELP_MENU As Short = 120
    Public Const HELP_OPERATE As Short = 140
    Public Const HELP_READING As Short = 160
    Public Const HELP_MATERIAL As Short = 180
    Public Const HELP_TABLE As Short = 190
    Public Const HELP_SETUP As Short = 220
    Public Const HELP_GRAPH As Short = 240
    Public Const HELP_HELP As Short = 400

    Public glRunNumber As Integer = 0
    ''' <summary>
    ''' An upper bound of 3 gives four elements, indexed 0 to 3.
    ''' </summary>
    Public gsGraphFile(3) As String
    Public glYMin(3) As Integer
    Public glYMax(3) As Integer

    '********************************************************************
    '   Purpose:    Demostration Program for the SQM160

    '   Inputs:     None.

    '   Outputs:    None.

    '   Calls:      None.
    '********************************************************************
    Sub aaRevisions()
    End Sub

    Public Sub OpenHelpContents()
        ' On any error the message box names the routine, and Resume L0 then leaves the sub.
        On Error GoTo L1
L0:
        Exit Sub
L1:
        MsgBox("Error: " & CStr(VB.Err.Number) & ". " & VB.Err.Description, MsgBoxStyle.OkOnly, "OpenContents")
        Resume L0
    End Sub

    Dim msSetupFile As String

    ''' <summary>
    ''' The getter returns only the in-memory field and never reads the registry, so it stays empty
    ''' until a value is assigned. The setter stores the value under the application title, section
    ''' "Setup File", key "Setup".
    ''' </summary>
    Public Property SetupFile() As String
        Get
            SetupFile = msSetupFile
        End Get
        Set(ByVal Value As String)
            msSetupFile = Value
            SaveSetting(My.Application.Info.Title, "Setup File", "Setup", msSetupFile)
        End Set
    End Property

    Public DBFileName As String

    Public Sub SelectControl(ByRef Ctrl As TextBox)
        If TypeOf (Ctrl) Is TextBox Then
            ' Selects all the text; an empty box is left unchanged.
            If VB.Len(Ctrl.Text) > 0 Then
                Ctrl.SelectionStart = 0
                Ctrl.SelectionLength = VB.Len(Ctrl.Text)
            End If
        End If
    End Sub

    '===================================================================
    Public Function DiffSeconds(ByVal datDay1 As Date, ByVal datDay2 As Date) As Integer
        ' Return the time difference in seconds between 2 times
        Dim sngDiff As Double

        ' Times 90 seconds apart give (0.00104167 days) × 86400 = 90. The result is negative when
        ' datDay2 is earlier. CInt rounds to the nearest whole second and overflows past about 68
        ' years of difference. That overflow is caught, a message is shown, and the function
        ' returns 0.
        Try
            '  Compute the difference in seconds
            '  Since Oa dates are in decimal day units multiply the day difference by 86400 to
            '  convert to seconds
            sngDiff = (datDay2.ToOADate - datDay1.ToOADate()) * 86400.0#
            DiffSeconds = CInt(sngDiff)
        Catch ex As Exception
            MsgBox("Error: " & CStr(VB.Err.Number) & ". " & VB.Err.Description, MsgBoxStyle.OkOnly, "DiffSeconds")
        End Try
    End Function

    Public Function ShowFileName(ByRef sFileName As String) As String

        Try
            Dim sPath As String
            Dim nPosition As Integer
            ' With no backslash, LastIndexOf gives -1, which is clamped to 0. The folder is then
            ' "", so the whole name is returned unchanged.
            nPosition = sFileName.LastIndexOf("\")
            If (nPosition < 0) Then nPosition = 0
            sPath = sFileName.Substring(0, nPosition)
            ' A file in the application folder, or with no folder, shows its name alone.
            If (UCase(sPath) = UCase(My.Application.Info.DirectoryPath) Or sPath = "") Then
                ShowFileName = sFileName.Substring(sFileName.LastIndexOf("\") + 1)
            Else
                ' A path outside the application folder is shortened only above 30 characters. For
                ' example, "C:\Measurements\Project\runs\log.txt" (36 characters) becomes
                ' "C:\Measure...\log.txt", while a 20-character path is returned whole.
                If (Len(sFileName) > 30) Then
                    ShowFileName = VB.Left(sFileName, 10) & "...\" & sFileName.Substring(sFileName.LastIndexOf("\") + 1)
                Else
                    ShowFileName = sFileName
                End If
            End If
        Catch ex As Exception
            ' Any exception, such as a null name, yields an empty string instead of an error.
            ShowFileName = ""
        End Try
    End Function


    Public Function TimeDiff(ByVal TimeStart As Single, ByVal TimeEnd As Single) As Single
        ' Return the time difference in seconds between 2 times, allowing for a midnight rollover

        If TimeStart > TimeEnd Then
            TimeEnd = TimeEnd + (24.0# * 60 * 60)
        End If
        Return TimeEnd - TimeStart

    End Function


End Module
