''' <summary>
''' My.Application's splash screen. MenuForm's "About Wave" shows it again with Label3 (about) and
''' Label1 (close) made visible.
''' </summary>
Public Class Splash
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click
        Me.Close()
    End Sub
End Class
