Partial Friend Class GraphSet
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.AvgRateYGridEnable = New System.Windows.Forms.CheckBox
		Me.AvgRateXGridEnable = New System.Windows.Forms.CheckBox
		Me.SensorRateYGridEnable = New System.Windows.Forms.CheckBox
		Me.SensorRateXGridEnable = New System.Windows.Forms.CheckBox
		Me.AvgThickYGridEnable = New System.Windows.Forms.CheckBox
		Me.AvgThickXGridEnable = New System.Windows.Forms.CheckBox
		Me.applyButton = New System.Windows.Forms.Button
		Me.AvgRateXTicksEnable = New System.Windows.Forms.CheckBox
		Me.AvgRateYTicksEnable = New System.Windows.Forms.CheckBox
		Me.AvgRateSolidZeroEnable = New System.Windows.Forms.CheckBox
		Me.Button1 = New System.Windows.Forms.Button
		Me.AvgRateTitle = New System.Windows.Forms.TextBox
		Me.SensorRateTitle = New System.Windows.Forms.TextBox
		Me.SensorRateSolidZeroEnable = New System.Windows.Forms.CheckBox
		Me.SensorRateYTicksEnable = New System.Windows.Forms.CheckBox
		Me.SensorRateXTicksEnable = New System.Windows.Forms.CheckBox
		Me.AvgThickTitle = New System.Windows.Forms.TextBox
		Me.AvgThickSolidZeroEnable = New System.Windows.Forms.CheckBox
		Me.AvgThickYTicksEnable = New System.Windows.Forms.CheckBox
		Me.AvgThickXTicksEnable = New System.Windows.Forms.CheckBox
		Me.SensorThickTitle = New System.Windows.Forms.TextBox
		Me.SensorThickSolidZeroEnable = New System.Windows.Forms.CheckBox
		Me.SensorThickYGridEnable = New System.Windows.Forms.CheckBox
		Me.SensorThickXGridEnable = New System.Windows.Forms.CheckBox
		Me.SensorThickYTicksEnable = New System.Windows.Forms.CheckBox
		Me.SensorThickXTicksEnable = New System.Windows.Forms.CheckBox
		Me.xAxisScroll = New System.Windows.Forms.ListBox
		Me.xAxisWidthMins = New System.Windows.Forms.NumericUpDown
		Me.xAxisWidthSecs = New System.Windows.Forms.NumericUpDown
		Me._lblframe_2 = New System.Windows.Forms.Label
		Me._lblframe_0 = New System.Windows.Forms.Label
		Me._lblframe_1 = New System.Windows.Forms.Label
		Me.cmdCancel = New System.Windows.Forms.Button
		Me.cmdOK = New System.Windows.Forms.Button
		Me.graphTabs = New System.Windows.Forms.TabControl
		Me.AvgRateGrph = New System.Windows.Forms.TabPage
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.AvgRateXGrid = New System.Windows.Forms.NumericUpDown
		Me.AvgRateYGrid = New System.Windows.Forms.NumericUpDown
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.AvgRateYAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label8 = New System.Windows.Forms.Label
		Me.AvgRateXAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label31 = New System.Windows.Forms.Label
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.AvgRateYMin = New System.Windows.Forms.NumericUpDown
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.AvgRateYMax = New System.Windows.Forms.NumericUpDown
		Me.SensorRateGrph = New System.Windows.Forms.TabPage
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.SensorRateYGrid = New System.Windows.Forms.NumericUpDown
		Me.SensorRateXGrid = New System.Windows.Forms.NumericUpDown
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.SensorRateYAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label32 = New System.Windows.Forms.Label
		Me.SensorRateXAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label33 = New System.Windows.Forms.Label
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.Label35 = New System.Windows.Forms.Label
		Me.SensorRateYMin = New System.Windows.Forms.NumericUpDown
		Me.SensorRateYMax = New System.Windows.Forms.NumericUpDown
		Me.AvgThickGrph = New System.Windows.Forms.TabPage
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.AvgThickXGrid = New System.Windows.Forms.NumericUpDown
		Me.AvgThickYGrid = New System.Windows.Forms.NumericUpDown
		Me.GroupBox11 = New System.Windows.Forms.GroupBox
		Me.AvgThickYAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label4 = New System.Windows.Forms.Label
		Me.AvgThickXAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label5 = New System.Windows.Forms.Label
		Me.GroupBox12 = New System.Windows.Forms.GroupBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.AvgThickYMax = New System.Windows.Forms.NumericUpDown
		Me.AvgThickYMin = New System.Windows.Forms.NumericUpDown
		Me.SensorThickGrph = New System.Windows.Forms.TabPage
		Me.GroupBox13 = New System.Windows.Forms.GroupBox
		Me.GroupBox14 = New System.Windows.Forms.GroupBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.SensorThickXGrid = New System.Windows.Forms.NumericUpDown
		Me.SensorThickYGrid = New System.Windows.Forms.NumericUpDown
		Me.GroupBox15 = New System.Windows.Forms.GroupBox
		Me.SensorThickYAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label22 = New System.Windows.Forms.Label
		Me.SensorThickXAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label23 = New System.Windows.Forms.Label
		Me.GroupBox16 = New System.Windows.Forms.GroupBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.SensorThickYMax = New System.Windows.Forms.NumericUpDown
		Me.SensorThickYMin = New System.Windows.Forms.NumericUpDown
		Me.CommonGrph = New System.Windows.Forms.TabPage
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.xAxisTextInterval = New System.Windows.Forms.NumericUpDown
		Me.Label14 = New System.Windows.Forms.Label
		Me.colorsCombo2 = New System.Windows.Forms.ComboBox
		Me.lineColor2 = New System.Windows.Forms.Label
		Me.colorsCombo6 = New System.Windows.Forms.ComboBox
		Me.lineColor6 = New System.Windows.Forms.Label
		Me.colorsCombo5 = New System.Windows.Forms.ComboBox
		Me.lineColor5 = New System.Windows.Forms.Label
		Me.colorsCombo3 = New System.Windows.Forms.ComboBox
		Me.lineColor3 = New System.Windows.Forms.Label
		Me.colorsCombo4 = New System.Windows.Forms.ComboBox
		Me.lineColor4 = New System.Windows.Forms.Label
		Me.colorsCombo1 = New System.Windows.Forms.ComboBox
		Me.lineColor1 = New System.Windows.Forms.Label
		Me.Label30 = New System.Windows.Forms.Label
		Me.FrequencyGrph = New System.Windows.Forms.TabPage
		Me.GroupBox17 = New System.Windows.Forms.GroupBox
		Me.FrequencyTitle = New System.Windows.Forms.TextBox
		Me.GroupBox18 = New System.Windows.Forms.GroupBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.FrequencySolidZeroEnable = New System.Windows.Forms.CheckBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.FrequencyXGrid = New System.Windows.Forms.NumericUpDown
		Me.FrequencyYGridEnable = New System.Windows.Forms.CheckBox
		Me.FrequencyXGridEnable = New System.Windows.Forms.CheckBox
		Me.FrequencyYGrid = New System.Windows.Forms.NumericUpDown
		Me.GroupBox19 = New System.Windows.Forms.GroupBox
		Me.FrequencyYTicksEnable = New System.Windows.Forms.CheckBox
		Me.FrequencyYAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label18 = New System.Windows.Forms.Label
		Me.FrequencyXTicksEnable = New System.Windows.Forms.CheckBox
		Me.FrequencyXAxisRes = New System.Windows.Forms.NumericUpDown
		Me.Label19 = New System.Windows.Forms.Label
		Me.GroupBox20 = New System.Windows.Forms.GroupBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label28 = New System.Windows.Forms.Label
		Me.FrequencyYMax = New System.Windows.Forms.NumericUpDown
		Me.FrequencyYMin = New System.Windows.Forms.NumericUpDown
		CType(Me.xAxisWidthMins, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.xAxisWidthSecs, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.graphTabs.SuspendLayout()
		Me.AvgRateGrph.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		CType(Me.AvgRateXGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AvgRateYGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		CType(Me.AvgRateYAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AvgRateXAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.AvgRateYMin, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AvgRateYMax, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SensorRateGrph.SuspendLayout()
		Me.GroupBox5.SuspendLayout()
		Me.GroupBox6.SuspendLayout()
		CType(Me.SensorRateYGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SensorRateXGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox7.SuspendLayout()
		CType(Me.SensorRateYAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SensorRateXAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox8.SuspendLayout()
		CType(Me.SensorRateYMin, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SensorRateYMax, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.AvgThickGrph.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		Me.GroupBox10.SuspendLayout()
		CType(Me.AvgThickXGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AvgThickYGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox11.SuspendLayout()
		CType(Me.AvgThickYAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AvgThickXAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox12.SuspendLayout()
		CType(Me.AvgThickYMax, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.AvgThickYMin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SensorThickGrph.SuspendLayout()
		Me.GroupBox13.SuspendLayout()
		Me.GroupBox14.SuspendLayout()
		CType(Me.SensorThickXGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SensorThickYGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox15.SuspendLayout()
		CType(Me.SensorThickYAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SensorThickXAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox16.SuspendLayout()
		CType(Me.SensorThickYMax, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SensorThickYMin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.CommonGrph.SuspendLayout()
		CType(Me.xAxisTextInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.FrequencyGrph.SuspendLayout()
		Me.GroupBox17.SuspendLayout()
		Me.GroupBox18.SuspendLayout()
		CType(Me.FrequencyXGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.FrequencyYGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox19.SuspendLayout()
		CType(Me.FrequencyYAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.FrequencyXAxisRes, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox20.SuspendLayout()
		CType(Me.FrequencyYMax, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.FrequencyYMin, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'AvgRateYGridEnable
		'
		Me.AvgRateYGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgRateYGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgRateYGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgRateYGridEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgRateYGridEnable.Location = New System.Drawing.Point(97, 58)
		Me.AvgRateYGridEnable.Name = "AvgRateYGridEnable"
		Me.AvgRateYGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgRateYGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.AvgRateYGridEnable.TabIndex = 30
		Me.AvgRateYGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgRateYGridEnable, "Show Y grid lines.")
		Me.AvgRateYGridEnable.UseVisualStyleBackColor = False
		'
		'AvgRateXGridEnable
		'
		Me.AvgRateXGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgRateXGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgRateXGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgRateXGridEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgRateXGridEnable.Location = New System.Drawing.Point(14, 58)
		Me.AvgRateXGridEnable.Name = "AvgRateXGridEnable"
		Me.AvgRateXGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgRateXGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.AvgRateXGridEnable.TabIndex = 29
		Me.AvgRateXGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgRateXGridEnable, "Show X grid lines.")
		Me.AvgRateXGridEnable.UseVisualStyleBackColor = False
		'
		'SensorRateYGridEnable
		'
		Me.SensorRateYGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorRateYGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorRateYGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorRateYGridEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorRateYGridEnable.Location = New System.Drawing.Point(97, 58)
		Me.SensorRateYGridEnable.Name = "SensorRateYGridEnable"
		Me.SensorRateYGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorRateYGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.SensorRateYGridEnable.TabIndex = 44
		Me.SensorRateYGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorRateYGridEnable, "Show Y grid lines.")
		Me.SensorRateYGridEnable.UseVisualStyleBackColor = False
		'
		'SensorRateXGridEnable
		'
		Me.SensorRateXGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorRateXGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorRateXGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorRateXGridEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorRateXGridEnable.Location = New System.Drawing.Point(14, 58)
		Me.SensorRateXGridEnable.Name = "SensorRateXGridEnable"
		Me.SensorRateXGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorRateXGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.SensorRateXGridEnable.TabIndex = 43
		Me.SensorRateXGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorRateXGridEnable, "Show X grid lines.")
		Me.SensorRateXGridEnable.UseVisualStyleBackColor = False
		'
		'AvgThickYGridEnable
		'
		Me.AvgThickYGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgThickYGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgThickYGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgThickYGridEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgThickYGridEnable.Location = New System.Drawing.Point(97, 58)
		Me.AvgThickYGridEnable.Name = "AvgThickYGridEnable"
		Me.AvgThickYGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgThickYGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.AvgThickYGridEnable.TabIndex = 44
		Me.AvgThickYGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgThickYGridEnable, "Show Y grid lines.")
		Me.AvgThickYGridEnable.UseVisualStyleBackColor = False
		'
		'AvgThickXGridEnable
		'
		Me.AvgThickXGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgThickXGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgThickXGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgThickXGridEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgThickXGridEnable.Location = New System.Drawing.Point(14, 58)
		Me.AvgThickXGridEnable.Name = "AvgThickXGridEnable"
		Me.AvgThickXGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgThickXGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.AvgThickXGridEnable.TabIndex = 43
		Me.AvgThickXGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgThickXGridEnable, "Show X grid lines.")
		Me.AvgThickXGridEnable.UseVisualStyleBackColor = False
		'
		'applyButton
		'
		Me.applyButton.BackColor = System.Drawing.SystemColors.Control
		Me.applyButton.Cursor = System.Windows.Forms.Cursors.Default
		Me.applyButton.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.applyButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.applyButton.Location = New System.Drawing.Point(431, 80)
		Me.applyButton.Name = "applyButton"
		Me.applyButton.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.applyButton.Size = New System.Drawing.Size(49, 25)
		Me.applyButton.TabIndex = 14
		Me.applyButton.Text = "Apply"
		Me.ToolTip1.SetToolTip(Me.applyButton, "Pass changes to current graphs")
		Me.applyButton.UseVisualStyleBackColor = False
		'
		'AvgRateXTicksEnable
		'
		Me.AvgRateXTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgRateXTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgRateXTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgRateXTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgRateXTicksEnable.Location = New System.Drawing.Point(12, 55)
		Me.AvgRateXTicksEnable.Name = "AvgRateXTicksEnable"
		Me.AvgRateXTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgRateXTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.AvgRateXTicksEnable.TabIndex = 38
		Me.AvgRateXTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgRateXTicksEnable, "Show X grid lines.")
		Me.AvgRateXTicksEnable.UseVisualStyleBackColor = False
		'
		'AvgRateYTicksEnable
		'
		Me.AvgRateYTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgRateYTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgRateYTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgRateYTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgRateYTicksEnable.Location = New System.Drawing.Point(99, 55)
		Me.AvgRateYTicksEnable.Name = "AvgRateYTicksEnable"
		Me.AvgRateYTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgRateYTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.AvgRateYTicksEnable.TabIndex = 38
		Me.AvgRateYTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgRateYTicksEnable, "Show X grid lines.")
		Me.AvgRateYTicksEnable.UseVisualStyleBackColor = False
		'
		'AvgRateSolidZeroEnable
		'
		Me.AvgRateSolidZeroEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgRateSolidZeroEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgRateSolidZeroEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgRateSolidZeroEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgRateSolidZeroEnable.Location = New System.Drawing.Point(14, 91)
		Me.AvgRateSolidZeroEnable.Name = "AvgRateSolidZeroEnable"
		Me.AvgRateSolidZeroEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgRateSolidZeroEnable.Size = New System.Drawing.Size(100, 25)
		Me.AvgRateSolidZeroEnable.TabIndex = 39
		Me.AvgRateSolidZeroEnable.Text = "Solid Line Y=0"
		Me.ToolTip1.SetToolTip(Me.AvgRateSolidZeroEnable, "Show X grid lines.")
		Me.AvgRateSolidZeroEnable.UseVisualStyleBackColor = False
		'
		'Button1
		'
		Me.Button1.BackColor = System.Drawing.SystemColors.Control
		Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Button1.Enabled = False
		Me.Button1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Button1.Location = New System.Drawing.Point(431, 204)
		Me.Button1.Name = "Button1"
		Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Button1.Size = New System.Drawing.Size(49, 25)
		Me.Button1.TabIndex = 15
		Me.Button1.Text = "Default"
		Me.ToolTip1.SetToolTip(Me.Button1, "Pass changes to current graphs")
		Me.Button1.UseVisualStyleBackColor = False
		Me.Button1.Visible = False
		'
		'AvgRateTitle
		'
		Me.AvgRateTitle.Location = New System.Drawing.Point(6, 21)
		Me.AvgRateTitle.Name = "AvgRateTitle"
		Me.AvgRateTitle.Size = New System.Drawing.Size(172, 19)
		Me.AvgRateTitle.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.AvgRateTitle, "Y Min / Max when opened")
		'
		'SensorRateTitle
		'
		Me.SensorRateTitle.Location = New System.Drawing.Point(6, 21)
		Me.SensorRateTitle.Name = "SensorRateTitle"
		Me.SensorRateTitle.Size = New System.Drawing.Size(172, 19)
		Me.SensorRateTitle.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.SensorRateTitle, "Y Min / Max when opened")
		'
		'SensorRateSolidZeroEnable
		'
		Me.SensorRateSolidZeroEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorRateSolidZeroEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorRateSolidZeroEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorRateSolidZeroEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorRateSolidZeroEnable.Location = New System.Drawing.Point(14, 91)
		Me.SensorRateSolidZeroEnable.Name = "SensorRateSolidZeroEnable"
		Me.SensorRateSolidZeroEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorRateSolidZeroEnable.Size = New System.Drawing.Size(100, 25)
		Me.SensorRateSolidZeroEnable.TabIndex = 39
		Me.SensorRateSolidZeroEnable.Text = "Solid Line Y=0"
		Me.ToolTip1.SetToolTip(Me.SensorRateSolidZeroEnable, "Show X grid lines.")
		Me.SensorRateSolidZeroEnable.UseVisualStyleBackColor = False
		'
		'SensorRateYTicksEnable
		'
		Me.SensorRateYTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorRateYTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorRateYTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorRateYTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorRateYTicksEnable.Location = New System.Drawing.Point(99, 55)
		Me.SensorRateYTicksEnable.Name = "SensorRateYTicksEnable"
		Me.SensorRateYTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorRateYTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.SensorRateYTicksEnable.TabIndex = 38
		Me.SensorRateYTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorRateYTicksEnable, "Show X grid lines.")
		Me.SensorRateYTicksEnable.UseVisualStyleBackColor = False
		'
		'SensorRateXTicksEnable
		'
		Me.SensorRateXTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorRateXTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorRateXTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorRateXTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorRateXTicksEnable.Location = New System.Drawing.Point(12, 55)
		Me.SensorRateXTicksEnable.Name = "SensorRateXTicksEnable"
		Me.SensorRateXTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorRateXTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.SensorRateXTicksEnable.TabIndex = 38
		Me.SensorRateXTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorRateXTicksEnable, "Show X grid lines.")
		Me.SensorRateXTicksEnable.UseVisualStyleBackColor = False
		'
		'AvgThickTitle
		'
		Me.AvgThickTitle.Location = New System.Drawing.Point(6, 21)
		Me.AvgThickTitle.Name = "AvgThickTitle"
		Me.AvgThickTitle.Size = New System.Drawing.Size(172, 19)
		Me.AvgThickTitle.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.AvgThickTitle, "Y Min / Max when opened")
		'
		'AvgThickSolidZeroEnable
		'
		Me.AvgThickSolidZeroEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgThickSolidZeroEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgThickSolidZeroEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgThickSolidZeroEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgThickSolidZeroEnable.Location = New System.Drawing.Point(14, 91)
		Me.AvgThickSolidZeroEnable.Name = "AvgThickSolidZeroEnable"
		Me.AvgThickSolidZeroEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgThickSolidZeroEnable.Size = New System.Drawing.Size(100, 25)
		Me.AvgThickSolidZeroEnable.TabIndex = 39
		Me.AvgThickSolidZeroEnable.Text = "Solid Line Y=0"
		Me.ToolTip1.SetToolTip(Me.AvgThickSolidZeroEnable, "Show X grid lines.")
		Me.AvgThickSolidZeroEnable.UseVisualStyleBackColor = False
		'
		'AvgThickYTicksEnable
		'
		Me.AvgThickYTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgThickYTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgThickYTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgThickYTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgThickYTicksEnable.Location = New System.Drawing.Point(99, 55)
		Me.AvgThickYTicksEnable.Name = "AvgThickYTicksEnable"
		Me.AvgThickYTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgThickYTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.AvgThickYTicksEnable.TabIndex = 38
		Me.AvgThickYTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgThickYTicksEnable, "Show X grid lines.")
		Me.AvgThickYTicksEnable.UseVisualStyleBackColor = False
		'
		'AvgThickXTicksEnable
		'
		Me.AvgThickXTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.AvgThickXTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.AvgThickXTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.AvgThickXTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.AvgThickXTicksEnable.Location = New System.Drawing.Point(12, 55)
		Me.AvgThickXTicksEnable.Name = "AvgThickXTicksEnable"
		Me.AvgThickXTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.AvgThickXTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.AvgThickXTicksEnable.TabIndex = 38
		Me.AvgThickXTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.AvgThickXTicksEnable, "Show X grid lines.")
		Me.AvgThickXTicksEnable.UseVisualStyleBackColor = False
		'
		'SensorThickTitle
		'
		Me.SensorThickTitle.Location = New System.Drawing.Point(6, 21)
		Me.SensorThickTitle.Name = "SensorThickTitle"
		Me.SensorThickTitle.Size = New System.Drawing.Size(172, 19)
		Me.SensorThickTitle.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.SensorThickTitle, "Y Min / Max when opened")
		'
		'SensorThickSolidZeroEnable
		'
		Me.SensorThickSolidZeroEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorThickSolidZeroEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorThickSolidZeroEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorThickSolidZeroEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorThickSolidZeroEnable.Location = New System.Drawing.Point(14, 91)
		Me.SensorThickSolidZeroEnable.Name = "SensorThickSolidZeroEnable"
		Me.SensorThickSolidZeroEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorThickSolidZeroEnable.Size = New System.Drawing.Size(100, 25)
		Me.SensorThickSolidZeroEnable.TabIndex = 39
		Me.SensorThickSolidZeroEnable.Text = "Solid Line Y=0"
		Me.ToolTip1.SetToolTip(Me.SensorThickSolidZeroEnable, "Show X grid lines.")
		Me.SensorThickSolidZeroEnable.UseVisualStyleBackColor = False
		'
		'SensorThickYGridEnable
		'
		Me.SensorThickYGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorThickYGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorThickYGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorThickYGridEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorThickYGridEnable.Location = New System.Drawing.Point(97, 58)
		Me.SensorThickYGridEnable.Name = "SensorThickYGridEnable"
		Me.SensorThickYGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorThickYGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.SensorThickYGridEnable.TabIndex = 44
		Me.SensorThickYGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorThickYGridEnable, "Show Y grid lines.")
		Me.SensorThickYGridEnable.UseVisualStyleBackColor = False
		'
		'SensorThickXGridEnable
		'
		Me.SensorThickXGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorThickXGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorThickXGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorThickXGridEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorThickXGridEnable.Location = New System.Drawing.Point(14, 58)
		Me.SensorThickXGridEnable.Name = "SensorThickXGridEnable"
		Me.SensorThickXGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorThickXGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.SensorThickXGridEnable.TabIndex = 43
		Me.SensorThickXGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorThickXGridEnable, "Show X grid lines.")
		Me.SensorThickXGridEnable.UseVisualStyleBackColor = False
		'
		'SensorThickYTicksEnable
		'
		Me.SensorThickYTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorThickYTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorThickYTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorThickYTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorThickYTicksEnable.Location = New System.Drawing.Point(99, 55)
		Me.SensorThickYTicksEnable.Name = "SensorThickYTicksEnable"
		Me.SensorThickYTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorThickYTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.SensorThickYTicksEnable.TabIndex = 38
		Me.SensorThickYTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorThickYTicksEnable, "Show X grid lines.")
		Me.SensorThickYTicksEnable.UseVisualStyleBackColor = False
		'
		'SensorThickXTicksEnable
		'
		Me.SensorThickXTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.SensorThickXTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.SensorThickXTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SensorThickXTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.SensorThickXTicksEnable.Location = New System.Drawing.Point(12, 55)
		Me.SensorThickXTicksEnable.Name = "SensorThickXTicksEnable"
		Me.SensorThickXTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SensorThickXTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.SensorThickXTicksEnable.TabIndex = 38
		Me.SensorThickXTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.SensorThickXTicksEnable, "Show X grid lines.")
		Me.SensorThickXTicksEnable.UseVisualStyleBackColor = False
		'
		'xAxisScroll
		'
		Me.xAxisScroll.FormattingEnabled = True
		Me.xAxisScroll.ItemHeight = 12
		Me.xAxisScroll.Items.AddRange(New Object() {"Step 25%", "Step 50%", "Step 75%", "Step 100%"})
		Me.xAxisScroll.Location = New System.Drawing.Point(10, 132)
		Me.xAxisScroll.Name = "xAxisScroll"
		Me.xAxisScroll.Size = New System.Drawing.Size(66, 52)
		Me.xAxisScroll.TabIndex = 52
		Me.ToolTip1.SetToolTip(Me.xAxisScroll, "Behavior when data reaches right most edge of chart")
		'
		'xAxisWidthMins
		'
		Me.xAxisWidthMins.Location = New System.Drawing.Point(10, 25)
		Me.xAxisWidthMins.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
		Me.xAxisWidthMins.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.xAxisWidthMins.Name = "xAxisWidthMins"
		Me.xAxisWidthMins.Size = New System.Drawing.Size(41, 19)
		Me.xAxisWidthMins.TabIndex = 12
		Me.xAxisWidthMins.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'xAxisWidthSecs
		'
		Me.xAxisWidthSecs.Location = New System.Drawing.Point(70, 25)
		Me.xAxisWidthSecs.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
		Me.xAxisWidthSecs.Name = "xAxisWidthSecs"
		Me.xAxisWidthSecs.Size = New System.Drawing.Size(38, 19)
		Me.xAxisWidthSecs.TabIndex = 13
		'
		'_lblframe_2
		'
		Me._lblframe_2.BackColor = System.Drawing.Color.Transparent
		Me._lblframe_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblframe_2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblframe_2.ForeColor = System.Drawing.Color.Black
		Me._lblframe_2.Location = New System.Drawing.Point(15, 9)
		Me._lblframe_2.Name = "_lblframe_2"
		Me._lblframe_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblframe_2.Size = New System.Drawing.Size(84, 13)
		Me._lblframe_2.TabIndex = 18
		Me._lblframe_2.Text = "X Axis Width"
		Me._lblframe_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me._lblframe_2.UseMnemonic = False
		'
		'_lblframe_0
		'
		Me._lblframe_0.BackColor = System.Drawing.Color.Transparent
		Me._lblframe_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblframe_0.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblframe_0.ForeColor = System.Drawing.Color.Black
		Me._lblframe_0.Location = New System.Drawing.Point(19, 45)
		Me._lblframe_0.Name = "_lblframe_0"
		Me._lblframe_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblframe_0.Size = New System.Drawing.Size(24, 13)
		Me._lblframe_0.TabIndex = 15
		Me._lblframe_0.Text = "min."
		Me._lblframe_0.UseMnemonic = False
		'
		'_lblframe_1
		'
		Me._lblframe_1.BackColor = System.Drawing.Color.Transparent
		Me._lblframe_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblframe_1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblframe_1.ForeColor = System.Drawing.Color.Black
		Me._lblframe_1.Location = New System.Drawing.Point(71, 45)
		Me._lblframe_1.Name = "_lblframe_1"
		Me._lblframe_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblframe_1.Size = New System.Drawing.Size(37, 13)
		Me._lblframe_1.TabIndex = 14
		Me._lblframe_1.Text = "sec."
		Me._lblframe_1.UseMnemonic = False
		'
		'cmdCancel
		'
		Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
		Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdCancel.Location = New System.Drawing.Point(431, 43)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdCancel.Size = New System.Drawing.Size(49, 25)
		Me.cmdCancel.TabIndex = 1
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = False
		'
		'cmdOK
		'
		Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.cmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdOK.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdOK.Location = New System.Drawing.Point(431, 12)
		Me.cmdOK.Name = "cmdOK"
		Me.cmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdOK.Size = New System.Drawing.Size(49, 25)
		Me.cmdOK.TabIndex = 0
		Me.cmdOK.Text = "&OK"
		Me.cmdOK.UseVisualStyleBackColor = False
		'
		'graphTabs
		'
		Me.graphTabs.Controls.Add(Me.AvgRateGrph)
		Me.graphTabs.Controls.Add(Me.SensorRateGrph)
		Me.graphTabs.Controls.Add(Me.AvgThickGrph)
		Me.graphTabs.Controls.Add(Me.SensorThickGrph)
		Me.graphTabs.Controls.Add(Me.FrequencyGrph)
		Me.graphTabs.Controls.Add(Me.CommonGrph)
		Me.graphTabs.Location = New System.Drawing.Point(12, 12)
		Me.graphTabs.Name = "graphTabs"
		Me.graphTabs.SelectedIndex = 0
		Me.graphTabs.Size = New System.Drawing.Size(413, 221)
		Me.graphTabs.TabIndex = 12
		'
		'AvgRateGrph
		'
		Me.AvgRateGrph.BackColor = System.Drawing.SystemColors.Control
		Me.AvgRateGrph.Controls.Add(Me.GroupBox4)
		Me.AvgRateGrph.Controls.Add(Me.GroupBox3)
		Me.AvgRateGrph.Controls.Add(Me.GroupBox2)
		Me.AvgRateGrph.Controls.Add(Me.GroupBox1)
		Me.AvgRateGrph.Location = New System.Drawing.Point(4, 21)
		Me.AvgRateGrph.Name = "AvgRateGrph"
		Me.AvgRateGrph.Padding = New System.Windows.Forms.Padding(3)
		Me.AvgRateGrph.Size = New System.Drawing.Size(405, 196)
		Me.AvgRateGrph.TabIndex = 0
		Me.AvgRateGrph.Text = "Avg Rate"
		'
		'GroupBox4
		'
		Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox4.Controls.Add(Me.AvgRateTitle)
		Me.GroupBox4.Location = New System.Drawing.Point(186, 138)
		Me.GroupBox4.Name = "GroupBox4"
		Me.GroupBox4.Size = New System.Drawing.Size(184, 49)
		Me.GroupBox4.TabIndex = 46
		Me.GroupBox4.TabStop = False
		Me.GroupBox4.Text = "Graph Title"
		'
		'GroupBox3
		'
		Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox3.Controls.Add(Me.Label13)
		Me.GroupBox3.Controls.Add(Me.AvgRateSolidZeroEnable)
		Me.GroupBox3.Controls.Add(Me.Label9)
		Me.GroupBox3.Controls.Add(Me.AvgRateXGrid)
		Me.GroupBox3.Controls.Add(Me.AvgRateYGrid)
		Me.GroupBox3.Controls.Add(Me.AvgRateXGridEnable)
		Me.GroupBox3.Controls.Add(Me.AvgRateYGridEnable)
		Me.GroupBox3.Location = New System.Drawing.Point(186, 12)
		Me.GroupBox3.Name = "GroupBox3"
		Me.GroupBox3.Size = New System.Drawing.Size(184, 119)
		Me.GroupBox3.TabIndex = 45
		Me.GroupBox3.TabStop = False
		Me.GroupBox3.Text = "Graph Grid"
		'
		'Label13
		'
		Me.Label13.BackColor = System.Drawing.Color.Transparent
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.Black
		Me.Label13.Location = New System.Drawing.Point(6, 15)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(60, 17)
		Me.Label13.TabIndex = 31
		Me.Label13.Text = "X Spacing"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label13.UseMnemonic = False
		'
		'Label9
		'
		Me.Label9.BackColor = System.Drawing.Color.Transparent
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Black
		Me.Label9.Location = New System.Drawing.Point(86, 15)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(60, 17)
		Me.Label9.TabIndex = 39
		Me.Label9.Text = "Y Spacing"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label9.UseMnemonic = False
		'
		'AvgRateXGrid
		'
		Me.AvgRateXGrid.Location = New System.Drawing.Point(14, 35)
		Me.AvgRateXGrid.Name = "AvgRateXGrid"
		Me.AvgRateXGrid.Size = New System.Drawing.Size(52, 19)
		Me.AvgRateXGrid.TabIndex = 32
		'
		'AvgRateYGrid
		'
		Me.AvgRateYGrid.DecimalPlaces = 2
		Me.AvgRateYGrid.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgRateYGrid.Location = New System.Drawing.Point(97, 35)
		Me.AvgRateYGrid.Name = "AvgRateYGrid"
		Me.AvgRateYGrid.Size = New System.Drawing.Size(49, 19)
		Me.AvgRateYGrid.TabIndex = 33
		'
		'GroupBox2
		'
		Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox2.Controls.Add(Me.AvgRateYTicksEnable)
		Me.GroupBox2.Controls.Add(Me.AvgRateYAxisRes)
		Me.GroupBox2.Controls.Add(Me.Label8)
		Me.GroupBox2.Controls.Add(Me.AvgRateXTicksEnable)
		Me.GroupBox2.Controls.Add(Me.AvgRateXAxisRes)
		Me.GroupBox2.Controls.Add(Me.Label31)
		Me.GroupBox2.Location = New System.Drawing.Point(6, 102)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.Size = New System.Drawing.Size(174, 85)
		Me.GroupBox2.TabIndex = 44
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Axis Ticks"
		'
		'AvgRateYAxisRes
		'
		Me.AvgRateYAxisRes.DecimalPlaces = 2
		Me.AvgRateYAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgRateYAxisRes.Location = New System.Drawing.Point(99, 30)
		Me.AvgRateYAxisRes.Name = "AvgRateYAxisRes"
		Me.AvgRateYAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.AvgRateYAxisRes.TabIndex = 34
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.Color.Transparent
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(99, 15)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(52, 14)
		Me.Label8.TabIndex = 36
		Me.Label8.Text = "Y Step"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label8.UseMnemonic = False
		'
		'AvgRateXAxisRes
		'
		Me.AvgRateXAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgRateXAxisRes.Location = New System.Drawing.Point(12, 30)
		Me.AvgRateXAxisRes.Name = "AvgRateXAxisRes"
		Me.AvgRateXAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.AvgRateXAxisRes.TabIndex = 34
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.Color.Transparent
		Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label31.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.Color.Black
		Me.Label31.Location = New System.Drawing.Point(12, 15)
		Me.Label31.Name = "Label31"
		Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label31.Size = New System.Drawing.Size(52, 14)
		Me.Label31.TabIndex = 36
		Me.Label31.Text = "X Step"
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label31.UseMnemonic = False
		'
		'GroupBox1
		'
		Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox1.Controls.Add(Me.AvgRateYMin)
		Me.GroupBox1.Controls.Add(Me.Label12)
		Me.GroupBox1.Controls.Add(Me.Label11)
		Me.GroupBox1.Controls.Add(Me.AvgRateYMax)
		Me.GroupBox1.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.Size = New System.Drawing.Size(174, 87)
		Me.GroupBox1.TabIndex = 43
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Y Axis Range"
		'
		'AvgRateYMin
		'
		Me.AvgRateYMin.DecimalPlaces = 2
		Me.AvgRateYMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgRateYMin.Location = New System.Drawing.Point(12, 30)
		Me.AvgRateYMin.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
		Me.AvgRateYMin.Name = "AvgRateYMin"
		Me.AvgRateYMin.Size = New System.Drawing.Size(52, 19)
		Me.AvgRateYMin.TabIndex = 34
		'
		'Label12
		'
		Me.Label12.BackColor = System.Drawing.Color.Transparent
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.Black
		Me.Label12.Location = New System.Drawing.Point(12, 13)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(52, 14)
		Me.Label12.TabIndex = 36
		Me.Label12.Text = "Min."
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label12.UseMnemonic = False
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.Color.Transparent
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.Black
		Me.Label11.Location = New System.Drawing.Point(79, 13)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(49, 14)
		Me.Label11.TabIndex = 37
		Me.Label11.Text = "Max."
		Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label11.UseMnemonic = False
		'
		'AvgRateYMax
		'
		Me.AvgRateYMax.DecimalPlaces = 2
		Me.AvgRateYMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgRateYMax.Location = New System.Drawing.Point(79, 30)
		Me.AvgRateYMax.Name = "AvgRateYMax"
		Me.AvgRateYMax.Size = New System.Drawing.Size(49, 19)
		Me.AvgRateYMax.TabIndex = 35
		'
		'SensorRateGrph
		'
		Me.SensorRateGrph.BackColor = System.Drawing.SystemColors.Control
		Me.SensorRateGrph.Controls.Add(Me.GroupBox5)
		Me.SensorRateGrph.Controls.Add(Me.GroupBox6)
		Me.SensorRateGrph.Controls.Add(Me.GroupBox7)
		Me.SensorRateGrph.Controls.Add(Me.GroupBox8)
		Me.SensorRateGrph.Location = New System.Drawing.Point(4, 21)
		Me.SensorRateGrph.Name = "SensorRateGrph"
		Me.SensorRateGrph.Padding = New System.Windows.Forms.Padding(3)
		Me.SensorRateGrph.Size = New System.Drawing.Size(374, 196)
		Me.SensorRateGrph.TabIndex = 1
		Me.SensorRateGrph.Text = "Sensor Rate"
		'
		'GroupBox5
		'
		Me.GroupBox5.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox5.Controls.Add(Me.SensorRateTitle)
		Me.GroupBox5.Location = New System.Drawing.Point(186, 138)
		Me.GroupBox5.Name = "GroupBox5"
		Me.GroupBox5.Size = New System.Drawing.Size(184, 49)
		Me.GroupBox5.TabIndex = 60
		Me.GroupBox5.TabStop = False
		Me.GroupBox5.Text = "Graph Title"
		'
		'GroupBox6
		'
		Me.GroupBox6.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox6.Controls.Add(Me.Label10)
		Me.GroupBox6.Controls.Add(Me.SensorRateSolidZeroEnable)
		Me.GroupBox6.Controls.Add(Me.Label26)
		Me.GroupBox6.Controls.Add(Me.SensorRateYGrid)
		Me.GroupBox6.Controls.Add(Me.SensorRateXGrid)
		Me.GroupBox6.Controls.Add(Me.SensorRateXGridEnable)
		Me.GroupBox6.Controls.Add(Me.SensorRateYGridEnable)
		Me.GroupBox6.Location = New System.Drawing.Point(186, 12)
		Me.GroupBox6.Name = "GroupBox6"
		Me.GroupBox6.Size = New System.Drawing.Size(184, 119)
		Me.GroupBox6.TabIndex = 59
		Me.GroupBox6.TabStop = False
		Me.GroupBox6.Text = "Graph Grid"
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.Color.Transparent
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Black
		Me.Label10.Location = New System.Drawing.Point(6, 15)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(60, 17)
		Me.Label10.TabIndex = 31
		Me.Label10.Text = "X Spacing"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label10.UseMnemonic = False
		'
		'Label26
		'
		Me.Label26.BackColor = System.Drawing.Color.Transparent
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.Color.Black
		Me.Label26.Location = New System.Drawing.Point(86, 15)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(60, 17)
		Me.Label26.TabIndex = 39
		Me.Label26.Text = "Y Spacing"
		Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label26.UseMnemonic = False
		'
		'SensorRateYGrid
		'
		Me.SensorRateYGrid.DecimalPlaces = 2
		Me.SensorRateYGrid.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorRateYGrid.Location = New System.Drawing.Point(97, 35)
		Me.SensorRateYGrid.Name = "SensorRateYGrid"
		Me.SensorRateYGrid.Size = New System.Drawing.Size(49, 19)
		Me.SensorRateYGrid.TabIndex = 47
		'
		'SensorRateXGrid
		'
		Me.SensorRateXGrid.Location = New System.Drawing.Point(14, 35)
		Me.SensorRateXGrid.Name = "SensorRateXGrid"
		Me.SensorRateXGrid.Size = New System.Drawing.Size(52, 19)
		Me.SensorRateXGrid.TabIndex = 46
		'
		'GroupBox7
		'
		Me.GroupBox7.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox7.Controls.Add(Me.SensorRateYTicksEnable)
		Me.GroupBox7.Controls.Add(Me.SensorRateYAxisRes)
		Me.GroupBox7.Controls.Add(Me.Label32)
		Me.GroupBox7.Controls.Add(Me.SensorRateXTicksEnable)
		Me.GroupBox7.Controls.Add(Me.SensorRateXAxisRes)
		Me.GroupBox7.Controls.Add(Me.Label33)
		Me.GroupBox7.Location = New System.Drawing.Point(6, 102)
		Me.GroupBox7.Name = "GroupBox7"
		Me.GroupBox7.Size = New System.Drawing.Size(174, 85)
		Me.GroupBox7.TabIndex = 58
		Me.GroupBox7.TabStop = False
		Me.GroupBox7.Text = "Axis Ticks"
		'
		'SensorRateYAxisRes
		'
		Me.SensorRateYAxisRes.DecimalPlaces = 2
		Me.SensorRateYAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorRateYAxisRes.Location = New System.Drawing.Point(99, 30)
		Me.SensorRateYAxisRes.Name = "SensorRateYAxisRes"
		Me.SensorRateYAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.SensorRateYAxisRes.TabIndex = 34
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.Transparent
		Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label32.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.Color.Black
		Me.Label32.Location = New System.Drawing.Point(99, 15)
		Me.Label32.Name = "Label32"
		Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label32.Size = New System.Drawing.Size(52, 14)
		Me.Label32.TabIndex = 36
		Me.Label32.Text = "Y Step"
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label32.UseMnemonic = False
		'
		'SensorRateXAxisRes
		'
		Me.SensorRateXAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorRateXAxisRes.Location = New System.Drawing.Point(12, 30)
		Me.SensorRateXAxisRes.Name = "SensorRateXAxisRes"
		Me.SensorRateXAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.SensorRateXAxisRes.TabIndex = 34
		'
		'Label33
		'
		Me.Label33.BackColor = System.Drawing.Color.Transparent
		Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label33.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label33.ForeColor = System.Drawing.Color.Black
		Me.Label33.Location = New System.Drawing.Point(12, 15)
		Me.Label33.Name = "Label33"
		Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label33.Size = New System.Drawing.Size(52, 14)
		Me.Label33.TabIndex = 36
		Me.Label33.Text = "X Step"
		Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label33.UseMnemonic = False
		'
		'GroupBox8
		'
		Me.GroupBox8.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox8.Controls.Add(Me.Label34)
		Me.GroupBox8.Controls.Add(Me.Label35)
		Me.GroupBox8.Controls.Add(Me.SensorRateYMin)
		Me.GroupBox8.Controls.Add(Me.SensorRateYMax)
		Me.GroupBox8.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox8.Name = "GroupBox8"
		Me.GroupBox8.Size = New System.Drawing.Size(174, 87)
		Me.GroupBox8.TabIndex = 57
		Me.GroupBox8.TabStop = False
		Me.GroupBox8.Text = "Y Axis Range"
		'
		'Label34
		'
		Me.Label34.BackColor = System.Drawing.Color.Transparent
		Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label34.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label34.ForeColor = System.Drawing.Color.Black
		Me.Label34.Location = New System.Drawing.Point(12, 13)
		Me.Label34.Name = "Label34"
		Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label34.Size = New System.Drawing.Size(52, 14)
		Me.Label34.TabIndex = 36
		Me.Label34.Text = "Min."
		Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label34.UseMnemonic = False
		'
		'Label35
		'
		Me.Label35.BackColor = System.Drawing.Color.Transparent
		Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label35.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label35.ForeColor = System.Drawing.Color.Black
		Me.Label35.Location = New System.Drawing.Point(79, 13)
		Me.Label35.Name = "Label35"
		Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label35.Size = New System.Drawing.Size(49, 14)
		Me.Label35.TabIndex = 37
		Me.Label35.Text = "Max."
		Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label35.UseMnemonic = False
		'
		'SensorRateYMin
		'
		Me.SensorRateYMin.DecimalPlaces = 2
		Me.SensorRateYMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorRateYMin.Location = New System.Drawing.Point(12, 30)
		Me.SensorRateYMin.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
		Me.SensorRateYMin.Name = "SensorRateYMin"
		Me.SensorRateYMin.Size = New System.Drawing.Size(52, 19)
		Me.SensorRateYMin.TabIndex = 48
		'
		'SensorRateYMax
		'
		Me.SensorRateYMax.DecimalPlaces = 2
		Me.SensorRateYMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorRateYMax.Location = New System.Drawing.Point(79, 30)
		Me.SensorRateYMax.Name = "SensorRateYMax"
		Me.SensorRateYMax.Size = New System.Drawing.Size(49, 19)
		Me.SensorRateYMax.TabIndex = 49
		'
		'AvgThickGrph
		'
		Me.AvgThickGrph.BackColor = System.Drawing.SystemColors.Control
		Me.AvgThickGrph.Controls.Add(Me.GroupBox9)
		Me.AvgThickGrph.Controls.Add(Me.GroupBox10)
		Me.AvgThickGrph.Controls.Add(Me.GroupBox11)
		Me.AvgThickGrph.Controls.Add(Me.GroupBox12)
		Me.AvgThickGrph.Location = New System.Drawing.Point(4, 21)
		Me.AvgThickGrph.Name = "AvgThickGrph"
		Me.AvgThickGrph.Size = New System.Drawing.Size(405, 196)
		Me.AvgThickGrph.TabIndex = 2
		Me.AvgThickGrph.Text = "Avg Thickness"
		'
		'GroupBox9
		'
		Me.GroupBox9.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox9.Controls.Add(Me.AvgThickTitle)
		Me.GroupBox9.Location = New System.Drawing.Point(186, 138)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.Size = New System.Drawing.Size(184, 49)
		Me.GroupBox9.TabIndex = 64
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "Graph Title"
		'
		'GroupBox10
		'
		Me.GroupBox10.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox10.Controls.Add(Me.Label2)
		Me.GroupBox10.Controls.Add(Me.AvgThickSolidZeroEnable)
		Me.GroupBox10.Controls.Add(Me.Label3)
		Me.GroupBox10.Controls.Add(Me.AvgThickXGrid)
		Me.GroupBox10.Controls.Add(Me.AvgThickYGridEnable)
		Me.GroupBox10.Controls.Add(Me.AvgThickXGridEnable)
		Me.GroupBox10.Controls.Add(Me.AvgThickYGrid)
		Me.GroupBox10.Location = New System.Drawing.Point(186, 12)
		Me.GroupBox10.Name = "GroupBox10"
		Me.GroupBox10.Size = New System.Drawing.Size(184, 119)
		Me.GroupBox10.TabIndex = 63
		Me.GroupBox10.TabStop = False
		Me.GroupBox10.Text = "Graph Grid"
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(6, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(60, 17)
		Me.Label2.TabIndex = 31
		Me.Label2.Text = "X Spacing"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label2.UseMnemonic = False
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(86, 15)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(60, 17)
		Me.Label3.TabIndex = 39
		Me.Label3.Text = "Y Spacing"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label3.UseMnemonic = False
		'
		'AvgThickXGrid
		'
		Me.AvgThickXGrid.Location = New System.Drawing.Point(14, 35)
		Me.AvgThickXGrid.Name = "AvgThickXGrid"
		Me.AvgThickXGrid.Size = New System.Drawing.Size(52, 19)
		Me.AvgThickXGrid.TabIndex = 46
		'
		'AvgThickYGrid
		'
		Me.AvgThickYGrid.DecimalPlaces = 2
		Me.AvgThickYGrid.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgThickYGrid.Location = New System.Drawing.Point(97, 35)
		Me.AvgThickYGrid.Name = "AvgThickYGrid"
		Me.AvgThickYGrid.Size = New System.Drawing.Size(49, 19)
		Me.AvgThickYGrid.TabIndex = 47
		'
		'GroupBox11
		'
		Me.GroupBox11.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox11.Controls.Add(Me.AvgThickYTicksEnable)
		Me.GroupBox11.Controls.Add(Me.AvgThickYAxisRes)
		Me.GroupBox11.Controls.Add(Me.Label4)
		Me.GroupBox11.Controls.Add(Me.AvgThickXTicksEnable)
		Me.GroupBox11.Controls.Add(Me.AvgThickXAxisRes)
		Me.GroupBox11.Controls.Add(Me.Label5)
		Me.GroupBox11.Location = New System.Drawing.Point(6, 102)
		Me.GroupBox11.Name = "GroupBox11"
		Me.GroupBox11.Size = New System.Drawing.Size(174, 85)
		Me.GroupBox11.TabIndex = 62
		Me.GroupBox11.TabStop = False
		Me.GroupBox11.Text = "Axis Ticks"
		'
		'AvgThickYAxisRes
		'
		Me.AvgThickYAxisRes.DecimalPlaces = 2
		Me.AvgThickYAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgThickYAxisRes.Location = New System.Drawing.Point(99, 30)
		Me.AvgThickYAxisRes.Name = "AvgThickYAxisRes"
		Me.AvgThickYAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.AvgThickYAxisRes.TabIndex = 34
		'
		'Label4
		'
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(99, 15)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(52, 14)
		Me.Label4.TabIndex = 36
		Me.Label4.Text = "Y Step"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label4.UseMnemonic = False
		'
		'AvgThickXAxisRes
		'
		Me.AvgThickXAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.AvgThickXAxisRes.Location = New System.Drawing.Point(12, 30)
		Me.AvgThickXAxisRes.Name = "AvgThickXAxisRes"
		Me.AvgThickXAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.AvgThickXAxisRes.TabIndex = 34
		'
		'Label5
		'
		Me.Label5.BackColor = System.Drawing.Color.Transparent
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Black
		Me.Label5.Location = New System.Drawing.Point(12, 15)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(52, 14)
		Me.Label5.TabIndex = 36
		Me.Label5.Text = "X Step"
		Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label5.UseMnemonic = False
		'
		'GroupBox12
		'
		Me.GroupBox12.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox12.Controls.Add(Me.Label6)
		Me.GroupBox12.Controls.Add(Me.Label7)
		Me.GroupBox12.Controls.Add(Me.AvgThickYMax)
		Me.GroupBox12.Controls.Add(Me.AvgThickYMin)
		Me.GroupBox12.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox12.Name = "GroupBox12"
		Me.GroupBox12.Size = New System.Drawing.Size(174, 87)
		Me.GroupBox12.TabIndex = 61
		Me.GroupBox12.TabStop = False
		Me.GroupBox12.Text = "Y Axis Range"
		'
		'Label6
		'
		Me.Label6.BackColor = System.Drawing.Color.Transparent
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Black
		Me.Label6.Location = New System.Drawing.Point(12, 13)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(52, 14)
		Me.Label6.TabIndex = 36
		Me.Label6.Text = "Min."
		Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label6.UseMnemonic = False
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.Color.Transparent
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Black
		Me.Label7.Location = New System.Drawing.Point(79, 13)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(49, 14)
		Me.Label7.TabIndex = 37
		Me.Label7.Text = "Max."
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label7.UseMnemonic = False
		'
		'AvgThickYMax
		'
		Me.AvgThickYMax.DecimalPlaces = 2
		Me.AvgThickYMax.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
		Me.AvgThickYMax.Location = New System.Drawing.Point(79, 30)
		Me.AvgThickYMax.Name = "AvgThickYMax"
		Me.AvgThickYMax.Size = New System.Drawing.Size(49, 19)
		Me.AvgThickYMax.TabIndex = 49
		'
		'AvgThickYMin
		'
		Me.AvgThickYMin.DecimalPlaces = 2
		Me.AvgThickYMin.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
		Me.AvgThickYMin.Location = New System.Drawing.Point(12, 30)
		Me.AvgThickYMin.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
		Me.AvgThickYMin.Name = "AvgThickYMin"
		Me.AvgThickYMin.Size = New System.Drawing.Size(52, 19)
		Me.AvgThickYMin.TabIndex = 48
		'
		'SensorThickGrph
		'
		Me.SensorThickGrph.BackColor = System.Drawing.SystemColors.Control
		Me.SensorThickGrph.Controls.Add(Me.GroupBox13)
		Me.SensorThickGrph.Controls.Add(Me.GroupBox14)
		Me.SensorThickGrph.Controls.Add(Me.GroupBox15)
		Me.SensorThickGrph.Controls.Add(Me.GroupBox16)
		Me.SensorThickGrph.Location = New System.Drawing.Point(4, 21)
		Me.SensorThickGrph.Name = "SensorThickGrph"
		Me.SensorThickGrph.Size = New System.Drawing.Size(405, 196)
		Me.SensorThickGrph.TabIndex = 3
		Me.SensorThickGrph.Text = "Sensor Thickness"
		'
		'GroupBox13
		'
		Me.GroupBox13.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox13.Controls.Add(Me.SensorThickTitle)
		Me.GroupBox13.Location = New System.Drawing.Point(186, 138)
		Me.GroupBox13.Name = "GroupBox13"
		Me.GroupBox13.Size = New System.Drawing.Size(184, 49)
		Me.GroupBox13.TabIndex = 74
		Me.GroupBox13.TabStop = False
		Me.GroupBox13.Text = "Graph Title"
		'
		'GroupBox14
		'
		Me.GroupBox14.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox14.Controls.Add(Me.Label20)
		Me.GroupBox14.Controls.Add(Me.SensorThickSolidZeroEnable)
		Me.GroupBox14.Controls.Add(Me.Label21)
		Me.GroupBox14.Controls.Add(Me.SensorThickXGrid)
		Me.GroupBox14.Controls.Add(Me.SensorThickYGridEnable)
		Me.GroupBox14.Controls.Add(Me.SensorThickXGridEnable)
		Me.GroupBox14.Controls.Add(Me.SensorThickYGrid)
		Me.GroupBox14.Location = New System.Drawing.Point(186, 12)
		Me.GroupBox14.Name = "GroupBox14"
		Me.GroupBox14.Size = New System.Drawing.Size(184, 119)
		Me.GroupBox14.TabIndex = 73
		Me.GroupBox14.TabStop = False
		Me.GroupBox14.Text = "Graph Grid"
		'
		'Label20
		'
		Me.Label20.BackColor = System.Drawing.Color.Transparent
		Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label20.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label20.ForeColor = System.Drawing.Color.Black
		Me.Label20.Location = New System.Drawing.Point(6, 15)
		Me.Label20.Name = "Label20"
		Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label20.Size = New System.Drawing.Size(60, 17)
		Me.Label20.TabIndex = 31
		Me.Label20.Text = "X Spacing"
		Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label20.UseMnemonic = False
		'
		'Label21
		'
		Me.Label21.BackColor = System.Drawing.Color.Transparent
		Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label21.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label21.ForeColor = System.Drawing.Color.Black
		Me.Label21.Location = New System.Drawing.Point(86, 15)
		Me.Label21.Name = "Label21"
		Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label21.Size = New System.Drawing.Size(60, 17)
		Me.Label21.TabIndex = 39
		Me.Label21.Text = "Y Spacing"
		Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label21.UseMnemonic = False
		'
		'SensorThickXGrid
		'
		Me.SensorThickXGrid.Location = New System.Drawing.Point(14, 35)
		Me.SensorThickXGrid.Name = "SensorThickXGrid"
		Me.SensorThickXGrid.Size = New System.Drawing.Size(52, 19)
		Me.SensorThickXGrid.TabIndex = 46
		'
		'SensorThickYGrid
		'
		Me.SensorThickYGrid.DecimalPlaces = 2
		Me.SensorThickYGrid.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorThickYGrid.Location = New System.Drawing.Point(97, 35)
		Me.SensorThickYGrid.Name = "SensorThickYGrid"
		Me.SensorThickYGrid.Size = New System.Drawing.Size(49, 19)
		Me.SensorThickYGrid.TabIndex = 47
		'
		'GroupBox15
		'
		Me.GroupBox15.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox15.Controls.Add(Me.SensorThickYTicksEnable)
		Me.GroupBox15.Controls.Add(Me.SensorThickYAxisRes)
		Me.GroupBox15.Controls.Add(Me.Label22)
		Me.GroupBox15.Controls.Add(Me.SensorThickXTicksEnable)
		Me.GroupBox15.Controls.Add(Me.SensorThickXAxisRes)
		Me.GroupBox15.Controls.Add(Me.Label23)
		Me.GroupBox15.Location = New System.Drawing.Point(6, 102)
		Me.GroupBox15.Name = "GroupBox15"
		Me.GroupBox15.Size = New System.Drawing.Size(174, 85)
		Me.GroupBox15.TabIndex = 72
		Me.GroupBox15.TabStop = False
		Me.GroupBox15.Text = "Axis Ticks"
		'
		'SensorThickYAxisRes
		'
		Me.SensorThickYAxisRes.DecimalPlaces = 2
		Me.SensorThickYAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorThickYAxisRes.Location = New System.Drawing.Point(99, 30)
		Me.SensorThickYAxisRes.Name = "SensorThickYAxisRes"
		Me.SensorThickYAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.SensorThickYAxisRes.TabIndex = 34
		'
		'Label22
		'
		Me.Label22.BackColor = System.Drawing.Color.Transparent
		Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label22.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label22.ForeColor = System.Drawing.Color.Black
		Me.Label22.Location = New System.Drawing.Point(99, 15)
		Me.Label22.Name = "Label22"
		Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label22.Size = New System.Drawing.Size(52, 14)
		Me.Label22.TabIndex = 36
		Me.Label22.Text = "Y Step"
		Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label22.UseMnemonic = False
		'
		'SensorThickXAxisRes
		'
		Me.SensorThickXAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.SensorThickXAxisRes.Location = New System.Drawing.Point(12, 30)
		Me.SensorThickXAxisRes.Name = "SensorThickXAxisRes"
		Me.SensorThickXAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.SensorThickXAxisRes.TabIndex = 34
		'
		'Label23
		'
		Me.Label23.BackColor = System.Drawing.Color.Transparent
		Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label23.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label23.ForeColor = System.Drawing.Color.Black
		Me.Label23.Location = New System.Drawing.Point(12, 15)
		Me.Label23.Name = "Label23"
		Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label23.Size = New System.Drawing.Size(52, 14)
		Me.Label23.TabIndex = 36
		Me.Label23.Text = "X Step"
		Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label23.UseMnemonic = False
		'
		'GroupBox16
		'
		Me.GroupBox16.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox16.Controls.Add(Me.Label24)
		Me.GroupBox16.Controls.Add(Me.Label25)
		Me.GroupBox16.Controls.Add(Me.SensorThickYMax)
		Me.GroupBox16.Controls.Add(Me.SensorThickYMin)
		Me.GroupBox16.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox16.Name = "GroupBox16"
		Me.GroupBox16.Size = New System.Drawing.Size(174, 87)
		Me.GroupBox16.TabIndex = 71
		Me.GroupBox16.TabStop = False
		Me.GroupBox16.Text = "Y Axis Range"
		'
		'Label24
		'
		Me.Label24.BackColor = System.Drawing.Color.Transparent
		Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label24.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label24.ForeColor = System.Drawing.Color.Black
		Me.Label24.Location = New System.Drawing.Point(12, 13)
		Me.Label24.Name = "Label24"
		Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label24.Size = New System.Drawing.Size(52, 14)
		Me.Label24.TabIndex = 36
		Me.Label24.Text = "Min."
		Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label24.UseMnemonic = False
		'
		'Label25
		'
		Me.Label25.BackColor = System.Drawing.Color.Transparent
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.Color.Black
		Me.Label25.Location = New System.Drawing.Point(79, 13)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(49, 14)
		Me.Label25.TabIndex = 37
		Me.Label25.Text = "Max."
		Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label25.UseMnemonic = False
		'
		'SensorThickYMax
		'
		Me.SensorThickYMax.DecimalPlaces = 2
		Me.SensorThickYMax.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
		Me.SensorThickYMax.Location = New System.Drawing.Point(79, 30)
		Me.SensorThickYMax.Name = "SensorThickYMax"
		Me.SensorThickYMax.Size = New System.Drawing.Size(49, 19)
		Me.SensorThickYMax.TabIndex = 49
		'
		'SensorThickYMin
		'
		Me.SensorThickYMin.DecimalPlaces = 2
		Me.SensorThickYMin.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
		Me.SensorThickYMin.Location = New System.Drawing.Point(12, 30)
		Me.SensorThickYMin.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
		Me.SensorThickYMin.Name = "SensorThickYMin"
		Me.SensorThickYMin.Size = New System.Drawing.Size(52, 19)
		Me.SensorThickYMin.TabIndex = 48
		'
		'CommonGrph
		'
		Me.CommonGrph.BackColor = System.Drawing.SystemColors.Control
		Me.CommonGrph.Controls.Add(Me.xAxisScroll)
		Me.CommonGrph.Controls.Add(Me.Label17)
		Me.CommonGrph.Controls.Add(Me.Label15)
		Me.CommonGrph.Controls.Add(Me.xAxisTextInterval)
		Me.CommonGrph.Controls.Add(Me.Label14)
		Me.CommonGrph.Controls.Add(Me.colorsCombo2)
		Me.CommonGrph.Controls.Add(Me.lineColor2)
		Me.CommonGrph.Controls.Add(Me.colorsCombo6)
		Me.CommonGrph.Controls.Add(Me.lineColor6)
		Me.CommonGrph.Controls.Add(Me.colorsCombo5)
		Me.CommonGrph.Controls.Add(Me.lineColor5)
		Me.CommonGrph.Controls.Add(Me.colorsCombo3)
		Me.CommonGrph.Controls.Add(Me.lineColor3)
		Me.CommonGrph.Controls.Add(Me.colorsCombo4)
		Me.CommonGrph.Controls.Add(Me.lineColor4)
		Me.CommonGrph.Controls.Add(Me.colorsCombo1)
		Me.CommonGrph.Controls.Add(Me.lineColor1)
		Me.CommonGrph.Controls.Add(Me.Label30)
		Me.CommonGrph.Controls.Add(Me.xAxisWidthMins)
		Me.CommonGrph.Controls.Add(Me.xAxisWidthSecs)
		Me.CommonGrph.Controls.Add(Me._lblframe_2)
		Me.CommonGrph.Controls.Add(Me._lblframe_0)
		Me.CommonGrph.Controls.Add(Me._lblframe_1)
		Me.CommonGrph.Location = New System.Drawing.Point(4, 21)
		Me.CommonGrph.Name = "CommonGrph"
		Me.CommonGrph.Size = New System.Drawing.Size(374, 196)
		Me.CommonGrph.TabIndex = 4
		Me.CommonGrph.Text = "Common"
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.Color.Transparent
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label17.ForeColor = System.Drawing.Color.Black
		Me.Label17.Location = New System.Drawing.Point(10, 108)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(95, 21)
		Me.Label17.TabIndex = 51
		Me.Label17.Text = "X Axis Scrolling"
		Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label17.UseMnemonic = False
		'
		'Label15
		'
		Me.Label15.BackColor = System.Drawing.Color.Transparent
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.Black
		Me.Label15.Location = New System.Drawing.Point(71, 85)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(37, 13)
		Me.Label15.TabIndex = 42
		Me.Label15.Text = "secs."
		Me.Label15.UseMnemonic = False
		'
		'xAxisTextInterval
		'
		Me.xAxisTextInterval.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.xAxisTextInterval.Location = New System.Drawing.Point(13, 82)
		Me.xAxisTextInterval.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
		Me.xAxisTextInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.xAxisTextInterval.Name = "xAxisTextInterval"
		Me.xAxisTextInterval.Size = New System.Drawing.Size(52, 19)
		Me.xAxisTextInterval.TabIndex = 39
		Me.xAxisTextInterval.ThousandsSeparator = True
		Me.xAxisTextInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
		'
		'Label14
		'
		Me.Label14.BackColor = System.Drawing.Color.Transparent
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.Black
		Me.Label14.Location = New System.Drawing.Point(13, 58)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(95, 21)
		Me.Label14.TabIndex = 40
		Me.Label14.Text = "X Text Interval"
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label14.UseMnemonic = False
		'
		'colorsCombo2
		'
		Me.colorsCombo2.FormattingEnabled = True
		Me.colorsCombo2.Location = New System.Drawing.Point(217, 52)
		Me.colorsCombo2.Name = "colorsCombo2"
		Me.colorsCombo2.Size = New System.Drawing.Size(121, 20)
		Me.colorsCombo2.Sorted = True
		Me.colorsCombo2.TabIndex = 32
		'
		'lineColor2
		'
		Me.lineColor2.AutoSize = True
		Me.lineColor2.BackColor = System.Drawing.Color.Black
		Me.lineColor2.ForeColor = System.Drawing.Color.Black
		Me.lineColor2.Location = New System.Drawing.Point(171, 56)
		Me.lineColor2.Name = "lineColor2"
		Me.lineColor2.Size = New System.Drawing.Size(40, 14)
		Me.lineColor2.TabIndex = 31
		Me.lineColor2.Text = "Line 2"
		'
		'colorsCombo6
		'
		Me.colorsCombo6.FormattingEnabled = True
		Me.colorsCombo6.Location = New System.Drawing.Point(217, 154)
		Me.colorsCombo6.Name = "colorsCombo6"
		Me.colorsCombo6.Size = New System.Drawing.Size(121, 20)
		Me.colorsCombo6.Sorted = True
		Me.colorsCombo6.TabIndex = 30
		'
		'lineColor6
		'
		Me.lineColor6.AutoSize = True
		Me.lineColor6.BackColor = System.Drawing.Color.Black
		Me.lineColor6.ForeColor = System.Drawing.Color.Black
		Me.lineColor6.Location = New System.Drawing.Point(171, 157)
		Me.lineColor6.Name = "lineColor6"
		Me.lineColor6.Size = New System.Drawing.Size(40, 14)
		Me.lineColor6.TabIndex = 29
		Me.lineColor6.Text = "Line 6"
		'
		'colorsCombo5
		'
		Me.colorsCombo5.FormattingEnabled = True
		Me.colorsCombo5.Location = New System.Drawing.Point(217, 128)
		Me.colorsCombo5.Name = "colorsCombo5"
		Me.colorsCombo5.Size = New System.Drawing.Size(121, 20)
		Me.colorsCombo5.Sorted = True
		Me.colorsCombo5.TabIndex = 28
		'
		'lineColor5
		'
		Me.lineColor5.AutoSize = True
		Me.lineColor5.BackColor = System.Drawing.Color.Black
		Me.lineColor5.ForeColor = System.Drawing.Color.Black
		Me.lineColor5.Location = New System.Drawing.Point(171, 132)
		Me.lineColor5.Name = "lineColor5"
		Me.lineColor5.Size = New System.Drawing.Size(40, 14)
		Me.lineColor5.TabIndex = 27
		Me.lineColor5.Text = "Line 5"
		'
		'colorsCombo3
		'
		Me.colorsCombo3.FormattingEnabled = True
		Me.colorsCombo3.Location = New System.Drawing.Point(217, 78)
		Me.colorsCombo3.Name = "colorsCombo3"
		Me.colorsCombo3.Size = New System.Drawing.Size(121, 20)
		Me.colorsCombo3.Sorted = True
		Me.colorsCombo3.TabIndex = 26
		'
		'lineColor3
		'
		Me.lineColor3.AutoSize = True
		Me.lineColor3.BackColor = System.Drawing.Color.Black
		Me.lineColor3.ForeColor = System.Drawing.Color.Black
		Me.lineColor3.Location = New System.Drawing.Point(171, 82)
		Me.lineColor3.Name = "lineColor3"
		Me.lineColor3.Size = New System.Drawing.Size(40, 14)
		Me.lineColor3.TabIndex = 25
		Me.lineColor3.Text = "Line 3"
		'
		'colorsCombo4
		'
		Me.colorsCombo4.FormattingEnabled = True
		Me.colorsCombo4.Location = New System.Drawing.Point(217, 102)
		Me.colorsCombo4.Name = "colorsCombo4"
		Me.colorsCombo4.Size = New System.Drawing.Size(121, 20)
		Me.colorsCombo4.Sorted = True
		Me.colorsCombo4.TabIndex = 24
		'
		'lineColor4
		'
		Me.lineColor4.AutoSize = True
		Me.lineColor4.BackColor = System.Drawing.Color.Black
		Me.lineColor4.ForeColor = System.Drawing.Color.Black
		Me.lineColor4.Location = New System.Drawing.Point(171, 106)
		Me.lineColor4.Name = "lineColor4"
		Me.lineColor4.Size = New System.Drawing.Size(40, 14)
		Me.lineColor4.TabIndex = 23
		Me.lineColor4.Text = "Line 4"
		'
		'colorsCombo1
		'
		Me.colorsCombo1.FormattingEnabled = True
		Me.colorsCombo1.Location = New System.Drawing.Point(217, 28)
		Me.colorsCombo1.Name = "colorsCombo1"
		Me.colorsCombo1.Size = New System.Drawing.Size(121, 20)
		Me.colorsCombo1.Sorted = True
		Me.colorsCombo1.TabIndex = 22
		'
		'lineColor1
		'
		Me.lineColor1.AutoSize = True
		Me.lineColor1.BackColor = System.Drawing.Color.Black
		Me.lineColor1.ForeColor = System.Drawing.Color.Black
		Me.lineColor1.Location = New System.Drawing.Point(171, 32)
		Me.lineColor1.Name = "lineColor1"
		Me.lineColor1.Size = New System.Drawing.Size(40, 14)
		Me.lineColor1.TabIndex = 21
		Me.lineColor1.Text = "Line 1"
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.Color.Transparent
		Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label30.Enabled = False
		Me.Label30.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.Color.Black
		Me.Label30.Location = New System.Drawing.Point(143, 9)
		Me.Label30.Name = "Label30"
		Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label30.Size = New System.Drawing.Size(84, 13)
		Me.Label30.TabIndex = 20
		Me.Label30.Text = "Line Colors"
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label30.UseMnemonic = False
		'
		'FrequencyGrph
		'
		Me.FrequencyGrph.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencyGrph.Controls.Add(Me.GroupBox17)
		Me.FrequencyGrph.Controls.Add(Me.GroupBox18)
		Me.FrequencyGrph.Controls.Add(Me.GroupBox19)
		Me.FrequencyGrph.Controls.Add(Me.GroupBox20)
		Me.FrequencyGrph.Location = New System.Drawing.Point(4, 21)
		Me.FrequencyGrph.Name = "FrequencyGrph"
		Me.FrequencyGrph.Padding = New System.Windows.Forms.Padding(3)
		Me.FrequencyGrph.Size = New System.Drawing.Size(405, 196)
		Me.FrequencyGrph.TabIndex = 5
		Me.FrequencyGrph.Text = "Frequency"
		'
		'GroupBox17
		'
		Me.GroupBox17.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox17.Controls.Add(Me.FrequencyTitle)
		Me.GroupBox17.Location = New System.Drawing.Point(186, 138)
		Me.GroupBox17.Name = "GroupBox17"
		Me.GroupBox17.Size = New System.Drawing.Size(184, 49)
		Me.GroupBox17.TabIndex = 78
		Me.GroupBox17.TabStop = False
		Me.GroupBox17.Text = "Graph Title"
		'
		'FrequencyTitle
		'
		Me.FrequencyTitle.Location = New System.Drawing.Point(6, 21)
		Me.FrequencyTitle.Name = "FrequencyTitle"
		Me.FrequencyTitle.Size = New System.Drawing.Size(172, 19)
		Me.FrequencyTitle.TabIndex = 43
		Me.ToolTip1.SetToolTip(Me.FrequencyTitle, "Y Min / Max when opened")
		'
		'GroupBox18
		'
		Me.GroupBox18.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox18.Controls.Add(Me.Label1)
		Me.GroupBox18.Controls.Add(Me.FrequencySolidZeroEnable)
		Me.GroupBox18.Controls.Add(Me.Label16)
		Me.GroupBox18.Controls.Add(Me.FrequencyXGrid)
		Me.GroupBox18.Controls.Add(Me.FrequencyYGridEnable)
		Me.GroupBox18.Controls.Add(Me.FrequencyXGridEnable)
		Me.GroupBox18.Controls.Add(Me.FrequencyYGrid)
		Me.GroupBox18.Location = New System.Drawing.Point(186, 12)
		Me.GroupBox18.Name = "GroupBox18"
		Me.GroupBox18.Size = New System.Drawing.Size(184, 119)
		Me.GroupBox18.TabIndex = 77
		Me.GroupBox18.TabStop = False
		Me.GroupBox18.Text = "Graph Grid"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(6, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(60, 17)
		Me.Label1.TabIndex = 31
		Me.Label1.Text = "X Spacing"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label1.UseMnemonic = False
		'
		'FrequencySolidZeroEnable
		'
		Me.FrequencySolidZeroEnable.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencySolidZeroEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrequencySolidZeroEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrequencySolidZeroEnable.ForeColor = System.Drawing.Color.Black
		Me.FrequencySolidZeroEnable.Location = New System.Drawing.Point(14, 91)
		Me.FrequencySolidZeroEnable.Name = "FrequencySolidZeroEnable"
		Me.FrequencySolidZeroEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrequencySolidZeroEnable.Size = New System.Drawing.Size(100, 25)
		Me.FrequencySolidZeroEnable.TabIndex = 39
		Me.FrequencySolidZeroEnable.Text = "Solid Line Y=0"
		Me.ToolTip1.SetToolTip(Me.FrequencySolidZeroEnable, "Show X grid lines.")
		Me.FrequencySolidZeroEnable.UseVisualStyleBackColor = False
		'
		'Label16
		'
		Me.Label16.BackColor = System.Drawing.Color.Transparent
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.Black
		Me.Label16.Location = New System.Drawing.Point(86, 15)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(60, 17)
		Me.Label16.TabIndex = 39
		Me.Label16.Text = "Y Spacing"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.Label16.UseMnemonic = False
		'
		'FrequencyXGrid
		'
		Me.FrequencyXGrid.Location = New System.Drawing.Point(14, 35)
		Me.FrequencyXGrid.Name = "FrequencyXGrid"
		Me.FrequencyXGrid.Size = New System.Drawing.Size(52, 19)
		Me.FrequencyXGrid.TabIndex = 46
		'
		'FrequencyYGridEnable
		'
		Me.FrequencyYGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencyYGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrequencyYGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrequencyYGridEnable.ForeColor = System.Drawing.Color.Black
		Me.FrequencyYGridEnable.Location = New System.Drawing.Point(97, 58)
		Me.FrequencyYGridEnable.Name = "FrequencyYGridEnable"
		Me.FrequencyYGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrequencyYGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.FrequencyYGridEnable.TabIndex = 44
		Me.FrequencyYGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.FrequencyYGridEnable, "Show Y grid lines.")
		Me.FrequencyYGridEnable.UseVisualStyleBackColor = False
		'
		'FrequencyXGridEnable
		'
		Me.FrequencyXGridEnable.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencyXGridEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrequencyXGridEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrequencyXGridEnable.ForeColor = System.Drawing.Color.Black
		Me.FrequencyXGridEnable.Location = New System.Drawing.Point(14, 58)
		Me.FrequencyXGridEnable.Name = "FrequencyXGridEnable"
		Me.FrequencyXGridEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrequencyXGridEnable.Size = New System.Drawing.Size(66, 22)
		Me.FrequencyXGridEnable.TabIndex = 43
		Me.FrequencyXGridEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.FrequencyXGridEnable, "Show X grid lines.")
		Me.FrequencyXGridEnable.UseVisualStyleBackColor = False
		'
		'FrequencyYGrid
		'
		Me.FrequencyYGrid.DecimalPlaces = 2
		Me.FrequencyYGrid.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.FrequencyYGrid.Location = New System.Drawing.Point(97, 35)
		Me.FrequencyYGrid.Name = "FrequencyYGrid"
		Me.FrequencyYGrid.Size = New System.Drawing.Size(49, 19)
		Me.FrequencyYGrid.TabIndex = 47
		'
		'GroupBox19
		'
		Me.GroupBox19.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox19.Controls.Add(Me.FrequencyYTicksEnable)
		Me.GroupBox19.Controls.Add(Me.FrequencyYAxisRes)
		Me.GroupBox19.Controls.Add(Me.Label18)
		Me.GroupBox19.Controls.Add(Me.FrequencyXTicksEnable)
		Me.GroupBox19.Controls.Add(Me.FrequencyXAxisRes)
		Me.GroupBox19.Controls.Add(Me.Label19)
		Me.GroupBox19.Location = New System.Drawing.Point(6, 102)
		Me.GroupBox19.Name = "GroupBox19"
		Me.GroupBox19.Size = New System.Drawing.Size(174, 85)
		Me.GroupBox19.TabIndex = 76
		Me.GroupBox19.TabStop = False
		Me.GroupBox19.Text = "Axis Ticks"
		'
		'FrequencyYTicksEnable
		'
		Me.FrequencyYTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencyYTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrequencyYTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrequencyYTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.FrequencyYTicksEnable.Location = New System.Drawing.Point(99, 55)
		Me.FrequencyYTicksEnable.Name = "FrequencyYTicksEnable"
		Me.FrequencyYTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrequencyYTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.FrequencyYTicksEnable.TabIndex = 38
		Me.FrequencyYTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.FrequencyYTicksEnable, "Show X grid lines.")
		Me.FrequencyYTicksEnable.UseVisualStyleBackColor = False
		'
		'FrequencyYAxisRes
		'
		Me.FrequencyYAxisRes.DecimalPlaces = 2
		Me.FrequencyYAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.FrequencyYAxisRes.Location = New System.Drawing.Point(99, 30)
		Me.FrequencyYAxisRes.Name = "FrequencyYAxisRes"
		Me.FrequencyYAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.FrequencyYAxisRes.TabIndex = 34
		'
		'Label18
		'
		Me.Label18.BackColor = System.Drawing.Color.Transparent
		Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label18.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label18.ForeColor = System.Drawing.Color.Black
		Me.Label18.Location = New System.Drawing.Point(99, 15)
		Me.Label18.Name = "Label18"
		Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label18.Size = New System.Drawing.Size(52, 14)
		Me.Label18.TabIndex = 36
		Me.Label18.Text = "Y Step"
		Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label18.UseMnemonic = False
		'
		'FrequencyXTicksEnable
		'
		Me.FrequencyXTicksEnable.BackColor = System.Drawing.SystemColors.Control
		Me.FrequencyXTicksEnable.Cursor = System.Windows.Forms.Cursors.Default
		Me.FrequencyXTicksEnable.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FrequencyXTicksEnable.ForeColor = System.Drawing.Color.Black
		Me.FrequencyXTicksEnable.Location = New System.Drawing.Point(12, 55)
		Me.FrequencyXTicksEnable.Name = "FrequencyXTicksEnable"
		Me.FrequencyXTicksEnable.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.FrequencyXTicksEnable.Size = New System.Drawing.Size(66, 25)
		Me.FrequencyXTicksEnable.TabIndex = 38
		Me.FrequencyXTicksEnable.Text = "Visible"
		Me.ToolTip1.SetToolTip(Me.FrequencyXTicksEnable, "Show X grid lines.")
		Me.FrequencyXTicksEnable.UseVisualStyleBackColor = False
		'
		'FrequencyXAxisRes
		'
		Me.FrequencyXAxisRes.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.FrequencyXAxisRes.Location = New System.Drawing.Point(12, 30)
		Me.FrequencyXAxisRes.Name = "FrequencyXAxisRes"
		Me.FrequencyXAxisRes.Size = New System.Drawing.Size(52, 19)
		Me.FrequencyXAxisRes.TabIndex = 34
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.Color.Transparent
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label19.ForeColor = System.Drawing.Color.Black
		Me.Label19.Location = New System.Drawing.Point(12, 15)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(52, 14)
		Me.Label19.TabIndex = 36
		Me.Label19.Text = "X Step"
		Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label19.UseMnemonic = False
		'
		'GroupBox20
		'
		Me.GroupBox20.BackColor = System.Drawing.SystemColors.Control
		Me.GroupBox20.Controls.Add(Me.Label27)
		Me.GroupBox20.Controls.Add(Me.Label28)
		Me.GroupBox20.Controls.Add(Me.FrequencyYMax)
		Me.GroupBox20.Controls.Add(Me.FrequencyYMin)
		Me.GroupBox20.Location = New System.Drawing.Point(6, 10)
		Me.GroupBox20.Name = "GroupBox20"
		Me.GroupBox20.Size = New System.Drawing.Size(174, 87)
		Me.GroupBox20.TabIndex = 75
		Me.GroupBox20.TabStop = False
		Me.GroupBox20.Text = "Y Axis Range"
		'
		'Label27
		'
		Me.Label27.BackColor = System.Drawing.Color.Transparent
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.Color.Black
		Me.Label27.Location = New System.Drawing.Point(12, 13)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(52, 14)
		Me.Label27.TabIndex = 36
		Me.Label27.Text = "Min."
		Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label27.UseMnemonic = False
		'
		'Label28
		'
		Me.Label28.BackColor = System.Drawing.Color.Transparent
		Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label28.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label28.ForeColor = System.Drawing.Color.Black
		Me.Label28.Location = New System.Drawing.Point(79, 13)
		Me.Label28.Name = "Label28"
		Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label28.Size = New System.Drawing.Size(49, 14)
		Me.Label28.TabIndex = 37
		Me.Label28.Text = "Max."
		Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.Label28.UseMnemonic = False
		'
		'FrequencyYMax
		'
		Me.FrequencyYMax.DecimalPlaces = 2
		Me.FrequencyYMax.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
		Me.FrequencyYMax.Location = New System.Drawing.Point(79, 30)
		Me.FrequencyYMax.Name = "FrequencyYMax"
		Me.FrequencyYMax.Size = New System.Drawing.Size(49, 19)
		Me.FrequencyYMax.TabIndex = 49
		'
		'FrequencyYMin
		'
		Me.FrequencyYMin.DecimalPlaces = 2
		Me.FrequencyYMin.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
		Me.FrequencyYMin.Location = New System.Drawing.Point(12, 30)
		Me.FrequencyYMin.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
		Me.FrequencyYMin.Name = "FrequencyYMin"
		Me.FrequencyYMin.Size = New System.Drawing.Size(52, 19)
		Me.FrequencyYMin.TabIndex = 48
		'
		'GraphSet
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(488, 243)
		Me.ControlBox = False
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.applyButton)
		Me.Controls.Add(Me.graphTabs)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOK)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(145, 169)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "GraphSet"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Configure Graph(s)"
		Me.TopMost = True
		CType(Me.xAxisWidthMins, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.xAxisWidthSecs, System.ComponentModel.ISupportInitialize).EndInit()
		Me.graphTabs.ResumeLayout(False)
		Me.AvgRateGrph.ResumeLayout(False)
		Me.GroupBox4.ResumeLayout(False)
		Me.GroupBox4.PerformLayout()
		Me.GroupBox3.ResumeLayout(False)
		CType(Me.AvgRateXGrid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AvgRateYGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox2.ResumeLayout(False)
		CType(Me.AvgRateYAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AvgRateXAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox1.ResumeLayout(False)
		CType(Me.AvgRateYMin, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AvgRateYMax, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SensorRateGrph.ResumeLayout(False)
		Me.GroupBox5.ResumeLayout(False)
		Me.GroupBox5.PerformLayout()
		Me.GroupBox6.ResumeLayout(False)
		CType(Me.SensorRateYGrid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SensorRateXGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox7.ResumeLayout(False)
		CType(Me.SensorRateYAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SensorRateXAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox8.ResumeLayout(False)
		CType(Me.SensorRateYMin, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SensorRateYMax, System.ComponentModel.ISupportInitialize).EndInit()
		Me.AvgThickGrph.ResumeLayout(False)
		Me.GroupBox9.ResumeLayout(False)
		Me.GroupBox9.PerformLayout()
		Me.GroupBox10.ResumeLayout(False)
		CType(Me.AvgThickXGrid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AvgThickYGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox11.ResumeLayout(False)
		CType(Me.AvgThickYAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AvgThickXAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox12.ResumeLayout(False)
		CType(Me.AvgThickYMax, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.AvgThickYMin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SensorThickGrph.ResumeLayout(False)
		Me.GroupBox13.ResumeLayout(False)
		Me.GroupBox13.PerformLayout()
		Me.GroupBox14.ResumeLayout(False)
		CType(Me.SensorThickXGrid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SensorThickYGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox15.ResumeLayout(False)
		CType(Me.SensorThickYAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SensorThickXAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox16.ResumeLayout(False)
		CType(Me.SensorThickYMax, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.SensorThickYMin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.CommonGrph.ResumeLayout(False)
		Me.CommonGrph.PerformLayout()
		CType(Me.xAxisTextInterval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.FrequencyGrph.ResumeLayout(False)
		Me.GroupBox17.ResumeLayout(False)
		Me.GroupBox17.PerformLayout()
		Me.GroupBox18.ResumeLayout(False)
		CType(Me.FrequencyXGrid, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FrequencyYGrid, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox19.ResumeLayout(False)
		CType(Me.FrequencyYAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FrequencyXAxisRes, System.ComponentModel.ISupportInitialize).EndInit()
		Me.GroupBox20.ResumeLayout(False)
		CType(Me.FrequencyYMax, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.FrequencyYMin, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
