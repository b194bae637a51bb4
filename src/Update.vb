''' <summary>
''' Shown as a dialog at start when the update file answers "yes".
''' </summary>
Public Class Update
    Private Sub CloseBtn_Click(sender As Object, e As EventArgs) Handles CloseBtn.Click
        Me.Close()
    End Sub
End Class
