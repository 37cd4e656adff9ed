''' <summary>
''' Runs the message loop on the start form's default instance.
''' </summary>
Module Module1
    Sub Main()
        Application.Run(Form1)
    End Sub
End Module
