''' <summary>
''' Price overview showing sf.ProgrammName and sf.preis with the de-DE format, which gives a decimal
''' comma, such as "13,90 €".
''' </summary>
Public Class FrmOrder1

    Private Sub FrmOrder1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelProgramm.Text = sf.ProgrammName
        LabelPreis.Text = sf.preis.ToString("0.00", Globalization.CultureInfo.GetCultureInfo("de-DE")) & " €"
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub
End Class
