<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FilmTerms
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FilmTerms))
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUpload = New System.Windows.Forms.Button()
        Me.cmdDownloadAll = New System.Windows.Forms.Button()
        Me.cmdDownload = New System.Windows.Forms.Button()
        Me.cmdDefaults = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstDBFilms = New System.Windows.Forms.ListBox()
        Me.txtParam_1 = New System.Windows.Forms.TextBox()
        Me.txtParam_5 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dbcMaterial = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtParam_2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtParam_4 = New System.Windows.Forms.TextBox()
        Me.cmdNewMat = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtParam_6 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.valMinutes = New System.Windows.Forms.NumericUpDown()
        Me.valSeconds = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtParam_3 = New System.Windows.Forms.TextBox()
        Me.chkSensAvg = New System.Windows.Forms.CheckedListBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpenDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdAddFilm = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.statusStrip = New System.Windows.Forms.StatusStrip()
        Me.progress = New System.Windows.Forms.ToolStripProgressBar()
        Me.status = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.valMinutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.valSeconds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.statusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(327, 39)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(83, 33)
        Me.cmdClose.TabIndex = 0
        Me.cmdClose.Text = "Close"
        Me.ToolTip1.SetToolTip(Me.cmdClose, "Close form.")
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdUpload
        '
        Me.cmdUpload.Enabled = False
        Me.cmdUpload.Location = New System.Drawing.Point(327, 99)
        Me.cmdUpload.Name = "cmdUpload"
        Me.cmdUpload.Size = New System.Drawing.Size(83, 27)
        Me.cmdUpload.TabIndex = 1
        Me.cmdUpload.Text = "Upload Al <-"
        Me.ToolTip1.SetToolTip(Me.cmdUpload, "Read data from SQM-160.")
        Me.cmdUpload.UseVisualStyleBackColor = True
        '
        'cmdDownloadAll
        '
        Me.cmdDownloadAll.Enabled = False
        Me.cmdDownloadAll.Location = New System.Drawing.Point(327, 136)
        Me.cmdDownloadAll.Name = "cmdDownloadAll"
        Me.cmdDownloadAll.Size = New System.Drawing.Size(83, 27)
        Me.cmdDownloadAll.TabIndex = 2
        Me.cmdDownloadAll.Text = "DnLoad All ->"
        Me.ToolTip1.SetToolTip(Me.cmdDownloadAll, "Send all flms to SQM-160.")
        Me.cmdDownloadAll.UseVisualStyleBackColor = True
        '
        'cmdDownload
        '
        Me.cmdDownload.Enabled = False
        Me.cmdDownload.Location = New System.Drawing.Point(327, 175)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(83, 27)
        Me.cmdDownload.TabIndex = 3
        Me.cmdDownload.Text = "Download ->"
        Me.ToolTip1.SetToolTip(Me.cmdDownload, "Send selected films to SQM-160.")
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdDefaults
        '
        Me.cmdDefaults.Location = New System.Drawing.Point(327, 220)
        Me.cmdDefaults.Name = "cmdDefaults"
        Me.cmdDefaults.Size = New System.Drawing.Size(83, 26)
        Me.cmdDefaults.TabIndex = 4
        Me.cmdDefaults.Text = "Defaults"
        Me.ToolTip1.SetToolTip(Me.cmdDefaults, "Reset SQM-160 to default values.")
        Me.cmdDefaults.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(119, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Film Name"
        '
        'lstDBFilms
        '
        Me.lstDBFilms.FormattingEnabled = True
        Me.lstDBFilms.Location = New System.Drawing.Point(12, 32)
        Me.lstDBFilms.Name = "lstDBFilms"
        Me.lstDBFilms.Size = New System.Drawing.Size(100, 212)
        Me.lstDBFilms.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.lstDBFilms, "Select a film to edit.")
        '
        'txtParam_1
        '
        Me.txtParam_1.Location = New System.Drawing.Point(119, 52)
        Me.txtParam_1.Name = "txtParam_1"
        Me.txtParam_1.Size = New System.Drawing.Size(81, 20)
        Me.txtParam_1.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtParam_1, "Edit the name of database film selection.")
        '
        'txtParam_5
        '
        Me.txtParam_5.Location = New System.Drawing.Point(119, 99)
        Me.txtParam_5.Name = "txtParam_5"
        Me.txtParam_5.Size = New System.Drawing.Size(68, 20)
        Me.txtParam_5.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtParam_5, "Edit final thickness setpoint.")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(208, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Material"
        '
        'dbcMaterial
        '
        Me.dbcMaterial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.dbcMaterial.FormattingEnabled = True
        Me.dbcMaterial.Location = New System.Drawing.Point(211, 51)
        Me.dbcMaterial.Name = "dbcMaterial"
        Me.dbcMaterial.Size = New System.Drawing.Size(110, 21)
        Me.dbcMaterial.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.dbcMaterial, "Select material for this film.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(119, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Final Thickness"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(208, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Density"
        '
        'txtParam_2
        '
        Me.txtParam_2.Location = New System.Drawing.Point(211, 99)
        Me.txtParam_2.Name = "txtParam_2"
        Me.txtParam_2.Size = New System.Drawing.Size(52, 20)
        Me.txtParam_2.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtParam_2, "Set material density.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(266, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Z Factor"
        '
        'txtParam_4
        '
        Me.txtParam_4.Location = New System.Drawing.Point(269, 99)
        Me.txtParam_4.Name = "txtParam_4"
        Me.txtParam_4.Size = New System.Drawing.Size(52, 20)
        Me.txtParam_4.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.txtParam_4, "Set Material Z factor between >= 0.1 and  < 10.0")
        '
        'cmdNewMat
        '
        Me.cmdNewMat.Location = New System.Drawing.Point(211, 131)
        Me.cmdNewMat.Name = "cmdNewMat"
        Me.cmdNewMat.Size = New System.Drawing.Size(101, 37)
        Me.cmdNewMat.TabIndex = 16
        Me.cmdNewMat.Text = "Add Material"
        Me.ToolTip1.SetToolTip(Me.cmdNewMat, "Create a new material.")
        Me.cmdNewMat.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(119, 124)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Thick Setpoint"
        '
        'txtParam_6
        '
        Me.txtParam_6.Location = New System.Drawing.Point(119, 140)
        Me.txtParam_6.Name = "txtParam_6"
        Me.txtParam_6.Size = New System.Drawing.Size(68, 20)
        Me.txtParam_6.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtParam_6, "Edit thickness setpoint.")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(119, 166)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Time Setpoint"
        '
        'valMinutes
        '
        Me.valMinutes.Location = New System.Drawing.Point(119, 182)
        Me.valMinutes.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.valMinutes.Name = "valMinutes"
        Me.valMinutes.Size = New System.Drawing.Size(37, 20)
        Me.valMinutes.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.valMinutes, "Time setpoint, minutes.")
        '
        'valSeconds
        '
        Me.valSeconds.Location = New System.Drawing.Point(163, 182)
        Me.valSeconds.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.valSeconds.Name = "valSeconds"
        Me.valSeconds.Size = New System.Drawing.Size(37, 20)
        Me.valSeconds.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.valSeconds, "Time setpoint, seconds.")
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(119, 208)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Tooling"
        '
        'txtParam_3
        '
        Me.txtParam_3.Location = New System.Drawing.Point(119, 224)
        Me.txtParam_3.Name = "txtParam_3"
        Me.txtParam_3.Size = New System.Drawing.Size(68, 20)
        Me.txtParam_3.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.txtParam_3, "Set film tooling.")
        '
        'chkSensAvg
        '
        Me.chkSensAvg.BackColor = System.Drawing.SystemColors.Control
        Me.chkSensAvg.ColumnWidth = 45
        Me.chkSensAvg.FormattingEnabled = True
        Me.chkSensAvg.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6"})
        Me.chkSensAvg.Location = New System.Drawing.Point(212, 195)
        Me.chkSensAvg.MultiColumn = True
        Me.chkSensAvg.Name = "chkSensAvg"
        Me.chkSensAvg.Size = New System.Drawing.Size(101, 49)
        Me.chkSensAvg.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.chkSensAvg, "Use/Ignore sensors for this film.")
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(232, 179)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(45, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Sensors"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenDatabaseToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(419, 24)
        Me.MenuStrip1.TabIndex = 28
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpenDatabaseToolStripMenuItem
        '
        Me.OpenDatabaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.mnuFileOpen, Me.mnuSaveAs})
        Me.OpenDatabaseToolStripMenuItem.Name = "OpenDatabaseToolStripMenuItem"
        Me.OpenDatabaseToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.OpenDatabaseToolStripMenuItem.Text = "Data Base"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.Size = New System.Drawing.Size(152, 22)
        Me.mnuFileOpen.Text = "Open"
        '
        'mnuSaveAs
        '
        Me.mnuSaveAs.Name = "mnuSaveAs"
        Me.mnuSaveAs.Size = New System.Drawing.Size(152, 22)
        Me.mnuSaveAs.Text = "Save As"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(437, 12)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(83, 27)
        Me.cmdDelete.TabIndex = 29
        Me.cmdDelete.Text = "Delete Film"
        Me.cmdDelete.UseVisualStyleBackColor = True
        Me.cmdDelete.Visible = False
        '
        'cmdAddFilm
        '
        Me.cmdAddFilm.Location = New System.Drawing.Point(437, 45)
        Me.cmdAddFilm.Name = "cmdAddFilm"
        Me.cmdAddFilm.Size = New System.Drawing.Size(83, 27)
        Me.cmdAddFilm.TabIndex = 30
        Me.cmdAddFilm.Text = "Add Film"
        Me.cmdAddFilm.UseVisualStyleBackColor = True
        Me.cmdAddFilm.Visible = False
        '
        'statusStrip
        '
        Me.statusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.progress, Me.status})
        Me.statusStrip.Location = New System.Drawing.Point(0, 257)
        Me.statusStrip.Name = "statusStrip"
        Me.statusStrip.Size = New System.Drawing.Size(419, 22)
        Me.statusStrip.TabIndex = 64
        '
        'progress
        '
        Me.progress.Name = "progress"
        Me.progress.Size = New System.Drawing.Size(200, 16)
        Me.progress.Step = 1
        Me.progress.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(60, 17)
        Me.status.Text = "statusText"
        Me.status.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FilmTerms
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(419, 279)
        Me.Controls.Add(Me.statusStrip)
        Me.Controls.Add(Me.cmdAddFilm)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkSensAvg)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtParam_3)
        Me.Controls.Add(Me.valSeconds)
        Me.Controls.Add(Me.valMinutes)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtParam_6)
        Me.Controls.Add(Me.cmdNewMat)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtParam_4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtParam_2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dbcMaterial)
        Me.Controls.Add(Me.txtParam_5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtParam_1)
        Me.Controls.Add(Me.lstDBFilms)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdDefaults)
        Me.Controls.Add(Me.cmdDownload)
        Me.Controls.Add(Me.cmdDownloadAll)
        Me.Controls.Add(Me.cmdUpload)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FilmTerms"
        Me.Text = "Films"
        CType(Me.valMinutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.valSeconds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.statusStrip.ResumeLayout(False)
        Me.statusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdUpload As System.Windows.Forms.Button
    Friend WithEvents cmdDownloadAll As System.Windows.Forms.Button
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdDefaults As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstDBFilms As System.Windows.Forms.ListBox
    Friend WithEvents txtParam_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtParam_5 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dbcMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtParam_2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtParam_4 As System.Windows.Forms.TextBox
    Friend WithEvents cmdNewMat As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtParam_6 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents valMinutes As System.Windows.Forms.NumericUpDown
    Friend WithEvents valSeconds As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtParam_3 As System.Windows.Forms.TextBox
    Friend WithEvents chkSensAvg As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents OpenDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdAddFilm As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents statusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents progress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
