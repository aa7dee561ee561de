Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "11.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property DBFileName() As String
            Get
                Return CType(Me("DBFileName"),String)
            End Get
            Set
                Me("DBFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DisplayView() As Ushort
            Get
                Return CType(Me("DisplayView"),Ushort)
            End Get
            Set
                Me("DisplayView") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property GraphView() As Ushort
            Get
                Return CType(Me("GraphView"),Ushort)
            End Get
            Set
                Me("GraphView") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property CommType() As Ushort
            Get
                Return CType(Me("CommType"),Ushort)
            End Get
            Set
                Me("CommType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("115200")>  _
        Public Property BaudRate() As String
            Get
                Return CType(Me("BaudRate"),String)
            End Get
            Set
                Me("BaudRate") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property PortName() As String
            Get
                Return CType(Me("PortName"),String)
            End Get
            Set
                Me("PortName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property USBSerNum() As String
            Get
                Return CType(Me("USBSerNum"),String)
            End Get
            Set
                Me("USBSerNum") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2101")>  _
        Public Property EPort() As String
            Get
                Return CType(Me("EPort"),String)
            End Get
            Set
                Me("EPort") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("192.168.1.200")>  _
        Public Property EAddress() As String
            Get
                Return CType(Me("EAddress"),String)
            End Get
            Set
                Me("EAddress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("sqm160.txt")>  _
        Public Property DLogFile() As String
            Get
                Return CType(Me("DLogFile"),String)
            End Get
            Set
                Me("DLogFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DLogType() As Ushort
            Get
                Return CType(Me("DLogType"),Ushort)
            End Get
            Set
                Me("DLogType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DLogStart() As UInteger
            Get
                Return CType(Me("DLogStart"),UInteger)
            End Get
            Set
                Me("DLogStart") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300")>  _
        Public Property DLogEnd() As UInteger
            Get
                Return CType(Me("DLogEnd"),UInteger)
            End Get
            Set
                Me("DLogEnd") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property FilmSelected() As String
            Get
                Return CType(Me("FilmSelected"),String)
            End Get
            Set
                Me("FilmSelected") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property SimMode() As Double
            Get
                Return CType(Me("SimMode"),Double)
            End Get
            Set
                Me("SimMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RateRes() As Double
            Get
                Return CType(Me("RateRes"),Double)
            End Get
            Set
                Me("RateRes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FreqDisp() As Double
            Get
                Return CType(Me("FreqDisp"),Double)
            End Get
            Set
                Me("FreqDisp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property RateFilt() As Double
            Get
                Return CType(Me("RateFilt"),Double)
            End Get
            Set
                Me("RateFilt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property TimeBase() As Double
            Get
                Return CType(Me("TimeBase"),Double)
            End Get
            Set
                Me("TimeBase") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property XTool_0() As Double
            Get
                Return CType(Me("XTool_0"),Double)
            End Get
            Set
                Me("XTool_0") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property XTool_1() As Double
            Get
                Return CType(Me("XTool_1"),Double)
            End Get
            Set
                Me("XTool_1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property XTool_2() As Double
            Get
                Return CType(Me("XTool_2"),Double)
            End Get
            Set
                Me("XTool_2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property XTool_3() As Double
            Get
                Return CType(Me("XTool_3"),Double)
            End Get
            Set
                Me("XTool_3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property XTool_4() As Double
            Get
                Return CType(Me("XTool_4"),Double)
            End Get
            Set
                Me("XTool_4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property XTool_5() As Double
            Get
                Return CType(Me("XTool_5"),Double)
            End Get
            Set
                Me("XTool_5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property EtchMode() As Double
            Get
                Return CType(Me("EtchMode"),Double)
            End Get
            Set
                Me("EtchMode") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property FMin() As Double
            Get
                Return CType(Me("FMin"),Double)
            End Get
            Set
                Me("FMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property FMax() As Double
            Get
                Return CType(Me("FMax"),Double)
            End Get
            Set
                Me("FMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property TMin() As Double
            Get
                Return CType(Me("TMin"),Double)
            End Get
            Set
                Me("TMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property TMax() As Double
            Get
                Return CType(Me("TMax"),Double)
            End Get
            Set
                Me("TMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property RMin() As Double
            Get
                Return CType(Me("RMin"),Double)
            End Get
            Set
                Me("RMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property RMax() As Double
            Get
                Return CType(Me("RMax"),Double)
            End Get
            Set
                Me("RMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property DLogInterval() As Single
            Get
                Return CType(Me("DLogInterval"),Single)
            End Get
            Set
                Me("DLogInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property BaseLogFile() As String
            Get
                Return CType(Me("BaseLogFile"),String)
            End Get
            Set
                Me("BaseLogFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("capture")>  _
        Public Property CaptureFolder() As String
            Get
                Return CType(Me("CaptureFolder"),String)
            End Get
            Set
                Me("CaptureFolder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Average Rate (A/s) ")>  _
        Public Property AvgRateGraphTitle() As String
            Get
                Return CType(Me("AvgRateGraphTitle"),String)
            End Get
            Set
                Me("AvgRateGraphTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AvgRateGraphYMax() As Single
            Get
                Return CType(Me("AvgRateGraphYMax"),Single)
            End Get
            Set
                Me("AvgRateGraphYMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property AvgRateGraphYMin() As Single
            Get
                Return CType(Me("AvgRateGraphYMin"),Single)
            End Get
            Set
                Me("AvgRateGraphYMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sensor Rate (A/s)")>  _
        Public Property SensorRateGraphTitle() As String
            Get
                Return CType(Me("SensorRateGraphTitle"),String)
            End Get
            Set
                Me("SensorRateGraphTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SensorRateGraphYMax() As Single
            Get
                Return CType(Me("SensorRateGraphYMax"),Single)
            End Get
            Set
                Me("SensorRateGraphYMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-2")>  _
        Public Property SensorRateGraphYMin() As Single
            Get
                Return CType(Me("SensorRateGraphYMin"),Single)
            End Get
            Set
                Me("SensorRateGraphYMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Average Thickness (kA)")>  _
        Public Property AvgThickGraphTitle() As String
            Get
                Return CType(Me("AvgThickGraphTitle"),String)
            End Get
            Set
                Me("AvgThickGraphTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AvgThickGraphYMax() As Single
            Get
                Return CType(Me("AvgThickGraphYMax"),Single)
            End Get
            Set
                Me("AvgThickGraphYMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property AvgThickGraphYMin() As Single
            Get
                Return CType(Me("AvgThickGraphYMin"),Single)
            End Get
            Set
                Me("AvgThickGraphYMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Sensor Thickness (kA)")>  _
        Public Property SensorThickGraphTitle() As String
            Get
                Return CType(Me("SensorThickGraphTitle"),String)
            End Get
            Set
                Me("SensorThickGraphTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property SensorThickGraphYMax() As Single
            Get
                Return CType(Me("SensorThickGraphYMax"),Single)
            End Get
            Set
                Me("SensorThickGraphYMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property SensorThickGraphYMin() As Single
            Get
                Return CType(Me("SensorThickGraphYMin"),Single)
            End Get
            Set
                Me("SensorThickGraphYMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgRateGraphXGridEnable() As Boolean
            Get
                Return CType(Me("AvgRateGraphXGridEnable"),Boolean)
            End Get
            Set
                Me("AvgRateGraphXGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorRateGraphXGridEnable() As Boolean
            Get
                Return CType(Me("SensorRateGraphXGridEnable"),Boolean)
            End Get
            Set
                Me("SensorRateGraphXGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgThickGraphXGridEnable() As Boolean
            Get
                Return CType(Me("AvgThickGraphXGridEnable"),Boolean)
            End Get
            Set
                Me("AvgThickGraphXGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorThickGraphXGridEnable() As Boolean
            Get
                Return CType(Me("SensorThickGraphXGridEnable"),Boolean)
            End Get
            Set
                Me("SensorThickGraphXGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Lime")>  _
        Public Property Line1Color() As Global.System.Drawing.Color
            Get
                Return CType(Me("Line1Color"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Line1Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Khaki")>  _
        Public Property Line2Color() As Global.System.Drawing.Color
            Get
                Return CType(Me("Line2Color"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Line2Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Blue")>  _
        Public Property Line3Color() As Global.System.Drawing.Color
            Get
                Return CType(Me("Line3Color"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Line3Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Red")>  _
        Public Property Line4Color() As Global.System.Drawing.Color
            Get
                Return CType(Me("Line4Color"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Line4Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Cyan")>  _
        Public Property Line5Color() As Global.System.Drawing.Color
            Get
                Return CType(Me("Line5Color"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Line5Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Fuchsia")>  _
        Public Property Line6Color() As Global.System.Drawing.Color
            Get
                Return CType(Me("Line6Color"),Global.System.Drawing.Color)
            End Get
            Set
                Me("Line6Color") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("60")>  _
        Public Property GraphXRange() As Single
            Get
                Return CType(Me("GraphXRange"),Single)
            End Get
            Set
                Me("GraphXRange") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property AvgRateGraphYStep() As Single
            Get
                Return CType(Me("AvgRateGraphYStep"),Single)
            End Get
            Set
                Me("AvgRateGraphYStep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property SensorRateGraphYStep() As Single
            Get
                Return CType(Me("SensorRateGraphYStep"),Single)
            End Get
            Set
                Me("SensorRateGraphYStep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property AvgThickGraphYStep() As Single
            Get
                Return CType(Me("AvgThickGraphYStep"),Single)
            End Get
            Set
                Me("AvgThickGraphYStep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property SensorThickGrpahYStep() As Single
            Get
                Return CType(Me("SensorThickGrpahYStep"),Single)
            End Get
            Set
                Me("SensorThickGrpahYStep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20")>  _
        Public Property GraphXGridResolution() As Single
            Get
                Return CType(Me("GraphXGridResolution"),Single)
            End Get
            Set
                Me("GraphXGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property AvgRateGraphYGridResolution() As Single
            Get
                Return CType(Me("AvgRateGraphYGridResolution"),Single)
            End Get
            Set
                Me("AvgRateGraphYGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property SensorRateGraphYGridResolution() As Single
            Get
                Return CType(Me("SensorRateGraphYGridResolution"),Single)
            End Get
            Set
                Me("SensorRateGraphYGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property AvgThickGraphYGridResolution() As Single
            Get
                Return CType(Me("AvgThickGraphYGridResolution"),Single)
            End Get
            Set
                Me("AvgThickGraphYGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property SensorThickGraphYGridResolution() As Single
            Get
                Return CType(Me("SensorThickGraphYGridResolution"),Single)
            End Get
            Set
                Me("SensorThickGraphYGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property AvgRateGraphXGridResolution() As Single
            Get
                Return CType(Me("AvgRateGraphXGridResolution"),Single)
            End Get
            Set
                Me("AvgRateGraphXGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property SensorRateGraphXGridResolution() As Single
            Get
                Return CType(Me("SensorRateGraphXGridResolution"),Single)
            End Get
            Set
                Me("SensorRateGraphXGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property AvgThickGraphXGridResolution() As Single
            Get
                Return CType(Me("AvgThickGraphXGridResolution"),Single)
            End Get
            Set
                Me("AvgThickGraphXGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property SensorThickGraphXGridResolution() As Single
            Get
                Return CType(Me("SensorThickGraphXGridResolution"),Single)
            End Get
            Set
                Me("SensorThickGraphXGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgRateGraphYGridEnable() As Boolean
            Get
                Return CType(Me("AvgRateGraphYGridEnable"),Boolean)
            End Get
            Set
                Me("AvgRateGraphYGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorRateGraphYGridEnable() As Boolean
            Get
                Return CType(Me("SensorRateGraphYGridEnable"),Boolean)
            End Get
            Set
                Me("SensorRateGraphYGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgThickGraphYGridEnable() As Boolean
            Get
                Return CType(Me("AvgThickGraphYGridEnable"),Boolean)
            End Get
            Set
                Me("AvgThickGraphYGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorThickGraphYGridEnable() As Boolean
            Get
                Return CType(Me("SensorThickGraphYGridEnable"),Boolean)
            End Get
            Set
                Me("SensorThickGraphYGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgRateSolidYZero() As Boolean
            Get
                Return CType(Me("AvgRateSolidYZero"),Boolean)
            End Get
            Set
                Me("AvgRateSolidYZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorRateSolidYZero() As Boolean
            Get
                Return CType(Me("SensorRateSolidYZero"),Boolean)
            End Get
            Set
                Me("SensorRateSolidYZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgThickSolidYZero() As Boolean
            Get
                Return CType(Me("AvgThickSolidYZero"),Boolean)
            End Get
            Set
                Me("AvgThickSolidYZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorThickSolidYZero() As Boolean
            Get
                Return CType(Me("SensorThickSolidYZero"),Boolean)
            End Get
            Set
                Me("SensorThickSolidYZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property AvgRateXTickResolution() As Single
            Get
                Return CType(Me("AvgRateXTickResolution"),Single)
            End Get
            Set
                Me("AvgRateXTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property SensorRateXTickResolution() As Single
            Get
                Return CType(Me("SensorRateXTickResolution"),Single)
            End Get
            Set
                Me("SensorRateXTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property AvgThickXTickResolution() As Single
            Get
                Return CType(Me("AvgThickXTickResolution"),Single)
            End Get
            Set
                Me("AvgThickXTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property SensorThickXTickResolution() As Single
            Get
                Return CType(Me("SensorThickXTickResolution"),Single)
            End Get
            Set
                Me("SensorThickXTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property AvgRateYTickResolution() As Single
            Get
                Return CType(Me("AvgRateYTickResolution"),Single)
            End Get
            Set
                Me("AvgRateYTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property SensorRateYTickResolution() As Single
            Get
                Return CType(Me("SensorRateYTickResolution"),Single)
            End Get
            Set
                Me("SensorRateYTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property AvgThickYTickResolution() As Single
            Get
                Return CType(Me("AvgThickYTickResolution"),Single)
            End Get
            Set
                Me("AvgThickYTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property SensorThickYTickResolution() As Single
            Get
                Return CType(Me("SensorThickYTickResolution"),Single)
            End Get
            Set
                Me("SensorThickYTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgRateXAxisEnable() As Boolean
            Get
                Return CType(Me("AvgRateXAxisEnable"),Boolean)
            End Get
            Set
                Me("AvgRateXAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorRateXAxisEnable() As Boolean
            Get
                Return CType(Me("SensorRateXAxisEnable"),Boolean)
            End Get
            Set
                Me("SensorRateXAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgThickXAxisEnable() As Boolean
            Get
                Return CType(Me("AvgThickXAxisEnable"),Boolean)
            End Get
            Set
                Me("AvgThickXAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorThickXAxisEnable() As Boolean
            Get
                Return CType(Me("SensorThickXAxisEnable"),Boolean)
            End Get
            Set
                Me("SensorThickXAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgRateYAxisEnable() As Boolean
            Get
                Return CType(Me("AvgRateYAxisEnable"),Boolean)
            End Get
            Set
                Me("AvgRateYAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorRateYAxisEnable() As Boolean
            Get
                Return CType(Me("SensorRateYAxisEnable"),Boolean)
            End Get
            Set
                Me("SensorRateYAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property AvgThickYAxisEnable() As Boolean
            Get
                Return CType(Me("AvgThickYAxisEnable"),Boolean)
            End Get
            Set
                Me("AvgThickYAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SensorThickYAxisEnable() As Boolean
            Get
                Return CType(Me("SensorThickYAxisEnable"),Boolean)
            End Get
            Set
                Me("SensorThickYAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property xAxisTextMajorInterval() As Single
            Get
                Return CType(Me("xAxisTextMajorInterval"),Single)
            End Get
            Set
                Me("xAxisTextMajorInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property xAxisTextMinorInterval() As Single
            Get
                Return CType(Me("xAxisTextMinorInterval"),Single)
            End Get
            Set
                Me("xAxisTextMinorInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property firstRun() As Boolean
            Get
                Return CType(Me("firstRun"),Boolean)
            End Get
            Set
                Me("firstRun") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property dataLogBound() As Boolean
            Get
                Return CType(Me("dataLogBound"),Boolean)
            End Get
            Set
                Me("dataLogBound") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property onlineManual() As String
            Get
                Return CType(Me("onlineManual"),String)
            End Get
            Set
                Me("onlineManual") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SQM-160 OM.pdf")>  _
        Public Property offlineManual() As String
            Get
                Return CType(Me("offlineManual"),String)
            End Get
            Set
                Me("offlineManual") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("SQM_160 SM.htm")>  _
        Public Property helpFile() As String
            Get
                Return CType(Me("helpFile"),String)
            End Get
            Set
                Me("helpFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("75")>  _
        Public Property xAxisScroll() As Single
            Get
                Return CType(Me("xAxisScroll"),Single)
            End Get
            Set
                Me("xAxisScroll") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Frequency (MHz)")>  _
        Public Property FrequencyGraphTitle() As String
            Get
                Return CType(Me("FrequencyGraphTitle"),String)
            End Get
            Set
                Me("FrequencyGraphTitle") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property FrequencyGraphYMax() As Single
            Get
                Return CType(Me("FrequencyGraphYMax"),Single)
            End Get
            Set
                Me("FrequencyGraphYMax") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property FrequencyGraphYMin() As Single
            Get
                Return CType(Me("FrequencyGraphYMin"),Single)
            End Get
            Set
                Me("FrequencyGraphYMin") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FrequencyGraphXGridEnable() As Boolean
            Get
                Return CType(Me("FrequencyGraphXGridEnable"),Boolean)
            End Get
            Set
                Me("FrequencyGraphXGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property FrequencyGraphYStep() As Single
            Get
                Return CType(Me("FrequencyGraphYStep"),Single)
            End Get
            Set
                Me("FrequencyGraphYStep") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property FrequencyGraphYGridResolution() As Single
            Get
                Return CType(Me("FrequencyGraphYGridResolution"),Single)
            End Get
            Set
                Me("FrequencyGraphYGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property FrequencyGraphXGridResolution() As Single
            Get
                Return CType(Me("FrequencyGraphXGridResolution"),Single)
            End Get
            Set
                Me("FrequencyGraphXGridResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FrequencyGraphYGridEnable() As Boolean
            Get
                Return CType(Me("FrequencyGraphYGridEnable"),Boolean)
            End Get
            Set
                Me("FrequencyGraphYGridEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FrequencySolidYZero() As Boolean
            Get
                Return CType(Me("FrequencySolidYZero"),Boolean)
            End Get
            Set
                Me("FrequencySolidYZero") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property FrequencyXTickResolution() As Single
            Get
                Return CType(Me("FrequencyXTickResolution"),Single)
            End Get
            Set
                Me("FrequencyXTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0.5")>  _
        Public Property FrequencyYTickResolution() As Single
            Get
                Return CType(Me("FrequencyYTickResolution"),Single)
            End Get
            Set
                Me("FrequencyYTickResolution") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FrequencyXAxisEnable() As Boolean
            Get
                Return CType(Me("FrequencyXAxisEnable"),Boolean)
            End Get
            Set
                Me("FrequencyXAxisEnable") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property FrequencyYAxisEnable() As Boolean
            Get
                Return CType(Me("FrequencyYAxisEnable"),Boolean)
            End Get
            Set
                Me("FrequencyYAxisEnable") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SQM160Comm.My.MySettings
            Get
                Return Global.SQM160Comm.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
