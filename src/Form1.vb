''' <summary>
''' Start form whose two buttons show the problem sheets' default instances.
''' </summary>
Public Class Form1
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Form21.Show()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Form31.Show()
    End Sub
End Class
