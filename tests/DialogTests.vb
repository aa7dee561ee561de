Imports SQM160Comm.My

''' <summary>
''' The communications, about and system dialogs, and exit with the settings kept.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' The comm dialog opens with the Ethernet values that OpenMain saved. A connect to a port that
    ''' does not answer must leave the program off line and keep the dialog open. A connect back to
    ''' Ui.SimPort must go on line with COMM_ENET as the comm type.
    ''' </summary>
    <Fact>
    Public Sub CommunicationsGoOffLineOnADeadPortAndBackOnLine()
        Dim main As frmMain = MainWindowTests.OpenMain()
        ' The click is posted, not run, so the test thread does not wait for the handler and can
        ' go on to Ui.OpenForm to pick up the dialog it shows.
        Ui.Post(Sub() main.mnuSetupComm.PerformClick())
        Dim dlg As frmComm = Ui.OpenForm(Of frmComm)()
        Ui.Run(Sub()
                   Assert.True(dlg.optEthernet.Checked)
                   Assert.Equal("127.0.0.1", dlg.txtEAddress.Text)
                   Assert.Equal(Ui.SimPort, dlg.txtEPort.Text)
                   ' Nothing is expected to answer on local port 1. The failed connect must set
                   ' OnLine to False, put "Off Line" at the start of the status label and leave
                   ' the dialog visible so the port can be corrected.
                   dlg.txtEPort.Text = "1"
                   dlg.cmdConnect.PerformClick()
                   Assert.False(OnLine)
                   Assert.StartsWith("Off Line", dlg.lblStatus.Text)
                   Assert.True(dlg.Visible)
                   dlg.txtEPort.Text = Ui.SimPort
                   dlg.cmdConnect.PerformClick()
                   Assert.True(OnLine)
                   Assert.Equal(COMM_ENET, CShort(gnCommType))
               End Sub)
        ' After the good connect the dialog hides itself and the main window settles in STOP_MODE.
        ' The second wait then needs a fresh reading before the status text starts with "Stopped".
        Ui.WaitFor(Function() Not dlg.Visible And main.RunMode = STOP_MODE, 10, "the dialog to close")
        Ui.WaitFor(Function() main.status.Text.StartsWith("Stopped"), 10, "readings")
        ' a lost link ends the reading, and CommInit, as the update timer calls it, connects again
        Dim result As Short = 0, again As Boolean = False
        ' Post does not wait for its block and returns nothing, so the two results come back
        ' through captured variables and this event. WaitOne's 30-second limit turns a read that
        ' never returns into a failed assertion rather than a hung test.
        Dim done As New Threading.ManualResetEvent(False)
        Ui.Post(Sub()
                    ' The three steps share one posted block, so nothing else queued on the UI
                    ' thread, such as the main window's timer, runs between the closed socket, the
                    ' failed read and the reconnect.
                    net.Close()
                    result = Read160Data()
                    again = CommInit()
                    done.Set()
                End Sub)
        Assert.True(done.WaitOne(30000), "Read160Data to return")
        Assert.Equal(-1S, result)
        Assert.True(again)
        Ui.Run(Sub()
                   ' a raw command and its reply
                   Assert.Contains("MON", CommTx("@"))
                   ' a command given while the link is busy is sent after the next one
                   CommStatus = COMM_BUSY
                   ' While CommStatus is COMM_BUSY, CommTxS returns Nothing and holds "U1" back.
                   ' After ResetCommStatus, the "U?" query sends the held command first, so its
                   ' answer already shows Shutter = 1.
                   Assert.Null(CommTxS("U1"))
                   ResetCommStatus()
                   CommTxS("U?")
                   Assert.Equal(1S, Shutter)
                   ' Only the program's Shutter variable is set back here. The next OpenMain
                   ' matches the shutter button to the readings that follow.
                   Shutter = 0
               End Sub)
    End Sub

    ''' <summary>
    ''' Whether Help is offered is decided when the main window starts, so each change to the manual
    ''' file is followed by a Restart. With only "SQM_160 SM.htm" in the base directory, the
    ''' software manual item is available and the user manual item is not.
    ''' </summary>
    <Fact>
    Public Sub HelpIsOfferedOnlyWhenTheManualsAreInstalled()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Dim manual As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SQM_160 SM.htm")
        IO.File.WriteAllText(manual, "<html></html>")
        main = MainWindowTests.Restart(main)
        Ui.Run(Sub()
                   Assert.True(main.ToolStripMenuHelp.Enabled)
                   Assert.True(main.SoftwareManualToolStripMenuItem.Available)
                   Assert.False(main.UserManualToolStripMenuItem.Available)
               End Sub)
        ' With the file gone, the next start disables the whole Help menu and sets its tooltip to
        ' "Help Not Available".
        IO.File.Delete(manual)
        main = MainWindowTests.Restart(main)
        Ui.Run(Sub()
                   Assert.False(main.ToolStripMenuHelp.Enabled)
                   Assert.Equal("Help Not Available", main.ToolStripMenuHelp.ToolTipText)
               End Sub)
    End Sub

    ''' <summary>
    ''' The about box takes its three labels from the assembly information in
    ''' MyProject.Application.Info. The version label gets the "Version " prefix.
    ''' </summary>
    <Fact>
    Public Sub AboutShowsTitleVersionAndCopyright()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Ui.Post(Sub() main.mnuHelpAbout.PerformClick())
        Dim dlg As frmAbout = Ui.OpenForm(Of frmAbout)()
        Ui.Run(Sub()
                   Assert.Equal(MyProject.Application.Info.Title, dlg.lblTitle.Text)
                   Assert.Equal("Version " & MyProject.Application.Info.Version.ToString, dlg.lblVersion.Text)
                   Assert.Equal(MyProject.Application.Info.Copyright, dlg.lblCopyright.Text)
                   dlg.cmdOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not dlg.Visible, 5, "the about box to close")
    End Sub

    ''' <summary>
    ''' The shared main window is left with thickness display, the average thickness graph, log
    ''' interval 7, an unbound log and film 4 selected. File &gt; Exit must save all of these, and
    ''' the next start must bring them back.
    ''' </summary>
    <Fact>
    Public Sub ExitSavesTheSettingsAndTheNextStartRestoresThem()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Ui.Run(Sub()
                   main.mnuSensorThick.PerformClick()
                   main.mnuGraphAvgThk.PerformClick()
                   ' The Restart below sets these two globals to 1 and True, as a new process
                   ' would have them. The checks after the restart can only pass if the start
                   ' reloads 7 and False from the saved settings.
                   gsloginterval = 7
                   gbDataLogBound = False
                   ' film 4 as COPPER, a name shorter than the monitor's eight characters
                   MainWindowTests.WriteFilm(4, "COPPER  ", 8.93, 100, 0.44, 0.8)
                   ' The combo is refilled from the monitor so it lists the new film 4. Index 3 is
                   ' film 4, because the combo index is the film number minus one.
                   main.loadInstrumentFilms()
                   main.cboFilms.SelectedIndex = 3
                   ' a line colour as on a new machine: at its default and never set
                   MySettings.Default.PropertyValues.Remove("Line1Color")
                   MySettings.Default.PropertyValues.Add(New Configuration.SettingsPropertyValue(MySettings.Default.Properties("Line1Color")))
               End Sub)
        ' a new process starts with these unset
        main = MainWindowTests.Restart(main, Sub()
                                                 gsloginterval = 1
                                                 gbDataLogBound = True
                                             End Sub)
        ' "0.800" in _TxtData_9 is film 4's thickness of 0.8 from WriteFilm, shown with three
        ' decimals. It appears only once film 4 is the active film on the monitor.
        Ui.WaitFor(Function() main.cboFilms.SelectedIndex = 3 And ActiveFilm = 4 And main._TxtData_9.Text = "0.800", 10, "film 4 chosen and active")
        Ui.Run(Sub()
                   Assert.Equal(THICK_DISPLAY, main.Display)
                   Assert.Equal("AvgThick", main.graphTabs.SelectedTab.Name)
                   Assert.Equal(7.0F, gsloginterval)
                   Assert.False(gbDataLogBound)
                   ' Line1Color was saved in its unset state, so after the restart the first
                   ' average-rate line must be drawn in Color.Lime.
                   Assert.Equal(Color.Lime, main.avgRateGraph.lines(0).color)
                   ' Rate display and film 1 are put back because the main window and its saved
                   ' settings carry over to the tests that follow.
                   main.mnuSensorRate.PerformClick()
                   main.cboFilms.SelectedIndex = 0
               End Sub)
        Ui.WaitFor(Function() ActiveFilm = 1, 10, "film 1 active")
    End Sub
End Class

''' <summary>
''' The system dialog reads its spinners from CommSys1 and CommSys2, writes them back to the monitor
''' on Save and must send numbers with points under any culture.
''' </summary>
Public Class SystemDialogTests

    <Fact>
    Public Sub SystemParametersAreReadFromAndSavedToTheMonitor()
        Dim main As frmMain = MainWindowTests.OpenMain()
        ' a minimum thickness out of the spinner's range, as a monitor may hold it
        Ui.Run(Sub() CommSys2.TMin = 10000)
        Ui.Post(Sub() main.mnuSetupSystem.PerformClick())
        Dim dlg As frmSystem = Ui.OpenForm(Of frmSystem)()
        Ui.Run(Sub()
                   dlg.cmdRead.PerformClick()
                   Assert.Equal("System Parameters Read Success", dlg.status.Text)
                   Assert.Equal(CDec(CommSys1.XTool(0)), dlg._spnXTool_1.Value)
                   Assert.Equal(CDec(CommSys2.FMax), dlg._spnSysParam_2.Value)
                   dlg._spnXTool_1.Value = 150
                   dlg._spnSysParam_2.Value = 6.4D
                   dlg.displayNanm.Checked = True
                   dlg.cmdSave.PerformClick()
                   Assert.Equal("Save Accepted", dlg.status.Text)
                   ' XTool(0) is cleared so the 150 checked next can only come from Get160System
                   ' reading the saved value back from the monitor.
                   CommSys1.XTool(0) = 0
                   Assert.Equal(0S, Get160System())
                   Assert.Equal(150.0, CommSys1.XTool(0))
                   Assert.Equal(6.4, CommSys2.FMax)
                   ' Checking displayNanm before the save must come back from the monitor as
                   ' FreqDisp2 = 1.0.
                   Assert.Equal(1.0, CommSys1.FreqDisp2)
                   ' where numbers are written with a decimal comma the monitor still gets points
                   Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
                   ' de-DE writes 5.5 as "5,5". The save, the system read, the film read of
                   ' density 2.7 and the frequency read near 6 MHz must all still pass values to
                   ' and from the monitor correctly.
                   Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
                   Try
                       dlg._spnSysParam_2.Value = 5.5D
                       dlg.cmdSave.PerformClick()
                       Assert.Equal("Save Accepted", dlg.status.Text)
                       Assert.Equal(0S, Get160System())
                       Assert.Equal(5.5, CommSys2.FMax)
                       Assert.Equal(0.25, CommSys1.TimeBase)
                       MainWindowTests.WriteFilm(9, "FILM 9  ", 2.7, 100, 1, 0.5)
                       Assert.Equal(0S, Get160Film(9, 0))
                       Assert.Equal(2.7, CommFilm(0).Density)
                       Assert.Equal(0S, Read160Data())
                       Assert.InRange(CommData.ChFreq(0), 5900000.0, 6000000.0)
                   Finally
                       ' The culture is restored in Finally so that a failed assertion does not
                       ' leave later tests running with a decimal comma.
                       Threading.Thread.CurrentThread.CurrentCulture = culture
                   End Try
                   ' Tooling 100, FMax 6 and thickness display are saved back because the monitor
                   ' keeps its settings after this test ends.
                   dlg._spnXTool_1.Value = 100
                   dlg._spnSysParam_2.Value = 6
                   dlg.displayThick.Checked = True
                   dlg.cmdSave.PerformClick()
                   dlg.cmdOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not dlg.Visible, 5, "the dialog to close")
    End Sub
End Class

''' <summary>
''' Choosing USB lists the monitor's USB device by name. A connect through it must bring readings
''' and film and system reads, and the test then returns to Ethernet.
''' </summary>
Public Class UsbTests

    <Fact>
    Public Sub TheUsbDeviceIsListedAndGoesOnLine()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Ui.Post(Sub() main.mnuSetupComm.PerformClick())
        Dim dlg As frmComm = Ui.OpenForm(Of frmComm)()
        Ui.Run(Sub()
                   ' Checking optUSB fills cboUSB. The listed names must be exactly the one
                   ' device, "SQM160-0001".
                   dlg.optUSB.Checked = True
                   Assert.Equal({"SQM160-0001"}, dlg.cboUSB.Items.Cast(Of String).ToArray())
                   dlg.cboUSB.Text = "SQM160-0001"
                   dlg.cmdConnect.PerformClick()
                   Assert.True(OnLine)
                   Assert.Equal(COMM_USB, CShort(gnCommType))
               End Sub)
        Ui.WaitFor(Function() Not dlg.Visible And main.status.Text.StartsWith("Stopped"), 10, "readings over USB")
        Ui.Run(Sub()
                   Assert.Equal(0S, Get160Film(2, 0))
                   Assert.Equal(0S, Get160System())
               End Sub)
        ' A non-empty _TxtData_9 and a positive first-sensor frequency show that readings arrive
        ' over USB after the explicit film and system reads.
        Ui.WaitFor(Function() main._TxtData_9.Text <> "" And CommData.ChFreq(0) > 0, 10, "readings")
        ' back to Ethernet for the other tests
        Ui.Post(Sub() main.mnuSetupComm.PerformClick())
        dlg = Ui.OpenForm(Of frmComm)()
        Ui.Run(Sub()
                   dlg.optEthernet.Checked = True
                   dlg.cmdConnect.PerformClick()
               End Sub)
        ' The wait also checks gnCommType and OnLine, so the next test does not start while the
        ' link is still USB or off line.
        Ui.WaitFor(Function() Not dlg.Visible And gnCommType = COMM_ENET And OnLine, 10, "Ethernet")
    End Sub
End Class
