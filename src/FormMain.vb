' Runs the main window of a picture album program. Menu, toolbar, tree, drag and drop and keyboard
' events are mostly forwarded to foto and menü, while window layout and view options live in
' My.Settings, restored in FormMain_Load and written back in FormMain_FormClosing. Thumbnails are
' filled in by BackgroundWorkerLaden in two passes: first cached bytes from the XML catalogue
' under db.Pfad, then newly made thumbnails for pictures still lacking bytes. Each progress report
' carries a list index, so the form's thread decodes and repaints only that picture's area. Edits
' in the detail boxes change the selected pictures and set foto.SpeichernToDo, and closing or
' renaming an album waits until BackgroundWorkerSpeichern is idle. Printing puts one marked
' picture on each page until no marked picture is left.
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

    Private Sub TextBoxBildDateiname_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBildDateiname.LostFocus
        Dim versuchcounter As Integer
        Dim datei As System.IO.FileInfo


        ' The outer loop repeats the three-try round for as long as the user answers Yes.
        Do
            Do
                Try
                    If foto.Selektiert And TextBoxBildDateiname.Text <> "" Then
                        datei = New System.IO.FileInfo(foto.SelectBild.Dateiname)
                        ' Nothing is renamed if the name is unchanged or a file of the new name
                        ' already exists in the same folder. The picture is still marked as
                        ' needing to be saved.
                        If datei.Name <> TextBoxBildDateiname.Text & datei.Extension And Not File.Exists(datei.DirectoryName & "\" & TextBoxBildDateiname.Text & datei.Extension) Then
                            My.Computer.FileSystem.RenameFile(foto.SelectBild.Dateiname, TextBoxBildDateiname.Text & datei.Extension)
                            foto.SelectBild.Dateiname = datei.DirectoryName & "\" & TextBoxBildDateiname.Text & datei.Extension
                            PictureBoxAnzeige.Refresh()
                        End If
                        foto.SpeichernToDo = True
                    End If
                    ' Reached only when the try block ran without an exception, so a counter of
                    ' zero means success.
                    versuchcounter = 0
                Catch ex As Exception
                    versuchcounter = versuchcounter + 1
                End Try
            Loop Until versuchcounter = 0 Or versuchcounter > 2
            If versuchcounter = 0 Then Exit Do
            If versuchcounter > 0 Then
                If MessageBox.Show("Der Zugriff auf die Datei wurde verweigert. Wollen Sie es erneut versuchen?", "Dateizugriffsfehler", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Do
                ' Each retry gets three tries again.
                versuchcounter = 0
            End If
        Loop
        ' A counter above zero here means the user said No, so the box shows the real name again:
        ' "urlaub.jpg" is 10 characters minus 4 for ".jpg", which gives "urlaub".
        If versuchcounter > 0 Then
            datei = New System.IO.FileInfo(foto.SelectBild.Dateiname)
            TextBoxBildDateiname.Text = Strings.Left(datei.Name, Len(datei.Name) - Len(datei.Extension))
        End If
    End Sub
    Private Sub TextBoxBildDateiname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBildDateiname.TextChanged

    End Sub

    Private Sub AusgeblendeteBilderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AusgeblendeteBilderToolStripMenuItem.Click
        ' The setting decides, and the menu check only mirrors it. The thumbnail loader reads the
        ' item's Checked state to decide whether hidden pictures get thumbnails.
        My.Settings.AnsichtBilderAusgeblendet = Not My.Settings.AnsichtBilderAusgeblendet
        AusgeblendeteBilderToolStripMenuItem.Checked = My.Settings.AnsichtBilderAusgeblendet
        ' Shown or hidden pictures change the pages, so the layout is computed again.
        foto.PaintInit()
    End Sub

    ''' <summary>
    ''' The typed title goes to every selected picture in db.Bilderliste, not just to the one shown.
    ''' </summary>
    Private Sub TextBoxBildTitel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBildTitel.TextChanged
        Dim bild As Classbild

        If foto.Selektiert Then
            ' Only changes made while the box has the focus are written, so setting Text from code
            ' while another control is focused changes no picture.
            If TextBoxBildTitel.Focused Then
                For Each bild In db.Bilderliste
                    If bild.Selektiert Then
                        bild.Titel = TextBoxBildTitel.Text
                    End If
                Next
                foto.SpeichernToDo = True
            End If
        End If
    End Sub

    Private Sub TextBoxBildKeys_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxBildKeys.TextChanged
        Dim bild As Classbild

        If foto.Selektiert Then
            ' Same rule as for the title: only focused typing reaches the selected pictures, and
            ' each of them gets the same key text.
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
    Private Sub FormMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        foto.PaintInit()
    End Sub


    Private Sub TooltipsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TooltipsToolStripMenuItem.Click
        ' A single setting drives the form's ToolTip, the menu check and the toolbar's own item
        ' tips, so all three switch together.
        My.Settings.Tooltips = Not My.Settings.Tooltips
        ToolTip1.Active = My.Settings.Tooltips
        TooltipsToolStripMenuItem.Checked = My.Settings.Tooltips
        ToolStrip1.ShowItemToolTips = My.Settings.Tooltips
    End Sub

    ''' <summary>
    ''' Prints the first picture in db.Bilderliste whose Bearbeiten flag is set and clears that
    ''' flag, so each page call uses up one picture. The second loop asks for another page while any
    ''' flagged picture remains. If none is flagged, the page stays empty and printing stops.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim bild As Classbild
        Dim fotografik As Bitmap
        Dim rechteck As Rectangle
        Dim hoch, quer As Single
        Dim faktor As Single
        ' Mono leaves PrintableArea empty; the page bounds stand in for it.
        Dim bereich As RectangleF = e.PageSettings.PrintableArea
        If bereich.IsEmpty Then bereich = e.PageBounds


        e.HasMorePages = False
        For Each bild In db.Bilderliste
            If bild.Bearbeiten Then
                bild.Bearbeiten = False
                fotografik = New Bitmap(bild.Dateiname)
                ' Portrait pictures are turned a quarter turn, so the width is never smaller than
                ' the height from here on and faktor is at least 1.
                If fotografik.Width < fotografik.Height Then fotografik.RotateFlip(RotateFlipType.Rotate90FlipNone)
                rechteck = New Rectangle()
                rechteck.Height = e.PageBounds.Height
                rechteck.Width = e.PageBounds.Width
                ' The box starts as the whole page. It loses the larger of the two gaps in hoch
                ' (height) or quer (width) twice, plus 2, so both ends of each axis keep the same
                ' margin.
                hoch = Math.Max(bereich.X, e.PageBounds.Height - bereich.X - bereich.Width)
                quer = Math.Max(bereich.Y, e.PageBounds.Width - bereich.Y - bereich.Height)
                rechteck.Height = CInt(rechteck.Height - (hoch * 2 + 2))
                rechteck.Width = CInt(rechteck.Width - (quer * 2 + 2))
                e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                ' With hard margins the printer's origin sits inside the paper. Shifting it back
                ' by the margins makes the PageBounds-based position below count from the paper
                ' edge.
                If e.PageSettings.HardMarginX > 0 Or e.PageSettings.HardMarginY > 0 Then
                    e.Graphics.TranslateTransform(-e.PageSettings.HardMarginX, -e.PageSettings.HardMarginY)
                End If

                faktor = CSng(fotografik.Width / fotografik.Height)
                ' Fits the picture into the box by its proportions. Example: box 1000 by 700,
                ' picture 3000 by 2000 (faktor 1.5), printable area 1000 wide and 700 high (ratio
                ' 0.7 is not above 1.5). The width stays 1000 and the height becomes 1000 / 1.5 =
                ' 667.
                If bereich.Height / bereich.Width > faktor Then
                    rechteck.Width = CInt(rechteck.Height * faktor)
                Else
                    rechteck.Height = CInt(rechteck.Width / faktor)
                End If
                ' Centres the box on the page with integer division: a page 1100 wide and a box
                ' 1000 wide give X = 550 - 500 = 50.
                rechteck.X = e.PageBounds.Width \ 2 - rechteck.Width \ 2
                rechteck.Y = e.PageBounds.Height \ 2 - rechteck.Height \ 2
                e.Graphics.DrawImage(fotografik, rechteck)
                ' Releases the bitmap, and with it the picture file it was read from, right after
                ' drawing.
                fotografik.Dispose()
                If e.PageSettings.HardMarginX > 0 Or e.PageSettings.HardMarginY > 0 Then
                    e.Graphics.DrawRectangle(Pens.Black, rechteck)
                End If
                ' Exit For keeps it at one picture per page; the remaining flags are left for the
                ' next PrintPage call.
                Exit For
            End If
        Next
        For Each bild In db.Bilderliste
            If bild.Bearbeiten Then
                e.HasMorePages = True
                Exit For
            End If
        Next
    End Sub


    Private Sub OfflineBestellenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OfflineBestellenToolStripMenuItem.Click
        menü.Bestellen()
    End Sub


    Private Sub FreischaltenLizenzcodesEingebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FreischaltenLizenzcodesEingebenToolStripMenuItem.Click
        menü.Freischalten()
    End Sub


    Private Sub BestellinformationPreiseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BestellinformationPreiseToolStripMenuItem.Click
        menü.Preisübersicht()
    End Sub

    Private Sub VollversionBestellenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VollversionBestellenToolStripMenuItem.Click
        menü.Bestellschein()
    End Sub

    ''' <summary>
    ''' Handles drops on both the panel and the picture box. Only the "FotoMove" text that
    ''' PictureBoxAnzeige_MouseMove puts on the drag is acted on. The screen coordinates e.X and e.Y
    ''' go to foto.MovePosition unchanged, and any exception from the move is caught without a
    ''' message.
    ''' </summary>
    Private Sub PanelAnzeige_DragDrop(sender As Object, e As DragEventArgs) Handles PanelAnzeige.DragDrop, PictureBoxAnzeige.DragDrop
        Dim kopier As String
        kopier = CStr(e.Data.GetData(DataFormats.Text))
        Try
            If kopier = "FotoMove" Then
                foto.MovePosition(e.X, e.Y)
            End If

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Other drag data keeps the default effect of none, so it cannot be dropped on the view.
    ''' </summary>
    Private Sub PanelAnzeige_DragEnter(sender As Object, e As DragEventArgs) Handles PanelAnzeige.DragEnter, PictureBoxAnzeige.DragEnter
        Dim kopier As String
        kopier = CStr(e.Data.GetData(DataFormats.Text))
        If kopier = "FotoMove" Then
            e.Effect = DragDropEffects.Move
        End If
    End Sub

    Private Sub PanelAnzeige_MouseWheel(sender As Object, e As MouseEventArgs) Handles PanelAnzeige.MouseWheel

    End Sub


    Private Sub PanelAnzeige_Scroll(sender As Object, e As ScrollEventArgs) Handles PanelAnzeige.Scroll
        ' Moving the focus to the panel raises LostFocus on a detail box being edited, which
        ' commits a pending rename before the view moves.
        PanelAnzeige.Focus()
    End Sub


    Private Sub ToolStripButtonSuchen_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSuchen.Click
        menü.Suchen()
    End Sub

    Private Sub ToolStripButtonDiashow_Click(sender As Object, e As EventArgs) Handles ToolStripButtonDiashow.Click
        menü.diashow()
    End Sub

    Private Sub ToolStripButtonSpeichern_Click(sender As Object, e As EventArgs) Handles ToolStripButtonSpeichern.Click
        menü.speichern()
    End Sub


    ''' <summary>
    ''' Any change of the box, checked or not, hides the help panel and turns the setting off.
    ''' FormMain_Load shows the panel only while the setting is on.
    ''' </summary>
    Private Sub CheckBoxAnzeigeHilfe_CheckedChanged_1(ByVal sender As Object, ByVal e As EventArgs) Handles CheckBoxAnzeigeHilfe.CheckedChanged
        My.Settings.Hilfstexte = False
        PanelHilfstexte.Visible = False
    End Sub

    Private Sub BackgroundWorkerSpeichern_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerSpeichern.DoWork
        ' Runs db.speichern with the first two elements of the worker's argument, and only while
        ' db.PfadSpeichernXML is not empty.
        If db.PfadSpeichernXML <> "" Then
            db.speichern(e.Argument(0), e.Argument(1))
        End If
    End Sub

    Private Sub BackgroundWorkerSpeichern_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerSpeichern.RunWorkerCompleted
        ' Runs on the form's thread after the save. It clears db.PfadSpeichernXML and reports any
        ' text left in db.SpeichernFehler under the caption "Speichern".
        db.PfadSpeichernXML = ""
        If db.SpeichernFehler <> "" Then sf.Fehler(db.SpeichernFehler, "Speichern")
    End Sub
    Private Sub AlbumverzeichnisAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlbumverzeichnisAnzeigenToolStripMenuItem.Click
        ' Process.Start hands the folder path to the shell, which opens it in the system's file
        ' window.
        Process.Start(foto.Datenverzeichnis)
    End Sub
    ''' <summary>
    ''' Fills in thumbnails off the form's thread. The first pass takes bytes from
    ''' SYDENOR-ThumbImg.xml under db.Pfad. The second pass makes thumbnails for every picture still
    ''' without bytes. Each finished picture with bild.X2 &gt; 0 is reported by its list index to
    ''' ProgressChanged. Cancellation is checked for each list entry, and any exception ends the
    ''' whole load silently.
    ''' </summary>
    Private Sub BackgroundWorkerLaden_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorkerLaden.DoWork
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
            If System.IO.File.Exists(db.Pfad & "\SYDENOR-ThumbImg.xml") Then
                ds.ReadXml(db.Pfad & "\SYDENOR-ThumbImg.xml")
                ' For each catalogue row, the list is searched from the start for the picture with
                ' the same full file name, so the cost grows with rows times pictures.
                For Each zeile In ds.Tables(0).Rows
                    dateiname = sf.GetRow(zeile, "Name")
                    z = 0
                    Do Until z = db.Bilderliste.Count
                        bild = db.Bilderliste.Item(z)
                        If bild.Dateiname = dateiname Then
                            ' Only pictures without bytes take cached data, so bytes already
                            ' present are never replaced by the catalogue.
                            If IsNothing(bild.BildJpgByte) Then
                                bild.DatumGeändert = zeile.Item("DatumLetzteÄnderung")
                                ' The cached bytes are used only when the stored date equals the
                                ' file's last write time. Otherwise the bytes stay empty and the
                                ' second pass creates a new thumbnail.
                                If bild.DatumGeändert = System.IO.File.GetLastWriteTime(bild.Dateiname) Then
                                    ' A row with an empty Bild cell leaves the bytes at Nothing,
                                    ' so the second pass makes that thumbnail.
                                    If Not IsDBNull(zeile.Item("Bild")) Then bild.BildJpgByte = zeile.Item("Bild")
                                    If bild.X2 > 0 Then backgroundWorker.ReportProgress(1, z)
                                End If
                            End If
                            ' Stops at the first picture with that name; a second list entry with
                            ' the same name is not filled from this row.
                            Exit Do
                        Else
                            bild = Nothing
                            ' A cancel ends the scan for this row, and the check after the loop
                            ' then ends the row loop too.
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
            ' Sweeps the whole list again after every sweep that made a new thumbnail, and stops
            ' after a sweep that made none. Count is read anew each time, so pictures added during
            ' loading are still covered.
            Do
                bildneu = False
                z = 0
                Do Until z >= db.Bilderliste.Count
                    If BackgroundWorkerLaden.CancellationPending Then Exit Do
                    bild = db.Bilderliste.Item(z)
                    ' Hidden pictures are skipped unless the menu shows hidden pictures. Both
                    ' sides of And are always evaluated.
                    If IsNothing(bild.BildJpgByte) And (Not bild.Ausgeblendet Or AusgeblendeteBilderToolStripMenuItem.Checked) Then
                        ' Copies the new thumbnail's image, size and change date into the list
                        ' entry; the image is cloned, so the entry does not share the loader's
                        ' bitmap.
                        Dim thumb As Classbild = foto.CreateThumbBild200(bild.Dateiname)
                        bild.Bild = CType(thumb.Bild.Clone, Image)
                        bild.Breite = thumb.Breite
                        bild.Höhe = thumb.Höhe
                        bild.DatumGeändert = thumb.DatumGeändert
                        ' Encodes the loader's own copy: the form's thread may already draw bild.Bild,
                        ' and libgdiplus does not guard one image used by two threads.
                        bild.BildJpgByte = db.ImageToBytes(thumb.Bild)

                        ' Setting bildneu makes the outer loop run one more full sweep.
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

    ''' <summary>
    ''' Runs on the form's thread for each report; UserState is the picture's list index. Cached
    ''' bytes are decoded into an image here, and only the area of that thumbnail is invalidated.
    ''' Any exception is caught, and then nothing is repainted for that report.
    ''' </summary>
    Private Sub BackgroundWorkerLaden_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorkerLaden.ProgressChanged
        Dim bild As Classbild
        Dim bildteilen As Rectangle

        Try
            bild = db.Bilderliste.Item(CInt(e.UserState))
            If IsNothing(bild.Bild) And Not IsNothing(bild.BildJpgByte) Then bild.Bild = db.BytesToImage(bild.BildJpgByte)
            If Not IsNothing(bild.Bild) Then
                ' Centres the thumbnail in its cell of size foto.Bildgröße, 10 pixels in from the
                ' cell position. Example: X 0, Bildgröße 200, width 150 gives 0 + 100 - 75 + 10 =
                ' 35.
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

    Private Sub BackgroundWorkerLaden_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorkerLaden.RunWorkerCompleted
        ' A full repaint at the end also covers pictures whose report was skipped, and loads that
        ' were cancelled or ended by an exception.
        PictureBoxAnzeige.Refresh()
    End Sub

    Private Sub ToolStripButtonwSchiebenOben_Click(sender As Object, e As EventArgs) Handles ToolStripButtonwSchiebenOben.Click
        menü.schiebenoben()
    End Sub


    Private Sub ToolStripButtonSchiebenUnten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonSchiebenUnten.Click
        menü.schiebenunten()
    End Sub


    Private Sub BildUmEinPositionNachObenVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BildUmEinPositionNachObenVerschiebenToolStripMenuItem.Click
        menü.schiebenoben()
    End Sub

    Private Sub BildUmEinePostionNachUntenVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BildUmEinePostionNachUntenVerschiebenToolStripMenuItem.Click
        menü.schiebenunten()
    End Sub

    Private Sub BildAnDenAnfangVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BildAnDenAnfangVerschiebenToolStripMenuItem.Click
        menü.schiebeAnfang()
    End Sub

    Private Sub BildAnDasEndeVerschiebenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BildAnDasEndeVerschiebenToolStripMenuItem.Click
        menü.schiebeEnde()
    End Sub

    Private Sub AlleBilderMarkierenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AlleBilderMarkierenToolStripMenuItem.Click
        foto.SelektiereAlleBilder()
    End Sub
    Private Sub BildSpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BildSpeichernToolStripMenuItem.Click
        menü.speichern()
    End Sub

    Private Sub VideoAnsehenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VideoAnsehenToolStripMenuItem.Click
        menü.videoAnsehen()
    End Sub

    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        foto.PaintInit()
    End Sub

    Private Sub SortiereAlleBilderNachDatumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SortiereAlleBilderNachDatumToolStripMenuItem.Click
        ' A new sort order changes every position, so the layout is computed again right after.
        db.SortierenDatum()
        foto.PaintInit()
    End Sub

    Private Sub AnsichtAktualisierenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnsichtAktualisierenToolStripMenuItem.Click
        menü.ansichtAktualisieren()
    End Sub

    Private Sub OptionenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles OptionenToolStripMenuItem1.Click
        menü.Optionen()
    End Sub

    Private Sub FormMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' ModuleInit.main runs first, before any setting is applied to the controls or foto is set
        ' up.
        ModuleInit.main()
        ClientSize = My.Settings.FormMainSize
        SplitContainer1.SplitterDistance = My.Settings.SplitterBilder
        SplitContainer2.SplitterDistance = My.Settings.SplitterAlbum
        ToolTip1.Active = My.Settings.Tooltips
        TooltipsToolStripMenuItem.Checked = My.Settings.Tooltips
        ToolStrip1.ShowItemToolTips = My.Settings.Tooltips
        AusgeblendeteBilderToolStripMenuItem.Checked = My.Settings.AnsichtBilderAusgeblendet
        PanelHilfstexte.Visible = My.Settings.Hilfstexte
        ' Mono drops the Name of nodes read from resources; MoveAlbum compares it.
        For Each node As TreeNode In TreeViewUngeordnet.Nodes
            node.Name = node.Text
        Next
        ' foto.Init runs after the tree nodes have their names, and nothing is selected at start.
        foto.Init()
        foto.Selektiert = False

        ' Lizenz throws on stored values of the wrong length, which counts as a refusal.
        Try
            ' The result of sf.Lizenz with the three stored values decides between the full
            ' version and the start window with advertising.
            sf.vollversion = sf.Lizenz(My.Settings.Rechnungsnummer, My.Settings.Key, My.Settings.Code)
        Catch ex As Exception
            sf.vollversion = False
        End Try
        If sf.vollversion Then
            foto.Vollversion = True
        Else
            ' In the other case the start window is shown, the first ad is put on screen and
            ' TimerWerbung starts rotating the ads.
            sf.WartezeitStartfenster = My.Settings.WartezeitStartfenster
            sf.ShowStartfenster()
            WerbungAnzeigen()
            TimerWerbung.Start()
        End If

        ' My.Settings.Album, written in TreeView_AfterSelect, decides which tree gets its last
        ' path back. Selecting that node raises AfterSelect and shows the folder; if SucheNode
        ' finds nothing, no folder is shown.
        If My.Settings.Album Then
            TreeViewAlbum.SelectedNode = SucheNode(TreeViewAlbum.Nodes, My.Settings.LetzterPfadAlbum)
        Else
            TreeViewUngeordnet.SelectedNode = SucheNode(TreeViewUngeordnet.Nodes, My.Settings.LetzterPfadUnsortiert)
        End If
    End Sub

    ''' <summary>
    ''' Finds a node by its FullPath, one level per "\" separated part; Nothing if a part is missing.
    ''' </summary>
    Private Function SucheNode(ByVal nodes As TreeNodeCollection, ByVal pfad As String) As TreeNode
        ' Example: "Reisen\Strand" first looks for "Reisen" among the top nodes, then for "Strand"
        ' among that node's children.
        Dim gefunden As TreeNode = Nothing
        For Each teil As String In Split(pfad, "\")
            gefunden = Nothing
            For Each node As TreeNode In nodes
                ' The loop does not stop at a match, so of several siblings with the same text the
                ' last one wins.
                If node.Text = teil Then gefunden = node
            Next
            If IsNothing(gefunden) Then Return Nothing
            nodes = gefunden.Nodes
        Next
        Return gefunden
    End Function

    Private Sub WerbungAnzeigen()
        ' Shows the ad at foto.IndexWerbung in the three ad controls.
        Dim werbung As ClassWerbung = sf.ListWerbung(foto.IndexWerbung)
        LabelWerbungTitel.Text = werbung.Titel
        LabelWerbungText.Text = werbung.Text
        PictureBoxWerbung.Image = werbung.Bild
    End Sub

    Private Sub TimerWerbung_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimerWerbung.Tick
        ' Mod wraps the index: with three ads it runs 0, 1, 2, 0.
        foto.IndexWerbung = (foto.IndexWerbung + 1) Mod sf.ListWerbung.Count
        WerbungAnzeigen()
    End Sub

    Private Sub FormMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Titles and keys typed in the current folder are written before the program ends.
        db.SpeichernStarten()
        ' DoEvents keeps the form's messages flowing while the save runs, so RunWorkerCompleted
        ' can run and the settings below are written only after the save has finished.
        Do While BackgroundWorkerSpeichern.IsBusy
            My.Application.DoEvents()
        Loop
        ' A maximised window keeps the last normal size, so the next start does not open at
        ' full-screen size as a normal window.
        If WindowState <> FormWindowState.Maximized Then My.Settings.FormMainSize = ClientSize
        My.Settings.SplitterBilder = SplitContainer1.SplitterDistance
        My.Settings.SplitterAlbum = SplitContainer2.SplitterDistance
        ' Mono saves a setting that was only read as empty; assigned its own value, it keeps it.
        For Each p As System.Configuration.SettingsProperty In My.Settings.Properties
            If p.Attributes.ContainsKey(GetType(System.Configuration.UserScopedSettingAttribute)) Then My.Settings(p.Name) = My.Settings(p.Name)
        Next
    End Sub

    Private Sub TreeView_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeViewUngeordnet.AfterSelect, TreeViewAlbum.AfterSelect
        ' The tree that raised the event sets the Album flag. Each tree keeps its own last path
        ' for FormMain_Load.
        My.Settings.Album = sender Is TreeViewAlbum
        If My.Settings.Album Then
            My.Settings.LetzterPfadAlbum = e.Node.FullPath
        Else
            My.Settings.LetzterPfadUnsortiert = e.Node.FullPath
        End If
        ' foto.NodePfad turns the node into the path given to foto.PaintInit.
        foto.PaintInit(foto.NodePfad(e.Node))
    End Sub

    Private Sub TreeView_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles TreeViewUngeordnet.NodeMouseClick, TreeViewAlbum.NodeMouseClick
        ' A right click selects its node, so the context menu acts on it.
        If e.Button = MouseButtons.Right Then CType(sender, TreeView).SelectedNode = e.Node
        ' A click on the node that is still selected raises no AfterSelect; it shows its folder again.
        If e.Button = MouseButtons.Left And e.Node Is CType(sender, TreeView).SelectedNode Then TreeView_AfterSelect(sender, New TreeViewEventArgs(e.Node))
    End Sub

    Private Sub PictureBoxAnzeige_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles PictureBoxAnzeige.Paint
        ' All drawing of the thumbnail view is done by foto.paint on the control's Graphics.
        foto.paint(e.Graphics)
    End Sub

    Private Sub PictureBoxAnzeige_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxAnzeige.MouseDown
        ' The detail boxes lose the focus first, so a rename is done and the next picture's text
        ' is not taken for typing.
        PanelAnzeige.Focus()
        ' Setting Mausdown arms a drag; MouseMove clears it again when the drag starts, so one
        ' press starts at most one drag.
        foto.Mausdown = True
        foto.Klick(e.X, e.Y)
    End Sub

    Private Sub PictureBoxAnzeige_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxAnzeige.MouseUp
        foto.Mausdown = False
    End Sub

    Private Sub PictureBoxAnzeige_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles PictureBoxAnzeige.MouseMove
        ' Dragging a selected picture moves it within the view or onto an album.
        If e.Button = MouseButtons.Left And foto.Mausdown And foto.Selektiert Then
            ' DoDragDrop blocks until the drop ends. Its "FotoMove" text is what the view and both
            ' trees check before accepting it.
            foto.Mausdown = False
            PictureBoxAnzeige.DoDragDrop("FotoMove", DragDropEffects.Move Or DragDropEffects.Copy)
        End If
    End Sub

    Private Sub PictureBoxAnzeige_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBoxAnzeige.DoubleClick
        menü.BildAnzeigen()
    End Sub

    Private Sub FormMain_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        ' Keeps the modifier state in foto, where the tree drop reads Strg to choose copy over
        ' move.
        foto.Strg = e.Control
        foto.Shift = e.Shift
    End Sub

    Private Sub FormMain_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyUp
        ' Each flag is cleared only when its own key is released.
        If e.KeyCode = Keys.ControlKey Then foto.Strg = False
        If e.KeyCode = Keys.ShiftKey Then foto.Shift = False
    End Sub

    Private Sub ToolStripButtonÖffnen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonÖffnen.Click
        menü.Öffnen()
    End Sub

    Private Sub ToolStripButtonZurück_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonZurück.Click
        menü.zurück()
    End Sub

    Private Sub ToolStripButtonWeiter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonWeiter.Click
        menü.Weiter()
    End Sub

    Private Sub ToolStripButtonDrucken_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonDrucken.Click, BildDruckenToolStripMenuItem.Click
        menü.BildDrucken()
    End Sub

    Private Sub ToolStripButtonAnzeigen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonAnzeigen.Click, BildAnzeigenToolStripMenuItem.Click
        menü.BildAnzeigen()
    End Sub

    Private Sub ToolStripButtonBearbeiten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonBearbeiten.Click, BildBearbeitenToolStripMenuItem.Click
        menü.BildBearbeiten()
    End Sub

    Private Sub ToolStripButtonDrehenLinks_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonDrehenLinks.Click, BildLinksDrehenToolStripMenuItem.Click
        menü.BildDrehenLinks()
    End Sub

    Private Sub ToolStripButtonDrehenRechts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButtonDrehenRechts.Click, BildRechtsDrehenToolStripMenuItem.Click
        menü.BildDrehenRechts()
    End Sub

    Private Sub HilfeAnzeigenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles HilfeAnzeigenToolStripMenuItem.Click
        menü.HilfeAnzeigen()
    End Sub

    Private Sub SFHomepgeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SFHomepgeToolStripMenuItem.Click
        menü.Homepage()
    End Sub

    Private Sub UpdatesSuchenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles UpdatesSuchenToolStripMenuItem.Click
        menü.UpdatesSuchen()
    End Sub

    Private Sub FehlerVerbesserungMeldenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FehlerVerbesserungMeldenToolStripMenuItem.Click
        menü.FehlerMelden()
    End Sub

    Private Sub InfoToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles InfoToolStripMenuItem1.Click
        menü.Info()
    End Sub

    Private Sub ButtonBildAlbum_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBildAlbum.Click
        ' Each change to the pictures is followed by foto.PaintInit, so the view shows the new
        ' state.
        foto.MoveAlbum()
        foto.PaintInit()
    End Sub

    Private Sub ButtonBildAblage_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBildAblage.Click
        foto.MoveAblage()
        foto.PaintInit()
    End Sub

    Private Sub ButtonBildLöschen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBildLöschen.Click
        foto.LöscheSelektierteBilder()
        foto.PaintInit()
    End Sub

    Private Sub ButtonBildBehalten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonBildBehalten.Click
        foto.Ausblenden()
        foto.PaintInit()
    End Sub

    Private Sub TreeViewAlbum_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeViewAlbum.DragEnter, TreeViewAlbum.DragOver, TreeViewUngeordnet.DragEnter, TreeViewUngeordnet.DragOver
        ' Runs on DragOver as well, so pressing or releasing Ctrl during a drag switches between
        ' copy and move at once.
        If CStr(e.Data.GetData(DataFormats.Text)) = "FotoMove" Then
            If foto.Strg Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        End If
    End Sub

    Private Sub TreeViewAlbum_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles TreeViewAlbum.DragDrop, TreeViewUngeordnet.DragDrop
        Dim baum As TreeView = CType(sender, TreeView)
        ' The drop gives screen coordinates, which are turned into tree coordinates to find the
        ' node under the mouse. A drop on an empty area finds no node and does nothing.
        Dim node As TreeNode = baum.GetNodeAt(baum.PointToClient(New Point(e.X, e.Y)))
        If CStr(e.Data.GetData(DataFormats.Text)) = "FotoMove" And Not IsNothing(node) Then
            ' With Ctrl held the pictures are copied instead of moved.
            foto.MoveAlbum(node, foto.Strg)
            foto.PaintInit()
        End If
    End Sub

    ''' <summary>
    ''' Asks for a name, creates that album below the node path oben ("" or ending in "\") and
    ''' shows it; an empty name or Abbruch creates nothing.
    ''' </summary>
    Private Sub NeuesAlbum(ByVal oben As String)
        ' sf.MSG returns the typed name; an empty result creates nothing.
        Dim name As String = sf.MSG("Neues Album", "Wie soll das neue Album heißen?", ClassSF.MyMessageBox.InputAbbruch)
        If name <> "" Then
            ' Example: oben "Reisen\" and name "Strand" give the folder Reisen\Strand below
            ' foto.Datenverzeichnis.
            My.Computer.FileSystem.CreateDirectory(foto.Datenverzeichnis & "\" & oben & name)
            ' The tree is rebuilt from disk, then the new node is found by the same relative path
            ' and selected, which shows it through AfterSelect.
            TreeViewAlbum.Nodes.Clear()
            foto.CreateNodesAlbum(TreeViewAlbum.Nodes, foto.Datenverzeichnis)
            TreeViewAlbum.SelectedNode = SucheNode(TreeViewAlbum.Nodes, oben & name)
        End If
    End Sub

    Private Sub LinkLabelNeuAlbum_LinkClicked(ByVal sender As Object, ByVal e As EventArgs) Handles LinkLabelNeuAlbum.LinkClicked, ContexNeuesAlbumToolStripMenuItem.Click
        NeuesAlbum("")
    End Sub

    Private Sub LinkLabelNeuUnterverzeichnis_LinkClicked(ByVal sender As Object, ByVal e As EventArgs) Handles LinkLabelNeuUnterverzeichnis.LinkClicked, ContextNeuesUnterverzeichnisToolStripMenuItem.Click
        ' FullPath joins node texts with the tree's separator, by default "\", the same separator
        ' SucheNode splits on.
        If Not IsNothing(TreeViewAlbum.SelectedNode) Then NeuesAlbum(TreeViewAlbum.SelectedNode.FullPath & "\")
    End Sub

    Private Sub ContextLöschenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContextLöschenToolStripMenuItem.Click
        If Not IsNothing(TreeViewAlbum.SelectedNode) Then
            If MessageBox.Show("Soll das Album """ & TreeViewAlbum.SelectedNode.Text & """ mit allen Bildern gelöscht werden?", "Löschen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' Deletes the folder with its whole contents only after a Yes. The tree is rebuilt
                ' from disk, so no node stays selected.
                My.Computer.FileSystem.DeleteDirectory(foto.Datenverzeichnis & "\" & TreeViewAlbum.SelectedNode.FullPath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                TreeViewAlbum.Nodes.Clear()
                foto.CreateNodesAlbum(TreeViewAlbum.Nodes, foto.Datenverzeichnis)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renames the album's folder. The catalogues hold full file names, so the old path in them is
    ''' replaced by the new one; pending changes are saved first.
    ''' </summary>
    Private Sub TreeViewAlbum_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles TreeViewAlbum.AfterLabelEdit
        ' An edit ended without a change gives a Label of Nothing, which VB treats as equal to "",
        ' so it is cancelled here like an empty name.
        If e.Label = "" Then
            e.CancelEdit = True
            Exit Sub
        End If
        ' alt serves the rename and the final check: with "\" added to both sides, a shown folder
        ' such as alt\Tag1 matches and becomes neu\Tag1, while a sibling such as Strand2 does not
        ' match Strand.
        Dim alt As String = foto.Datenverzeichnis & "\" & e.Node.FullPath
        ' Example: alt "C:\Daten\Reisen\Strand" and label "Meer" give neu "C:\Daten\Reisen\Meer".
        Dim neu As String = Strings.Left(alt, InStrRev(alt, "\")) & e.Label
        ' Pending changes are saved and the save worker is awaited before the folder moves, so no
        ' write goes to the old path afterwards.
        db.SpeichernStarten()
        Do While BackgroundWorkerSpeichern.IsBusy
            My.Application.DoEvents()
        Loop
        Try
            ' RenameDirectory takes only the new name, not a path. If it fails, the edit is
            ' cancelled and the tree keeps the old text.
            My.Computer.FileSystem.RenameDirectory(alt, e.Label)
        Catch ex As Exception
            e.CancelEdit = True
            sf.Fehler(ex.Message, "Album umbenennen")
            Exit Sub
        End Try
        ' Every thumbnail catalogue below the renamed folder, in all subfolders, is rewritten as
        ' text. GetFullPath puts both paths in the same form before all old occurrences are
        ' replaced.
        For Each datei As String In My.Computer.FileSystem.GetFiles(neu, FileIO.SearchOption.SearchAllSubDirectories, "SYDENOR-Thumb*.xml")
            File.WriteAllText(datei, Replace(File.ReadAllText(datei), Path.GetFullPath(alt), Path.GetFullPath(neu)))
        Next
        ' The folder on screen, the album or one below it, is shown under its new path.
        If InStr(db.Pfad & "\", alt & "\") = 1 Then foto.PaintInit(neu & Mid(db.Pfad, Len(alt) + 1))
    End Sub
End Class
