<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDataLog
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
        Me.grpType = New System.Windows.Forms.GroupBox()
        Me.optNone = New System.Windows.Forms.RadioButton()
        Me.optOverwrite = New System.Windows.Forms.RadioButton()
        Me.optAppend = New System.Windows.Forms.RadioButton()
        Me.optByRunNum = New System.Windows.Forms.RadioButton()
        Me.lblLogFile = New System.Windows.Forms.Label()
        Me.txtLogFile = New System.Windows.Forms.TextBox()
        Me.cmdBrowseLog = New System.Windows.Forms.Button()
        Me.lblBaseFile = New System.Windows.Forms.Label()
        Me.txtBaseFile = New System.Windows.Forms.TextBox()
        Me.cmdBrowseBase = New System.Windows.Forms.Button()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.spnInterval = New System.Windows.Forms.NumericUpDown()
        Me.chkBound = New System.Windows.Forms.CheckBox()
        Me.spnStart = New System.Windows.Forms.NumericUpDown()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.spnEnd = New System.Windows.Forms.NumericUpDown()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.grpType.SuspendLayout()
        CType(Me.spnInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpType
        '
        Me.grpType.Controls.Add(Me.optNone)
        Me.grpType.Controls.Add(Me.optOverwrite)
        Me.grpType.Controls.Add(Me.optAppend)
        Me.grpType.Controls.Add(Me.optByRunNum)
        Me.grpType.Location = New System.Drawing.Point(12, 8)
        Me.grpType.Name = "grpType"
        Me.grpType.Size = New System.Drawing.Size(400, 70)
        Me.grpType.TabIndex = 0
        Me.grpType.TabStop = False
        Me.grpType.Text = "Log Type"
        '
        'optNone
        '
        Me.optNone.Location = New System.Drawing.Point(10, 18)
        Me.optNone.Name = "optNone"
        Me.optNone.Size = New System.Drawing.Size(180, 21)
        Me.optNone.TabIndex = 0
        Me.optNone.Text = "No Log"
        '
        'optOverwrite
        '
        Me.optOverwrite.Location = New System.Drawing.Point(200, 18)
        Me.optOverwrite.Name = "optOverwrite"
        Me.optOverwrite.Size = New System.Drawing.Size(190, 21)
        Me.optOverwrite.TabIndex = 1
        Me.optOverwrite.Text = "Overwrite File Each Run"
        '
        'optAppend
        '
        Me.optAppend.Location = New System.Drawing.Point(10, 42)
        Me.optAppend.Name = "optAppend"
        Me.optAppend.Size = New System.Drawing.Size(180, 21)
        Me.optAppend.TabIndex = 2
        Me.optAppend.Text = "Append Runs to File"
        '
        'optByRunNum
        '
        Me.optByRunNum.Location = New System.Drawing.Point(200, 42)
        Me.optByRunNum.Name = "optByRunNum"
        Me.optByRunNum.Size = New System.Drawing.Size(190, 21)
        Me.optByRunNum.TabIndex = 3
        Me.optByRunNum.Text = "New File Each Run (Numbered)"
        '
        'lblLogFile
        '
        Me.lblLogFile.Location = New System.Drawing.Point(12, 90)
        Me.lblLogFile.Name = "lblLogFile"
        Me.lblLogFile.Size = New System.Drawing.Size(90, 18)
        Me.lblLogFile.Text = "Log File"
        '
        'txtLogFile
        '
        Me.txtLogFile.Location = New System.Drawing.Point(104, 87)
        Me.txtLogFile.Name = "txtLogFile"
        Me.txtLogFile.Size = New System.Drawing.Size(240, 20)
        Me.txtLogFile.TabIndex = 1
        '
        'cmdBrowseLog
        '
        Me.cmdBrowseLog.Location = New System.Drawing.Point(350, 86)
        Me.cmdBrowseLog.Name = "cmdBrowseLog"
        Me.cmdBrowseLog.Size = New System.Drawing.Size(62, 22)
        Me.cmdBrowseLog.TabIndex = 2
        Me.cmdBrowseLog.Text = "Browse"
        '
        'lblBaseFile
        '
        Me.lblBaseFile.Location = New System.Drawing.Point(12, 118)
        Me.lblBaseFile.Name = "lblBaseFile"
        Me.lblBaseFile.Size = New System.Drawing.Size(90, 18)
        Me.lblBaseFile.Text = "Numbered Base"
        '
        'txtBaseFile
        '
        Me.txtBaseFile.Location = New System.Drawing.Point(104, 115)
        Me.txtBaseFile.Name = "txtBaseFile"
        Me.txtBaseFile.Size = New System.Drawing.Size(240, 20)
        Me.txtBaseFile.TabIndex = 3
        '
        'cmdBrowseBase
        '
        Me.cmdBrowseBase.Location = New System.Drawing.Point(350, 114)
        Me.cmdBrowseBase.Name = "cmdBrowseBase"
        Me.cmdBrowseBase.Size = New System.Drawing.Size(62, 22)
        Me.cmdBrowseBase.TabIndex = 4
        Me.cmdBrowseBase.Text = "Browse"
        '
        'lblInterval
        '
        Me.lblInterval.Location = New System.Drawing.Point(12, 148)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(150, 18)
        Me.lblInterval.Text = "Interval Between Rows (s)"
        '
        'spnInterval
        '
        Me.spnInterval.DecimalPlaces = 1
        Me.spnInterval.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.spnInterval.Location = New System.Drawing.Point(168, 146)
        Me.spnInterval.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.spnInterval.Name = "spnInterval"
        Me.spnInterval.Size = New System.Drawing.Size(70, 20)
        Me.spnInterval.TabIndex = 5
        '
        'chkBound
        '
        Me.chkBound.Location = New System.Drawing.Point(12, 176)
        Me.chkBound.Name = "chkBound"
        Me.chkBound.Size = New System.Drawing.Size(150, 21)
        Me.chkBound.TabIndex = 6
        Me.chkBound.Text = "Log Only From (s)"
        '
        'spnStart
        '
        Me.spnStart.Location = New System.Drawing.Point(168, 176)
        Me.spnStart.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.spnStart.Name = "spnStart"
        Me.spnStart.Size = New System.Drawing.Size(70, 20)
        Me.spnStart.TabIndex = 7
        '
        'lblEnd
        '
        Me.lblEnd.Location = New System.Drawing.Point(246, 179)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(50, 18)
        Me.lblEnd.Text = "To (s)"
        '
        'spnEnd
        '
        Me.spnEnd.Location = New System.Drawing.Point(298, 176)
        Me.spnEnd.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.spnEnd.Name = "spnEnd"
        Me.spnEnd.Size = New System.Drawing.Size(70, 20)
        Me.spnEnd.TabIndex = 8
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(256, 212)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(75, 25)
        Me.cmdOK.TabIndex = 9
        Me.cmdOK.Text = "OK"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(337, 212)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancel.TabIndex = 10
        Me.cmdCancel.Text = "Cancel"
        '
        'frmDataLog
        '
        Me.AcceptButton = Me.cmdOK
        Me.CancelButton = Me.cmdCancel
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 249)
        Me.Controls.Add(Me.grpType)
        Me.Controls.Add(Me.lblLogFile)
        Me.Controls.Add(Me.txtLogFile)
        Me.Controls.Add(Me.cmdBrowseLog)
        Me.Controls.Add(Me.lblBaseFile)
        Me.Controls.Add(Me.txtBaseFile)
        Me.Controls.Add(Me.cmdBrowseBase)
        Me.Controls.Add(Me.lblInterval)
        Me.Controls.Add(Me.spnInterval)
        Me.Controls.Add(Me.chkBound)
        Me.Controls.Add(Me.spnStart)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.spnEnd)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDataLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Log"
        Me.grpType.ResumeLayout(False)
        CType(Me.spnInterval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpType As System.Windows.Forms.GroupBox
    Friend WithEvents optNone As System.Windows.Forms.RadioButton
    Friend WithEvents optOverwrite As System.Windows.Forms.RadioButton
    Friend WithEvents optAppend As System.Windows.Forms.RadioButton
    Friend WithEvents optByRunNum As System.Windows.Forms.RadioButton
    Friend WithEvents lblLogFile As System.Windows.Forms.Label
    Friend WithEvents txtLogFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowseLog As System.Windows.Forms.Button
    Friend WithEvents lblBaseFile As System.Windows.Forms.Label
    Friend WithEvents txtBaseFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdBrowseBase As System.Windows.Forms.Button
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents spnInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkBound As System.Windows.Forms.CheckBox
    Friend WithEvents spnStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents spnEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
End Class
