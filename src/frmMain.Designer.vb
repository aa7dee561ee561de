Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._TxtData_3 = New System.Windows.Forms.TextBox()
        Me._TxtData_4 = New System.Windows.Forms.TextBox()
        Me._TxtData_5 = New System.Windows.Forms.TextBox()
        Me._TxtData_6 = New System.Windows.Forms.TextBox()
        Me._TxtData_7 = New System.Windows.Forms.TextBox()
        Me._TxtData_8 = New System.Windows.Forms.TextBox()
        Me.cboFilms = New System.Windows.Forms.ComboBox()
        Me.cmdShutter = New System.Windows.Forms.Button()
        Me.cmdZero = New System.Windows.Forms.Button()
        Me.cmdStartStop = New System.Windows.Forms.Button()
        Me._TxtData_11 = New System.Windows.Forms.TextBox()
        Me._TxtData_9 = New System.Windows.Forms.TextBox()
        Me._TxtData_2 = New System.Windows.Forms.TextBox()
        Me._TxtData_1 = New System.Windows.Forms.TextBox()
        Me.graphTabs = New System.Windows.Forms.TabControl()
        Me.AvgRate = New System.Windows.Forms.TabPage()
        Me.avgRateGraph = New ITF.ITFGraph()
        Me.SensorRate = New System.Windows.Forms.TabPage()
        Me.sensorRateGraph = New ITF.ITFGraph()
        Me.AvgThick = New System.Windows.Forms.TabPage()
        Me.avgThickGraph = New ITF.ITFGraph()
        Me.SensorThick = New System.Windows.Forms.TabPage()
        Me.sensorThickGraph = New ITF.ITFGraph()
        Me.Frequency = New System.Windows.Forms.TabPage()
        Me.frequencyGraph = New ITF.ITFGraph()
        Me.ActivityTab = New System.Windows.Forms.TabPage()
        Me.activityGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._LblData_3 = New System.Windows.Forms.Label()
        Me._LblData_4 = New System.Windows.Forms.Label()
        Me._LblData_5 = New System.Windows.Forms.Label()
        Me._LblData_6 = New System.Windows.Forms.Label()
        Me._LblData_7 = New System.Windows.Forms.Label()
        Me._LblData_8 = New System.Windows.Forms.Label()
        Me.tmrUpdate = New System.Windows.Forms.Timer(Me.components)
        Me._TxtData_10 = New System.Windows.Forms.TextBox()
        Me.Line1 = New System.Windows.Forms.Label()
        Me.lblNotFound = New System.Windows.Forms.Label()
        Me.lblFilm = New System.Windows.Forms.Label()
        Me._LblData_11 = New System.Windows.Forms.Label()
        Me._LblData_10 = New System.Windows.Forms.Label()
        Me._LblData_9 = New System.Windows.Forms.Label()
        Me._LblData_2 = New System.Windows.Forms.Label()
        Me._LblData_1 = New System.Windows.Forms.Label()
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.dataGroup = New System.Windows.Forms.GroupBox()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuPrint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPrintToFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurentViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllViewsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveInFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupFilms = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupSystem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSetupComm = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetupGraphs = New System.Windows.Forms.ToolStripMenuItem()
        Me._mnuView_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphAvgRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphChanRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphAvgThk = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphChanThk = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphChanFreq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuSensorRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSensorThick = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSensorFreq = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoftwareManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UserManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.graphTabs.SuspendLayout()
        Me.AvgRate.SuspendLayout()
        Me.SensorRate.SuspendLayout()
        Me.AvgThick.SuspendLayout()
        Me.SensorThick.SuspendLayout()
        Me.Frequency.SuspendLayout()
        Me.ActivityTab.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.statusStrip.SuspendLayout()
        Me.dataGroup.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        '_TxtData_3
        '
        Me._TxtData_3.AcceptsReturn = True
        Me._TxtData_3.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_3.ForeColor = System.Drawing.Color.Black
        Me._TxtData_3.Location = New System.Drawing.Point(14, 28)
        Me._TxtData_3.MaxLength = 0
        Me._TxtData_3.Multiline = True
        Me._TxtData_3.Name = "_TxtData_3"
        Me._TxtData_3.ReadOnly = True
        Me._TxtData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_3.Size = New System.Drawing.Size(73, 20)
        Me._TxtData_3.TabIndex = 23
        Me._TxtData_3.TabStop = False
        Me._TxtData_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_3, "Rate of this sensor.")
        '
        '_TxtData_4
        '
        Me._TxtData_4.AcceptsReturn = True
        Me._TxtData_4.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_4.ForeColor = System.Drawing.Color.Black
        Me._TxtData_4.Location = New System.Drawing.Point(14, 68)
        Me._TxtData_4.MaxLength = 0
        Me._TxtData_4.Multiline = True
        Me._TxtData_4.Name = "_TxtData_4"
        Me._TxtData_4.ReadOnly = True
        Me._TxtData_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_4.Size = New System.Drawing.Size(73, 20)
        Me._TxtData_4.TabIndex = 22
        Me._TxtData_4.TabStop = False
        Me._TxtData_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_4, "Rate of this sensor.")
        '
        '_TxtData_5
        '
        Me._TxtData_5.AcceptsReturn = True
        Me._TxtData_5.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_5.ForeColor = System.Drawing.Color.Black
        Me._TxtData_5.Location = New System.Drawing.Point(14, 108)
        Me._TxtData_5.MaxLength = 0
        Me._TxtData_5.Multiline = True
        Me._TxtData_5.Name = "_TxtData_5"
        Me._TxtData_5.ReadOnly = True
        Me._TxtData_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_5.Size = New System.Drawing.Size(73, 20)
        Me._TxtData_5.TabIndex = 21
        Me._TxtData_5.TabStop = False
        Me._TxtData_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_5, "Rate of this sensor.")
        '
        '_TxtData_6
        '
        Me._TxtData_6.AcceptsReturn = True
        Me._TxtData_6.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_6.ForeColor = System.Drawing.Color.Black
        Me._TxtData_6.Location = New System.Drawing.Point(14, 148)
        Me._TxtData_6.MaxLength = 0
        Me._TxtData_6.Multiline = True
        Me._TxtData_6.Name = "_TxtData_6"
        Me._TxtData_6.ReadOnly = True
        Me._TxtData_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_6.Size = New System.Drawing.Size(73, 20)
        Me._TxtData_6.TabIndex = 20
        Me._TxtData_6.TabStop = False
        Me._TxtData_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_6, "Rate of this sensor.")
        '
        '_TxtData_7
        '
        Me._TxtData_7.AcceptsReturn = True
        Me._TxtData_7.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_7.ForeColor = System.Drawing.Color.Black
        Me._TxtData_7.Location = New System.Drawing.Point(14, 188)
        Me._TxtData_7.MaxLength = 0
        Me._TxtData_7.Multiline = True
        Me._TxtData_7.Name = "_TxtData_7"
        Me._TxtData_7.ReadOnly = True
        Me._TxtData_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_7.Size = New System.Drawing.Size(73, 20)
        Me._TxtData_7.TabIndex = 19
        Me._TxtData_7.TabStop = False
        Me._TxtData_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_7, "Rate of this sensor.")
        '
        '_TxtData_8
        '
        Me._TxtData_8.AcceptsReturn = True
        Me._TxtData_8.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_8.ForeColor = System.Drawing.Color.Black
        Me._TxtData_8.Location = New System.Drawing.Point(14, 228)
        Me._TxtData_8.MaxLength = 0
        Me._TxtData_8.Multiline = True
        Me._TxtData_8.Name = "_TxtData_8"
        Me._TxtData_8.ReadOnly = True
        Me._TxtData_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_8.Size = New System.Drawing.Size(73, 20)
        Me._TxtData_8.TabIndex = 18
        Me._TxtData_8.TabStop = False
        Me._TxtData_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_8, "Rate of this sensor.")
        '
        'cboFilms
        '
        Me.cboFilms.BackColor = System.Drawing.SystemColors.Window
        Me.cboFilms.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboFilms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFilms.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboFilms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboFilms.Location = New System.Drawing.Point(53, 27)
        Me.cboFilms.Name = "cboFilms"
        Me.cboFilms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboFilms.Size = New System.Drawing.Size(105, 22)
        Me.cboFilms.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.cboFilms, "Set SQM-160 film.")
        '
        'cmdShutter
        '
        Me.cmdShutter.BackColor = System.Drawing.SystemColors.Control
        Me.cmdShutter.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdShutter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShutter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdShutter.Location = New System.Drawing.Point(302, 25)
        Me.cmdShutter.Name = "cmdShutter"
        Me.cmdShutter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdShutter.Size = New System.Drawing.Size(113, 25)
        Me.cmdShutter.TabIndex = 2
        Me.cmdShutter.Text = "Open Shutter"
        Me.ToolTip1.SetToolTip(Me.cmdShutter, "Open/Close SQM-160 shutter & start graphing.")
        Me.cmdShutter.UseVisualStyleBackColor = False
        '
        'cmdZero
        '
        Me.cmdZero.BackColor = System.Drawing.SystemColors.Control
        Me.cmdZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZero.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZero.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdZero.Location = New System.Drawing.Point(430, 25)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZero.Size = New System.Drawing.Size(113, 25)
        Me.cmdZero.TabIndex = 3
        Me.cmdZero.Text = "Zero"
        Me.ToolTip1.SetToolTip(Me.cmdZero, "Zero SQM-160 thickness.")
        Me.cmdZero.UseVisualStyleBackColor = False
        '
        'cmdStartStop
        '
        Me.cmdStartStop.BackColor = System.Drawing.Color.Green
        Me.cmdStartStop.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdStartStop.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdStartStop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdStartStop.Location = New System.Drawing.Point(174, 25)
        Me.cmdStartStop.Name = "cmdStartStop"
        Me.cmdStartStop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdStartStop.Size = New System.Drawing.Size(113, 25)
        Me.cmdStartStop.TabIndex = 1
        Me.cmdStartStop.Text = "START"
        Me.ToolTip1.SetToolTip(Me.cmdStartStop, "Start/Stop graphing.")
        Me.cmdStartStop.UseVisualStyleBackColor = False
        '
        '_TxtData_11
        '
        Me._TxtData_11.AcceptsReturn = True
        Me._TxtData_11.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_11.ForeColor = System.Drawing.Color.Black
        Me._TxtData_11.Location = New System.Drawing.Point(7, 86)
        Me._TxtData_11.MaxLength = 0
        Me._TxtData_11.Multiline = True
        Me._TxtData_11.Name = "_TxtData_11"
        Me._TxtData_11.ReadOnly = True
        Me._TxtData_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_11.Size = New System.Drawing.Size(88, 20)
        Me._TxtData_11.TabIndex = 14
        Me._TxtData_11.TabStop = False
        Me._TxtData_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_11, "Estimtaed time to final thickness.")
        '
        '_TxtData_9
        '
        Me._TxtData_9.AcceptsReturn = True
        Me._TxtData_9.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_9.ForeColor = System.Drawing.Color.Black
        Me._TxtData_9.Location = New System.Drawing.Point(10, 130)
        Me._TxtData_9.MaxLength = 0
        Me._TxtData_9.Multiline = True
        Me._TxtData_9.Name = "_TxtData_9"
        Me._TxtData_9.ReadOnly = True
        Me._TxtData_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_9.Size = New System.Drawing.Size(85, 20)
        Me._TxtData_9.TabIndex = 12
        Me._TxtData_9.TabStop = False
        Me._TxtData_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_9, "Final thickness setpoint.")
        '
        '_TxtData_2
        '
        Me._TxtData_2.AcceptsReturn = True
        Me._TxtData_2.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_2.ForeColor = System.Drawing.Color.Black
        Me._TxtData_2.Location = New System.Drawing.Point(10, 174)
        Me._TxtData_2.MaxLength = 0
        Me._TxtData_2.Multiline = True
        Me._TxtData_2.Name = "_TxtData_2"
        Me._TxtData_2.ReadOnly = True
        Me._TxtData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_2.Size = New System.Drawing.Size(85, 20)
        Me._TxtData_2.TabIndex = 11
        Me._TxtData_2.TabStop = False
        Me._TxtData_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_2, "Average thickness of active sensors.")
        '
        '_TxtData_1
        '
        Me._TxtData_1.AcceptsReturn = True
        Me._TxtData_1.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_1.ForeColor = System.Drawing.Color.Black
        Me._TxtData_1.Location = New System.Drawing.Point(10, 218)
        Me._TxtData_1.MaxLength = 0
        Me._TxtData_1.Multiline = True
        Me._TxtData_1.Name = "_TxtData_1"
        Me._TxtData_1.ReadOnly = True
        Me._TxtData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_1.Size = New System.Drawing.Size(85, 20)
        Me._TxtData_1.TabIndex = 10
        Me._TxtData_1.TabStop = False
        Me._TxtData_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me._TxtData_1, "Average rate of active sensors.")
        '
        'graphTabs
        '
        Me.graphTabs.Controls.Add(Me.AvgRate)
        Me.graphTabs.Controls.Add(Me.SensorRate)
        Me.graphTabs.Controls.Add(Me.AvgThick)
        Me.graphTabs.Controls.Add(Me.SensorThick)
        Me.graphTabs.Controls.Add(Me.Frequency)
        Me.graphTabs.Controls.Add(Me.ActivityTab)
        Me.graphTabs.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graphTabs.Location = New System.Drawing.Point(9, 56)
        Me.graphTabs.Name = "graphTabs"
        Me.graphTabs.SelectedIndex = 0
        Me.graphTabs.Size = New System.Drawing.Size(552, 464)
        Me.graphTabs.TabIndex = 62
        Me.ToolTip1.SetToolTip(Me.graphTabs, "Select Graph or Data Panel")
        '
        'AvgRate
        '
        Me.AvgRate.Controls.Add(Me.avgRateGraph)
        Me.AvgRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgRate.Location = New System.Drawing.Point(4, 25)
        Me.AvgRate.Name = "AvgRate"
        Me.AvgRate.Padding = New System.Windows.Forms.Padding(3)
        Me.AvgRate.Size = New System.Drawing.Size(544, 435)
        Me.AvgRate.TabIndex = 2
        Me.AvgRate.Text = "Avg Rate"
        Me.AvgRate.UseVisualStyleBackColor = True
        '
        'avgRateGraph
        '
        Me.avgRateGraph.BackColor = System.Drawing.Color.Black
        Me.avgRateGraph.Location = New System.Drawing.Point(3, 4)
        Me.avgRateGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.avgRateGraph.Name = "avgRateGraph"
        Me.avgRateGraph.Size = New System.Drawing.Size(538, 427)
        Me.avgRateGraph.TabIndex = 0
        '
        'SensorRate
        '
        Me.SensorRate.Controls.Add(Me.sensorRateGraph)
        Me.SensorRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorRate.Location = New System.Drawing.Point(4, 25)
        Me.SensorRate.Name = "SensorRate"
        Me.SensorRate.Padding = New System.Windows.Forms.Padding(3)
        Me.SensorRate.Size = New System.Drawing.Size(544, 435)
        Me.SensorRate.TabIndex = 1
        Me.SensorRate.Text = "Sensor Rate"
        Me.SensorRate.UseVisualStyleBackColor = True
        '
        'sensorRateGraph
        '
        Me.sensorRateGraph.BackColor = System.Drawing.Color.Black
        Me.sensorRateGraph.Location = New System.Drawing.Point(3, 4)
        Me.sensorRateGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sensorRateGraph.Name = "sensorRateGraph"
        Me.sensorRateGraph.Size = New System.Drawing.Size(538, 427)
        Me.sensorRateGraph.TabIndex = 0
        '
        'AvgThick
        '
        Me.AvgThick.Controls.Add(Me.avgThickGraph)
        Me.AvgThick.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvgThick.Location = New System.Drawing.Point(4, 25)
        Me.AvgThick.Name = "AvgThick"
        Me.AvgThick.Padding = New System.Windows.Forms.Padding(3)
        Me.AvgThick.Size = New System.Drawing.Size(544, 435)
        Me.AvgThick.TabIndex = 3
        Me.AvgThick.Text = "Avg Thickness"
        Me.AvgThick.UseVisualStyleBackColor = True
        '
        'avgThickGraph
        '
        Me.avgThickGraph.BackColor = System.Drawing.Color.Black
        Me.avgThickGraph.Location = New System.Drawing.Point(4, 4)
        Me.avgThickGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.avgThickGraph.Name = "avgThickGraph"
        Me.avgThickGraph.Size = New System.Drawing.Size(537, 427)
        Me.avgThickGraph.TabIndex = 0
        '
        'SensorThick
        '
        Me.SensorThick.Controls.Add(Me.sensorThickGraph)
        Me.SensorThick.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SensorThick.Location = New System.Drawing.Point(4, 25)
        Me.SensorThick.Name = "SensorThick"
        Me.SensorThick.Padding = New System.Windows.Forms.Padding(3)
        Me.SensorThick.Size = New System.Drawing.Size(544, 435)
        Me.SensorThick.TabIndex = 0
        Me.SensorThick.Text = "Sensor Thickness"
        Me.SensorThick.UseVisualStyleBackColor = True
        '
        'sensorThickGraph
        '
        Me.sensorThickGraph.BackColor = System.Drawing.Color.Black
        Me.sensorThickGraph.Location = New System.Drawing.Point(4, 4)
        Me.sensorThickGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sensorThickGraph.Name = "sensorThickGraph"
        Me.sensorThickGraph.Size = New System.Drawing.Size(537, 427)
        Me.sensorThickGraph.TabIndex = 0
        '
        'Frequency
        '
        Me.Frequency.Controls.Add(Me.frequencyGraph)
        Me.Frequency.Location = New System.Drawing.Point(4, 25)
        Me.Frequency.Name = "Frequency"
        Me.Frequency.Padding = New System.Windows.Forms.Padding(3)
        Me.Frequency.Size = New System.Drawing.Size(544, 435)
        Me.Frequency.TabIndex = 5
        Me.Frequency.Text = "Frequency"
        Me.Frequency.UseVisualStyleBackColor = True
        '
        'frequencyGraph
        '
        Me.frequencyGraph.BackColor = System.Drawing.Color.Black
        Me.frequencyGraph.Location = New System.Drawing.Point(4, 4)
        Me.frequencyGraph.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.frequencyGraph.Name = "frequencyGraph"
        Me.frequencyGraph.Size = New System.Drawing.Size(537, 427)
        Me.frequencyGraph.TabIndex = 0
        '
        'ActivityTab
        '
        Me.ActivityTab.Controls.Add(Me.activityGrid)
        Me.ActivityTab.Location = New System.Drawing.Point(4, 25)
        Me.ActivityTab.Name = "ActivityTab"
        Me.ActivityTab.Size = New System.Drawing.Size(544, 435)
        Me.ActivityTab.TabIndex = 4
        Me.ActivityTab.Text = "Sensor Data"
        Me.ActivityTab.UseVisualStyleBackColor = True
        '
        'activityGrid
        '
        Me.activityGrid.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.activityGrid.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.activityGrid.ColumnCount = 4
        Me.activityGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.activityGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.activityGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.activityGrid.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 157.0!))
        Me.activityGrid.Location = New System.Drawing.Point(3, 3)
        Me.activityGrid.Name = "activityGrid"
        Me.activityGrid.RowCount = 1
        Me.activityGrid.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.activityGrid.Size = New System.Drawing.Size(428, 40)
        Me.activityGrid.TabIndex = 60
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._TxtData_3)
        Me.Frame1.Controls.Add(Me._TxtData_4)
        Me.Frame1.Controls.Add(Me._TxtData_5)
        Me.Frame1.Controls.Add(Me._TxtData_6)
        Me.Frame1.Controls.Add(Me._TxtData_7)
        Me.Frame1.Controls.Add(Me._TxtData_8)
        Me.Frame1.Controls.Add(Me._LblData_3)
        Me.Frame1.Controls.Add(Me._LblData_4)
        Me.Frame1.Controls.Add(Me._LblData_5)
        Me.Frame1.Controls.Add(Me._LblData_6)
        Me.Frame1.Controls.Add(Me._LblData_7)
        Me.Frame1.Controls.Add(Me._LblData_8)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 240)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(99, 253)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        '
        '_LblData_3
        '
        Me._LblData_3.BackColor = System.Drawing.Color.Transparent
        Me._LblData_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_3.ForeColor = System.Drawing.Color.Lime
        Me._LblData_3.Location = New System.Drawing.Point(8, 12)
        Me._LblData_3.Name = "_LblData_3"
        Me._LblData_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_3.Size = New System.Drawing.Size(93, 17)
        Me._LblData_3.TabIndex = 29
        Me._LblData_3.Text = "Rate 1"
        Me._LblData_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_4
        '
        Me._LblData_4.BackColor = System.Drawing.Color.Transparent
        Me._LblData_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_4.ForeColor = System.Drawing.Color.Gold
        Me._LblData_4.Location = New System.Drawing.Point(8, 52)
        Me._LblData_4.Name = "_LblData_4"
        Me._LblData_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_4.Size = New System.Drawing.Size(93, 17)
        Me._LblData_4.TabIndex = 28
        Me._LblData_4.Text = "Rate 2"
        Me._LblData_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_5
        '
        Me._LblData_5.BackColor = System.Drawing.Color.Transparent
        Me._LblData_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_5.ForeColor = System.Drawing.Color.Blue
        Me._LblData_5.Location = New System.Drawing.Point(8, 92)
        Me._LblData_5.Name = "_LblData_5"
        Me._LblData_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_5.Size = New System.Drawing.Size(93, 17)
        Me._LblData_5.TabIndex = 27
        Me._LblData_5.Text = "Rate 3"
        Me._LblData_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_6
        '
        Me._LblData_6.BackColor = System.Drawing.Color.Transparent
        Me._LblData_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_6.ForeColor = System.Drawing.Color.Red
        Me._LblData_6.Location = New System.Drawing.Point(8, 132)
        Me._LblData_6.Name = "_LblData_6"
        Me._LblData_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_6.Size = New System.Drawing.Size(93, 17)
        Me._LblData_6.TabIndex = 26
        Me._LblData_6.Text = "Rate 4"
        Me._LblData_6.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_7
        '
        Me._LblData_7.BackColor = System.Drawing.Color.Transparent
        Me._LblData_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_7.ForeColor = System.Drawing.Color.Cyan
        Me._LblData_7.Location = New System.Drawing.Point(8, 172)
        Me._LblData_7.Name = "_LblData_7"
        Me._LblData_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_7.Size = New System.Drawing.Size(93, 17)
        Me._LblData_7.TabIndex = 25
        Me._LblData_7.Text = "Rate 5"
        Me._LblData_7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_8
        '
        Me._LblData_8.BackColor = System.Drawing.Color.Transparent
        Me._LblData_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_8.ForeColor = System.Drawing.Color.Fuchsia
        Me._LblData_8.Location = New System.Drawing.Point(8, 212)
        Me._LblData_8.Name = "_LblData_8"
        Me._LblData_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_8.Size = New System.Drawing.Size(93, 17)
        Me._LblData_8.TabIndex = 24
        Me._LblData_8.Text = "Rate 6"
        Me._LblData_8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tmrUpdate
        '
        Me.tmrUpdate.Interval = 250
        '
        '_TxtData_10
        '
        Me._TxtData_10.AcceptsReturn = True
        Me._TxtData_10.BackColor = System.Drawing.SystemColors.Control
        Me._TxtData_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TxtData_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TxtData_10.ForeColor = System.Drawing.Color.Black
        Me._TxtData_10.Location = New System.Drawing.Point(7, 38)
        Me._TxtData_10.MaxLength = 0
        Me._TxtData_10.Multiline = True
        Me._TxtData_10.Name = "_TxtData_10"
        Me._TxtData_10.ReadOnly = True
        Me._TxtData_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TxtData_10.Size = New System.Drawing.Size(88, 20)
        Me._TxtData_10.TabIndex = 13
        Me._TxtData_10.TabStop = False
        Me._TxtData_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(0, 0)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(664, 1)
        Me.Line1.TabIndex = 33
        '
        'lblNotFound
        '
        Me.lblNotFound.BackColor = System.Drawing.SystemColors.Control
        Me.lblNotFound.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblNotFound.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNotFound.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotFound.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNotFound.Location = New System.Drawing.Point(165, 27)
        Me.lblNotFound.Name = "lblNotFound"
        Me.lblNotFound.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNotFound.Size = New System.Drawing.Size(213, 21)
        Me.lblNotFound.TabIndex = 16
        Me.lblNotFound.Text = "SQM-160 Off Line"
        Me.lblNotFound.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblNotFound.Visible = False
        '
        'lblFilm
        '
        Me.lblFilm.BackColor = System.Drawing.Color.Transparent
        Me.lblFilm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFilm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFilm.Location = New System.Drawing.Point(6, 31)
        Me.lblFilm.Name = "lblFilm"
        Me.lblFilm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFilm.Size = New System.Drawing.Size(41, 13)
        Me.lblFilm.TabIndex = 15
        Me.lblFilm.Text = "Film"
        Me.lblFilm.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        '_LblData_11
        '
        Me._LblData_11.BackColor = System.Drawing.Color.Transparent
        Me._LblData_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_11.ForeColor = System.Drawing.Color.Black
        Me._LblData_11.Location = New System.Drawing.Point(7, 66)
        Me._LblData_11.Name = "_LblData_11"
        Me._LblData_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_11.Size = New System.Drawing.Size(106, 17)
        Me._LblData_11.TabIndex = 9
        Me._LblData_11.Text = "Time Remaining"
        Me._LblData_11.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_10
        '
        Me._LblData_10.BackColor = System.Drawing.Color.Transparent
        Me._LblData_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_10.ForeColor = System.Drawing.Color.Black
        Me._LblData_10.Location = New System.Drawing.Point(7, 18)
        Me._LblData_10.Name = "_LblData_10"
        Me._LblData_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_10.Size = New System.Drawing.Size(106, 17)
        Me._LblData_10.TabIndex = 8
        Me._LblData_10.Text = "Elapsed Time"
        Me._LblData_10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_9
        '
        Me._LblData_9.BackColor = System.Drawing.Color.Transparent
        Me._LblData_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_9.ForeColor = System.Drawing.Color.Black
        Me._LblData_9.Location = New System.Drawing.Point(7, 110)
        Me._LblData_9.Name = "_LblData_9"
        Me._LblData_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_9.Size = New System.Drawing.Size(106, 17)
        Me._LblData_9.TabIndex = 7
        Me._LblData_9.Text = "Final Thick (kA)"
        Me._LblData_9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_2
        '
        Me._LblData_2.BackColor = System.Drawing.Color.Transparent
        Me._LblData_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_2.ForeColor = System.Drawing.Color.Black
        Me._LblData_2.Location = New System.Drawing.Point(7, 154)
        Me._LblData_2.Name = "_LblData_2"
        Me._LblData_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_2.Size = New System.Drawing.Size(106, 17)
        Me._LblData_2.TabIndex = 6
        Me._LblData_2.Text = "Avg. Thick (kA)"
        Me._LblData_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LblData_1
        '
        Me._LblData_1.BackColor = System.Drawing.Color.Transparent
        Me._LblData_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LblData_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LblData_1.ForeColor = System.Drawing.Color.Black
        Me._LblData_1.Location = New System.Drawing.Point(7, 198)
        Me._LblData_1.Name = "_LblData_1"
        Me._LblData_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LblData_1.Size = New System.Drawing.Size(106, 17)
        Me._LblData_1.TabIndex = 5
        Me._LblData_1.Text = "Avg. Rate (A/s)"
        Me._LblData_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'statusStrip
        '
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.progress, Me.status})
        Me.statusStrip.Location = New System.Drawing.Point(0, 539)
        Me.statusStrip.Name = "statusStrip"
        Me.statusStrip.Size = New System.Drawing.Size(685, 22)
        Me.statusStrip.TabIndex = 63
        '
        'progress
        '
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(300, 16)
        Me.progress.Step = 1
        Me.progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(70, 17)
        Me.status.Text = "Initializing..."
        Me.status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dataGroup
        '
        Me.dataGroup.Controls.Add(Me.Frame1)
        Me.dataGroup.Controls.Add(Me._LblData_10)
        Me.dataGroup.Controls.Add(Me._LblData_1)
        Me.dataGroup.Controls.Add(Me._LblData_2)
        Me.dataGroup.Controls.Add(Me._LblData_9)
        Me.dataGroup.Controls.Add(Me._LblData_11)
        Me.dataGroup.Controls.Add(Me._TxtData_1)
        Me.dataGroup.Controls.Add(Me._TxtData_11)
        Me.dataGroup.Controls.Add(Me._TxtData_2)
        Me.dataGroup.Controls.Add(Me._TxtData_10)
        Me.dataGroup.Controls.Add(Me._TxtData_9)
        Me.dataGroup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.dataGroup.Location = New System.Drawing.Point(567, 31)
        Me.dataGroup.Name = "dataGroup"
        Me.dataGroup.Size = New System.Drawing.Size(113, 501)
        Me.dataGroup.TabIndex = 64
        Me.dataGroup.TabStop = False
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileLog, Me.mnuFileSep1, Me.mnuPrint, Me.mnuPrintToFile, Me.ToolStripSeparator1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuFileLog
        '
        Me.mnuFileLog.Name = "mnuFileLog"
        Me.mnuFileLog.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileLog.Text = "&Data Log"
        '
        'mnuFileSep1
        '
        Me.mnuFileSep1.Name = "mnuFileSep1"
        Me.mnuFileSep1.Size = New System.Drawing.Size(169, 6)
        '
        'mnuPrint
        '
        Me.mnuPrint.Name = "mnuPrint"
        Me.mnuPrint.Size = New System.Drawing.Size(172, 22)
        Me.mnuPrint.Text = "Print..."
        '
        'mnuPrintToFile
        '
        Me.mnuPrintToFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurentViewToolStripMenuItem, Me.AllViewsToolStripMenuItem, Me.SaveInFolderToolStripMenuItem})
        Me.mnuPrintToFile.Name = "mnuPrintToFile"
        Me.mnuPrintToFile.Size = New System.Drawing.Size(172, 22)
        Me.mnuPrintToFile.Text = "Print Screen to File"
        '
        'CurentViewToolStripMenuItem
        '
        Me.CurentViewToolStripMenuItem.Name = "CurentViewToolStripMenuItem"
        Me.CurentViewToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.CurentViewToolStripMenuItem.Text = "Current View to JPG"
        Me.CurentViewToolStripMenuItem.ToolTipText = "JPG image of current panel will be timestamped and saved  in ""capture"" folder under" & _
            " program files folder for QPod Application"
        '
        'AllViewsToolStripMenuItem
        '
        Me.AllViewsToolStripMenuItem.Name = "AllViewsToolStripMenuItem"
        Me.AllViewsToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.AllViewsToolStripMenuItem.Text = "All Views to JPGs"
        Me.AllViewsToolStripMenuItem.ToolTipText = "JPG images of each panel will be timestamped and saved in ""capture"" folder under " & _
            "program files folder for QPod Application"
        '
        'SaveInFolderToolStripMenuItem
        '
        Me.SaveInFolderToolStripMenuItem.Name = "SaveInFolderToolStripMenuItem"
        Me.SaveInFolderToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.SaveInFolderToolStripMenuItem.Text = "Select JPG Folder"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(169, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(172, 22)
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSetupFilms, Me.mnuSetupSystem, Me.mnuSetupSep2, Me.mnuSetupComm, Me.mnuSetupGraphs})
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(39, 20)
        Me.mnuSetup.Text = "&Edit"
        '
        'mnuSetupFilms
        '
        Me.mnuSetupFilms.Name = "mnuSetupFilms"
        Me.mnuSetupFilms.Size = New System.Drawing.Size(166, 22)
        Me.mnuSetupFilms.Text = "&Films"
        '
        'mnuSetupSystem
        '
        Me.mnuSetupSystem.Name = "mnuSetupSystem"
        Me.mnuSetupSystem.Size = New System.Drawing.Size(166, 22)
        Me.mnuSetupSystem.Text = "&System"
        '
        'mnuSetupSep2
        '
        Me.mnuSetupSep2.Name = "mnuSetupSep2"
        Me.mnuSetupSep2.Size = New System.Drawing.Size(163, 6)
        '
        'mnuSetupComm
        '
        Me.mnuSetupComm.Name = "mnuSetupComm"
        Me.mnuSetupComm.Size = New System.Drawing.Size(166, 22)
        Me.mnuSetupComm.Text = "&Communications"
        '
        'mnuSetupGraphs
        '
        Me.mnuSetupGraphs.Name = "mnuSetupGraphs"
        Me.mnuSetupGraphs.Size = New System.Drawing.Size(166, 22)
        Me.mnuSetupGraphs.Text = "&Graph Settings"
        '
        '_mnuView_0
        '
        Me._mnuView_0.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraphAvgRate, Me.mnuGraphChanRate, Me.mnuGraphAvgThk, Me.mnuGraphChanThk, Me.mnuGraphChanFreq, Me.mnuGraphSep1, Me.mnuSensorRate, Me.mnuSensorThick, Me.mnuSensorFreq})
        Me._mnuView_0.Name = "_mnuView_0"
        Me._mnuView_0.Size = New System.Drawing.Size(44, 20)
        Me._mnuView_0.Text = "&View"
        '
        'mnuGraphAvgRate
        '
        Me.mnuGraphAvgRate.Checked = True
        Me.mnuGraphAvgRate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuGraphAvgRate.Name = "mnuGraphAvgRate"
        Me.mnuGraphAvgRate.Size = New System.Drawing.Size(208, 22)
        Me.mnuGraphAvgRate.Text = "&Average Rate Graph"
        '
        'mnuGraphChanRate
        '
        Me.mnuGraphChanRate.Name = "mnuGraphChanRate"
        Me.mnuGraphChanRate.Size = New System.Drawing.Size(208, 22)
        Me.mnuGraphChanRate.Text = "&Sensor Rates Graph"
        '
        'mnuGraphAvgThk
        '
        Me.mnuGraphAvgThk.Name = "mnuGraphAvgThk"
        Me.mnuGraphAvgThk.Size = New System.Drawing.Size(208, 22)
        Me.mnuGraphAvgThk.Text = "A&verage Thickness Graph"
        '
        'mnuGraphChanThk
        '
        Me.mnuGraphChanThk.Name = "mnuGraphChanThk"
        Me.mnuGraphChanThk.Size = New System.Drawing.Size(208, 22)
        Me.mnuGraphChanThk.Text = "Se&nsor Thickness Graph"
        '
        'mnuGraphChanFreq
        '
        Me.mnuGraphChanFreq.Name = "mnuGraphChanFreq"
        Me.mnuGraphChanFreq.Size = New System.Drawing.Size(208, 22)
        Me.mnuGraphChanFreq.Text = "Sensor Frequency Graph"
        '
        'mnuGraphSep1
        '
        Me.mnuGraphSep1.Name = "mnuGraphSep1"
        Me.mnuGraphSep1.Size = New System.Drawing.Size(205, 6)
        '
        'mnuSensorRate
        '
        Me.mnuSensorRate.Name = "mnuSensorRate"
        Me.mnuSensorRate.Size = New System.Drawing.Size(208, 22)
        Me.mnuSensorRate.Text = "Sensor &Rates Display"
        '
        'mnuSensorThick
        '
        Me.mnuSensorThick.Name = "mnuSensorThick"
        Me.mnuSensorThick.Size = New System.Drawing.Size(208, 22)
        Me.mnuSensorThick.Text = "Sensor &Thickness Display"
        '
        'mnuSensorFreq
        '
        Me.mnuSensorFreq.Name = "mnuSensorFreq"
        Me.mnuSensorFreq.Size = New System.Drawing.Size(208, 22)
        Me.mnuSensorFreq.Text = "Sensor &Frequency Display"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuHelp, Me.mnuHelpSep1, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'ToolStripMenuHelp
        '
        Me.ToolStripMenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoftwareManualToolStripMenuItem, Me.UserManualToolStripMenuItem})
        Me.ToolStripMenuHelp.Name = "ToolStripMenuHelp"
        Me.ToolStripMenuHelp.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuHelp.Text = "&Help"
        '
        'SoftwareManualToolStripMenuItem
        '
        Me.SoftwareManualToolStripMenuItem.Name = "SoftwareManualToolStripMenuItem"
        Me.SoftwareManualToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.SoftwareManualToolStripMenuItem.Text = "Software Manual"
        '
        'UserManualToolStripMenuItem
        '
        Me.UserManualToolStripMenuItem.Name = "UserManualToolStripMenuItem"
        Me.UserManualToolStripMenuItem.Size = New System.Drawing.Size(175, 22)
        Me.UserManualToolStripMenuItem.Text = "Operations Manual"
        '
        'mnuHelpSep1
        '
        Me.mnuHelpSep1.Name = "mnuHelpSep1"
        Me.mnuHelpSep1.Size = New System.Drawing.Size(104, 6)
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(107, 22)
        Me.mnuHelpAbout.Text = "&About"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSetup, Me._mnuView_0, Me.mnuHelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(685, 24)
        Me.MainMenu1.TabIndex = 34
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(685, 561)
        Me.Controls.Add(Me.dataGroup)
        Me.Controls.Add(Me.statusStrip)
        Me.Controls.Add(Me.graphTabs)
        Me.Controls.Add(Me.cboFilms)
        Me.Controls.Add(Me.cmdShutter)
        Me.Controls.Add(Me.cmdZero)
        Me.Controls.Add(Me.cmdStartStop)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.lblNotFound)
        Me.Controls.Add(Me.lblFilm)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(190, 177)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SQM-160 Comm"
        Me.graphTabs.ResumeLayout(False)
        Me.AvgRate.ResumeLayout(False)
        Me.SensorRate.ResumeLayout(False)
        Me.AvgThick.ResumeLayout(False)
        Me.SensorThick.ResumeLayout(False)
        Me.Frequency.ResumeLayout(False)
        Me.ActivityTab.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        Me.dataGroup.ResumeLayout(False)
        Me.dataGroup.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
