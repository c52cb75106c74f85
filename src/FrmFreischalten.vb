''' <summary>
''' Licence entry dialog. OK passes invoice number, key and code to sf.Lizenz. On success the three
''' texts go to My.Settings, sf.vollversion is set and the dialog ends with OK. Otherwise a warning
''' shows and the dialog stays open.
''' </summary>
Public Class FrmFreischalten

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Dim gültig As Boolean
        Try
            gültig = sf.Lizenz(TextBoxRechnungsnummer.Text, TextBoxKey.Text, TextBoxCode.Text)
        Catch
            gültig = False
        End Try
        If gültig Then
            My.Settings.Rechnungsnummer = TextBoxRechnungsnummer.Text
            My.Settings.Key = TextBoxKey.Text
            My.Settings.Code = TextBoxCode.Text
            sf.vollversion = True
            Me.DialogResult = DialogResult.OK
        Else
            MessageBox.Show("Die Lizenzdaten sind ungültig.", "Freischalten", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub
End Class
