' Captures the form's graph views as images for printing or for saving as JPEG files, and keeps
' the graph panels sized to the window. Printing and saving both work the same way: set Graph to a
' view, refresh the form so it repaints that view, then take a screen capture. Printing forces the
' form to top level and restores its previous TopLevel state afterwards. Captured images are kept
' in form-level fields that the PrintPage handler reads, with screenImageIndex selecting the
' single current view or the full set. Resizing cascades from the form to the tab control, then to
' each tab page, then to the graph inside it.
Partial Class frmMain
    Inherits System.Windows.Forms.Form


    Private Sub PrintAllForms()
        ' prints the window to selectedPrinter.PrinterName
        Dim bCurentTopLevel As Boolean
        Try
            ' Saved before the Try so it can be restored after the Try, whether or not capture or
            ' printing failed.
            bCurentTopLevel = TopLevel
            ' AllPages captures every graph view, one per field; any other range captures only the
            ' view on screen.
            If selectedPrinter.PrintRange = Printing.PrintRange.AllPages Then
                Me.SetTopLevel(True)
                Graph = ACTIVITY_GRID
                ' Refresh repaints synchronously, so the capture on the next line shows the graph
                ' just selected rather than the previous one.
                Me.Refresh()
                screenImageActivity = CaptureScreen()
                Graph = AVG_RATE_GRAPH
                Me.Refresh()
                screenImageAvgRate = CaptureScreen()

                Graph = CHAN_RATE_GRAPH
                Me.Refresh()
                screenImageChanRate = CaptureScreen()

                Graph = AVG_THK_GRAPH
                Me.Refresh()
                screenImageAvgThick = CaptureScreen()

                Graph = CHAN_THK_GRAPH
                Me.Refresh()
                screenImageChanThick = CaptureScreen()

                ' Index 0 marks the multi-image set. The single-image branch uses PRINT_CURRENT
                ' instead.
                screenImageIndex = 0

                Graph = FREQUENCY_GRAPH
                Me.Refresh()
                screenImageFrequency = CaptureScreen()

                screenImageIndex = 0

            Else
                ' grap the current view
                Me.SetTopLevel(True)
                Me.Refresh()
                screenImage = CaptureScreen()
                screenImageIndex = PRINT_CURRENT
            End If
            If Not IsNothing(selectedPrinter) Then
                Prt = New Printing.PrintDocument
                Prt.PrinterSettings = selectedPrinter
            End If
            ' pd_PrintPages draws from the captured image fields, so every capture must finish
            ' before Print is called.
            AddHandler Prt.PrintPage, AddressOf pd_PrintPages
            Prt.PrinterSettings.Copies = 1
            Prt.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Runs after the Catch as well, so a failed print still returns the form to its previous
        ' top-level state.
        Me.SetTopLevel(bCurentTopLevel)
    End Sub

    ''' <summary>
    ''' Saves one capture per graph, ACTIVITY_GRID to FREQUENCY_GRAPH, then restores the graph that
    ''' was showing.
    ''' </summary>
    Private Sub SaveAllForms()
        Dim curGraph As Short

        ' The graph on screen is remembered so the form returns to it after the six views have
        ' been saved.
        curGraph = Graph
        Graph = ACTIVITY_GRID
        ' Each call refreshes the form and saves whichever view Graph names at that moment, so
        ' Graph must be set before each call.
        Call SaveThisForm()
        Graph = AVG_RATE_GRAPH
        Call SaveThisForm()
        Graph = CHAN_RATE_GRAPH
        Call SaveThisForm()
        Graph = AVG_THK_GRAPH
        Call SaveThisForm()
        Graph = CHAN_THK_GRAPH
        Call SaveThisForm()
        Graph = FREQUENCY_GRAPH
        Call SaveThisForm()
        Graph = curGraph
    End Sub

    Private Sub SaveThisForm()
        Dim folder As String
        Dim filename As String
        Dim t As Date
        Try
            folder = My.Settings.CaptureFolder
            ' An empty or missing setting falls back to a captures folder beside the program. A
            ' setting without a trailing separator gets one, so that the file name is appended
            ' inside the folder.
            If IsNothing(folder) Or folder = "" Then
                folder = My.Application.Info.DirectoryPath & System.IO.Path.DirectorySeparatorChar & "captures" & System.IO.Path.DirectorySeparatorChar
            ElseIf Not folder.EndsWith(System.IO.Path.DirectorySeparatorChar) Then
                folder += System.IO.Path.DirectorySeparatorChar
            End If

            If Not System.IO.Directory.Exists(folder) Then
                System.IO.Directory.CreateDirectory(folder)
            End If

            ' The key to this text is that Forms.OnPaint will take a screenshot of the current form!

            Me.Refresh()
            ' The return value is not used; the Save calls below write screenImage, which must
            ' hold the capture of the current view.
            CaptureScreen()

            t = Now
            ' Builds year, month and day, a space, then hour and minute. Month, day, hour and
            ' minute are padded to two digits, so 9:05 becomes "0905". The name has minute
            ' resolution, and each view has its own label, so one SaveAllForms run produces six
            ' distinct names.
            filename = t.Year.ToString & t.Month.ToString("00") & t.Day.ToString("00") & " " & t.Hour.ToString("00") & t.Minute.ToString("00")

            ' A Graph value outside ACTIVITY_GRID to FREQUENCY_GRAPH saves nothing.
            Select Case Graph
                Case ACTIVITY_GRID
                    ' The label begins with a space, so the file name inside the folder starts
                    ' with a space.
                    screenImage.Save(folder & " Activity Capture " & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                Case AVG_RATE_GRAPH
                    screenImage.Save(folder & " Avg Rate Capture " & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                Case CHAN_RATE_GRAPH
                    screenImage.Save(folder & " Chan Rate Capture " & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                Case AVG_THK_GRAPH
                    screenImage.Save(folder & " Avg Thick Capture " & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                Case CHAN_THK_GRAPH
                    screenImage.Save(folder & " Chan Thick Capture " & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
                Case FREQUENCY_GRAPH
                    screenImage.Save(folder & " FREQUENCY Capture " & filename & ".jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub mnuPrintToFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPrintToFile.Click

    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Pins dataGroup 10 pixels from the form's right edge. With a form width of 1000 and a
        ' dataGroup width of 200, its X becomes 790.
        dataGroup.SetBounds(Me.Width - (dataGroup.Width + 10), dataGroup.Location.Y, dataGroup.Width, dataGroup.Height)
        ' graphTabs fills the width left of dataGroup. With graphTabs at X 12 and the numbers
        ' above, its width becomes 1000 - (200 + 22) = 778.
        graphTabs.Width = Me.Width - (dataGroup.Width + (graphTabs.Location.X + 10))
        ' The height leaves room for the status strip plus 35 pixels of margin.
        graphTabs.Height = Me.Height - (graphTabs.Location.Y + statusStrip.Height + 35)
    End Sub

    Private Sub graphTabs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles graphTabs.Resize
        ' Sizing each tab page raises its own Resize event, which then sizes the graph inside that
        ' page.
        AvgRate.Width = graphTabs.Width - AvgRate.Left
        AvgRate.Height = graphTabs.Height - AvgRate.Top

        SensorRate.Width = graphTabs.Width - SensorRate.Left
        SensorRate.Height = graphTabs.Height - SensorRate.Top

        AvgThick.Width = graphTabs.Width - AvgThick.Left
        AvgThick.Height = graphTabs.Height - AvgThick.Top

        SensorThick.Width = graphTabs.Width - SensorThick.Left
        SensorThick.Height = graphTabs.Height - SensorThick.Top

        Frequency.Width = graphTabs.Width - Frequency.Left
        Frequency.Height = graphTabs.Height - Frequency.Top
    End Sub

    Private Sub AvgRate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles AvgRate.Resize
        ' Keeps the graph's offset inside its tab page and stretches it to the page's right and
        ' bottom edges.
        avgRateGraph.Width = AvgRate.Width - avgRateGraph.Location.X
        avgRateGraph.Height = AvgRate.Height - avgRateGraph.Location.Y
    End Sub

    Private Sub SensorRate_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SensorRate.Resize
        sensorRateGraph.Width = SensorRate.Width - sensorRateGraph.Location.X
        sensorRateGraph.Height = SensorRate.Height - sensorRateGraph.Location.Y
    End Sub

    Private Sub AvgThick_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles AvgThick.Resize
        avgThickGraph.Width = AvgThick.Width - avgThickGraph.Location.X
        avgThickGraph.Height = AvgThick.Height - avgThickGraph.Location.Y
    End Sub


    Private Sub SensorThick_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SensorThick.Resize
        sensorThickGraph.Width = SensorThick.Width - sensorThickGraph.Location.X
        sensorThickGraph.Height = SensorThick.Height - sensorThickGraph.Location.Y
    End Sub
    Private Sub Frequency_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Frequency.Resize
        frequencyGraph.Width = Frequency.Width - frequencyGraph.Location.X
        frequencyGraph.Height = Frequency.Height - frequencyGraph.Location.Y
    End Sub
    Private Sub SoftwareManualToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SoftwareManualToolStripMenuItem.Click
        ' The path is joined with a literal backslash, unlike the DirectorySeparatorChar used for
        ' the capture folder.
        help_viewer.helpfile = My.Application.Info.DirectoryPath & "\" & My.Settings.helpFile
        help_viewer.Text = "Software Manual"
        help_viewer.ShowDialog()
    End Sub

    Private Sub UserManualToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UserManualToolStripMenuItem.Click
        ' Passes both the online manual setting and a local file path to the viewer.
        help_viewer.helpfile = My.Settings.onlineManual
        help_viewer.localfile = My.Application.Info.DirectoryPath & "\" & My.Settings.offlineManual
        help_viewer.Text = "Operations Manual"
        help_viewer.ShowDialog()
    End Sub


End Class
