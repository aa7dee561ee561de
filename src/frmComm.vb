Option Strict Off
Option Explicit On
Imports System.IO.Ports

''' <summary>
''' Picks the link to the monitor: an RS-232 port and baud rate, a USB device, or an Ethernet host
''' and port. Connect stores the choice in the modComm globals, closes the open link and opens the
''' new one through CommInit, closing the dialog once on line; Cancel leaves everything as it was.
''' </summary>
Friend Class frmComm

    ''' <summary>
    ''' Fills cboRS232 with the machine's serial ports.
    ''' </summary>
    Public Sub LoadPorts(ByVal sender As Object)
        cboRS232.Items.Clear()
        For Each portName As String In SerialPort.GetPortNames()
            cboRS232.Items.Add(portName)
        Next
    End Sub

    ''' <summary>
    ''' Lists the serial numbers of the connected USB devices, read through modUSB.
    ''' </summary>
    Private Sub LoadUSB()
        Dim i As Integer
        cboUSB.Items.Clear()
        For i = 0 To modUSB.GetNumUSBDevices() - 1
            cboUSB.Items.Add(modUSB.GetUSBDeviceSN(i))
        Next
        cboUSB.Text = gsUSBSerNum
    End Sub

    ' The dialog is hidden, not unloaded, between showings, so the current settings are put on it
    ' each time it becomes visible.
    Private Sub frmComm_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Not Visible Then Exit Sub
        cboBaud.Items.Clear()
        For Each sBaud As String In gsBaud
            If sBaud <> "" Then cboBaud.Items.Add(sBaud)
        Next
        cboRS232.Text = gnPortName
        cboBaud.Text = CStr(gnBaudRate)
        txtEAddress.Text = gsEAddress
        txtEPort.Text = gsEPort
        Select Case gnCommType
            Case COMM_USB
                optUSB.Checked = True
            Case COMM_ENET
                optEthernet.Checked = True
            Case Else
                optRS232.Checked = True
        End Select
        If OnLine Then
            lblStatus.Text = "On Line - Ver. " & Trim(Version)
        Else
            lblStatus.Text = "Off Line"
        End If
    End Sub

    Private Sub optUSB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optUSB.CheckedChanged
        If optUSB.Checked Then LoadUSB()
    End Sub

    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click
        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = "Connecting..."
        lblStatus.Refresh()

        ' close the link that is open
        Select Case gnCommType
            Case COMM_RS232
                MSCommClose()
            Case COMM_USB
                If glUSBHandle > 0 Then modUSB.USBClose(glUSBHandle)
                glUSBHandle = 0
            Case COMM_ENET
                net.Close()
        End Select
        OnLine = False

        If optUSB.Checked Then
            gnCommType = COMM_USB
        ElseIf optEthernet.Checked Then
            gnCommType = COMM_ENET
        Else
            gnCommType = COMM_RS232
        End If
        gnPortName = cboRS232.Text
        gnBaudRate = Val(cboBaud.Text)
        gsUSBSerNum = cboUSB.Text
        gsEAddress = txtEAddress.Text.Trim
        gsEPort = txtEPort.Text.Trim

        If CommInit() Then
            lblStatus.Text = "On Line - Ver. " & Trim(Version)
            ' readings start in STOP_MODE, as after the CommInit in frmMain_Load
            frmMain.RunMode = STOP_MODE
            Me.Cursor = Cursors.Default
            Me.Close()
            Exit Sub
        Else
            lblStatus.Text = "Off Line - no answer from the SQM-160"
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
