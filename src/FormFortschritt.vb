''' <summary>
''' Progress window: callers step the bar with Erhöhe, and a cancel click sets abbruch for them to
''' poll.
''' </summary>
Public Class FormFortschritt
    Public abbruch As Boolean

    Public Sub Erhöhe()
        ' Calls beyond Maximum leave the bar full. DoEvents repaints and lets a cancel click run
        ' during a long loop.
        If ProgressBar1.Value < ProgressBar1.Maximum Then ProgressBar1.Value += 1
        Application.DoEvents()
    End Sub

    Private Sub ButtonAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAbbruch.Click
        abbruch = True
    End Sub
End Class
