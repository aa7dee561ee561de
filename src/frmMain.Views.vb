' Sets up the five graphs and the activity table from saved settings, prepares the data log file,
' polls the instrument on a timer, and prints or saves screen captures of the form. Request flags
' such as mbRequestFilm, mbRequestZero, mbRequestShutter and mbRequestMode are set outside this
' code and consumed by tmrUpdate_Tick, which applies them only while communication reports
' COMM_OK. initActivityRows must fill activityRows before addActivityRow places those boxes into
' the grid that initActivityTable rebuilds. When printing, screenImageIndex carries the current
' page from one PrintPage event to the next.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Colors data labels 3 to 8 with the same six line colors the graphs use, so each label
    ''' matches its trace. Each graph then gets titles, per-line ranges, grid and axis settings from
    ''' My.Settings, and applyChanges is called once per graph after all its properties are set.
    ''' </summary>
    Private Sub InitGraphs()

        'set data colors for the graphs
        _LblData_3.ForeColor = My.Settings.Line1Color
        _LblData_4.ForeColor = My.Settings.Line2Color
        _LblData_5.ForeColor = My.Settings.Line3Color
        _LblData_6.ForeColor = My.Settings.Line4Color
        _LblData_7.ForeColor = My.Settings.Line5Color
        _LblData_8.ForeColor = My.Settings.Line6Color

        Dim idx As Integer

        With avgRateGraph
            .MainTitle = My.Settings.AvgRateGraphTitle
            .XTitle = "Elapsed (mm:ss)"
            .yTitle = "Å/s"

            ' All six lines are reset and ranged even on graphs that draw fewer. Cursor and Points
            ' at 0 start each line empty, with up to MAXSAMPLES points.
            For idx = 0 To 5
                .lines(idx).Cursor = 0
                .lines(idx).Points = 0
                .lines(idx).MaxPoints = MAXSAMPLES
                .lines(idx).xMinRange = 0
                .lines(idx).xMaxRange = My.Settings.GraphXRange
                .lines(idx).yMinRange = My.Settings.AvgRateGraphYMin
                .lines(idx).yMaxRange = My.Settings.AvgRateGraphYMax
            Next


            .LineCount = 1
            .yGridSolidZero = My.Settings.AvgRateSolidYZero
            .yGridResolution = My.Settings.AvgRateGraphYGridResolution
            .yGridEnable = My.Settings.AvgRateGraphYGridEnable
            .xGridResolution = My.Settings.AvgRateGraphXGridResolution
            .xGridEnable = My.Settings.AvgRateGraphXGridEnable
            .xAxisEnabled = My.Settings.AvgRateXAxisEnable
            .xAxisTickResolution = My.Settings.AvgRateXTickResolution
            .yAxisEnabled = My.Settings.AvgRateYAxisEnable
            .yAxisTickResolution = My.Settings.AvgRateYTickResolution

            ' The rate graphs show one decimal on the y axis; the thickness and frequency graphs
            ' below use two.
            .yAxisDigits = 1
            .xAxisTextMajorInterval = My.Settings.xAxisTextMajorInterval
            .xAxisTextMinorInterval = My.Settings.xAxisTextMinorInterval
            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
        End With

        With sensorRateGraph
            .MainTitle = My.Settings.SensorRateGraphTitle
            .XTitle = "Elapsed (mm:ss)"
            .yTitle = "Å/s"

            For idx = 0 To 5
                .lines(idx).Cursor = 0
                .lines(idx).Points = 0
                .lines(idx).MaxPoints = MAXSAMPLES
                .lines(idx).xMinRange = 0
                .lines(idx).xMaxRange = My.Settings.GraphXRange
                .lines(idx).yMinRange = My.Settings.SensorRateGraphYMin
                .lines(idx).yMaxRange = My.Settings.SensorRateGraphYMax
            Next
            .yGridSolidZero = My.Settings.SensorRateSolidYZero
            .LineCount = 6

            .yGridResolution = My.Settings.SensorRateGraphYGridResolution
            .yGridEnable = My.Settings.SensorRateGraphYGridEnable
            .xGridResolution = My.Settings.SensorRateGraphXGridResolution
            .xGridEnable = My.Settings.SensorRateGraphXGridEnable
            .xAxisEnabled = My.Settings.SensorRateXAxisEnable
            .xAxisTickResolution = My.Settings.SensorRateXTickResolution
            .yAxisEnabled = My.Settings.SensorRateYAxisEnable
            .yAxisTickResolution = My.Settings.SensorRateYTickResolution

            .yAxisDigits = 1
            .xAxisTextMajorInterval = My.Settings.xAxisTextMajorInterval
            .xAxisTextMinorInterval = My.Settings.xAxisTextMinorInterval
            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
        End With

        With avgThickGraph
            .MainTitle = My.Settings.AvgThickGraphTitle
            .XTitle = "Elapsed (mm:ss)"

            ' The unit label comes from FreqDisp2 as a Short. Values 0, 1 and 3 are mapped; any
            ' other value, such as 2, matches no Case, and yTitle keeps whatever it held before.
            Select Case CShort(SQM160Comm.CommSys1.FreqDisp2)
                Case 0
                    .yTitle = "kÅ"
                Case 1
                    .yTitle = "nM"
                Case 3
                    .yTitle = "mg"
            End Select

            For idx = 0 To 5
                .lines(idx).Cursor = 0
                .lines(idx).Points = 0
                .lines(idx).MaxPoints = MAXSAMPLES
                .lines(idx).xMaxRange = My.Settings.GraphXRange

                .lines(idx).yMinRange = My.Settings.AvgThickGraphYMin
                .lines(idx).yMaxRange = My.Settings.AvgThickGraphYMax
                .lines(idx).xMinRange = 0
            Next

            .lineCount = 1
            .MainTitle = My.Settings.AvgThickGraphTitle
            .yGridSolidZero = My.Settings.AvgThickSolidYZero

            .yGridResolution = My.Settings.AvgThickGraphYGridResolution
            .yGridEnable = My.Settings.AvgThickGraphYGridEnable
            .xGridResolution = My.Settings.AvgThickGraphXGridResolution
            .xGridEnable = My.Settings.AvgThickGraphXGridEnable
            .xAxisEnabled = My.Settings.AvgThickXAxisEnable
            .xAxisTickResolution = My.Settings.AvgThickXTickResolution
            .yAxisEnabled = My.Settings.AvgThickYAxisEnable
            .yAxisTickResolution = My.Settings.AvgThickYTickResolution

            .yAxisDigits = 2
            .xAxisTextMajorInterval = My.Settings.xAxisTextMajorInterval
            .xAxisTextMinorInterval = My.Settings.xAxisTextMinorInterval
            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
        End With

        With sensorThickGraph
            .MainTitle = My.Settings.SensorThickGraphTitle
            .XTitle = "Elapsed (mm:ss)"

            ' Uses the same unit mapping as the average thickness graph, so both thickness graphs
            ' always show the same unit.
            Select Case CShort(SQM160Comm.CommSys1.FreqDisp2)
                Case 0
                    .yTitle = "kÅ"
                Case 1
                    .yTitle = "nM"
                Case 3
                    .yTitle = "mg"
            End Select
            For idx = 0 To 5
                .lines(idx).Cursor = 0
                .lines(idx).Points = 0
                .lines(idx).MaxPoints = MAXSAMPLES
                .lines(idx).xMinRange = 0
                .lines(idx).xMaxRange = My.Settings.GraphXRange
                .lines(idx).yMinRange = My.Settings.SensorThickGraphYMin
                .lines(idx).yMaxRange = My.Settings.SensorThickGraphYMax
            Next
            ' The sensor thickness graph draws all six lines, one per sensor color.
            .LineCount = 6
            .MainTitle = My.Settings.SensorThickGraphTitle
            .yGridSolidZero = My.Settings.SensorThickSolidYZero

            .xGridResolution = My.Settings.SensorThickGraphXGridResolution
            .yGridEnable = My.Settings.SensorThickGraphYGridEnable
            .xGridEnable = My.Settings.SensorThickGraphXGridEnable
            .xAxisEnabled = My.Settings.SensorThickXAxisEnable
            .xAxisTickResolution = My.Settings.SensorThickXTickResolution
            .yAxisEnabled = My.Settings.SensorThickYAxisEnable
            .yAxisTickResolution = My.Settings.SensorThickYTickResolution

            .yGridEnable = My.Settings.SensorThickGraphYGridEnable
            .yGridResolution = My.Settings.SensorThickGraphYGridResolution
            .yAxisDigits = 2
            .xAxisTextMajorInterval = My.Settings.xAxisTextMajorInterval
            .xAxisTextMinorInterval = My.Settings.xAxisTextMinorInterval
            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
        End With

        With frequencyGraph
            .MainTitle = My.Settings.FrequencyGraphTitle
            .XTitle = "Elapsed (mm:ss)"
            .yTitle = "MHz"
            For idx = 0 To 5
                .lines(idx).Cursor = 0
                .lines(idx).Points = 0
                .lines(idx).MaxPoints = MAXSAMPLES
                .lines(idx).xMinRange = 0
                .lines(idx).xMaxRange = My.Settings.GraphXRange
                .lines(idx).yMinRange = My.Settings.FrequencyGraphYMin
                .lines(idx).yMaxRange = My.Settings.FrequencyGraphYMax
            Next
            .LineCount = 6
            .MainTitle = My.Settings.FrequencyGraphTitle
            .yGridSolidZero = My.Settings.FrequencySolidYZero
            .xGridResolution = My.Settings.FrequencyGraphXGridResolution
            .yGridEnable = My.Settings.FrequencyGraphYGridEnable
            .xGridEnable = My.Settings.FrequencyGraphXGridEnable
            .xAxisEnabled = My.Settings.FrequencyXAxisEnable
            .xAxisTickResolution = My.Settings.FrequencyXTickResolution
            .yAxisEnabled = My.Settings.FrequencyYAxisEnable
            .yAxisTickResolution = My.Settings.FrequencyYTickResolution
            .yGridEnable = My.Settings.FrequencyGraphYGridEnable
            .yGridResolution = My.Settings.FrequencyGraphYGridResolution
            .yAxisDigits = 2
            .xAxisTextMajorInterval = My.Settings.xAxisTextMajorInterval
            .xAxisTextMinorInterval = My.Settings.xAxisTextMinorInterval
            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
        End With
    End Sub
	
	''' <summary>
	''' Prepares gsLogFile for a new run according to gnLogType. If the resulting file is over the
	''' size limit, offers to delete it, then stamps gfLastLog with the current Timer value, which
	''' counts seconds since midnight.
	''' </summary>
	Public Sub InitDataLog()
		
		Dim delimPosn As Integer
		Dim fileEnd As String
		Dim baseName As String
		Dim fInfo As System.IO.FileInfo
        ' LOG_OVERWRITE overwrites one file each run, LOG_APPEND appends to it, LOG_BYRUNNUM writes
        ' a separate numbered file per run.
        Select Case gnLogType
            Case LOG_OVERWRITE
                System.IO.File.Delete(gsLogFile)
            Case LOG_APPEND
                'Let the append function create the file if it doesn't exist
            Case LOG_BYRUNNUM
                ' A suffix counts as an extension only if the last dot is followed by at most
                ' three characters. Example: "data.txt" gives delimPosn 4 and 8-4=4, so the name
                ' becomes "data" and the extension ".txt"; run 7 then gives "data_007.txt".
                ' "data.backup" gives 11-4=7, so the whole name is kept and ".log" is added:
                ' "data.backup_007.log".
                delimPosn = gsBaseLogFilename.LastIndexOf(".")

                fileEnd = ".log"
                If delimPosn >= 0 And gsBaseLogFilename.Length - delimPosn <= 4 Then
                    baseName = gsBaseLogFilename.Substring(0, delimPosn)
                    fileEnd = gsBaseLogFilename.Substring(delimPosn, gsBaseLogFilename.Length - delimPosn)
                Else
                    ' With no dot, LastIndexOf returns -1 and the whole base name is used with the
                    ' ".log" ending.
                    baseName = gsBaseLogFilename
                End If

                ' The "000" format pads the run number to at least three digits (7 becomes "007");
                ' 1234 stays "1234".
                gsLogFile = baseName & "_" & glRunNumber.ToString("000") & fileEnd
                If System.IO.File.Exists(gsLogFile) Then
                    System.IO.File.Delete(gsLogFile)
                End If
        End Select

        ' Check to see if the file has exceeded 1 Mbytes.
        If System.IO.File.Exists(gsLogFile) Then
            fInfo = New System.IO.FileInfo(gsLogFile)
            ' The limit is 1,000,000 bytes. LOG_OVERWRITE and LOG_BYRUNNUM have already deleted the
            ' file, so in practice this check hits append mode.
            If fInfo.Length > 1000000 Then
                ' Lets pending window messages run before the modal prompt appears.
                System.Windows.Forms.Application.DoEvents()
                If MsgBox("Log file size is " & fInfo.Length & ". Delete?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    System.IO.File.Delete(gsLogFile)
                End If
            End If
        End If

        gfLastLog = DateAndTime.Timer

    End Sub
	
	''' <summary>
	''' Formats a thickness with fewer decimals as its magnitude grows: 5.1234 gives "5.123", 42.5
	''' gives "42.50", and 123.456 gives "123.5". Values of 1000 and above also use one decimal.
	''' Negative values fall under "&lt; 10.0" and get three decimals.
	''' </summary>
	Private Function ThkString(ByVal dValue As Double) As String
		
		Select Case dValue
			
			Case Is < 10.0
				ThkString = dValue.ToString("F3")
			Case Is < 100.0
				ThkString = dValue.ToString("F2")
			Case Is < 1000.0
				ThkString = dValue.ToString("F1")
			Case Else
				ThkString = dValue.ToString("F1")
				
		End Select
		
	End Function
		
    ''' <summary>
    ''' On each tick with the port online and status COMM_OK, reads the instrument and then services
    ''' pending requests in a fixed order: film, zero, shutter, then shutter caption and mode. A
    ''' shutter request can therefore raise mbRequestMode and have it applied in the same tick. Any
    ''' exception stops the timer, so the error is reported once instead of on every tick.
    ''' </summary>
    Private Sub tmrUpdate_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrUpdate.Tick

        Try

            If SQM160Comm.OnLine Then
                Select Case SQM160Comm.CommStatus
                    Case COMM_OK 'Run mode, fetching data
                        ReadSQM()
                        If mbRequestFilm Then
                            Dim iFilm As Short
                            ' The combo index is zero-based and films are numbered from 1. With
                            ' nothing selected, the index is -1 and iFilm becomes 0.
                            iFilm = cboFilms.SelectedIndex + 1
                            filmSelected = cboFilms.SelectedItem
                            SQM160Comm.ActiveFilm = iFilm
                            SQM160Comm.Get160Film(iFilm, iFilm)
                            Me.UpdateDisplays()
                            ' The flag is cleared only after the film is fetched and the displays
                            ' are updated. If either step throws, the Catch stops the timer and
                            ' the request stays pending.
                            mbRequestFilm = False
                        End If
                        If mbRequestZero Then
                            ZeroReadings()
                            ZeroTime()
                            ZeroAll()
                            ' The same rule applies here: the zero request stays set if any of the
                            ' three zeroing calls throws.
                            mbRequestZero = False
                        End If
                        If mbRequestShutter Then
                            ' The toggle reads mnLocalShutter, which is refreshed from Shutter
                            ' only while RunMode is not LOAD_MODE.
                            If mnLocalShutter = 0 Then
                                Shutter = 1
                                ' Opening the shutter in batch mode also requests a mode change,
                                ' which the block below applies in this same tick, moving RunMode
                                ' from STOP_MODE to RUN_MODE.
                                If RunMode = STOP_MODE Then 'batch mode
                                    mbRequestMode = True
                                End If

                            Else
                                Shutter = 0
                            End If
                            mbRequestShutter = False
                        End If
                        ' In LOAD_MODE, the button caption and any pending mode request are left
                        ' untouched.
                        If RunMode <> LOAD_MODE Then
                            ' Takes the current shutter state for both the toggle and the button
                            ' caption. A nonzero value means the shutter is open and the button
                            ' offers to close it.
                            mnLocalShutter = Shutter
                            If mnLocalShutter > 0 Then
                                cmdShutter.Text = "Close Shutter"
                            Else
                                cmdShutter.Text = "Open Shutter"
                            End If
                            ' Switches between STOP_MODE and RUN_MODE. Any RunMode other than
                            ' STOP_MODE, apart from LOAD_MODE, which never reaches here, becomes
                            ' STOP_MODE.
                            If mbRequestMode Then
                                mbRequestMode = False
                                If RunMode = STOP_MODE Then 'batch mode
                                    RunMode = RUN_MODE
                                Else
                                    RunMode = STOP_MODE
                                End If

                            End If

                        End If
                    ' After a timeout, communication is reinitialized on every tick until the
                    ' status changes, except in LOAD_MODE.
                    Case COMM_TIMEOUT 'Comm Error - try re-initializing
                        If RunMode <> LOAD_MODE Then
                            CommInit()
                        End If
                    Case Else ' break out the error
                        CommStatus = COMM_OK
                End Select
            Else 'comm port is not open
                ' RUN_MODE with the port closed is treated as a restart request. It is reset to
                ' STOP_MODE before CommInit.
                If RunMode = RUN_MODE Then 'flag to restart
                    RunMode = STOP_MODE
                    CommInit()
                End If
            End If

        Catch ex As System.Exception
            ' The timer is stopped before the message box appears. A Windows Forms timer keeps
            ' ticking while a modal box is open, so without this the same error could be reported
            ' repeatedly.
            tmrUpdate.Stop()
            MsgBox(ex.ToString, MsgBoxStyle.Exclamation, "Critical Error - STOPPING all operations")

        End Try

    End Sub
	
	''' <summary>
	''' Builds one borderless or bordered TextBox with the given text, read-only flag, border,
	''' alignment and font style. It uses an 8-point "System" font and a height of 27. The box is
	''' not placed on any container; the caller does that.
	''' </summary>
	Private Function tbox(ByVal text As String, ByVal ronly As Boolean, ByVal fstyle As System.Drawing.FontStyle, ByVal bstyle As System.Windows.Forms.BorderStyle, ByVal halign As System.Windows.Forms.HorizontalAlignment) As System.Windows.Forms.TextBox
		
		Dim tb As System.Windows.Forms.TextBox
		
		tb = New System.Windows.Forms.TextBox
		
		tb.Text = ""
		tb.ReadOnly = ronly
		tb.BorderStyle = bstyle
		tb.Height = 27
		tb.TextAlign = halign
		tb.Text = text
		
		tb.Font = New System.Drawing.Font("System", 8, fstyle, System.Drawing.GraphicsUnit.Point)
		
		tbox = tb
		
	End Function
	
	''' <summary>
	''' Creates all 28 activity boxes in activityRows, 7 rows by 4 columns (name, frequency, rate,
	''' thickness). Row 0 is the average, with bold text and bordered rate and thickness cells; rows
	''' 1 to 6 are labeled "Sensor 1" to "Sensor 6". The boxes only become visible once
	''' addActivityRow adds them to the grid.
	''' </summary>
	Private Sub initActivityRows()

        Dim idx As Integer
		
		activityRows(0, 0) = tbox("Average", True, System.Drawing.FontStyle.Bold, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.HorizontalAlignment.Right)
		activityRows(0, 1) = tbox("", True, System.Drawing.FontStyle.Regular, Windows.Forms.BorderStyle.None, System.Windows.Forms.HorizontalAlignment.Right)
        activityRows(0, 2) = tbox("", True, System.Drawing.FontStyle.Bold, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.HorizontalAlignment.Right)
        activityRows(0, 3) = tbox("", True, System.Drawing.FontStyle.Bold, System.Windows.Forms.BorderStyle.FixedSingle, System.Windows.Forms.HorizontalAlignment.Right)
        For idx = 1 To 6
            activityRows(idx, 0) = tbox("Sensor " & idx, True, System.Drawing.FontStyle.Regular, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.HorizontalAlignment.Right)
            activityRows(idx, 1) = tbox("", True, System.Drawing.FontStyle.Regular, Windows.Forms.BorderStyle.None, System.Windows.Forms.HorizontalAlignment.Right)
            activityRows(idx, 2) = tbox("", True, System.Drawing.FontStyle.Regular, Windows.Forms.BorderStyle.None, System.Windows.Forms.HorizontalAlignment.Right)
            activityRows(idx, 3) = tbox("", True, System.Drawing.FontStyle.Regular, Windows.Forms.BorderStyle.None, System.Windows.Forms.HorizontalAlignment.Right)
        Next

    End Sub
	''' <summary>
	''' Rebuilds the activity grid from empty: it removes all rows and controls, resets
	''' activityRowCount to 0, and adds an 18-pixel header row of four bold 12-point labels at row
	''' 0. Calls to addActivityRow after this start again at activityRows row 0, placed just below
	''' the header.
	''' </summary>
	Public Sub initActivityTable()
		
		Dim aFont As System.Drawing.Font
		Dim idx As Integer
        
		idx = 0
		
		activityGrid.RowStyles.Clear()
		activityRowCount = 0
		activityGrid.Controls.Clear()
		activityGrid.GrowStyle = Windows.Forms.TableLayoutPanelGrowStyle.AddRows
		activityGrid.CellBorderStyle = Windows.Forms.TableLayoutPanelCellBorderStyle.Single
		activityGrid.BackColor = Me.BackColor
		
		' The header is inserted at position 0, so each later RowStyles.Add returns an index one
		' higher than the activityRows row being shown.
		activityGrid.RowStyles.Insert(0, New Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18))
		
		aFont = New System.Drawing.Font("System", 12, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
		
		For idx = 0 To 3
			activityHeader(idx) = New Label()
			activityHeader(idx).BackColor = activityGrid.BackColor
			
			Select Case idx
				Case 0
					activityHeader(idx).Text = "Name"
				Case 1
					activityHeader(idx).Text = "Freq (Hz)"
				Case 2
					activityHeader(idx).Text = "Rate (A/s)"
                Case 3
                    activityHeader(idx).Text = "Thick (kA)"
            End Select
			
            ' Right-aligned headers line up with the right-aligned text boxes in the columns
            ' below.
            activityHeader(idx).TextAlign = ContentAlignment.MiddleRight
            activityHeader(idx).Font = aFont
			
			activityGrid.Controls.Add(activityHeader(idx), idx, 0)
		Next
		
	End Sub
	''' <summary>
	''' Appends the next prepared row of activityRows to the grid and returns that row's
	''' activityRows index, which is the count before it is incremented. Example: after
	''' initActivityTable, the first call returns 0, RowStyles.Add returns 1, and the average row
	''' lands at grid row 1. The count becomes 1 and the height becomes 21 + 26 = 47.
	''' </summary>
	Public Function addActivityRow() As Integer
		
		Dim rowIdx As Integer
		Dim thisRowIdx As Integer
		Dim colIdx As Integer
		
		'increment row count and add new row
		addActivityRow = activityRowCount
		thisRowIdx = activityRowCount
		rowIdx = activityGrid.RowStyles.Add(New Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25))
		
		'add new labels controls to tableLayoutPanel
		For colIdx = 0 To 3
			activityGrid.Controls.Add(activityRows(thisRowIdx, colIdx), colIdx, rowIdx)
		Next 
		
		activityRowCount = activityRowCount + 1
		
		'resize activity table
		activityGrid.Height = 21 + (activityRowCount * 26)
		
	End Function
	
	''' <summary>
	''' Opens the print dialog preset with the previously chosen printer, if any. It stores the
	''' choice only on OK, so Cancel keeps the earlier selection, which may still be Nothing. It is
	''' invoked from mnuPrint_Click.
	''' </summary>
	Private Sub SelectPrinterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim PrintDialog1 As New PrintDialog
        PrintDialog1.AllowCurrentPage = True
        PrintDialog1.UseEXDialog = True

        If IsNothing(selectedPrinter) = False Then
            PrintDialog1.PrinterSettings = selectedPrinter
        End If

        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            selectedPrinter = PrintDialog1.PrinterSettings

        End If

    End Sub

    ''' <summary>
    ''' If no printer has been chosen yet, asks for one first. Printing happens only if a printer is
    ''' then known, so cancelling that first dialog prints nothing.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click
        If IsNothing(selectedPrinter) Then
            SelectPrinterToolStripMenuItem_Click(Nothing, Nothing)
        End If
        If IsNothing(selectedPrinter) = False Then
            PrintAllForms()
        End If

    End Sub


    Private Sub CurentViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CurentViewToolStripMenuItem.Click
        ' Errors from SaveThisForm are silently ignored and the menu click returns normally.
        On Error Resume Next

        ' Lets the closed menu's screen area repaint before SaveThisForm runs.
        Application.DoEvents()
        SaveThisForm()


    End Sub

    Private Sub AllViewsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AllViewsToolStripMenuItem.Click
        ' As with the current-view save, errors from SaveAllForms are ignored, and the closed menu
        ' is repainted before saving.
        On Error Resume Next

        Application.DoEvents()
        SaveAllForms()
    End Sub

    ''' <summary>
    ''' Uses a save dialog only to choose a folder for captures and stores that folder in
    ''' My.Settings.CaptureFolder. Cancel or an empty name leaves the setting unchanged.
    ''' </summary>
    Private Sub SaveInFolderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveInFolderToolStripMenuItem.Click

        Dim saveFileDialog1 As New SaveFileDialog
        Dim folder As String
        With saveFileDialog1
            .Title = "Capture to File Location"
            .Filter = "Capture files (*.jpg)|*.jpg"
            .FilterIndex = 1
            .DefaultExt = "jpg"
            .CheckPathExists = True
            .InitialDirectory = My.Settings.CaptureFolder
            .FileName = "Capture To Here.jpg"

            ' The dialog only picks a folder; the typed file name is dropped and only the part
            ' before the last separator is stored.
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                If saveFileDialog1.FileName <> "" Then

                    Dim index As Integer

                    folder = .FileName()
                    ' Example: "D:\shots\Capture To Here.jpg" has its last separator at 8, so
                    ' "D:\shots" is stored.
                    index = folder.LastIndexOf(System.IO.Path.DirectorySeparatorChar)

                    ' With no separator, or one only at position 0, the whole name is stored as
                    ' the folder.
                    If index > 0 Then
                        folder = folder.Substring(0, index)
                    End If
                    My.Settings.CaptureFolder = folder
                End If
            End If

        End With

    End Sub

    ' Creates a Bitmap and copies the current screen into it
    Private Function CaptureScreen() As Bitmap
        ' a newly shown view, and what a closed dialog or menu uncovered, paint from the message queue
        Application.DoEvents()

        ' The Graphics from the form is used only to give the new bitmap the screen's resolution.
        ' The bitmap is sized to the form's outer bounds, including the border and title bar.
        Dim myGraphics As Graphics = Me.CreateGraphics()
        Dim s As Size = Me.Size
        screenImage = New Bitmap(s.Width, s.Height, myGraphics)
        Dim memoryGraphics As Graphics = Graphics.FromImage(screenImage)
        ' Copies screen pixels starting at the form's screen position, so anything lying on top of
        ' the form at that moment is captured too.
        memoryGraphics.CopyFromScreen(Me.Location.X, Me.Location.Y, 0, 0, s)
        ' Both Graphics objects are released here. The bitmap itself stays referenced by
        ' screenImage and is also returned.
        memoryGraphics.Dispose()
        myGraphics.Dispose()
        CaptureScreen = screenImage
    End Function
    ''' <summary>
    ''' Handles each PrintPage event, fitting one stored image into the page margins while keeping
    ''' its aspect ratio. The image is anchored at the margin's top-left corner.
    ''' </summary>
    Private Sub pd_PrintPages(ByVal sender As Object, _
                      ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' Pages print from screenImageIndex. PRINT_CURRENT prints only screenImage as one page.
        ' Starting at 0 steps through six stored images, one per page, then resets the index to
        ' 0.
        Dim imageRec As RectangleF
        Dim screenRatio As Single
        imageRec = ev.MarginBounds
        ' Each image is fitted by comparing its height-to-width ratio with the margin's. Example:
        ' margins of 650x900 give 1.385. A 1024x768 image has 0.75, which is smaller, so the width
        ' stays 650 and the height becomes 487.5. An image with ratio 2 keeps the height of 900
        ' and is narrowed to 450.
        screenRatio = (imageRec.Height / imageRec.Width)
        Dim imageRatio As Single


        Select Case screenImageIndex

            Case PRINT_CURRENT

                ' In VB, "/" is floating-point division even on integers, so 768/1024 gives 0.75
                ' rather than 0.
                imageRatio = (screenImage.Height / screenImage.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImage, imageRec)
                ' The index is left at PRINT_CURRENT, so each print job that starts with this
                ' value prints just the one page.
                ev.HasMorePages = False


            Case 0 'Activity

                imageRatio = (screenImageActivity.Height / screenImageActivity.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImageActivity, imageRec)
                ' Each stored-image case advances the index and requests another page, so a single
                ' print job walks through the activity view, both rate graphs, both thickness
                ' graphs and the frequency graph in that order.
                screenImageIndex = 1
                ev.HasMorePages = True
            Case 1 'Average Rate
                imageRatio = (screenImageAvgRate.Height / screenImageAvgRate.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImageAvgRate, imageRec)
                screenImageIndex = 2
                ev.HasMorePages = True
            Case 2 'Channel rate

                imageRatio = (screenImageChanRate.Height / screenImageChanRate.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImageChanRate, imageRec)
                screenImageIndex = 3
                ev.HasMorePages = True
            Case 3 'Average Thickness

                imageRatio = (screenImageAvgThick.Height / screenImageAvgThick.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImageAvgThick, imageRec)
                screenImageIndex = 4
                ev.HasMorePages = True
            Case 4 'Channel Thickness

                imageRatio = (screenImageChanThick.Height / screenImageChanThick.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImageChanThick, imageRec)
                screenImageIndex = 5
                ev.HasMorePages = True

            Case 5 'Frequency
                imageRatio = (screenImageFrequency.Height / screenImageFrequency.Width)
                If imageRatio < screenRatio Then
                    imageRec.Height = imageRec.Width * imageRatio
                Else
                    imageRec.Width = imageRec.Height / imageRatio
                End If
                ev.Graphics.DrawImage(screenImageFrequency, imageRec)
                screenImageIndex = 0
                ' Ending the document here, with the index back at 0, makes six pages per job; the
                ' next all-views print starts again at the activity image.
                ev.HasMorePages = False
        End Select

    End Sub

End Class
