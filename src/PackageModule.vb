' Zips a folder into one archive file using the DotNetZip library and reports success as a Boolean
' instead of throwing.
Imports Ionic.Zip
Module PackageModule

    ''' <summary>
    ''' 压缩功能
    ''' </summary>
    ''' <param name="folderName">要压缩的文件夹路径</param>
    ''' <param name="compressedFileName">压缩后的文件路径</param>
    ''' <returns>是否成功</returns>
    Public Function CompFolder(folderName As String, compressedFileName As String) As Boolean
        Dim bResult As Boolean = False
        Try
            ' Encoding.Default names entries using the system's default code page.
            Using zip1 As ZipFile = New ZipFile(System.Text.Encoding.Default)
                zip1.AddDirectory(folderName)
                zip1.Save(compressedFileName)
            End Using
            ' Only reached when both adding and saving succeed. Any exception leaves the result
            ' False.
            bResult = True
        Catch ex As Exception
        End Try
        Return bResult
    End Function
End Module
