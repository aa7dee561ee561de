' Keeps the main form's persisted state in My.Settings and loads it back. INIRead copies stored
' values into the form's shared globals, the CommSys1 and CommSys2 objects and the five graph
' controls. INIWrite copies the same values back under the same keys and then saves. INIRead needs
' frmComm.cboRS232 to be filled with the available ports first, because it falls back on that list
' when the stored port is missing. INIWrite reads each graph's lines.Item(0), so every graph must
' have at least one line before it is called.
Option Strict Off
Option Explicit On

Imports System.Threading.Thread
Imports System.IO
Imports System.Xml
Imports ITF

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills state from My.Settings in a fixed order: general globals, then the serial port choice,
    ''' log settings, the CommSys objects, and finally each graph's layout.
    ''' </summary>
    Private Sub INIRead()

        DBFileName = My.Settings.DBFileName
        Display = My.Settings.DisplayView
        Graph = My.Settings.GraphView
        gnCommType = My.Settings.CommType
        ' BaudRate is stored as a string and converted here, so "9600" becomes 9600. A stored text
        ' that is not a number makes CType throw InvalidCastException.
        gnBaudRate = CType(My.Settings.BaudRate, Integer)
        gnPortName = My.Settings.PortName
        ' If the port list is not empty and the stored port is blank or not in the list, the last
        ' listed port is used and also selected in the combo. For example, with items COM1 and
        ' COM3 and a stored "COM7", FindStringExact returns -1, so gnPortName becomes "COM3" and
        ' SelectedIndex becomes 1. VB And/Or evaluate both sides, so FindStringExact still runs
        ' when the name is blank.
        If ((frmComm.cboRS232.Items.Count > 0) And ((gnPortName = "") Or (frmComm.cboRS232.FindStringExact(gnPortName) < 0))) Then
            gnPortName = frmComm.cboRS232.Items.Item(frmComm.cboRS232.Items.Count - 1)
            frmComm.cboRS232.SelectedIndex = frmComm.cboRS232.Items.Count - 1
        ElseIf (gnPortName = "") Then
            gnPortName = "COM1"
        End If

        gsUSBSerNum = My.Settings.USBSerNum
        gsEPort = My.Settings.EPort
        gsEAddress = My.Settings.EAddress
        gsLogFile = My.Settings.DLogFile
        gsBaseLogFilename = My.Settings.BaseLogFile

        ' When the saved log path no longer exists, only the text after the last backslash is
        ' kept. For example, "C:\logs\run.csv" becomes "run.csv". A value with no backslash is
        ' left unchanged, because Split returns it as the only element.
        If Not File.Exists(gsLogFile) Then
            Dim str() As String
            str = gsLogFile.Split("\"c)
            gsLogFile = str(str.Length - 1)
        End If

        gnLogType = My.Settings.DLogType
        glLogStart = My.Settings.DLogStart
        glLogEnd = My.Settings.DLogEnd
        gsloginterval = My.Settings.DLogInterval
        gbDataLogBound = My.Settings.dataLogBound
        ' The film list holds the monitor's eight-character names, but the settings reader drops
        ' their trailing spaces, so the name is padded back to eight.
        filmSelected = LSet(My.Settings.FilmSelected, 8)

        ' XTool indexes 0 through 5, and each index has its own setting key. INIWrite must use the
        ' same six keys to round-trip them.
        CommSys1.SimMode = My.Settings.SimMode
        CommSys1.RateRes = My.Settings.RateRes
        CommSys1.FreqDisp2 = My.Settings.FreqDisp
        CommSys1.RateFilt = My.Settings.RateFilt
        CommSys1.TimeBase = My.Settings.TimeBase
        CommSys1.XTool(0) = My.Settings.XTool_0
        CommSys1.XTool(1) = My.Settings.XTool_1
        CommSys1.XTool(2) = My.Settings.XTool_2
        CommSys1.XTool(3) = My.Settings.XTool_3
        CommSys1.XTool(4) = My.Settings.XTool_4
        CommSys1.XTool(5) = My.Settings.XTool_5

        ' The F, T and R min/max pairs are loaded as separate values. No check here enforces that
        ' a minimum stays below its maximum.
        CommSys2.EtchMode = My.Settings.EtchMode
        CommSys2.FMin = My.Settings.FMin
        CommSys2.FMax = My.Settings.FMax
        CommSys2.TMin = My.Settings.TMin
        CommSys2.TMax = My.Settings.TMax
        CommSys2.RMin = My.Settings.RMin
        CommSys2.RMax = My.Settings.RMax

        ' Each graph block follows the same order. The X limits are reset to (0, 0), then the
        ' shared GraphXRange is applied, then the grid and axis options are set, and the Y limits
        ' come last. All five graphs share one GraphXRange and one xAxisScroll value.
        With avgRateGraph
            .mainTitle = My.Settings.AvgRateGraphTitle
            .setXLimits(0, 0)
            .setXRange(My.Settings.GraphXRange)
            .yGridSolidZero = My.Settings.AvgRateSolidYZero
            .xGridResolution = My.Settings.AvgRateGraphXGridResolution
            .xGridEnable = My.Settings.AvgRateGraphXGridEnable
            .xAxisEnabled = My.Settings.AvgRateXAxisEnable
            .xAxisTickResolution = My.Settings.AvgRateXTickResolution
            .yAxisEnabled = My.Settings.AvgRateYAxisEnable
            .yAxisTickResolution = My.Settings.AvgRateYTickResolution
            .yGridEnable = My.Settings.AvgRateGraphYGridEnable
            .yGridResolution = My.Settings.AvgRateGraphYGridResolution
            .yGridEnable = My.Settings.AvgRateGraphYGridEnable
            .setYLimits(My.Settings.AvgRateGraphYMin, My.Settings.AvgRateGraphYMax)
            .setScrollFactor(My.Settings.xAxisScroll)
        End With

        ' Uses the same sequence as avgRateGraph, with the AvgThick keys.
        With avgThickGraph
            .mainTitle = My.Settings.AvgThickGraphTitle
            .setXLimits(0, 0)
            .setXRange(My.Settings.GraphXRange)
            .yGridSolidZero = My.Settings.AvgThickSolidYZero
            .xGridResolution = My.Settings.AvgThickGraphXGridResolution
            .xGridEnable = My.Settings.AvgThickGraphXGridEnable
            .xAxisEnabled = My.Settings.AvgThickXAxisEnable
            .xAxisTickResolution = My.Settings.AvgThickXTickResolution
            .yAxisEnabled = My.Settings.AvgThickYAxisEnable
            .yAxisTickResolution = My.Settings.AvgThickYTickResolution
            .yGridEnable = My.Settings.AvgThickGraphYGridEnable
            .yGridResolution = My.Settings.AvgThickGraphYGridResolution
            .yGridEnable = My.Settings.AvgThickGraphYGridEnable
            .setYLimits(My.Settings.AvgThickGraphYMin, My.Settings.AvgThickGraphYMax)
            .setScrollFactor(My.Settings.xAxisScroll)
        End With

        ' Uses the same sequence, with the SensorRate keys.
        With sensorRateGraph
            .mainTitle = My.Settings.SensorRateGraphTitle
            .setXLimits(0, 0)
            .setXRange(My.Settings.GraphXRange)
            .yGridSolidZero = My.Settings.SensorRateSolidYZero
            .xGridResolution = My.Settings.SensorRateGraphXGridResolution
            .xGridEnable = My.Settings.SensorRateGraphXGridEnable
            .xAxisEnabled = My.Settings.SensorRateXAxisEnable
            .xAxisTickResolution = My.Settings.SensorRateXTickResolution
            .yAxisEnabled = My.Settings.SensorRateYAxisEnable
            .yAxisTickResolution = My.Settings.SensorRateYTickResolution
            .yGridEnable = My.Settings.SensorRateGraphYGridEnable
            .yGridResolution = My.Settings.SensorRateGraphYGridResolution
            .yGridEnable = My.Settings.SensorRateGraphYGridEnable
            .setYLimits(My.Settings.SensorRateGraphYMin, My.Settings.SensorRateGraphYMax)
            .setScrollFactor(My.Settings.xAxisScroll)
        End With

        ' Uses the same sequence, with the SensorThick keys.
        With sensorThickGraph
            .mainTitle = My.Settings.SensorThickGraphTitle
            .setXLimits(0, 0)
            .setXRange(My.Settings.GraphXRange)
            .yGridSolidZero = My.Settings.SensorThickSolidYZero
            .xGridResolution = My.Settings.SensorThickGraphXGridResolution
            .xGridEnable = My.Settings.SensorThickGraphXGridEnable
            .xAxisEnabled = My.Settings.SensorThickXAxisEnable
            .xAxisTickResolution = My.Settings.SensorThickXTickResolution
            .yAxisEnabled = My.Settings.SensorThickYAxisEnable
            .yAxisTickResolution = My.Settings.SensorThickYTickResolution
            .yGridEnable = My.Settings.SensorThickGraphYGridEnable
            .yGridResolution = My.Settings.SensorThickGraphYGridResolution
            .yGridEnable = My.Settings.SensorThickGraphYGridEnable
            .setYLimits(My.Settings.SensorThickGraphYMin, My.Settings.SensorThickGraphYMax)
            .setScrollFactor(My.Settings.xAxisScroll)
        End With

        ' Uses the same sequence, with the Frequency keys.
        With frequencyGraph
            .mainTitle = My.Settings.FrequencyGraphTitle
            .setXLimits(0, 0)
            .setXRange(My.Settings.GraphXRange)
            .yGridSolidZero = My.Settings.FrequencySolidYZero
            .xGridResolution = My.Settings.FrequencyGraphXGridResolution
            .xGridEnable = My.Settings.FrequencyGraphXGridEnable
            .xAxisEnabled = My.Settings.FrequencyXAxisEnable
            .xAxisTickResolution = My.Settings.FrequencyXTickResolution
            .yAxisEnabled = My.Settings.FrequencyYAxisEnable
            .yAxisTickResolution = My.Settings.FrequencyYTickResolution
            .yGridEnable = My.Settings.FrequencyGraphYGridEnable
            .yGridResolution = My.Settings.FrequencyGraphYGridResolution
            .yGridEnable = My.Settings.FrequencyGraphYGridEnable
            .setYLimits(My.Settings.FrequencyGraphYMin, My.Settings.FrequencyGraphYMax)
            .setScrollFactor(My.Settings.xAxisScroll)
        End With

    End Sub

    ''' <summary>
    ''' Writes the current state back under the keys INIRead uses, then saves. Integer globals are
    ''' narrowed with CType to the setting types UShort or UInteger. A negative or oversized value,
    ''' such as -1 for gnLogType, makes CType throw OverflowException, and nothing is saved.
    ''' </summary>
    Private Sub INIWrite()
        My.Settings.DisplayView = CType(Display, UShort)
        My.Settings.GraphView = CType(Graph, UShort)
        My.Settings.CommType = CType(gnCommType, UShort)
        ' The baud rate goes back as text, so 9600 is stored as "9600" to match the conversion in
        ' INIRead.
        My.Settings.BaudRate = CType(gnBaudRate, String)
        My.Settings.PortName = gnPortName
        My.Settings.USBSerNum = gsUSBSerNum
        My.Settings.EPort = gsEPort
        My.Settings.EAddress = gsEAddress
        ' gsLogFile may hold only a bare file name if INIRead trimmed it, and that trimmed form is
        ' what gets stored.
        My.Settings.DLogFile = gsLogFile
        My.Settings.BaseLogFile = gsBaseLogFilename
        My.Settings.DLogType = CType(gnLogType, UShort)
        My.Settings.DLogStart = CType(glLogStart, UInteger)
        My.Settings.DLogEnd = CType(glLogEnd, UInteger)
        My.Settings.DLogInterval = gsloginterval
        My.Settings.dataLogBound = gbDataLogBound
        ' The film comes from the combo's current selection, which keeps its eight-character
        ' padding. With no selection, SelectedItem is Nothing, so Nothing is stored.
        My.Settings.FilmSelected = CType(cboFilms.SelectedItem, String)

        My.Settings.SimMode = CommSys1.SimMode
        My.Settings.RateRes = CommSys1.RateRes
        My.Settings.FreqDisp = CommSys1.FreqDisp2
        My.Settings.RateFilt = CommSys1.RateFilt
        My.Settings.TimeBase = CommSys1.TimeBase
        My.Settings.XTool_0 = CommSys1.XTool(0)
        My.Settings.XTool_1 = CommSys1.XTool(1)
        My.Settings.XTool_2 = CommSys1.XTool(2)
        My.Settings.XTool_3 = CommSys1.XTool(3)
        My.Settings.XTool_4 = CommSys1.XTool(4)
        My.Settings.XTool_5 = CommSys1.XTool(5)

        My.Settings.EtchMode = CommSys2.EtchMode
        My.Settings.FMin = CommSys2.FMin
        My.Settings.FMax = CommSys2.FMax
        My.Settings.TMin = CommSys2.TMin
        My.Settings.TMax = CommSys2.TMax
        My.Settings.RMin = CommSys2.RMin
        My.Settings.RMax = CommSys2.RMax

        ' One scroll factor is saved for all graphs, taken from the first line of avgRateGraph
        ' only. INIRead then applies it to all five graphs.
        My.Settings.xAxisScroll = avgRateGraph.lines.Item(0).xScrollFactor

        With avgRateGraph
            My.Settings.AvgRateGraphTitle = .mainTitle
            My.Settings.AvgRateSolidYZero = .yGridSolidZero
            ' The Y range is read from the graph's first line rather than from the graph itself,
            ' so it reflects whatever range that line currently holds.
            My.Settings.AvgRateGraphYMin = .lines.Item(0).yMinRange
            My.Settings.AvgRateGraphYMax = .lines.Item(0).yMaxRange
            My.Settings.AvgRateGraphXGridResolution = .xGridResolution
            My.Settings.AvgRateGraphXGridEnable = .yGridEnable
            My.Settings.AvgRateGraphXGridEnable = .xGridEnable
            My.Settings.AvgRateXAxisEnable = .xAxisEnabled
            My.Settings.AvgRateXTickResolution = .xAxisTickResolution
            My.Settings.AvgRateYAxisEnable = .yAxisEnabled
            My.Settings.AvgRateYTickResolution = .yAxisTickResolution
            My.Settings.AvgRateGraphYGridEnable = .xGridEnable
            My.Settings.AvgRateGraphYGridResolution = .yGridResolution
            My.Settings.AvgRateGraphYGridEnable = .yGridEnable
        End With

        ' Uses the same mapping as avgRateGraph, with the SensorRate keys. The order of the graph
        ' blocks does not matter, because each block writes only its own keys.
        With sensorRateGraph
            My.Settings.SensorRateGraphTitle = .mainTitle
            My.Settings.SensorRateSolidYZero = .yGridSolidZero
            My.Settings.SensorRateGraphYMin = .lines.Item(0).yMinRange
            My.Settings.SensorRateGraphYMax = .lines.Item(0).yMaxRange
            My.Settings.SensorRateGraphXGridResolution = .xGridResolution
            My.Settings.SensorRateGraphXGridEnable = .yGridEnable
            My.Settings.SensorRateGraphXGridEnable = .xGridEnable
            My.Settings.SensorRateXAxisEnable = .xAxisEnabled
            My.Settings.SensorRateXTickResolution = .xAxisTickResolution
            My.Settings.SensorRateYAxisEnable = .yAxisEnabled
            My.Settings.SensorRateYTickResolution = .yAxisTickResolution
            My.Settings.SensorRateGraphYGridEnable = .xGridEnable
            My.Settings.SensorRateGraphYGridResolution = .yGridResolution
            My.Settings.SensorRateGraphYGridEnable = .yGridEnable
        End With

        ' Uses the same mapping, with the AvgThick keys.
        With avgThickGraph
            My.Settings.AvgThickGraphTitle = .mainTitle
            My.Settings.AvgThickSolidYZero = .yGridSolidZero
            My.Settings.AvgThickGraphYMin = .lines.Item(0).yMinRange
            My.Settings.AvgThickGraphYMax = .lines.Item(0).yMaxRange
            My.Settings.AvgThickGraphXGridResolution = .xGridResolution
            My.Settings.AvgThickGraphXGridEnable = .yGridEnable
            My.Settings.AvgThickGraphXGridEnable = .xGridEnable
            My.Settings.AvgThickXAxisEnable = .xAxisEnabled
            My.Settings.AvgThickXTickResolution = .xAxisTickResolution
            My.Settings.AvgThickYAxisEnable = .yAxisEnabled
            My.Settings.AvgThickYTickResolution = .yAxisTickResolution
            My.Settings.AvgThickGraphYGridEnable = .xGridEnable
            My.Settings.AvgThickGraphYGridResolution = .yGridResolution
            My.Settings.AvgThickGraphYGridEnable = .yGridEnable
        End With

        ' Uses the same mapping, with the SensorThick keys.
        With sensorThickGraph
            My.Settings.SensorThickGraphTitle = .mainTitle
            My.Settings.SensorThickSolidYZero = .yGridSolidZero
            My.Settings.SensorThickGraphYMin = .lines.Item(0).yMinRange
            My.Settings.SensorThickGraphYMax = .lines.Item(0).yMaxRange
            My.Settings.SensorThickGraphXGridResolution = .xGridResolution
            My.Settings.SensorThickGraphXGridEnable = .yGridEnable
            My.Settings.SensorThickGraphXGridEnable = .xGridEnable
            My.Settings.SensorThickXAxisEnable = .xAxisEnabled
            My.Settings.SensorThickXTickResolution = .xAxisTickResolution
            My.Settings.SensorThickYAxisEnable = .yAxisEnabled
            My.Settings.SensorThickYTickResolution = .yAxisTickResolution
            My.Settings.SensorThickGraphYGridEnable = .xGridEnable
            My.Settings.SensorThickGraphYGridResolution = .yGridResolution
            My.Settings.SensorThickGraphYGridEnable = .yGridEnable
        End With

        ' Uses the same mapping, with the Frequency keys.
        With frequencyGraph
            My.Settings.FrequencyGraphTitle = .mainTitle
            My.Settings.FrequencySolidYZero = .yGridSolidZero
            My.Settings.FrequencyGraphYMin = .lines.Item(0).yMinRange
            My.Settings.FrequencyGraphYMax = .lines.Item(0).yMaxRange
            My.Settings.FrequencyGraphXGridResolution = .xGridResolution
            My.Settings.FrequencyGraphXGridEnable = .yGridEnable
            My.Settings.FrequencyGraphXGridEnable = .xGridEnable
            My.Settings.FrequencyXAxisEnable = .xAxisEnabled
            My.Settings.FrequencyXTickResolution = .xAxisTickResolution
            My.Settings.FrequencyYAxisEnable = .yAxisEnabled
            My.Settings.FrequencyYTickResolution = .yAxisTickResolution
            My.Settings.FrequencyGraphYGridEnable = .xGridEnable
            My.Settings.FrequencyGraphYGridResolution = .yGridResolution
            My.Settings.FrequencyGraphYGridEnable = .yGridEnable
        End With
        ' "UploadData.xml" is never written to DBFileName. When the current name is that file, the
        ' previously stored name is kept. For example, a stored "Films.xml" survives a session
        ' that used "UploadData.xml".
        If (DBFileName <> "UploadData.xml") Then
            My.Settings.DBFileName = DBFileName
        End If
        ' Mono saves a setting that was never assigned as an empty value, which reads back as an
        ' empty colour or text, so every setting is assigned what it holds.
        For Each p As System.Configuration.SettingsProperty In My.Settings.Properties
            ' Reading a property and assigning it back leaves its value unchanged, but it counts
            ' as an assignment for every property in the collection.
            My.Settings(p.Name) = My.Settings(p.Name)
        Next
        ' Save runs after the loop so the reassigned values are persisted together with the values
        ' written above.
        My.Settings.Save()
    End Sub

End Class
