''' <summary>
''' Points ModPublic.lstSettingFiles at a random temp folder and checks that each Error_Handler_File
''' call appends an eight-line block to Errors.txt, and that a missing folder or unopenable log
''' writes nothing and throws nothing.
''' </summary>
Public Class ErrorLogTests

    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Private Function Log() As String
        Return Path.Combine(folder, "Errors.txt")
    End Function

    <Fact>
    Public Sub AppendsOneEntryPerCall()
        Directory.CreateDirectory(folder)
        ModPublic.lstSettingFiles = folder
        Error_Handler_File("frmMain", "Disk not ready")
        Error_Handler_File("frmSettings", "Access denied")
        Dim lines As String() = File.ReadAllLines(Log())
        ' Two calls give two eight-line blocks, with the header at 0 and 8, form name at +4,
        ' message at +5.
        Assert.Equal(16, lines.Length)
        Assert.Equal("Exception List For Hard Disk", lines(0))
        Assert.Equal("Form Name : frmMain", lines(4))
        Assert.Equal("Message : Disk not ready", lines(5))
        Assert.Equal("Exception List For Hard Disk", lines(8))
        Assert.Equal("Form Name : frmSettings", lines(12))
        Assert.Equal("Message : Access denied", lines(13))
    End Sub

    <Fact>
    Public Sub WritesNothingWithoutTheFolderAndNeverThrows()
        ModPublic.lstSettingFiles = folder
        Error_Handler_File("frmMain", "lost")
        Assert.False(Directory.Exists(folder))

        ' A directory named Errors.txt makes the log path unopenable as a file.
        Directory.CreateDirectory(Log())
        Assert.Null(Record.Exception(Sub() Error_Handler_File("frmMain", "lost")))
    End Sub

End Class
