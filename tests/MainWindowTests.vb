Imports SQM160Comm.My

''' <summary>
''' The main window against the monitor stand-in, opened as the program opens it.
''' </summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Opens the main window set to reach the stand-in over Ethernet, first run off, and waits
    ''' until it is on line and stopped with the shutter closed.
    ''' </summary>
    Friend Shared Function OpenMain() As frmMain
        ' Every test shares one main window, so only the first call shows it. Later calls just
        ' stop a run and close the shutter.
        Dim shown As Boolean = Ui.Run(Function() MyProject.Forms.frmMain.Visible)
        If Not shown Then
            Ui.Run(Sub()
                       ' Mono saves a setting that was never set as an empty value, which the main
                       ' window's Reload then reads back as "": each one is set before the save, an
                       ' empty one left by an earlier run to its default
                       For Each p As Configuration.SettingsProperty In MySettings.Default.Properties
                           Dim value As Object = MySettings.Default(p.Name)
                           MySettings.Default(p.Name) = If("".Equals(value), p.DefaultValue, value)
                       Next
                       MySettings.Default.firstRun = False
                       ' The Ethernet settings are saved before Show because the window reads them
                       ' when it starts.
                       MySettings.Default.CommType = COMM_ENET
                       MySettings.Default.EAddress = "127.0.0.1"
                       MySettings.Default.EPort = Ui.SimPort
                       MySettings.Default.Save()
                   End Sub)
            Ui.Post(Sub() MyProject.Forms.frmMain.Show())
            ' The title holds "Ver." only after the monitor's version has been read, so it marks
            ' the window as on line. The limit is 30 seconds because the first start also loads
            ' the films.
            Ui.WaitFor(Function() MyProject.Forms.frmMain.RunMode = STOP_MODE AndAlso MyProject.Forms.frmMain.Text.Contains("Ver."), 30, "the main window on line")
        End If
        Dim main As frmMain = Ui.Run(Function() MyProject.Forms.frmMain)
        ' A run left by an earlier test is stopped with START/STOP, so every test begins in
        ' STOP_MODE.
        If Ui.Run(Function() main.RunMode) = RUN_MODE Then
            Ui.Run(Sub() main.cmdStartStop.PerformClick())
            Ui.WaitFor(Function() main.RunMode = STOP_MODE, 10, "STOP")
        End If
        ' the button follows the shutter from the first reading on
        Ui.WaitFor(Function() main.cmdShutter.Text = If(Shutter = 1, "Close Shutter", "Open Shutter"), 10, "the shutter button")
        ' The shutter is closed if it is open, so each test starts with it closed and the button
        ' reading "Open Shutter".
        If Ui.Run(Function() Shutter) = 1 Then
            Ui.Run(Sub() main.cmdShutter.PerformClick())
            Ui.WaitFor(Function() main.cmdShutter.Text = "Open Shutter", 10, "shutter closed")
        End If
        Return main
    End Function

    ''' <summary>
    ''' File > Exit, then a new start.
    ''' </summary>
    Friend Shared Function Restart(ByVal main As frmMain, Optional ByVal between As Action = Nothing) As frmMain
        ' between runs after the window has closed and before the new start, as changes made in a
        ' new process would be. OpenMain then finds the window hidden, saves the settings again
        ' and shows the window.
        Ui.Run(Sub() main.mnuFileExit.PerformClick())
        Ui.WaitFor(Function() Not main.Visible, 10, "the main window to close")
        If between IsNot Nothing Then Ui.Run(between)
        Return OpenMain()
    End Function

    <Fact>
    Public Sub StartGoesOnLineAndShowsVersionFilmsAndGraphs()
        Dim main As frmMain = OpenMain()
        Ui.Run(Sub()
                   ' The version in the title is the one the monitor reports.
                   Assert.Equal("SQM-160 Comm - [Ver. 2.05]", main.Text)
                   Assert.Equal(99, main.cboFilms.Items.Count)
                   Assert.True(main.cmdStartStop.Visible)
                   Assert.False(main.lblNotFound.Visible)
                   Assert.Equal(MySettings.Default.AvgRateGraphTitle, main.avgRateGraph.mainTitle)
                   Assert.Equal("Elapsed (mm:ss)", main.frequencyGraph.XTitle)
               End Sub)
    End Sub

    <Fact>
    Public Sub OpeningTheShutterWhileStoppedStartsARunAndReadingsFollowTheMonitor()
        Dim main As frmMain = OpenMain()
        ' Opening the shutter while stopped starts a new run, so glRunNumber must go up by exactly
        ' one.
        Dim run As Integer = glRunNumber
        Ui.Run(Sub() main.cmdShutter.PerformClick())
        Ui.WaitFor(Function() main.RunMode = RUN_MODE And main.cmdShutter.Text = "Close Shutter", 10, "a run")
        Assert.Equal(run + 1, glRunNumber)
        ' Val reads the leading number of each box and gives 0 for an empty one, so both rate
        ' boxes must show a rate above zero.
        Ui.WaitFor(Function() Val(main._TxtData_3.Text) > 0 And Val(main._TxtData_1.Text) > 0, 10, "rates")
        Dim thick1 As Double = Ui.Run(Function() CommData.ChThick(0))
        Dim freq1 As Double = Ui.Run(Function() CommData.ChFreq(0))
        ' During deposition the thickness grows while the crystal frequency falls. Both must move
        ' away from the first values read.
        Ui.WaitFor(Function() CommData.ChThick(0) > thick1 And CommData.ChFreq(0) < freq1, 10, "thickness to grow")
        Ui.Run(Sub()
                   Assert.Equal("Running - Run #" & glRunNumber, main.status.Text)
                   Assert.False(main.mnuSetupFilms.Enabled)
                   Assert.False(main.cboFilms.Enabled)
                   Assert.Equal("STOP", main.cmdStartStop.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub StartAndStopLockAndUnlockTheMenus()
        Dim main As frmMain = OpenMain()
        ' START alone begins a run without opening the shutter, so the button still reads "Open
        ' Shutter".
        Ui.Run(Sub() main.cmdStartStop.PerformClick())
        Ui.WaitFor(Function() main.RunMode = RUN_MODE, 10, "START")
        Ui.Run(Sub()
                   Assert.False(main.mnuSetupSystem.Enabled)
                   Assert.Equal("Open Shutter", main.cmdShutter.Text)
               End Sub)
        Ui.Run(Sub() main.cmdStartStop.PerformClick())
        Ui.WaitFor(Function() main.RunMode = STOP_MODE, 10, "STOP")
        Ui.Run(Sub()
                   Assert.True(main.mnuSetupSystem.Enabled)
                   Assert.Equal("START", main.cmdStartStop.Text)
                   Assert.Equal("Stopped - Run #" & glRunNumber, main.status.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub ZeroReturnsThicknessToZero()
        Dim main As frmMain = OpenMain()
        ' The shutter is opened and closed again so some thickness builds up first. Zero must then
        ' bring both the value and its box back to 0.
        Ui.Run(Sub() main.cmdShutter.PerformClick())
        Ui.WaitFor(Function() main.cmdShutter.Text = "Close Shutter", 10, "shutter open")
        Ui.Run(Sub() main.cmdShutter.PerformClick())
        Ui.WaitFor(Function() main.cmdShutter.Text = "Open Shutter", 10, "shutter closed")
        Assert.True(Ui.Run(Function() CommData.ChThick(0)) > 0)
        Ui.Run(Sub() main.cmdZero.PerformClick())
        Ui.WaitFor(Function() CommData.ChThick(0) = 0 And main._TxtData_2.Text = "0.000", 10, "zero")
    End Sub

    <Fact>
    Public Sub ChoosingAFilmMakesItActiveOnTheMonitor()
        Dim main As frmMain = OpenMain()
        Ui.Run(Sub()
                   WriteFilm(5, "FILM 5  ", 2.7, 100, 1, 1.234)
                   main.cboFilms.SelectedIndex = 4
               End Sub)
        ' Index 4 is film 5. Its thickness of 1.234 from WriteFilm shows in _TxtData_9 once the
        ' monitor makes it active.
        Ui.WaitFor(Function() ActiveFilm = 5 And main._TxtData_9.Text = "1.234", 10, "film 5 active")
        Ui.Run(Sub() main.cboFilms.SelectedIndex = 0)
        Ui.WaitFor(Function() ActiveFilm = 1, 10, "film 1 active")
        ' films that cannot be read leave the list empty, then a new read fills it
        Ui.Post(Sub()
                    ' While CommStatus is busy, the films cannot be read and the combo is left
                    ' empty. Once reset, a second load must bring all 99 back with film 1
                    ' selected.
                    CommStatus = COMM_BUSY
                    main.loadInstrumentFilms()
                    ResetCommStatus()
                    Assert.Equal(0, main.cboFilms.Items.Count)
                    main.loadInstrumentFilms()
                End Sub)
        Ui.WaitFor(Function() main.cboFilms.Items.Count = 99 And main.cboFilms.SelectedIndex = 0, 20, "the films read again")
    End Sub

    <Fact>
    Public Sub SensorDisplayMenuSwitchesTheSixBoxes()
        Dim main As frmMain = OpenMain()
        Ui.Run(Sub() main.mnuSensorThick.PerformClick())
        ' In thickness display the first box shows the first sensor's thickness in the format
        ' ThkString gives.
        Ui.WaitFor(Function() main._LblData_3.Text = "Thick 1 (kA)" And main._TxtData_3.Text = ThkString(CommData.ChThick(0)), 10, "thickness display")
        Ui.Run(Sub() main.mnuSensorFreq.PerformClick())
        Ui.WaitFor(Function() main._LblData_8.Text = "Freq 6 (Hz)" And Val(main._TxtData_8.Text) > 5000000, 10, "frequency display")
        Ui.Run(Sub() main.mnuSensorRate.PerformClick())
        ' After switching back to rates, a stopped run shows "0.00" in the first box.
        Ui.WaitFor(Function() main._LblData_3.Text = "Rate 1 (A/s)" And main._TxtData_3.Text = "0.00", 10, "rate display")
    End Sub

    ''' <summary>
    ''' Writes film n to the monitor, averaged over sensor 1.
    ''' </summary>
    Friend Shared Sub WriteFilm(ByVal n As Short, ByVal name As String, ByVal density As Double, ByVal tooling As Double, ByVal zFactor As Double, ByVal thick As Double)
        ' The values are placed in CommFilm(n) and then sent by Set160Film, which returns 0 on
        ' success. SensAvg 1 averages over sensor 1 only. Callers run this inside Ui.Run or
        ' Ui.Post.
        CommFilm(n).FilmName = name
        CommFilm(n).Density = density
        CommFilm(n).Tooling = tooling
        CommFilm(n).ZFactor = zFactor
        CommFilm(n).Thick = thick
        CommFilm(n).SensAvg = 1
        Assert.Equal(0S, Set160Film(n))
    End Sub

    Private Shared Function ThkString(ByVal value As Double) As String
        ' Values below 10 get three decimals and larger ones two. For example, 9.5 gives "9.500"
        ' and 12.3 gives "12.30". The test checks that the main window shows the same text.
        Return If(value < 10, value.ToString("F3"), value.ToString("F2"))
    End Function
End Class
