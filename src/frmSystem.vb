''' <summary>
''' A settings form that copies system parameters between the shared CommSys1 and CommSys2 blocks in
''' modCommSystem and a set of spinners and check boxes. On load, InitForm calls InitDisplays, which
''' moves block values into the controls and range-checks each one first. Read fetches fresh values
''' with Get160System and then redraws the controls from the blocks. Save does the reverse: it
''' copies the controls back into both blocks and then calls Set160System. The four display check
''' boxes behave as one exclusive group, guarded by displayChanged, and the two thickness spinners
''' change their precision to suit the size of their value.
''' </summary>
Friend Class frmSystem
    ' This form allows the operator to change the ModularSystem parameters.
    '
    ' NOTE!! This realy only works for sqm-160 so there are array indexing adjustments. 
    ' Because in the orginal monitor they used unit 1 of 2 but
    ' here we always use unit 1, i.e. sqm-160. I do this to save time.
    '
    Private SysScale(6) As Short
    Private olderFlag As Boolean = True

    ''' <summary>
    ''' Reentrancy guard for the display check boxes. It stays True while one handler rewrites all
    ''' four boxes, so the CheckedChanged events raised by those writes return at once instead of
    ''' running again.
    ''' </summary>
    Private displayChanged As Boolean

    ' Update the form from the modulesystem settings
    Public Sub InitForm()
        InitDisplays()
    End Sub

    ' method to reference the correct spin in setting up
    Public Function spinSysParam(ByVal ix As Integer) As NumericUpDown
        ' Maps 1 to 6 onto the parameter spinners; any other index gives Nothing. _spnSysParam_0,
        ' the time base, cannot be reached through this method.
        Select Case ix
            Case 1
                Return _spnSysParam_1
            Case 2
                Return _spnSysParam_2
            Case 3
                Return _spnSysParam_3
            Case 4
                Return _spnSysParam_4
            Case 5
                Return _spnSysParam_5
            Case 6
                Return _spnSysParam_6
            Case Else
                Return Nothing
        End Select
    End Function

    ' method to reference the correct spin in setting up
    Public Function spinXTool(ByVal ix As Integer) As NumericUpDown
        ' Index 1 to 6 here pairs with XTool(0) to XTool(5) in the shared block, so callers pass
        ' ix and subscript the array with ix - 1.
        Select Case ix
            Case 1
                Return _spnXTool_1
            Case 2
                Return _spnXTool_2
            Case 3
                Return _spnXTool_3
            Case 4
                Return _spnXTool_4
            Case 5
                Return _spnXTool_5
            Case 6
                Return _spnXTool_6
            Case Else
                Return Nothing
        End Select
    End Function

    ' Initialize the displays on the front panels with data from the
    ' command/status structures.
    Public Sub InitDisplays()
        Dim ix As Short
        Dim tmp As Single

        tmp = modCommSystem.CommSys1.TimeBase

        ' Each value is checked against the spinner's own Minimum and Maximum, because assigning a
        ' NumericUpDown Value outside that range throws. An out-of-range time base falls back to
        ' 0.25.
        If tmp <= CType(_spnSysParam_0.Maximum, Single) And tmp >= CType(_spnSysParam_0.Minimum, Single) Then
            _spnSysParam_0.Value = tmp
        Else
            _spnSysParam_0.Value = New Decimal(0.25)
        End If

        ' Out-of-range frequency limits fall back to 5 for FMin and 6 for FMax.
        tmp = modCommSystem.CommSys2.FMin
        If tmp <= CType(_spnSysParam_1.Maximum, Single) And tmp >= CType(_spnSysParam_1.Minimum, Single) Then
            _spnSysParam_1.Value = tmp
        Else
            _spnSysParam_1.Value = 5
        End If

        tmp = modCommSystem.CommSys2.FMax
        If tmp <= CType(_spnSysParam_2.Maximum, Single) And tmp >= CType(_spnSysParam_2.Minimum, Single) Then
            _spnSysParam_2.Value = tmp
        Else
            _spnSysParam_2.Value = 6
        End If

        tmp = modCommSystem.CommSys2.RMin
        If tmp <= CType(_spnSysParam_3.Maximum, Single) And tmp >= CType(_spnSysParam_3.Minimum, Single) Then
            _spnSysParam_3.Value = tmp
        Else
            _spnSysParam_3.Value = 0
        End If

        ' There is no Else branch, so an out-of-range RMax leaves the spinner showing its previous
        ' value.
        tmp = modCommSystem.CommSys2.RMax
        If tmp <= CType(_spnSysParam_4.Maximum, Single) And tmp >= CType(_spnSysParam_4.Minimum, Single) Then
            _spnSysParam_4.Value = tmp
        End If

        tmp = modCommSystem.CommSys2.TMin
        ' An out-of-range minimum thickness leaves the spinner unchanged, as the maximum does.
        If tmp <= CType(_spnSysParam_5.Maximum, Single) And tmp >= CType(_spnSysParam_5.Minimum, Single) Then
            _spnSysParam_5.Value = tmp
        End If

        tmp = modCommSystem.CommSys2.TMax
        If tmp <= CType(_spnSysParam_6.Maximum, Single) And tmp >= CType(_spnSysParam_6.Minimum, Single) Then
            _spnSysParam_6.Value = tmp
        End If

        ' For example, ix = 1 reads XTool(0) into _spnXTool_1. Any tooling value outside that
        ' spinner's range is shown as 100.
        For ix = 1 To 6
            tmp = modCommSystem.CommSys1.XTool(ix - 1)
            If tmp <= CType(spinXTool(ix).Maximum, Single) And tmp >= CType(spinXTool(ix).Minimum, Single) Then
                spinXTool(ix).Value = tmp
            Else
                spinXTool(ix).Value = 100
            End If
        Next ix

        ' An out-of-range rate filter is shown as 4.
        tmp = modCommSystem.CommSys1.RateFilt
        If tmp <= CType(spnRateFilt.Maximum, Single) And tmp >= CType(spnRateFilt.Minimum, Single) Then
            spnRateFilt.Value = tmp
        Else
            spnRateFilt.Value = 4
        End If

        ' Any nonzero flag in the block counts as checked, both here and for RateRes and EtchMode
        ' below.
        If modCommSystem.CommSys1.SimMode = 0 Then simMode.Checked = False Else simMode.Checked = True
        ' A code outside 0 to 3 leaves the boxes as they were. Checking one box fires its handler,
        ' which clears the other three.
        Select Case CShort(modCommSystem.CommSys1.FreqDisp2)
            Case 0
                displayThick.Checked = True
            Case 1
                displayNanm.Checked = True
            Case 2
                displayFreq.Checked = True
            Case 3
                displayMass.Checked = True
        End Select
        If modCommSystem.CommSys1.RateRes = 0 Then highRateRes.Checked = False Else highRateRes.Checked = True
        If modCommSystem.CommSys2.EtchMode = 0 Then etchMode.Checked = False Else etchMode.Checked = True

    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Closes without writing anything back, so unsaved edits on the form are dropped.
        Me.Close()
    End Sub


    ' Gets the modulesystem settings from the current unit
    Private Sub cmdRead_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRead.Click
        ' A return of 0 means success. InitDisplays runs in either case, so after a failure the
        ' controls show whatever the blocks still hold.
        If modCommSystem.Get160System() = 0 Then
            status.Text = "System Parameters Read Success"
        Else
            status.Text = "System Parameters Read FAILED, Check connection"
        End If
        InitDisplays()
    End Sub

    ' Send the system parameters to the currently connected SQM-160
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        Dim ix As Short
        ' refresh the settings block from the form

        modCommSystem.CommSys1.TimeBase = _spnSysParam_0.Value
        ' The inverse of the read loop: spinner ix is written to XTool(ix - 1).
        For ix = 1 To 6
            modCommSystem.CommSys1.XTool(ix - 1) = spinXTool(ix).Value
        Next ix

        If simMode.Checked Then modCommSystem.CommSys1.SimMode = 1 Else modCommSystem.CommSys1.SimMode = 0
        ' If no box is checked, FreqDisp2 keeps its old value. If several are checked, the last
        ' test wins, so mass display takes priority.
        If displayThick.Checked Then modCommSystem.CommSys1.FreqDisp2 = 0
        If displayNanm.Checked Then modCommSystem.CommSys1.FreqDisp2 = 1
        If displayFreq.Checked Then modCommSystem.CommSys1.FreqDisp2 = 2
        If displayMass.Checked Then modCommSystem.CommSys1.FreqDisp2 = 3
        If highRateRes.Checked Then modCommSystem.CommSys1.RateRes = 1 Else modCommSystem.CommSys1.RateRes = 0
        ' The spinner's Decimal value is narrowed implicitly to the field type.
        modCommSystem.CommSys1.RateFilt = spnRateFilt.Value

        ' The limit fields go to the second block. Both blocks must be filled before Set160System
        ' sends them.
        modCommSystem.CommSys2.FMin = _spnSysParam_1.Value
        modCommSystem.CommSys2.FMax = _spnSysParam_2.Value
        modCommSystem.CommSys2.RMin = _spnSysParam_3.Value
        modCommSystem.CommSys2.RMax = _spnSysParam_4.Value
        modCommSystem.CommSys2.TMin = _spnSysParam_5.Value
        modCommSystem.CommSys2.TMax = _spnSysParam_6.Value
        If etchMode.Checked Then modCommSystem.CommSys2.EtchMode = 1 Else modCommSystem.CommSys2.EtchMode = 0

        ' send the settings
        If modCommSystem.Set160System() = 0 Then
            status.Text = "Save Accepted"
        Else
            ' Called only on failure, before the failure message is shown.
            ResetCommStatus()
            status.Text = "Save FAILED: Parameter or Comm (Disconnect) Error"
        End If
    End Sub

    Private Sub frmSystem_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The wait cursor covers the time InitForm spends filling the controls.
        Me.Cursor = Cursors.WaitCursor
        InitForm()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub displayThick_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayThick.CheckedChanged
        ' The handler fires on both check and uncheck. If the user unchecks displayThick, it is
        ' forced back on, so one box always stays selected. With the guard set, each write below
        ' raises a CheckedChanged that returns at once.
        If Not displayChanged Then
            displayChanged = True
            Me.displayThick.Checked = True
            Me.displayNanm.Checked = False
            Me.displayFreq.Checked = False
            Me.displayMass.Checked = False
            displayChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other display handlers, with nanometres as the selected box.
    ''' </summary>
    Private Sub displayNanm_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayNanm.CheckedChanged
        If Not displayChanged Then
            displayChanged = True
            Me.displayThick.Checked = False
            Me.displayNanm.Checked = True
            Me.displayFreq.Checked = False
            Me.displayMass.Checked = False
            displayChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other display handlers, with frequency as the selected box.
    ''' </summary>
    Private Sub displayFreq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayFreq.CheckedChanged
        If Not displayChanged Then
            displayChanged = True
            Me.displayThick.Checked = False
            Me.displayNanm.Checked = False
            Me.displayFreq.Checked = True
            Me.displayMass.Checked = False
            displayChanged = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the other display handlers, with mass as the selected box.
    ''' </summary>
    Private Sub displayMass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles displayMass.CheckedChanged
        If Not displayChanged Then
            displayChanged = True
            Me.displayThick.Checked = False
            Me.displayNanm.Checked = False
            Me.displayFreq.Checked = False
            Me.displayMass.Checked = True
            displayChanged = False
        End If
    End Sub

    Private Sub _spnSysParam_5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _spnSysParam_5.ValueChanged
        ' Precision follows magnitude, tested from the largest threshold down. For example, 250
        ' gets 1 decimal place with step 0.1, 42 gets 2 places with step 0.01, and 5 gets 3 places
        ' with step 0.001.
        Dim val As Single = _spnSysParam_5.Value
        If val >= 1000 Then
            _spnSysParam_5.DecimalPlaces = 0
            _spnSysParam_5.Increment = 1
        ElseIf val >= 100 Then
            _spnSysParam_5.DecimalPlaces = 1
            _spnSysParam_5.Increment = 0.1
        ElseIf val >= 10 Then
            _spnSysParam_5.DecimalPlaces = 2
            _spnSysParam_5.Increment = 0.01
        Else
            _spnSysParam_5.DecimalPlaces = 3
            _spnSysParam_5.Increment = 0.001
        End If
    End Sub

    Private Sub _spnSysParam_6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _spnSysParam_6.ValueChanged
        ' Same precision rule as the minimum-thickness spinner. A value of 1000 or more shows no
        ' decimals and steps by 1.
        Dim val As Single = _spnSysParam_6.Value
        If val >= 1000 Then
            _spnSysParam_6.DecimalPlaces = 0
            _spnSysParam_6.Increment = 1
        ElseIf val >= 100 Then
            _spnSysParam_6.DecimalPlaces = 1
            _spnSysParam_6.Increment = 0.1
        ElseIf val >= 10 Then
            _spnSysParam_6.DecimalPlaces = 2
            _spnSysParam_6.Increment = 0.01
        Else
            _spnSysParam_6.DecimalPlaces = 3
            _spnSysParam_6.Increment = 0.001
        End If
    End Sub
End Class
