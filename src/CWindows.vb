' Copies test material from a MySQL database (cndb) into the folder strKsDir and into local Access
' tables (cndbaccess), for each testid listed in an Access table. Each public method reads its
' testids from one Access table with da, then queries MySQL per testid through rda into one reused
' DataTable rdt. CreateWindows builds folders, text files and file attributes, while CreateWord,
' CreateExcel and CreateVBA copy detail rows into Access and write a stored file blob to disk.
' Option Compare Text makes the file's string comparisons case-insensitive.
Option Compare Text
Imports MySql.Data.MySqlClient
Imports Ionic.Zip
Imports System.IO.Compression
Imports System.Text
Imports Spire.Doc
Imports Spire.Doc.Documents
Imports Spire.Doc.Fields
Imports System.Web
Public Class CWindows

    ''' <summary>
    ''' Builds the environment for each Access windows testid from its MySQL rows, taking them in
    ''' query order, so a folder row (e0) must come before files written into it, and a file must be
    ''' written (e1) before its attributes are set (e2).
    ''' </summary>
    Public Sub CreateWindows()
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim rda As New MySqlDataAdapter
        Dim comand As New System.Data.OleDb.OleDbCommand
        Dim rcomand As New MySqlCommand
        Dim dt As New DataTable
        Dim rdt As New DataTable
        Dim i, h, k As Integer
        Dim cv, s As String
        Dim filestream As System.IO.FileStream
        Dim streamWriter As System.IO.StreamWriter
        Dim conn As String
        '创建建Access数据库连接对象
        comand.Connection = cndbaccess
        da.SelectCommand = comand
        rcomand.Connection = cndb
        rda.SelectCommand = rcomand
        i = 0
        k = 0
        conn = ""
        ' Only testid is read, so dt holds one column per listed test.
        comand.CommandText = "select testid from windows"
        da.Fill(dt)
        For i = 0 To dt.Rows.Count - 1
            ' Parameters are cleared each pass, so the command only ever carries the current
            ' testid.
            rcomand.CommandText = "select * from t_windows_environment where testid=@testid"
            rcomand.Parameters.Clear()
            rcomand.Parameters.AddWithValue("@testid", dt.Rows(i).Item("testid"))
            ' Fill appends to rdt, so each testid's rows are added to what rdt already holds; the
            ' Clear after the inner loop stops rows of an earlier testid being replayed.
            rda.Fill(rdt)
            For h = 0 To rdt.Rows.Count - 1
                cv = rdt.Rows(h).Item("cvalue")
                s = ""
                ' Types other than e0, e1 and e2 fall through and are skipped without error.
                Select Case rdt.Rows(h).Item("type")
                    Case "e0"
                        IO.Directory.CreateDirectory(strKsDir & "\" & cv)
                    Case "e1"
                        ' After this loop, k is the position of the first comma, or Len(cv)+1 if
                        ' there is none, and s holds the text before it.
                        For k = 1 To Len(cv)
                            If Mid(cv, k, 1) <> "," Then
                                s = s & Mid(cv, k, 1)
                            Else
                                Exit For
                            End If
                        Next
                        ' Example: cv = "a.txt,hello" stops at k = 6; 11 > 6, so conn = "hello".
                        ' With no comma, k = Len+1, and a trailing comma gives Len = k; both leave
                        ' conn empty.
                        If Len(cv) > k Then
                            conn = Mid(cv, k + 1, cv.Length)
                        Else
                            conn = ""
                        End If
                        ' FileMode.Create overwrites an existing file; the file's folder must
                        ' already exist or the constructor throws.
                        filestream = New System.IO.FileStream(strKsDir & "\" & s, IO.FileMode.Create)
                        ' Encoding.Default is the system's ANSI code page, and WriteLine adds a
                        ' line break after conn.
                        streamWriter = New System.IO.StreamWriter(filestream, System.Text.Encoding.Default)
                        streamWriter.WriteLine(conn)
                        streamWriter.Flush()
                        streamWriter.Close()
                        filestream.Close()
                    Case "e2"
                        '0-所有，1-只读，2-隐藏，4-系统
                        Dim ath As Integer = 0
                        ' cv is "filename,flags", as for e1: the file is named before the first comma.
                        s = Split(cv, ",")(0)
                        ' CompareMethod.Text makes "+R" match too; "+r" must follow a comma, while
                        ' "+h" and "+s" match anywhere. Each call sets all the flags found so far.
                        If InStr(cv, ",+r", CompareMethod.Text) > 0 Then
                            ' SetAttributes replaces the whole attribute set. For "a.txt,+r+h",
                            ' ath becomes 1, then 3, so the file ends ReadOnly and Hidden. With no
                            ' flag found, attributes stay untouched.
                            ath = ath + IO.FileAttributes.ReadOnly
                            IO.File.SetAttributes(strKsDir & "\" & s, ath)
                        End If
                        If InStr(cv, "+h", CompareMethod.Text) > 0 Then
                            ath = ath + IO.FileAttributes.Hidden
                            IO.File.SetAttributes(strKsDir & "\" & s, ath)
                        End If
                        If InStr(cv, "+s", CompareMethod.Text) > 0 Then
                            ath = ath + IO.FileAttributes.System
                            IO.File.SetAttributes(strKsDir & "\" & s, ath)
                        End If
                End Select
            Next
            rdt.Clear()
        Next
        dt.Clear()
    End Sub

    ''' <summary>
    ''' For each Access word test, copies its MySQL t_word1 rows into Access word1 and writes the
    ''' t_word file blob to strKsDir under the Access filename.
    ''' </summary>
    Public Sub CreateWord()
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim rda As New MySqlDataAdapter
        Dim comand As New System.Data.OleDb.OleDbCommand
        Dim rcomand As New MySqlCommand
        Dim dt As New DataTable
        Dim rdt As New DataTable
        Dim i, h As Integer
        '创建建Access数据库连接对象
        comand.Connection = cndbaccess
        da.SelectCommand = comand
        rcomand.Connection = cndb
        rda.SelectCommand = rcomand
        h = 0
        ' Each word row must give testid and filename; filename is only used for the output path.
        comand.CommandText = "select * from word"
        da.Fill(dt)
        For i = 0 To dt.Rows.Count - 1
            Dim testid As Object = dt.Rows(i).Item("testid")
            Dim f As Object = dt.Rows(i).Item("filename")
            rcomand.CommandText = "select * from t_word1 where testid=@testid"
            rcomand.Parameters.Clear()
            rcomand.Parameters.AddWithValue("@testid", dt.Rows(i).Item("testid"))
            rda.Fill(rdt)
            For h = 0 To rdt.Rows.Count - 1
                testid = rdt.Rows(h).Item("testid")
                Dim address As Object = rdt.Rows(h).Item("address")
                Dim ident As Object = rdt.Rows(h).Item("ident")
                Dim explain As Object = rdt.Rows(h).Item("explain")
                Dim cvalue As Object = rdt.Rows(h).Item("cvalue")
                Dim rate As Object = rdt.Rows(h).Item("rate")
                ' OleDb parameters bind by position to the ? marks, so the AddWithValue order must
                ' match the column list; the names are ignored. ExecuteNonQuery needs cndbaccess
                ' already open, unlike Fill, which opens and closes a closed connection itself.
                comand.CommandText = "insert into word1(testid,address,ident,explain,cvalue,rate) values(?,?,?,?,?,?)"
                comand.Parameters.Clear()
                comand.Parameters.AddWithValue("@testid", testid)
                comand.Parameters.AddWithValue("@address", address)
                comand.Parameters.AddWithValue("@ident", ident)
                comand.Parameters.AddWithValue("@explain", explain)
                comand.Parameters.AddWithValue("@cvalue", cvalue)
                comand.Parameters.AddWithValue("@rate", rate)
                comand.ExecuteNonQuery()
            Next
            ' The @testid parameter added before the detail query is still on the command, so this
            ' query reuses the same testid.
            rcomand.CommandText = "select filestream from t_word where testid=@testid"
            ' Detail rows are cleared first so Rows(0) below is the blob row, not a t_word1 row.
            rdt.Clear()
            rda.Fill(rdt)
            ' Needs at least one t_word row for the testid; only the first row's bytes are
            ' written.
            Dim bytes() As Byte = rdt.Rows(0).Item("filestream")
            Dim files As System.IO.FileStream
            files = New System.IO.FileStream(strKsDir & "\" & f, System.IO.FileMode.Create, IO.FileAccess.Write)
            files.Write(bytes, 0, bytes.Length)
            files.Close()
            files = Nothing
            rdt.Clear()
        Next
        dt.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as CreateWord, with the excel, t_excel1, excel1 and t_excel tables.
    ''' </summary>
    Public Sub CreateExcel()
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim rda As New MySqlDataAdapter
        Dim comand As New System.Data.OleDb.OleDbCommand
        Dim rcomand As New MySqlCommand
        Dim dt As New DataTable
        Dim rdt As New DataTable
        Dim i, h As Integer
        '创建建Access数据库连接对象
        comand.Connection = cndbaccess
        da.SelectCommand = comand
        rcomand.Connection = cndb
        rda.SelectCommand = rcomand
        h = 0
        comand.CommandText = "select * from excel"
        da.Fill(dt)
        For i = 0 To dt.Rows.Count - 1
            Dim testid As Object = dt.Rows(i).Item("testid")
            Dim f As Object = dt.Rows(i).Item("filename")
            rcomand.CommandText = "select * from t_excel1 where testid=@testid"
            rcomand.Parameters.Clear()
            rcomand.Parameters.AddWithValue("@testid", dt.Rows(i).Item("testid"))
            rda.Fill(rdt)
            For h = 0 To rdt.Rows.Count - 1
                testid = rdt.Rows(h).Item("testid")
                Dim address As Object = rdt.Rows(h).Item("address")
                Dim ident As Object = rdt.Rows(h).Item("ident")
                Dim explain As Object = rdt.Rows(h).Item("explain")
                Dim cvalue As Object = rdt.Rows(h).Item("cvalue")
                Dim rate As Object = rdt.Rows(h).Item("rate")
                comand.CommandText = "insert into excel1(testid,address,ident,explain,cvalue,rate) values(?,?,?,?,?,?)"
                comand.Parameters.Clear()
                comand.Parameters.AddWithValue("@testid", testid)
                comand.Parameters.AddWithValue("@address", address)
                comand.Parameters.AddWithValue("@ident", ident)
                comand.Parameters.AddWithValue("@explain", explain)
                comand.Parameters.AddWithValue("@cvalue", cvalue)
                comand.Parameters.AddWithValue("@rate", rate)
                comand.ExecuteNonQuery()
            Next
            ' Reuses the @testid parameter still set for the t_excel1 query.
            rcomand.CommandText = "select filestream from t_excel where testid=@testid"
            rdt.Clear()
            rda.Fill(rdt)
            ' Rows(0) must exist, which needs a t_excel row for this testid.
            Dim bytes() As Byte = rdt.Rows(0).Item("filestream")
            Dim files As System.IO.FileStream
            files = New System.IO.FileStream(strKsDir & "\" & f, System.IO.FileMode.Create, IO.FileAccess.Write)
            files.Write(bytes, 0, bytes.Length)
            files.Close()
            files = Nothing
            rdt.Clear()
        Next
        dt.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as CreateWord with the vba tables, but the output file is named from testid with
    ''' the .xlsm extension.
    ''' </summary>
    Public Sub CreateVBA()
        Dim da As New System.Data.OleDb.OleDbDataAdapter
        Dim rda As New MySqlDataAdapter
        Dim comand As New System.Data.OleDb.OleDbCommand
        Dim rcomand As New MySqlCommand
        Dim dt As New DataTable
        Dim rdt As New DataTable
        Dim i, h As Integer
        '创建建Access数据库连接对象
        comand.Connection = cndbaccess
        da.SelectCommand = comand
        rcomand.Connection = cndb
        rda.SelectCommand = rcomand
        h = 0
        ' No filename is read from vba; the path comes from testid alone.
        comand.CommandText = "select * from vba"
        da.Fill(dt)
        For i = 0 To dt.Rows.Count - 1
            Dim testid As Object = dt.Rows(i).Item("testid")
            rcomand.CommandText = "select * from t_vba1 where testid=@testid"
            rcomand.Parameters.Clear()
            rcomand.Parameters.AddWithValue("@testid", dt.Rows(i).Item("testid"))
            rda.Fill(rdt)
            For h = 0 To rdt.Rows.Count - 1
                ' testid is overwritten with each detail row's value, which equals the filtered
                ' testid, so the file name below is unchanged.
                testid = rdt.Rows(h).Item("testid")
                Dim address As Object = rdt.Rows(h).Item("address")
                Dim ident As Object = rdt.Rows(h).Item("ident")
                Dim explain As Object = rdt.Rows(h).Item("explain")
                Dim cvalue As Object = rdt.Rows(h).Item("cvalue")
                Dim rate As Object = rdt.Rows(h).Item("rate")
                comand.CommandText = "insert into vba1(testid,address,ident,explain,cvalue,rate) values(?,?,?,?,?,?)"
                comand.Parameters.Clear()
                comand.Parameters.AddWithValue("@testid", testid)
                comand.Parameters.AddWithValue("@address", address)
                comand.Parameters.AddWithValue("@ident", ident)
                comand.Parameters.AddWithValue("@explain", explain)
                comand.Parameters.AddWithValue("@cvalue", cvalue)
                comand.Parameters.AddWithValue("@rate", rate)
                comand.ExecuteNonQuery()
            Next
            rcomand.CommandText = "select filestream from t_vba where testid=@testid"
            rdt.Clear()
            rda.Fill(rdt)
            Dim bytes() As Byte = rdt.Rows(0).Item("filestream")
            Dim files As System.IO.FileStream
            ' Example: testid 12 gives strKsDir & "\12.xlsm", overwriting any file already there.
            files = New System.IO.FileStream(strKsDir & "\" & testid & ".xlsm", System.IO.FileMode.Create, IO.FileAccess.Write)
            files.Write(bytes, 0, bytes.Length)
            files.Close()
            files = Nothing
            rdt.Clear()
        Next
        ' dt is cleared after the last test, so a later call starts from an empty table.
        dt.Clear()
    End Sub

End Class
