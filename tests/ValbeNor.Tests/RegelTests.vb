Imports System.Data

''' <summary>
''' Checks the rules of the picture list, catalogue, search, pages, moves and viewer windows.
''' Folders made by NeuerOrdner are shown through foto.PaintInit rather than the tree. Here Namen
''' keeps list order joined by commas, so that order itself is asserted. Taste takes the modifier as
''' a Keys value and sends a release when none is given.
''' </summary>
Public Class RegelTests
    <Fact>
    Public Sub CheckListetNeueMitFrühererZeitEntferntFehlendeBehältTitelUndOrdnung()
        ' Without a catalogue the list is sorted by date, with one the order stays and new files go last.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsCheck")
                      ' Write times of 2012 for b, 2015 for a and five years ahead for c give the
                      ' order b, a, c for a folder with no catalogue.
                      File.SetLastWriteTime(NeuesBild(ordner, "a.jpg"), #3/1/2015#)
                      File.SetLastWriteTime(NeuesBild(ordner, "b.jpg"), #3/1/2012#)
                      File.SetLastWriteTime(NeuesBild(ordner, "c.jpg"), Now.AddYears(5))
                      Zeige(ordner)
                      Assert.Equal("b.jpg,a.jpg,c.jpg", Namen())
                      Assert.Equal(#3/1/2015#, Bild("a.jpg").Datum)
                      ' c was created now but stamped five years ahead. A date under a year ahead
                      ' shows that its creation time was used rather than the later write time.
                      Assert.True(Bild("c.jpg").Datum < Now.AddYears(1), "Erstellzeit früher als Schreibzeit")
                      Bild("a.jpg").Titel = "RegelTestsTitel"
                      ' The title is set directly on the object, without going through the window,
                      ' and SpeichernToDo is set by hand alongside it.
                      foto.SpeichernToDo = True
                      File.Delete(Path.Combine(ordner, "b.jpg"))
                      File.SetLastWriteTime(NeuesBild(ordner, "d.jpg"), #3/1/2010#)
                      Haupt.AnsichtAktualisierenToolStripMenuItem.PerformClick()
                      Warten()
                      ' After the refresh, b is gone, a and c keep their places, and d comes last
                      ' even though 2010 is the oldest date. a keeps its title.
                      Assert.Equal("a.jpg,c.jpg,d.jpg", Namen())
                      Assert.Equal("RegelTestsTitel", Bild("a.jpg").Titel)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SpeichernUndLadenBehaltenDatenUndNurZwölfVorschaubilder()
        ' The hidden 40x30 picture gets no new thumbnail after loading, so its values come from the catalogue.
        Ausführen(Sub()
                      AusgeblendeteNichtZeigen()
                      Dim ordner = NeuerOrdner("RegelTestsSpeichern")
                      For i = 1 To 12
                          NeuesBild(ordner, "s" & i & ".jpg")
                      Next
                      ' Only this picture is 40x30, against 30x20 for the rest, and it has a fixed
                      ' time, so the size and date read back later can only come from it.
                      File.SetLastWriteTime(NeuesBild(ordner, "gross.jpg", 40, 30), #5/6/2014 7:08:09 AM#)
                      Zeige(ordner)
                      Klicke(Bild("gross.jpg"))
                      ' Each box gets the focus before its text is set, as typing would.
                      Haupt.TextBoxBildTitel.Focus()
                      Haupt.TextBoxBildTitel.Text = "RegelTestsT"
                      Haupt.TextBoxBildKeys.Focus()
                      Haupt.TextBoxBildKeys.Text = "RegelTestsK"
                      Haupt.ButtonBildBehalten.PerformClick()
                      ' Showing an empty folder and then returning makes the catalogue be written
                      ' and read back.
                      Zeige(NeuerOrdner("RegelTestsLeer"))
                      Zeige(ordner)
                      Dim b = Bild("gross.jpg")
                      ' The date uses a fixed pattern, so the comparison does not depend on the
                      ' culture.
                      Assert.Equal({"RegelTestsT", "RegelTestsK", "True", "05/06/2014 07:08:09", "40x30"},
                                   {b.Titel, b.Key, b.Ausgeblendet.ToString(), b.Datum.ToString("MM/dd/yyyy HH:mm:ss"), b.Breite & "x" & b.Höhe})
                      Dim ds As New DataSet
                      ds.ReadXml(Path.Combine(ordner, "SYDENOR-Thumb.xml"))
                      Dim mitBild = 0
                      For Each r As DataRow In ds.Tables(0).Rows
                          If Not IsDBNull(r("Bild")) Then mitBild += 1
                      Next
                      ' The catalogue has one row per picture, 12 + 1 = 13, and exactly one row
                      ' lacks a Bild value.
                      Assert.Equal(13, ds.Tables(0).Rows.Count)
                      Assert.Equal(12, mitBild)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SuchenFindetTeilwortInTitelOderKeyOhneLeereBegriffeUndFehlendeDateien()
        ' Each search leaves one field empty, which must match nothing; p3.jpg is gone from disk.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsSuche")
                      For Each n In {"p1.jpg", "p2.jpg", "p3.jpg", "p4.jpg"}
                          NeuesBild(ordner, n)
                      Next
                      Zeige(ordner)
                      Bild("p1.jpg").Titel = "Das RegelTestsZebra-Bild"
                      Bild("p2.jpg").Key = "baum regeltestskeywort"
                      Bild("p3.jpg").Titel = "RegelTestsZebra weg"
                      ' p1's title and p2's key hold the search parts. p3 would match the first
                      ' search, but its file is deleted. p4 has text in both fields and is found
                      ' by neither search.
                      Bild("p4.jpg").Titel = "anders"
                      Bild("p4.jpg").Key = "anders"
                      foto.SpeichernToDo = True
                      File.Delete(Path.Combine(ordner, "p3.jpg"))
                      Dim gefunden As New List(Of String)
                      ' Each pair gives the title part first and the key part second.
                      For Each suche In {({"TESTSZEB", ""}), ({"", "TestsKeyw"})}
                          Antworte(Sub(f)
                                       Dim s = CType(f, FormSuchen)
                                       s.TextBoxTitel.Text = suche(0)
                                       s.TextBoxKey.Text = suche(1)
                                       s.ButtonSuchen.PerformClick()
                                   End Sub)
                          ' Gives each search a new FormSuchen object, since Beantworten passes
                          ' over any form already in its Beantwortet list.
                          Global.ValbeNor.My.MyProject.Forms.FormSuchen = Nothing
                          Haupt.ToolStripButtonSuchen.PerformClick()
                          gefunden.Add(Namen())
                      Next
                      ' "TESTSZEB" finds p1 inside "RegelTestsZebra-Bild" despite the different
                      ' case, and "TestsKeyw" finds p2 by its key.
                      Assert.Equal({"p1.jpg", "p2.jpg"}, gefunden)
                  End Sub)
    End Sub

    <Fact>
    Public Sub VerschiebenBehältDieFolgeDerAuswahl()
        ' Up with the selection at the front and down with it at the end leave the list as it is.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsSchieben")
                      For i = 0 To 4
                          ' Dates from 2001 to 2005 order the pictures m0 to m4. m1 and m3 are
                          ' then selected with Ctrl.
                          File.SetLastWriteTime(NeuesBild(ordner, "m" & i & ".jpg"), New Date(2001 + i, 1, 1))
                      Next
                      Zeige(ordner)
                      Klicke(Bild("m1.jpg"))
                      Taste(Keys.ControlKey, Keys.Control)
                      Klicke(Bild("m3.jpg"))
                      Taste(Keys.ControlKey)
                      Dim folge As New List(Of String)
                      ' With m1 and m3 selected, to the front gives m1,m3,m0,m2,m4, and up then
                      ' changes nothing. To the end gives m0,m2,m4,m1,m3, and down then changes
                      ' nothing. Up moves each selected picture one place, giving m0,m2,m1,m3,m4,
                      ' and down undoes that.
                      For Each befehl As ToolStripItem In {Haupt.BildAnDenAnfangVerschiebenToolStripMenuItem, Haupt.ToolStripButtonwSchiebenOben, Haupt.BildAnDasEndeVerschiebenToolStripMenuItem,
                                                                  Haupt.ToolStripButtonSchiebenUnten, Haupt.ToolStripButtonwSchiebenOben, Haupt.ToolStripButtonSchiebenUnten}
                          befehl.PerformClick()
                          folge.Add(Namen().Replace(".jpg", ""))
                      Next
                      For Each ziel In {"m2.jpg", "m4.jpg"}
                          Dim b = Bild(ziel)
                          ' The picture's position is converted from the panel to the screen
                          ' coordinates that DragEventArgs carries.
                          Dim p = Haupt.PanelAnzeige.PointToScreen(New Point(b.X + 5, b.Y + 5))
                          Auslösen(Haupt.PictureBoxAnzeige, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "FotoMove"), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
                          folge.Add(Namen().Replace(".jpg", ""))
                      Next
                      ' The two drops show the selection, in its own order, placed before a target
                      ' it comes from behind (m2) and after a target it comes from in front of
                      ' (m4).
                      Assert.Equal({"m1,m3,m0,m2,m4", "m1,m3,m0,m2,m4", "m0,m2,m4,m1,m3", "m0,m2,m4,m1,m3", "m0,m2,m1,m3,m4",
                                    "m0,m2,m4,m1,m3", "m0,m1,m3,m2,m4", "m0,m2,m4,m1,m3"}, folge)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AnsEndeVerschobenBleibtNachDemNächstenBesuch()
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsEnde")
                      For i = 0 To 2
                          File.SetLastWriteTime(NeuesBild(ordner, "e" & i & ".jpg"), New Date(2001 + i, 1, 1))
                      Next
                      Zeige(ordner)
                      ' This first return writes and reads the catalogue, so the move to the end
                      ' is tested on a folder that already has one.
                      Wiederkommen(ordner)
                      Klicke(Bild("e0.jpg"))
                      Haupt.BildAnDasEndeVerschiebenToolStripMenuItem.PerformClick()
                      Wiederkommen(ordner)
                      Assert.Equal("e1.jpg,e2.jpg,e0.jpg", Namen())
                  End Sub)
    End Sub

    <Fact>
    Public Sub NachDatumSortiertBleibtNachDemNächstenBesuch()
        ' A file added later goes last, however old it is.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsDatum")
                      File.SetLastWriteTime(NeuesBild(ordner, "neu.jpg"), #3/1/2015#)
                      Zeige(ordner)
                      ' alt.jpg is older but is added after the first visit. After the refresh and
                      ' a return, it stays behind neu.jpg.
                      File.SetLastWriteTime(NeuesBild(ordner, "alt.jpg"), #3/1/2010#)
                      Haupt.AnsichtAktualisierenToolStripMenuItem.PerformClick()
                      Wiederkommen(ordner)
                      Assert.Equal("neu.jpg,alt.jpg", Namen())
                      ' Sorting by date puts alt.jpg first, and the next visit keeps that order.
                      Haupt.SortiereAlleBilderNachDatumToolStripMenuItem.PerformClick()
                      Wiederkommen(ordner)
                      Assert.Equal("alt.jpg,neu.jpg", Namen())
                  End Sub)
    End Sub

    <Fact>
    Public Sub FünfhundertBilderGebenDreiSeitenAusgeblendeteZählenNurWennGezeigt()
        ' 240 pictures fill a page, so 480 visible pictures make two full pages.
        Ausführen(Sub()
                      AusgeblendeteNichtZeigen()
                      Dim ordner = NeuerOrdner("RegelTestsSeiten")
                      For i = 1 To 500
                          NeuesBild(ordner, i & ".jpg", 4, 3)
                      Next
                      Zeige(ordner)
                      Dim seiten As New List(Of String)
                      ' 500 visible pictures at 240 a page give 240 + 240 + 20, which is three
                      ' pages, so Weiter is enabled.
                      seiten.Add(foto.SeiteLast & " " & Haupt.ToolStripButtonWeiter.Enabled)
                      Klicke(db.Bilderliste(0))
                      ' A Shift click from picture 0 to picture 19 selects 20, and Behalten hides
                      ' them. That leaves 480, exactly two pages.
                      Taste(Keys.ShiftKey, Keys.Shift)
                      Klicke(db.Bilderliste(19))
                      Taste(Keys.ShiftKey)
                      Haupt.ButtonBildBehalten.PerformClick()
                      seiten.Add(CStr(foto.SeiteLast))
                      ' The menu item shows hidden pictures again, so all 500 count and there are
                      ' three pages.
                      Haupt.AusgeblendeteBilderToolStripMenuItem.PerformClick()
                      seiten.Add(CStr(foto.SeiteLast))
                      ' The view is reset, and the 500-picture folder is deleted only after
                      ' another folder is shown.
                      AusgeblendeteNichtZeigen()
                      Zeige(NeuerOrdner("RegelTestsLeer"))
                      Directory.Delete(ordner, True)
                      Assert.Equal({"3 True", "2", "3"}, seiten)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AlbumZielGibtNeuenNamenKopieBehältQuelleEigeneBilderIstBilderordner()
        ' The target album already holds RegelTestsX.jpg; the copy is dropped with Ctrl held.
        Ausführen(Sub()
                      Einstellungen.VerzeichnisEinlesenStandard = True
                      Dim quelle = NeuerOrdner("RegelTestsQuelle")
                      NeuesBild(quelle, "RegelTestsX.jpg")
                      NeuesBild(quelle, "RegelTestsY.jpg")
                      ' The name window gets the album name and is confirmed.
                      Antworte(Sub(f)
                                   CType(f, FrmMsg).TextBoxEingabe.Text = "RegelTestsZiel"
                                   CType(f, FrmMsg).ButtonOk.PerformClick()
                               End Sub)
                      Auslösen(Haupt.LinkLabelNeuAlbum, "LinkClicked", New LinkLabelLinkClickedEventArgs(Nothing))
                      ' The new album lies under #SYDENOR-Fotosort# in the picture folder. A file
                      ' with the same name is placed there before the drop.
                      Dim ziel = Path.Combine(Bilderordner, "#SYDENOR-Fotosort#", "RegelTestsZiel")
                      NeuesBild(ziel, "RegelTestsX.jpg")
                      Zeige(quelle)
                      Klicke(Bild("RegelTestsX.jpg"))
                      Taste(Keys.ControlKey, Keys.Control)
                      Ablegen(Haupt.TreeViewAlbum, "RegelTestsZiel")
                      Taste(Keys.ControlKey)
                      ' The name clash makes the copy RegelTestsX-001.jpg, and both the source
                      ' file and its list entry remain.
                      Assert.True(File.Exists(Path.Combine(ziel, "RegelTestsX-001.jpg")), "name-001")
                      Assert.True(File.Exists(Path.Combine(quelle, "RegelTestsX.jpg")), "Kopie lässt die Quelle")
                      Assert.NotNull(Bild("RegelTestsX.jpg"))
                      Klicke(Bild("RegelTestsY.jpg"))
                      ' A drop without Ctrl onto the Eigene Bilder node moves RegelTestsY.jpg into
                      ' the picture folder itself and out of the list.
                      Ablegen(Haupt.TreeViewUngeordnet, "Eigene Bilder")
                      Assert.True(File.Exists(Path.Combine(Bilderordner, "RegelTestsY.jpg")), "in den Bilderordner")
                      Assert.False(File.Exists(Path.Combine(quelle, "RegelTestsY.jpg")))
                      Assert.Null(Bild("RegelTestsY.jpg"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub PfadGibtDenStatusJederOrdnerart()
        Ausführen(Sub()
                      Dim status As New List(Of ClassFoto.MyStatus)
                      Dim einlesen = NeuerOrdner("RegelTestsEinlesen")
                      Try
                          For Each wahl In {"Urlaub", "Eigene Bilder", "Sammelordner", "Eingelesene Bilder", "Einlesen"}
                              ' Only the last pass turns off the standard import folder, so it
                              ' selects Eigene Bilder again under the other setting.
                              ' VerzeichnisEinlesen points to a new empty folder in every pass.
                              Einstellungen.VerzeichnisEinlesenStandard = wahl <> "Einlesen"
                              Einstellungen.VerzeichnisEinlesen = einlesen
                              Dim baum = If(wahl = "Urlaub", Haupt.TreeViewAlbum, Haupt.TreeViewUngeordnet)
                              ' Clearing the selection first makes a change happen even when the
                              ' same node is chosen again, as Eigene Bilder is in the last pass.
                              baum.SelectedNode = Nothing
                              baum.SelectedNode = Knoten(baum, If(wahl = "Einlesen", "Eigene Bilder", wahl))
                              Warten()
                              status.Add(foto.Status)
                          Next
                      Finally
                          ' Restores the defaults even when a pass fails.
                          Einstellungen.VerzeichnisEinlesenStandard = True
                          Einstellungen.VerzeichnisEinlesen = ""
                      End Try
                      ' In pass order: the Urlaub album gives Album, Eigene Bilder gives
                      ' EigeneDatein, Sammelordner gives Sammelordner, Eingelesene Bilder gives
                      ' Verzeichnis, and Eigene Bilder with its own import folder again gives
                      ' EigeneDatein.
                      Assert.Equal("Album,EigeneDatein,Sammelordner,Verzeichnis,EigeneDatein", String.Join(",", status))
                  End Sub)
    End Sub

    <Fact>
    Public Sub VorschaubildHältSeitenverhältnisUndIstSonstLeer200()
        ' kaputt.jpg cannot be read; no handler reaches a missing file, so it is asked directly.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsVorschau")
                      NeuesBild(ordner, "quer.jpg", 4000, 3000)
                      NeuesBild(ordner, "hoch.jpg", 3000, 4000)
                      File.WriteAllText(Path.Combine(ordner, "kaputt.jpg"), "kein Bild")
                      Zeige(ordner)
                      Dim größen As New List(Of String)
                      For Each n In {"quer.jpg", "hoch.jpg", "kaputt.jpg"}
                          ' The longer side becomes 200 and the other side follows the ratio.
                          ' 4000x3000 divided by 20 gives 200x150, and 3000x4000 gives 150x200.
                          ' The unreadable file gets an empty 200x200.
                          größen.Add(Bild(n).Bild.Width & "x" & Bild(n).Bild.Height)
                      Next
                      ' Breite and Höhe keep the original size, not the thumbnail's.
                      größen.Add(Bild("quer.jpg").Breite & "x" & Bild("quer.jpg").Höhe)
                      ' A missing path also yields 200x200.
                      Dim fehlt = foto.CreateThumbBild200(Path.Combine(ordner, "fehlt.jpg")).Bild
                      größen.Add(fehlt.Width & "x" & fehlt.Height)
                      Assert.Equal({"200x150", "150x200", "200x200", "4000x3000", "200x200"}, größen)
                  End Sub)
    End Sub

    <Fact>
    Public Sub AnsichtBlättertMitBildTastenÜberBeideEnden()
        ' The default instance is dropped first: the harness answers each window object once.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsAnsicht")
                      For i = 0 To 2
                          File.SetLastWriteTime(NeuesBild(ordner, "v" & i & ".jpg"), New Date(2001 + i, 1, 1))
                      Next
                      Zeige(ordner)
                      Klicke(Bild("v0.jpg"))
                      Dim titel As New List(Of String)
                      Antworte(Sub(f)
                                   ' From v0, PageUp wraps to the last picture v2, PageDown wraps
                                   ' back to v0, and a second PageDown goes on to v1. The window
                                   ' title holds the path, so only the file name is kept.
                                   For Each k In {Keys.PageUp, Keys.PageDown, Keys.PageDown}
                                       Auslösen(f, "KeyDown", New KeyEventArgs(k))
                                       titel.Add(Path.GetFileName(f.Text))
                                   Next
                                   f.Close()
                               End Sub)
                      Global.ValbeNor.My.MyProject.Forms.FormAnsicht = Nothing
                      Haupt.ToolStripButtonAnzeigen.PerformClick()
                      Assert.Equal({"v2.jpg", "v0.jpg", "v1.jpg"}, titel)
                  End Sub)
    End Sub

    <Fact>
    Public Sub DiashowSpringtZurückÜberDenAnfangUndLöschtMarkierteNachJa()
        ' Löschen marks the picture on screen: Zurück from the first shows the last, Zurück again the one before it.
        ' The close is posted so its question can be answered.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsDiashow")
                      For i = 0 To 2
                          File.SetLastWriteTime(NeuesBild(ordner, "d" & i & ".jpg"), New Date(2001 + i, 1, 1))
                      Next
                      Zeige(ordner)
                      Antworte(Sub(f)
                                   Dim d = CType(f, FormDiashow)
                                   d.ZurückToolStripMenuItem.PerformClick()
                                   d.ZurückToolStripMenuItem.PerformClick()
                                   d.LöschenToolStripMenuItem.PerformClick()
                                   d.BeginInvoke(New Action(AddressOf d.EndeToolStripMenuItem.PerformClick))
                               End Sub)
                      ' Yes confirms deleting the marked d1, which leaves d0 and d2.
                      Antworte(Sub(f) f.DialogResult = DialogResult.Yes)
                      Global.ValbeNor.My.MyProject.Forms.FormDiashow = Nothing
                      Haupt.ToolStripButtonDiashow.PerformClick()
                      Assert.Equal("d0.jpg,d2.jpg", Namen())
                      Assert.False(File.Exists(Path.Combine(ordner, "d1.jpg")))
                      Assert.True(File.Exists(Path.Combine(ordner, "d2.jpg")))
                      ' A damaged picture is passed over; with no picture made, the show closes all the same.
                      Dim kaputt = NeuerOrdner("RegelTestsDiashowKaputt")
                      File.WriteAllText(Path.Combine(kaputt, "k.jpg"), "kein Bild")
                      Zeige(kaputt)
                      Antworte(Sub(f) f.BeginInvoke(New Action(AddressOf CType(f, FormDiashow).EndeToolStripMenuItem.PerformClick)))
                      Global.ValbeNor.My.MyProject.Forms.FormDiashow = Nothing
                      Haupt.ToolStripButtonDiashow.PerformClick()
                      ' The damaged file stays in the list.
                      Assert.Equal(1, db.Bilderliste.Count)
                      ' On an empty folder Zurück has nothing to go back to.
                      Zeige(NeuerOrdner("RegelTestsDiashowLeer"))
                      Antworte(Sub(f)
                                   Dim d = CType(f, FormDiashow)
                                   d.ZurückToolStripMenuItem.PerformClick()
                                   d.BeginInvoke(New Action(AddressOf d.EndeToolStripMenuItem.PerformClick))
                               End Sub)
                      Global.ValbeNor.My.MyProject.Forms.FormDiashow = Nothing
                      Haupt.ToolStripButtonDiashow.PerformClick()
                  End Sub)
    End Sub

    <Fact>
    Public Sub DiashowSpeichertDasGezeigteBild()
        ' Zurück from the first picture shows the last one, s2.
        Ausführen(Sub()
                      Dim ordner = NeuerOrdner("RegelTestsDiashowSpeichern")
                      For i = 0 To 2
                          ' Widths of 30, 31 and 32 make each file differ, so the byte comparison
                          ' can match s2 alone.
                          File.SetLastWriteTime(NeuesBild(ordner, "s" & i & ".jpg", 30 + i), New Date(2001 + i, 1, 1))
                      Next
                      Zeige(ordner)
                      Dim d As FormDiashow = Nothing
                      Antworte(Sub(f)
                                   d = CType(f, FormDiashow)
                                   d.ZurückToolStripMenuItem.PerformClick()
                                   ' Speichern is posted, so the save dialog it opens comes after
                                   ' this answer and becomes the next window.
                                   d.BeginInvoke(New Action(AddressOf d.SpeichernToolStripMenuItem.PerformClick))
                               End Sub)
                      Dim ziel = Path.Combine(NeuerOrdner("RegelTestsGespeichert"), "kopie.jpg")
                      ' The save dialog is Mono's own form: its file name box takes the target, then its accept button.
                      Antworte(Sub(f)
                                   For Each c As Control In f.Controls
                                       ' Only the editable combo box, the one with DropDown style,
                                       ' takes the path.
                                       If c.GetType() Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown Then c.Text = ziel
                                   Next
                                   CType(f.AcceptButton, Button).PerformClick()
                                   ' Ende is posted on the show window that the first answer kept
                                   ' in d, once the dialog has been accepted.
                                   d.BeginInvoke(New Action(AddressOf d.EndeToolStripMenuItem.PerformClick))
                               End Sub)
                      Global.ValbeNor.My.MyProject.Forms.FormDiashow = Nothing
                      Haupt.ToolStripButtonDiashow.PerformClick()
                      Assert.Equal(File.ReadAllBytes(Path.Combine(ordner, "s2.jpg")), File.ReadAllBytes(ziel))
                  End Sub)
    End Sub

    ''' <summary>
    ''' Shows a folder straight through PaintInit, whatever the tree selects, then waits and paints
    ''' as Hauptfenster's Zeige does.
    ''' </summary>
    Private Shared Sub Zeige(ByVal ordner As String)
        foto.PaintInit(ordner)
        Warten()
        Haupt.PictureBoxAnzeige.Refresh()
    End Sub

    ''' <summary>Shows another folder, which saves this one's catalogue, and this one again.</summary>
    Private Shared Sub Wiederkommen(ByVal ordner As String)
        ' Sammelordner serves as the other folder.
        Zeige(foto.Datenverzeichnis & "\Sammelordner")
        Zeige(ordner)
    End Sub

    Private Shared Function Bild(ByVal name As String) As Classbild
        Return db.Bilderliste.Find(Function(b) Path.GetFileName(b.Dateiname) = name)
    End Function

    ''' <summary>
    ''' Keeps list order, so the sequence itself is compared.
    ''' </summary>
    Private Shared Function Namen() As String
        Return String.Join(",", db.Bilderliste.ConvertAll(Function(b) Path.GetFileName(b.Dateiname)))
    End Function

    Private Shared Sub Klicke(ByVal b As Classbild)
        Auslösen(Haupt.PictureBoxAnzeige, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, b.X + 5, b.Y + 5, 0))
        Auslösen(Haupt.PictureBoxAnzeige, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, b.X + 5, b.Y + 5, 0))
    End Sub

    ''' <summary>
    ''' Without a modifier, a release of the bare key is sent. With one, a press of both is sent,
    ''' for example ControlKey Or Control.
    ''' </summary>
    Private Shared Sub Taste(ByVal taste As Keys, Optional ByVal gedrückt As Keys = Keys.None)
        Auslösen(Haupt, If(gedrückt = Keys.None, "KeyUp", "KeyDown"), New KeyEventArgs(taste Or gedrückt))
    End Sub

    Private Shared Sub AusgeblendeteNichtZeigen()
        Einstellungen.AnsichtBilderAusgeblendet = False
        Haupt.AusgeblendeteBilderToolStripMenuItem.Checked = False
    End Sub

    ''' <summary>
    ''' Searches only top-level nodes and gives Nothing when no node has that text.
    ''' </summary>
    Private Shared Function Knoten(ByVal baum As TreeView, ByVal text As String) As TreeNode
        For Each n As TreeNode In baum.Nodes
            If n.Text = text Then Return n
        Next
        Return Nothing
    End Function

    Private Shared Sub Ablegen(ByVal baum As TreeView, ByVal text As String)
        Dim n = Knoten(baum, text)
        n.EnsureVisible()
        ' A point 2 pixels inside the node's bounds, converted to the screen coordinates that
        ' DragEventArgs expects.
        Dim p = baum.PointToScreen(New Point(n.Bounds.X + 2, n.Bounds.Y + 2))
        Auslösen(baum, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "FotoMove"), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
    End Sub
End Class
