Public Class FormSuchen
    Public status As Integer

    Private Sub ButtonSuchen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSuchen.Click
        'Suchen-Button
        status = 1
        ButtonSuchen.Enabled = False
        LabelDurchsucht.Visible = True
        LabelGefunden.Visible = True
        'Anzeige der Sucheingabe ausblenden
        TextBoxTitel.Enabled = False
        TextBoxKey.Enabled = False
        'Auf Speichern des aktuellen Fotos warten
        While (FormMain.BackgroundWorkerSpeichern.IsBusy)
            Application.DoEvents()
        End While
        ' With both fields empty nothing is searched; the button's DialogResult closes the dialog.
        If TextBoxKey.Text <> "" Or TextBoxTitel.Text <> "" Then
            db.SetPath("suchen")
            db.Suchen(TextBoxTitel.Text, TextBoxKey.Text)
            foto.PaintInit()
            Me.Close()
        End If

    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        ' Closes only before a search starts; during a search, cancel only sets status to -1.
        If status = 0 Then
            Me.Close()
        Else
            status = -1
        End If
    End Sub

    Private Sub FormSuchen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'Anzeige der Sucheingabe
        TextBoxTitel.Enabled = True
        TextBoxKey.Enabled = True
        LabelGefunden.Visible = False
        LabelDurchsucht.Visible = False
        ButtonSuchen.Enabled = True
        'Suchen-Button aktivieren
        db.SpeichernStarten()
    End Sub
End Class
