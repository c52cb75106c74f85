Imports System.Data
Imports Microsoft.Win32

Public Class DateiTests
    ''' <summary>
    ''' Shows a folder: foto.PaintInit loads it, Warten lets that finish, and a repaint follows
    ''' before any click uses an entry's X and Y.
    ''' </summary>
    Private Shared Sub Zeige(ByVal ordner As String)
        foto.PaintInit(ordner)
        Warten()
        Haupt.PictureBoxAnzeige.Refresh()
    End Sub

    ''' <summary>
    ''' Matches on file name alone, ignoring the folder. Nothing when no entry matches, which the
    ''' tests use to prove an entry is gone.
    ''' </summary>
    Private Shared Function Eintrag(ByVal name As String) As Classbild
        Return db.Bilderliste.Find(Function(b) Path.GetFileName(b.Dateiname) = name)
    End Function

    ''' <summary>
    ''' KeyUp for Ctrl and Shift comes first, so the click is made with neither modifier held. Then
    ''' a left click 5 pixels inside the picture selects it.
    ''' </summary>
    Private Shared Sub Klicke(ByVal bild As Classbild)
        Auslösen(Haupt, "KeyUp", New KeyEventArgs(Keys.ControlKey))
        Auslösen(Haupt, "KeyUp", New KeyEventArgs(Keys.ShiftKey))
        Auslösen(Haupt.PictureBoxAnzeige, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, bild.X + 5, bild.Y + 5, 0))
        Auslösen(Haupt.PictureBoxAnzeige, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, bild.X + 5, bild.Y + 5, 0))
    End Sub

    <Fact>
    Public Sub LöschenEntferntDateiUndEintragDesGewähltenBildes()
        Ausführen(Sub()
                      Dim ordner As String = NeuerOrdner("DateiTestsLöschen")
                      Dim a As String = NeuesBild(ordner, "a.jpg")
                      Dim b As String = NeuesBild(ordner, "b.jpg")
                      Zeige(ordner)
                      Klicke(Eintrag("a.jpg"))
                      ' Only the selected a.jpg may go; b.jpg, its file and its entry stay.
                      Haupt.ButtonBildLöschen.PerformClick()
                      Assert.False(File.Exists(a))
                      Assert.True(File.Exists(b))
                      Assert.Null(Eintrag("a.jpg"))
                      ' The catalogue is read only after switching to the Sammelordner, so it
                      ' reflects the state left when the folder was closed.
                      Zeige(foto.Datenverzeichnis & "\Sammelordner")
                      Dim katalog As String = File.ReadAllText(Path.Combine(ordner, "SYDENOR-Thumb.xml"))
                      Assert.Contains("b.jpg", katalog)
                      Assert.DoesNotContain("a.jpg", katalog)
                  End Sub)
    End Sub

    <Fact>
    Public Sub DrehenMacht30x20Zu20x30OhneLizenzNurDurchDenCode()
        Ausführen(Sub()
                      Dim ordner As String = NeuerOrdner("DateiTestsDrehen")
                      ' A 30 by 20 JPEG, which must be 20 by 30 after a 90° turn.
                      Dim datei As String = NeuesBild(ordner, "d.jpg", 30, 20)
                      ' A PNG of the same size in the same folder, for the format check below.
                      Using png As New Bitmap(30, 20)
                          png.Save(Path.Combine(ordner, "p.png"), Imaging.ImageFormat.Png)
                      End Using
                      Zeige(ordner)
                      Klicke(Eintrag("d.jpg"))
                      ' Without a licence all four rotate commands in menu and toolbar are
                      ' disabled, so the turns below call foto.Drehe directly.
                      For Each befehl As ToolStripItem In {Haupt.BildLinksDrehenToolStripMenuItem, Haupt.BildRechtsDrehenToolStripMenuItem, Haupt.ToolStripButtonDrehenLinks, Haupt.ToolStripButtonDrehenRechts}
                          Assert.False(befehl.Enabled, befehl.Name)
                      Next
                      foto.Drehe(90)
                      ' The bytes are read into memory first, so the image does not hold the file
                      ' open.
                      Using bild As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(datei)))
                          Assert.Equal(New Size(20, 30), bild.Size)
                      End Using
                      ' The entry's Höhe follows the turned size: 30.
                      Assert.Equal(30, Eintrag("d.jpg").Höhe)
                      ' A PNG stays a PNG: its file starts with &H89, a JPEG's with &HFF.
                      Klicke(Eintrag("p.png"))
                      foto.Drehe(90)
                      Assert.Equal(CByte(&H89), File.ReadAllBytes(Path.Combine(ordner, "p.png"))(0))
                  End Sub)
    End Sub

    ' Drags the picture onto an album node that was never opened, then opens that album.
    <Fact>
    Public Sub InsAlbumVerschobenesBildBehältTitelUndBekommtAlbumSchlagwort()
        Ausführen(Sub()
                      ' The album is created on disk and the tree rebuilt, so it appears as a node
                      ' before it has ever been opened.
                      Directory.CreateDirectory(Path.Combine(Bilderordner, "#SYDENOR-Fotosort#", "DateiTestsAlbum"))
                      Haupt.TreeViewAlbum.Nodes.Clear()
                      foto.CreateNodesAlbum(Haupt.TreeViewAlbum.Nodes, foto.Datenverzeichnis)
                      Dim node As TreeNode = Nothing
                      ' Only the top level is searched. The last node with that text wins, and
                      ' node stays Nothing if none matches.
                      For Each n As TreeNode In Haupt.TreeViewAlbum.Nodes
                          If n.Text = "DateiTestsAlbum" Then node = n
                      Next
                      Dim ordner As String = NeuerOrdner("DateiTestsQuelle")
                      NeuesBild(ordner, "m.jpg")
                      Zeige(ordner)
                      Klicke(Eintrag("m.jpg"))
                      ' The title is typed and focus moved away, so the title has been entered
                      ' before the drag.
                      Haupt.TextBoxBildTitel.Focus()
                      Haupt.TextBoxBildTitel.Text = "Mitgenommen"
                      Haupt.ButtonBildAlbum.Focus()
                      ' The node is scrolled into view so its Bounds give a point inside the
                      ' visible tree.
                      node.EnsureVisible()
                      ' DragEventArgs carries screen coordinates, so the point 2 pixels inside the
                      ' node is converted from tree coordinates.
                      Dim punkt As Point = Haupt.TreeViewAlbum.PointToScreen(New Point(node.Bounds.X + 2, node.Bounds.Y + 2))
                      ' The dropped data is the text "FotoMove" with Move as the effect.
                      Auslösen(Haupt.TreeViewAlbum, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "FotoMove"), 0, punkt.X, punkt.Y, DragDropEffects.All, DragDropEffects.Move))
                      ' The picture leaves the shown folder's list at once.
                      Assert.Null(Eintrag("m.jpg"))
                      ' The drop writes a second xml file into the unopened album, separate from
                      ' the catalogue checked in other tests.
                      Assert.True(File.Exists(Path.Combine(Bilderordner, "#SYDENOR-Fotosort#", "DateiTestsAlbum", "SYDENOR-ThumbImg.xml")))
                      ' Opening the album loads the moved picture: it kept its title and got the
                      ' album name as Key.
                      Haupt.TreeViewAlbum.SelectedNode = node
                      Warten()
                      Dim bild As Classbild = Eintrag("m.jpg")
                      Assert.Equal("Mitgenommen", bild.Titel)
                      Assert.Equal("DateiTestsAlbum", bild.Key)
                  End Sub)
    End Sub

    <Fact>
    Public Sub BeschriftungsnameIstDerDateiname()
        Ausführen(Sub()
                      Dim ordner As String = NeuerOrdner("DateiTestsName")
                      ' Space and digits in the file name must come through unchanged in GetName.
                      NeuesBild(ordner, "Rom 2019.jpg")
                      Zeige(ordner)
                      Assert.Equal("Rom 2019.jpg", Assert.Single(db.Bilderliste).GetName())
                  End Sub)
    End Sub

    ' SetKey on a two-level album path, bildVerkleinern, pixelInMillimeter, RegistryDelete.
    <Fact>
    Public Sub HilfsfunktionenLiefernDieBeispielwerte()
        Ausführen(Sub()
                      ' The path lies two folders below foto.Datenverzeichnis, and the asserted
                      ' Key joins them with a space: Urlaub\Rom gives "Urlaub Rom".
                      Dim bild As New Classbild With {.Dateiname = foto.Datenverzeichnis & "\Urlaub\Rom\a.jpg"}
                      bild.SetKey()
                      Assert.Equal("Urlaub Rom", bild.Key)
                      ' In a 100 by 100 frame the aspect ratio is kept: 400 by 200 becomes 100 by
                      ' 50, and 200 by 400 becomes 50 by 100.
                      Dim rahmen As New RectangleF(0, 0, 100, 100)
                      Assert.Equal(New Size(100, 50), sf.bildVerkleinern(New Bitmap(400, 200), rahmen).Size)
                      Assert.Equal(New Size(50, 100), sf.bildVerkleinern(New Bitmap(200, 400), rahmen).Size)
                      ' 300 pixels at 300 per inch make one inch, 25.4 mm, compared to 5 decimal
                      ' places.
                      Assert.Equal(25.4, sf.pixelInMillimeter(300, 300), 5)
                      ' The value is set and then deleted under HKEY_CURRENT_USER. The key must
                      ' still open but hold no "Stadt", and the test removes the key tree itself.
                      Assert.True(sf.RegistrySet("Software\ValbeNorDateiTests", "Stadt", "Berlin"))
                      Assert.True(sf.RegistryDelete("Software\ValbeNorDateiTests", "Stadt", "Berlin"))
                      Assert.Null(Registry.CurrentUser.OpenSubKey("Software\ValbeNorDateiTests").GetValue("Stadt"))
                      Registry.CurrentUser.DeleteSubKeyTree("Software\ValbeNorDateiTests")
                  End Sub)
    End Sub

    ' recEinpassen, rundeAuf, stringSave, GetRow, and Lizenz with a wrong code.
    <Fact>
    Public Sub ClassSFRegelnUndLizenzVerweigertFalschenCode()
        Ausführen(Sub()
                      Dim rahmen As New RectangleF(0, 0, 100, 100)
                      ' The size is fitted and centred in the frame: 400 by 200 gives 100 by 50 at
                      ' y 25, and 200 by 400 gives 50 by 100 at x 25.
                      Assert.Equal(New RectangleF(0, 25, 100, 50), sf.recEinpassen(rahmen, New Size(400, 200)))
                      Assert.Equal(New RectangleF(25, 0, 50, 100), sf.recEinpassen(rahmen, New Size(200, 400)))
                      ' A smaller size is not enlarged: 20 by 10 stays that size, centred at
                      ' 40,45.
                      Assert.Equal(New RectangleF(40, 45, 20, 10), sf.recEinpassen(rahmen, New Size(20, 10)))
                      ' rundeAuf goes up to the next whole number unless already whole: 2.1 gives
                      ' 3, 2 stays 2, 2.6 gives 3.
                      Assert.Equal({3, 2, 3}, {sf.rundeAuf(2.1), sf.rundeAuf(2), sf.rundeAuf(2.6)})
                      ' stringSave swaps a double quote and Chr(250) in both directions; empty
                      ' stays empty.
                      Assert.Equal("a" & Chr(250) & "b", sf.stringSave("a""b"))
                      Assert.Equal("a""b", sf.stringSave("a" & Chr(250) & "b"))
                      Assert.Equal("", sf.stringSave(""))
                      Dim tabelle As New DataTable()
                      tabelle.Columns.Add("Titel")
                      ' A DBNull cell gives "" and an unknown column gives "Lesefehler", neither
                      ' throwing.
                      Dim zeile As DataRow = tabelle.Rows.Add(DBNull.Value)
                      Assert.Equal("", sf.GetRow(zeile, "Titel"))
                      Assert.Equal("Lesefehler", sf.GetRow(zeile, "Fehlt"))
                      zeile("Titel") = "Rom"
                      Assert.Equal("Rom", sf.GetRow(zeile, "Titel"))
                      ' A wrong code returns False, while a three-digit number with empty key and
                      ' code throws.
                      Assert.False(sf.Lizenz("12", "0123456789ABCDEF", "4711"))
                      Assert.ThrowsAny(Of Exception)(Function() sf.Lizenz("123", "", ""))
                  End Sub)
    End Sub

    ' The form is set as its folder dialog would leave it; the album is moved back directly.
    <Fact>
    Public Sub OptionenVerlagernDasAlbumInEinenAnderenOrdner()
        Ausführen(Sub()
                      ' Both settings and the album path are kept here and restored in Finally,
                      ' whatever fails in between.
                      Dim standard As Boolean = Einstellungen.VerzeichnisAlbumStandard
                      Dim album As String = Einstellungen.VerzeichnisAlbum
                      Dim daten As String = foto.Datenverzeichnis
                      ' A fresh, uniquely named folder in the temp directory serves as the new
                      ' album location.
                      Dim ziel As String = Path.Combine(Path.GetTempPath(), "valbenor-DateiTests-" & Guid.NewGuid().ToString("N"))
                      Directory.CreateDirectory(ziel)
                      ' Registers two answers. The options window gets the second folder choice
                      ' and the new path, and OK is posted through BeginInvoke so it runs from the
                      ' window's own message loop. The confirmation that follows gets Yes.
                      Dim verlagere = Sub(neu As String)
                                          Antworte(Sub(f)
                                                       Dim optionen As FormOptionen = CType(f, FormOptionen)
                                                       optionen.RadioButtonV1b.Checked = True
                                                       optionen.TextBoxV1.Text = neu
                                                       optionen.BeginInvoke(New Action(Sub() optionen.ButtonOk.PerformClick()))
                                                   End Sub)
                                          Antworte(Sub(f) f.DialogResult = DialogResult.Yes)
                                      End Sub
                      Try
                          ' A folder inside the album can't take it: the error is shown, and album and settings stay.
                          verlagere(Path.Combine(daten, "Urlaub"))
                          ' Third answer: the error window must come, and is closed.
                          Antworte(Sub(f)
                                       Assert.IsType(Of FormFehler)(f)
                                       f.Close()
                                   End Sub)
                          ' Opening the options from the menu plays out the three answers in
                          ' order.
                          Haupt.OptionenToolStripMenuItem1.PerformClick()
                          ' Nothing changed: same data folder, standard setting kept, Urlaub still
                          ' in place.
                          Assert.Equal(daten, foto.Datenverzeichnis)
                          Assert.True(Einstellungen.VerzeichnisAlbumStandard)
                          Assert.True(Directory.Exists(Path.Combine(daten, "Urlaub")))
                          verlagere(ziel)
                          ' Dropping the default FormOptionen makes the next menu click get a new
                          ' instance rather than the used one.
                          Global.ValbeNor.My.MyProject.Forms.FormOptionen = Nothing
                          Haupt.OptionenToolStripMenuItem1.PerformClick()
                          ' Now the album content sits in ziel, the old folder is gone, and both
                          ' settings point to ziel.
                          Assert.True(Directory.Exists(Path.Combine(ziel, "Urlaub")))
                          Assert.False(Directory.Exists(daten))
                          Assert.Equal(ziel, foto.Datenverzeichnis)
                          Assert.False(Einstellungen.VerzeichnisAlbumStandard)
                          Assert.Equal(ziel, Einstellungen.VerzeichnisAlbum)
                      Finally
                          ' The album is moved back only if it really moved, which also takes ziel
                          ' away. Otherwise ziel is deleted only as an empty folder.
                          If Directory.Exists(Path.Combine(ziel, "Urlaub")) And Not Directory.Exists(daten) Then
                              FileIO.FileSystem.MoveDirectory(ziel, daten)
                          End If
                          If Directory.Exists(ziel) Then Directory.Delete(ziel)
                          Einstellungen.VerzeichnisAlbumStandard = standard
                          Einstellungen.VerzeichnisAlbum = album
                          foto.Datenverzeichnis = daten
                      End Try
                      ' After restoring, Urlaub must again be in the sorting folder under
                      ' Bilderordner.
                      Assert.True(Directory.Exists(Path.Combine(Bilderordner, "#SYDENOR-Fotosort#", "Urlaub")))
                  End Sub)
    End Sub
End Class
