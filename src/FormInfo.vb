Public Class FormInfo

    Private Sub FormInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelProdukt.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        LabelCopyright.Text = My.Application.Info.Copyright
    End Sub

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub
End Class
