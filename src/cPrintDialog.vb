Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Friend Class cPrintDialog

	''' <summary>
	''' Field order and widths must match the native PRINTDLG layout exactly, because the dialog
	''' reads and writes it by offset; reordering or resizing a field breaks the call.
	''' </summary>
	Private Structure PRINTDLG

        Public lStructSize As Integer
        Public hwndOwner As Integer
		Public hDevMode As Integer '   handle to a memory block with a DEVMODE structure
		Public hDevNames As Integer '   handle to a memory block with a DEVNAMES structure
		Public hdc As Integer '   handle to a device context
        Public Flags As Integer
        Public nFromPage As Short
        Public nToPage As Short
        Public nMinPage As Short
        Public nMaxPage As Short '   minimum and maximum values the user can enter
        Public nCopies As Short
        Public hInstance As Integer
        Public lCustData As Integer
        Public lpfnPrintHook As Integer  '   pointer to a PRINTHOOKPROC hook procedure
        Public lpfnSetupHook As Integer  '   pointer to SETUPHOOKPROC hook procedure
        Public lpPrintTemplateName As String  '   pointer to a buffer containing the name of custom print template
        Public lpSetupTemplateName As String  '   pointer to a buffer containing the name of custom setup template
        Public hPrintTemplate As Integer
        Public hSetupTemplate As Integer
    End Structure

	''' <summary>
	''' Values combine with Or and are passed to the dialog as its Flags.
	''' </summary>
	Enum EnumPriFlags
		priAllPages = 0 '                 F/10 "All" button was chosen. This is the default (zero) setting.
		priSelection = &H1 '               F/10 "Selections" button was chosen.
		priPageNums = &H2 '               F/10 "Pages" button was chosen.
		priNoSelection = &H4 '               F/10 "Selections" button is unavailable.
		priNoPageNums = &H8 '               F/10 "Pages" button is unavailable.
		priCollate = &H10 '               F/10 Collate copies.
		priPrintToFile = &H20 '               F/10 Retrieve or specify the "Print to file" option.  On input, set this flag to initialize the check box for the Print to File option. Use this flag to determine the state of the Print to File check box when the Print property sheet closes.
		priPrintSetup = &H40
		priNoWarning = &H80 '               F/10 Not used.
		priReturnDC = &H100 '               F/10 Return a DC. hDC will contain the printer device context when the Print property sheet closes.
		priReturnIC = &H200
		priReturnDefault = &H400 '               F/10 Return defaults. hDevNames and hDevMode will contain handles that identify the names of the current device and device driver and specify default information without displaying a Print property sheet.
		priShowHelp = &H800 '               F/10 Show Help button.
		priEnablePrintHook = &H1000 '        F/10 Enables the hook function specified in hooks members.
		priEnableSetupHook = &H2000 '        F/10 Enables custom setup dialog.
		priEnablePrintTemplate = &H4000 '     F/10 Enables custom template specified in instance members.
		priEnableSetupTemplate = &H8000 ' F/10 Enables setup dialog box template specified in instance
		priEnablePrintTemplateHandle = &H10000 ' Indicates that hPrintTemplate identifies a data block that contains a preloaded dialog box template.
		priEnableSetupTemplateHandle = &H20000
		priUseDevModeCopies = &H40000 '      F/10 If a device driver does not support both multiple copies and collation, set this flag to disable the Copies control when collation is selected and disable the Collate control when multiple copies is selected. When these flags are not set, the Copies and Collate controls are available. If you do not set either of these flags, a device driver must handle both multiple copies and collation and set the DM_COPIES and DM_COLLATE bits in the dmFields member of the DEVMODE structure.
		''' <summary>
		''' Same bit as priUseDevModeCopies, so either name sets the same option.
		''' </summary>
		priUseDevModeCopiesAndCollate = &H40000
		priDisablePrintToFile = &H80000 '    F/10 Disables the Print To File check box.
		priHidePrintToFile = &H100000 '      F/10 Hides the Print To File check box.
		priNoNetworkButton = &H200000 ' F/10 Hides and disables the Network button.
	End Enum
	
    ''' <summary>
    ''' ByRef lets the dialog write the user's choices back into the structure. This is the ANSI
    ''' entry point, so the String members are passed as ANSI text.
    ''' </summary>
    Private Declare Function PrintDlg_API Lib "comdlg32.dll" Alias "PrintDlgA" (ByRef pPrintdlg As PRINTDLG) As Integer
    Private m_intCopies As Short
    Private m_intFromPage As Short
    Private m_lnghDC As Integer
    Private m_intMax As Short
    Private m_intMin As Short
    Private m_intToPage As Short
    Private m_eFlags As EnumPriFlags
    Private m_lnghWndParent As Integer

	''' <summary>
	''' The page range the user may enter defaults to 1 through 9999. Copies, FromPage and ToPage
	''' start at zero.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		m_intMin = 1
		m_intMax = 9999
	End Sub

	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

	Property Copies() As Short
		Get
			Copies = m_intCopies
		End Get
		Set(ByVal Value As Short)
			m_intCopies = Value
		End Set
	End Property


	Public Property Flags() As EnumPriFlags
		Get
			Flags = m_eFlags
		End Get
		Set(ByVal Value As EnumPriFlags)
			m_eFlags = Value
		End Set
	End Property


	Property FromPage() As Short
		Get
			FromPage = m_intFromPage
		End Get
		Set(ByVal Value As Short)
			m_intFromPage = Value
		End Set
	End Property


	ReadOnly Property hdc() As Integer
		Get
			hdc = m_lnghDC
		End Get
	End Property


	Property hWndParent() As Integer
		Get
			hWndParent = m_lnghWndParent
		End Get
		Set(ByVal Value As Integer)
			m_lnghWndParent = Value
		End Set
	End Property


	Property Max() As Short
		Get
			Max = m_intMax
		End Get
		Set(ByVal Value As Short)
			m_intMax = Value
		End Set
	End Property


	Property Min() As Short
		Get
			Min = m_intMin
		End Get
		Set(ByVal Value As Short)
			m_intMin = Value
		End Set
	End Property


	Property ToPage() As Short
		Get
			ToPage = m_intToPage
		End Get
		Set(ByVal Value As Short)
			m_intToPage = Value
		End Set
	End Property


    Public Function Show() As Boolean
        Dim udtPrintDlg As PRINTDLG

        On Error GoTo ErrorHandler

        With udtPrintDlg
            ' PrintDlg rejects the call unless lStructSize holds the structure's size.
            .lStructSize = Len(udtPrintDlg)
            .hwndOwner = m_lnghWndParent
            .nFromPage = m_intFromPage
            .nToPage = m_intToPage
            .nMinPage = m_intMin
            .nMaxPage = m_intMax
            .nCopies = m_intCopies
            .Flags = m_eFlags
            ' A nonzero return means the user confirmed; zero means cancel or failure. In that
            ' case no field is copied back, so the properties keep the values set before Show.
            If PrintDlg_API(udtPrintDlg) Then
                Show = True
                ' The handle is filled only when priReturnDC is included in Flags; otherwise hdc
                ' reads back as zero.
                m_lnghDC = .hdc
                m_intFromPage = .nFromPage
                m_intToPage = .nToPage
                m_intCopies = .nCopies
                ' On return Flags reports the user's choices, such as priPageNums, priCollate or
                ' priPrintToFile.
                m_eFlags = .Flags
            Else
                Show = False
            End If
        End With

        Exit Function

ErrorHandler:

        ' Show returns False after the message box, since it is never set on this path.
        MsgBox("Error: " & Err.Number & ". " & Err.Description, , "Show")
        Resume ErrorHandlerExit

ErrorHandlerExit:
    End Function
End Class
