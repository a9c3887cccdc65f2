' Logs one error as a form of the program does, then prints Errors.txt where the settings folder exists.
Module Program

    Sub Main(ByVal args As String())
        Error_Handler_File(args(0), args(1))
        Dim filename As String = lstSettingFiles & "\Errors.txt"
        If (IO.File.Exists(filename)) Then
            Console.Write(IO.File.ReadAllText(filename))
        End If
    End Sub

End Module
