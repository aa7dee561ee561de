' Copies the graph settings chosen in this dialog into application settings and onto the five
' graph controls of frmMain, then has each graph apply them and repaint. applyChanges first
' computes the shared values: x-axis window width, label interval, six line colours and scroll
' step. It then runs one near-identical block per graph that sets titles, ranges, grids, ticks and
' colours, saving each value to My.Settings as it goes. The shared values must be computed before
' any graph block, because every block reads them back. On load, the form only calls loadSettings.
Option Strict Off
Option Explicit On
Partial Friend Class GraphSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each graph block sets a property on the control and then saves the control's value, not the
    ''' dialog's, so the saved setting reflects whatever the control accepted.
    ''' </summary>
    Sub applyChanges()

        ' Read once so that all five graphs get the same label interval.
        Dim textInterval As Single
        ' Percentage chosen in the scroll list; 25 is the default when the selection matches no
        ' known entry.
        Dim scrollStep As Single


        ' Window width in seconds, built from separate minute and second inputs: 2 min 30 s gives
        ' 60*2+30 = 150. Every graph block below reads this saved value back.
        My.Settings.GraphXRange = CSng(60 * xAxisWidthMins.Value + xAxisWidthSecs.Value)

        ' CSng narrows the control's numeric value to the Single type the graph properties use.
        textInterval = CSng(Me.xAxisTextInterval.Value)
        My.Settings.xAxisTextMajorInterval = textInterval

        ' Color.FromName takes the colour name shown in the combo; a name that is not a known
        ' colour gives a colour with all components zero rather than an error.
        My.Settings.Line1Color = System.Drawing.Color.FromName(CStr(colorsCombo1.SelectedItem))
        My.Settings.Line2Color = System.Drawing.Color.FromName(CStr(colorsCombo2.SelectedItem))
        My.Settings.Line3Color = System.Drawing.Color.FromName(CStr(colorsCombo3.SelectedItem))
        My.Settings.Line4Color = System.Drawing.Color.FromName(CStr(colorsCombo4.SelectedItem))
        My.Settings.Line5Color = System.Drawing.Color.FromName(CStr(colorsCombo5.SelectedItem))
        My.Settings.Line6Color = System.Drawing.Color.FromName(CStr(colorsCombo6.SelectedItem))
        frmMain._LblData_3.ForeColor = My.Settings.Line1Color
        frmMain._LblData_4.ForeColor = My.Settings.Line2Color
        frmMain._LblData_5.ForeColor = My.Settings.Line3Color
        frmMain._LblData_6.ForeColor = My.Settings.Line4Color
        frmMain._LblData_7.ForeColor = My.Settings.Line5Color
        frmMain._LblData_8.ForeColor = My.Settings.Line6Color

        ' Default used when no Case below matches, including when nothing is selected.
        scrollStep = 25
        ' With Option Strict Off, the selected item (an Object) is compared as a string, so only
        ' these exact texts change the step. For example, "Step 50%" gives 50, and any other text
        ' keeps 25.
        Select Case Me.xAxisScroll.SelectedItem
            Case "Step 5%"
                scrollStep = 5
            Case "Step 25%"
                scrollStep = 25
            Case "Step 50%"
                scrollStep = 50
            Case "Step 75%"
                scrollStep = 75
            Case "Step 100%"
                scrollStep = 100
        End Select

        ' The same step is later copied to every line of every graph as its xScrollFactor.
        My.Settings.xAxisScroll = scrollStep 'Then save it!

        ' Average rate graph. The four blocks after it follow the same order, which keeps
        ' graph-level ranges set before the per-line ranges that copy them.
        With frmMain.avgRateGraph
            'take the stored settings and write to the control legacy ITF 'graph properties
            .mainTitle = AvgRateTitle.Text
            My.Settings.AvgRateGraphTitle = .mainTitle
            .yGridSolidZero = AvgRateSolidZeroEnable.Checked
            My.Settings.AvgRateSolidYZero = frmMain.avgRateGraph.yGridSolidZero
            ' Max is set before min with no check between them, so min ≥ max entered in the dialog
            ' is passed through unchanged.
            .yMaxRange = CSng(AvgRateYMax.Value)
            .yMinRange = CSng(AvgRateYMin.Value)
            ' The x window keeps its current start and only changes width: with xMinRange 300 and
            ' a range of 150, xMaxRange becomes 450.
            .xRange = My.Settings.GraphXRange
            .xMaxRange = .xMinRange + .xRange

            Dim Index As Integer
            For Index = 0 To 5
                .lines(Index).yMinRange = AvgRateYMin.Value
                ' Written on each pass with the same value, so the saved setting equals the last
                ' line's range.
                My.Settings.AvgRateGraphYMin = .lines(Index).yMinRange
                .lines(Index).yMaxRange = AvgRateYMax.Value
                My.Settings.AvgRateGraphYMax = .lines(Index).yMaxRange
                ' Each line keeps its own xMinRange (its scroll position) and only has its width
                ' reset, so lines that were scrolled differently stay offset.
                .lines(Index).xMaxRange = .lines(Index).xMinRange + My.Settings.GraphXRange
                ' Percentage step used by the line when the x window scrolls.
                .lines(Index).xScrollFactor = scrollStep
            Next

            ' Under Option Strict Off this assignment converts implicitly; the other graphs use
            ' CSng for some of these values and get the same result.
            .xGridResolution = AvgRateXGrid.Value
            My.Settings.AvgRateGraphXGridResolution = .xGridResolution
            .xGridEnable = AvgRateXGridEnable.Checked
            My.Settings.AvgRateGraphXGridEnable = .xGridEnable
            .xAxisEnabled = AvgRateXTicksEnable.Checked
            My.Settings.AvgRateXAxisEnable = .xAxisEnabled
            .xAxisTickResolution = CSng(AvgRateXAxisRes.Value)
            My.Settings.AvgRateXTickResolution = .xAxisTickResolution

            .yAxisEnabled = AvgRateYTicksEnable.Checked
            My.Settings.AvgRateYAxisEnable = .yAxisEnabled
            .yAxisTickResolution = CSng(AvgRateYAxisRes.Value)
            My.Settings.AvgRateYTickResolution = .yAxisTickResolution
            .yGridEnable = AvgRateYGridEnable.Checked
            My.Settings.AvgRateGraphYGridEnable = .yGridEnable
            .yGridResolution = AvgRateYGrid.Value
            My.Settings.AvgRateGraphYGridResolution = .yGridResolution

            .yGridEnable = AvgRateYGridEnable.Checked
            My.Settings.AvgThickGraphYGridEnable = .yGridEnable


            ' Same interval for all graphs, taken from the value read at the top.
            .xAxisTextMajorInterval = textInterval

            ' Line colours come from the settings saved above, not straight from the combos, so
            ' all five graphs share one palette.
            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            ' Lets the graph control act on the properties set above. It must come after all of
            ' them, or the graph would work from a partly updated state.
            .applyChanges()
            ' Queues a repaint of the control so the new settings become visible.
            frmMain.avgRateGraph.Invalidate()
        End With

        ' Sensor rate graph. It uses the same steps as the average rate graph, with its own
        ' controls and setting names.
        With frmMain.sensorRateGraph
            .mainTitle = SensorRateTitle.Text
            My.Settings.SensorRateGraphTitle = .mainTitle
            .yGridSolidZero = SensorRateSolidZeroEnable.Checked
            My.Settings.SensorRateSolidYZero = .yGridSolidZero
            .yMaxRange = CSng(SensorRateYMax.Value)
            .yMinRange = CSng(SensorRateYMin.Value)
            .xRange = My.Settings.GraphXRange
            .xMaxRange = .xMinRange + .xRange

            Dim Index As Integer
            For Index = 0 To 5
                ' Here the y limits are converted explicitly with CSng; the result matches the
                ' implicit conversion used in the average rate loop.
                .lines(Index).yMinRange = CSng(SensorRateYMin.Value)
                My.Settings.SensorRateGraphYMin = .lines(Index).yMinRange
                .lines(Index).yMaxRange = CSng(SensorRateYMax.Value)
                My.Settings.SensorRateGraphYMax = .lines(Index).yMaxRange
                ' Uses the graph's xRange, which was just set from GraphXRange, so the width
                ' matches the average rate graph.
                .lines(Index).xMaxRange = .lines(Index).xMinRange + .xRange
                .lines(Index).xScrollFactor = scrollStep
            Next

            .xGridResolution = CSng(SensorRateXGrid.Value)
            My.Settings.SensorRateGraphXGridResolution = .xGridResolution
            .xGridEnable = SensorRateXGridEnable.Checked
            My.Settings.SensorRateGraphXGridEnable = .xGridEnable
            .xAxisEnabled = SensorRateXTicksEnable.Checked
            My.Settings.SensorRateXAxisEnable = .xAxisEnabled
            .xAxisTickResolution = CSng(SensorRateXAxisRes.Value)
            My.Settings.SensorRateXTickResolution = .xAxisTickResolution

            .yAxisEnabled = SensorRateYTicksEnable.Checked
            My.Settings.SensorRateYAxisEnable = .yAxisEnabled
            .yAxisTickResolution = CSng(SensorRateYAxisRes.Value)
            My.Settings.SensorRateYTickResolution = .yAxisTickResolution
            .yGridEnable = SensorRateYGridEnable.Checked
            My.Settings.SensorRateGraphYGridEnable = .yGridEnable
            .yGridResolution = CSng(SensorRateYGrid.Value)
            My.Settings.SensorRateGraphYGridResolution = .yGridResolution

            .yGridEnable = SensorRateYGridEnable.Checked
            My.Settings.AvgThickGraphYGridEnable = .yGridEnable


            .xAxisTextMajorInterval = textInterval

            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
            frmMain.sensorRateGraph.Invalidate()
        End With

        ' Average thickness graph. It uses the same sequence, writing to the AvgThick setting
        ' names.
        With frmMain.avgThickGraph
            'take the stored settings and write to the control legacy ITF 'graph properties
            .mainTitle = AvgThickTitle.Text
            My.Settings.AvgThickGraphTitle = .mainTitle
            .yGridSolidZero = AvgThickSolidZeroEnable.Checked
            My.Settings.AvgThickSolidYZero = .yGridSolidZero
            .yMaxRange = CSng(AvgThickYMax.Value)
            .yMinRange = CSng(AvgThickYMin.Value)
            .xRange = My.Settings.GraphXRange
            .xMaxRange = .xMinRange + .xRange

            Dim Index As Integer
            For Index = 0 To 5
                ' Implicit conversion of the control's value to the line's range type, allowed by
                ' Option Strict Off.
                .lines(Index).yMinRange = AvgThickYMin.Value
                My.Settings.AvgThickGraphYMin = .lines(Index).yMinRange
                .lines(Index).yMaxRange = AvgThickYMax.Value
                My.Settings.AvgThickGraphYMax = .lines(Index).yMaxRange
                .lines(Index).xMaxRange = .lines(Index).xMinRange + .xRange
                .lines(Index).xScrollFactor = scrollStep
            Next

            .xGridResolution = AvgThickXGrid.Value
            My.Settings.AvgThickGraphXGridResolution = .xGridResolution
            .xGridEnable = AvgThickXGridEnable.Checked
            My.Settings.AvgThickGraphXGridEnable = .xGridEnable
            .xAxisEnabled = AvgThickXTicksEnable.Checked
            My.Settings.AvgThickXAxisEnable = .xAxisEnabled
            .xAxisTickResolution = CSng(AvgThickXAxisRes.Value)
            My.Settings.AvgThickXTickResolution = .xAxisTickResolution

            .yAxisEnabled = AvgThickYTicksEnable.Checked
            My.Settings.AvgThickYAxisEnable = .yAxisEnabled
            .yAxisTickResolution = CSng(AvgThickYAxisRes.Value)
            My.Settings.AvgThickYTickResolution = .yAxisTickResolution
            .yGridEnable = AvgThickYGridEnable.Checked
            My.Settings.AvgThickGraphYGridEnable = .yGridEnable
            .yGridResolution = CSng(AvgThickYGrid.Value)
            My.Settings.AvgThickGraphYGridResolution = .yGridResolution

            .yGridEnable = AvgThickYGridEnable.Checked
            My.Settings.AvgThickGraphYGridEnable = .yGridEnable


            .xAxisTextMajorInterval = textInterval

            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
            frmMain.avgThickGraph.Invalidate()
        End With

        ' Sensor thickness graph. It follows the same sequence with the SensorThick controls and
        ' settings.
        With frmMain.sensorThickGraph
            'take the stored settings and write to the control legacy ITF 'graph properties
            .mainTitle = SensorThickTitle.Text
            My.Settings.SensorThickGraphTitle = .mainTitle
            .yGridSolidZero = SensorThickSolidZeroEnable.Checked
            My.Settings.SensorThickSolidYZero = .yGridSolidZero
            .yMaxRange = CSng(SensorThickYMax.Value)
            .yMinRange = CSng(SensorThickYMin.Value)
            .xRange = My.Settings.GraphXRange
            .xMaxRange = .xMinRange + .xRange

            Dim Index As Integer
            For Index = 0 To 5
                .lines(Index).yMinRange = SensorThickYMin.Value
                My.Settings.SensorThickGraphYMin = .lines(Index).yMinRange
                .lines(Index).yMaxRange = SensorThickYMax.Value
                My.Settings.SensorThickGraphYMax = .lines(Index).yMaxRange
                .lines(Index).xMaxRange = .lines(Index).xMinRange + .xRange
                .lines(Index).xScrollFactor = scrollStep
            Next

            .xGridResolution = CSng(SensorThickXGrid.Value)
            My.Settings.SensorThickGraphXGridResolution = .xGridResolution
            .xGridEnable = SensorThickXGridEnable.Checked
            My.Settings.SensorThickGraphXGridEnable = .xGridEnable
            .xAxisEnabled = SensorThickXTicksEnable.Checked
            My.Settings.SensorThickXAxisEnable = .xAxisEnabled
            .xAxisTickResolution = CSng(SensorThickXAxisRes.Value)
            My.Settings.SensorThickXTickResolution = .xAxisTickResolution

            .yAxisEnabled = SensorThickYTicksEnable.Checked
            My.Settings.SensorThickYAxisEnable = .yAxisEnabled
            .yAxisTickResolution = CSng(SensorThickYAxisRes.Value)
            My.Settings.SensorThickYTickResolution = .yAxisTickResolution
            .yGridEnable = SensorThickYGridEnable.Checked
            My.Settings.SensorThickGraphYGridEnable = .yGridEnable
            .yGridResolution = CSng(SensorThickYGrid.Value)
            My.Settings.SensorThickGraphYGridResolution = .yGridResolution

            .yGridEnable = SensorThickYGridEnable.Checked
            My.Settings.SensorThickGraphYGridEnable = .yGridEnable


            .xAxisTextMajorInterval = textInterval

            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            .applyChanges()
            frmMain.sensorThickGraph.Invalidate()
        End With

        ' Frequency graph, the last of the five. It also receives the shared x width, scroll step,
        ' label interval and colours.
        With frmMain.frequencyGraph
            'take the stored settings and write to the control legacy ITF 'graph properties
            .mainTitle = FrequencyTitle.Text
            My.Settings.FrequencyGraphTitle = .mainTitle
            .yGridSolidZero = FrequencySolidZeroEnable.Checked
            My.Settings.FrequencySolidYZero = .yGridSolidZero
            .yMaxRange = CSng(FrequencyYMax.Value)
            .yMinRange = CSng(FrequencyYMin.Value)
            .xRange = My.Settings.GraphXRange
            .xMaxRange = .xMinRange + .xRange

            Dim Index As Integer
            For Index = 0 To 5
                ' The y limits for all six frequency lines come from the same two controls, so the
                ' lines cannot have separate scales.
                .lines(Index).yMinRange = CSng(FrequencyYMin.Value)
                My.Settings.FrequencyGraphYMin = .lines(Index).yMinRange
                .lines(Index).yMaxRange = CSng(FrequencyYMax.Value)
                My.Settings.FrequencyGraphYMax = .lines(Index).yMaxRange
                .lines(Index).xMaxRange = .lines(Index).xMinRange + .xRange
                .lines(Index).xScrollFactor = scrollStep
            Next

            .xGridResolution = FrequencyXGrid.Value
            My.Settings.FrequencyGraphXGridResolution = .xGridResolution
            .xGridEnable = FrequencyXGridEnable.Checked
            My.Settings.FrequencyGraphXGridEnable = .xGridEnable
            .xAxisEnabled = FrequencyXTicksEnable.Checked
            My.Settings.FrequencyXAxisEnable = .xAxisEnabled
            .xAxisTickResolution = CSng(FrequencyXAxisRes.Value)
            My.Settings.FrequencyXTickResolution = .xAxisTickResolution

            .yAxisEnabled = FrequencyYTicksEnable.Checked
            My.Settings.FrequencyYAxisEnable = .yAxisEnabled
            .yAxisTickResolution = CSng(FrequencyYAxisRes.Value)
            My.Settings.FrequencyYTickResolution = .yAxisTickResolution
            .yGridEnable = FrequencyYGridEnable.Checked
            My.Settings.FrequencyGraphYGridEnable = .yGridEnable
            .yGridResolution = CSng(FrequencyYGrid.Value)
            My.Settings.FrequencyGraphYGridResolution = .yGridResolution

            .yGridEnable = FrequencyYGridEnable.Checked
            My.Settings.FrequencyGraphYGridEnable = .yGridEnable


            .xAxisTextMajorInterval = textInterval

            .lines(0).color = My.Settings.Line1Color
            .lines(1).color = My.Settings.Line2Color
            .lines(2).color = My.Settings.Line3Color
            .lines(3).color = My.Settings.Line4Color
            .lines(4).color = My.Settings.Line5Color
            .lines(5).color = My.Settings.Line6Color

            ' As with the other graphs, this applies the new properties before the repaint request
            ' that follows.
            .applyChanges()
            frmMain.frequencyGraph.Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Runs when the dialog form loads, before the user can edit anything.
    ''' </summary>
    Private Sub frmGraphSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Fills the dialog from stored settings. Changes are written back only when applyChanges
        ' is called.
        loadSettings()
        Exit Sub

    End Sub


End Class
