''' <summary>
''' Starts the program with Form1 and holds one shared web-service client.
''' </summary>
Module Module1
    Public service As New ref.Service1
    Public typerel, idcapteur As Integer

    Sub main()
        ' Blocks until Form1 closes, which ends the program.
        Application.Run(New Form1)
    End Sub
End Module
