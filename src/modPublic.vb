Imports System.Management
Imports Microsoft.VisualBasic.FileIO
Module ModPublic

    Private lstDirectoryName As String = "PS-Hard Disk Monitoring"
    Private lstProgramData As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
    Public lstSettingFiles As String = lstProgramData & "\" & lstDirectoryName

    Public Sub Error_Handler_File(ByVal Form_Name As String, ByVal Error_Message As String)
        Try
            ' The folder is never created here, so if it is missing, the call writes nothing.
            If (IO.Directory.Exists(lstSettingFiles)) Then
                Dim filename As String = lstSettingFiles & "\Errors.txt"
                If Not (IO.File.Exists(filename)) Then
                    ' Close frees the handle that Create opens, so the StreamWriter below can open
                    ' the file.
                    IO.File.Create(filename).Close()
                End If
                ' True appends, so each call adds a block after earlier entries.
                Dim objWrite As New System.IO.StreamWriter(filename, True)
                objWrite.WriteLine("Exception List For Hard Disk")
                objWrite.WriteLine("")
                objWrite.WriteLine("----------------------------------")
                objWrite.WriteLine(DateTime.Now)
                objWrite.WriteLine("Form Name : " & Form_Name)
                objWrite.WriteLine("Message : " & Error_Message)
                objWrite.WriteLine("----------------------------------")
                objWrite.WriteLine("")
                objWrite.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

End Module
