' Dialog form for graph settings: sensor-thickness and frequency axis limits, axis resolutions,
' grid spacing, tick and grid toggles, a solid-zero option and an x-axis text interval. The
' constructor builds the controls. OK calls applyChanges and then closes the form. Cancel closes
' it without calling applyChanges.
Option Strict Off
Option Explicit On

Partial Friend Class GraphSet
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Declaring the controls WithEvents lets methods handle their events through Handles clauses.
    ''' Being Public, they can also be read from outside the form.
    ''' </summary>
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents SensorThickXTicksEnable As System.Windows.Forms.CheckBox
    Public WithEvents SensorThickXAxisRes As System.Windows.Forms.NumericUpDown
    Public WithEvents Label23 As System.Windows.Forms.Label
    Public WithEvents Label24 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents SensorThickYMax As System.Windows.Forms.NumericUpDown
    Public WithEvents SensorThickYMin As System.Windows.Forms.NumericUpDown
    Public WithEvents xAxisTextInterval As System.Windows.Forms.NumericUpDown
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents FrequencySolidZeroEnable As System.Windows.Forms.CheckBox
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents FrequencyXGrid As System.Windows.Forms.NumericUpDown
    Public WithEvents FrequencyYGridEnable As System.Windows.Forms.CheckBox
    Public WithEvents FrequencyXGridEnable As System.Windows.Forms.CheckBox
    Public WithEvents FrequencyYGrid As System.Windows.Forms.NumericUpDown
    Public WithEvents FrequencyYTicksEnable As System.Windows.Forms.CheckBox
    Public WithEvents FrequencyYAxisRes As System.Windows.Forms.NumericUpDown
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents FrequencyXTicksEnable As System.Windows.Forms.CheckBox
    Public WithEvents FrequencyXAxisRes As System.Windows.Forms.NumericUpDown
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label27 As System.Windows.Forms.Label
    Public WithEvents Label28 As System.Windows.Forms.Label
    Public WithEvents FrequencyYMax As System.Windows.Forms.NumericUpDown
    Public WithEvents FrequencyYMin As System.Windows.Forms.NumericUpDown
#End Region 

	''' <summary>
	''' InitializeComponent must run before any control field is used, because until then every one
	''' of them is Nothing.
	''' </summary>
	Public Sub New()
		InitializeComponent()
	End Sub
	
	''' <summary>
	''' Cancel only closes the form, so whatever was changed in the controls is never passed to
	''' applyChanges.
	''' </summary>
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' applyChanges runs first, while the form is still open, and Close follows only after it
	''' returns.
	''' </summary>
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		applyChanges()
		Me.Close()
	End Sub
End Class
