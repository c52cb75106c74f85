''' <summary>
''' Order form that shows program and price like the price overview. Senden builds a plain-text
''' order from the fields and passes it to sf.MailSendenEasy, then closes.
''' </summary>
Public Class FrmOrder2

    Private Sub FrmOrder2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelProgramm.Text = sf.ProgrammName
        LabelPreis.Text = sf.preis.ToString("0.00", Globalization.CultureInfo.GetCultureInfo("de-DE")) & " €"
    End Sub

    Private Sub ButtonSenden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSenden.Click
        ' A name of only blanks counts as empty. The window stays open with a warning and nothing
        ' is sent.
        If TextBoxName.Text.Trim() = "" Then
            MessageBox.Show("Bitte geben Sie Ihren Namen ein.", "Bestellung", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Only the name is trimmed; address and e-mail go in as typed. Each field takes one
        ' CRLF-separated line.
        Dim text As String = "Programm: " & sf.ProgrammName & vbCrLf & _
            "Preis: " & sf.preis.ToString("0.00", Globalization.CultureInfo.GetCultureInfo("de-DE")) & " €" & vbCrLf & _
            "Name: " & TextBoxName.Text.Trim() & vbCrLf & _
            "Adresse: " & TextBoxAdresse.Text & vbCrLf & _
            "E-Mail: " & TextBoxEmail.Text
        sf.MailSendenEasy("info@anbieter.example", "Bestellung " & sf.ProgrammName, text)
        Me.Close()
    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        Me.Close()
    End Sub
End Class
