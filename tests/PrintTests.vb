Imports System.IO

''' <summary>
''' File > Print... to the PDF printer, and File > Print Screen to File.
''' </summary>
Public Class PrintTests

    ''' <summary>
    ''' The capture folder is emptied first so that the jpg counts below start from zero. The test
    ''' expects the folder of the chosen file, not the file itself, to become the capture folder.
    ''' </summary>
    <Fact>
    Public Sub CurrentAndAllViewsAreSavedAsJpgsInTheCaptureFolder()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "sqm160 captures")
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        Directory.CreateDirectory(folder)
        ' Post is used rather than Run because the click shows a modal file dialog, which is then
        ' answered from this thread while it stays open.
        Ui.Post(Sub() main.SaveInFolderToolStripMenuItem.PerformClick())
        Ui.AnswerFileDialog(Path.Combine(folder, "Capture To Here.jpg"))
        Ui.WaitFor(Function() SQM160Comm.My.MySettings.Default.CaptureFolder = folder, 10, "the folder")
        ' Switching to the channel rate graph before capturing the current view means one jpg,
        ' named for that view, is expected.
        Ui.Run(Sub()
                   main.mnuGraphChanRate.PerformClick()
                   main.CurentViewToolStripMenuItem.PerformClick()
               End Sub)
        Dim files() As String = Directory.GetFiles(folder, "*.jpg")
        Assert.Single(files)
        Assert.Contains(" Chan Rate Capture ", files(0))
        ' The capture is expected to have the main window's size, which is read on the UI thread.
        Using image As Image = image.FromFile(files(0))
            Assert.Equal(Ui.Run(Function() main.Size), image.Size)
        End Using
        ' After capturing all views, the folder should hold six jpgs in total, and Graph should be
        ' 2 again.
        Ui.Run(Sub() main.AllViewsToolStripMenuItem.PerformClick())
        Assert.Equal(6, Directory.GetFiles(folder, "*.jpg").Length)
        Ui.Run(Sub() Assert.Equal(2S, main.Graph))
    End Sub

    <Fact>
    Public Sub PrintingAllViewsGivesPdfPages()
        Dim main As frmMain = MainWindowTests.OpenMain()
        ' The PDF printer writes under HOME. Counting its files first lets a new file be detected
        ' even when older ones remain.
        Dim pdfFolder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim before As Integer = If(Directory.Exists(pdfFolder), Directory.GetFiles(pdfFolder).Length, 0)
        Ui.Post(Sub() main.mnuPrint.PerformClick())
        Dim dialog As Form = Nothing
        Ui.WaitFor(Function()
                       dialog = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Print")
                       Return dialog IsNot Nothing
                   End Function, 20, "the print dialog")
        Ui.Run(Sub() dialog.AcceptButton.PerformClick())
        Ui.WaitFor(Function() Directory.Exists(pdfFolder) AndAlso Directory.GetFiles(pdfFolder).Length > before, 60, "a PDF")
        ' a page for each view, the frequency graph last
        Dim pdf As String = Directory.GetFiles(pdfFolder).OrderBy(Function(f) File.GetLastWriteTime(f)).Last()
        ' The file can appear before printing ends, so the test waits for the end-of-file marker.
        Ui.WaitFor(Function() File.ReadAllText(pdf).Contains("%%EOF"), 30, "the whole PDF")
        Assert.Contains("/Count 6", File.ReadAllText(pdf))
        ' the Average Rate page holds the graph as painted: its plot area is mostly black
        Ui.Run(Sub()
                   ' The private bitmap that the form keeps of the average rate view is read by
                   ' reflection.
                   Dim page As Bitmap = GetType(frmMain).GetField("screenImageAvgRate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(main)
                   ' Subtracting the window's location from the graph's screen position gives the
                   ' graph's offset within that bitmap. For example, a graph at (300,200) in a
                   ' window at (100,50) sits at (200,150).
                   Dim area As New Rectangle(main.avgRateGraph.PointToScreen(Point.Empty) - New Size(main.Location), main.avgRateGraph.Size)
                   Dim black As Integer = 0, all As Integer = 0
                   ' Every fourth pixel is sampled, with insets of 60 on the left, 15 on the right
                   ' and 40 at the top and bottom.
                   For x As Integer = area.Left + 60 To area.Right - 15 Step 4
                       For y As Integer = area.Top + 40 To area.Bottom - 40 Step 4
                           all += 1
                           If page.GetPixel(x, y).ToArgb() = Color.Black.ToArgb() Then black += 1
                       Next
                   Next
                   Assert.True(black > all / 2, black & " of " & all & " points black")
               End Sub)
    End Sub
End Class
