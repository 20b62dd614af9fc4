Option Compare Text
Imports MySql.Data.MySqlClient  'ADO.net驱动需要在工程下面 Add Reference 添加.net组件，若没有 MySql.Data
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Security.Cryptography
Imports Spire.Doc
Module M2
    Public strSybgFileName As String
    Public FlagSybgFile As Boolean
    ''' <summary>
    ''' Student number of the last login attempt; StudLogin sets it even when the login fails, and
    ''' ChkEmail queries by it.
    ''' </summary>
    Public strXh As String = ""
    ''' <summary>
    ''' Set only by a successful StudLogin.
    ''' </summary>
    Public strClassBh As String = ""
    ''' <summary>
    ''' Filled by GetSy from index 1: strSy(1, i) holds the number and strSy(2, i) the name of item
    ''' i, and index 0 in both dimensions stays unused.
    ''' </summary>
    Public strSy(,) As String
    ''' <summary>
    ''' Needs CnDb open. Returns 0 on success, 1 when no student has this number and 2 when the
    ''' stored password differs.
    ''' </summary>
    Public Function StudLogin(ByVal UserName As String, ByVal Password As String) As Integer
        Dim MyDataAdapter As New MySqlDataAdapter
        Dim MyDataTable As New DataTable
        Dim cmd As New MySqlCommand
        strXh = UserName
        cmd.Connection = CnDb
        cmd.CommandText = "select xh,studpassword,classbh from t_student where xh=@xh"
        cmd.Parameters.AddWithValue("@xh", UserName)
        MyDataAdapter.SelectCommand = cmd
        MyDataAdapter.Fill(MyDataTable)
        If MyDataTable.Rows.Count = 0 Then
            StudLogin = 1 '不存在该学号的记录
        Else
            ' CompareMethod.Binary keeps the password check case-sensitive despite Option Compare
            ' Text.
            If StrComp(MyDataTable.Rows(0).Item("studpassword").ToString, Password, CompareMethod.Binary) <> 0 Then
                StudLogin = 2 '密码不符合
            Else
                strClassBh = MyDataTable.Rows(0).Item("classbh") & ""
                StudLogin = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Loads the experiments for the subject in strKmDm; when there are none it shows a message and
    ''' leaves strSy as it was.
    ''' </summary>
    Public Sub GetSy()
        Dim MyDataAdapter As New MySqlDataAdapter()
        Dim MyDataTable As New DataTable
        Dim i As Integer = 0
        Dim cmd As New MySqlCommand
        cmd.Connection = CnDb
        cmd.CommandText = "select xmbh,xmname from t_syxm where kmdm=@kmdm"
        cmd.Parameters.AddWithValue("@kmdm", strKmDm)
        MyDataAdapter.SelectCommand = cmd
        MyDataAdapter.Fill(MyDataTable)
        If MyDataTable.Rows.Count > 0 Then
            ' Three rows give strSy(2, 3), and the loop below fills indexes 1 to 3.
            ReDim strSy(2, MyDataTable.Rows.Count)
        Else
            MsgBox("无实验项目")
            Exit Sub
        End If
        For i = 1 To MyDataTable.Rows.Count
            strSy(1, i) = MyDataTable.Rows(i - 1).Item("xmbh").ToString()
            strSy(2, i) = MyDataTable.Rows(i - 1).Item("xmname").ToString()
        Next
        MyDataTable.Clear()
    End Sub
    ''' <summary>
    ''' Returns the missing names, with the report name first and then ",name" for each missing item
    ''' in the "|"-separated list. With a missing report "r.doc" and list "a.doc|b.xls" where only
    ''' b.xls is missing, it gives "r.doc,b.xls"; an empty result means every file exists.
    ''' </summary>
    Public Function CheckSyFile(strSyBgName As String, strFileName As String, strPath As String) As String
        Dim tmpstr As String = ""
        Dim n As Integer = 0, m As Integer
        Dim St() As String
        If Not My.Computer.FileSystem.FileExists(strPath & "\" & strSyBgName) Then
            tmpstr = tmpstr & strSyBgName
        End If
        n = 0
        ' n is the number of list items, one more than the count of "|": "a|b" gives 2, while ""
        ' gives 0, which leaves St unallocated and skips the loops.
        If Len(strFileName) > 0 Then
            n = 1
        End If

        For i = 1 To Len(strFileName)
            If Mid(strFileName, i, 1) = "|" Then n = n + 1
        Next
        If n > 0 Then
            ReDim St(n)
        End If

        For i = 1 To n
            St(i) = ""
        Next

        m = 1
        For i = 1 To Len(strFileName)
            If Mid(strFileName, i, 1) <> "|" Then
                St(m) = St(m) + Mid(strFileName, i, 1)
            Else
                m = m + 1
            End If
        Next
        For i = 1 To n
            If Not My.Computer.FileSystem.FileExists(strPath & "\" & St(i)) Then
                tmpstr = tmpstr & "," & St(i)
            End If
        Next
        Return tmpstr
    End Function

    ''' <summary>
    ''' Returns the size in megabytes of all files below strPath, including subfolders. Each
    ''' subfolder's result is scaled back to bytes before it is added, so the division happens once
    ''' per level; files whose length cannot be read are skipped.
    ''' </summary>
    Public Function GetDirectorSzie(ByVal strPath As String) As Single '获取文件夹的总size
        Dim di As DirectoryInfo = New DirectoryInfo(strPath)
        Dim totalSize As Single = 0
        Dim fsia As FileSystemInfo
        Dim listFile() As FileSystemInfo = di.GetFileSystemInfos
        For Each fsia In listFile
            If (fsia.Attributes And FileAttributes.Directory) = FileAttributes.Directory Then
                totalSize = totalSize + GetDirectorSzie(fsia.FullName) * 1024 * 1024
            Else
                Try
                    Dim fi As FileInfo = New FileInfo(fsia.FullName)
                    totalSize = totalSize + fi.Length
                Catch ex As Exception

                End Try
            End If
        Next
        Return totalSize / 1024 / 1024
    End Function

    ''' <summary>
    ''' Returns the file size in megabytes, or 0 when the file is missing, and records in
    ''' FlagSybgFile whether it exists.
    ''' </summary>
    Public Function GetSyBgSize(ByVal strFileName As String) As Single
        Dim singleF As Single = 0#
        If My.Computer.FileSystem.FileExists(strFileName) Then
            singleF = CType(My.Computer.FileSystem.GetFileInfo(strFileName).Length / 1024 / 1024, Single)
            FlagSybgFile = True
        Else
            FlagSybgFile = False
        End If
        Return singleF
    End Function

    ''' <summary>
    ''' When the file is missing both ByRef strings are left unchanged; the dates become text in the
    ''' current culture's format.
    ''' </summary>
    Public Sub GetSyBgAttrib(ByVal strFileName As String, ByRef strCreateTime As String, ByRef strLastModiTime As String)
        If My.Computer.FileSystem.FileExists(strFileName) Then
            strCreateTime = My.Computer.FileSystem.GetFileInfo(strFileName).CreationTime
            strLastModiTime = My.Computer.FileSystem.GetFileInfo(strFileName).LastWriteTime
        End If
    End Sub
    Public Sub GetWordFIleInfo(ByVal strFileName As String, ByRef strAuthor As String, ByRef strLastAuthor As String, ByRef lngBytes As Long, ByRef intCharacter As Integer, ByRef intCharacterSpace As Integer, ByRef intPara As Integer, ByRef intLine As Integer, ByRef intReVision As Integer, ByRef intEditTime As Integer)
        If FlagSybgFile = True Then

        End If

    End Sub

End Module
