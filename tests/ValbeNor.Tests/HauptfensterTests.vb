''' <summary>
''' Drives the main window as a user would and checks db.Bilderliste and the files on disk, with
''' each test body run inside Ausführen. Album makes a folder named with Präfix under
''' foto.Datenverzeichnis, fills it with JPEGs and rebuilds the album tree. Zeige selects that
''' folder's node, waits for the background workers and repaints. Klicke, Taste, Tippe and Ablegen
''' pass input through Auslösen to the window's own handlers. Album must come before Zeige, because
''' Knoten searches the rebuilt tree, and Zeige must come before any click, because clicks aim at
''' each picture's X and Y.
''' </summary>
Public Class HauptfensterTests
    ''' <summary>
    ''' Keeps these folders apart from other tests' folders in the shared data folder. Knoten
    ''' matches node text against it, and the Ablage test also puts it into a file name because the
    ''' Sammelordner is shared too.
    ''' </summary>
    Private Const Präfix As String = "HauptfensterTests-"

    ' Makes an album folder with pictures and rebuilds the album tree as the program does.
    Private Function Album(ByVal name As String, ByVal ParamArray bilder() As String) As String
        ' Assigning to the function name sets the return value. Backslashes become slashes so that
        ' the "/" joins here and in the tests build one form of path: a data folder C:\p gives
        ' C:/p/HauptfensterTests-Liste-A.
        Album = Replace(foto.Datenverzeichnis, "\", "/") & "/" & Präfix & name
        Directory.CreateDirectory(Album)
        For Each bild As String In bilder
            NeuesBild(Album, bild)
        Next
        ' Clearing first stops nodes from earlier calls appearing twice. The rebuild lists the new
        ' folder as a top-level node whose text is Präfix & name, which is the form Knoten
        ' compares against.
        Haupt.TreeViewAlbum.Nodes.Clear()
        foto.CreateNodesAlbum(Haupt.TreeViewAlbum.Nodes, foto.Datenverzeichnis)
    End Function

    ''' <summary>
    ''' Searches only top-level nodes. A missing folder throws with its name, so the test fails at
    ''' the lookup instead of selecting Nothing.
    ''' </summary>
    Private Function Knoten(ByVal name As String) As TreeNode
        For Each node As TreeNode In Haupt.TreeViewAlbum.Nodes
            If node.Text = Präfix & name Then Return node
        Next
        Throw New InvalidOperationException(name)
    End Function

    Private Sub Zeige(ByVal name As String)
        ' A TreeView raises no selection change for the node it already holds, so each call must
        ' name a different folder from the one shown. Warten lets loading and saving finish, and
        ' Refresh paints the pictures at their current positions.
        Haupt.TreeViewAlbum.SelectedNode = Knoten(name)
        Warten()
        Haupt.PictureBoxAnzeige.Refresh()
    End Sub

    Private Function Bild(ByVal name As String) As Classbild
        ' Matches on the file name alone and gives Nothing when the current list has no such
        ' picture.
        Return db.Bilderliste.Find(Function(b) Path.GetFileName(b.Dateiname) = name)
    End Function

    ''' <summary>
    ''' Sorting makes the result independent of list order: a list holding a2.jpg then a1.jpg still
    ''' reads "a1.jpg a2.jpg".
    ''' </summary>
    Private Function Namen() As String
        Dim liste As New List(Of String)
        For Each b As Classbild In db.Bilderliste
            liste.Add(Path.GetFileName(b.Dateiname))
        Next
        liste.Sort()
        Return String.Join(" ", liste)
    End Function

    ''' <summary>
    ''' One character per picture in list order, x if selected and - if not. For example, "x-x--"
    ''' means the first and third of five pictures are selected.
    ''' </summary>
    Private Function Auswahl() As String
        Auswahl = ""
        For Each b As Classbild In db.Bilderliste
            Auswahl &= If(b.Selektiert, "x", "-")
        Next
    End Function

    Private Sub Klicke(ByVal b As Classbild)
        ' Both the press and the release land 5 pixels right of and below the picture's corner,
        ' inside its box. Raising both events makes the click complete whichever of the two the
        ' window acts on.
        Auslösen(Haupt.PictureBoxAnzeige, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, b.X + 5, b.Y + 5, 0))
        Auslösen(Haupt.PictureBoxAnzeige, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, b.X + 5, b.Y + 5, 0))
    End Sub

    Private Sub Taste(ByVal taste As Keys, ByVal gedrückt As Boolean)
        ' Ctrl pairs with ControlKey, and Shift pairs with any other key. A press sends the key
        ' together with its modifier flag, as a real press reports it, so Taste(Keys.ShiftKey,
        ' True) sends ShiftKey Or Shift. A release sends the bare key, which drops the flag.
        Dim modifikator As Keys = If(taste = Keys.ControlKey, Keys.Control, Keys.Shift)
        Auslösen(Haupt, If(gedrückt, "KeyDown", "KeyUp"), New KeyEventArgs(If(gedrückt, taste Or modifikator, taste)))
    End Sub

    Private Sub Tippe(ByVal box As TextBox, ByVal text As String)
        ' Focus is set first and then stays in the box; the Ctrl click in the title test relies on
        ' this.
        box.Focus()
        box.Text = text
    End Sub

    Private Sub Ablegen(ByVal node As TreeNode)
        node.EnsureVisible()
        ' DragEventArgs carries screen coordinates, so a point 5 pixels inside the node is
        ' converted to the screen. EnsureVisible scrolls the node into view first so that its
        ' bounds lie on screen.
        Dim p As Point = Haupt.TreeViewAlbum.PointToScreen(node.Bounds.Location + New Size(5, 5))
        Auslösen(Haupt.TreeViewAlbum, "DragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "FotoMove"), 0, p.X, p.Y, DragDropEffects.All, DragDropEffects.Move))
    End Sub

    ''' <summary>
    ''' No SYDENOR-Thumb.xml exists while A is open. Switching to B writes it, along with
    ''' SYDENOR-ThumbImg.xml.
    ''' </summary>
    <Fact>
    Public Sub OrdnerWählenZeigtSeineBilderUndSchreibtDenKatalogDesVerlassenen()
        Ausführen(Sub()
                      Dim a As String = Album("Liste-A", "a1.jpg", "a2.jpg")
                      Album("Liste-B", "b1.jpg")
                      Zeige("Liste-A")
                      Assert.Equal("a1.jpg a2.jpg", Namen())
                      Assert.False(File.Exists(a & "/SYDENOR-Thumb.xml"))
                      Zeige("Liste-B")
                      Assert.Equal("b1.jpg", Namen())
                      Assert.Contains("a2.jpg", File.ReadAllText(a & "/SYDENOR-Thumb.xml"))
                      Assert.Contains("a1.jpg", File.ReadAllText(a & "/SYDENOR-ThumbImg.xml"))
                  End Sub)
    End Sub

    ''' <summary>
    ''' A plain click selects k0, and Ctrl adds k2 and fills the details from it. Shift on k3 then
    ''' gives xxxx-, so the range runs from k0 rather than from k2, which would give x-xx-. A plain
    ''' click on k4 drops all the others.
    ''' </summary>
    <Fact>
    Public Sub KlickStrgKlickUndShiftKlickWählenAusUndFüllenDieDetails()
        Ausführen(Sub()
                      Album("Klick", "k0.jpg", "k1.jpg", "k2.jpg", "k3.jpg", "k4.jpg")
                      Zeige("Klick")
                      Dim liste As List(Of Classbild) = db.Bilderliste
                      Klicke(liste(0))
                      Assert.Equal("x----", Auswahl())
                      Taste(Keys.ControlKey, True)
                      Klicke(liste(2))
                      Taste(Keys.ControlKey, False)
                      Assert.Equal("x-x--", Auswahl())
                      Assert.Equal(Path.GetFileNameWithoutExtension(liste(2).Dateiname), Haupt.TextBoxBildDateiname.Text)
                      Taste(Keys.ShiftKey, True)
                      Klicke(liste(3))
                      Taste(Keys.ShiftKey, False)
                      Assert.Equal("xxxx-", Auswahl())
                      Klicke(liste(4))
                      Assert.Equal("----x", Auswahl())
                      Assert.Equal(Path.GetFileNameWithoutExtension(liste(4).Dateiname), Haupt.TextBoxBildDateiname.Text)
                      Assert.True(Haupt.ButtonBildLöschen.Enabled)
                  End Sub)
    End Sub

    ''' <summary>
    ''' Titel-B stays empty and serves only as a folder to leave to and come back from. After the
    ''' return, t1 and t2 keep "Rom" and t3 keeps its empty title.
    ''' </summary>
    <Fact>
    Public Sub TitelGiltFürAlleSelektiertenUndBleibtNachVerlassenDesOrdners()
        Ausführen(Sub()
                      Album("Titel-A", "t1.jpg", "t2.jpg", "t3.jpg")
                      Album("Titel-B")
                      Zeige("Titel-A")
                      Klicke(Bild("t1.jpg"))
                      Taste(Keys.ControlKey, True)
                      Klicke(Bild("t2.jpg"))
                      Taste(Keys.ControlKey, False)
                      Tippe(Haupt.TextBoxBildTitel, "Rom")
                      ' A Ctrl click with the focus still in the box must not carry t3's title to the others.
                      Taste(Keys.ControlKey, True)
                      Klicke(Bild("t3.jpg"))
                      Taste(Keys.ControlKey, False)
                      Zeige("Titel-B")
                      Zeige("Titel-A")
                      Assert.Equal("Rom", Bild("t1.jpg").Titel)
                      Assert.Equal("Rom", Bild("t2.jpg").Titel)
                      Assert.Equal("", Bild("t3.jpg").Titel)
                  End Sub)
    End Sub

    <Fact>
    Public Sub KnopfAlbumVerschiebtInsGewählteAlbum()
        Ausführen(Sub()
                      Dim quelle As String = Album("KnopfAlbum-Q", "q.jpg")
                      Dim ziel As String = Album("KnopfAlbum-Z")
                      Zeige("KnopfAlbum-Z")
                      ' The target album stays selected in the tree while the source folder is shown.
                      foto.PaintInit(foto.Datenverzeichnis & "\" & Präfix & "KnopfAlbum-Q")
                      Warten()
                      Haupt.PictureBoxAnzeige.Refresh()
                      Klicke(Bild("q.jpg"))
                      Haupt.ButtonBildAlbum.PerformClick()
                      Assert.True(File.Exists(ziel & "/q.jpg"))
                      Assert.False(File.Exists(quelle & "/q.jpg"))
                      Assert.Equal("", Namen())
                  End Sub)
    End Sub

    <Fact>
    Public Sub KnopfAblageVerschiebtInDenSammelordner()
        Ausführen(Sub()
                      ' The file name carries Präfix as well, so that the file can be told apart
                      ' in the shared Sammelordner.
                      Dim quelle As String = Album("Ablage", Präfix & "ablage.jpg")
                      Zeige("Ablage")
                      Klicke(Bild(Präfix & "ablage.jpg"))
                      Haupt.ButtonBildAblage.PerformClick()
                      Assert.True(File.Exists(Replace(foto.Datenverzeichnis, "\", "/") & "/Sammelordner/" & Präfix & "ablage.jpg"))
                      Assert.False(File.Exists(quelle & "/" & Präfix & "ablage.jpg"))
                      Assert.Equal("", Namen())
                  End Sub)
    End Sub

    <Fact>
    Public Sub KnopfLöschenLöschtDieDatei()
        Ausführen(Sub()
                      Dim ordner As String = Album("Löschen", "weg.jpg", "da.jpg")
                      Zeige("Löschen")
                      Klicke(Bild("weg.jpg"))
                      Haupt.ButtonBildLöschen.PerformClick()
                      Assert.False(File.Exists(ordner & "/weg.jpg"))
                      Assert.True(File.Exists(ordner & "/da.jpg"))
                      Assert.Equal("da.jpg", Namen())
                  End Sub)
    End Sub

    <Fact>
    Public Sub KnopfBehaltenBlendetDasBildAus()
        Ausführen(Sub()
                      ' Both the setting and the menu check are turned off. After Behalten, b.jpg
                      ' is therefore laid out with X2 at or below 0, c.jpg keeps a positive X2,
                      ' and b's file stays on disk.
                      Einstellungen.AnsichtBilderAusgeblendet = False
                      Haupt.AusgeblendeteBilderToolStripMenuItem.Checked = False
                      Dim ordner As String = Album("Behalten", "b.jpg", "c.jpg")
                      Zeige("Behalten")
                      Klicke(Bild("b.jpg"))
                      Haupt.ButtonBildBehalten.PerformClick()
                      Assert.True(File.Exists(ordner & "/b.jpg"))
                      Assert.True(Bild("b.jpg").Ausgeblendet)
                      Assert.True(Bild("b.jpg").X2 <= 0)
                      Assert.True(Bild("c.jpg").X2 > 0)
                  End Sub)
    End Sub

    ''' <summary>
    ''' The first drop, with no key held, moves m.jpg. The second, with Ctrl held, copies k.jpg,
    ''' which leaves it in the source folder and in the list; the list then holds only k.jpg.
    ''' </summary>
    <Fact>
    Public Sub AblegenAufAlbumVerschiebtMitStrgKopiert()
        Ausführen(Sub()
                      Dim quelle As String = Album("Drop-Q", "m.jpg", "k.jpg")
                      Dim ziel As String = Album("Drop-Z")
                      Zeige("Drop-Q")
                      Klicke(Bild("m.jpg"))
                      Ablegen(Knoten("Drop-Z"))
                      Assert.True(File.Exists(ziel & "/m.jpg"))
                      Assert.False(File.Exists(quelle & "/m.jpg"))
                      Klicke(Bild("k.jpg"))
                      Taste(Keys.ControlKey, True)
                      Ablegen(Knoten("Drop-Z"))
                      Taste(Keys.ControlKey, False)
                      Assert.True(File.Exists(ziel & "/k.jpg"))
                      Assert.True(File.Exists(quelle & "/k.jpg"))
                      Assert.Equal("k.jpg", Namen())
                  End Sub)
    End Sub

    <Fact>
    Public Sub SchließenSpeichertDenKatalog()
        Ausführen(Sub()
                      Dim ordner As String = Album("Schließen", "s.jpg")
                      Zeige("Schließen")
                      Klicke(Bild("s.jpg"))
                      Tippe(Haupt.TextBoxBildTitel, "Abschied")
                      ' Typing the title writes no catalogue. The FormClosing handler writes it,
                      ' and the file then holds the new title.
                      Assert.False(File.Exists(ordner & "/SYDENOR-Thumb.xml"))
                      Auslösen(Haupt, "FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                      Assert.Contains("Abschied", File.ReadAllText(ordner & "/SYDENOR-Thumb.xml"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub SchließenBehältAuchDieNurGelesenenEinstellungen()
        ' Mono saves a setting that the program only read as empty.
        Ausführen(Sub()
                      Album("Einstellungen")
                      Zeige("Einstellungen")
                      ' Both values are read before closing. Closing, Save and Reload must then
                      ' give them back unchanged.
                      Dim verzeichnis As String = Einstellungen.Datenverzeichnis
                      Dim letzter As String = Einstellungen.LetzterPfadAlbum
                      Auslösen(Haupt, "FormClosing", New FormClosingEventArgs(CloseReason.UserClosing, False))
                      Einstellungen.Save()
                      Einstellungen.Reload()
                      Assert.Equal(verzeichnis, Einstellungen.Datenverzeichnis)
                      Assert.Equal(letzter, Einstellungen.LetzterPfadAlbum)
                  End Sub)
    End Sub

    <Fact>
    Public Sub OrdnerOhneKatalogZeigtBeimNächstenBesuchSeineBilder()
        ' The save of the folder left, 300 pictures long, runs beside the next folder's first scan and must not clear what that scan marked.
        Ausführen(Sub()
                      Dim a As String = Album("Folge-A")
                      For i = 1 To 300
                          NeuesBild(a, i & ".jpg")
                      Next
                      Dim b As String = Album("Folge-B", "b1.jpg", "b2.jpg", "b3.jpg")
                      Album("Folge-C")
                      ' Each step names a different folder from the one before, so the tree raises
                      ' a change every time. Leaving B for C writes B's catalogue, and the final
                      ' visit reads B from it.
                      For Each name As String In {"Folge-A", "Folge-B", "Folge-C", "Folge-B"}
                          Zeige(name)
                      Next
                      Assert.Equal("b1.jpg b2.jpg b3.jpg", Namen())
                      Assert.True(File.Exists(b & "/SYDENOR-Thumb.xml"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub ZweiSelektierteBilderDruckenAufZweiSeiten()
        Ausführen(Sub()
                      Dim ordner As String = Album("Drucken", "d1.jpg", "d2.jpg", "d3.jpg")
                      ' d2 becomes a 30x20 picture whose left 15 columns are red and the rest
                      ' blue. d3 becomes text that no image decoder reads.
                      Using links As New Bitmap(30, 20)
                          Dim g As Graphics = Graphics.FromImage(links)
                          g.Clear(Color.Blue)
                          g.FillRectangle(Brushes.Red, 0, 0, 15, 20)
                          links.Save(ordner & "/d2.jpg", Imaging.ImageFormat.Jpeg)
                      End Using
                      File.WriteAllText(ordner & "/d3.jpg", "kein Bild")
                      Zeige("Drucken")
                      ' A damaged picture, or no printer at all, ends in the error window.
                      Klicke(Bild("d3.jpg"))
                      ' Answers are used in the order the windows open. The first window's accept
                      ' button is clicked, and the second window must be the error window, which
                      ' is then closed.
                      Antworte(Sub(f) CType(f.AcceptButton, Button).PerformClick())
                      Antworte(Sub(f)
                                   Assert.IsType(Of FormFehler)(f)
                                   f.Close()
                               End Sub)
                      Haupt.ToolStripButtonDrucken.PerformClick()
                      Klicke(Bild("d1.jpg"))
                      Taste(Keys.ControlKey, True)
                      Klicke(Bild("d2.jpg"))
                      Taste(Keys.ControlKey, False)
                      ' Mono refuses PrintDocument.Print without an installed printer, so the test runs its page loop.
                      foto.SetBearbeiten()
                      Dim seiten As Integer
                      Dim e As Printing.PrintPageEventArgs
                      Dim seite As Bitmap
                      ' Each page is drawn on a fresh 110x85 bitmap with a 90x65 margin area at
                      ' (10,10). The loop stops when no more pages are reported, with five as a
                      ' cap. Two selected pictures must give exactly two pages, and seite keeps
                      ' the last one.
                      Do
                          seiten += 1
                          seite = New Bitmap(110, 85)
                          e = New Printing.PrintPageEventArgs(Graphics.FromImage(seite), New Rectangle(10, 10, 90, 65), New Rectangle(0, 0, 110, 85), New Printing.PageSettings())
                          Auslösen(Haupt.PrintDocument1, "PrintPage", e)
                      Loop While e.HasMorePages And seiten < 5
                      Assert.Equal(2, seiten)
                      ' Mono's PageSettings has an empty PrintableArea. d2, red on its left, lies upright inside the page.
                      Assert.Equal(0, seite.GetPixel(2, 2).A)
                      ' The probes at x 35 and 75 lie left and right of the margin area's middle,
                      ' at 10 + 90 / 2 = 55. Red on the left and blue on the right shows the
                      ' picture is not mirrored.
                      Assert.True(seite.GetPixel(35, 42).R > 200 And seite.GetPixel(35, 42).B < 100, seite.GetPixel(35, 42).ToString())
                      Assert.True(seite.GetPixel(75, 42).B > 200 And seite.GetPixel(75, 42).R < 100, seite.GetPixel(75, 42).ToString())
                  End Sub)
    End Sub

    <Fact>
    Public Sub UmbenennenImDateinamenfeldBehältDieEndung()
        Ausführen(Sub()
                      Dim ordner As String = Album("Umbenennen", "alt.jpg", "da.jpg")
                      Zeige("Umbenennen")
                      Klicke(Bild("alt.jpg"))
                      ' Only the base name is typed. Raising LostFocus commits it, and the file
                      ' becomes neu.jpg with its extension kept, both on disk and in the selected
                      ' picture.
                      Haupt.TextBoxBildDateiname.Text = "neu"
                      Auslösen(Haupt.TextBoxBildDateiname, "LostFocus", EventArgs.Empty)
                      Assert.True(File.Exists(ordner & "/neu.jpg"))
                      Assert.False(File.Exists(ordner & "/alt.jpg"))
                      Assert.Equal("neu.jpg", Path.GetFileName(foto.SelectBild.Dateiname))
                      ' A name that the folder already holds is left alone, without a question.
                      Haupt.TextBoxBildDateiname.Text = "da"
                      Auslösen(Haupt.TextBoxBildDateiname, "LostFocus", EventArgs.Empty)
                      Assert.True(File.Exists(ordner & "/neu.jpg"))
                  End Sub)
    End Sub
End Class
