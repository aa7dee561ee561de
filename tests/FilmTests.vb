Imports System.IO

''' <summary>
''' Edit > Films: the film database and its exchange with the monitor.
''' </summary>
Public Class FilmTests

    ''' <summary>
    ''' The database files the tests read and write, such as monitor.xml and defaultDB.xml, are kept
    ''' in the program's base directory.
    ''' </summary>
    Private Shared ReadOnly folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Opens the films editor on dbFile ("" for none) and waits until it has loaded.
    ''' </summary>
    Friend Shared Function OpenFilms(ByVal main As frmMain, ByVal dbFile As String) As FilmTerms
        ' Both steps run on the UI thread before the menu click, so the editor starts with the
        ' DBFileName set here. An empty name means no database file is given.
        Ui.Run(Sub()
                   SendDefaults()
                   modUtil.DBFileName = dbFile
               End Sub)
        Ui.Post(Sub() main.mnuSetupFilms.PerformClick())
        Dim dlg As FilmTerms = Ui.OpenForm(Of FilmTerms)()
        ' The editor counts as loaded once it lists 99 films and its title carries the file name
        ' in brackets. The 30-second limit leaves time for reading films from the monitor.
        Ui.WaitFor(Function() dlg.lstDBFilms.Items.Count = 99 And dlg.Text.StartsWith("Films - ["), 30, "the films")
        Return dlg
    End Function

    ''' <summary>
    ''' Types text into box and moves on, as a user leaves a field.
    ''' </summary>
    Private Shared Sub Enter(ByVal dlg As FilmTerms, ByVal box As Control, ByVal text As String)
        ' Focus goes into the box and is then taken back to the list. The box's focus-leaving
        ' events fire as they would for a user, and the editor handles the typed value there.
        Ui.Run(Sub()
                   box.Focus()
                   box.Text = text
                   dlg.lstDBFilms.Focus()
               End Sub)
    End Sub

    Private Shared Sub CloseFilms(ByVal main As frmMain, ByVal dlg As FilmTerms)
        Ui.Run(Sub() dlg.cmdClose.PerformClick())
        ' Closing the editor must re-enable the main window and its update timer. Later tests
        ' depend on readings, so the wait covers both.
        Ui.WaitFor(Function() Not dlg.Visible And main.Enabled And main.tmrUpdate.Enabled, 10, "the main window back")
    End Sub

    <Fact>
    Public Sub WithNoDatabaseTheEditorBuildsOneFromTheMonitorAndDownloadsAnEditedFilm()
        Dim main As frmMain = MainWindowTests.OpenMain()
        File.Delete(Path.Combine(folder, "monitor.xml"))
        Dim dlg As FilmTerms = OpenFilms(main, "")
        Ui.Run(Sub()
                   Assert.Equal("Films - [monitor.xml]", dlg.Text)
                   Assert.Equal("FILM 3", dlg.lstDBFilms.Items(2).ToString.Trim)
                   ' The main window stays disabled while the editor is open.
                   Assert.False(main.Enabled)
                   dlg.lstDBFilms.SelectedIndex = 2
               End Sub)
        Enter(dlg, dlg.txtParam_1, "Gold")
        Enter(dlg, dlg.txtParam_3, "120")
        Enter(dlg, dlg.txtParam_5, "2.5")
        Ui.Run(Sub()
                   ' Checking the second sensor and moving focus away adds sensor 2 to the film's
                   ' averaging. Sensor 1 counts as 1 and sensor 2 as 2, so the SensAvg read back
                   ' is 1 + 2 = 3.
                   dlg.chkSensAvg.SetItemChecked(1, True)
                   dlg.chkSensAvg.Focus()
                   dlg.lstDBFilms.Focus()
               End Sub)
        ' a new material, 19.3 g/cc, for the film
        Ui.Post(Sub() dlg.cmdNewMat.PerformClick())
        Ui.AnswerInput("Gold")
        Ui.WaitFor(Function() dlg.dbcMaterial.Items.Contains("Gold"), 10, "the material")
        ' adding a material refills the form, so the film is picked again
        Ui.Run(Sub()
                   dlg.lstDBFilms.SelectedIndex = 2
                   dlg.dbcMaterial.SelectedItem = "Gold"
               End Sub)
        Enter(dlg, dlg.txtParam_2, "19.3")
        Ui.Run(Sub()
                   ' The film's name is shown padded to eight characters. After the download the
                   ' monitor returns it in upper case as "GOLD", and Tooling 120, Thick 2.5 and
                   ' Density 19.3 come from txtParam_3, txtParam_5 and txtParam_2.
                   Assert.Equal("Gold    ", dlg.lstDBFilms.Items(2).ToString)
                   dlg.cmdDownload.PerformClick()
                   Assert.Equal(0S, Get160Film(3, 0))
                   Assert.Equal("GOLD", CommFilm(0).FilmName.Trim)
                   Assert.Equal(120.0, CommFilm(0).Tooling)
                   Assert.Equal(2.5, CommFilm(0).Thick)
                   Assert.Equal(19.3, CommFilm(0).Density)
                   Assert.Equal(3S, CommFilm(0).SensAvg)
               End Sub)
        ' The edits are already in monitor.xml before the editor closes: the padded film name and
        ' the new material with its density.
        Dim saved As String = File.ReadAllText(Path.Combine(folder, "monitor.xml"))
        Assert.Contains("name=""Gold    """, saved)
        Assert.Contains("<material name=""Gold"" density=""19.3""", saved)
        CloseFilms(main, dlg)
    End Sub

    ''' <summary>
    ''' The copy gives film 2 a tooling of 5, below the 10 to 399 the monitor accepts. Download All
    ''' must check each film and report the refused value in a message. Answering Cancel then stops
    ''' the download.
    ''' </summary>
    <Fact>
    Public Sub DownloadAllVerifiesAndShowsTheValueTheMonitorRefuses()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Dim db As String = Path.Combine(folder, "refused.xml")
        File.WriteAllText(db, File.ReadAllText(Path.Combine(folder, "defaultDB.xml")).Replace("name=""FILM 2  "" material=""UserMat1"" density=""1"" thick=""0.5"" zfactor=""1"" tooling=""100""", "name=""FILM 2  "" material=""UserMat1"" density=""1"" thick=""0.5"" zfactor=""1"" tooling=""5"""))
        Dim dlg As FilmTerms = OpenFilms(main, db)
        Ui.Post(Sub() dlg.cmdDownloadAll.PerformClick())
        ' The limit is 60 seconds because the message only comes after film 1 has gone to the
        ' monitor and film 2 has been tried.
        Dim message As String = Ui.AnswerMessage("Cancel", 60)
        Assert.Contains("Film #2: Valid Tooling values are 10 to 399", message)
        Ui.WaitFor(Function() dlg.cmdClose.Enabled, 30, "the download to end")
        Ui.Run(Sub()
                   ' Film 1 reached the monitor. Film 2 kept its earlier tooling of 100 there,
                   ' because the refused 5 was not stored.
                   Assert.Equal(0S, Get160Film(1, 0))
                   Assert.Equal("FILM 1", CommFilm(0).FilmName.Trim)
                   Assert.Equal(0S, Get160Film(2, 0))
                   Assert.Equal(100.0, CommFilm(0).Tooling)
               End Sub)
        CloseFilms(main, dlg)
    End Sub

    <Fact>
    Public Sub UploadReadsTheMonitorsFilmsAndDefaultsResetTheMonitor()
        Dim main As frmMain = MainWindowTests.OpenMain()
        ' The Replace turns the defaultDB.xml path into the monitor.xml path in the same folder.
        Dim dlg As FilmTerms = OpenFilms(main, Path.Combine(folder, "defaultDB.xml").Replace("defaultDB", "monitor"))
        Ui.Run(Sub()
                   ' Film 7 is written straight to the monitor as SILVER. The upload must read it
                   ' into UploadData.xml and list it at index 6. txtParam_3 shows its tooling and
                   ' txtParam_2 its density.
                   MainWindowTests.WriteFilm(7, "SILVER  ", 10.5, 90, 0.53, 1)
                   dlg.cmdUpload.PerformClick()
                   Assert.EndsWith("UploadData.xml", modUtil.DBFileName)
                   Assert.Equal("SILVER", dlg.lstDBFilms.Items(6).ToString.Trim)
                   dlg.lstDBFilms.SelectedIndex = 6
                   Assert.Equal("90", dlg.txtParam_3.Text)
                   Assert.Equal("10.5", dlg.txtParam_2.Text)
               End Sub)
        Ui.Post(Sub() dlg.cmdDefaults.PerformClick())
        ' Defaults first asks in a message that mentions FACTORY DEFAULT. After OK, film 7 on the
        ' monitor goes back to the name "FILM 7".
        Assert.Contains("FACTORY DEFAULT", Ui.AnswerMessage("OK"))
        Ui.WaitFor(Function() Get160Film(7, 0) = 0 AndAlso CommFilm(0).FilmName.Trim = "FILM 7", 10, "factory films")
        ' an upload that cannot read a film lists only the films read before it
        Ui.Run(Sub() CommStatus = COMM_BUSY)
        Ui.Post(Sub() dlg.cmdUpload.PerformClick())
        Assert.Contains("Error reading Film number 1", Ui.AnswerMessage("OK"))
        Ui.WaitFor(Function() dlg.cmdUpload.Enabled, 10, "the upload to end")
        Ui.Run(Sub()
                   ' The busy status is cleared before anything else talks to the monitor, because
                   ' CommStatus is shared with the main window.
                   ResetCommStatus()
                   Assert.Equal(0, dlg.lstDBFilms.Items.Count)
               End Sub)
        CloseFilms(main, dlg)
    End Sub

    <Fact>
    Public Sub AFilmWhoseMaterialIsNotListedKeepsItAndTakesItsOwnDensity()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Dim db As String = Path.Combine(folder, "unlisted.xml")
        ' The copy gives film 2 the material Quartz with density 2.5. Quartz is not in the
        ' material list, so the material box shows no selection while the film keeps its own
        ' density.
        File.WriteAllText(db, File.ReadAllText(Path.Combine(folder, "defaultDB.xml")).Replace("name=""FILM 2  "" material=""UserMat1"" density=""1""", "name=""FILM 2  "" material=""Quartz"" density=""2.5"""))
        Dim dlg As FilmTerms = OpenFilms(main, db)
        Ui.Post(Sub() dlg.lstDBFilms.SelectedIndex = 1)
        Ui.WaitFor(Function() dlg.txtParam_2.Text = "2.5" And dlg.dbcMaterial.SelectedIndex = -1, 10, "film 2 with its density")
        Enter(dlg, dlg.txtParam_2, "3.5")
        Ui.Run(Sub()
                   ' Moving to film 1 and back makes the form show film 2 again from the database,
                   ' so "3.5" proves the edit was stored.
                   dlg.lstDBFilms.SelectedIndex = 0
                   dlg.lstDBFilms.SelectedIndex = 1
                   Assert.Equal("3.5", dlg.txtParam_2.Text)
               End Sub)
        ' The changed density is already in the file without any save, and the material name
        ' Quartz is kept.
        Assert.Contains("name=""FILM 2  "" material=""Quartz"" density=""3.5""", File.ReadAllText(db))
        CloseFilms(main, dlg)
    End Sub

    <Fact>
    Public Sub NewOpenAndSaveAsChangeTheDatabase()
        Dim main As frmMain = MainWindowTests.OpenMain()
        Dim dlg As FilmTerms = OpenFilms(main, Path.Combine(folder, "monitor.xml"))
        ' Both files live in the temp folder and are deleted first, so the checks below only see
        ' what this run writes.
        Dim created As String = Path.Combine(Path.GetTempPath(), "sqm160 new.xml")
        Dim copy As String = Path.Combine(Path.GetTempPath(), "sqm160 copy.xml")
        File.Delete(created)
        File.Delete(copy)
        Ui.Post(Sub() dlg.NewToolStripMenuItem.PerformClick())
        Ui.AnswerFileDialog(created)
        ' New asks for a file name, creates that file and shows a fresh database of 99 films under
        ' the new name.
        Ui.WaitFor(Function() dlg.Text.EndsWith("sqm160 new.xml]") And dlg.lstDBFilms.Items.Count = 99, 20, "the new database")
        Assert.True(File.Exists(created))
        Ui.Post(Sub() dlg.mnuSaveAs.PerformClick())
        Ui.AnswerFileDialog(copy)
        Ui.WaitFor(Function() dlg.Text.EndsWith("sqm160 copy.xml]"), 20, "the copy")
        ' After Save As, DBFileName, which the editor works on, is the copy.
        Assert.Equal(copy, Ui.Run(Function() modUtil.DBFileName))
        Ui.Post(Sub() dlg.mnuFileOpen.PerformClick())
        Ui.AnswerFileDialog(created)
        Ui.WaitFor(Function() dlg.Text.EndsWith("sqm160 new.xml]"), 20, "the opened database")
        ' a cancelled Save As leaves the working file and the opened one as they were
        File.Delete(copy)
        Ui.Post(Sub() dlg.mnuSaveAs.PerformClick())
        Ui.AnswerFileDialog(copy)
        Ui.WaitFor(Function() dlg.Text.EndsWith("sqm160 copy.xml]"), 20, "the copy")
        Dim opened As String = File.ReadAllText(created)
        Ui.Post(Sub() dlg.mnuSaveAs.PerformClick())
        ' Passing Nothing answers the file dialog with Cancel. DBFileName must stay the copy, and
        ' the file opened earlier must keep exactly the text read just before.
        Ui.AnswerFileDialog(Nothing)
        Assert.Equal(copy, Ui.Run(Function() modUtil.DBFileName))
        Assert.Equal(opened, File.ReadAllText(created))
        CloseFilms(main, dlg)
    End Sub
End Class
