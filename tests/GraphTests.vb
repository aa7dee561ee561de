Imports SQM160Comm.My

''' <summary>
''' The five graphs of the main window and the graph settings dialog.
''' </summary>
Public Class GraphTests

    ''' <summary>
    ''' Each View item selects its tab and sets main.Graph: item i gives tab i and Graph = i + 1.
    ''' The activity tab gives Graph 0 and leaves the graph items unchecked.
    ''' </summary>
    <Fact>
    Public Sub ViewMenuAndTabsShowTheGraphAskedFor()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Ui.Run(Sub()
                   Dim items() As ToolStripMenuItem = {main.mnuGraphAvgRate, main.mnuGraphChanRate, main.mnuGraphAvgThk, main.mnuGraphChanThk, main.mnuGraphChanFreq}
                   Dim tabs() As String = {"AvgRate", "SensorRate", "AvgThick", "SensorThick", "Frequency"}
                   For i As Integer = 0 To 4
                       items(i).PerformClick()
                       Assert.Equal(tabs(i), main.graphTabs.SelectedTab.Name)
                       Assert.Equal(CShort(i + 1), main.Graph)
                       Assert.True(items(i).Checked)
                   Next
                   main.graphTabs.SelectTab("ActivityTab")
                   Assert.Equal(0S, main.Graph)
                   Assert.False(main.mnuGraphChanFreq.Checked)
                   ' the frequency graph follows its own page as the window is resized
                   main.Width += 40
                   main.Width -= 40
                   ' After the resize the frequency graph must reach the right edge of its page,
                   ' so its width is the page width minus its left position.
                   Assert.Equal(main.Frequency.Width - main.frequencyGraph.Left, main.frequencyGraph.Width)
               End Sub)
    End Sub

    <Fact>
    Public Sub ARunPlotsEveryGraphAndScrollsPastTheXRange()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Ui.Run(Sub() main.cmdShutter.PerformClick())
        Ui.WaitFor(Function() main.RunMode = RUN_MODE, 10, "a run")
        Ui.WaitFor(Function() main.avgRateGraph.lines(0).points > 3 And main.frequencyGraph.lines(5).points > 3, 10, "points")
        Ui.Run(Sub()
                   For Each g As ITF.ITFGraph In {main.sensorRateGraph, main.avgThickGraph, main.sensorThickGraph}
                       Assert.True(g.lines(0).points > 3)
                   Next
                   Dim p() As PointF = main.frequencyGraph.lines(0).getPoints()
                   ' Readings come in Hz near 6 MHz but are plotted in MHz, so the last Y falls
                   ' between 5 and 6.
                   Assert.True(p(p.Length - 1).Y < 6 And p(p.Length - 1).Y > 5, "frequency in MHz")
                   ' a reading past the right edge moves the window on by the scroll factor
                   Dim g5 As ITF.ITFGraph = main.avgThickGraph
                   Dim width As Single = g5.xMaxRange - g5.xMinRange
                   g5.setScrollFactor(25)
                   g5.appendData(1, {New PointF(g5.xMaxRange + 1, 0)})
                   ' Take the window 0 to W, for example 0 to 60. A point at W + 1 moves both ends
                   ' on by 25 % of W, to 15 to 75. The width stays W, and the new point now lies
                   ' inside.
                   Assert.Equal(width * 1.25F, g5.xMaxRange, 3)
                   Assert.Equal(width * 0.25F, g5.xMinRange, 3)
                   ' the buffer of 500 samples wraps: its last sample is plotted with the first new one
                   Dim field = Function(name As String) GetType(frmMain).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   field("Sample").SetValue(main, 498S)
                   field("LastSample").SetValue(main, 498S)
                   Dim before As Integer = main.avgRateGraph.lines(0).points
                   For k As Integer = 1 To 3
                       main.ReadSQM()
                   Next
                   Assert.Equal(before + 3, main.avgRateGraph.lines(0).points)
               End Sub)
    End Sub

    ''' <summary>
    ''' Applied changes reach the graphs and the saved settings at once. Cancel then drops only what
    ''' was typed after the Apply.
    ''' </summary>
    <Fact>
    Public Sub GraphSettingsShowTheGraphsAndApplyChangesThem()
        Dim main As frmMain = MainWindowTests.OpenMain()
        ' graph settings are offered while a graph is shown
        Ui.Run(Sub() main.mnuGraphChanRate.PerformClick())
        ' The failure message carries the selected tab, the menu check and RunMode, to show why
        ' the menu was disabled.
        Ui.Run(Sub() Assert.True(main.mnuSetupGraphs.Enabled, main.graphTabs.SelectedTab.Name & main.mnuGraphChanRate.Checked & main.RunMode))
        Ui.Post(Sub() main.mnuSetupGraphs.PerformClick())
        Dim dlg As GraphSet = Ui.OpenForm(Of GraphSet)()
        Ui.Run(Sub()
                   Assert.Equal(main.sensorRateGraph.mainTitle, dlg.SensorRateTitle.Text)
                   Assert.Equal(CDec(main.sensorRateGraph.lines(0).yMaxRange), dlg.SensorRateYMax.Value)
                   dlg.SensorRateTitle.Text = "Rates"
                   dlg.SensorRateYMax.Value = 5
                   dlg.xAxisWidthMins.Value = 2
                   dlg.xAxisWidthSecs.Value = 0
                   dlg.applyButton.PerformClick()
                   Assert.Equal("Rates", main.sensorRateGraph.mainTitle)
                   Assert.Equal(5.0F, main.sensorRateGraph.yMaxRange)
                   ' Two minutes and zero seconds make an x range of 120 s on every graph, shown
                   ' here on the average-rate graph.
                   Assert.Equal(120.0F, main.avgRateGraph.xRange)
                   dlg.SensorRateTitle.Text = "Not kept"
                   dlg.cmdCancel.PerformClick()
                   Assert.Equal("Rates", MySettings.Default.SensorRateGraphTitle)
               End Sub)
        Ui.WaitFor(Function() Not dlg.Visible, 5, "the dialog to close")
        Ui.Post(Sub() main.mnuSetupGraphs.PerformClick())
        dlg = Ui.OpenForm(Of GraphSet)()
        Ui.Run(Sub()
                   Assert.Equal("Rates", dlg.SensorRateTitle.Text)
                   ' The reopened dialog reads 2 min 0 s from the saved 120. Setting minutes to 1
                   ' gives the 60 s checked below. The title and y maximum go back to values the
                   ' other tests expect.
                   dlg.SensorRateTitle.Text = MySettings.Default.Properties("SensorRateGraphTitle").DefaultValue
                   dlg.SensorRateYMax.Value = 2
                   dlg.xAxisWidthMins.Value = 1
                   dlg.cmdOK.PerformClick()
                   Assert.Equal(2.0F, main.sensorRateGraph.yMaxRange)
                   Assert.Equal(60.0F, MySettings.Default.GraphXRange)
               End Sub)
    End Sub
End Class
