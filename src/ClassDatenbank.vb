' Keeps the picture list of the current folder and keeps it in step with the disk and with two XML
' catalogues in that folder. SetPath first hands the old folder to a save, then sets Pfad, reads
' SYDENOR-Thumb.xml through Laden (LadenBilder then merges in SYDENOR-ThumbImg.xml by file name),
' and runs check on the first visit of a folder. SpeichernStarten copies Bilderliste into
' BilderlisteSpeichern and sets PfadSpeichernXML before it starts BackgroundWorkerSpeichern.
' speichern writes the catalogues from that copy into PfadSpeichernXML. Laden and SpeichernStarten
' wait on PfadSpeichernXML, so it marks a save that is still running. Suchen instead fills the
' list with matches from every catalogue under the album root.
Imports System.io
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Collections.ObjectModel


Public Class ClassDatenbank

    ''' <summary>
    ''' The pictures of the folder in Pfad, or the search hits after Suchen; check, Laden, Suchen
    ''' and MovePosition all change it.
    ''' </summary>
    Public Bilderliste As New List(Of Classbild)
    ''' <summary>
    ''' A copy made by Clone, so a save writes a fixed list while Bilderliste goes on changing.
    ''' speichern clears it after each save.
    ''' </summary>
    Public BilderlisteSpeichern As New List(Of Classbild)
    ''' <summary>
    ''' speichern needs tables named Bilder and Bitmap in it, with the columns it fills. Both are
    ''' emptied at the end of every speichern call, so rows never carry over into the next file.
    ''' </summary>
    Public DsSpeichernXML As New DataSet
    Public DsLadenXML As New DataSet
    Private m_Pfad As String
    Private m_PfadSpeichernXML As String
    ''' <summary>
    ''' Folders that check has already finished. A folder is added only after a check without an
    ''' exception, so a failed check runs again on the next visit.
    ''' </summary>
    Public CheckPath As New List(Of String)
    ' The message of the last save whose catalogue could not be written, else empty.
    Public SpeichernFehler As String = ""

    Public Property Pfad() As String
        Get
            Return m_Pfad
        End Get
        Set(ByVal value As String)
            ' The first matching rule sets foto.Status, and the order decides ties: MyPictures
            ' wins even when it is also the import folder. A path that matches no rule leaves the
            ' status as it was. For example, a path that contains #SYDENOR-Fotosort# becomes
            ' Album, and check then scans only its top level.
            m_Pfad = value
            If m_Pfad = My.Computer.FileSystem.SpecialDirectories.MyPictures Then foto.Status = ClassFoto.MyStatus.EigeneDatein : Exit Property
            If m_Pfad = My.Settings.VerzeichnisEinlesen And Not My.Settings.VerzeichnisEinlesenStandard Then foto.Status = ClassFoto.MyStatus.EigeneDatein : Exit Property
            If m_Pfad = foto.Datenverzeichnis & "\Eingelesene Bilder" Then foto.Status = ClassFoto.MyStatus.Verzeichnis : Exit Property
            If m_Pfad = foto.Datenverzeichnis & "\Sammelordner" Then foto.Status = ClassFoto.MyStatus.Sammelordner : Exit Property
            If InStr(m_Pfad, "#SYDENOR-Fotosort#") Then foto.Status = ClassFoto.MyStatus.Album : Exit Property
        End Set
    End Property

    Public Property PfadSpeichernXML() As String
        Get
            Return m_PfadSpeichernXML
        End Get
        Set(ByVal value As String)
            m_PfadSpeichernXML = value
        End Set
    End Property

#Region "Check"

    ''' <summary>
    ''' Matches Bilderliste against the files on disk. Found entries are marked Checked and unknown
    ''' files are added. Entries that are still unchecked, or whose file is gone, are then removed.
    ''' Laden sets Checked to False on every loaded entry, and that is how the deletions are found.
    ''' </summary>
    Private Sub check()

        Dim allesgefunden As Boolean
        ' True only if no catalogue entries were loaded. Only then is the list sorted at the end,
        ' so an order that was saved and loaded is kept.
        If Bilderliste.Count = 0 Then allesgefunden = True

        Try

            Dim dateien As ReadOnlyCollection(Of String)
            Dim D_auf_platte As New Collection(Of String)
            ' The folder is created so that GetFiles has something to list. If creating it fails,
            ' GetFiles throws and the outer Catch reports the error.
            If Not My.Computer.FileSystem.DirectoryExists(Pfad) Then
                Try
                    My.Computer.FileSystem.CreateDirectory(Pfad)
                Catch ex As Exception
                End Try
            End If
            If foto.Status = ClassFoto.MyStatus.Album Then
                dateien = My.Computer.FileSystem.GetFiles(Pfad, FileIO.SearchOption.SearchTopLevelOnly, foto.wildcards)
            Else
                dateien = My.Computer.FileSystem.GetFiles(Pfad, FileIO.SearchOption.SearchAllSubDirectories, foto.wildcards)
            End If

            ' With the EigeneDatein status, every path that contains the Datenverzeichnis setting
            ' text is left out of the scan.
            For Each d As String In dateien
                If foto.Status = ClassFoto.MyStatus.EigeneDatein Then
                    If InStr(d, My.Settings.Datenverzeichnis) = 0 Then D_auf_platte.Add(d)
                Else
                    D_auf_platte.Add(d)
                End If
            Next

            FormFortschritt.ProgressBar1.Maximum = D_auf_platte.Count
            FormFortschritt.Label1.Text = "Suche nach veränderten Dateien"
            FormFortschritt.ButtonAbbruch.Visible = False

            If dateien.Count > 20 Then FormFortschritt.Show()
            FormFortschritt.Label2.Text = "Checke Dateien"
            For Each p_Datei As String In D_auf_platte
                FormFortschritt.Erhöhe()
                If foto.Status <> ClassFoto.MyStatus.EigeneDatein Or InStr(p_Datei, My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & My.Settings.Datenverzeichnis) = 0 Then
                    Dim gefunden As Boolean = False
                    For Each d In Bilderliste
                        If d.Dateiname = p_Datei Then
                            gefunden = True
                            d.Checked = True
                            ' In MyPictures, a picture inside its data subfolder is marked
                            ' unchecked again, so the removal pass below drops it from the list.
                            If Pfad = My.Computer.FileSystem.SpecialDirectories.MyPictures Then
                                If InStr(d.Dateiname, My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & My.Settings.Datenverzeichnis) > 0 Then
                                    d.Checked = False
                                End If
                            End If
                            Exit For
                        End If
                    Next
                    If Not gefunden Then
                        FormFortschritt.Erhöhe()
                        Dim neuesBild As New Classbild
                        neuesBild.Dateiname = p_Datei
                        ' Datum is the earlier of the last-write time and the creation time. For
                        ' example, a file copied today keeps its older write time, because the
                        ' copy's creation time is later.
                        neuesBild.Datum = File.GetLastWriteTime(p_Datei)
                        If File.GetCreationTime(p_Datei) < neuesBild.Datum Then
                            neuesBild.Datum = File.GetCreationTime(p_Datei)
                        End If
                        ' A new entry starts with no key and no thumbnail. Checked is True, so the
                        ' removal pass keeps it, and SpeichernToDo makes sure the addition is
                        ' saved.
                        neuesBild.Key = ""
                        neuesBild.Bild = Nothing
                        neuesBild.Checked = True
                        If Pfad = My.Computer.FileSystem.SpecialDirectories.MyPictures Then
                            If InStr(neuesBild.Dateiname, My.Computer.FileSystem.SpecialDirectories.MyPictures & "\" & My.Settings.Datenverzeichnis) = 0 Then
                                Bilderliste.Add(neuesBild)
                                foto.SpeichernToDo = True
                            End If
                        Else
                            Bilderliste.Add(neuesBild)
                            foto.SpeichernToDo = True
                        End If
                    End If
                    ' Stops the scan but not the removal passes. Loaded entries whose files were
                    ' not reached yet are still unchecked, so those passes remove them.
                    If foto.AbbruchBildersuche Then Exit For
                End If
            Next

            'Suche nach gelöschten Dateien
            Dim rausgeflogen As Boolean = False
            ' Removing from a List invalidates its For Each enumerator. So each pass removes one
            ' entry, leaves the loop and starts over, until a pass removes nothing.
            Do
                rausgeflogen = False
                For Each d In Bilderliste
                    If Not d.Checked Then
                        Bilderliste.Remove(d)
                        rausgeflogen = True
                        foto.SpeichernToDo = True
                        Exit For
                    End If
                Next
                If Not rausgeflogen Then Exit Do
            Loop

            ' This pass also drops entries that are still checked but whose file no longer exists
            ' on disk.
            Do
                rausgeflogen = False
                For Each d In Bilderliste
                    If Not IO.File.Exists(d.Dateiname) Then
                        Bilderliste.Remove(d)
                        rausgeflogen = True
                        foto.SpeichernToDo = True
                        Exit For
                    End If
                Next
                If Not rausgeflogen Then Exit Do
            Loop
            foto.AbbruchBildersuche = False
            CheckPath.Add(Pfad)
        Catch ex As Exception
            sf.Fehler(ex.Message, "DatenbankCheck")
        End Try
        ' Runs after the Try, so the progress form also closes after an error.
        FormFortschritt.Close()

        If allesgefunden Then Bilderliste.Sort()
    End Sub

#End Region

#Region "Pfad"

    ''' <summary>
    ''' "suchen" is the search pseudo-path: it is not loaded and not checked. Pfad is set before
    ''' Laden because Laden reads Pfad and the setter sets the status that check needs. An empty
    ''' Pfad, meaning no folder yet, skips the save.
    ''' </summary>
    Public Sub SetPath(ByVal path As String)
        If Pfad <> "" Then SpeichernStarten()
        Pfad = path
        If path <> "suchen" Then
            Laden()
            If CheckPath.Count > 0 Then
                Dim checked As Boolean = False
                For Each p As String In CheckPath
                    If p = Pfad Then
                        checked = True
                        Exit For
                    End If
                Next
                If Not checked Then
                    check()
                End If
            Else
                check()
            End If
        End If
    End Sub

#End Region

#Region "Speichern"

    ''' <summary>
    ''' Both flags come from the caller, so a save writes only the parts that were marked as
    ''' changed. SpeichernFehler is reset first and ends up holding only this save's catalogue
    ''' error.
    ''' </summary>
    Public Sub speichern(ByVal SpeichernToDo As Boolean, ByVal SpeichernBilderToDo As Boolean)
        SpeichernFehler = ""
        If Pfad <> "suchen" Then
            If SpeichernToDo Then
                Try
                    Dim anzahlBilder As Integer
                    ' Rows go into the shared dataset table, and the whole table then replaces the
                    ' file on disk.
                    Dim dt As DataTable = DsSpeichernXML.Tables("Bilder")
                    For Each datei As Classbild In BilderlisteSpeichern
                        anzahlBilder += 1
                        Dim r As DataRow = dt.NewRow
                        r.Item("Name") = datei.Dateiname
                        r.Item("Titel") = datei.Titel
                        r.Item("Key") = datei.Key
                        r.Item("Datum") = datei.Datum
                        r.Item("Ausgeblendet") = datei.Ausgeblendet
                        ' Thumbnails go into SYDENOR-Thumb.xml only for the first 12 pictures.
                        ' The counter runs 1..12 before the test fails.
                        If anzahlBilder < 13 And Not IsNothing(datei.Bild) Then
                            r.Item("Bild") = ImageToBytes(datei.Bild)
                        End If
                        r.Item("Breite") = datei.Breite
                        r.Item("Höhe") = datei.Höhe
                        dt.Rows.Add(r)
                    Next
                    dt = Nothing
                    ' WriteSchema stores the column types in the file, so ReadXml in Laden gets
                    ' the Datum and Boolean columns back as typed values.
                    DsSpeichernXML.Tables("Bilder").WriteXml(PfadSpeichernXML & "\SYDENOR-Thumb.xml", XmlWriteMode.WriteSchema)
                Catch ex As Exception
                    ' A catalogue whose folder the user has deleted is not missed.
                    If My.Computer.FileSystem.DirectoryExists(PfadSpeichernXML) Then SpeichernFehler = ex.Message
                End Try
            End If

            Try
                If SpeichernBilderToDo Then
                    Dim dt As DataTable = DsSpeichernXML.Tables("Bitmap")
                    For Each datei As Classbild In BilderlisteSpeichern
                        ' Hidden pictures and pictures without an image are left out of
                        ' SYDENOR-ThumbImg.xml.
                        If Not datei.Ausgeblendet And Not IsNothing(datei.Bild) Then
                            Dim r As DataRow = dt.NewRow
                            r.Item("Name") = datei.Dateiname
                            r.Item("DatumLetzteÄnderung") = datei.DatumGeändert
                            If Not IsNothing(datei.BildJpgByte) Then r.Item("Bild") = datei.BildJpgByte
                            dt.Rows.Add(r)
                        End If
                    Next
                    dt = Nothing
                    DsSpeichernXML.Tables("Bitmap").WriteXml(PfadSpeichernXML & "\SYDENOR-ThumbImg.xml", XmlWriteMode.WriteSchema)
                End If
            Catch ex As Exception
            End Try
            ' The copy is cleared even if writing failed, so a failed save is not retried from
            ' this copy.
            BilderlisteSpeichern.Clear()
        End If

        DsSpeichernXML.Tables("Bilder").Clear()
        DsSpeichernXML.Tables("Bitmap").Clear()

    End Sub

#End Region

#Region "Laden"

    Private Sub Laden()
        Try
            Bilderliste.Clear()
            ' Waits, while keeping the UI responsive, as long as a save is still writing this same
            ' folder. This keeps Laden from reading a catalogue that is only half written.
            While Pfad = PfadSpeichernXML
                My.Application.DoEvents()
            End While
            If File.Exists(Pfad & "\SYDENOR-Thumb.xml") Then
                Dim ds As New DataSet
                ds.ReadXml(Pfad & "\SYDENOR-Thumb.xml")
                ' Only the first table of the file is read. Each entry starts unchecked so that
                ' check can find deleted files.
                For Each drow As DataRow In ds.Tables(0).Rows
                    Dim bild As New Classbild
                    bild.Dateiname = sf.GetRow(drow, "Name")
                    bild.Titel = sf.GetRow(drow, "Titel")
                    bild.Key = sf.GetRow(drow, "Key")
                    bild.Datum = drow.Item("Datum")
                    bild.Ausgeblendet = drow.Item("Ausgeblendet")
                    If Not IsDBNull(drow.Item("Bild")) Then bild.BildJpgByte = drow.Item("Bild")
                    ' The thumbnail is decoded from the stored bytes. BytesToImage gives Nothing
                    ' for fewer than 10 bytes, which leaves the entry without an image.
                    If Not IsNothing(bild.BildJpgByte) Then bild.Bild = db.BytesToImage(bild.BildJpgByte)
                    bild.Breite = drow.Item("Breite")
                    bild.Höhe = drow.Item("Höhe")
                    bild.Checked = False
                    Bilderliste.Add(bild)
                Next
                ' SYDENOR-ThumbImg.xml is read only when SYDENOR-Thumb.xml exists, and only after
                ' the list is filled, because it adds data to existing entries.
                LadenBilder()
            End If
        Catch ex As Exception
            sf.Fehler(ex.Message, "DbLaden")
        End Try
    End Sub

    ''' <summary>
    ''' Each row goes to the first entry with the same file name. Rows with no match are skipped.
    ''' BildJpgByte may be replaced here, but the Bild decoded in Laden stays as it is.
    ''' </summary>
    Private Sub LadenBilder()
        Try
            If File.Exists(Pfad & "\SYDENOR-ThumbImg.xml") Then
                Dim ds As New DataSet
                ds.ReadXml(Pfad & "\SYDENOR-ThumbImg.xml")
                For Each drow As DataRow In ds.Tables(0).Rows
                    Dim name As String = sf.GetRow(drow, "Name")
                    For Each bild As Classbild In Bilderliste
                        If bild.Dateiname = name Then
                            bild.DatumGeändert = drow.Item("DatumLetzteÄnderung")
                            If Not IsDBNull(drow.Item("Bild")) Then bild.BildJpgByte = drow.Item("Bild")
                            Exit For
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            sf.Fehler(ex.Message, "DbLadeBilder")
        End Try
    End Sub

#End Region

#Region "Bild Convert"

    Public Function ImageToBytes(ByVal Img As Image) As Byte()
        ' Schreibt Bild in den Stream
        Dim ms As New MemoryStream
        ' Always encodes as JPEG, whatever format the image came from.
        Img.Save(ms, ImageFormat.Jpeg)
        Return ms.GetBuffer()
    End Function

    Public Function BytesToImage(ByVal ByteArray() As Byte) As Image
        ' Arrays shorter than 10 bytes are treated as having no image.
        If ByteArray.Length < 10 Then Return Nothing
        ' Baut Bild aus dem Bytestream wieder zusammen
        Dim ms As New MemoryStream(ByteArray)
        ' The stream is left open because Image.FromStream needs it for as long as the image is in
        ' use.
        Return Image.FromStream(ms)
    End Function

#End Region

#Region "Moveposition"

    ''' <summary>
    ''' Moves the entry at index von to index nach, where nach counts in the list after the removal.
    ''' For example, with A,B,C,D and von=1, nach=3, the list becomes A,C,D,B. The moved entry is a
    ''' clone and is marked selected.
    ''' </summary>
    Public Sub MovePosition(ByVal von As Integer, ByVal nach As Integer)
        If von <> nach Then
            Dim bild As Classbild = Bilderliste.Item(von).Clone
            bild.Selektiert = True
            Bilderliste.Remove(Bilderliste.Item(von))
            Bilderliste.Insert(nach, bild)
        End If
    End Sub

#End Region

#Region "Suchen"

    ''' <summary>
    ''' Replaces the list with pictures from all SYDENOR-Thumb.xml files under the album root. A
    ''' picture matches when its title or key contains the search text, ignoring case. An empty
    ''' search term turns that test off. For example, "strand" matches the title "Am Strand".
    ''' </summary>
    Public Sub Suchen(ByVal titel As String, ByVal key As String)

        Dim durchsucht As Integer

        Try
            Bilderliste.Clear()
            foto.Verzeichnis = "suchen"

            Dim Dateien As ReadOnlyCollection(Of String)
            If My.Settings.VerzeichnisAlbumStandard Then
                Dateien = My.Computer.FileSystem.GetFiles(My.Computer.FileSystem.SpecialDirectories.MyPictures, FileIO.SearchOption.SearchAllSubDirectories, "SYDENOR-Thumb.xml")
            Else
                Dateien = My.Computer.FileSystem.GetFiles(My.Settings.VerzeichnisAlbum, FileIO.SearchOption.SearchAllSubDirectories, "SYDENOR-Thumb.xml")
            End If

            FormSuchen.LabelDurchsucht.Text = "Durchsucht: " & CStr(durchsucht)
            FormSuchen.LabelGefunden.Text = "Gefunden: " & CStr(Bilderliste.Count)


            For Each datei As String In Dateien
                If IO.File.Exists(datei) Then
                    Dim ds As New DataSet
                    ds.ReadXml(datei)
                    For Each drow As DataRow In ds.Tables(0).Rows
                        durchsucht += 1

                        FormSuchen.LabelDurchsucht.Text = "Durchsucht: " & CStr(durchsucht)

                        Dim bild As New Classbild
                        bild.Dateiname = sf.GetRow(drow, "Name")
                        bild.Titel = sf.GetRow(drow, "Titel")
                        bild.Key = sf.GetRow(drow, "Key")
                        If (titel <> "" And InStr(LCase(bild.Titel), LCase(titel)) > 0) _
                        Or (key <> "" And InStr(LCase(bild.Key), LCase(key))) > 0 Then
                            ' Hits whose picture file no longer exists are left out.
                            If IO.File.Exists(bild.Dateiname) Then
                                bild.Datum = drow.Item("Datum")
                                bild.Ausgeblendet = drow.Item("Ausgeblendet")
                                If Not IsDBNull(drow.Item("Bild")) Then bild.BildJpgByte = drow.Item("Bild")
                                bild.Breite = drow.Item("Breite")
                                bild.Höhe = drow.Item("Höhe")
                                bild.Checked = False
                                ' When the entry has no image, the thumbnail is built from the
                                ' picture file itself rather than from the catalogue bytes.
                                If IsNothing(bild.Bild) Then bild.Bild = foto.CreateThumbBild200(bild.Dateiname).Bild
                                Bilderliste.Add(bild)
                                FormSuchen.LabelGefunden.Text = "Gefunden: " & CStr(Bilderliste.Count)
                            End If
                        End If

                        ' A status of -1 on the search form ends both loops. DoEvents lets the
                        ' form's labels and its cancel button respond between rows.
                        If FormSuchen.status = -1 Then Exit For
                        My.Application.DoEvents()
                    Next
                End If
                If FormSuchen.status = -1 Then Exit For
            Next

        Catch ex As Exception
            sf.Fehler(ex.Message, "DbSuchen")
        End Try

    End Sub

#End Region

#Region "Sort"

    ''' <summary>
    ''' Uses Classbild's own ordering. The save flag makes the new order persist, and PaintInit
    ''' shows it.
    ''' </summary>
    Public Sub SortierenDatum()
        db.Bilderliste.Sort()
        foto.SpeichernToDo = True
        foto.PaintInit()
    End Sub

    ''' <summary>
    ''' Copies the list entries into the save copy, so later adds, removes and moves in Bilderliste
    ''' do not change the list being saved.
    ''' </summary>
    Public Sub Clone()
        BilderlisteSpeichern.Clear()
        For Each i In Bilderliste
            BilderlisteSpeichern.Add(i)
        Next
    End Sub

#End Region

#Region "Bildverarbeitung"

    ''' <summary>
    ''' The loader is cancelled in every case, but it is waited for only for a real folder. Then any
    ''' earlier save must finish, shown by an empty PfadSpeichernXML, so only one save runs at a
    ''' time.
    ''' </summary>
    Public Sub SpeichernStarten()
        If FormMain.BackgroundWorkerLaden.IsBusy Then FormMain.BackgroundWorkerLaden.CancelAsync()
        If Pfad <> "suchen" Then
            While FormMain.BackgroundWorkerLaden.IsBusy
                My.Application.DoEvents()
            End While

            If foto.SpeichernToDo Or foto.SpeichernBilderToDo Then
                While db.PfadSpeichernXML <> ""
                    My.Application.DoEvents()
                End While
                ' The copy and the folder are set before the worker starts. The worker reads them,
                ' and Laden waits on that folder.
                db.Clone()
                db.PfadSpeichernXML = Pfad
                ' The save takes the folder's flags along, so the flags that the next folder sets
                ' stay for that folder.
                FormMain.BackgroundWorkerSpeichern.RunWorkerAsync(New Boolean() {foto.SpeichernToDo, foto.SpeichernBilderToDo})
                foto.SpeichernToDo = False
                foto.SpeichernBilderToDo = False
            End If
        End If
    End Sub

#End Region

End Class
