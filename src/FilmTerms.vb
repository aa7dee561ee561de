' Edits a table of deposition films and their materials kept in an XML file, and moves films
' between that file and a connected instrument. DBOpen settles on a file, building it from
' defaultDB.xml or from the instrument when needed; DBReadTables parses it into the films and
' materials arrays; DBFillForm loads those into the film list and the material combo box. Choosing
' a film runs ShowDBFilm to fill the fields, and each field's Leave handler checks its value,
' stores it in the arrays and saves by having DBWriteTables rewrite the whole file. Uploads read
' instrument films through Get160Film and CommToDBFilm; downloads send them through DBFilmToComm
' and Set160Film, then VerifyDownload reads each one back and compares. The list selection,
' filmRow and the film field are shared, so a film must be selected before its fields are edited
' or sent.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Windows.Forms
Imports System.Math

Public Class FilmTerms

    ''' <summary>
    ''' True while ShowDBFilm or the load handler is filling the controls, and reset once they
    ''' finish.
    ''' </summary>
    Private mbLoading As Boolean
    ''' <summary>
    ''' Set after an upload fills the file from the instrument, and cleared by the load handler and
    ''' by a successful Save As.
    ''' </summary>
    Private mbPromptSave As Boolean
    ''' <summary>
    ''' Backing field for FormCaption, holding the trimmed file name shown in the title bar.
    ''' </summary>
    Private msCaptionFile As String
    ''' <summary>
    ''' One dialog shared by File Open and DBOpen; Save As offers its last chosen file name as the
    ''' default.
    ''' </summary>
    Private openDialog As New OpenFileDialog

    ''' <summary>
    ''' Opened on monitor.xml in the working directory when the form is built. DBReadTables closes
    ''' whatever reader is here before opening its own, and leaves this field Nothing afterward.
    ''' </summary>
    Public dbRD As XmlTextReader = New XmlTextReader("monitor.xml")
    ''' <summary>
    ''' Exists only during a DBWriteTables call, which creates, closes and clears it.
    ''' </summary>
    Public dbWR As XmlTextWriter
    ''' <summary>
    ''' While True, DBWriteTables writes nothing. DBFillForm sets it around its refill so the
    ''' selection events it fires do not rewrite the file, then restores the earlier value.
    ''' </summary>
    Public dbRO As Boolean = False
    ''' <summary>
    ''' Zero-based position of the film on show, copied from the list selection by ShowDBFilm and
    ''' used as the index into films by the material, density and Z factor handlers.
    ''' </summary>
    Public filmRow As Integer = 0
    ''' <summary>
    ''' The films array is sized to this many slots (indices 0 to 98) on load and before an upload;
    ''' a film numbered n lives at index n - 1.
    ''' </summary>
    Public Const maxFilms As Integer = 99
    ''' <summary>
    ''' Indexed by film number minus one; a slot can be Nothing, for example after an upload stops
    ''' early.
    ''' </summary>
    Public films() As FilmType = Nothing
    ''' <summary>
    ''' Film on show; ShowDBFilm, DBFilmToComm and VerifyDownload replace it, and each edit handler
    ''' sets the same field on it and on films(irow).
    ''' </summary>
    Public film As FilmType
    Public materialRow As Integer = 0
    ''' <summary>
    ''' Filled in the same order as the material combo box items, so a combo index is also an index
    ''' into this array.
    ''' </summary>
    Public materials() As MaterialType = Nothing
    ''' <summary>
    ''' Material of the film being verified, set by VerifyDownload so VerifyError can report its
    ''' density and Z factor.
    ''' </summary>
    Public material As MaterialType
    Public dsSelected() As DataRow
    ''' <summary>
    ''' Cursor saved before a long operation and put back when it ends.
    ''' </summary>
    Public myCursor As Cursor

    ''' <summary>
    ''' Field codes passed to VerifyError to pick the wording of a mismatch message.
    ''' </summary>
    Private Const FILM_NAME As Short = 1
    Private Const FILM_DENSITY As Short = 2
    Private Const FILM_TOOLING As Short = 3
    Private Const FILM_ZFACTOR As Short = 4
    Private Const FILM_FINTHICK As Short = 5
    Private Const FILM_THICKSET As Short = 6
    Private Const FILM_TIMESP As Short = 7
    Private Const FILM_SENSAVG As Short = 8

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
        ' The load handler turned off the main form and its update timer; both come back on when
        ' this window is closed from this button.
        frmMain.tmrUpdate.Enabled = True
        frmMain.Enabled = True
    End Sub

    Private Sub cmdDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDefaults.Click
        Dim response As MsgBoxResult
        myCursor = Me.Cursor
        response = MsgBox("This Action will reset the SQM-160 device to FACTORY DEFAULT. ARE YOU SURE?", _
                          MsgBoxStyle.Exclamation + _
                          MsgBoxStyle.OkCancel, _
                          "Confirm Action")
        ' Any answer but OK leaves the device alone; the wait cursor is shown only while
        ' SendDefaults runs.
        If response <> MsgBoxResult.Ok Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        SendDefaults()
        Me.Cursor = myCursor
    End Sub

    Private Sub cmdNewMat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewMat.Click
        Dim sNewMat As String
        Dim mat As MaterialType
        Me.SendToBack()
        sNewMat = InputBox("Enter new material name:", "New Material")
        ' InputBox returns an empty string when cancelled, so cancelling and entering nothing both
        ' end here with no change.
        If sNewMat = "" Then
            Return
        End If
        ' The duplicate check is an exact, case-sensitive name match, so "gold" and "Gold" count
        ' as different materials.
        mat = findMaterial(sNewMat)
        If Not IsNothing(mat) Then
            MsgBox("Duplicate name. Select another name for Material", _
                   MsgBoxStyle.Exclamation, _
                   "Material Name already Exists!")
            Return
        Else
            ' New materials start with density and Z factor 1 and are appended to the array, which
            ' keeps combo order equal to array order once DBFillForm reloads.
            mat = New MaterialType
            mat.MaterialName = sNewMat
            mat.Density = 1.0#
            mat.ZFactor = 1.0#
            addMaterial(mat)
            ' This overload only rewrites the file, so it must follow the append above for the new
            ' material to be saved.
            addMaterial(sNewMat, 1.0#, 1.0#)
            ' Reloads the list and combo box from the arrays and selects the first film again.
            DBFillForm()
        End If
    End Sub

    Private Sub lstDBFilms_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDBFilms.SelectedIndexChanged
        ' Each change of selection, including ones made by code, reloads the fields through
        ' ShowDBFilm.
        ShowDBFilm()
    End Sub

    Private Sub dbcMaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dbcMaterial.SelectedIndexChanged
        Dim mat As MaterialType
        Dim matname As String = dbcMaterial.SelectedItem
        ' A cleared selection names no material, and the film is left as it is.
        If dbcMaterial.SelectedIndex < 0 Then Exit Sub
        ' A known material supplies its density and Z factor to both the text boxes and the
        ' current film in films(filmRow).
        mat = findMaterial(matname)
        If Not IsNothing(mat) Then
            ' Picks the first item whose text matches the name exactly.
            dbcMaterial.SelectedIndex = dbcMaterial.FindStringExact(matname)
            txtParam_2.Text = mat.Density
            films(filmRow).Density = mat.Density
            txtParam_4.Text = mat.ZFactor
            films(filmRow).ZFactor = mat.ZFactor
        Else
            ' An unknown name shows zeros in the boxes but leaves the film's stored density and Z
            ' factor as they were.
            txtParam_2.Text = "0"
            txtParam_4.Text = "0"
        End If
        ' The name is recorded on the film even when no material of that name exists.
        films(filmRow).Material = matname
        ' Rewrites the whole file; while DBFillForm has dbRO set this save is skipped.
        UpdateFilm(lstDBFilms.SelectedIndex)
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        Dim FileSelect As New SaveFileDialog
        With FileSelect
            .Filter = "DB Files (*.xml)|*.xml"
            .FilterIndex = 1
            .DefaultExt = "xml"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .FileName = openDialog.FileName
            ' Cancel leaves no file name, so nothing is copied.
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then .FileName = ""
        End With
        ' Nothing happens when the dialog was cancelled or the chosen path is the file already
        ' open.
        If (FileSelect.FileName <> "") And (FileSelect.FileName <> modUtil.DBFileName) Then
            Try
                ' The copy overwrites an existing target; the copy then becomes the current file
                ' and is reloaded, while the source stays as it was.
                File.Copy(modUtil.DBFileName, _
                          FileSelect.FileName, _
                          True)
                mbPromptSave = False
                modUtil.DBFileName = FileSelect.FileName
                DBOpen()
            Catch ex As System.IO.IOException
                MsgBox("Access or Drive failure saving to " & FileSelect.FileName & vbCrLf & vbCrLf & ex.ToString)
            End Try
        End If
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        With openDialog
            .Filter = "DB Files (*.xml)|*.xml"
            .FilterIndex = 1
            .InitialDirectory = My.Application.Info.DirectoryPath
            If .ShowDialog() <> Windows.Forms.DialogResult.OK Then .FileName = ""
        End With
        ' A chosen file becomes the current database and is loaded; cancelling keeps the current
        ' one.
        If openDialog.FileName <> "" Then
            modUtil.DBFileName = openDialog.FileName
            DBOpen()
        End If
    End Sub

    'Form captioning properties
    Public Property FormCaption() As String
        Get
            Return msCaptionFile
        End Get
        Set(ByVal Value As String)
            ' For example, " run.xml " gives the title "Films - [run.xml]".
            msCaptionFile = Trim(Value)
            Me.Text = "Films - [" & msCaptionFile & "]"
        End Set
    End Property

    ''' <summary>
    ''' Settles which file to use and loads it: three building stages, each run only while the file
    ''' is still missing, then a final read. Any exception shows the file name and leaves the form
    ''' marked as having no database. DBCreate calls back into this method; by then the file exists,
    ''' so the nested call only reads and shows it.
    ''' </summary>
    Sub DBOpen()
        Dim i As Integer
        Dim msgcursor As Cursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        Try
            If Not File.Exists(modUtil.DBFileName) Then
                ' Online with no file: the file moves to monitor.xml beside the program, is made
                ' from the template, and the instrument's films are then read into it.
                If modComm.OnLine Then
                    frmMain.status.Text = "Building Database from Instrument"
                    frmMain.Refresh()
                    modUtil.DBFileName = My.Application.Info.DirectoryPath & "\monitor.xml"
                    DBCreate(modUtil.DBFileName)
                    dbRD = New XmlTextReader(modUtil.DBFileName)
                    DBReadTables()
                    ' If the template gave no films, it is copied again.
                    If IsNothing(films) Then DBCreate(modUtil.DBFileName)
                    ' Film numbers run from 1 to LastFilm; Get160Film returns 0 when film i was
                    ' read into CommFilm(i), and CommToDBFilm stores it and rewrites the file. The
                    ' first failure stops the loop and keeps the films read so far.
                    For i = 1 To modComm.LastFilm
                        If Get160Film(i, i) = 0 Then
                            CommToDBFilm(i)
                        Else
                            MsgBox("Error reading Film number " & i, MsgBoxStyle.Critical, "Upload Error!")
                            Exit For
                        End If
                    Next i
                End If
            End If
            frmMain.Refresh()
            ' When no file exists yet, the user is asked for one; cancelling keeps the missing
            ' name, so the last stage reports no database.
            If Not File.Exists(modUtil.DBFileName) Then
                With openDialog
                    .Filter = "xml Files (*.xml)|*.xml"
                    .FilterIndex = 1
                    .InitialDirectory = My.Application.Info.DirectoryPath
                    If .ShowDialog() <> Windows.Forms.DialogResult.OK Then .FileName = ""
                End With
                If openDialog.FileName <> "" Then
                    modUtil.DBFileName = openDialog.FileName
                End If
            End If
            frmMain.Refresh()
            ' Not binds tighter than And, so this runs only when the file is still missing and the
            ' instrument is online.
            If Not File.Exists(modUtil.DBFileName) And modComm.OnLine Then
                DBCreate(modUtil.DBFileName)
                status.Text = "Creating " & modUtil.DBFileName & " with SQM-160 Films"
                For i = 1 To modComm.LastFilm
                    ' Percentage done: film 10 of 40 gives 25; the Double result is rounded into
                    ' the Integer Value.
                    progress.Value = i * 100 / modComm.LastFilm
                    If Get160Film(i, i) = 0 Then
                        CommToDBFilm(i)
                    Else
                        MsgBox("Error reading Film number " & i, MsgBoxStyle.Critical, "Upload Error!")
                        Exit For
                    End If
                Next i
                progress.Value = 0
                status.Text = ""
            End If
            frmMain.Refresh()
            ' Reads and shows the file if any stage produced one; otherwise editing and transfer
            ' controls are disabled.
            If File.Exists(modUtil.DBFileName) Then
                DBReadTables()
                DBFillForm()
            Else
                enableControls(False)
                status.Text = "** NO DATABASE **"
            End If
        Catch ex As System.Exception
            MsgBox("Unable to access file " & modUtil.DBFileName)
            status.Text = "** NO DATABASE **"
        End Try
        ' The cursor is restored whether loading succeeded or failed.
        Me.Cursor = msgcursor
    End Sub

    ''' <summary>
    ''' Fills the film list and material combo box from the arrays and selects the first film, or
    ''' reports a damaged database when either array is empty. materials must not be Nothing here,
    ''' since its length is read directly.
    ''' </summary>
    Private Sub DBFillForm()
        Dim i As Integer
        Dim DBReady As Integer
        If (IsNothing(films) OrElse films.Length <= 0) Then
            DBReady = 0
        Else
            DBReady = 1
        End If
        ' CType(True, Integer) is -1 (all bits set), so 1 And -1 keeps 1 and 1 And 0 gives 0; both
        ' arrays must be non-empty to proceed.
        DBReady = DBReady And CType(materials.Length > 0, Integer)
        If DBReady Then
            Dim readonlycheck As Boolean = dbRO
            ' Blocks saving while the controls are refilled: clearing the list and selecting its
            ' first item fire handlers that would otherwise rewrite the file.
            dbRO = True
            lstDBFilms.Items.Clear()
            ' A failed upload leaves the slots after the last film read empty; they are not listed.
            For i = 0 To films.Length - 1
                If Not IsNothing(films(i)) Then lstDBFilms.Items.Add(films(i).FilmName)
            Next i
            dbcMaterial.Items.Clear()
            ' Items go in array order, which the density and Z factor handlers rely on to map a
            ' combo index to a material.
            For i = 0 To materials.Length - 1
                dbcMaterial.Items.Add(materials(i).MaterialName)
            Next i
            ' Offline, the fields and list are shown but disabled.
            enableControls(modComm.OnLine)
            ' Fires SelectedIndexChanged, which shows this film through ShowDBFilm.
            If lstDBFilms.Items.Count > 0 Then lstDBFilms.SelectedIndex = 0
            ' The title gets only the part after the last backslash, so data\run.xml gives
            ' run.xml.
            Dim tmp() As String = modUtil.DBFileName.Split("\")
            FormCaption = tmp(tmp.Length - 1)
            status.Text = ""
            dbRO = readonlycheck
        Else
            status.Text = "Database is damaged or malformed. Select DB or create NEW"
        End If
    End Sub

    ''' <summary>
    ''' Stores a film read from the file. A film whose number fits the array goes to index FilmNum -
    ''' 1, replacing what was there; otherwise the array grows by one and the film goes last, so
    ''' with films of length 3 a film numbered 7 lands at index 3. The first film into an empty
    ''' array always goes to index 0, whatever its number.
    ''' </summary>
    Private Sub addFilm(ByVal item As FilmType)
        If IsNothing(films) Then
            ReDim films(0)
            films(films.Length - 1) = item
        ElseIf item.FilmNum <= films.Length Then
            films(item.FilmNum - 1) = item
        Else
            ReDim Preserve films(films.Length)
            films(films.Length - 1) = item
        End If
    End Sub

    ''' <summary>
    ''' Returns the first film whose name matches exactly and case-sensitively, or Nothing. Each
    ''' slot before the match must hold a film, since its name is read.
    ''' </summary>
    Private Function findFilm(ByVal name As String) As FilmType
        Dim i As Integer
        Dim result As FilmType = Nothing
        i = 0
        If Not IsNothing(films) Then
            While i < films.Length AndAlso Not films(i).FilmName.Equals(name)
                i += 1
            End While
            If i < films.Length Then result = films(i)
        Else
            result = Nothing
        End If
        Return result
    End Function

    ''' <summary>
    ''' Appends one material; nothing is merged, so callers check for duplicates first.
    ''' </summary>
    Private Sub addMaterial(ByVal item As MaterialType)
        If IsNothing(materials) Then
            ReDim materials(0)
        Else
            ReDim Preserve materials(materials.Length)
        End If
        materials(materials.Length - 1) = item
    End Sub

    ''' <summary>
    ''' Linear search for the first material whose name matches exactly and case-sensitively. A name
    ''' of Nothing matches the first material. Returns Nothing when there is no array or no match.
    ''' </summary>
    Private Function findMaterial(ByVal name As String) As MaterialType
        Dim bFound As Boolean = False
        Dim i As Integer
        Dim result As MaterialType = Nothing
        i = 0
        bFound = False
        If IsNothing(materials) Then
            result = Nothing
        Else
            While i < materials.Length And Not bFound
                bFound = If(IsNothing(name), True, materials(i).MaterialName.Equals(name))
                If Not bFound Then i += 1
            End While
            If bFound Then result = materials(i)
        End If
        Return result
    End Function

    ''' <summary>
    ''' Returns the first material whose density and Z factor both equal the given values exactly; a
    ''' Nothing name matches any name. With (A, 1, 1) and (B, 2.5, 1), a lookup of (Nothing, 2.5, 1)
    ''' returns B, while (Nothing, 2.5001, 1) returns Nothing.
    ''' </summary>
    Private Function findMaterial(ByVal name As String, ByVal density As Double, ByVal zfactor As Double) As MaterialType
        Dim bFound As Boolean = False
        Dim i As Integer
        Dim result As MaterialType = Nothing
        i = 0
        bFound = False
        If IsNothing(materials) Then
            result = Nothing
        Else
            While i < materials.Length And Not bFound
                bFound = True
                bFound = bFound And If(IsNothing(name), True, materials(i).MaterialName.Equals(name))
                bFound = bFound And materials(i).Density = density
                bFound = bFound And materials(i).ZFactor = zfactor
                If Not bFound Then i += 1
            End While
            If bFound Then result = materials(i)
        End If
        Return result
    End Function

    ' finds all materials whose name starts with name and whose density and zfactor match
    Private Function findAllMaterial(ByVal name As String, ByVal density As Double, ByVal zfactor As Double) As MaterialType()
        Dim bFound As Boolean = False
        Dim i As Integer
        Dim result() As MaterialType = Nothing
        i = 0
        bFound = False
        If Not IsNothing(materials) Then
            While i < materials.Length
                bFound = True
                bFound = bFound And If(IsNothing(name), True, materials(i).MaterialName.StartsWith(name))
                bFound = bFound And If(IsNothing(density), True, materials(i).Density = density)
                bFound = bFound And If(IsNothing(zfactor), True, materials(i).ZFactor = zfactor)
                If bFound Then
                    ' The result grows one slot per match, so it is Nothing rather than an empty
                    ' array when nothing matches.
                    If IsNothing(result) Then
                        ReDim result(0)
                    Else
                        ReDim Preserve result(result.Length)
                    End If
                    result(result.Length - 1) = materials(i)
                End If
                i += 1
            End While
        End If
        Return result
    End Function

    ''' <summary>
    ''' Collects every material whose name starts with the given text, case-sensitively, in array
    ''' order, or Nothing when none do; a Nothing prefix takes them all. With UnitMat1 and UnitMat2
    ''' present, "UnitMat" returns both.
    ''' </summary>
    Private Function findMaterialLike(ByVal name As String) As MaterialType()
        Dim bFound As Boolean = False
        Dim i As Integer
        Dim result() As MaterialType = Nothing
        i = 0
        bFound = False
        If Not IsNothing(materials) Then
            While i < materials.Length
                bFound = If(IsNothing(name), True, materials(i).MaterialName.StartsWith(name))
                If bFound Then
                    If IsNothing(result) Then
                        ReDim result(0)
                    Else
                        ReDim Preserve result(result.Length)
                    End If
                    result(result.Length - 1) = materials(i)
                End If
                i += 1
            End While
        End If
        Return result
    End Function

    ''' <summary>
    ''' Replaces the arrays with the content of the current file. It skips to the first sqm160
    ''' element; each films or materials element inside it clears its array and rebuilds it from the
    ''' attributes of its child elements, ignoring unknown attributes and leaving absent ones at
    ''' their defaults. Entries must be self-closing: the inner loop stops at the first end tag,
    ''' which for self-closing entries is the closing tag of films or materials. A file without
    ''' sqm160 leaves both arrays as they were.
    ''' </summary>
    Private Sub DBReadTables()
        Dim item As FilmType
        Dim mat As MaterialType
        Try
            If Not IsNothing(dbRD) Then dbRD.Close()
            dbRD = New XmlTextReader(modUtil.DBFileName)
            ' With no resolver, references to external resources in the file are not fetched.
            dbRD.XmlResolver = Nothing
            Do While dbRD.Read()
                If dbRD.NodeType = XmlNodeType.Element AndAlso dbRD.Name.Equals("sqm160") Then
                    Exit Do
                End If
            Loop
            If dbRD.NodeType = XmlNodeType.Element AndAlso dbRD.Name.Equals("sqm160") Then
                While dbRD.Read()
                    If dbRD.NodeType = XmlNodeType.Element AndAlso dbRD.Name.Equals("films") Then
                        films = Nothing
                        ' Whitespace and comment nodes are neither elements nor text, so they are
                        ' skipped.
                        While dbRD.Read() And dbRD.NodeType <> XmlNodeType.EndElement
                            Select Case dbRD.NodeType
                                Case XmlNodeType.Element
                                    item = New FilmType
                                    If dbRD.HasAttributes Then
                                        While dbRD.MoveToNextAttribute
                                            Select Case dbRD.Name
                                                Case "name" : item.FilmName = dbRD.Value
                                                ' Numbers are parsed with the current culture,
                                                ' matching ToString in DBWriteTables on the same
                                                ' machine.
                                                Case "density" : item.Density = Double.Parse(dbRD.Value)
                                                Case "zfactor" : item.ZFactor = Double.Parse(dbRD.Value)
                                                Case "num" : item.FilmNum = Integer.Parse(dbRD.Value)
                                                Case "material" : item.Material = dbRD.Value
                                                Case "thick" : item.Thick = Double.Parse(dbRD.Value)
                                                Case "thicksp" : item.ThickSP = Double.Parse(dbRD.Value)
                                                Case "timesp" : item.TimeSP = Double.Parse(dbRD.Value)
                                                Case "tooling" : item.Tooling = Double.Parse(dbRD.Value)
                                                Case "sensavg" : item.SensAvg = Short.Parse(dbRD.Value)
                                            End Select
                                        End While
                                    End If
                                    ' addFilm places the film by its num attribute.
                                    addFilm(item)
                                Case XmlNodeType.Text
                                    Console.WriteLine(dbRD.Value)
                            End Select
                        End While
                    ElseIf dbRD.NodeType = XmlNodeType.Element AndAlso dbRD.Name.Equals("materials") Then
                        materials = Nothing
                        While dbRD.Read() And dbRD.NodeType <> XmlNodeType.EndElement
                            Select Case dbRD.NodeType
                                Case XmlNodeType.Element
                                    mat = New MaterialType
                                    If dbRD.HasAttributes Then
                                        While dbRD.MoveToNextAttribute
                                            Select Case dbRD.Name
                                                Case "name" : mat.MaterialName = dbRD.Value
                                                Case "density" : mat.Density = Double.Parse(dbRD.Value)
                                                Case "zfactor" : mat.ZFactor = Double.Parse(dbRD.Value)
                                            End Select
                                        End While
                                    End If
                                    addMaterial(mat)
                                Case XmlNodeType.Text
                                    Console.WriteLine(dbRD.Value)
                            End Select
                        End While
                    End If
                End While
            End If
            dbRD.Close()
        Catch ex As Exception
            If Not IsNothing(dbRD) Then dbRD.Close()
            ' A parse failure shows the exception text and keeps whatever entries were read before
            ' it.
            MsgBox(ex.ToString)
        End Try
        dbRD = Nothing
    End Sub

    Private Sub DBWriteAttribute(ByVal name As String, ByVal value As String)
        dbWR.WriteStartAttribute(name)
        dbWR.WriteValue(value)
        dbWR.WriteEndAttribute()
    End Sub

    Private Sub DBWriteElement(ByVal name As String, ByVal value As String)
        dbWR.WriteStartElement(name)
        dbWR.WriteString(value)
        dbWR.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Rewrites the whole current file from the arrays unless dbRO is set. The layout is the one
    ''' DBReadTables reads back: an sqm160 root holding a films element and a materials element,
    ''' each entry a self-closing element whose attributes carry its fields. Empty slots are
    ''' skipped. Any failure shows the exception text and closes the writer.
    ''' </summary>
    Private Sub DBWriteTables()
        Dim i As Integer
        Try
            If Not dbRO Then
                If Not IsNothing(dbWR) Then dbWR.Close()
                dbWR = New XmlTextWriter(modUtil.DBFileName, System.Text.Encoding.UTF8)
                dbWR.WriteRaw("<?xml version=""1.0"" encoding=""utf-8""?>")
                dbWR.WriteWhitespace(vbCrLf)
                ' Stamps the save time as a comment, which DBReadTables ignores.
                dbWR.WriteComment("Saving " & Now.ToLongDateString & " " & Now.ToLongTimeString)
                dbWR.WriteWhitespace(vbCrLf)
                dbWR.WriteStartElement("sqm160")
                dbWR.WriteWhitespace(vbCrLf & " ")
                dbWR.WriteStartElement("films")
                If Not IsNothing(films) AndAlso films.Length > 0 Then
                    For i = 0 To films.Length - 1
                        If Not IsNothing(films(i)) Then
                            dbWR.WriteWhitespace(vbCrLf & "  ")
                            dbWR.WriteStartElement("film")
                            ' num is written so addFilm can put the film back at index num - 1
                            ' when the file is read.
                            DBWriteAttribute("num", films(i).FilmNum.ToString)
                            DBWriteAttribute("name", films(i).FilmName)
                            DBWriteAttribute("material", films(i).Material)
                            DBWriteAttribute("density", films(i).Density.ToString)
                            DBWriteAttribute("thick", films(i).Thick.ToString)
                            DBWriteAttribute("zfactor", films(i).ZFactor.ToString)
                            DBWriteAttribute("tooling", films(i).Tooling.ToString)
                            DBWriteAttribute("thicksp", films(i).ThickSP.ToString)
                            DBWriteAttribute("timesp", films(i).TimeSP.ToString)
                            DBWriteAttribute("sensavg", films(i).SensAvg.ToString)
                            dbWR.WriteEndElement()
                        End If
                    Next i
                End If
                dbWR.WriteWhitespace(vbCrLf & " ")
                dbWR.WriteEndElement()
                dbWR.WriteWhitespace(vbCrLf & " ")
                dbWR.WriteStartElement("materials")
                If Not IsNothing(materials) AndAlso materials.Length > 0 Then
                    For i = 0 To materials.Length - 1
                        If Not IsNothing(materials(i)) Then
                            dbWR.WriteWhitespace(vbCrLf & "  ")
                            dbWR.WriteStartElement("material")
                            DBWriteAttribute("name", materials(i).MaterialName)
                            DBWriteAttribute("density", materials(i).Density.ToString)
                            DBWriteAttribute("zfactor", materials(i).ZFactor.ToString)
                            dbWR.WriteEndElement()
                        End If
                    Next i
                End If
                dbWR.WriteWhitespace(vbCrLf & " ")
                dbWR.WriteEndElement()
                dbWR.WriteWhitespace(vbCrLf)
                dbWR.WriteEndElement()
                dbWR.Flush()
                dbWR.Close()
            End If
        Catch ex As Exception
            If Not IsNothing(dbWR) Then dbWR.Close()
            MsgBox(ex.ToString)
        End Try
        dbWR = Nothing
    End Sub

    ''' <summary>
    ''' Turns the editing fields, film list and transfer buttons on or off together; cmdClose and
    ''' cmdDefaults are handled by the callers.
    ''' </summary>
    Private Sub enableControls(ByVal state As Boolean)
        cmdUpload.Enabled = state
        cmdDownload.Enabled = state
        cmdDownloadAll.Enabled = state
        cmdNewMat.Enabled = state
        txtParam_1.Enabled = state
        txtParam_2.Enabled = state
        txtParam_3.Enabled = state
        txtParam_4.Enabled = state
        txtParam_5.Enabled = state
        txtParam_6.Enabled = state
        dbcMaterial.Enabled = state
        valMinutes.Enabled = state
        valSeconds.Enabled = state
        chkSensAvg.Enabled = state
        lstDBFilms.Enabled = state
    End Sub

    ''' <summary>
    ''' Makes filename a fresh copy of defaultDB.xml from the program folder, then loads it with
    ''' DBOpen and DBReadTables. Returns True only when every step succeeded; any exception shows a
    ''' message and returns False.
    ''' </summary>
    Public Function DBCreate(ByVal filename As String) As Boolean
        Dim result As Boolean = False
        Try
            ' Any name ending in defaultDB.xml is refused, so the template itself is never
            ' deleted; this also refuses names such as mydefaultDB.xml.
            If Not filename.EndsWith("defaultDB.xml") Then
                If File.Exists(filename) Then
                    ' Read-only is cleared first so Delete can remove the old file.
                    File.SetAttributes(filename, File.GetAttributes(filename) And (Not FileAttributes.ReadOnly))
                    File.Delete(filename)
                End If
                File.Copy(My.Application.Info.DirectoryPath _
                        & "\defaultDB.xml", _
                          filename, True)
                ' Cleared again on the copy so later saves can rewrite it even when the template
                ' is read-only.
                File.SetAttributes(filename, File.GetAttributes(filename) And (Not FileAttributes.ReadOnly))
                modUtil.DBFileName = filename
                ' DBOpen finds the file present, so it reads and shows it rather than calling back
                ' into this method.
                DBOpen()
                DBReadTables()
                result = True
            Else
                MsgBox("""defaultDB.xml"" is reserved filename. Please choose another file or name")
            End If
        Catch ex As Exception
            MsgBox(filename & " can not be replaced. Please choose another file or name")
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Fills film slots 1 to 98 with a default film using material UserMat1, tooling 100, final
    ''' thickness 0.5, zero setpoints and sensor mask 1, then appends UserMat1 with density and Z
    ''' factor 1. films must already have at least 98 slots, and each addFilm call rewrites the
    ''' file.
    ''' </summary>
    Public Sub DBDefaultFill()
        Dim i As Integer
        For i = 1 To 98
            addFilm(i, "FILM " & i.ToString, "UserMat1", 100.0, 0.5, 0.0, 0, 1)
        Next i
        addMaterial(New MaterialType With {.MaterialName = "UserMat1", .Density = 1.0, .ZFactor = 1.0})
        addMaterial("UserMat1", 1.0, 1.0)
    End Sub

    ''' <summary>
    ''' Builds filename from the template and loads it; DBOpen runs after DBCreate's own load,
    ''' reading the new file again.
    ''' </summary>
    Public Sub DBNew(ByVal filename As String)
        DBCreate(filename)
        DBOpen()
    End Sub

    ''' <summary>
    ''' Copies the selected film into the fields: the time setpoint split into minutes and seconds,
    ''' the material combo and the six sensor checkboxes. Any exception, such as an empty list or
    ''' films being Nothing, ends up in the status text.
    ''' </summary>
    Public Sub ShowDBFilm()
        Dim value As Integer
        Dim material As MaterialType
        Dim matname As String
        Dim i As Integer
        Dim iSensAvg As Integer
        Dim itemState As CheckState
        Try
            mbLoading = True
            filmRow = lstDBFilms.SelectedIndex
            ' With nothing selected the first row is selected; that raises SelectedIndexChanged,
            ' which runs this method once more before the outer call goes on with row 0.
            If filmRow < 0 Then
                lstDBFilms.SelectedIndex = 0
                filmRow = 0
            End If
            ' The list position is used directly as the index into films, which matches only while
            ' the list holds one entry per slot from the start of the array.
            If (0 <= filmRow) And (filmRow < films.Length) Then
                film = films(filmRow)
            Else
                film = Nothing
            End If
            If Not IsNothing(film) Then
                txtParam_1.Text = film.FilmName
                txtParam_2.Text = film.Density.ToString()
                txtParam_4.Text = film.ZFactor.ToString()
                txtParam_5.Text = film.Thick
                txtParam_6.Text = film.ThickSP
                ' Seconds are rounded to a whole number; 125 seconds shows as 2 minutes 5 seconds.
                value = CType(film.TimeSP, Integer)
                valMinutes.Value = value \ 60
                valSeconds.Value = value Mod 60
                txtParam_3.Text = film.Tooling

                matname = film.Material
                material = findMaterial(matname)
                ' Clearing to -1 before picking the match makes SelectedIndexChanged fire even
                ' when this film uses the same material as the last one. So the material's density
                ' and Z factor are always copied into this film, and the file is rewritten. A
                ' material that is not in the list leaves the selection cleared and the film as it is.
                dbcMaterial.SelectedIndex = -1
                dbcMaterial.SelectedIndex = dbcMaterial.FindStringExact(matname)

                iSensAvg = film.SensAvg
                ' Bit n of SensAvg sets checkbox n for n = 0 to 5; SensAvg 5 (binary 101) checks
                ' items 0 and 2.
                i = &H1
                For value = 0 To 5
                    If (i And iSensAvg) = i Then
                        itemState = CheckState.Checked
                    Else
                        itemState = CheckState.Unchecked
                    End If
                    chkSensAvg.SetItemCheckState(value, itemState)
                    i = i << 1
                Next value
            End If
        Catch ex As Exception
            status.Text = "Unable to load all films"
        End Try
        Me.Refresh()
        ' mbLoading is cleared even after an error, since the exception is caught above.
        mbLoading = False
    End Sub

    Private Sub FilmTerms_Load(ByVal sender As Object, _
                     ByVal e As System.EventArgs) _
                     Handles MyBase.Load

        ' Gives films 99 slots so film numbers 1 to 99 can be stored by index; materials gets one
        ' empty slot until DBOpen reads the file.
        ReDim Preserve films(maxFilms - 1)
        ReDim materials(0)
        mbLoading = True
        mbPromptSave = False
        '<allow close button for design testing>
        cmdClose.Enabled = True
        '</allow close button for design testing>
        cmdUpload.Enabled = modComm.OnLine
        ' Transfer buttons work only with the instrument online.
        cmdDownloadAll.Enabled = modComm.OnLine
        cmdDownload.Enabled = modComm.OnLine
        cmdDefaults.Enabled = modComm.OnLine
        ' The main form and its update timer stay off while this window is open.
        frmMain.Enabled = False
        frmMain.tmrUpdate.Enabled = False
        ' DBOpen chooses or builds the file and fills the form.
        DBOpen()
        mbLoading = False
    End Sub

    ''' <summary>
    ''' Reads every film from the instrument into UploadData.xml beside the program. The current
    ''' file is first copied there, unless it is that file already, so the source file is not
    ''' changed; its materials are kept and its films are replaced by those read. Buttons stay
    ''' disabled during the work and come back at the end or on a copy failure.
    ''' </summary>
    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        Dim i As Integer
        myCursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        cmdClose.Enabled = False
        cmdUpload.Enabled = False
        cmdDownloadAll.Enabled = False
        cmdDownload.Enabled = False
        cmdDefaults.Enabled = False
        Try
            If modUtil.DBFileName <> My.Application.Info.DirectoryPath & "\UploadData.xml" Then
                If File.Exists(My.Application.Info.DirectoryPath & "\UploadData.xml") Then
                    File.Delete(My.Application.Info.DirectoryPath & "\UploadData.xml")
                End If
                File.Copy(modUtil.DBFileName, _
                          My.Application.Info.DirectoryPath & "\UploadData.xml", _
                          True)
                modUtil.DBFileName = My.Application.Info.DirectoryPath & "\UploadData.xml"
            End If
            DBOpen()
        Catch ex As System.Exception
            MsgBox("Access to database file denied. Can't complete request")
            cmdClose.Enabled = True
            cmdUpload.Enabled = True
            cmdDownloadAll.Enabled = True
            cmdDownload.Enabled = True
            cmdDefaults.Enabled = True
            Me.Cursor = myCursor
            Exit Sub
        End Try
        mbPromptSave = True
        films = Nothing
        lstDBFilms.Items.Clear()
        progress.Value = 0
        progress.Visible = True
        status.Text = "Reading SQM-160 Films"
        DBOpen()
        ' Cleared to 99 empty slots, dropping the films loaded from the copy; only films read from
        ' the instrument remain, each at index number - 1.
        ReDim films(maxFilms - 1)
        ' A failed read stops the loop; slots after it stay empty and are not listed.
        For i = 1 To modComm.LastFilm
            progress.Value = i * 100 / modComm.LastFilm
            If Get160Film(i, i) = 0 Then
                CommToDBFilm(i)
            Else
                MsgBox("Error reading Film number " & i, MsgBoxStyle.Critical, "Upload Error!")
                Exit For
            End If
        Next i
        ' Saves once more and refreshes the list and fields from the new arrays.
        DBWriteTables()
        DBFillForm()
        status.Text = ""
        progress.Visible = False
        ShowDBFilm()
        cmdClose.Enabled = True
        cmdUpload.Enabled = True
        cmdDownloadAll.Enabled = True
        cmdDownload.Enabled = True
        cmdDefaults.Enabled = True
        Me.Cursor = myCursor
    End Sub

    ''' <summary>
    ''' Sends list films 1 to the smaller of the list length and LastFilm to the same-numbered
    ''' instrument slots, then verifies them. Instrument slot i gets the film at list position i -
    ''' 1, not the film whose number is i.
    ''' </summary>
    Private Sub cmdDownloadAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownloadAll.Click
        Dim i As Integer
        enableControls(False)
        cmdClose.Enabled = False
        cmdDefaults.Enabled = False
        myCursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        ' A Shutter value of 1 stops the download with a message.
        If Shutter <> 1 Then
            progress.Value = 0
            progress.Visible = True
            status.Text = "Writing SQM-160 Films"
            Dim start As Integer
            Dim stop_ As Integer
            With lstDBFilms
                ' With 99 listed films and LastFilm 50, films 1 to 50 are sent.
                If .Items.Count > LastFilm Then
                    stop_ = LastFilm
                Else
                    stop_ = .Items.Count
                End If
                start = 1
                For i = start To stop_
                    ' Selecting the row first makes ShowDBFilm load the film, so the sensor
                    ' checkboxes DBFilmToComm reads belong to it.
                    .SelectedIndex = i - 1
                    progress.Value = i * 100 / (stop_ - start + 1)
                    DBFilmToComm(i, .SelectedItem)
                    ' Names with no film behind them are marked NotAFilm and not sent.
                    If CommFilm(i).FilmName <> "NotAFilm" Then
                        If Set160Film(i) Then
                            ' error setting up a film
                        End If
                    End If
                Next i
            End With
            status.Text = ""
            progress.Visible = False
            ' Clearing and then reselecting forces SelectedIndexChanged, so the first film's
            ' fields are reloaded.
            lstDBFilms.SelectedIndex = -1
            lstDBFilms.SelectedIndex = 0
            VerifyDownload(start, stop_)
            enableControls(OnLine)
            cmdClose.Enabled = True
            cmdDefaults.Enabled = True
            Me.Cursor = myCursor
        Else
            MsgBox("Please close shutter before downloading films.", _
                   MsgBoxStyle.OkOnly + _
                   MsgBoxStyle.Exclamation, _
                   "Shutter is opened!")
            enableControls(OnLine)
            cmdClose.Enabled = True
            cmdDefaults.Enabled = True
            Me.Cursor = myCursor
        End If
    End Sub

    ''' <summary>
    ''' Sends only the selected film: start and stop are both its one-based list position, so row 4
    ''' goes to instrument slot 5 and the progress bar shows 5 * 100 / 5 = 100.
    ''' </summary>
    Private Sub cmdDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDownload.Click
        ' Used to download the selected film
        Dim i As Integer
        myCursor = Me.Cursor
        Me.Cursor = Cursors.WaitCursor
        enableControls(False)
        cmdClose.Enabled = False
        cmdDefaults.Enabled = False
        If Shutter <> 1 Then
            progress.Value = 0
            progress.Visible = True
            status.Text = "Writing SQM-160 Films"
            Dim start As Integer
            Dim stop_ As Integer
            With lstDBFilms
                If .Items.Count > LastFilm Then
                    stop_ = LastFilm
                Else
                    stop_ = .Items.Count
                End If
                start = .SelectedIndex + 1
                stop_ = .SelectedIndex + 1
                For i = start To stop_
                    .SelectedIndex = i - 1
                    progress.Value = i * 100 / (stop_)
                    DBFilmToComm(i, .SelectedItem)
                    If CommFilm(i).FilmName <> "NotAFilm" Then
                        If Set160Film(i) Then
                            ' error setting up a film
                        End If
                    End If
                Next i
            End With
            status.Text = ""
            progress.Visible = False
            lstDBFilms.SelectedIndex = -1
            lstDBFilms.SelectedIndex = 0
            VerifyDownload(start, stop_)
            enableControls(OnLine)
            cmdClose.Enabled = True
            cmdDefaults.Enabled = True
            Me.Cursor = myCursor
        Else
            MsgBox("Please close shutter before downloading films.", _
                   MsgBoxStyle.OkOnly + _
                   MsgBoxStyle.Exclamation, _
                   "Shutter is opened!")
            enableControls(OnLine)
            cmdClose.Enabled = True
            cmdDefaults.Enabled = True
            Me.Cursor = myCursor
        End If
    End Sub

    ''' <summary>
    ''' Reads each film in the range back from the instrument and compares it with the database.
    ''' Films whose material is not found are skipped without a read. Each mismatch asks the user;
    ''' Cancel on any of them marks the download bad, and after the remaining checks for that film
    ''' the loop stops with that film selected. A failed read also stops it.
    ''' </summary>
    Private Sub VerifyDownload(ByVal StartFilm As Integer, ByVal EndFilm As Integer)
        Dim bBadDnload As Boolean
        Dim ifilm As Integer
        Dim iSensAvg As Integer
        progress.Value = 0
        progress.Visible = True
        status.Text = "Verifying SQM-160 Films"

        Dim mat As MaterialType
        With lstDBFilms
            For ifilm = StartFilm To EndFilm
                ' Selecting the row and calling ShowDBFilm sets film to the one being checked.
                .SelectedIndex = ifilm - 1
                ShowDBFilm()
                progress.Value = ifilm * 100 / EndFilm
                If films.Length > 0 Then
                    mat = findMaterial(film.Material)
                    material = mat
                    If Not IsNothing(mat) Then
                        ' Mask for the sensor comparison, matching DBFilmToComm: item 2 checked
                        ' sends all bits, so 127; otherwise only the low two bits, so 3. SensAvg
                        ' 13 (binary 1101) with item 2 unchecked is expected back as 1.
                        If CBool(chkSensAvg.GetItemCheckState(2)) Then
                            iSensAvg = 127
                        Else
                            iSensAvg = 3
                        End If
                        ' The film is read back into CommFilm(0) and compared with the values
                        ' loaded on the form. A failed read ends the check.
                        If Get160Film(ifilm, 0) <> 0 Then
                            MsgBox("Error reading Film number " & ifilm, MsgBoxStyle.Critical, "Verify Error!")
                            Exit For
                        End If
                        ' Names compare after trimming and upper-casing, since stored names are
                        ' padded to eight characters.
                        If UCase$(Trim$(CommFilm(0).FilmName)) <> _
                        UCase$(Trim$(film.FilmName)) Then
                            If VerifyError(ifilm, FILM_NAME, CommFilm(0).FilmName) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        ' Density and Z factor come from the material, not the film, and may
                        ' differ by up to 0.001; the other fields must match exactly.
                        If CompareNE(CommFilm(0).Density, mat.Density, 0.001) Then
                            If VerifyError(ifilm, FILM_DENSITY, CommFilm(0).Density) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If CommFilm(0).Tooling <> film.Tooling Then
                            If VerifyError(ifilm, FILM_TOOLING, CommFilm(0).Tooling) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If CompareNE(CommFilm(0).ZFactor, mat.ZFactor, 0.001) Then
                            If VerifyError(ifilm, FILM_ZFACTOR, CommFilm(0).ZFactor) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If CommFilm(0).Thick <> film.Thick Then
                            If VerifyError(ifilm, FILM_FINTHICK, CommFilm(0).Thick) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If CommFilm(0).ThickSP <> film.ThickSP Then
                            If VerifyError(ifilm, FILM_THICKSET, CommFilm(0).Thick) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If CommFilm(0).TimeSP <> film.TimeSP Then
                            If VerifyError(ifilm, FILM_TIMESP, CommFilm(0).TimeSP) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If CommFilm(0).SensAvg <> (film.SensAvg And iSensAvg) Then
                            If VerifyError(ifilm, FILM_SENSAVG, CommFilm(0).SensAvg) = vbCancel Then
                                bBadDnload = True
                            End If
                        End If
                        If bBadDnload Then
                            .SelectedIndex = ifilm - 1
                            Exit For
                        End If
                    End If
                End If
            Next ifilm
        End With
        status.Text = ""
        progress.Visible = False
    End Sub

    ''' <summary>
    ''' Treats two values as equal when they differ by at most the tolerance, ignoring the
    ''' tolerance's sign. With fuzz 0.001, 2.7001 and 2.7 are equal while 2.702 and 2.7 are not.
    ''' </summary>
    Public Function CompareEQ(ByVal larg As Double, ByVal rarg As Double, ByVal fuzz As Double) As Boolean
        Return Math.Abs(larg - rarg) <= Math.Abs(fuzz)
    End Function
    ''' <summary>
    ''' Returns the opposite of CompareEQ for the same arguments.
    ''' </summary>
    Public Function CompareNE(ByVal larg As Double, ByVal rarg As Double, ByVal fuzz As Double) As Boolean
        Return Math.Abs(larg - rarg) > Math.Abs(fuzz)
    End Function

    ''' <summary>
    ''' Shows which field of film Fn did not match and returns the MsgBox result, OK or Cancel.
    ''' Density and Z factor come from the material field, the others from film; an unknown field
    ''' code gives just the film number.
    ''' </summary>
    Private Function VerifyError(ByVal Fn As Integer, ByVal FP As Integer, ByVal BadVal As String) As Integer
        Dim sMsg As String
        sMsg = "Film #" & Fn & ": "
        Select Case FP
            Case FILM_NAME
                sMsg = sMsg & UCase$(film.FilmName)
            Case FILM_DENSITY
                sMsg = sMsg & "Valid Density values are .5 to 99.99" & Chr(13) & Chr(10) & "Density = " & material.Density
            Case FILM_TOOLING
                sMsg = sMsg & "Valid Tooling values are 10 to 399" & Chr(13) & Chr(10) & "Tooling = " & film.Tooling
            Case FILM_ZFACTOR
                sMsg = sMsg & "Valid ZFactor values are 0.1 to 9.99" & Chr(13) & Chr(10) & "ZFactor  = " & material.ZFactor
            Case FILM_FINTHICK
                sMsg = sMsg & "Valid Final Thickness values are 0 to 9999" & Chr(13) & Chr(10) & "Final Thickness = " & film.Thick
            Case FILM_THICKSET
                sMsg = sMsg & "Valid Thickness Setpoint values are 0 to 9999" & Chr(13) & Chr(10) & "Thickness Setpoint = " & film.ThickSP
            Case FILM_TIMESP
                sMsg = sMsg & "Time Setpoint = " & film.TimeSP
            Case FILM_SENSAVG
                sMsg = sMsg & "Sensor Average = " & film.SensAvg
        End Select
        sMsg = sMsg & " did not download."

        sMsg = sMsg & vbCrLf & vbCrLf & "Select Cancel to skip remaining download error checks."
        VerifyError = MsgBox(sMsg, MsgBoxStyle.OkCancel + _
                                        MsgBoxStyle.Information)
    End Function

    ''' <summary>
    ''' Rewrites the whole file from the arrays.
    ''' </summary>
    Private Sub cmdAddFilm_Click()
        Call DBWriteTables()
    End Sub

    ' Take a film from the database and put it in the commstructures
    Public Sub DBFilmToComm(ByVal FNum As Integer, ByVal FName As String)
        Dim mdata As MaterialType
        ' Any failing step is skipped silently, so CommFilm(FNum) may keep a mix of new and
        ' earlier values. A name that is not found marks the film "NotAFilm".
        On Error Resume Next

        ' The film is looked up by name, so the first film with that name is sent; it also becomes
        ' the shared film.
        film = findFilm(FName)
        If Not IsNothing(film) Then
            CommFilm(FNum).FilmNum = FNum
            CommFilm(FNum).FilmName = film.FilmName
            CommFilm(FNum).Tooling = film.Tooling
            CommFilm(FNum).Thick = film.Thick
            CommFilm(FNum).ThickSP = film.ThickSP
            CommFilm(FNum).TimeSP = film.TimeSP
            ' Item 2 checked sends all sensor bits; otherwise only the low two, with 0 turned into
            ' 1. SensAvg 6 (110) sends 2, and SensAvg 12 (1100) sends 1.
            If chkSensAvg.GetItemCheckState(2) Then
                CommFilm(FNum).SensAvg = film.SensAvg
            Else
                If (film.SensAvg And &H3) = 0 Then
                    CommFilm(FNum).SensAvg = 1
                Else
                    CommFilm(FNum).SensAvg = film.SensAvg And &H3
                End If
            End If
            ' Density and Z factor come from the film's material; 1 and 1 are sent when the
            ' material is missing.
            mdata = findMaterial(film.Material)
            If Not IsNothing(mdata) Then
                CommFilm(FNum).Density = mdata.Density
                CommFilm(FNum).ZFactor = mdata.ZFactor
            Else
                CommFilm(FNum).Density = 1
                CommFilm(FNum).ZFactor = 1
            End If
        Else
            'no film record
            CommFilm(FNum).FilmName = "NotAFilm"
        End If
    End Sub

    ' Take a film from the commstructures and put it in the database
    Public Sub CommToDBFilm(ByVal FNum As Integer)
        Dim Name As String
        Dim matl As MaterialType
        Dim mats() As MaterialType
        Dim usernum As Integer
        ' The material is matched on density and Z factor alone, so the first material with both
        ' values names the film whatever its name.
        matl = findMaterial(Nothing, CommFilm(FNum).Density, CommFilm(FNum).ZFactor)
        If Not IsNothing(matl) Then
            Name = matl.MaterialName
        Else
            ' New material names count existing names starting with UnitMat: with UnitMat1 and
            ' UnitMat2 present, the next is UnitMat3.
            mats = findMaterialLike("UnitMat")
            usernum = 1
            If Not IsNothing(mats) Then usernum = mats.Length + 1
            matl = New MaterialType
            matl.MaterialName = "UnitMat" & usernum.ToString.Trim
            matl.Density = CommFilm(FNum).Density
            matl.ZFactor = CommFilm(FNum).ZFactor
            addMaterial(matl)
            Name = "UnitMat" & usernum.ToString.Trim
            ' The append above adds the material; this call only saves.
            addMaterial(Name, CommFilm(FNum).Density, CommFilm(FNum).ZFactor)
        End If
        ' Stores the film at index FNum - 1, so films needs at least FNum slots; TimeSP is rounded
        ' to whole seconds. The film's density and Z factor are not stored, only its material
        ' name.
        addFilm(FNum, _
                CommFilm(FNum).FilmName, Name, CommFilm(FNum).Tooling, _
                CommFilm(FNum).Thick, CommFilm(FNum).ThickSP, _
                CType(CommFilm(FNum).TimeSP, Integer), _
                CommFilm(FNum).SensAvg)
    End Sub

    ''' <summary>
    ''' Stores the name typed for the selected film, fixed at eight characters by padding with
    ''' spaces and cutting: "Al" becomes "Al" plus six spaces and "Aluminium" becomes "Aluminiu". An
    ''' empty box is first filled with FILM and the film number.
    ''' </summary>
    Private Sub EditFilmName()
        Dim newName As String
        Dim irow As Integer
        If txtParam_1.Text = "" Then
            txtParam_1.Text = "FILM " & film.FilmNum
        End If
        newName = (txtParam_1.Text & "        ").Substring(0, 8)
        ' Names starting with NewFilm or equal to UnitFilm are refused, case-sensitively, and
        ' nothing is saved.
        If newName.Substring(0, 7) = "NewFilm" Or newName = "UnitFilm" Then
            MsgBox("UnitFilm and NewFilm cannot be used for" & vbCrLf & _
                   "film names. Please select another name.", _
                   MsgBoxStyle.Exclamation, _
                   "Invalid Film Name!")
            Exit Sub
        End If
        irow = lstDBFilms.SelectedIndex
        If irow >= 0 Then
            film.FilmName = newName
            films(irow).FilmName = newName
            UpdateFilm(irow)
        End If
        ' The list entry shows the padded name.
        lstDBFilms.Items.Item(irow) = newName
    End Sub

    ''' <summary>
    ''' Saves by rewriting the whole file; the row argument does not narrow what is written.
    ''' </summary>
    Sub UpdateFilm(ByVal row As Integer)
        Call DBWriteTables()
    End Sub

    ''' <summary>
    ''' Replaces slot filmnum - 1 with a new film built from the arguments and rewrites the file.
    ''' Density and Z factor stay at their defaults, since they come from the material. films must
    ''' already reach that slot.
    ''' </summary>
    Sub addFilm(ByVal filmnum As Integer, ByVal filmname As String, ByVal matname As String, _
                ByVal tooling As Double, ByVal endthick As Double, ByVal thickset As Double, _
                ByVal timeset As Integer, ByVal sensavg As Integer)
        If IsNothing(films(filmnum - 1)) Then
            films(filmnum - 1) = New FilmType
        End If
        films(filmnum - 1) = New FilmType
        With films(filmnum - 1)
            .FilmNum = filmnum
            .FilmName = filmname
            .Material = matname
            .Tooling = tooling
            .Thick = endthick
            .ThickSP = thickset
            .TimeSP = timeset
            .SensAvg = sensavg
        End With
        Call DBWriteTables()
    End Sub

    ''' <summary>
    ''' Only rewrites the file from the arrays as they stand.
    ''' </summary>
    Sub deleteAllFilms()
        Call DBWriteTables()
    End Sub

    ''' <summary>
    ''' Only rewrites the file from the arrays as they stand.
    ''' </summary>
    Sub DeleteFilm(ByVal row As Integer)
        Call DBWriteTables()
    End Sub

    ''' <summary>
    ''' Only saves; callers change the material in the array first.
    ''' </summary>
    Sub UpdateMaterial(ByVal name As String, ByVal density As Double, ByVal zfactor As Double)
        Call DBWriteTables()
    End Sub

    ''' <summary>
    ''' Only saves; the material must already be appended with the one-argument overload, as
    ''' cmdNewMat_Click and CommToDBFilm do before calling this.
    ''' </summary>
    Sub addMaterial(ByVal name As String, ByVal density As Double, ByVal zfactor As Double)
        Call DBWriteTables()
    End Sub

    ''' <summary>
    ''' Only rewrites the file from the arrays as they stand.
    ''' </summary>
    Sub DeleteMaterial(ByVal row As Integer)
        Call DBWriteTables()
    End Sub

    Private Sub txtParam_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParam_1.Leave
        EditFilmName()
    End Sub

    Private Sub txtParam_5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParam_5.Leave
        Dim irow As Integer
        Dim newValue As Double
        irow = lstDBFilms.SelectedIndex
        newValue = toDouble(txtParam_5.Text)
        If (0 <= newValue) And (newValue <= 9999) Then
            film.Thick = newValue
            films(irow).Thick = newValue
            UpdateFilm(irow)
        Else
            MsgBox("Valid Final Thickness values are 0 to 9999")
            txtParam_5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same rule and save path as the final thickness, applied to the thickness setpoint.
    ''' </summary>
    Private Sub txtParam_6_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParam_6.Leave
        Dim irow As Integer
        Dim newValue As Double
        irow = lstDBFilms.SelectedIndex
        newValue = toDouble(txtParam_6.Text)
        If (0 <= newValue) And (newValue <= 9999) Then
            film.ThickSP = newValue
            films(irow).ThickSP = newValue
            UpdateFilm(irow)
        Else
            MsgBox("Valid Thickness Setpoint values are 0 to 9999")
            txtParam_6.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Time setpoint is minutes times 60 plus seconds, so 2 and 5 store 125. This and the seconds
    ''' handler both read both controls, so leaving either saves the pair.
    ''' </summary>
    Private Sub valMinutes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles valMinutes.Leave
        Dim irow As Integer
        Dim nminute As Integer
        irow = lstDBFilms.SelectedIndex
        nminute = Convert.ToInt32(valMinutes.Value)
        Dim nsecond As Integer
        nsecond = Convert.ToInt32(valSeconds.Value)
        film.TimeSP = nminute * 60 + nsecond
        films(irow).TimeSP = nminute * 60 + nsecond
        UpdateFilm(irow)
    End Sub

    ''' <summary>
    ''' Same calculation as valMinutes_Leave, run when the seconds control loses focus.
    ''' </summary>
    Private Sub valSeconds_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles valSeconds.Leave
        Dim irow As Integer
        Dim nminute As Integer
        irow = lstDBFilms.SelectedIndex
        nminute = Convert.ToInt32(valMinutes.Value)
        Dim nsecond As Integer
        nsecond = Convert.ToInt32(valSeconds.Value)
        film.TimeSP = nminute * 60 + nsecond
        films(irow).TimeSP = nminute * 60 + nsecond
        UpdateFilm(irow)
    End Sub

    ''' <summary>
    ''' Tooling must be 10 to 399 inclusive; outside that range the box keeps focus and nothing is
    ''' saved.
    ''' </summary>
    Private Sub txtParam_3_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParam_3.Leave
        Dim irow As Integer
        Dim newValue As Double
        irow = lstDBFilms.SelectedIndex
        newValue = toDouble(txtParam_3.Text)
        If (10 <= newValue) And (newValue <= 399) Then
            film.Tooling = newValue
            films(irow).Tooling = newValue
            UpdateFilm(irow)
        Else
            MsgBox("Valid Tooling values are 10 to 399")
            txtParam_3.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Packs the six checkboxes into SensAvg, item n giving bit n, so items 0 and 2 give 5. With
    ''' none checked, item 0 is checked and 1 is stored, so a film keeps at least one sensor.
    ''' </summary>
    Private Sub chkSensAvg_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSensAvg.Leave
        Dim item As Integer
        Dim sum As Integer
        Dim irow As Integer
        sum = 0
        For item = 0 To 5
            If chkSensAvg.GetItemCheckState(item) = CheckState.Checked Then
                sum = ((1 << item) + sum)
            End If
        Next item
        If sum = 0 Then
            ' no valid bits. Emergency default
            sum = &H1
            chkSensAvg.SetItemCheckState(0, CheckState.Checked)
        End If
        irow = lstDBFilms.SelectedIndex
        film.SensAvg = CType(sum, Short)
        films(irow).SensAvg = CType(sum, Short)
        UpdateFilm(irow)
    End Sub

    ''' <summary>
    ''' Density must lie between MINDENSITY and DENS_MAX inclusive.
    ''' </summary>
    Private Sub txtParam_2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParam_2.Leave
        Dim newValue As Double
        newValue = toDouble(txtParam_2.Text)
        If (MINDENSITY <= newValue) And (newValue <= DENS_MAX) Then
            Dim item As Integer = dbcMaterial.SelectedIndex
            ' Density belongs to the selected material, so every film using it changes. The film's
            ' own Density field is left as it is, and holds the value only when its material is
            ' not in the list.
            If item < 0 Then
                films(filmRow).Density = newValue
                UpdateFilm(filmRow)
                Exit Sub
            End If
            ' The combo index is used as the materials index, which holds because DBFillForm adds
            ' items in array order.
            materials(item).Density = newValue
            UpdateMaterial(dbcMaterial.SelectedItem, newValue, toDouble(txtParam_4.Text))
        Else
            MsgBox("Valid Density values are 0.5 to 99.99")
            txtParam_2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same path as the density handler for the Z factor, bounded by ZFAC_MIN and ZFAC_MAX; with a
    ''' material selected, the material changes and every film using it follows.
    ''' </summary>
    Private Sub txtParam_4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParam_4.Leave
        Dim newValue As Double
        newValue = toDouble(txtParam_4.Text)
        If (ZFAC_MIN <= newValue) And (newValue <= ZFAC_MAX) Then
            Dim item As Integer = dbcMaterial.SelectedIndex
            If item < 0 Then
                films(filmRow).ZFactor = newValue
                UpdateFilm(filmRow)
                Exit Sub
            End If
            materials(item).ZFactor = newValue
            UpdateMaterial(dbcMaterial.SelectedItem, toDouble(txtParam_2.Text), newValue)
        Else
            MsgBox("Valid Z Factor values are 0.1 to 9.99")
            txtParam_4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Proposes new database.xml in the program folder; on OK DBNew copies the template there and
    ''' loads it. AddExtension appends .xml to a name typed without it.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim FileSelect As New SaveFileDialog
        With FileSelect
            .Filter = "DB Files (*.xml)|*.xml"
            .FilterIndex = 1
            .DefaultExt = "xml"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .FileName = "new database.xml"
            .CheckPathExists = True
            .AddExtension = True
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                DBNew(.FileName)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Re-enables the main form however this window closes; the update timer is restarted only by
    ''' cmdClose_Click.
    ''' </summary>
    Private Sub FilmTerms_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        frmMain.Enabled = True
    End Sub
End Class
