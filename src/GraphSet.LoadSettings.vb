' Fills this settings form's controls from the saved settings and from the live state of frmMain's
' graph objects, then keeps this form and frmMain in step. loadSettings sets the X range and label
' interval, then each graph's title, Y range, grid and tick options, then the scroll step, the tab
' to show and six line color pickers. Setting the selected tab and the combo indexes raises the
' handlers further down, so those handlers also run during loading, not only when the user acts.
' Choosing a tab here moves frmMain to the matching graph, each color combo repaints its preview
' label, and Apply hands off to applyChanges.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Math
Imports System.Collections.Generic


Partial Class GraphSet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads settings and graph state into the controls and writes nothing back. It can be called
    ''' again safely because the color lists are cleared before they are refilled.
    ''' </summary>
    Public Sub loadSettings()

        ' The stored X range is in seconds and is split across two spinners: 150 gives Floor(150 /
        ' 60) = 2 minutes, and the next line leaves 150 - 120 = 30 seconds.
        xAxisWidthMins.Value = System.Math.Floor(My.Settings.GraphXRange / 60)
        xAxisWidthSecs.Value = My.Settings.GraphXRange - (xAxisWidthMins.Value * 60)

        ' Floor drops any fraction, so a major text interval of 2.7 shows as 2. The value comes
        ' from avgRateGraph alone.
        xAxisTextInterval.Value = System.Math.Floor(frmMain.avgRateGraph.xAxisTextMajorInterval)

        ' This block repeats for each of the five graphs and reads the same members from a
        ' different graph object. A new per-graph option has to be added to every block, or that
        ' graph's controls will keep stale values.
        With frmMain.avgRateGraph
            Me.AvgRateTitle.Text = .mainTitle

            For i As Integer = 0 To 5
                Me.AvgRateYMin.Value = .lines(i).yMinRange
                Me.AvgRateYMax.Value = .lines(i).yMaxRange
            Next
            Me.AvgRateSolidZeroEnable.Checked = .yGridSolidZero
            Me.AvgRateXGrid.Value = .xGridResolution
            Me.AvgRateXGridEnable.Checked = .xGridEnable
            Me.AvgRateXAxisRes.Value = .xAxisTickResolution
            Me.AvgRateXTicksEnable.Checked = .xAxisEnabled
            Me.AvgRateYGrid.Value = .yGridResolution
            Me.AvgRateYGridEnable.Checked = .yGridEnable
            Me.AvgRateYTicksEnable.Checked = .yAxisEnabled
            Me.AvgRateYAxisRes.Value = .yAxisTickResolution
        End With

        With frmMain.sensorRateGraph
            Me.SensorRateTitle.Text = .mainTitle

            For i As Integer = 0 To 5
                Me.SensorRateYMin.Value = .lines(i).yMinRange
                Me.SensorRateYMax.Value = .lines(i).yMaxRange
            Next
            Me.SensorRateSolidZeroEnable.Checked = .yGridSolidZero
            Me.SensorRateXGrid.Value = .xGridResolution
            Me.SensorRateXGridEnable.Checked = .xGridEnable
            Me.SensorRateXAxisRes.Value = .xAxisTickResolution
            Me.SensorRateXTicksEnable.Checked = .xAxisEnabled
            Me.SensorRateYGrid.Value = .yGridResolution
            Me.SensorRateYGridEnable.Checked = .yGridEnable
            Me.SensorRateYTicksEnable.Checked = .yAxisEnabled
            Me.SensorRateYAxisRes.Value = .yAxisTickResolution

        End With

        With frmMain.avgThickGraph
            Me.AvgThickTitle.Text = .mainTitle

            For i As Integer = 0 To 5
                Me.AvgThickYMin.Value = .lines(i).yMinRange
                Me.AvgThickYMax.Value = .lines(i).yMaxRange
            Next
            Me.AvgThickSolidZeroEnable.Checked = .yGridSolidZero
            Me.AvgThickXGrid.Value = .xGridResolution
            Me.AvgThickXGridEnable.Checked = .xGridEnable
            Me.AvgThickXAxisRes.Value = .xAxisTickResolution
            Me.AvgThickXTicksEnable.Checked = .xAxisEnabled
            Me.AvgThickYGrid.Value = .yGridResolution
            Me.AvgThickYGridEnable.Checked = .yGridEnable
            Me.AvgThickYTicksEnable.Checked = .yAxisEnabled
            Me.AvgThickYAxisRes.Value = .yAxisTickResolution
        End With

        With frmMain.sensorThickGraph
            Me.SensorThickTitle.Text = .mainTitle

            For i As Integer = 0 To 5
                Me.SensorThickYMin.Value = .lines(i).yMinRange
                Me.SensorThickYMax.Value = .lines(i).yMaxRange
            Next
            Me.SensorThickSolidZeroEnable.Checked = .yGridSolidZero
            Me.SensorThickXGrid.Value = .xGridResolution
            Me.SensorThickXGridEnable.Checked = .xGridEnable
            Me.SensorThickXAxisRes.Value = .xAxisTickResolution
            Me.SensorThickXTicksEnable.Checked = .xAxisEnabled
            Me.SensorThickYGrid.Value = .yGridResolution
            Me.SensorThickYGridEnable.Checked = .yGridEnable
            Me.SensorThickYTicksEnable.Checked = .yAxisEnabled
            Me.SensorThickYAxisRes.Value = .yAxisTickResolution

        End With

        With frmMain.frequencyGraph
            Me.FrequencyTitle.Text = .mainTitle

            For i As Integer = 0 To 5
                Me.FrequencyYMin.Value = .lines(i).yMinRange
                Me.FrequencyYMax.Value = .lines(i).yMaxRange
            Next
            Me.FrequencySolidZeroEnable.Checked = .yGridSolidZero
            Me.FrequencyXGrid.Value = .xGridResolution
            Me.FrequencyXGridEnable.Checked = .xGridEnable
            Me.FrequencyXAxisRes.Value = .xAxisTickResolution
            Me.FrequencyXTicksEnable.Checked = .xAxisEnabled
            Me.FrequencyYGrid.Value = .yGridResolution
            Me.FrequencyYGridEnable.Checked = .yGridEnable
            Me.FrequencyYTicksEnable.Checked = .yAxisEnabled
            Me.FrequencyYAxisRes.Value = .yAxisTickResolution
        End With

        ' The scroll factor of avgRateGraph's first line is sorted into the nearest step at or
        ' above it: 30 falls into "Step 50%", and anything above 75 gets "Step 100%". If
        ' FindString matches no item it returns -1, which leaves the combo with no selection.
        Select Case frmMain.avgRateGraph.lines(0).xScrollFactor
            Case Is <= 25
                Me.xAxisScroll.SelectedIndex = xAxisScroll.FindString("Step 25%")
            Case Is <= 50
                Me.xAxisScroll.SelectedIndex = xAxisScroll.FindString("Step 50%")
            Case Is <= 75
                Me.xAxisScroll.SelectedIndex = xAxisScroll.FindString("Step 75%")
            Case Else
                Me.xAxisScroll.SelectedIndex = xAxisScroll.FindString("Step 100%")
        End Select


        ' This maps frmMain's visible tab to this form's tab page, using the page name as the key.
        ' "Sensor Data" has no page of its own and opens the Avg Rate page, and any other text
        ' leaves the current page as it is. If the selection changes,
        ' graphTabs_SelectedIndexChanged fires and may select a tab back on frmMain.
        Select Case frmMain.graphTabs.SelectedTab.Text
            Case "Avg Rate", "Sensor Data"
                graphTabs.SelectTab("AvgRateGrph")

            Case "Sensor Rate"
                graphTabs.SelectTab("SensorRateGrph")

            Case "Avg Thickness"
                graphTabs.SelectTab("AvgThickGrph")

            Case "Sensor Thickness"
                graphTabs.SelectTab("SensorThickGrph")

        End Select


        ' j holds the index found for each combo in turn and is reused for all six.
        Dim j As Integer
        ' Clearing first stops a repeat call from adding every color name a second time.
        colorsCombo1.Items.Clear()
        colorsCombo2.Items.Clear()
        colorsCombo3.Items.Clear()
        colorsCombo4.Items.Clear()
        colorsCombo5.Items.Clear()
        colorsCombo6.Items.Clear()

        ' All six combos get the same list of known color names, leaving out system colors,
        ' Transparent and Black. A saved Black is therefore never found and falls back to White
        ' below.
        For Each kc As KnownColor In System.Enum.GetValues(GetType(KnownColor))
            Dim col As Color = Color.FromKnownColor(kc)
            If Not col.IsSystemColor And col <> Color.Transparent And col <> Color.Black Then
                Me.colorsCombo1.Items.Add(kc.ToString)
                Me.colorsCombo2.Items.Add(kc.ToString)
                Me.colorsCombo3.Items.Add(kc.ToString)
                Me.colorsCombo4.Items.Add(kc.ToString)
                Me.colorsCombo5.Items.Add(kc.ToString)
                Me.colorsCombo6.Items.Add(kc.ToString)
            End If
        Next

        ' Each saved line color is matched by its Name. A known color such as Red matches its
        ' item, but a color built from ARGB values has a hex name that matches nothing, so White
        ' is chosen instead. Setting SelectedIndex raises that combo's handler, which updates the
        ' preview label.
        Dim tempColor As Color = My.Settings.Line1Color
        If IsNothing(tempColor) Then
            tempColor = Color.White
        End If
        j = Me.colorsCombo1.FindStringExact(tempColor.Name)
        If j < 0 Then
            j = Me.colorsCombo1.FindStringExact(Color.White.Name)
        End If
        Me.colorsCombo1.SelectedIndex = j

        tempColor = My.Settings.Line2Color
        If IsNothing(tempColor) Then
            tempColor = Color.White
        End If
        j = Me.colorsCombo2.FindStringExact(tempColor.Name)
        If j < 0 Then
            j = Me.colorsCombo2.FindStringExact(Color.White.Name)
        End If
        Me.colorsCombo2.SelectedIndex = j

        tempColor = My.Settings.Line3Color
        If IsNothing(tempColor) Then
            tempColor = Color.White
        End If

        j = Me.colorsCombo3.FindStringExact(tempColor.Name)
        If j < 0 Then
            j = Me.colorsCombo3.FindStringExact(Color.White.Name)
        End If
        Me.colorsCombo3.SelectedIndex = j

        tempColor = My.Settings.Line4Color
        If IsNothing(tempColor) Then
            tempColor = Color.White
        End If
        j = Me.colorsCombo4.FindStringExact(tempColor.Name)
        If j < 0 Then
            j = Me.colorsCombo4.FindStringExact(Color.White.Name)
        End If
        Me.colorsCombo4.SelectedIndex = j

        tempColor = My.Settings.Line5Color
        If IsNothing(tempColor) Then
            tempColor = Color.White
        End If

        j = Me.colorsCombo5.FindStringExact(tempColor.Name)
        If j < 0 Then
            j = Me.colorsCombo5.FindStringExact(Color.White.Name)
        End If
        Me.colorsCombo5.SelectedIndex = j


        tempColor = My.Settings.Line6Color
        If IsNothing(tempColor) Then
            tempColor = Color.White
        End If
        j = Me.colorsCombo6.FindStringExact(tempColor.Name)
        If j < 0 Then
            j = Me.colorsCombo6.FindStringExact(Color.White.Name)
        End If
        Me.colorsCombo6.SelectedIndex = j

        ' The form stays above other windows, including frmMain, while it is open.
        Me.TopMost = True

    End Sub

    Private Sub applyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles applyButton.Click
        ' All writing of settings back to the graphs is left to applyChanges, so Apply is the only
        ' path shown that changes the graphs.
        Me.applyChanges()
    End Sub

    ''' <summary>
    ''' This is the reverse of the mapping in loadSettings, keyed on tab text and selecting frmMain
    ''' tabs by name. A page whose text is not listed, such as a frequency page, leaves frmMain as
    ''' it is.
    ''' </summary>
    Private Sub graphTabs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles graphTabs.SelectedIndexChanged
        Select Case Me.graphTabs.SelectedTab.Text
            Case "Avg Rate"
                frmMain.graphTabs.SelectTab("avgRate")

            Case "Sensor Rate"
                frmMain.graphTabs.SelectTab("sensorRate")

            Case "Avg Thickness"
                frmMain.graphTabs.SelectTab("avgThick")

            Case "Sensor Thickness"
                frmMain.graphTabs.SelectTab("sensorThick")

        End Select
    End Sub

    ''' <summary>
    ''' A -1 index, which can come from clearing the list or from a failed lookup, is replaced by
    ''' White's index before the color is read. The selected item is a KnownColor name, so
    ''' Color.FromName turns it back into that color for the preview label.
    ''' </summary>
    Private Sub colorsCombo1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorsCombo1.SelectedIndexChanged
        If (colorsCombo1.SelectedIndex < 0) Then
            colorsCombo1.SelectedIndex = colorsCombo1.FindStringExact("White")
        End If

        Me.lineColor1.ForeColor = Color.FromName(Me.colorsCombo1.SelectedItem)


    End Sub

    Private Sub colorsCombo2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorsCombo2.SelectedIndexChanged
        If (colorsCombo2.SelectedIndex < 0) Then
            colorsCombo2.SelectedIndex = colorsCombo2.FindStringExact("White")
        End If
        Me.lineColor2.ForeColor = Color.FromName(Me.colorsCombo2.SelectedItem)

    End Sub

    Private Sub colorsCombo3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorsCombo3.SelectedIndexChanged
        If (colorsCombo3.SelectedIndex < 0) Then
            colorsCombo3.SelectedIndex = colorsCombo3.FindStringExact("White")
        End If
        Me.lineColor3.ForeColor = Color.FromName(Me.colorsCombo3.SelectedItem)

    End Sub

    Private Sub colorsCombo4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorsCombo4.SelectedIndexChanged
        If (colorsCombo4.SelectedIndex < 0) Then
            colorsCombo4.SelectedIndex = colorsCombo4.FindStringExact("White")
        End If
        Me.lineColor4.ForeColor = Color.FromName(Me.colorsCombo4.SelectedItem)

    End Sub
    Private Sub colorsCombo5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorsCombo5.SelectedIndexChanged
        If (colorsCombo5.SelectedIndex < 0) Then
            colorsCombo5.SelectedIndex = colorsCombo5.FindStringExact("White")
        End If
        Me.lineColor5.ForeColor = Color.FromName(Me.colorsCombo5.SelectedItem)
    End Sub
    Private Sub colorsCombo6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colorsCombo6.SelectedIndexChanged
        If (colorsCombo6.SelectedIndex < 0) Then
            colorsCombo6.SelectedIndex = colorsCombo6.FindStringExact("White")
        End If
        Me.lineColor6.ForeColor = Color.FromName(Me.colorsCombo6.SelectedItem)
    End Sub
End Class
