<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.optRS232 = New System.Windows.Forms.RadioButton()
        Me.cboRS232 = New System.Windows.Forms.ComboBox()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.optUSB = New System.Windows.Forms.RadioButton()
        Me.cboUSB = New System.Windows.Forms.ComboBox()
        Me.optEthernet = New System.Windows.Forms.RadioButton()
        Me.lblEAddress = New System.Windows.Forms.Label()
        Me.txtEAddress = New System.Windows.Forms.TextBox()
        Me.lblEPort = New System.Windows.Forms.Label()
        Me.txtEPort = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.cmdConnect = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'optRS232
        '
        Me.optRS232.Location = New System.Drawing.Point(12, 12)
        Me.optRS232.Name = "optRS232"
        Me.optRS232.Size = New System.Drawing.Size(90, 21)
        Me.optRS232.TabIndex = 0
        Me.optRS232.Text = "RS-232"
        '
        'cboRS232
        '
        Me.cboRS232.Location = New System.Drawing.Point(110, 12)
        Me.cboRS232.Name = "cboRS232"
        Me.cboRS232.Size = New System.Drawing.Size(100, 21)
        Me.cboRS232.TabIndex = 1
        '
        'lblBaud
        '
        Me.lblBaud.Location = New System.Drawing.Point(216, 15)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Size = New System.Drawing.Size(40, 18)
        Me.lblBaud.Text = "Baud"
        '
        'cboBaud
        '
        Me.cboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaud.Location = New System.Drawing.Point(260, 12)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(90, 21)
        Me.cboBaud.TabIndex = 2
        '
        'optUSB
        '
        Me.optUSB.Location = New System.Drawing.Point(12, 44)
        Me.optUSB.Name = "optUSB"
        Me.optUSB.Size = New System.Drawing.Size(90, 21)
        Me.optUSB.TabIndex = 3
        Me.optUSB.Text = "USB"
        '
        'cboUSB
        '
        Me.cboUSB.Location = New System.Drawing.Point(110, 44)
        Me.cboUSB.Name = "cboUSB"
        Me.cboUSB.Size = New System.Drawing.Size(240, 21)
        Me.cboUSB.TabIndex = 4
        '
        'optEthernet
        '
        Me.optEthernet.Location = New System.Drawing.Point(12, 76)
        Me.optEthernet.Name = "optEthernet"
        Me.optEthernet.Size = New System.Drawing.Size(90, 21)
        Me.optEthernet.TabIndex = 5
        Me.optEthernet.Text = "Ethernet"
        '
        'lblEAddress
        '
        Me.lblEAddress.Location = New System.Drawing.Point(108, 79)
        Me.lblEAddress.Name = "lblEAddress"
        Me.lblEAddress.Size = New System.Drawing.Size(36, 18)
        Me.lblEAddress.Text = "Host"
        '
        'txtEAddress
        '
        Me.txtEAddress.Location = New System.Drawing.Point(146, 76)
        Me.txtEAddress.Name = "txtEAddress"
        Me.txtEAddress.Size = New System.Drawing.Size(110, 20)
        Me.txtEAddress.TabIndex = 6
        '
        'lblEPort
        '
        Me.lblEPort.Location = New System.Drawing.Point(262, 79)
        Me.lblEPort.Name = "lblEPort"
        Me.lblEPort.Size = New System.Drawing.Size(30, 18)
        Me.lblEPort.Text = "Port"
        '
        'txtEPort
        '
        Me.txtEPort.Location = New System.Drawing.Point(294, 76)
        Me.txtEPort.Name = "txtEPort"
        Me.txtEPort.Size = New System.Drawing.Size(56, 20)
        Me.txtEPort.TabIndex = 7
        '
        'lblStatus
        '
        Me.lblStatus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblStatus.Location = New System.Drawing.Point(12, 110)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(338, 20)
        Me.lblStatus.Text = "Off Line"
        '
        'cmdConnect
        '
        Me.cmdConnect.Location = New System.Drawing.Point(190, 142)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(75, 25)
        Me.cmdConnect.TabIndex = 8
        Me.cmdConnect.Text = "Connect"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(275, 142)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 9
        Me.cmdCancel.Text = "Cancel"
        '
        'frmComm
        '
        Me.AcceptButton = Me.cmdConnect
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(362, 179)
        Me.Controls.Add(Me.optRS232)
        Me.Controls.Add(Me.cboRS232)
        Me.Controls.Add(Me.lblBaud)
        Me.Controls.Add(Me.cboBaud)
        Me.Controls.Add(Me.optUSB)
        Me.Controls.Add(Me.cboUSB)
        Me.Controls.Add(Me.optEthernet)
        Me.Controls.Add(Me.lblEAddress)
        Me.Controls.Add(Me.txtEAddress)
        Me.Controls.Add(Me.lblEPort)
        Me.Controls.Add(Me.txtEPort)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.cmdConnect)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmComm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Communications"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optRS232 As System.Windows.Forms.RadioButton
    Friend WithEvents cboRS232 As System.Windows.Forms.ComboBox
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents optUSB As System.Windows.Forms.RadioButton
    Friend WithEvents cboUSB As System.Windows.Forms.ComboBox
    Friend WithEvents optEthernet As System.Windows.Forms.RadioButton
    Friend WithEvents lblEAddress As System.Windows.Forms.Label
    Friend WithEvents txtEAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblEPort As System.Windows.Forms.Label
    Friend WithEvents txtEPort As System.Windows.Forms.TextBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmdConnect As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
