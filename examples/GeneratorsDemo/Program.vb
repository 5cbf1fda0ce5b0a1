''' <summary>
''' Opens the demo form with the command-line arguments and runs it as the application's window.
''' </summary>
Module Program
    Sub Main(ByVal args As String())
        Application.Run(New DemoForm(args))
    End Sub
End Module
