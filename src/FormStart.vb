''' <summary>
''' Start window that shows product name and version, then closes itself after a wait taken from
''' sf.WartezeitStartfenster.
''' </summary>
Public Class FormStart

    Private Sub FormStart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelProdukt.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        ' Math.Max keeps the wait at one second or more, so a setting of 0 gives 1000 ms and 3
        ' gives 3000 ms.
        Timer1.Interval = Math.Max(1, sf.WartezeitStartfenster) * 1000
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
