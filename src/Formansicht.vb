' Shows one photo whose file path is held in the form's Text, scaled to fit the panel
' Panelanzeige, and lets the user step through db.Bilderliste, zoom and delete. Every navigation
' handler only changes Text to the next or previous Dateiname, wrapping at the ends, and then
' calls Bildladen. Bildladen reads the file into bild and draws a scaled copy into bmp, which
' PictureBoxAnzeige shows. bild keeps the full-size photo, so each zoom step redraws from it
' rather than from the already scaled bmp.
Imports System.Drawing.Imaging
Imports System.IO

Public Class FormAnsicht
    ' The pictures are drawn into 32 bpp bitmaps: Mono shows a 24 bpp bitmap of this size blank.
    Public bild As Image
    Public bmp As Image

    ''' <summary>
    ''' Disposing bild releases the file that Image.FromFile keeps open.
    ''' </summary>
    Private Sub FormAnsicht_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not IsNothing(bild) Then
            bild.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' The lookup compares Text with each Dateiname and stops at the first match. If nothing
    ''' matches or the list is empty, Text stays the same and the same file is reloaded. Example:
    ''' with three entries and index 2 shown, PageDown wraps to index 0.
    ''' </summary>
    Private Sub FormAnsicht_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.PageDown Then
            For i As Integer = 0 To db.Bilderliste.Count - 1
                If db.Bilderliste(i).Dateiname = Text Then
                    If i < db.Bilderliste.Count - 1 Then
                        Me.Text = db.Bilderliste(i + 1).Dateiname
                    Else
                        Me.Text = db.Bilderliste(0).Dateiname
                    End If
                    Exit For
                End If
            Next
        ElseIf e.KeyCode = Keys.PageUp Then
            For i As Integer = 0 To db.Bilderliste.Count - 1
                If db.Bilderliste(i).Dateiname = Text Then
                    If i > 0 Then
                        Me.Text = db.Bilderliste(i - 1).Dateiname
                    Else
                        Me.Text = db.Bilderliste(db.Bilderliste.Count - 1).Dateiname
                    End If
                    Exit For
                End If
            Next
        ElseIf e.KeyCode = Keys.Delete Then
            If MessageBox.Show("Soll dieses Bild gelöscht werden?", "Löschen", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                If db.Bilderliste.Count > 0 Then
                    ' Image.FromFile holds the file open until the image is disposed, so bild is
                    ' freed before LöscheBild gets the path. The blank 100x100 bitmap keeps bild
                    ' from being Nothing.
                    If Not IsNothing(bild) Then
                        bild.Dispose()
                    End If
                    bild = Nothing
                    bild = New Bitmap(100, 100)
                    foto.LöscheBild(Text)
                    Me.Close()
                End If
            End If
        End If
        ' This runs for any key, so keys other than the three handled ones just reload the current
        ' file.
        Bildladen()
    End Sub

    Private Sub FormAnsicht_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Bildladen()
    End Sub

    ''' <summary>
    ''' A right click steps forward and a left click steps back, the same as PageDown and PageUp.
    ''' </summary>
    Private Sub Panelanzeige_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelanzeige.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            For i As Integer = 0 To db.Bilderliste.Count - 1
                If db.Bilderliste(i).Dateiname = Text Then
                    If i < db.Bilderliste.Count - 1 Then
                        Text = db.Bilderliste(i + 1).Dateiname
                    Else
                        Text = db.Bilderliste(0).Dateiname
                    End If
                    Exit For
                End If
            Next
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            For i As Integer = 0 To db.Bilderliste.Count - 1
                If db.Bilderliste(i).Dateiname = Text Then
                    If i > 0 Then
                        Text = db.Bilderliste(i - 1).Dateiname
                    Else
                        Text = db.Bilderliste(db.Bilderliste.Count - 1).Dateiname
                    End If
                    Exit For
                End If
            Next
        End If
        Bildladen()
    End Sub

    ''' <summary>
    ''' Each wheel event changes the size by a quarter with integer division: width 800 becomes 1000
    ''' going up, or 600 going down. The limit is checked before the step, so one step can pass it;
    ''' for example, 3999 grows to 4998.
    ''' </summary>
    Private Sub Panelanzeige_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panelanzeige.MouseWheel
        If e.Delta > 0 Then
            If PictureBoxAnzeige.Width < 4000 Then
                PictureBoxAnzeige.Width += PictureBoxAnzeige.Width \ 4
                PictureBoxAnzeige.Height += PictureBoxAnzeige.Height \ 4
                ' The old scaled bitmap is freed before being replaced. The new one is drawn from
                ' bild, so repeated zooming loses no detail.
                bmp.Dispose()
                bmp = New Bitmap(PictureBoxAnzeige.Width, PictureBoxAnzeige.Height, PixelFormat.Format32bppArgb)
                Dim grafik As Graphics = Graphics.FromImage(bmp)
                grafik.DrawImage(bild, 0, 0, bmp.Width, bmp.Height)
                grafik.Dispose()
                PictureBoxAnzeige.Width = bmp.Width
                PictureBoxAnzeige.Height = bmp.Height
                PictureBoxAnzeige.Image = bmp
            End If
        Else
            If Me.PictureBoxAnzeige.Width > 200 Then
                PictureBoxAnzeige.Width -= PictureBoxAnzeige.Width \ 4
                PictureBoxAnzeige.Height -= PictureBoxAnzeige.Height \ 4
                bmp.Dispose()
                bmp = New Bitmap(PictureBoxAnzeige.Width, PictureBoxAnzeige.Height, PixelFormat.Format32bppArgb)
                Dim grafik As Graphics = Graphics.FromImage(bmp)
                grafik.DrawImage(bild, 0, 0, bmp.Width, bmp.Height)
                grafik.Dispose()
                PictureBoxAnzeige.Width = bmp.Width
                PictureBoxAnzeige.Height = bmp.Height
                PictureBoxAnzeige.Image = bmp
            End If
        End If
    End Sub

    Private Sub PictureBoxAnzeige_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBoxAnzeige.Click

    End Sub

    ''' <summary>
    ''' This is the same navigation as the panel's handler, placed on the picture box because clicks
    ''' on the shown image land here.
    ''' </summary>
    Private Sub PictureBoxAnzeige_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxAnzeige.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            For i As Integer = 0 To db.Bilderliste.Count - 1
                If db.Bilderliste(i).Dateiname = Text Then
                    If i < db.Bilderliste.Count - 1 Then
                        Text = db.Bilderliste(i + 1).Dateiname
                    Else
                        Text = db.Bilderliste(0).Dateiname
                    End If
                    Exit For
                End If
            Next
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            For i As Integer = 0 To db.Bilderliste.Count - 1
                If db.Bilderliste(i).Dateiname = Text Then
                    If i > 0 Then
                        Text = db.Bilderliste(i - 1).Dateiname
                    Else
                        Text = db.Bilderliste(db.Bilderliste.Count - 1).Dateiname
                    End If
                    Exit For
                End If
            Next
        End If
        Bildladen()
    End Sub

    ''' <summary>
    ''' If Text names no existing file, nothing is changed and no message appears.
    ''' </summary>
    Sub Bildladen()
        Try

            If File.Exists(Text) Then
                ' Shrinking the box and scrolling to the origin first lets the panel reset its
                ' scroll range, so the new photo starts at the top-left.
                PictureBoxAnzeige.Width = 1
                PictureBoxAnzeige.Height = 1
                Panelanzeige.AutoScrollPosition = New Point(0, 0)
                ' The new photo is read first, so after a file that is no image bild still holds a
                ' photo for the zoom.
                Dim neu As Image = Image.FromFile(Text)
                If Not IsNothing(bild) Then
                    bild.Dispose()
                End If
                bild = neu
                PictureBoxAnzeige.Left = 0
                PictureBoxAnzeige.Top = 0
                PictureBoxAnzeige.Width = bild.Width
                PictureBoxAnzeige.Height = bild.Height
                Me.Panelanzeige.VerticalScroll.Value = 0
                Me.Panelanzeige.HorizontalScroll.Value = 0
                If Not IsNothing(bmp) Then bmp.Dispose()
                ' Comparing aspect ratios picks the side that limits the fit: a relatively wider
                ' photo fills the panel's width, and otherwise it fills the height. Example: a
                ' 4000x3000 photo in an 800x400 panel has 1.33 against 2, so bmp becomes 533x400;
                ' in an 800x800 panel, 1.33 against 1 gives 800x600.
                If (bild.Width / bild.Height) > (Panelanzeige.Width / Panelanzeige.Height) Then
                    bmp = New Bitmap(Panelanzeige.Width, CInt(bild.Height * (Panelanzeige.Width / bild.Width)), PixelFormat.Format32bppArgb)
                    Dim grafik As Graphics = Graphics.FromImage(bmp)
                    grafik.DrawImage(bild, 0, 0, bmp.Width, bmp.Height)
                    grafik.Dispose()

                Else
                    bmp = New Bitmap(CInt(bild.Width * (Panelanzeige.Height / bild.Height)), Panelanzeige.Height, PixelFormat.Format32bppArgb)
                    Dim grafik As Graphics = Graphics.FromImage(bmp)
                    grafik.DrawImage(bild, 0, 0, bmp.Width, bmp.Height)
                    grafik.Dispose()
                End If
                PictureBoxAnzeige.Width = bmp.Width
                PictureBoxAnzeige.Height = bmp.Height
                PictureBoxAnzeige.Image = bmp
                ' Focus goes to the panel so that it receives the MouseWheel events used for
                ' zooming.
                Panelanzeige.Focus()
            End If
        Catch ex As Exception
            ' Any error from reading or drawing is only shown, and the form stays open.
            MessageBox.Show(ex.Message, "Fehlermeldung-FormAnischtLoad", MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub Panelanzeige_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panelanzeige.Paint

    End Sub
End Class
