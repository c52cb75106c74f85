''' <summary>
''' Checks the state after startup when sf.vollversion is false: all eight program folders exist on
''' disk below the picture folder, only real albums appear in the album tree, the order menu item
''' and the advertising timer are active, and the start folder is the picture folder.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartLegtAlbenAnZeigtDenAlbumbaumUndWerbungOhneLizenz()
        Ausführen(Sub()
                      ' The folder name is passed as the assertion message, so a failure shows
                      ' which folder is missing.
                      For Each ordner As String In {"Eingelesene Bilder", "Sammelordner", "Urlaub", "Familie", "Tiere", "Pflanzen", "Landschaften", "Top 100"}
                          Assert.True(Directory.Exists(Path.Combine(Bilderordner, "#SYDENOR-Fotosort#", ordner)), ordner)
                      Next
                      Dim alben As New List(Of String)
                      For Each node As TreeNode In Haupt.TreeViewAlbum.Nodes
                          alben.Add(node.Text)
                      Next
                      Assert.Contains("Urlaub", alben)
                      ' These two folders exist on disk but must not be listed as albums.
                      Assert.DoesNotContain("Sammelordner", alben)
                      Assert.DoesNotContain("Eingelesene Bilder", alben)
                      Assert.False(sf.vollversion)
                      Assert.True(Haupt.VollversionBestellenToolStripMenuItem.Available)
                      ' StartWerbung must match the title of the first advertising entry.
                      Assert.Equal(sf.ListWerbung(0).Titel, StartWerbung)
                      Assert.True(Haupt.TimerWerbung.Enabled)
                      ' The last folder of the settings is shown: "Eigene Bilder", the picture folder.
                      Assert.Equal(Bilderordner, StartOrdner)
                  End Sub)
    End Sub
End Class
