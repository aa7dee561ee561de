<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSystem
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSystem))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me._spnSysParam_3 = New System.Windows.Forms.NumericUpDown()
        Me._spnSysParam_4 = New System.Windows.Forms.NumericUpDown()
        Me._spnSysParam_5 = New System.Windows.Forms.NumericUpDown()
        Me._spnSysParam_6 = New System.Windows.Forms.NumericUpDown()
        Me._lblLabel_11 = New System.Windows.Forms.Label()
        Me._lblLabel_10 = New System.Windows.Forms.Label()
        Me._lblLabel_12 = New System.Windows.Forms.Label()
        Me._lblLabel_13 = New System.Windows.Forms.Label()
        Me.cmdRead = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._spnXTool_1 = New System.Windows.Forms.NumericUpDown()
        Me._spnXTool_2 = New System.Windows.Forms.NumericUpDown()
        Me._spnXTool_3 = New System.Windows.Forms.NumericUpDown()
        Me._spnXTool_4 = New System.Windows.Forms.NumericUpDown()
        Me._spnXTool_5 = New System.Windows.Forms.NumericUpDown()
        Me._spnXTool_6 = New System.Windows.Forms.NumericUpDown()
        Me._lblLabel_2 = New System.Windows.Forms.Label()
        Me._lblLabel_3 = New System.Windows.Forms.Label()
        Me._lblLabel_4 = New System.Windows.Forms.Label()
        Me._lblLabel_5 = New System.Windows.Forms.Label()
        Me._lblLabel_6 = New System.Windows.Forms.Label()
        Me._lblLabel_7 = New System.Windows.Forms.Label()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.spnRateFilt = New System.Windows.Forms.NumericUpDown()
        Me._spnSysParam_0 = New System.Windows.Forms.NumericUpDown()
        Me.displayNanm = New System.Windows.Forms.CheckBox()
        Me.displayThick = New System.Windows.Forms.CheckBox()
        Me._spnSysParam_1 = New System.Windows.Forms.NumericUpDown()
        Me._spnSysParam_2 = New System.Windows.Forms.NumericUpDown()
        Me.highRateRes = New System.Windows.Forms.CheckBox()
        Me.etchMode = New System.Windows.Forms.CheckBox()
        Me.simMode = New System.Windows.Forms.CheckBox()
        Me.displayMass = New System.Windows.Forms.CheckBox()
        Me.displayFreq = New System.Windows.Forms.CheckBox()
        Me._lblLabel_9 = New System.Windows.Forms.Label()
        Me._lblLabel_8 = New System.Windows.Forms.Label()
        Me._lblLabel_1 = New System.Windows.Forms.Label()
        Me._lblLabel_0 = New System.Windows.Forms.Label()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Frame3.SuspendLayout()
        CType(Me._spnSysParam_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnSysParam_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnSysParam_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnSysParam_6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        CType(Me._spnXTool_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnXTool_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnXTool_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnXTool_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnXTool_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnXTool_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spnRateFilt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnSysParam_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnSysParam_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._spnSysParam_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statusStrip.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdSave
        '
        Me.cmdSave.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSave.Location = New System.Drawing.Point(319, 12)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdSave.Size = New System.Drawing.Size(65, 25)
        Me.cmdSave.TabIndex = 58
        Me.cmdSave.Text = "&Send"
        Me.ToolTip1.SetToolTip(Me.cmdSave, "Send system parameters to the SQM-160.")
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._spnSysParam_3)
        Me.Frame3.Controls.Add(Me._spnSysParam_4)
        Me.Frame3.Controls.Add(Me._spnSysParam_5)
        Me.Frame3.Controls.Add(Me._spnSysParam_6)
        Me.Frame3.Controls.Add(Me._lblLabel_11)
        Me.Frame3.Controls.Add(Me._lblLabel_10)
        Me.Frame3.Controls.Add(Me._lblLabel_12)
        Me.Frame3.Controls.Add(Me._lblLabel_13)
        Me.Frame3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(129, 90)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(184, 129)
        Me.Frame3.TabIndex = 25
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Analog Out"
        Me.ToolTip1.SetToolTip(Me.Frame3, "Analog output option settings.")
        '
        '_spnSysParam_3
        '
        Me._spnSysParam_3.DecimalPlaces = 1
        Me._spnSysParam_3.Location = New System.Drawing.Point(120, 37)
        Me._spnSysParam_3.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._spnSysParam_3.Minimum = New Decimal(New Integer() {99, 0, 0, -2147483648})
        Me._spnSysParam_3.Name = "_spnSysParam_3"
        Me._spnSysParam_3.Size = New System.Drawing.Size(56, 20)
        Me._spnSysParam_3.TabIndex = 40
        Me.ToolTip1.SetToolTip(Me._spnSysParam_3, "Min Rate")
        '
        '_spnSysParam_4
        '
        Me._spnSysParam_4.DecimalPlaces = 1
        Me._spnSysParam_4.Location = New System.Drawing.Point(120, 85)
        Me._spnSysParam_4.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me._spnSysParam_4.Minimum = New Decimal(New Integer() {99, 0, 0, -2147483648})
        Me._spnSysParam_4.Name = "_spnSysParam_4"
        Me._spnSysParam_4.Size = New System.Drawing.Size(55, 20)
        Me._spnSysParam_4.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me._spnSysParam_4, "Max Rate")
        '
        '_spnSysParam_5
        '
        Me._spnSysParam_5.DecimalPlaces = 3
        Me._spnSysParam_5.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me._spnSysParam_5.Location = New System.Drawing.Point(9, 37)
        Me._spnSysParam_5.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._spnSysParam_5.Name = "_spnSysParam_5"
        Me._spnSysParam_5.Size = New System.Drawing.Size(66, 20)
        Me._spnSysParam_5.TabIndex = 42
        Me.ToolTip1.SetToolTip(Me._spnSysParam_5, "Min Thickness")
        '
        '_spnSysParam_6
        '
        Me._spnSysParam_6.DecimalPlaces = 3
        Me._spnSysParam_6.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me._spnSysParam_6.Location = New System.Drawing.Point(9, 85)
        Me._spnSysParam_6.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me._spnSysParam_6.Name = "_spnSysParam_6"
        Me._spnSysParam_6.Size = New System.Drawing.Size(66, 20)
        Me._spnSysParam_6.TabIndex = 43
        Me.ToolTip1.SetToolTip(Me._spnSysParam_6, "Max Thickness")
        '
        '_lblLabel_11
        '
        Me._lblLabel_11.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_11.Location = New System.Drawing.Point(117, 69)
        Me._lblLabel_11.Name = "_lblLabel_11"
        Me._lblLabel_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_11.Size = New System.Drawing.Size(59, 13)
        Me._lblLabel_11.TabIndex = 29
        Me._lblLabel_11.Text = "Max Rate"
        '
        '_lblLabel_10
        '
        Me._lblLabel_10.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_10.Location = New System.Drawing.Point(117, 21)
        Me._lblLabel_10.Name = "_lblLabel_10"
        Me._lblLabel_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_10.Size = New System.Drawing.Size(59, 13)
        Me._lblLabel_10.TabIndex = 28
        Me._lblLabel_10.Text = "Min Rate"
        '
        '_lblLabel_12
        '
        Me._lblLabel_12.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_12.Location = New System.Drawing.Point(6, 21)
        Me._lblLabel_12.Name = "_lblLabel_12"
        Me._lblLabel_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_12.Size = New System.Drawing.Size(99, 13)
        Me._lblLabel_12.TabIndex = 27
        Me._lblLabel_12.Text = "Min Thickness (kA)"
        '
        '_lblLabel_13
        '
        Me._lblLabel_13.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_13.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_13.Location = New System.Drawing.Point(6, 69)
        Me._lblLabel_13.Name = "_lblLabel_13"
        Me._lblLabel_13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_13.Size = New System.Drawing.Size(108, 13)
        Me._lblLabel_13.TabIndex = 26
        Me._lblLabel_13.Text = "Max Thickness (kA)"
        '
        'cmdRead
        '
        Me.cmdRead.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRead.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRead.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRead.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRead.Location = New System.Drawing.Point(248, 12)
        Me.cmdRead.Name = "cmdRead"
        Me.cmdRead.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRead.Size = New System.Drawing.Size(65, 25)
        Me.cmdRead.TabIndex = 1
        Me.cmdRead.Text = "&Read"
        Me.ToolTip1.SetToolTip(Me.cmdRead, "Read the SQM-160 system parameters.")
        Me.cmdRead.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._spnXTool_1)
        Me.Frame2.Controls.Add(Me._spnXTool_2)
        Me.Frame2.Controls.Add(Me._spnXTool_3)
        Me.Frame2.Controls.Add(Me._spnXTool_4)
        Me.Frame2.Controls.Add(Me._spnXTool_5)
        Me.Frame2.Controls.Add(Me._spnXTool_6)
        Me.Frame2.Controls.Add(Me._lblLabel_2)
        Me.Frame2.Controls.Add(Me._lblLabel_3)
        Me.Frame2.Controls.Add(Me._lblLabel_4)
        Me.Frame2.Controls.Add(Me._lblLabel_5)
        Me.Frame2.Controls.Add(Me._lblLabel_6)
        Me.Frame2.Controls.Add(Me._lblLabel_7)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(319, 90)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(152, 151)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "X Tooling"
        Me.ToolTip1.SetToolTip(Me.Frame2, "Overall tooling factor for each sensor.")
        '
        '_spnXTool_1
        '
        Me._spnXTool_1.Location = New System.Drawing.Point(11, 32)
        Me._spnXTool_1.Maximum = New Decimal(New Integer() {399, 0, 0, 0})
        Me._spnXTool_1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._spnXTool_1.Name = "_spnXTool_1"
        Me._spnXTool_1.Size = New System.Drawing.Size(55, 20)
        Me._spnXTool_1.TabIndex = 47
        Me.ToolTip1.SetToolTip(Me._spnXTool_1, "Crystal 1 tooling level")
        Me._spnXTool_1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '_spnXTool_2
        '
        Me._spnXTool_2.Location = New System.Drawing.Point(82, 33)
        Me._spnXTool_2.Maximum = New Decimal(New Integer() {399, 0, 0, 0})
        Me._spnXTool_2.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._spnXTool_2.Name = "_spnXTool_2"
        Me._spnXTool_2.Size = New System.Drawing.Size(55, 20)
        Me._spnXTool_2.TabIndex = 49
        Me.ToolTip1.SetToolTip(Me._spnXTool_2, "Crystal 2 tooling level")
        Me._spnXTool_2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '_spnXTool_3
        '
        Me._spnXTool_3.Location = New System.Drawing.Point(11, 77)
        Me._spnXTool_3.Maximum = New Decimal(New Integer() {399, 0, 0, 0})
        Me._spnXTool_3.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._spnXTool_3.Name = "_spnXTool_3"
        Me._spnXTool_3.Size = New System.Drawing.Size(55, 20)
        Me._spnXTool_3.TabIndex = 51
        Me.ToolTip1.SetToolTip(Me._spnXTool_3, "Crystal 3 tooling level")
        Me._spnXTool_3.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '_spnXTool_4
        '
        Me._spnXTool_4.Location = New System.Drawing.Point(82, 77)
        Me._spnXTool_4.Maximum = New Decimal(New Integer() {399, 0, 0, 0})
        Me._spnXTool_4.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._spnXTool_4.Name = "_spnXTool_4"
        Me._spnXTool_4.Size = New System.Drawing.Size(55, 20)
        Me._spnXTool_4.TabIndex = 53
        Me.ToolTip1.SetToolTip(Me._spnXTool_4, "Crystal 4 tooling level")
        Me._spnXTool_4.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '_spnXTool_5
        '
        Me._spnXTool_5.Location = New System.Drawing.Point(11, 121)
        Me._spnXTool_5.Maximum = New Decimal(New Integer() {399, 0, 0, 0})
        Me._spnXTool_5.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._spnXTool_5.Name = "_spnXTool_5"
        Me._spnXTool_5.Size = New System.Drawing.Size(55, 20)
        Me._spnXTool_5.TabIndex = 55
        Me.ToolTip1.SetToolTip(Me._spnXTool_5, "Crystal 5 tooling level")
        Me._spnXTool_5.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '_spnXTool_6
        '
        Me._spnXTool_6.Location = New System.Drawing.Point(82, 121)
        Me._spnXTool_6.Maximum = New Decimal(New Integer() {399, 0, 0, 0})
        Me._spnXTool_6.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me._spnXTool_6.Name = "_spnXTool_6"
        Me._spnXTool_6.Size = New System.Drawing.Size(55, 20)
        Me._spnXTool_6.TabIndex = 57
        Me.ToolTip1.SetToolTip(Me._spnXTool_6, "Crystal 6 tooling level")
        Me._spnXTool_6.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        '_lblLabel_2
        '
        Me._lblLabel_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_2.Location = New System.Drawing.Point(8, 16)
        Me._lblLabel_2.Name = "_lblLabel_2"
        Me._lblLabel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_2.Size = New System.Drawing.Size(58, 13)
        Me._lblLabel_2.TabIndex = 24
        Me._lblLabel_2.Text = "Crystal 1"
        '
        '_lblLabel_3
        '
        Me._lblLabel_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_3.Location = New System.Drawing.Point(79, 16)
        Me._lblLabel_3.Name = "_lblLabel_3"
        Me._lblLabel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_3.Size = New System.Drawing.Size(61, 13)
        Me._lblLabel_3.TabIndex = 23
        Me._lblLabel_3.Text = "Crystal 2"
        '
        '_lblLabel_4
        '
        Me._lblLabel_4.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_4.Location = New System.Drawing.Point(8, 61)
        Me._lblLabel_4.Name = "_lblLabel_4"
        Me._lblLabel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_4.Size = New System.Drawing.Size(58, 13)
        Me._lblLabel_4.TabIndex = 22
        Me._lblLabel_4.Text = "Crystal 3"
        '
        '_lblLabel_5
        '
        Me._lblLabel_5.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_5.Location = New System.Drawing.Point(78, 61)
        Me._lblLabel_5.Name = "_lblLabel_5"
        Me._lblLabel_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_5.Size = New System.Drawing.Size(62, 13)
        Me._lblLabel_5.TabIndex = 21
        Me._lblLabel_5.Text = "Crystal 4"
        '
        '_lblLabel_6
        '
        Me._lblLabel_6.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_6.Location = New System.Drawing.Point(8, 105)
        Me._lblLabel_6.Name = "_lblLabel_6"
        Me._lblLabel_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_6.Size = New System.Drawing.Size(52, 13)
        Me._lblLabel_6.TabIndex = 20
        Me._lblLabel_6.Text = "Crystal 5"
        '
        '_lblLabel_7
        '
        Me._lblLabel_7.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_7.Location = New System.Drawing.Point(79, 105)
        Me._lblLabel_7.Name = "_lblLabel_7"
        Me._lblLabel_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_7.Size = New System.Drawing.Size(62, 13)
        Me._lblLabel_7.TabIndex = 19
        Me._lblLabel_7.Text = "Crystal 6"
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOK.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(390, 12)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOK.Size = New System.Drawing.Size(65, 25)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&Close"
        Me.ToolTip1.SetToolTip(Me.cmdOK, "Close form.")
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'spnRateFilt
        '
        Me.spnRateFilt.Location = New System.Drawing.Point(137, 63)
        Me.spnRateFilt.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.spnRateFilt.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spnRateFilt.Name = "spnRateFilt"
        Me.spnRateFilt.Size = New System.Drawing.Size(38, 20)
        Me.spnRateFilt.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.spnRateFilt, "Sample Averaging")
        Me.spnRateFilt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        '_spnSysParam_0
        '
        Me._spnSysParam_0.DecimalPlaces = 2
        Me._spnSysParam_0.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me._spnSysParam_0.Location = New System.Drawing.Point(188, 63)
        Me._spnSysParam_0.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me._spnSysParam_0.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me._spnSysParam_0.Name = "_spnSysParam_0"
        Me._spnSysParam_0.Size = New System.Drawing.Size(46, 20)
        Me._spnSysParam_0.TabIndex = 37
        Me.ToolTip1.SetToolTip(Me._spnSysParam_0, "Sampling Timebase")
        Me._spnSysParam_0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'displayNanm
        '
        Me.displayNanm.AutoSize = True
        Me.displayNanm.Location = New System.Drawing.Point(8, 135)
        Me.displayNanm.Name = "displayNanm"
        Me.displayNanm.Size = New System.Drawing.Size(83, 18)
        Me.displayNanm.TabIndex = 4
        Me.displayNanm.Text = "Disp. NANM"
        Me.ToolTip1.SetToolTip(Me.displayNanm, "Show NANM on unit display")
        Me.displayNanm.UseVisualStyleBackColor = True
        '
        'displayThick
        '
        Me.displayThick.AutoSize = True
        Me.displayThick.Location = New System.Drawing.Point(8, 111)
        Me.displayThick.Name = "displayThick"
        Me.displayThick.Size = New System.Drawing.Size(75, 18)
        Me.displayThick.TabIndex = 3
        Me.displayThick.Text = "Disp Thick"
        Me.ToolTip1.SetToolTip(Me.displayThick, "Show Thickness on unit display")
        Me.displayThick.UseVisualStyleBackColor = True
        '
        '_spnSysParam_1
        '
        Me._spnSysParam_1.DecimalPlaces = 2
        Me._spnSysParam_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me._spnSysParam_1.Location = New System.Drawing.Point(260, 63)
        Me._spnSysParam_1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me._spnSysParam_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me._spnSysParam_1.Name = "_spnSysParam_1"
        Me._spnSysParam_1.Size = New System.Drawing.Size(70, 20)
        Me._spnSysParam_1.TabIndex = 38
        Me.ToolTip1.SetToolTip(Me._spnSysParam_1, "Min Crystal Frequency")
        Me._spnSysParam_1.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        '_spnSysParam_2
        '
        Me._spnSysParam_2.DecimalPlaces = 2
        Me._spnSysParam_2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me._spnSysParam_2.Location = New System.Drawing.Point(347, 63)
        Me._spnSysParam_2.Maximum = New Decimal(New Integer() {65, 0, 0, 65536})
        Me._spnSysParam_2.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me._spnSysParam_2.Name = "_spnSysParam_2"
        Me._spnSysParam_2.Size = New System.Drawing.Size(70, 20)
        Me._spnSysParam_2.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me._spnSysParam_2, "Max Crystal Frequency")
        Me._spnSysParam_2.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'highRateRes
        '
        Me.highRateRes.AutoSize = True
        Me.highRateRes.Location = New System.Drawing.Point(7, 64)
        Me.highRateRes.Name = "highRateRes"
        Me.highRateRes.Size = New System.Drawing.Size(97, 18)
        Me.highRateRes.TabIndex = 2
        Me.highRateRes.Text = "High Rate Res."
        Me.ToolTip1.SetToolTip(Me.highRateRes, "Enable / Disable High Rate Resolution." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Low rate resolution = 0.1 A/s." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "High rate resolution = 0.01 A/s.")
        Me.highRateRes.UseVisualStyleBackColor = True
        '
        'etchMode
        '
        Me.etchMode.AutoSize = True
        Me.etchMode.Location = New System.Drawing.Point(7, 40)
        Me.etchMode.Name = "etchMode"
        Me.etchMode.Size = New System.Drawing.Size(76, 18)
        Me.etchMode.TabIndex = 1
        Me.etchMode.Text = "Etch Mode"
        Me.ToolTip1.SetToolTip(Me.etchMode, "Enable / Disable Etch Mode on unit")
        Me.etchMode.UseVisualStyleBackColor = True
        '
        'simMode
        '
        Me.simMode.AutoSize = True
        Me.simMode.Location = New System.Drawing.Point(7, 16)
        Me.simMode.Name = "simMode"
        Me.simMode.Size = New System.Drawing.Size(95, 18)
        Me.simMode.TabIndex = 0
        Me.simMode.Text = "Simulate Mode"
        Me.ToolTip1.SetToolTip(Me.simMode, "Enable / Disable Simulate Mode on unit")
        Me.simMode.UseVisualStyleBackColor = True
        '
        'displayMass
        '
        Me.displayMass.AutoSize = True
        Me.displayMass.Location = New System.Drawing.Point(8, 159)
        Me.displayMass.Name = "displayMass"
        Me.displayMass.Size = New System.Drawing.Size(76, 18)
        Me.displayMass.TabIndex = 6
        Me.displayMass.Text = "Disp Mass"
        Me.displayMass.UseVisualStyleBackColor = True
        '
        'displayFreq
        '
        Me.displayFreq.AutoSize = True
        Me.displayFreq.Location = New System.Drawing.Point(8, 183)
        Me.displayFreq.Name = "displayFreq"
        Me.displayFreq.Size = New System.Drawing.Size(75, 18)
        Me.displayFreq.TabIndex = 5
        Me.displayFreq.Text = "Disp. Freq"
        Me.displayFreq.UseVisualStyleBackColor = True
        Me.displayFreq.Visible = False
        '
        '_lblLabel_9
        '
        Me._lblLabel_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_9.Location = New System.Drawing.Point(344, 44)
        Me._lblLabel_9.Name = "_lblLabel_9"
        Me._lblLabel_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_9.Size = New System.Drawing.Size(86, 17)
        Me._lblLabel_9.TabIndex = 17
        Me._lblLabel_9.Text = "Max Frequency"
        '
        '_lblLabel_8
        '
        Me._lblLabel_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_8.Location = New System.Drawing.Point(257, 44)
        Me._lblLabel_8.Name = "_lblLabel_8"
        Me._lblLabel_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_8.Size = New System.Drawing.Size(81, 13)
        Me._lblLabel_8.TabIndex = 16
        Me._lblLabel_8.Text = "Min Frequency"
        '
        '_lblLabel_1
        '
        Me._lblLabel_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_1.Location = New System.Drawing.Point(134, 44)
        Me._lblLabel_1.Name = "_lblLabel_1"
        Me._lblLabel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_1.Size = New System.Drawing.Size(41, 17)
        Me._lblLabel_1.TabIndex = 15
        Me._lblLabel_1.Text = "Filter"
        '
        '_lblLabel_0
        '
        Me._lblLabel_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblLabel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblLabel_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblLabel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblLabel_0.Location = New System.Drawing.Point(185, 43)
        Me._lblLabel_0.Name = "_lblLabel_0"
        Me._lblLabel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblLabel_0.Size = New System.Drawing.Size(58, 13)
        Me._lblLabel_0.TabIndex = 14
        Me._lblLabel_0.Text = "Timebase"
        '
        'statusStrip
        '
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status})
        Me.statusStrip.Location = New System.Drawing.Point(0, 249)
        Me.statusStrip.Name = "statusStrip"
        Me.statusStrip.Size = New System.Drawing.Size(479, 22)
        Me.statusStrip.TabIndex = 59
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(0, 17)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.displayMass)
        Me.GroupBox1.Controls.Add(Me.highRateRes)
        Me.GroupBox1.Controls.Add(Me.displayFreq)
        Me.GroupBox1.Controls.Add(Me.etchMode)
        Me.GroupBox1.Controls.Add(Me.displayNanm)
        Me.GroupBox1.Controls.Add(Me.simMode)
        Me.GroupBox1.Controls.Add(Me.displayThick)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(115, 216)
        Me.GroupBox1.TabIndex = 60
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Selections"
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(6, 87)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(103, 10)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'frmSystem
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(479, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.statusStrip)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.spnRateFilt)
        Me.Controls.Add(Me._spnSysParam_0)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdRead)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me._spnSysParam_1)
        Me.Controls.Add(Me._spnSysParam_2)
        Me.Controls.Add(Me._lblLabel_9)
        Me.Controls.Add(Me._lblLabel_8)
        Me.Controls.Add(Me._lblLabel_1)
        Me.Controls.Add(Me._lblLabel_0)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSystem"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "System Parameters"
        Me.TopMost = True
        Me.Frame3.ResumeLayout(False)
        CType(Me._spnSysParam_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnSysParam_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnSysParam_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnSysParam_6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        CType(Me._spnXTool_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnXTool_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnXTool_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnXTool_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnXTool_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnXTool_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spnRateFilt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnSysParam_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnSysParam_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._spnSysParam_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdSave As System.Windows.Forms.Button
    Public WithEvents spnRateFilt As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnSysParam_0 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnSysParam_3 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnSysParam_4 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnSysParam_5 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnSysParam_6 As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblLabel_11 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_10 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_12 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_13 As System.Windows.Forms.Label
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents cmdRead As System.Windows.Forms.Button
    Public WithEvents _spnXTool_1 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnXTool_2 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnXTool_3 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnXTool_4 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnXTool_5 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnXTool_6 As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblLabel_2 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_3 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_4 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_5 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_6 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_7 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents cmdOK As System.Windows.Forms.Button
    Public WithEvents _spnSysParam_1 As System.Windows.Forms.NumericUpDown
    Public WithEvents _spnSysParam_2 As System.Windows.Forms.NumericUpDown
    Public WithEvents _lblLabel_9 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_8 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_1 As System.Windows.Forms.Label
    Public WithEvents _lblLabel_0 As System.Windows.Forms.Label
    Friend WithEvents statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents simMode As System.Windows.Forms.CheckBox
    Friend WithEvents highRateRes As System.Windows.Forms.CheckBox
    Friend WithEvents etchMode As System.Windows.Forms.CheckBox
    Friend WithEvents displayThick As System.Windows.Forms.CheckBox
    Friend WithEvents displayMass As System.Windows.Forms.CheckBox
    Friend WithEvents displayFreq As System.Windows.Forms.CheckBox
    Friend WithEvents displayNanm As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
End Class
