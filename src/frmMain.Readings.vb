' Takes readings from the instrument, shows them, graphs them and logs them, and handles this
' form's menus and mode changes. ReadSQM fetches a reading, sets the update timer's interval and
' stores the reading in column Sample of AvgData and ChData. It then calls UpdateDisplays, and in
' RUN_MODE it also calls UpdateDataLog and UpdateGraph. UpdateGraph uses PlotData to push the
' columns between LastSample and Sample to the graphs. Sample, StartSample, LastSample and
' RollOver together describe a circular buffer, which ZeroAll and InitGraph reset. The RunMode
' setter drives the enabled controls, the timer, run numbering and the log's Start and End lines,
' while the buttons only raise request flags.
Option Strict Off
Option Explicit On
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties all five graphs, giving each line an x range of 0 to 60. It then matches the sensor
    ''' lines to the active film's SensAvg mask and sets LastSample so the next UpdateGraph replots
    ''' what the buffer still holds. CommFilm must already exist, because the mask is read from
    ''' CommFilm(ActiveFilm).
    ''' </summary>
    Public Sub InitGraph()
        Dim chanBit, i As Short

        With avgRateGraph
            .lineCount = 1
            .setToolTip("")
            .yAxisDigits = 2
            .resetRange()
            ' All six line slots are cleared even on graphs whose lineCount is 1.
            For i = 0 To 5
                .lines(i).numPoints = 0
                .lines(i).points = 0
                .lines(i).cursor = 0
                .lines(i).xMinRange = 0
                .lines(i).xMaxRange = 60
            Next
            .applyChanges()
            .Invalidate()
        End With

        With sensorRateGraph
            .lineCount = 6
            .setToolTip("")
            .yAxisDigits = 2
            .resetRange()
            For i = 0 To 5
                .lines(i).numPoints = 0
                .lines(i).points = 0
                .lines(i).cursor = 0
                .lines(i).xMinRange = 0
                .lines(i).xMaxRange = 60
            Next
            .applyChanges()
            .Invalidate()
        End With

        With avgThickGraph
            .lineCount = 1
            .setToolTip("")
            .yAxisDigits = 2
            .resetRange()
            For i = 0 To 5
                .lines(i).numPoints = 0
                .lines(i).points = 0
                .lines(i).cursor = 0
                .lines(i).xMinRange = 0
                .lines(i).xMaxRange = 60
            Next
            .applyChanges()
            .Invalidate()
        End With

        With sensorThickGraph
            .lineCount = 6
            .setToolTip("")
            .yAxisDigits = 2
            .resetRange()
            For i = 0 To 5
                .lines(i).numPoints = 0
                .lines(i).points = 0
                .lines(i).cursor = 0
                .lines(i).xMinRange = 0
                .lines(i).xMaxRange = 60
            Next
            .applyChanges()
            .Invalidate()
        End With

        With frequencyGraph
            .lineCount = 6
            .setToolTip("")
            .yAxisDigits = 2
            .resetRange()
            For i = 0 To 5
                .lines(i).numPoints = 0
                .lines(i).points = 0
                .lines(i).cursor = 0
                .lines(i).xMinRange = 0
                .lines(i).xMaxRange = 60
            Next
            .applyChanges()
            .Invalidate()
        End With

        ' enable only the sensor lines that are used by the active film
        If ChEnBl <> CommFilm(ActiveFilm).SensAvg Then
            ' ChEnBl caches the mask, so the enabled flags are only rewritten when the active
            ' film's SensAvg differs from the cached value.
            ChEnBl = CommFilm(ActiveFilm).SensAvg
            chanBit = 1
            For i = 0 To 5
                If (chanBit And ChEnBl) = chanBit Then
                    sensorRateGraph.lines(i).enabled = True
                    sensorThickGraph.lines(i).enabled = True
                Else
                    sensorRateGraph.lines(i).enabled = False
                    sensorThickGraph.lines(i).enabled = False
                End If
                chanBit = chanBit * 2
            Next
        End If

        ' After a rollover, LastSample is one past Sample, so UpdateGraph takes its wrap branch.
        ' It plots from LastSample to the buffer's end and then from StartSample, which refills
        ' the graph with the surviving columns. If Sample + 1 equals MAXSAMPLES, the first part is
        ' empty. Without a rollover, plotting starts at StartSample.
        If RollOver Then
            LastSample = Sample + 1
        Else
            LastSample = StartSample
        End If
    End Sub

    ''' <summary>
    ''' When Read160Data returns anything but 0, the routine leaves before the buffers, the timer
    ''' interval or mdLastReadTime change, so the next successful read measures its interval from
    ''' the last good one.
    ''' </summary>
    Public Sub ReadSQM()
        Dim nResult As Short
        Dim chan As Short

        ' Read the sensor data and update the display.
        nResult = Read160Data

        If nResult <> 0 Then Exit Sub

        ' Timer counts seconds since midnight, so when it wraps, mdLastReadTime is moved back a day
        ' to keep the elapsed time positive. For example, mdLastReadTime = 86399.5 and Timer = 0.3
        ' give mdLastReadTime = -0.5 and 0.8 s elapsed.
        If mdLastReadTime > DateAndTime.Timer Then mdLastReadTime -= 86400

        ' The timer interval is a quarter of the time since the last read, capped at 250 ms once
        ' that time exceeds one second. For example, 600 ms elapsed gives 150 ms, while 1500 ms or
        ' exactly 1000 ms gives 250 ms.
        If Int((DateAndTime.Timer - mdLastReadTime) * 1000) > 1000 Then
            tmrUpdate.Interval = 250
        Else
            tmrUpdate.Interval = Int((DateAndTime.Timer - mdLastReadTime) * 1000) \ 4
        End If

        ' mdLastReadTime has to be stored after the interval is computed, because the computation
        ' uses the previous read time.
        mdLastReadTime = DateAndTime.Timer

        ' Row 0 of both buffers holds the time, rounded to 3 decimals. AvgData rows 1 and 2 hold
        ' the average rate and thickness, and ChData rows 1 to NumChans hold each channel's rate.
        ' Frequencies go only to FreqData, which keeps just the latest reading.
        AvgData(0, Sample) = Math.Round(CommData.TimeStamp, 3)
        ChData(0, Sample) = AvgData(0, Sample)
        AvgData(1, Sample) = CommData.AvgRate
        AvgData(2, Sample) = CommData.AvgThick

        For chan = 0 To NumChans - 1
            ChData(chan + 1, Sample) = Math.Round(CommData.ChRate(chan), 3)
            FreqData(chan) = CommData.ChFreq(chan)
        Next

        UpdateDisplays()

        ' Only in RUN_MODE are samples logged, graphed and advanced; in other modes each read
        ' overwrites the same Sample column.
        If RunMode = RUN_MODE Then
            ' The log is written before Sample advances, because UpdateDataLog formats column
            ' Sample.
            If gnLogType > LOG_NONE Then UpdateDataLog()

            mdLastGraphReading = AvgData(0, Sample)
            UpdateGraph()

            ' The column just stored is not plotted in this pass: UpdateGraph ran before this
            ' increment and plots up to Sample - 1.
            Sample = Sample + 1
            ' Sample stays below MAXSAMPLES. On reaching it, writing restarts at StartSample and
            ' RollOver records that older columns are about to be overwritten.
            If Sample >= MAXSAMPLES Then
                Sample = StartSample
                RollOver = True
            End If
        End If

    End Sub

    Public Sub UpdateGraph()
        Dim nPoints As Integer

        ' make sure that only one run of Updategraph can occur at any one time
        If mbGraphUpdating Then Exit Sub
        mbGraphUpdating = True

        ' Plots the columns stored since the previous call. For example, with LastSample 1 and
        ' Sample 4, three points from columns 1, 2 and 3 are plotted, and LastSample becomes 4.
        Select Case Sample
            Case Is >= LastSample
                nPoints = Sample - LastSample
                PlotData(nPoints, LastSample)

            Case Is < LastSample
                ' the samples from LastSample to the end of the buffer, then those from its start
                nPoints = MAXSAMPLES - LastSample
                PlotData(nPoints, LastSample)
                PlotData(Sample, StartSample)
        End Select

        ' LastSample becomes the first column of the next pass, so no column is plotted twice in
        ' the non-wrapping case.
        LastSample = Sample
        mbGraphUpdating = False

    End Sub

    ''' <summary>
    ''' Formats a count of milliseconds as hours:minutes:seconds. Hours are not padded and may grow
    ''' past two digits. For example, 3725000 gives 1:02:05: 3725000 / 3600000 floors to 1, 62
    ''' minutes mod 60 is 2, and 3725 seconds mod 60 is 5.
    ''' </summary>
    Private Function toElapsedString(ByVal val As Long) As String
        Dim hours As Integer = CInt(Math.Floor(val / 3600000))
        Dim minutes As Integer = CInt(Math.Floor(val / 60000)) Mod 60
        Dim seconds As Integer = CInt(Math.Floor(val / 1000)) Mod 60
        Return hours.ToString("##0") + ":" + minutes.ToString("00") + ":" + seconds.ToString("00")
    End Function

    ''' <summary>
    ''' Maps the numbers 1 to 11 to the form's data text boxes. Any other index returns Nothing, so
    ''' callers have to stay within 1 to 11 before using .Text.
    ''' </summary>
    Private Function TxtData(ByVal index As Integer) As System.Windows.Forms.TextBox
        Dim txt As System.Windows.Forms.TextBox

        Select Case index
            Case 1
                txt = _TxtData_1
            Case 2
                txt = _TxtData_2
            Case 3
                txt = _TxtData_3
            Case 4
                txt = _TxtData_4
            Case 5
                txt = _TxtData_5
            Case 6
                txt = _TxtData_6
            Case 7
                txt = _TxtData_7
            Case 8
                txt = _TxtData_8
            Case 9
                txt = _TxtData_9
            Case 10
                txt = _TxtData_10
            Case 11
                txt = _TxtData_11
            Case Else
                txt = Nothing
        End Select

        Return txt
    End Function

    ''' <summary>
    ''' Shows the reading ReadSQM has just stored: boxes 1 and 2 the averages, 3 to 8 the six
    ''' sensors as Display chooses, 9 the active film's final thickness, 10 the run's elapsed time and 11
    ''' the time left to final thickness at the average rate; in the Sensor Data table row 0 the
    ''' averages and rows 1 to 6 each sensor.
    ''' </summary>
    Public Sub UpdateDisplays()
        Dim chan As Integer
        Dim dAvgKA As Double

        ' Boxes 1 and 2 must be filled before the table's row 0, which copies their text below.
        TxtData(1).Text = CommData.AvgRate.ToString("F2")
        TxtData(2).Text = ThkString(CommData.AvgThick)
        For chan = 0 To 5
            Select Case Display
                Case THICK_DISPLAY
                    TxtData(chan + 3).Text = ThkString(CommData.ChThick(chan))
                Case FREQ_DISPLAY
                    TxtData(chan + 3).Text = CommData.ChFreq(chan).ToString("F1")
                Case Else
                    ' rates, as the boxes are labelled until a display is chosen
                    TxtData(chan + 3).Text = CommData.ChRate(chan).ToString("F2")
            End Select
            ' The Sensor Data table always gets frequency, rate and thickness for each sensor,
            ' whatever Display is set to.
            activityRows(chan + 1, ACTIVITY_TABLE_FREQ).Text = CommData.ChFreq(chan).ToString("F1")
            activityRows(chan + 1, ACTIVITY_TABLE_RATE).Text = CommData.ChRate(chan).ToString("F2")
            activityRows(chan + 1, ACTIVITY_TABLE_THICK).Text = ThkString(CommData.ChThick(chan))
        Next
        ' Row 0 reuses the already formatted average text and has no frequency cell.
        activityRows(0, ACTIVITY_TABLE_RATE).Text = TxtData(1).Text
        activityRows(0, ACTIVITY_TABLE_THICK).Text = TxtData(2).Text

        TxtData(9).Text = ThkString(CommFilm(ActiveFilm).Thick)
        ' RunStartTime is set when a run starts, so the elapsed time is shown while one goes
        If RunMode = RUN_MODE Then TxtData(10).Text = toElapsedString(CLng(CommData.TimeStamp * 1000))

        ' The final thickness is in kA; the average is brought back to kA from the unit that
        ' Read160Data scaled it to.
        Select Case CommSys1.FreqDisp2
            Case 1
                dAvgKA = CommData.AvgThick / 10
            Case 3
                dAvgKA = CommData.AvgThick / (CommFilm(ActiveFilm).Density * 10000)
            Case Else
                dAvgKA = CommData.AvgThick
        End Select
        ' The remaining thickness in kA, times 1000, divided by the average rate gives seconds,
        ' and the second 1000 turns that into milliseconds. For example, a final thickness of 1.0,
        ' an average of 0.4 and a rate of 2.0 give 0.6 * 1000 / 2 * 1000 = 300000 ms, shown as
        ' 0:05:00. A rate of zero or less, or a reached target, shows dashes and avoids the
        ' division.
        If CommData.AvgRate > 0 And dAvgKA < CommFilm(ActiveFilm).Thick Then
            TxtData(11).Text = toElapsedString(CLng((CommFilm(ActiveFilm).Thick - dAvgKA) * 1000 / CommData.AvgRate * 1000))
        Else
            TxtData(11).Text = "--:--:--"
        End If
    End Sub

    Private Sub cboFilms_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboFilms.SelectedIndexChanged
        ' Like the Shutter, Start/Stop and Zero buttons below, this handler only raises a request
        ' flag and does not talk to the instrument itself.
        mbRequestFilm = True
    End Sub

    Private Sub cmdShutter_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdShutter.Click
        mbRequestShutter = True
    End Sub

    Private Sub cmdStartStop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStartStop.Click
        mbRequestMode = True
    End Sub

    Private Sub cmdZero_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZero.Click
        mbRequestZero = True
    End Sub

    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        ' Reload makes firstRun and the other settings reflect the stored values before they are
        ' tested below.
        My.Settings.Reload()

        ' CLOSE_MODE is set while the form closes. End stops the program at once, without further
        ' events.
        If RunMode = CLOSE_MODE Then
            End
        Else
            ' The 100 film slots are created before InitGraph, which reads CommFilm(ActiveFilm).
            ' FilmNum is one-based, while the array index is zero-based.
            ReDim CommFilm(99)
            For i = 0 To 99
                CommFilm(i) = New FilmType
                CommFilm(i).FilmNum = i + 1
            Next

            ' show the help entries only when the manuals are installed
            SoftwareManualToolStripMenuItem.Visible = System.IO.File.Exists(My.Application.Info.DirectoryPath & "\SQM_160 SM.htm")
            UserManualToolStripMenuItem.Visible = System.IO.File.Exists(My.Application.Info.DirectoryPath & "\SQM_160 OM.pdf")
            ' Available is tested on the two menu items whose visibility was just set from the
            ' file checks. Help is disabled only when neither manual file exists.
            If Not SoftwareManualToolStripMenuItem.Available And Not UserManualToolStripMenuItem.Available Then
                ToolStripMenuHelp.ToolTipText = "Help Not Available"
                ToolStripMenuHelp.Enabled = False
            Else
                ToolStripMenuHelp.ToolTipText = "Select Help Service"
            End If

            initActivityRows()
            initActivityTable()
            InitGraph()
            frmComm.LoadPorts(Nothing)
            INIRead()
            InitGraphs()
            ' Assigning Display to itself reruns its setter, so the labels and menu checks match
            ' the value INIRead loaded.
            Display = Display

            ' The form is shown and repainted before communications start, which can take a while,
            ' and the wait cursor covers that time.
            Me.Cursor = Cursors.WaitCursor
            Me.Show()
            Application.DoEvents()

            ' LOAD_MODE keeps the update timer off during setup. On a first run the communications
            ' dialog puts the program in STOP_MODE once it connects.
            RunMode = LOAD_MODE

            If My.Settings.firstRun Then
                frmComm.ShowDialog()
                ' firstRun is cleared only after the communications dialog has closed.
                My.Settings.firstRun = False
            Else
                If CommInit() Then
                    status.Text = "Instrument Ready"
                Else
                    mnuSetupComm.Enabled = True
                    status.Text = "Check communications settings"
                End If
                ' STOP_MODE is entered even if CommInit failed; its setter enables the timer only
                ' when OnLine.
                RunMode = STOP_MODE
            End If

            ' InitForm runs after RunMode has settled to its setup result.
            InitForm()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub frmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Setting CLOSE_MODE first writes the End line to the log if a run was active, and it
        ' sends a later Load straight to End. After that, INIWrite saves the settings.
        RunMode = CLOSE_MODE
        INIWrite()
    End Sub

    ''' <summary>
    ''' Clears both sample buffers and resets the buffer indices to column 1, so a fresh run plots
    ''' from an empty graph. The indices and RollOver must be reset before InitGraph, because it
    ''' derives LastSample from them.
    ''' </summary>
    Public Sub ZeroAll()
        Array.Clear(AvgData, 0, AvgData.Length)
        Array.Clear(ChData, 0, ChData.Length)
        Sample = 1
        StartSample = 1
        LastSample = 1
        RollOver = False
        mdLastGraphReading = 0

        InitGraph()
        RunStartTime = Date.Now
        ZeroTime()

    End Sub

    ''' <summary>
    ''' Turns nPoints consecutive buffer columns, starting at FirstPoint, into graph points with
    ''' time on the x axis. The average arrays hold one point per column and are appended once at
    ''' the end. Sensor thickness and frequency come from the current CommData rather than the
    ''' buffer, so each column in a batch gets the latest values. Frequency is scaled by 1e6, and an
    ''' nPoints of 0 plots nothing.
    ''' </summary>
    Public Sub PlotData(ByVal nPoints As Short, ByVal FirstPoint As Short)
        Dim avg() As PointF
        Dim avgThk() As PointF
        Dim freq() As PointF

        Dim i As Short
        Dim k As Short

        k = FirstPoint

        If nPoints <> 0 Then
            ReDim avg(nPoints - 1)
            Dim chan As Short
            Dim rate(5) As PointF
            ReDim avgThk(nPoints - 1)
            Dim thick(5) As PointF
            ReDim freq(5)

            For i = 0 To nPoints - 1
                avg(i).X = AvgData(0, k)
                avg(i).Y = AvgData(1, k)
                avgThk(i).X = AvgData(0, k)
                avgThk(i).Y = AvgData(2, k)
                For chan = 1 To 6
                    rate(chan - 1).X = ChData(0, k)
                    rate(chan - 1).Y = ChData(chan, k)
                    thick(chan - 1).X = ChData(0, k)
                    thick(chan - 1).Y = CommData.ChThick(chan - 1)
                    freq(chan - 1).X = ChData(0, k)
                    freq(chan - 1).Y = CommData.ChFreq(chan - 1) / 1000000.0
                Next
                sensorRateGraph.appendData(nPoints, rate)
                sensorThickGraph.appendData(nPoints, thick)
                frequencyGraph.appendData(nPoints, freq)
                k = k + 1
            Next

            avgRateGraph.appendData(nPoints, avg)
            avgThickGraph.appendData(nPoints, avgThk)
        End If

    End Sub

    Public Property RunMode() As Short
        Get
            ' The getter returns mnMode directly, while the setter adds side effects on every
            ' assignment, even when the same mode is assigned again.
            RunMode = mnMode
        End Get
        Set(ByVal Value As Short)
            Dim sLogMsg As String

            ' This uses the old mode, so it has to run before mnMode changes. Leaving RUN_MODE by
            ' any path appends the End line to the log.
            If mnMode = RUN_MODE Then
                If gnLogType > LOG_NONE Then
                    sLogMsg = ControlChars.NewLine & "End:     Date: " & Now.ToString("G") & "   Film: " & CommFilm(ActiveFilm).FilmName & ControlChars.NewLine & ControlChars.NewLine
                    System.IO.File.AppendAllText(gsLogFile, sLogMsg)
                End If
            End If

            mnMode = Value

            ' RunMode now reads the new value. CLOSE_MODE matches neither Select, so closing
            ' leaves the controls and the timer as they were.
            Select Case RunMode
                Case RUN_MODE
                    cboFilms.Enabled = False
                    mnuFileLog.Enabled = False
                    mnuSetupFilms.Enabled = False
                    mnuSetupComm.Enabled = False
                    mnuSetupSystem.Enabled = False
                    mnuSetupGraphs.Enabled = False
                    mnuHelpAbout.Enabled = False
                Case LOAD_MODE, STOP_MODE
                    cboFilms.Enabled = True
                    mnuFileLog.Enabled = True
                    mnuSetupFilms.Enabled = True
                    mnuSetupComm.Enabled = True
                    mnuSetupSystem.Enabled = True
                    mnuSetupGraphs.Enabled = True
                    mnuHelpAbout.Enabled = True
            End Select

            Select Case RunMode
                Case LOAD_MODE
                    tmrUpdate.Enabled = False
                Case STOP_MODE
                    tmrUpdate.Enabled = OnLine
                    cmdStartStop.Text = "START"
                    cmdStartStop.BackColor = Color.Lime
                    If OnLine Then
                        status.Text = "Stopped - Run #" & glRunNumber.ToString
                    Else
                        status.Text = "Offline - Check Communications"
                    End If
                Case RUN_MODE
                    tmrUpdate.Enabled = OnLine
                    If OnLine Then
                        ' The run number increases only when a run starts while OnLine, so an
                        ' offline start leaves it and the status text unchanged.
                        glRunNumber += 1
                        status.Text = "Running - Run #" & glRunNumber.ToString
                    End If
                    cmdStartStop.Text = "STOP"
                    cmdStartStop.BackColor = Color.Red
                    RunStartTime = Date.Now

                    ' Each start of a run empties the buffers and graphs and resets the run's time
                    ' base before any reading is stored.
                    ZeroAll()
                    ZeroTime()


                    If gnLogType Then
                        Dim freqDisp As String

                        ' A new run's log section consists of InitDataLog, a Start line naming the
                        ' active film and a tab-separated header row.
                        InitDataLog()

                        sLogMsg = "Start:   Date: " & Now.ToString("G") & "   Film: " & CommFilm(ActiveFilm).FilmName & ControlChars.NewLine
                        System.IO.File.AppendAllText(gsLogFile, sLogMsg)

                        ' The unit suffix stays empty for unit codes other than 0, 1 and 3.
                        freqDisp = ""
                        Select Case CommSys1.FreqDisp2
                            Case 0
                                freqDisp = " (kA)"
                            Case 1
                                freqDisp = " (nm)"
                            Case 3
                                freqDisp = " (mg)"
                        End Select

                        ' The header follows UpdateDataLog's column order: time, average thickness
                        ' and average rate, then thickness, rate and frequency for each sensor.
                        ' Only the first sensor and part of the second are spelled out before the
                        ' ellipsis.
                        sLogMsg = "Time" & Chr(9) & "AvgThk" & freqDisp & Chr(9) & "AvgRate" & Chr(9) & "Thk1" & freqDisp & Chr(9) & "Rate1" & Chr(9) & "Freq1" & Chr(9) & "Thk2" & freqDisp & " ..." & ControlChars.NewLine
                        System.IO.File.AppendAllText(gsLogFile, sLogMsg)
                    End If
            End Select


        End Set
    End Property

    Public Property Display() As Short
        Get
            Display = mnDisplay
        End Get
        Set(ByVal Value As Short)
            Dim i As Short
            ' The new value is stored before the labels are changed, so UpdateDisplays picks the
            ' matching format on its next call.
            mnDisplay = Value

            ' For thickness, the unit comes from FreqDisp2, and other unit codes leave the labels
            ' unchanged.
            Select Case (Value)
                Case RATE_DISPLAY
                    mnuSensorRate.Checked = True
                    mnuSensorThick.Checked = False
                    mnuSensorFreq.Checked = False
                    For i = 1 To 6
                        LblData(i).Text = "Rate " & i & " (A/s)"
                    Next
                Case THICK_DISPLAY
                    mnuSensorRate.Checked = False
                    mnuSensorThick.Checked = True
                    mnuSensorFreq.Checked = False

                    ' Only the thickness view rewrites the average thickness label. The rate and
                    ' frequency views leave that label as it was.
                    For i = 1 To 6
                        Select Case CommSys1.FreqDisp2
                            Case 0
                                LblData(i).Text = "Thick " & i & " (kA)"
                                _LblData_2.Text = "Avg Thick  (kA)"
                            Case 1
                                LblData(i).Text = "Thick " & i & " (nm)"
                                _LblData_2.Text = "Avg Thick  (nm)"
                            Case 3
                                LblData(i).Text = "Thick " & i & " (mg)"
                                _LblData_2.Text = "Avg Thick  (mg)"
                        End Select
                    Next
                Case FREQ_DISPLAY
                    mnuSensorRate.Checked = False
                    mnuSensorThick.Checked = False
                    mnuSensorFreq.Checked = True
                    For i = 1 To 6
                        LblData(i).Text = "Freq " & i & " (Hz)"
                    Next
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Maps sensor numbers 1 to 6 to the labels _LblData_3 through _LblData_8. These are offset by
    ''' two, matching text boxes 3 to 8 in UpdateDisplays, and any other index returns Nothing.
    ''' </summary>
    Private Function LblData(ByVal index As Integer) As System.Windows.Forms.Label
        Dim lbl As System.Windows.Forms.Label

        Select Case index
            Case 1
                lbl = _LblData_3
            Case 2
                lbl = _LblData_4
            Case 3
                lbl = _LblData_5
            Case 4
                lbl = _LblData_6
            Case 5
                lbl = _LblData_7
            Case 6
                lbl = _LblData_8
            Case Else
                lbl = Nothing
        End Select

        Return lbl
    End Function

    Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub


    Public Sub mnuFileLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileLog.Click
        'Open log form for configuring data log features
        frmDataLog.ShowDialog()

    End Sub

    Public Sub mnuGraphAvgRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphAvgRate.Click
        ' The Graph setter only changes the selected tab. The tab change handler then sets the
        ' menu checks, which is why nothing happens when the item is already checked.
        If mnuGraphAvgRate.Checked = False Then Graph = AVG_RATE_GRAPH
    End Sub
    Public Sub mnuGraphChanRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphChanRate.Click
        If mnuGraphChanRate.Checked = False Then Graph = CHAN_RATE_GRAPH
    End Sub

    Public Sub mnuGraphAvgThk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphAvgThk.Click
        If mnuGraphAvgThk.Checked = False Then Graph = AVG_THK_GRAPH
    End Sub
    Public Sub mnuGraphChanThk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphChanThk.Click
        If mnuGraphChanThk.Checked = False Then Graph = CHAN_THK_GRAPH
    End Sub
    Public Sub mnuGraphChanFreq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuGraphChanFreq.Click
        If mnuGraphChanFreq.Checked = False Then Graph = FREQUENCY_GRAPH
    End Sub


    Public Sub mnuSensorRate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSensorRate.Click
        ' Nothing happens if the view is already active. Otherwise the Display setter updates the
        ' labels and checks.
        If mnuSensorRate.Checked = False Then Display = RATE_DISPLAY
    End Sub

    Public Sub mnuSensorThick_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSensorThick.Click
        If mnuSensorThick.Checked = False Then Display = THICK_DISPLAY
    End Sub

    Public Sub mnuSensorFreq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSensorFreq.Click
        If mnuSensorFreq.Checked = False Then Display = FREQ_DISPLAY
    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click
        frmAbout.ShowDialog()
    End Sub
    Public Sub mnuHelpHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        help_viewer.ShowDialog()
    End Sub

    Public Sub mnuSetupComm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupComm.Click
        Dim bTempOnLine As Boolean

        ' prevent new events while communications thread is busy
        tmrUpdate.Stop()
        ' This waits on the UI thread in 5 ms steps until the communications flag clears, so the
        ' dialog never opens in the middle of an exchange.
        Do While gbCommActive = True
            System.Threading.Thread.Sleep(5)
        Loop

        If frmComm.Visible = False Then
            ' InitForm reruns only when the dialog changed the OnLine state.
            bTempOnLine = OnLine
            frmComm.ShowDialog()
            If OnLine <> bTempOnLine Then InitForm()
        End If

        tmrUpdate.Start()
    End Sub


    Public Sub mnuSetupGraphs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupGraphs.Click
        GraphSet.ShowDialog()
    End Sub

    Public Sub mnuSetupFilms_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupFilms.Click
        ' cycle through instrument films writing to the film combobox
        Dim activeIndex As Integer = -1
        Dim currentName As String

        ' prevent new events while communications thread is busy
        tmrUpdate.Stop()
        Do While gbCommActive = True
            System.Threading.Thread.Sleep(5)
        Loop

        ' allow editing of local film list file
        FilmTerms.ShowDialog()

        ' remember the currently selected film name
        currentName = cboFilms.SelectedItem

        ' reload the instrument films into the combobox
        loadInstrumentFilms()

        ' if there are films in the list
        If cboFilms.Items.Count > 0 Then
            ' try to find the previously selected film name
            activeIndex = cboFilms.FindStringExact(currentName)

            ' if this film was not found in updated list
            If activeIndex < 0 Then
                ' select the first film
                cboFilms.SelectedIndex = 0

            Else
                cboFilms.SelectedIndex = activeIndex
            End If

        End If


        tmrUpdate.Start()
    End Sub

    Public Sub mnuSetupSystem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetupSystem.Click
        tmrUpdate.Stop()
        Do While gbCommActive = True
            System.Threading.Thread.Sleep(5)
        Loop


        frmSystem.ShowDialog()
        ' The graphs and labels are refreshed after the system dialog because FreqDisp2 may have
        ' changed, and the Display setter builds the thickness unit labels from it.
        InitGraphs()
        Display = mnDisplay
        tmrUpdate.Start()
    End Sub

    ''' <summary>
    ''' Reads films 1 to LastFilm from the instrument into CommFilm slots 0 to LastFilm - 1 and
    ''' lists their names. It returns False when offline, leaving the list untouched, or when a read
    ''' fails, in which case loading stops with the films read so far. An exception shows a message
    ''' and does not change the result already set.
    ''' </summary>
    Public Function loadInstrumentFilms() As Boolean
        Dim nResult As Integer
        Dim i As Integer

        loadInstrumentFilms = True
        If OnLine = False Then Return False
        status.Text = "Reading SQM-160 Films"

        Try
            Dim currentName As String = Nothing
            If cboFilms.Items.Count > 0 AndAlso cboFilms.SelectedIndex >= 0 Then
                ' remember the selected film name
                currentName = cboFilms.SelectedItem
            End If

            cboFilms.Items.Clear()

            progress.Value = 0
            progress.Visible = True
            Me.Refresh()

            For i = 0 To LastFilm - 1
                ' The progress bar shows the percentage of films read. For example, with LastFilm
                ' 50 and i 25 it shows 50.
                progress.Value = CShort((i * 100) / LastFilm)

                ' read the film from the instrument
                nResult = Get160Film(i + 1, i)

                If nResult = 0 Then
                    ' add each film to the combobox
                    cboFilms.Items.Add(New String(CommFilm(i).FilmName))
                Else
                    loadInstrumentFilms = False
                    Exit For
                End If
            Next

            ' The previous selection is restored when its name still exists. If nothing was
            ' selected before, the first film is chosen.
            If currentName <> Nothing And cboFilms.Items.Count > 0 Then
                Dim activeIndex As Integer = cboFilms.FindStringExact(currentName)
                If activeIndex >= 0 Then
                    cboFilms.SelectedIndex = activeIndex
                End If
            ElseIf cboFilms.Items.Count > 0 Then
                cboFilms.SelectedIndex = 0
            End If

            status.Text = ""
        Catch e As Exception
            MsgBox("LoadInstrument Films exception " & e.ToString())
            status.Text = "Read Films Failed"
        End Try
        ' The progress bar is hidden whether or not the loading failed.
        progress.Visible = False

    End Function

    Private Sub graphTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphTabs.SelectedIndexChanged
        ' Each tab name sets the matching graph menu check and the Graph value. Only the activity
        ' tab disables graph setup. Setting Graph selects the tab that is already selected, so the
        ' index does not change and this handler does not run again.
        Select Case graphTabs.SelectedTab.Name
            Case "AvgRate"
                mnuGraphAvgRate.Checked = True
                mnuGraphChanRate.Checked = False
                mnuGraphAvgThk.Checked = False
                mnuGraphChanThk.Checked = False
                mnuGraphChanFreq.Checked = False
                mnuSetupGraphs.Enabled = True
                Graph = AVG_RATE_GRAPH
            Case "SensorRate"
                mnuGraphAvgRate.Checked = False
                mnuGraphChanRate.Checked = True
                mnuGraphAvgThk.Checked = False
                mnuGraphChanThk.Checked = False
                mnuGraphChanFreq.Checked = False
                mnuSetupGraphs.Enabled = True
                Graph = CHAN_RATE_GRAPH
            Case "AvgThick"
                mnuGraphAvgRate.Checked = False
                mnuGraphChanRate.Checked = False
                mnuGraphAvgThk.Checked = True
                mnuGraphChanThk.Checked = False
                mnuGraphChanFreq.Checked = False
                mnuSetupGraphs.Enabled = True
                Graph = AVG_THK_GRAPH
            Case "SensorThick"
                mnuGraphAvgRate.Checked = False
                mnuGraphChanRate.Checked = False
                mnuGraphAvgThk.Checked = False
                mnuGraphChanThk.Checked = True
                mnuGraphChanFreq.Checked = False
                mnuSetupGraphs.Enabled = True
                Graph = CHAN_THK_GRAPH
                InitGraphs()
            Case "Frequency"
                mnuGraphAvgRate.Checked = False
                mnuGraphChanRate.Checked = False
                mnuGraphAvgThk.Checked = False
                mnuGraphChanThk.Checked = False
                mnuGraphChanFreq.Checked = True
                mnuSetupGraphs.Enabled = True
                Graph = FREQUENCY_GRAPH
            Case "ActivityTab"
                mnuGraphAvgRate.Checked = False
                mnuGraphChanRate.Checked = False
                mnuGraphAvgThk.Checked = False
                mnuGraphChanThk.Checked = False
                mnuGraphChanFreq.Checked = False
                mnuSetupGraphs.Enabled = False
                Graph = ACTIVITY_GRID
        End Select
    End Sub


    Public Property Graph() As Short
        Get
            Graph = mnGraph
        End Get

        Set(ByVal value As Short)

            ' Unknown values are stored but leave the selected tab as it is.
            mnGraph = value
            Select Case value
                Case CHAN_RATE_GRAPH
                    graphTabs.SelectTab("SensorRate")
                Case AVG_THK_GRAPH
                    graphTabs.SelectTab("AvgThick")
                Case CHAN_THK_GRAPH
                    graphTabs.SelectTab("SensorThick")
                Case AVG_RATE_GRAPH
                    graphTabs.SelectTab("AvgRate")
                Case FREQUENCY_GRAPH
                    graphTabs.SelectTab("Frequency")
                Case ACTIVITY_GRID
                    graphTabs.SelectTab("ActivityTab")
            End Select

        End Set
    End Property
    Public Property RunStartTime() As Date
        Get
            RunStartTime = mdStartTime
        End Get
        Set(ByVal Value As Date)
            mdStartTime = Value
        End Set

    End Property
    ''' <summary>
    ''' Appends one tab-separated line for column Sample, at most once per gsloginterval seconds. It
    ''' handles the midnight wrap of Timer the same way ReadSQM does.
    ''' </summary>
    Public Sub UpdateDataLog()
        Dim sDataLine As String
        Dim chan As Short

        If gfLastLog > DateAndTime.Timer Then gfLastLog -= 86400
        If DateAndTime.Timer - gfLastLog < gsloginterval Then Exit Sub

        ' The interval restarts before the bound check, so a reading that falls outside the bounds
        ' still delays the next log line.
        gfLastLog = DateAndTime.Timer

        If gbDataLogBound = True Then
            ' With bounds on, only timestamps between glLogStart and glLogEnd inclusive are
            ' logged, and equal bounds log nothing. For example, bounds of 10 and 20 skip a
            ' timestamp of 25.
            If Not (glLogStart <= ChData(0, Sample) And ChData(0, Sample) <= glLogEnd) Then Exit Sub
            If glLogStart = glLogEnd Then Exit Sub
        End If

        sDataLine = ChData(0, Sample).ToString("F2") & vbTab &
                        ThkString(AvgData(2, Sample)) & vbTab &
                        AvgData(1, Sample).ToString("F2")
        ' Each sensor adds its current thickness from CommData, its buffered rate and its latest
        ' frequency, in the same order as the header written when a run starts.
        For chan = 1 To NumChans
            sDataLine &= vbTab & ThkString(CommData.ChThick(chan - 1)) & vbTab & ChData(chan, Sample).ToString("F2") & vbTab & FreqData(chan - 1).ToString("F1")
        Next

        System.IO.File.AppendAllText(gsLogFile, sDataLine & ControlChars.NewLine)

    End Sub

End Class
