' Sets up the main form's startup state from the OnLine flag. InitForm first shows or hides the
' instrument controls, and when online it sets the title, loads the instrument films and fetches
' the system data. If loading the films fails, the form switches to offline, and a later block
' hides the controls again and enables communication setup. It then selects the saved film in the
' combo box, or falls back to the first entry, and builds the activity table.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    Public WithEvents avgRateGraph As ITF.ITFGraph
    Public WithEvents sensorRateGraph As ITF.ITFGraph
    Public WithEvents avgThickGraph As ITF.ITFGraph
    Public WithEvents sensorThickGraph As ITF.ITFGraph
    Public WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileLog As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuFileSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupFilms As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupSystem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupSep2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSetupComm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSetupGraphs As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mnuView_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphAvgRate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphChanRate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphAvgThk As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphChanThk As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuSensorRate As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSensorThick As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuSensorFreq As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuHelpSep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents ToolStripMenuHelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mnuGraphChanFreq As System.Windows.Forms.ToolStripMenuItem

    Public Sub InitForm()
        ' These visibility settings use OnLine as it is on entry; the block at 71 repeats them in
        ' case loading the films turns the form offline in between.
        cmdStartStop.Visible = OnLine
        cmdZero.Visible = OnLine
        cmdShutter.Visible = OnLine
        cboFilms.Visible = OnLine
        lblFilm.Visible = OnLine
        lblNotFound.Visible = Not OnLine
        mbGraphUpdating = False
        If OnLine Then
            Me.Text = "SQM-160 Comm - [Ver. " & Trim(Version) & "]"
            ' If loading the films fails, the form is treated as offline, so the system data is
            ' never fetched and the offline block below runs.
            If Not loadInstrumentFilms() Then
                OnLine = False
            Else
                If OnLine Then
                    status.Text = "On Line - Fetching SQM-160 System Data"
                    ' An exception from Get160System is only shown in a message box: OnLine stays
                    ' True and the status keeps its "Fetching" text.
                    Try
                        Get160System()
                        status.Text = "On Line - Ready"
                    Catch ex As Exception
                        MsgBox("Get160 System Exception " & ex.ToString)
                    End Try
                End If
            End If
        End If
        ' An empty film list leaves the selection and filmSelected unchanged.
        If cboFilms.Items.Count > 0 Then
            Dim x As Integer = cboFilms.FindStringExact(filmSelected)
            If x >= 0 Then
                cboFilms.SelectedIndex = x
            Else
                cboFilms.SelectedIndex = 0
                filmSelected = CStr(cboFilms.SelectedItem)
            End If
        End If
        If OnLine = False Then
            Me.Text = "SQM-160 Comm - [Off Line]"
            status.Text = "Off Line - Check communications"
            mnuSetupComm.Enabled = True
            cmdStartStop.Visible = OnLine
            cmdZero.Visible = OnLine
            cmdShutter.Visible = OnLine
            cboFilms.Visible = OnLine
            lblFilm.Visible = OnLine
            lblNotFound.Visible = Not OnLine
        End If
        Try
            initActivityTable()
            ' The loop bounds are inclusive, so it adds NumChans + 1 rows; for example, NumChans =
            ' 2 gives three rows, for indexes 0, 1 and 2.
            For i As Integer = 0 To NumChans
                addActivityRow()
            Next i
        Catch ex As Exception
            MsgBox("Init Activity Table Exception " & ex.ToString)
        End Try

    End Sub


End Class
