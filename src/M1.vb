Option Compare Text
Imports MySql.Data.MySqlClient  'ADO.net驱动需要在工程下面 Add Reference 添加.net组件，若没有 MySql.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Diagnostics
Imports System.Windows.Forms
Module M1
    ''' <summary>
    ''' Shared MySQL connection that My_Connect opens and that ChkEmail, StudLogin and GetSy reuse,
    ''' so My_Connect must succeed before any of them runs.
    ''' </summary>
    Public CnDb As New MySql.Data.MySqlClient.MySqlConnection
    ''' <summary>
    ''' Connection to the password-protected Access file examc.dat in the application's startup
    ''' folder, opened by My_Connect after the MySQL one.
    ''' </summary>
    Public CnDbAccess As New System.Data.OleDb.OleDbConnection
    Public strKmDm As String  '考试科目
    Public strKsDir As String
    Public strZkzh As String      '准考证号
    Public strXm As String
    Public strClass As String
    Public strKsId As String
    Public bolCreateFile As Boolean
    Public strTeacherBh As String = ""
    Public bolDisplayMainGB As Boolean = False
    Public strClientName As String = "实验管理系统"
    Public strCname As String = ""
    Public MyDateTime As DateTime
    Public ksDateTime As DateTime
    Public strYs As String = "0"
    Public strUpload As String = "0"
    Public strJJ As String = ""
    Public strIfJJ As String = "0"
    Public strDownload As String = "1"
    Public strDownloadValue As String = "1"
    Public RemainTime As Integer
    Public FrmFingerTag As Boolean = False
    Public FingerTime As Integer
    Public FingerError As Integer
    Public TestID As String
    Public TestType As String
    ''' <summary>
    ''' Returns 1 when both connections open and 0 when MySQL fails, in which case Access is not
    ''' tried. It returns 2 when MySQL opened but Access failed, and CnDb then stays open; each
    ''' failure is also shown in a message box.
    ''' </summary>
    Public Function My_Connect() As Integer
        Dim strConStr As String = ""
        Dim strPassword As String = ""
        strPassword = "<DB_PASSWORD>"
        Try
            strConStr = "database=computersy;server=127.0.0.1;Uid=root;Pwd=" + strPassword + ";"
            strConStr = "database=computerks1;server=mysql-host.example;port=5782;Uid=exam_user;Pwd=" + strPassword + ";"
            ' The connect timeout is given in seconds.
            strConStr = "database=computerks1;server=mysql-host.example;port=5782;Uid=exam_user;Pwd=" + strPassword + ";Allow User Variables=True;Connect Timeout=1200"

            CnDb.ConnectionString = strConStr
            CnDb.Open()
            My_Connect = 1
        Catch objEx As Exception
            MsgBox(objEx.Message)
            My_Connect = 0
            Exit Function
        End Try

        Try
            strConStr = "PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" + Application.StartupPath + "\examc.dat;Jet OLEDB:Database Password=<ACCESS_PASSWORD>;"
            CnDbAccess.ConnectionString = strConStr
            CnDbAccess.Open()
        Catch objEx As Exception
            MsgBox(objEx.Message)
            My_Connect = 2
            Exit Function
        End Try
        My_Connect = 1
    End Function
    ''' <summary>
    ''' Looks up KeyName in Section of INI text already read by OpenIni, ignoring case, and returns
    ''' Nothing when Section is empty or the key is not inside that section.
    ''' </summary>
    Public Function GetIni(ByVal FileReader As String, ByVal Section As String, ByVal KeyName As String) As String
        If Section = vbNullString Then
            Return Nothing
        End If
        Dim SectionStart As Integer = InStr(FileReader, "[" & Section & "]", CompareMethod.Text)
        If SectionStart <= 0 Then
            Return Nothing
        End If
        ' The next "[" after the header ends the section; with none the section runs to the end of
        ' the text, and a key found past this point belongs to a later section and is rejected.
        Dim SectionEnd As Integer = InStr(SectionStart + 1, FileReader, "[", CompareMethod.Text)
        If SectionEnd <= 0 Then SectionEnd = FileReader.Length
        ' The key is searched as newline + name + "=", so it must start a line, and a name cannot
        ' match the tail of a longer key.
        Dim KeyStart As Integer = InStr(SectionStart + 1, FileReader, vbNewLine & KeyName & "=", CompareMethod.Text)
        If KeyStart <= 0 Or KeyStart > SectionEnd Then
            Return Nothing
        End If
        Dim KeyEnd As Integer = InStr(KeyStart + 1, FileReader, vbNewLine, CompareMethod.Text)
        If KeyEnd <= 0 Then KeyEnd = FileReader.Length + 1
        ' Skips the newline, the name and "=", and stops before the next newline. For "[A]",
        ' newline, "k=v ;c", newline, KeyStart is 4 and KeyEnd is 12, so Mid takes 4 characters
        ' from position 8 and gives "v ;c".
        Dim KeyValue As String = Mid(FileReader, KeyStart + KeyName.Length + vbNewLine.Length + 1, KeyEnd - KeyStart - vbNewLine.Length - KeyName.Length - 1).TrimEnd
        If InStr(KeyValue, vbNewLine, CompareMethod.Binary) > 1 Then KeyValue = Split(KeyValue, vbNewLine)(0)
        ' A ";" after the first character starts an inline comment, which is cut off along with
        ' the spaces before it, so "v ;c" gives "v"; a value that begins with ";" is returned
        ' whole.
        If InStr(KeyValue, ";", CompareMethod.Binary) > 1 Then
            Return Split(KeyValue, ";", 2)(0).TrimEnd
        Else
            Return KeyValue
        End If
    End Function
    ''' <summary>
    ''' Sets or adds KeyName=Value in Section and writes the new text back through the ByRef
    ''' FileReader. It returns False and leaves the text unchanged when Section, FileReader or
    ''' KeyName is empty or the section is not found.
    ''' </summary>
    Public Function SetIni(ByRef FileReader As String, ByVal Section As String, ByVal KeyName As String, ByVal Value As String) As Boolean
        If Section = vbNullString Then Return False
        If FileReader = vbNullString Then Return False
        If KeyName = vbNullString Then Return False
        Dim StringArr As String() = Split(FileReader, vbNewLine)
        Dim IniArr_Section_i As Integer, IniArr_Section_Int As Integer = -1
        For IniArr_Section_i = 0 To StringArr.Length - 1
            ' Section lines are compared after dropping any ";" comment, trailing spaces and
            ' brackets; Option Compare Text makes this test and the key test case-insensitive.
            If Section = Split(StringArr(IniArr_Section_i), ";")(0).TrimEnd.Replace("[", "").Replace("]", "") Then
                IniArr_Section_Int = IniArr_Section_i
                Exit For
            End If
        Next
        If IniArr_Section_Int = -1 Then Return False
        Dim IniArr_Key_i As Integer
        For IniArr_Key_i = IniArr_Section_Int + 1 To StringArr.Length - 1
            ' An existing key line is replaced whole, so an inline comment on it is lost; the
            ' second test skips blank and comment-only lines.
            If Split(Split(StringArr(IniArr_Key_i), ";")(0).Trim, "=")(0) = KeyName And Not Split(StringArr(IniArr_Key_i), ";")(0).Trim = "" Then
                StringArr(IniArr_Key_i) = KeyName & "=" & Value
                FileReader = Join(StringArr, vbNewLine)
                Return True
            End If
            ' Reaching the next section header without a match adds the new key as a line just
            ' before that header, which keeps it inside Section.
            If Mid(StringArr(IniArr_Key_i).Trim, 1, 1) = "[" Then
                StringArr(IniArr_Key_i - 1) &= vbNewLine & KeyName & "=" & Value
                FileReader = Join(StringArr, vbNewLine)
                Return True
            End If
        Next
        ' With no later header the key goes at the end. Text ending in a newline leaves an empty
        ' last element, so the key joins the element before it: lines "[A]", "x=1", "" become
        ' "[A]", "x=1", "y=2", "".
        StringArr(StringArr.Length - 1 - If(StringArr(StringArr.Length - 1) = "", 1, 0)) &= vbNewLine & KeyName & "=" & Value
        FileReader = Join(StringArr, vbNewLine)
        Return True
    End Function
    ''' <summary>
    ''' On any read error it shows the message and returns an empty string, which SetIni rejects.
    ''' </summary>
    Public Function OpenIni(ByVal strFileName As String) As String
        Dim FileReader As String = ""
        Try
            Dim Reader As New StreamReader(strFileName)
            FileReader = Reader.ReadToEnd
            Reader.Close()
        Catch objEx As Exception
            MsgBox(objEx.Message)
        End Try
        Return FileReader
    End Function
    ''' <summary>
    ''' DES-encrypts the text, which the StreamWriter encodes as UTF-8, under a fixed key and IV and
    ''' returns it as Base64; JieMe can reverse it only while both functions use the same key and
    ''' IV.
    ''' </summary>
    Public Function JiaMe(ByVal SourceStr As String) As String
        Dim Des As DES = New DESCryptoServiceProvider
        Dim DesKey As String = "DESKEY00"
        Dim DesIv As String = "DESIV000"
        Dim ResultStr As String

        '建立加密对象的密钥和偏移量，用于DES加密
        Des.Key = Encoding.UTF8.GetBytes(DesKey)
        Des.IV = Encoding.UTF8.GetBytes(DesIv)

        '写二进制数组到加密流
        '(把内存流中的内容全部写入)
        Dim ms As New MemoryStream()
        '创建加密流
        Dim cs As CryptoStream = New CryptoStream(ms, Des.CreateEncryptor(), CryptoStreamMode.Write)
        Dim sw As New StreamWriter(cs)
        sw.Write(SourceStr)
        ' The writer must be flushed into the crypto stream before FlushFinalBlock pads and writes
        ' the last block; in the other order the tail of the text would be missing.
        sw.Flush()
        cs.FlushFinalBlock()
        ms.Flush()
        '读取内存流中的内容
        ResultStr = Convert.ToBase64String(ms.GetBuffer, 0, CInt(ms.Length))
        Return ResultStr
    End Function

    ''' <summary>
    ''' Decrypts JiaMe's Base64 output. Bad Base64, wrong padding or any other error shows the error
    ''' text, and the function then returns Nothing.
    ''' </summary>
    Public Function JieMe(ByVal SourceStr As String) As String
        On Error GoTo L0
        Dim Des As DES = New DESCryptoServiceProvider
        Dim DesKey As String = "DESKEY00" ''8位字符的密钥字符串
        Dim DesIv As String = "DESIV000" ''8位字符的初始化向量字符串
        Des.Key = Encoding.UTF8.GetBytes(DesKey)
        Des.IV = Encoding.UTF8.GetBytes(DesIv)
        Dim Buffer As Byte()
        Buffer = Convert.FromBase64String(SourceStr)
        Dim ms As New MemoryStream(Buffer)
        Dim cs As New CryptoStream(ms, Des.CreateDecryptor, CryptoStreamMode.Read)
        Dim sr As New StreamReader(cs)
        Return sr.ReadToEnd
L0:
        MsgBox(Err.Description)
    End Function
    ''' <summary>
    ''' Adds one message for each running Word, Excel or Access process, so two Word processes add
    ''' the Word message twice; an empty string means none of them is running.
    ''' </summary>
    Public Function JudgeWordExcelAccess() As String
        Dim arrayProcess() As Process
        Dim i As Integer
        Dim aProcess As Process
        Dim tmpStr As String
        arrayProcess = Process.GetProcesses()
        tmpStr = ""
        For i = 0 To arrayProcess.Length - 1
            aProcess = arrayProcess(i)
            If UCase(aProcess.ProcessName) = "WINWORD" Then
                tmpStr = tmpStr + "Word程序未关闭,"
            End If
            If UCase(aProcess.ProcessName) = "EXCEL" Then
                tmpStr = tmpStr + "Excel程序未关闭,"
            End If
            If UCase(aProcess.ProcessName) = "MSACCESS" Then
                tmpStr = tmpStr + "Access程序未关闭,"
            End If
        Next
        Return tmpStr
    End Function
    ''' <summary>
    ''' Ends every process whose name matches one that JudgeWordExcelAccess reports; an exception
    ''' from Kill is not caught here.
    ''' </summary>
    Public Sub KillWordExcelAccess()
        Dim arrayProcess() As Process
        Dim i As Integer
        Dim aProcess As Process
        arrayProcess = Process.GetProcesses()
        For i = 0 To arrayProcess.Length - 1
            aProcess = arrayProcess(i)
            If UCase(aProcess.ProcessName) = "WINWORD" Then
                aProcess.Kill()
            End If
            If UCase(aProcess.ProcessName) = "EXCEL" Then
                aProcess.Kill()
            End If
            If UCase(aProcess.ProcessName) = "MSACCESS" Then
                aProcess.Kill()
            End If
        Next
    End Sub
    Public Function GetChkCode() As String
        Dim tmpstr As String = "1,2,3,4,5,6,7,8,9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,Q,R,S,T,U,V,W,X,Y,Z,a,b,c,d,e"
        Dim coders() As String = Split(tmpstr, ",")
        Dim sjstr As String = ""
        Dim i As Byte = 0
        Dim rng As RandomNumberGenerator = RandomNumberGenerator.Create()
        Dim rndBytes(3) As Byte
        For i = 1 To 4
            rng.GetBytes(rndBytes)
            ' Each pass reads 4 random bytes as an unsigned 32-bit number and uses it modulo 38,
            ' the number of symbols, as the index. For example 1000 mod 38 is 12, which picks "D",
            ' and the code gets 4 characters.
            sjstr &= coders(CInt(BitConverter.ToUInt32(rndBytes, 0) Mod CUInt(coders.Length)))
        Next
        Return sjstr
    End Function
    ''' <summary>
    ''' strXh must already be set by StudLogin. When the student's info field is "1" the system and
    ''' experiment menus are enabled; otherwise they are disabled and the personal-info form opens
    ''' inside FrmMain.
    ''' </summary>
    Public Sub ChkEmail()
        Dim dapt As New MySqlDataAdapter
        Dim dcmd As New MySqlCommand
        Dim dt As New DataTable
        dcmd.Connection = CnDb
        dapt.SelectCommand = dcmd
        dcmd.CommandText = "select * from t_student where xh=@xh"
        dcmd.Parameters.AddWithValue("@xh", strXh)
        dapt.Fill(dt)
        ' Rows(0) needs a matching student row; with none this line raises an exception that the
        ' method does not catch.
        If dt.Rows(0).Item("info") = "1" Then
            FrmMain.MnuXt.Enabled = True
            FrmMain.MnuSy.Enabled = True
            FrmMain.ButModifyPass.Enabled = True
        Else
            MsgBox("请先验证邮箱！")
            FrmMain.MnuXt.Enabled = False
            FrmMain.MnuSy.Enabled = False
            Frm我的信息.MdiParent = FrmMain
            Frm我的信息.Show()
        End If
        dt.Clear()
        dt.Dispose()
        dapt.Dispose()
    End Sub
End Module
