''' <summary>
''' Error window with a single OK button that only closes it.
''' </summary>
Public Class FormFehler

    Private Sub ButtonOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub
End Class
