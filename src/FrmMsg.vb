''' <summary>
''' Message and input window. Ja and Nein write their word into TextBoxEingabe, Abbruch clears it,
''' and OK keeps what was typed. Every button closes the window, so the caller reads the answer from
''' the box.
''' </summary>
Public Class FrmMsg

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub

    Private Sub ButtonJa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonJa.Click
        TextBoxEingabe.Text = "Ja"
        Me.Close()
    End Sub

    Private Sub ButtonNein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNein.Click
        TextBoxEingabe.Text = "Nein"
        Me.Close()
    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        TextBoxEingabe.Text = ""
        Me.Close()
    End Sub
End Class
