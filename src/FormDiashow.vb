Public Class FormDiashow
    ' The pictures are drawn into 32 bpp bitmaps: Mono shows a 24 bpp bitmap of this size blank.
    Private Pos As Integer
    Private Löschen As New ArrayList
    Private Bmp As Bitmap


    ''' <summary>feuert nach Ablauf der Pause und zeigt nächstes Bild</summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopping and starting again makes the next interval count from after the picture has
        ' been loaded.
        Timer1.Stop()
        CreateBmp()
        Pos = Pos + 1
        ' Pos wraps at the end, so the show loops endlessly.
        If Pos = db.Bilderliste.Count Then Pos = 0
        Timer1.Start()
    End Sub

    ''' <summary>bei schliessen alle markierten Löschen und wieder auf normal Zustand</summary>
    Private Sub FormDiashow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim Datei As Classbild
        Timer1.Stop()
        ' With an empty list no picture was ever made.
        If IsNothing(Bmp) = False Then Bmp.Dispose()
        Bmp = Nothing
        Pos = 0
        If IsNothing(Me.BackgroundImage) = False Then Me.BackgroundImage.Dispose()
        Me.BackgroundImage = Nothing
        If Löschen.Count > 0 Then
            If MessageBox.Show("Möchten Sie die markierten Dateien wirklich in den Papierkorb verschieben?", "Löschen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Do
                    For Each Datei In db.Bilderliste 'suchen
                        ' Names in Löschen come from Bilderliste, so each pass finds the first
                        ' pending one, deletes it and starts the search over. Exit For is required
                        ' because Bilderliste was just changed and the For Each must not go on.
                        If Datei.Dateiname = Löschen(0) Then
                            My.Computer.FileSystem.DeleteFile(Datei.Dateiname, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
                            db.Bilderliste.Remove(Datei)
                            Löschen.Remove(Löschen(0))
                            Exit For
                        End If
                    Next
                Loop Until Löschen.Count = 0
            End If
        End If
    End Sub

    ''' <summary>setzt Pos auf 0 und startet neu</summary>
    Private Sub FormDiashow_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Pos = 0
        CreateBmp()
        Pos = Pos + 1
        If Pos = db.Bilderliste.Count Then Pos = 0
        ' The setting is in seconds and replaces the designer's 1000 ms. Example: 2.5 s gives 2500
        ' ms.
        Timer1.Interval = My.Settings.GeschwindigkeitDiashow * 1000
        Timer1.Enabled = True
        Timer1.Start()
    End Sub

    ''' <summary>Öffnet Kontextmenu</summary>
    Private Sub FormDiashow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ContextMenuStrip1.Show(e.Location)
    End Sub

    ''' <summary>Ende auswählt --> Formular schliessen</summary>
    Private Sub EndeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndeToolStripMenuItem.Click
        Timer1.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>Pause auswählt --> Timer stoppen</summary>
    Private Sub PauseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PauseToolStripMenuItem.Click
        Timer1.Stop()
    End Sub

    ''' <summary>Langsamer ausgewählt --> setzten und Timer auf Wert stellten</summary>
    Private Sub LangsamerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LangsamerToolStripMenuItem.Click
        My.Settings.GeschwindigkeitDiashow += 0.5
        Timer1.Interval = My.Settings.GeschwindigkeitDiashow * 1000
    End Sub

    ''' <summary>Schneller ausgewählt --> setzten und Timer auf Wert stellten</summary>
    Private Sub SchnellerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchnellerToolStripMenuItem.Click
        My.Settings.GeschwindigkeitDiashow -= 0.5
        ' The setting never drops below 0.5 s, so the interval stays at least 500 ms.
        If My.Settings.GeschwindigkeitDiashow < 0.5 Then My.Settings.GeschwindigkeitDiashow = 0.5
        Timer1.Interval = My.Settings.GeschwindigkeitDiashow * 1000
    End Sub

    ''' <summary>Zurück ausgewählt --> Bild zeigen</summary>
    Private Sub ZurückToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZurückToolStripMenuItem.Click
        Timer1.Stop()

        'Pos-1 mit -2 da Timer dreht ja schon um eins weiter!
        Pos = Pos - 2
        ' Wraps round to the last pictures; an empty list stays at 0.
        If Pos < 0 Then Pos = (Pos + db.Bilderliste.Count) Mod Math.Max(db.Bilderliste.Count, 1)
        CreateBmp()
        Pos = Pos + 1
        If Pos = db.Bilderliste.Count Then Pos = 0
        Timer1.Start()
    End Sub

    ''' <summary>Anfang ausgewählt --> Bild zeigen</summary>
    Private Sub ZumAnfangToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ZumAnfangToolStripMenuItem.Click
        Timer1.Stop()
        Pos = 0
        CreateBmp()
        Pos = Pos + 1
        If Pos = db.Bilderliste.Count Then Pos = 0
        Timer1.Start()
    End Sub

    ''' <summary>Speichern aufgerufen --> Datei kopieren</summary>
    Private Sub SpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        Dim File As IO.FileInfo
        Timer1.Stop()
        Try
            ' The picture on screen is at Pos - 1, wrapping to the last index when Pos is 0.
            Dim angezeigt = Pos - 1
            If angezeigt < 0 Then angezeigt = db.Bilderliste.Count - 1
            File = New IO.FileInfo(db.Bilderliste(angezeigt).Dateiname)
            SaveFileDialog1.DefaultExt = File.Extension
            SaveFileDialog1.CheckPathExists = True
            SaveFileDialog1.FileName = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & File.Name
            SaveFileDialog1.Filter = "Bildfile (*" & File.Extension & ")|*" & File.Extension & "."
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                My.Computer.FileSystem.CopyFile(db.Bilderliste(angezeigt).Dateiname, SaveFileDialog1.FileName, True)
            End If
        Catch ex As Exception
            sf.Fehler("Fehler beim Speichern", ex.Message)
        End Try
        Timer1.Start()
    End Sub

    ''' <summary>Nach Schliessen Timer neu starten</summary>
    Private Sub ContextMenuStrip1_Closing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosingEventArgs) Handles ContextMenuStrip1.Closing
        Timer1.Start()
    End Sub

    ''' <summary>Beim Öffnen Timer stoppen</summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Timer1.Stop()
    End Sub

    ''' <summary>Timer kurz anhalten und markieren in array</summary>
    Private Sub LöschenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LöschenToolStripMenuItem.Click
        Timer1.Stop()
        Try
            ' The picture on screen is at Pos - 1, wrapping to the last index when Pos is 0.
            Dim angezeigt = Pos - 1
            If angezeigt < 0 Then angezeigt = db.Bilderliste.Count - 1
            ' Contains keeps each file name in the list only once.
            If Not Löschen.Contains(db.Bilderliste(angezeigt).Dateiname) Then Löschen.Add(db.Bilderliste(angezeigt).Dateiname)
        Catch ex As Exception
            sf.Fehler("Fehler beim Löschen", ex.Message)
        End Try
        Timer1.Start()
    End Sub

    ''' <summary>Weiter bei weiter --> Timer starten</summary>
    Private Sub WeiterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeiterToolStripMenuItem.Click
        Timer1.Start()
    End Sub

    ''' <summary>Bild mittig zeichnen UND Hintergrund schwarz zeichnen, da BackgroundImage nicht geht!!</summary>
    Private Sub FormDiashow_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        e.Graphics.Clear(System.Drawing.Color.Black)
        If IsNothing(Bmp) = False Then
            ' Centred position: (1920 - 1440) / 2 = 240 for a 1440 wide picture.
            e.Graphics.DrawImage(Bmp, CInt(Me.Width / 2 - Bmp.Width / 2), CInt(Me.Height / 2 - Bmp.Height / 2))
        End If
    End Sub

    ''' <summary>switch das bild in der richtigen groesse und richtigen format und wandelt in Bitmap</summary>
    Private Sub CreateBmp()

        ' With an empty list nothing is loaded and only the black background is painted.
        If Pos < db.Bilderliste.Count Then
            Dim tbmp As System.Drawing.Bitmap
            Try
                tbmp = New System.Drawing.Bitmap(db.Bilderliste(Pos).Dateiname)
            Catch ex As Exception
                ' A file that is no image leaves the last picture on screen.
                Exit Sub
            End Try

            If IsNothing(Bmp) = False Then Bmp.Dispose()

            'neu in richtiger groesse zeichnen
            If (tbmp.Width / tbmp.Height) > (Me.Width / Me.Height) Then
                'heller als höher --> nach breite skalieren
                Bmp = New System.Drawing.Bitmap(Me.Width, CInt(tbmp.Height * (Me.Width / tbmp.Width)), Imaging.PixelFormat.Format32bppArgb)
                Dim g As Graphics = Graphics.FromImage(Bmp)
                g.DrawImage(tbmp, 0, 0, Bmp.Width, Bmp.Height)
                g.Dispose()
            Else
                'nach höhe anpassen
                Bmp = New System.Drawing.Bitmap(CInt(tbmp.Width * (Me.Height / tbmp.Height)), Me.Height, Imaging.PixelFormat.Format32bppArgb)
                Dim g As Graphics = Graphics.FromImage(Bmp)
                g.DrawImage(tbmp, 0, 0, Bmp.Width, Bmp.Height)
                g.Dispose()
            End If
            ' A Bitmap made from a file keeps that file open until it is disposed.
            tbmp.Dispose()
        End If
        ' Refresh repaints at once instead of waiting for the next paint message.
        Me.Refresh()
    End Sub

End Class
