' Option Strict Off lets the untyped activityRows array and the Object-typed mnLocalShutter be
' used through late binding, with conversions checked only at run time.
Option Strict Off
Option Explicit On
Imports ITF.ITFGraph
Imports System.ComponentModel
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents _TxtData_3 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_4 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_5 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_6 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_7 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_8 As System.Windows.Forms.TextBox
	Public WithEvents _LblData_3 As System.Windows.Forms.Label
	Public WithEvents _LblData_4 As System.Windows.Forms.Label
	Public WithEvents _LblData_5 As System.Windows.Forms.Label
	Public WithEvents _LblData_6 As System.Windows.Forms.Label
	Public WithEvents _LblData_7 As System.Windows.Forms.Label
	Public WithEvents _LblData_8 As System.Windows.Forms.Label
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents tmrUpdate As System.Windows.Forms.Timer
	Public WithEvents cboFilms As System.Windows.Forms.ComboBox
	Public WithEvents cmdShutter As System.Windows.Forms.Button
	Public WithEvents cmdZero As System.Windows.Forms.Button
	Public WithEvents cmdStartStop As System.Windows.Forms.Button
	Public WithEvents _TxtData_11 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_10 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_9 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_2 As System.Windows.Forms.TextBox
	Public WithEvents _TxtData_1 As System.Windows.Forms.TextBox
	Public WithEvents Line1 As System.Windows.Forms.Label
	Public WithEvents lblNotFound As System.Windows.Forms.Label
	Public WithEvents lblFilm As System.Windows.Forms.Label
	Public WithEvents _LblData_11 As System.Windows.Forms.Label
	Public WithEvents _LblData_10 As System.Windows.Forms.Label
	Public WithEvents _LblData_9 As System.Windows.Forms.Label
	Public WithEvents _LblData_2 As System.Windows.Forms.Label
	Public WithEvents _LblData_1 As System.Windows.Forms.Label
	Friend WithEvents graphTabs As System.Windows.Forms.TabControl
	Friend WithEvents SensorThick As System.Windows.Forms.TabPage
	Friend WithEvents SensorRate As System.Windows.Forms.TabPage
	Friend WithEvents AvgRate As System.Windows.Forms.TabPage
	Friend WithEvents AvgThick As System.Windows.Forms.TabPage
	Friend WithEvents statusStrip As System.Windows.Forms.StatusStrip
	Friend WithEvents status As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents progress As System.Windows.Forms.ToolStripProgressBar
	Friend WithEvents ActivityTab As System.Windows.Forms.TabPage
	Friend WithEvents activityGrid As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents dataGroup As System.Windows.Forms.GroupBox
	Friend WithEvents mnuPrint As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnuPrintToFile As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents CurentViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents AllViewsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents SaveInFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents SoftwareManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents UserManualToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents Frequency As System.Windows.Forms.TabPage
	Friend WithEvents frequencyGraph As ITF.ITFGraph

	''' <summary>
	''' A Microsoft.VisualBasic.Collection, so its items are indexed from 1, not 0.
	''' </summary>
	Public Graphs As Collection

    Private mnGraph As Short
	Private mnMode As Short

	Private mdStartTime As Date

	Private mnLocalShutter As Object

    Private mnDisplay As Short
    Private mbGraphUpdating As Boolean
    Private mdLastGraphReading As Double
    ' Timer value at the previous ReadSQM, which paces the update timer
    Private mdLastReadTime As Double
    ''' <summary>
    ''' These four request flags start as False, the default Visual Basic gives an uninitialized
    ''' Boolean field, until code sets them.
    ''' </summary>
    Private mbRequestMode As Boolean
    Private mbRequestZero As Boolean
    Private mbRequestShutter As Boolean
    Private mbRequestFilm As Boolean

	''' <summary>
	''' Visual Basic array bounds are inclusive, so this holds 3 rows (0 to 2) of MAXSAMPLES + 1
	''' samples each; with MAXSAMPLES = 100 that is 3 × 101 values.
	''' </summary>
	Private AvgData(2, MAXSAMPLES) As Double
	''' <summary>
	''' Holds 7 rows (0 to 6) of MAXSAMPLES + 1 values, since both upper bounds are inclusive.
	''' </summary>
	Private ChData(6, MAXSAMPLES) As Double
    ''' <summary>
    ''' The upper bound 5 gives six elements, indexed 0 to 5.
    ''' </summary>
    Private FreqData(5) As Double

	Private Sample As Short
	Private StartSample As Short
	Private LastSample As Short
	Private RollOver As Boolean

    ''' <summary>
    ''' Starts as "FILM 1", so a film name exists before the user makes any choice in cboFilms.
    ''' </summary>
    Private filmSelected As String = "FILM 1"

    Public Prt As System.Drawing.Printing.PrintDocument
	''' <summary>
	''' Starts as Nothing until a printer is assigned, so code that reads it must handle the unset
	''' case.
	''' </summary>
	Public selectedPrinter As System.Drawing.Printing.PrinterSettings = Nothing
	Public Page As System.Drawing.Printing.PageSettings
	Dim bmImage As Bitmap

	Dim screenImageIndex As Integer
    Dim screenImage As System.Drawing.Bitmap
    Dim screenImageActivity As System.Drawing.Bitmap
    Dim screenImageAvgRate As System.Drawing.Bitmap
    Dim screenImageChanRate As System.Drawing.Bitmap
    Dim screenImageAvgThick As System.Drawing.Bitmap
    Dim screenImageChanThick As System.Drawing.Bitmap
    Dim screenImageFrequency As System.Drawing.Bitmap

    Dim printView As Integer
    ''' <summary>
    ''' Starts False, so no resize is in progress when the form first loads.
    ''' </summary>
    Dim bResizing As Boolean = False

    ''' <summary>
    ''' The upper bound 3 gives four label slots, one for each ACTIVITY_TABLE constant from 0 to 3.
    ''' </summary>
    Dim activityHeader(3) As Label
    ''' <summary>
    ''' No As clause is given, so each element is an Object; the array has 7 rows (0 to 6) and 4
    ''' columns (0 to 3).
    ''' </summary>
    Dim activityRows(6, 3)
    Dim activityRowCount As Integer = 0

    ''' <summary>
    ''' These constants number the four activity table columns from 0 to 3, matching the second
    ''' bound of activityRows and the bound of activityHeader.
    ''' </summary>
    Const ACTIVITY_TABLE_NAME As Short = 0
    Const ACTIVITY_TABLE_FREQ As Short = 1
    Const ACTIVITY_TABLE_RATE As Short = 2
    Const ACTIVITY_TABLE_THICK As Short = 3

    Private ChEnBl As Short

	''' <summary>
	''' InitializeComponent creates and places the designer controls; until it runs, every
	''' WithEvents control field above is Nothing, so it must come right after the base constructor.
	''' </summary>
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		' Designer components are freed only on an explicit dispose (Disposing True); on the
		' finalizer path other managed objects may already be gone, and components can be Nothing
		' if none were added.
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		' The base form's Dispose runs in both cases, whatever the value of Disposing, so the
		' window handle and base resources are always released.
		MyBase.Dispose(Disposing)
	End Sub

End Class
