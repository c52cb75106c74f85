Imports System.IO

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents PanelAnzeige As System.Windows.Forms.Panel
    Friend WithEvents PictureBoxAnzeige As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TextBoxBildDateiname As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBildKeys As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxBildTitel As System.Windows.Forms.TextBox
    Friend WithEvents AusgeblendeteBilderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TooltipsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelHilfstexte As System.Windows.Forms.Panel
    Friend WithEvents BackgroundWorkerLaden As System.ComponentModel.BackgroundWorker

    Private Sub TextBoxBildDateiname_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim versuchcounter As Integer
        Dim db As System.IO.FileInfo


        ' The inner loop tries the rename up to three times and stops early once a try succeeds,
        ' which leaves the counter at zero. After repeated failures the user is asked whether to
        ' try again; answering No leaves the counter above zero.
        Do
            Do
                Try
                    If foto.Selekitert And TextBoxBildDateiname.Text <> "" Then
                        db = New System.IO.FileInfo(foto.SelectBild.Dateiname)
                        ' Renames only when the typed name differs from the current one and no
                        ' file of that name with the same extension already exists.
                        If db.Name <> TextBoxBildDateiname.Text & db.Extension And Not File.Exists(TextBoxBildDateiname.Text & db.Extension) Then
                            My.Computer.FileSystem.RenameFile(foto.SelectBild.Dateiname, TextBoxBildDateiname.Text & db.Extension)
                            ' RenameFile takes only the new name, so the stored full path is
                            ' rebuilt from the old directory.
                            foto.SelectBild.Dateiname = db.DirectoryName & "\" & TextBoxBildDateiname.Text & db.Extension
                            PictureBoxAnzeige.Refresh()
                        End If
                        ' Marked for saving even when no rename happened.
                        foto.SpeichernToDo = True
                    End If
                    versuchcounter = 0
                Catch ex As Exception
                    versuchcounter = versuchcounter + 1
                End Try
            Loop Until versuchcounter = 0 Or versuchcounter > 2
            If versuchcounter = 0 Then Exit Do
            If versuchcounter > 0 Then
                If MessageBox.Show("Der Zugriff auf die Datei wurde verweigert. Wollen Sie es erneut versuchen?", "Dateizugriffsfehler", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Do
            End If
        Loop
        If versuchcounter > 0 Then
            db = New System.IO.FileInfo(foto.SelectBild.Dateiname)
            ' The rename was given up, so the box shows the current name again without its
            ' extension. For example, "urlaub.jpg" has 10 characters, minus 4 for ".jpg", which
            ' gives "urlaub".
            TextBoxBildDateiname.Text = Strings.Left(db.Name, Len(db.Name) - Len(db.Extension))
        End If
    End Sub
    Private Sub TextBoxBildDateiname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub AusgeblendeteBilderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        My.Settings.AnsichtBilderAusgeblendet = Not My.Settings.AnsichtBilderAusgeblendet
        AusgeblendeteBilderToolStripMenuItem.Checked = My.Settings.AnsichtBilderAusgeblendet
        PictureBoxAnzeige.Refresh()
    End Sub

    Private Sub TextBoxBildTitel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bild As Classbild

        If foto.Selekitert Then
            ' Only typing by the user is copied to the pictures. Text set by code while the box
            ' has no focus leaves the selected pictures unchanged.
            If TextBoxBildTitel.Focused Then
                ' The text goes to every selected picture, not just the one shown.
                For Each bild In db.Bilderliste
                    If bild.Selektiert Then
                        bild.Titel = TextBoxBildTitel.Text
                    End If
                Next
                foto.SpeichernToDo = True
            End If
        End If
    End Sub

    Private Sub TextBoxBildKeys_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim bild As Classbild

        If foto.Selekitert Then
            If TextBoxBildKeys.Focused Then
                For Each bild In db.Bilderliste
                    If bild.Selektiert Then
                        bild.Key = TextBoxBildKeys.Text
                    End If
                Next
                foto.SpeichernToDo = True
            End If
        End If
    End Sub
    Private Sub FormMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The layout depends on the panel size, so it is recomputed after every resize.
        foto.PaintInit()
    End Sub


    Private Sub TooltipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The setting, the tooltip component, the menu check mark and the tool strip tooltips are
        ' kept in step.
        My.Settings.Tooltips = Not My.Settings.Tooltips
        ToolTip1.Active = My.Settings.Tooltips
        TooltipsToolStripMenuItem.Checked = My.Settings.Tooltips
        ToolStrip1.ShowItemToolTips = My.Settings.Tooltips
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim bild As Classbild
        Dim fotografik As Bitmap
        Dim rechteck As Rectangle
        Dim hoch, quer As Single
        Dim faktor As Single


        ' Each page prints the first picture still flagged Bearbeiten and then clears its flag.
        ' Printing ends once no flag is left.
        e.HasMorePages = False
        For Each bild In db.Bilderliste
            If bild.Bearbeiten Then
                bild.Bearbeiten = False
                fotografik = New Bitmap(bild.Dateiname)
                ' Portrait pictures are turned a quarter turn so every picture prints in landscape
                ' shape.
                If fotografik.Width < fotografik.Height Then fotografik.RotateFlip(RotateFlipType.Rotate90FlipNone)
                rechteck = New Rectangle()
                rechteck.Height = e.PageBounds.Height
                rechteck.Width = e.PageBounds.Width
                hoch = Math.Max(e.PageSettings.PrintableArea.X, e.PageBounds.Height - e.PageSettings.PrintableArea.X - e.PageSettings.PrintableArea.Width)
                quer = Math.Max(e.PageSettings.PrintableArea.Y, e.PageBounds.Width - e.PageSettings.PrintableArea.Y - e.PageSettings.PrintableArea.Height)
                rechteck.Height = CInt(rechteck.Height - (hoch * 2 + 2))
                rechteck.Width = CInt(rechteck.Width - (quer * 2 + 2))
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                If e.PageSettings.HardMarginX > 0 Or e.PageSettings.HardMarginY > 0 Then
                    ' Shifts drawing by the hard margins so rectangle coordinates count from the
                    ' page edge rather than from the printable area.
                    e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
                End If

                ' Keeps the picture's aspect ratio. A 4000x3000 picture gives a factor of 1.333,
                ' so a height of 1000 allows a width of 1333.
                faktor = CSng(fotografik.Width / fotografik.Height)
                If e.PageSettings.PrintableArea.Height / e.PageSettings.PrintableArea.Width > faktor Then
                    rechteck.Width = CInt(rechteck.Height * faktor)
                Else
                    rechteck.Height = CInt(rechteck.Width / faktor)
                End If
                ' Integer division centres the picture on the page.
                rechteck.X = e.PageBounds.Width \ 2 - rechteck.Width \ 2
                rechteck.Y = e.PageBounds.Height \ 2 - rechteck.Height \ 2
                e.Graphics.DrawImage(fotografik, rechteck)
                If e.PageSettings.HardMarginX > 0 Or e.PageSettings.HardMarginY > 0 Then
                    e.Graphics.DrawRectangle(Pens.Black, rechteck)
                End If
                Exit For
            End If
        Next
        ' Another page is requested only while some picture still carries the flag.
        For Each bild In db.Bilderliste
            If bild.Bearbeiten Then
                e.HasMorePages = True
                Exit For
            End If
        Next
    End Sub


    Private Sub OfflineBestellenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.Bestellen()
    End Sub


    Private Sub FreischaltenLizenzcodesEingebenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.Freischalten()
    End Sub


    Private Sub BestellinformationPreiseToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.Preisübersicht()
    End Sub

    Private Sub VollversionBestellenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.Bestellschein()
    End Sub

    Private Sub PanelAnzeige_DragDrop(sender As Object, e As DragEventArgs)
        Dim kopier As String
        kopier = CStr(e.Data.GetData(DataFormats.Text))
        Try
            ' Only drags whose text is "FotoMove" move a picture. Any exception from the move is
            ' ignored.
            If kopier = "FotoMove" Then
                foto.MovePosition(e.X, e.Y)
            End If

        Catch ex As Exception

        End Try
    End Sub


    Private Sub PanelAnzeige_DragEnter(sender As Object, e As DragEventArgs)
        Dim kopier As String
        kopier = CStr(e.Data.GetData(DataFormats.Text))
        If kopier = "FotoMove" Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub PanelAnzeige_MouseWheel(sender As Object, e As MouseEventArgs)

    End Sub


    Private Sub PanelAnzeige_Scroll(sender As Object, e As ScrollEventArgs)
        PanelAnzeige.Focus()
    End Sub


    Private Sub ToolStripButtonSuchen_Click(sender As Object, e As EventArgs)
        menü.Suchen()
    End Sub

    Private Sub ToolStripButtonDiashow_Click(sender As Object, e As EventArgs)
        menü.diashow()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(sender As Object, e As EventArgs)
        menü.speichern()
    End Sub


    Private Sub CheckBoxAnzeigeHilfe_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs)
        ' Turns the help texts off whatever the check state is.
        My.Settings.Hilfstexte = False
        PanelHilfstexte.Visible = False
    End Sub

    Private Sub BackgroundWorkerSpeichern_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)
        ' Saves only when a target path was set.
        If db.PfadSpeichernXML <> "" Then
            db.speichern()
        End If
    End Sub

    Private Sub BackgroundWorkerSpeichern_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' Clearing the path keeps a later run from saving again until a new path is set.
        db.PfadSpeichernXML = ""
    End Sub
    Private Sub AlbumverzeichnisAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Process.Start(foto.Datenverzeichnis)
    End Sub
    Private Sub BackgroundWorkerLaden_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs)
        Dim backgroundWorker As System.ComponentModel.BackgroundWorker
        Dim ds As DataSet
        Dim z As Integer
        Dim zeile As DataRow
        Dim dateiname As String
        Dim bild As Classbild
        Dim bildneu As Boolean

        Try
            backgroundWorker = CType(sender, System.ComponentModel.BackgroundWorker)
            ds = New DataSet
            z = 0
            ' First pass: thumbnails stored in the cache file are copied to matching pictures.
            ' Pictures are matched by full file name with a linear search.
            If System.IO.File.Exists(db.Pfad & "\SYDENOR-ThumbImg.xml") Then
                ds.ReadXml(db.Pfad & "\SYDENOR-ThumbImg.xml")
                For Each zeile In ds.Tables(0).Rows
                    dateiname = sf.GetRow(zeile, "Name")
                    z = 0
                    Do Until z = db.Bilderliste.Count
                        bild = db.Bilderliste.Item(z)
                        If bild.Dateiname = dateiname Then
                            ' A cached thumbnail never replaces one already loaded.
                            If IsNothing(bild.BildJpgByte) Then
                                bild.DatumGeändert = zeile.Item("DatumLetzteÄnderung")
                                ' The cached bytes are used only when the stored date equals the
                                ' file's last access time. Otherwise the bytes stay empty and the
                                ' second pass creates a new thumbnail.
                                If bild.DatumGeändert = System.IO.File.GetLastAccessTime(bild.Dateiname) Then
                                    If Not IsDBNull(zeile.Item("Bild")) Then bild.BildJpgByte = zeile.Item("Bild")
                                    ' The form is told to repaint only for pictures with X2 above
                                    ' zero. The list index travels as UserState.
                                    If bild.X2 > 0 Then backgroundWorker.ReportProgress(1, z)
                                End If
                            End If
                            Exit Do
                        Else
                            bild = Nothing
                            If BackgroundWorkerLaden.CancellationPending Then
                                Exit Do
                            Else
                                z = z + 1
                            End If
                        End If
                    Loop
                    If BackgroundWorkerLaden.CancellationPending Then Exit For
                Next
            End If
            ' Second pass: creates thumbnails for pictures that still lack bytes. Hidden pictures
            ' are skipped unless hidden pictures are shown. The whole list is scanned again until
            ' a pass creates nothing new, so pictures added in the meantime are picked up.
            Do
                bildneu = False
                z = 0
                Do Until z >= db.Bilderliste.Count
                    If BackgroundWorkerLaden.CancellationPending Then Exit Do
                    bild = db.Bilderliste.Item(z)
                    If IsNothing(bild.BildJpgByte) And (Not bild.Ausgeblendet Or AusgeblendeteBilderToolStripMenuItem.Checked) Then
                        Dim thumb As New Classbild
                        thumb = foto.CreateThumbBild200(bild.Dateiname)
                        bild.Bild = CType(thumb.Bild.Clone, Image)
                        bild.Breite = thumb.Breite
                        bild.Höhe = thumb.Höhe
                        bild.DatumGeändert = thumb.DatumGeändert
                        bild.BildJpgByte = db.ImageToBytes(bild.Bild)

                        bildneu = True
                        If bild.X2 > 0 Then
                            backgroundWorker.ReportProgress(1, z)
                        End If
                    End If
                    bild = Nothing
                    z = z + 1
                Loop
                If Not bildneu Then Exit Do
            Loop
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorkerLaden_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        Dim bild As Classbild
        Dim bildteilen As Rectangle

        Try
            bild = db.Bilderliste.Item(CInt(e.UserState))
            ' Bytes are turned into an image here, on the form's thread, only when no image exists
            ' yet.
            If IsNothing(bild.Bild) And Not IsNothing(bild.BildJpgByte) Then bild.Bild = db.BytesToImage(bild.BildJpgByte)
            If Not IsNothing(bild.Bild) Then
                ' Repaints only the area of this thumbnail, centred in its cell plus a 10 pixel
                ' offset. With Bildgröße 200 and a width of 150, X is bild.X + 100 - 75 + 10,
                ' which is bild.X + 35.
                bildteilen.X = bild.X + (foto.Bildgröße \ 2) - (bild.Bild.Width \ 2) + 10
                bildteilen.Y = bild.Y + (foto.Bildgröße \ 2) - (bild.Bild.Height \ 2) + 10
                bildteilen.Width = bild.Bild.Width
                bildteilen.Height = bild.Bild.Height
                PictureBoxAnzeige.Invalidate(bildteilen)
            End If
            bild = Nothing
        Catch ex As Exception

        End Try
    End Sub

    Private Sub BackgroundWorkerLaden_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim cancel As Object = e.Cancelled

        PictureBoxAnzeige.Refresh()
    End Sub

    Private Sub ToolStripButtonwSchiebenOben_Click(sender As Object, e As EventArgs)
        menü.schiebenoben()
    End Sub


    Private Sub ToolStripButtonSchiebenUnten_Click(ByVal sender As Object, ByVal e As EventArgs)
        menü.schiebenunten()
    End Sub


    Private Sub BildUmEinPositionNachObenVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        menü.schiebenoben()
    End Sub

    Private Sub BildUmEinePostionNachUntenVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        menü.schiebenunten()
    End Sub

    Private Sub BildAnDenAnfangVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        menü.schiebeAnfang()
    End Sub

    Private Sub BildAnDasEndeVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        menü.schiebeEnde()
    End Sub

    Private Sub AlleBilderMarkierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        foto.SelektiereAlleBilder()
    End Sub
    Private Sub BildSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.speichern()
    End Sub

    Private Sub VideoAnsehenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.videoAnsehen()
    End Sub

    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs)
        foto.PaintInit()
    End Sub

    Private Sub SortiereAlleBilderNachDatumToolStripMenuItem_Click(sender As Object, e As EventArgs)
        db.SortierenDatum()
        ' After sorting, positions must be recalculated or the pictures would be drawn in their
        ' old order.
        foto.PaintInit()
    End Sub

    Private Sub AnsichtAktualisierenToolStripMenuItem_Click(sender As Object, e As EventArgs)
        menü.ansichtAktualisieren()
    End Sub

    Private Sub OptionenToolStripMenuItem1_Click(sender As Object, e As EventArgs)
        menü.Optionen()
    End Sub
End Class
