Imports System.IO

''' <summary>
''' File > Data Log and the rows a run writes.
''' </summary>
Public Class DataLogTests

    ''' <summary>
    ''' Opens the Data Log dialog from the File menu, hands it to the caller to fill in, presses OK,
    ''' then waits up to 5 seconds for the dialog to hide so the next step sees the new settings.
    ''' </summary>
    Private Shared Sub SetUpLog(ByVal main As frmMain, ByVal setUp As Action(Of frmDataLog))
        Ui.Post(Sub() main.mnuFileLog.PerformClick())
        Dim dlg As frmDataLog = Ui.OpenForm(Of frmDataLog)()
        Ui.Run(Sub()
                   setUp(dlg)
                   dlg.cmdOK.PerformClick()
               End Sub)
        Ui.WaitFor(Function() Not dlg.Visible, 5, "the dialog to close")
    End Sub

    ''' <summary>
    ''' Starts a run, waits for rows, and stops it.
    ''' </summary>
    Private Shared Sub LogARun(ByVal main As frmMain, ByVal file As String)
        Ui.Run(Sub() main.cmdStartStop.PerformClick())
        Ui.WaitFor(Function() main.RunMode = RUN_MODE, 10, "START")
        ' The existence check comes first so ReadAllLines never runs on a missing file; more than
        ' six lines means at least five lines past the Start line and header.
        Ui.WaitFor(Function() IO.File.Exists(file) AndAlso IO.File.ReadAllLines(file).Length > 6, 10, "rows in " & file)
        Ui.Run(Sub() main.cmdStartStop.PerformClick())
        Ui.WaitFor(Function() main.RunMode = STOP_MODE, 10, "STOP")
    End Sub

    <Fact>
    Public Sub ARunWritesStartHeaderRowsAndEnd()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Dim file As String = Path.Combine(Path.GetTempPath(), "sqm160 log test.log")
        ' Seeds the file with a marker line so the final assertion can prove that overwrite mode
        ' replaced the old contents.
        IO.File.WriteAllText(file, "old" & vbCrLf)
        SetUpLog(main, Sub(dlg)
                           Assert.Equal(gsLogFile, dlg.txtLogFile.Text)
                           dlg.optOverwrite.Checked = True
                           dlg.txtLogFile.Text = file
                           dlg.spnInterval.Value = 0
                           dlg.chkBound.Checked = False
                       End Sub)
        Assert.Equal(LOG_OVERWRITE, CShort(gnLogType))
        LogARun(main, file)
        Dim lines() As String = IO.File.ReadAllLines(file)
        Assert.StartsWith("Start:", lines(0))
        Assert.StartsWith("Time" & vbTab & "AvgThk (kA)" & vbTab & "AvgRate", lines(1))
        ' 3 + 6 * 3 = 21 tab-separated fields: three leading columns plus three for each of six
        ' sensors.
        Assert.Equal(3 + 6 * 3, lines(2).Split(ControlChars.Tab).Length)
        Assert.StartsWith("End:", lines.Last(Function(l) l <> ""))
        Assert.DoesNotContain("old", lines)

        ' numbered files: one for each run, named from the base and the run number
        Dim base As String = Path.Combine(Path.GetTempPath(), "sqm160 run.txt")
        SetUpLog(main, Sub(dlg)
                           dlg.optByRunNum.Checked = True
                           dlg.txtBaseFile.Text = base
                       End Sub)
        ' Computed before the run starts, so glRunNumber + 1 is the coming run's number, padded to
        ' three digits; run 7 gives "sqm160 run_007.txt".
        Dim numbered As String = Path.Combine(Path.GetTempPath(), "sqm160 run_" & (glRunNumber + 1).ToString("000") & ".txt")
        LogARun(main, numbered)
        Assert.StartsWith("End:", IO.File.ReadAllLines(numbered).Last(Function(l) l <> ""))

        ' bounds: rows only inside the window from the run's start
        SetUpLog(main, Sub(dlg)
                           dlg.optOverwrite.Checked = True
                           dlg.chkBound.Checked = True
                           dlg.spnStart.Value = 0
                           dlg.spnEnd.Value = 1
                       End Sub)
        Ui.Run(Sub() main.cmdStartStop.PerformClick())
        Ui.WaitFor(Function() main.RunMode = RUN_MODE, 10, "START")
        ' Runs 2.5 seconds, well past the 1-second window, so any row logged after the end bound
        ' would show up in the check below.
        Threading.Thread.Sleep(2500)
        Ui.Run(Sub() main.cmdStartStop.PerformClick())
        Ui.WaitFor(Function() main.RunMode = STOP_MODE, 10, "STOP")
        ' Skip(2) drops the Start line and header; requiring a tab leaves out the End line and
        ' blank lines.
        Dim rows = IO.File.ReadAllLines(file).Skip(2).Where(Function(l) l.Contains(vbTab))
        Assert.NotEmpty(rows)
        Assert.All(rows, Sub(r) Assert.InRange(Double.Parse(r.Split(ControlChars.Tab)(0)), 0, 1))

        ' Turns logging off again so later steps write no more rows to these files.
        SetUpLog(main, Sub(dlg) dlg.optNone.Checked = True)
    End Sub
End Class
