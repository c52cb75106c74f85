''' <summary>
''' xUnit tests for the album tree. Each test runs its body through Ausführen and creates album
''' folders under the sorting folder in Bilderordner. The program's naming and confirmation windows
''' are answered through Antworte, registered before the action that opens them. Menu items, link
''' clicks and tree events are triggered directly. Each test checks both the folders on disk and the
''' nodes in Haupt.TreeViewAlbum, which must stay in step.
''' </summary>
Public Class AlbumTests
    ''' <summary>
    ''' Ordner("") gives the sorting folder itself, whose subfolders are the albums.
    ''' </summary>
    Private Shared Function Ordner(ByVal name As String) As String
        Return Path.Combine(Bilderordner, "#SYDENOR-Fotosort#", name)
    End Function

    ''' <summary>
    ''' Searches only the given level, not nested nodes. The first match wins, and Nothing comes
    ''' back when no node has that text.
    ''' </summary>
    Private Shared Function Knoten(ByVal nodes As TreeNodeCollection, ByVal text As String) As TreeNode
        For Each node As TreeNode In nodes
            If node.Text = text Then Return node
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Registers the answer for the next FrmMsg: the name is typed and OK clicked, so an empty name
    ''' reaches the program as empty input.
    ''' </summary>
    Private Shared Sub Benenne(ByVal name As String)
        Antworte(Sub(f)
                     CType(f, FrmMsg).TextBoxEingabe.Text = name
                     CType(f, FrmMsg).ButtonOk.PerformClick()
                 End Sub)
    End Sub

    ''' <summary>
    ''' Raises the LinkClicked handler as a user click would, using the label's first link, so the
    ''' label needs at least one link.
    ''' </summary>
    Private Shared Sub Klicke(ByVal link As LinkLabel)
        Auslösen(link, "LinkClicked", New LinkLabelLinkClickedEventArgs(link.Links(0)))
    End Sub

    ''' <summary>Makes an album folder and rebuilds the tree as the program does at its start.</summary>
    Private Shared Function Album(ByVal name As String) As TreeNode
        Directory.CreateDirectory(Ordner(name))
        ' The tree is emptied and rebuilt from foto.Datenverzeichnis, so the new folder shows up
        ' as a fresh top-level node.
        Haupt.TreeViewAlbum.Nodes.Clear()
        foto.CreateNodesAlbum(Haupt.TreeViewAlbum.Nodes, foto.Datenverzeichnis)
        ' Nothing if the rebuilt tree has no top-level node with that name.
        Return Knoten(Haupt.TreeViewAlbum.Nodes, name)
    End Function

    <Fact>
    Public Sub NeuesAlbumErscheintAlsOrdnerUndKnoten()
        Ausführen(Sub()
                      ' The name answer is registered before the link click that asks for it.
                      Benenne("AlbumTestsNeu")
                      Klicke(Haupt.LinkLabelNeuAlbum)
                      Assert.True(Directory.Exists(Ordner("AlbumTestsNeu")))
                      Assert.NotNull(Knoten(Haupt.TreeViewAlbum.Nodes, "AlbumTestsNeu"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub NeuesUnterverzeichnisErscheintUnterDemGewähltenAlbum()
        Ausführen(Sub()
                      ' The subfolder goes under the selected node, so an album is selected first.
                      Haupt.TreeViewAlbum.SelectedNode = Album("AlbumTestsOben")
                      Benenne("Unten")
                      Haupt.ContextNeuesUnterverzeichnisToolStripMenuItem.PerformClick()
                      Assert.True(Directory.Exists(Path.Combine(Ordner("AlbumTestsOben"), "Unten")))
                      ' Unten is looked for among the album node's children, not at top level.
                      Assert.NotNull(Knoten(Knoten(Haupt.TreeViewAlbum.Nodes, "AlbumTestsOben").Nodes, "Unten"))
                  End Sub)
    End Sub

    ' Empty name, Abbruch, and a subfolder with no album selected create nothing.
    <Fact>
    Public Sub LeererNameAbbruchOderKeinAlbumMachenNichts()
        Ausführen(Sub()
                      ' Album count and first node are taken before the three attempts.
                      ' Assert.Same at the end shows the tree was not rebuilt, and the unchanged
                      ' count shows no folder was made.
                      Dim anzahl As Integer = Directory.GetDirectories(Ordner("")).Length
                      Dim erster As TreeNode = Haupt.TreeViewAlbum.Nodes(0)
                      ' First case: OK with an empty name.
                      Benenne("")
                      Klicke(Haupt.LinkLabelNeuAlbum)
                      ' Second case: a name is typed but Abbruch clicked, and FrmMsg clears the
                      ' box, so the program gets empty input.
                      Antworte(Sub(f)
                                   CType(f, FrmMsg).TextBoxEingabe.Text = "AlbumTestsAbbruch"
                                   CType(f, FrmMsg).ButtonAbbruch.PerformClick()
                               End Sub)
                      Haupt.ContexNeuesAlbumToolStripMenuItem.PerformClick()
                      ' Third case: no album is selected and no name answer is registered before
                      ' the subfolder link.
                      Haupt.TreeViewAlbum.SelectedNode = Nothing
                      Klicke(Haupt.LinkLabelNeuUnterverzeichnis)
                      Assert.Equal(anzahl, Directory.GetDirectories(Ordner("")).Length)
                      Assert.Same(erster, Haupt.TreeViewAlbum.Nodes(0))
                  End Sub)
    End Sub

    <Fact>
    Public Sub LöschenNachJaEntferntOrdnerUndKnotenNachNeinNicht()
        Ausführen(Sub()
                      ' A picture in the album gives it a catalogue entry.
                      Dim node As TreeNode = Album("AlbumTestsWeg")
                      NeuesBild(Ordner("AlbumTestsWeg"), "a.jpg")
                      ' The album is shown with its catalogue still to be saved; deleting it brings no error window.
                      Haupt.TreeViewAlbum.SelectedNode = node
                      ' Warten follows each selection change before the next step relies on the
                      ' shown album.
                      Warten()
                      ' First No: the folder must still exist afterwards.
                      Antworte(Sub(f) f.DialogResult = DialogResult.No)
                      Haupt.ContextLöschenToolStripMenuItem.PerformClick()
                      Assert.True(Directory.Exists(Ordner("AlbumTestsWeg")))
                      ' Then Yes: folder and node must both be gone.
                      Antworte(Sub(f) f.DialogResult = DialogResult.Yes)
                      Haupt.ContextLöschenToolStripMenuItem.PerformClick()
                      Assert.False(Directory.Exists(Ordner("AlbumTestsWeg")))
                      Assert.Null(Knoten(Haupt.TreeViewAlbum.Nodes, "AlbumTestsWeg"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub RechtsklickLässtDasKontextmenüDasGeklickteAlbumLöschen()
        Ausführen(Sub()
                      Album("AlbumTestsBleibt")
                      Album("AlbumTestsGeklickt")
                      Haupt.TreeViewAlbum.SelectedNode = Knoten(Haupt.TreeViewAlbum.Nodes, "AlbumTestsBleibt")
                      Warten()
                      Dim node As TreeNode = Knoten(Haupt.TreeViewAlbum.Nodes, "AlbumTestsGeklickt")
                      ' Right click 2 pixels inside a node other than the selected one. Delete
                      ' from the context menu must then act on the clicked album.
                      Auslösen(Haupt.TreeViewAlbum, "NodeMouseClick", New TreeNodeMouseClickEventArgs(node, MouseButtons.Right, 1, node.Bounds.X + 2, node.Bounds.Y + 2))
                      Warten()
                      Antworte(Sub(f) f.DialogResult = DialogResult.Yes)
                      Haupt.ContextLöschenToolStripMenuItem.PerformClick()
                      Assert.False(Directory.Exists(Ordner("AlbumTestsGeklickt")))
                      ' The album that was only selected must survive.
                      Assert.True(Directory.Exists(Ordner("AlbumTestsBleibt")))
                  End Sub)
    End Sub

    <Fact>
    Public Sub UmbenennenBenenntDenOrdnerUmUndBehältBilderUndKatalog()
        Ausführen(Sub()
                      Dim node As TreeNode = Album("AlbumTestsAlt")
                      NeuesBild(Ordner("AlbumTestsAlt"), "a.jpg")
                      Haupt.TreeViewAlbum.SelectedNode = node
                      Warten()
                      ' Repaints before the first entry's X and Y are used for the click.
                      Haupt.PictureBoxAnzeige.Refresh()
                      Dim bild As Classbild = db.Bilderliste(0)
                      ' Mouse down and up 5 pixels inside the picture's corner select it like a
                      ' real click.
                      Auslösen(Haupt.PictureBoxAnzeige, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, bild.X + 5, bild.Y + 5, 0))
                      Auslösen(Haupt.PictureBoxAnzeige, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, bild.X + 5, bild.Y + 5, 0))
                      ' The title is typed with its box focused, then focus moves away as a user
                      ' leaving the field would do. The title must survive the rename.
                      Haupt.TextBoxBildTitel.Focus()
                      Haupt.TextBoxBildTitel.Text = "Kolosseum"
                      Haupt.ButtonBildAlbum.Focus()
                      ' Raises AfterLabelEdit as the tree does when the user finishes editing the
                      ' node's label with a new text.
                      Auslösen(Haupt.TreeViewAlbum, "AfterLabelEdit", New NodeLabelEditEventArgs(node, "AlbumTestsNeuerName"))
                      Warten()
                      Assert.False(Directory.Exists(Ordner("AlbumTestsAlt")))
                      Assert.True(File.Exists(Path.Combine(Ordner("AlbumTestsNeuerName"), "a.jpg")))
                      ' Picture and catalogue xml must both move with the folder.
                      Assert.True(File.Exists(Path.Combine(Ordner("AlbumTestsNeuerName"), "SYDENOR-Thumb.xml")))
                      ' Showing another folder and then the renamed album reloads the entries, so
                      ' the title is read back from what was stored.
                      foto.PaintInit(foto.Datenverzeichnis & "\Sammelordner")
                      foto.PaintInit(foto.Datenverzeichnis & "\AlbumTestsNeuerName")
                      Warten()
                      ' Exactly one entry, carrying the title typed before the rename.
                      Assert.Equal("Kolosseum", Assert.Single(db.Bilderliste).Titel)
                  End Sub)
    End Sub
End Class
