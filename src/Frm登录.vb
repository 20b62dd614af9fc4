' Login window for an exam client: it checks a captcha and the student's credentials against a
' MySQL server, stops builds older than the newest published version, and copies a randomly picked
' exam paper into a local Access database and a c:\ folder named after the exam number. Load opens
' the MySQL connection if needed and fills the course list. ButOK_Click then runs, in order:
' captcha, login, version check, paper generation through CreatePaper, last-login warning, logging
' and the student record update. The class-level MySQL command, adapter and table are shared by
' Load, ButOK_Click and CreatePaper, and every Fill appends rows, so each read is cleared before
' the next one. Option Compare Text makes plain string comparisons in this file ignore case.
Option Compare Text
Imports System.IO
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient


Public Class Frm登录
    ''' <summary>
    ''' Captcha text shown on LblChkCode; it is replaced on load, on a click of the label, and after
    ''' each failed login, so a guess against an old code never matches.
    ''' </summary>
    Dim strChkCode As String = ""
    Private strIniFile As String
    ''' <summary>
    ''' Shared MySQL objects; Load binds Cmd to CnDb and makes it DA's select command, and later
    ''' queries only swap CommandText and parameters.
    ''' </summary>
    Dim DA As New MySqlDataAdapter
    Dim Cmd As New MySqlCommand
    Dim DT As New DataTable
    ''' <summary>
    ''' Access objects bound to CnDbAccess in Load; ButOK_Click and ButClear_Click assume Load has
    ''' already wired them.
    ''' </summary>
    Dim CmdAccess As New OleDbCommand
    Dim DAAccess As New OleDbDataAdapter
    Dim DTAccess As New DataTable

    Private Sub ButCancel_Click(sender As Object, e As EventArgs) Handles ButCancel.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each failed check exits early and leaves the form open; only a full pass reaches WriteLog,
    ''' the t_student update and Me.Close.
    ''' </summary>
    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        Dim intR As Integer
        Dim strVer As String
        Dim strState As String

        ' strZkzh and strKsDIR are shared with CreatePaper, which checks the name with
        ' IsPlainFolderName before touching the folder.
        strZkzh = TxtUserName.Text
        strKsDIR = "c:\" & strZkzh
        ' Both sides are upper-cased, so "a7kq" typed against a shown "A7KQ" passes.
        If UCase(TxtChkCode.Text) <> UCase(strChkCode) Then
            MsgBox("验证码不对， 单击可刷新验证码！")
            TxtChkCode.Focus()
            Exit Sub
        End If
        If CmbCourse.SelectedIndex = -1 Then
            MsgBox("必须选择一个课程")
            CmbCourse.Focus()
            exit sub
        End If
        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd
        Cmd.CommandText = "select svalue from t_syscode where ident='clientname'"
        Cmd.ExecuteNonQuery()
        DA.Fill(DT)
        Try
            ' With no clientname row, Rows(0) throws, the error is swallowed and strClientName
            ' keeps whatever value it already had.
            strClientName = DT.Rows(0)("svalue").ToString()
        Catch ex As Exception

        End Try

        ' Cleared because the next Fill on the shared DT would otherwise append to the clientname
        ' row.
        DT.Clear()
        Dim strU As String = ""
        Dim strP As String = ""
        strU = TxtUserName.Text

        ' Appending "" turns a Nothing text into an empty string before it reaches StudLogin.
        strP = TxtPassword.Text & ""
        ' StudLogin returns 1 for an unknown user and 2 for a wrong password; any other value lets
        ' the login continue.
        intR = StudLogin(strU, strP)
        If intR = 1 Then
            MsgBox("无此用户")
            strChkCode = GetChkCode()
            LblChkCode.Text = strChkCode

            TxtUserName.Focus()
            Exit Sub
        End If
        If intR = 2 Then
            MsgBox("密码不对,请重新输入")
            ButForgetPwd.Visible = True
            strChkCode = GetChkCode()
            LblChkCode.Text = strChkCode
            TxtPassword.Focus()
            Exit Sub
        End If
        ' First read finds the newest version number for app '0'; the second query fetches that
        ' version's must, display and memo fields.
        Cmd.CommandText = "select max(ver) as ver,must from t_version where app='0'"
        DA.SelectCommand = Cmd
        DA.Fill(DT)
        strVer = DT.Rows(0)("ver").ToString()
        DT.Clear()
        Cmd.CommandText = "select ver,must,display,memo from t_version where ver=@ver and app='0'"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@ver", strVer)
        DA.Fill(DT)
        ' Version compares numerically per component, so a database value of 1.2.10 beats a
        ' product version of 1.2.9; strVer needs at least a major.minor form or the constructor
        ' throws, and a null maximum gives "" and skips the check.
        If strVer <> "" AndAlso New Version(Application.ProductVersion) < New Version(strVer) Then  '比数据库中的版本高，说明不是最新版本
            LblLink.Visible = True
            FrmMain.LblLink.Visible = True
            ' A must value of "1" blocks the login; any other value only shows the download links
            ' and lets the login go on.
            If DT.Rows(0)("must") = "1" Then
                MsgBox("系统必须升级才能运行" & vbCrLf &
                        DT.Rows(0)("display") & "," &
                        DT.Rows(0)("memo"))
                LblLink.Text = LblLink.Text & vbCrLf &
                        DT.Rows(0)("display") & "," &
                        DT.Rows(0)("memo")
                DT.Clear()
                DT.Dispose()
                DA.Dispose()
                ' Disabling OK stops this form instance from retrying the login after a
                ' mandatory-upgrade refusal.
                ButOK.Enabled = False
                Exit Sub
            End If
        End If

        ' OleDb binds the ? placeholders by position, so the parameters must be added in the same
        ' order; their names are ignored.
        CmdAccess.CommandText = "select * from systeminfo where zkzh=? and kmdm=?"
        CmdAccess.Parameters.Clear()
        CmdAccess.Parameters.AddWithValue("@zkzh", strZkzh)
        CmdAccess.Parameters.AddWithValue("@kmdm", M1.strKmDm)

        DAAccess.Fill(DTAccess)

        ' strState "1" means a new paper is built, either because no local row exists for this
        ' exam number and course or because its state is "1"; any other state keeps the paper
        ' already in the local tables.
        strState = "1"
        If DTAccess.Rows.Count = 0 Then
            strState = "1"
        Else
            If DTAccess.Rows(0)("state") = "1" Then
                strState = "1"
            Else
                strState = "0"
            End If
        End If

        If strState = "1" Then
            Dim intPaperID As Integer = 0
            Dim totalRow As Integer = 0
            Application.DoEvents()
            LblDisplay.Text = "正在随机抽取试题：抽取选择题"
            Cmd.CommandText = "select distinct paperid from t_exampaper order by paperid"
            DT.Clear()
            DA.Fill(DT)
            totalRow = DT.Rows.Count
            ' Seed from minutes and seconds of the clock, e.g. 7 minutes 23 seconds gives 7*60+23
            ' = 443.
            Randomize(Minute(Now) * 60 + Second(Now))
            ' Gives a number from 1 to the count of distinct papers, e.g. 5 papers and Rnd 0.73
            ' give Int(3.65)+1 = 4; this number is passed on as the paperid itself.
            intPaperID = Int(Rnd() * totalRow) + 1
            '同一个考试系统的试卷的总的行数 
            '总行数 
            '为产生一个 1 至 ( 总行数) 的随机数 
            '与产生随机编号

            CmdAccess.CommandText = "delete from systeminfo where " &
                "zkzh=? and kmdm=?"
            CmdAccess.Parameters.Clear()
            CmdAccess.Parameters.AddWithValue("@zkzh", strZkzh)
            CmdAccess.Parameters.AddWithValue("@kmdm", M1.strKmDm)
            CmdAccess.ExecuteNonQuery()
            ' The new row records state '0' and the chosen paper in testid, so the next login for
            ' this exam number and course skips regeneration; it is written before CreatePaper
            ' runs.
            CmdAccess.CommandText = "insert into systeminfo(zkzh," &
                "cname,state,testid,score,kmdm) " &
                "values(?,?,'0'," & intPaperID &
                ",0,?)"
            CmdAccess.Parameters.Clear()
            CmdAccess.Parameters.AddWithValue("@zkzh", strZkzh)
            CmdAccess.Parameters.AddWithValue("@cname", My.Computer.Name)
            CmdAccess.Parameters.AddWithValue("@kmdm", M1.strKmDm)
            CmdAccess.ExecuteNonQuery()

            CreatePaper(intPaperID)
        End If
        '如果是最新版本

        Cmd.CommandText = "select * from t_log where xh=@xh order by id desc limit 1"
        Cmd.Parameters.Clear()
        ' strXh is not assigned in this form; the last t_log row for it is compared with this
        ' computer's name.
        Cmd.Parameters.AddWithValue("@xh", strXh)
        DT.Clear()
        DA.Fill(DT)
        If DT.Rows.Count > 0 Then
            If My.Computer.Name <> DT.Rows(0)("computername").ToString() Then
                MsgBox("最近一次登录的计算名与本次不一样，如果不是本人登录，请修改密码！" & vbCrLf &
                       "最近一次登录是：" & DT.Rows(0)("sdatetime") & "计算机" &
                       DT.Rows(0)("computername") & ",操作：" & DT.Rows(0)("content"), MsgBoxStyle.Critical)
            End If
            DT.Clear()
        End If
        ' Only the first course in the list opens FrmMain; with any other choice the login is
        ' still logged and the form closes without showing it.
        If CmbCourse.SelectedIndex = 0 Then  '必须选择计算机基础才能进入
            strContent = "登录计算机基础考试系统"
            FrmMain.Show()
        End If

        WriteLog()
        Cmd.CommandText = "update t_student set cname=@cname,ipaddress=@ipaddress where xh=@xh"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@cname", My.Computer.Name)
        ' The computer name and IP are stored after WriteLog, so the log entry is written before
        ' the student record changes.
        Cmd.Parameters.AddWithValue("@ipaddress", GetIPAddress())
        Cmd.Parameters.AddWithValue("@xh", strXh)
        Cmd.ExecuteNonQuery()
        Me.Close()
    End Sub

    ''' <summary>
    ''' FrmMain is hidden first so only this form is visible until a successful login shows it
    ''' again.
    ''' </summary>
    Private Sub Frm登录_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer
        Dim CmbIndex As Integer '建立课程下拉菜单
        Dim intR1 As Integer

        FrmMain.Hide()

        strChkCode = GetChkCode()
        LblChkCode.Text = strChkCode


        ' My_Connect returns 0 when the server is unreachable and 2 when the local file is missing
        ' or locked; in both cases Load stops before binding the commands or filling the course
        ' list.
        If CnDb.State <> ConnectionState.Open Then
            intR1 = My_Connect()
            If intR1 = 0 Then   '连接出错
                MsgBox("数据库连接不成功，请判断网络状态。")
                Exit Sub
            End If

            If intR1 = 2 Then
                MsgBox("本地文件缺失或被占用！")
                Exit Sub
            End If
        End If
        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd
        CmdAccess.Connection = CnDbAccess
        DAAccess.SelectCommand = CmdAccess
        Cmd.CommandText = "select kmdm,kmname from t_course where state='0'"
        DA.Fill(DT)
        ' "001" is the default course; CmbIndex stays -1 when no listed course has that code,
        ' leaving the combo unselected.
        M1.strKmDm = "001"  '缺省选择001
        CmbIndex = -1  '在下拉菜单中对应strKmDm的序号
        For i = 0 To DT.Rows.Count - 1
            If M1.strKmDm = DT.Rows(i)("kmdm") Then
                CmbIndex = i
            End If
            ' Items are stored as "code|name"; CmbCourse_SelectedIndexChanged depends on the bar
            ' to split the code back out.
            CmbCourse.Items.Add(DT.Rows(i)("kmdm") & "|" & DT.Rows(i)("kmname"))
        Next
        CmbCourse.SelectedIndex = CmbIndex

        DT.Clear()
    End Sub

    ''' <summary>
    ''' Enter only moves focus from user name to password and then to OK; it does not click OK.
    ''' </summary>
    Private Sub TxtUserName_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtUserName.KeyPress
        If e.KeyChar = ChrW(13) Then
            TxtPassword.Focus()
        End If

    End Sub

    Private Sub TxtPassword_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPassword.KeyPress
        If e.KeyChar = ChrW(13) Then
            ButOK.Focus()
        End If

    End Sub


    Private Sub ButForgetPwd_Click(sender As Object, e As EventArgs) Handles ButForgetPwd.Click
        Frm忘记密码.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Local DA, Cmd and DT shadow the class fields, so opening the download address leaves the
    ''' shared table untouched; any error, including a missing row, is shown as a message.
    ''' </summary>
    Private Sub LblLink_Click(sender As Object, e As EventArgs) Handles LblLink.Click
        On Error GoTo L0
        Dim DA As New MySqlDataAdapter
        Dim Cmd As New MySqlCommand
        Dim DT As New DataTable
        Dim strUrl As String
        DA.SelectCommand = Cmd
        Cmd.Connection = CnDb
        Cmd.CommandText = "select * from t_syscode where ident='downloadaddress'"
        DA.Fill(DT)
        strUrl = DT.Rows(0)("svalue")

        System.Diagnostics.Process.Start(strUrl)
        DT.Clear()
        DT.Dispose()
        DA.Dispose()
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    Private Sub LblChkCode_Click(sender As Object, e As EventArgs) Handles LblChkCode.Click
        strChkCode = GetChkCode()
        LblChkCode.Text = strChkCode
    End Sub

    Private Sub CmbCourse_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCourse.SelectedIndexChanged
        Try
            ' Takes the text before the first bar, e.g. "001|xxx" gives InStr 4 and Mid length 3,
            ' i.e. "001"; text without a bar makes the length -1, Mid throws, and strKmDm keeps
            ' its old value.
            M1.strKmDm = Mid(CmbCourse.Text, 1, InStr(CmbCourse.Text, "|") - 1)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Empties every local question table and the exam folder, then copies each question type 01 to
    ''' 07 of the paper from MySQL into Access, calling CWindows after the Windows, Word, Excel and
    ''' VBA types have been inserted.
    ''' </summary>
    Private Sub CreatePaper(ByVal intPaperID As Integer)
        '以下为生成试卷的PPP


        Dim strExplain As String

        ' Blocks names that would make "c:\" & strZkzh point anywhere but a direct child folder of
        ' c:\.
        If Not IsPlainFolderName(strZkzh) Then
            MsgBox("考生文件夹" & strKsDIR & "不能删除或不能建立文件夹，请手动删除或是否可以建立考生文件夹的权限")
            Exit Sub
        End If

        Try
            ' An existing folder is deleted with all contents and recreated, so files from an
            ' earlier paper never carry over.
            If My.Computer.FileSystem.DirectoryExists(strKsDIR) = False Then
                My.Computer.FileSystem.CreateDirectory(strKsDIR)
            Else
                My.Computer.FileSystem.DeleteDirectory(strKsDIR, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.CreateDirectory(strKsDIR)
            End If
        Catch ex As Exception
            MsgBox("考生文件夹" & strKsDIR & "不能删除或不能建立文件夹，请手动删除或是否可以建立考生文件夹的权限")
            Exit Sub
        End Try

        Cmd.CommandText = "select `explain` from t_explain where paperid=" & intPaperID
        Cmd.ExecuteNonQuery()

        DA.Fill(DT)
        ' Needs a t_explain row for the paper; with none, Rows(0) throws out of CreatePaper.
        strExplain = DT.Rows(0)("explain") & ""  '有可能为空 

        DT.Clear()

        LblDisplay.Text = "正在生成选择题....."



        Dim dt1 As New DataTable

        Dim Cmdaccess As New OleDbCommand
        Cmdaccess.Connection = CnDbAccess

        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='01' order by testid"

        DA.Fill(dt1)

        Dim strContent As String
        Dim intI As Integer
        Dim sglOrder As Single
        sglOrder = 0

        Dim strDisplay As String = ""
        Dim strResult As String = ""

        Dim sngScore As Single
        sngScore = 0

        ' These deletes are not filtered by exam number or course, so the local database holds
        ' only the paper being built.
        Cmdaccess.CommandText = "delete from choice"
        Cmdaccess.ExecuteNonQuery()


        Cmdaccess.CommandText = "delete from fill"
        Cmdaccess.ExecuteNonQuery()
        Cmdaccess.CommandText = "delete from finger"
        Cmdaccess.ExecuteNonQuery()
        Cmdaccess.CommandText = "delete from windows"
        Cmdaccess.ExecuteNonQuery()
        Cmdaccess.CommandText = "delete from word"
        Cmdaccess.ExecuteNonQuery()
        Cmdaccess.CommandText = "delete from excel"
        Cmdaccess.ExecuteNonQuery()

        Cmdaccess.CommandText = "delete from word1"
        Cmdaccess.ExecuteNonQuery()
        Cmdaccess.CommandText = "delete from excel1"
        Cmdaccess.ExecuteNonQuery()

        Cmdaccess.CommandText = "delete from vba"
        Cmdaccess.ExecuteNonQuery()
        Cmdaccess.CommandText = "delete from vba1"
        Cmdaccess.ExecuteNonQuery()


        Cmdaccess.CommandText = "delete from windows_answer"
        Cmdaccess.ExecuteNonQuery()

        ' dt1 lists the paper's questions of one type in testid order; each question's details are
        ' read into DT, which is cleared at the end of the loop so Rows(0) is always the current
        ' question.
        For intI = 0 To dt1.Rows.Count - 1
            Cmd.CommandText = "select * from t_choice where id=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)

            Randomize(Second(Now))

            ' orderid is a random whole number from 0 to 199, e.g. Rnd 0.4137 gives 82; two
            ' questions can draw the same value.
            sglOrder = Int(Rnd() * 200)
            ' Only choice and fill questions pass content, display and answers through JiaMe
            ' before storage; the other types are stored as read.
            strContent = JiaMe(DT.Rows(0)("content"))   '加密
            strDisplay = JiaMe(DT.Rows(0)("display").ToString())
            strResult = JiaMe(DT.Rows(0)("result").ToString())
            sngScore = dt1.Rows(intI)("score")

            Cmdaccess.CommandText = "insert into choice(id,zkzh,content," &
                "result,score,orderid,display,kmdm) " &
                "values(" & DT.Rows(0)("id") & ",?,?,?," &
                sngScore & "," &
                sglOrder & ",?,?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@result", strResult)
            Cmdaccess.Parameters.AddWithValue("@display", strDisplay)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.ExecuteNonQuery()
            DT.Clear()

        Next
        dt1.Clear()

        Application.DoEvents()
        LblDisplay.Text = "正在生成填空题....."
        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='02' order by testid"

        DA.Fill(dt1)
        intI = 1

        DT.Clear()
        Dim strResult1 As String = ""
        Dim strResult2 As String = ""
        For intI = 0 To dt1.Rows.Count - 1
            Cmd.CommandText = "select * from t_fill where id=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)

            Randomize(Second(Now))
            sglOrder = Int(Rnd() * 200)
            strContent = JiaMe(DT.Rows(0)("content"))   '加密
            strDisplay = JiaMe(DT.Rows(0)("display").ToString())
            strResult1 = JiaMe(DT.Rows(0)("result1").ToString())
            strResult2 = JiaMe(DT.Rows(0)("result2").ToString())
            sngScore = dt1.Rows(intI)("score")

            ' Fill questions keep two answer columns, result1 and result2, both passed through
            ' JiaMe.
            Cmdaccess.CommandText = "insert into fill(id,zkzh,content," &
                "result1,result2,score,orderid,display,kmdm) " &
                "values(" & DT.Rows(0)("id") & ",?,?,?,?," &
                sngScore & "," &
                sglOrder & ",?,?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@result1", strResult1)
            Cmdaccess.Parameters.AddWithValue("@result2", strResult2)
            Cmdaccess.Parameters.AddWithValue("@display", strDisplay)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.ExecuteNonQuery()

            DT.Clear()

        Next
        dt1.Clear()

        Cmd.CommandText = "select * from t_environment"
        DA.Fill(DT)
        ' Val gives 0 when fingertime is empty or not numeric; the same time is stored on every
        ' typing question.
        FingerTime = Val(DT.Rows(0)("fingertime").ToString())
        DT.Clear()


        Application.DoEvents()
        LblDisplay.Text = "正在生成打字题"
        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='03' order by testid"

        DA.Fill(dt1)
        intI = 1

        For intI = 0 To dt1.Rows.Count - 1
            Cmd.CommandText = "select * from t_finger where id=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)
            Randomize(Second(Now))
            sglOrder = Int(Rnd() * 200)
            strContent = DT.Rows(0)("content")
            sngScore = dt1.Rows(intI)("score")

            Dim strFlag As String
            ' flag is copied unchanged from t_finger into the local finger row.
            strFlag = DT.Rows(0)("flag")

            Cmdaccess.CommandText = "insert into finger(id,zkzh,content,score,fingertime,orderid,kmdm,flag) " &
                        "values(" & DT.Rows(0)("id") & ",?,?," &
                        sngScore & "," & FingerTime & "," & sglOrder & ",?,?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.Parameters.AddWithValue("@flag", strFlag)

            Cmdaccess.ExecuteNonQuery()
            DT.Clear()

        Next

        dt1.Clear()

        Application.DoEvents()
        LblDisplay.Text = "正在生成Windows题"
        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='04' order by testid"
        DA.Fill(dt1)
        intI = 1

        For intI = 0 To dt1.Rows.Count - 1
            ' Windows, Word, Excel and VBA questions are keyed by testid rather than id in their
            ' source tables.
            Cmd.CommandText = "select * from t_windows where testid=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)

            Randomize(Second(Now))

            sglOrder = Int(Rnd() * 200)
            strContent = DT.Rows(0)("content")
            sngScore = dt1.Rows(intI)("score")

            Cmdaccess.CommandText = "insert into windows(testid,zkzh,content,score,orderid,kmdm) " &
                        "values(" & DT.Rows(0)("testid") & ",?,?," &
                        sngScore & "," & sglOrder & ",?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.ExecuteNonQuery()

            ' A new answer table per question, so the answer rows of one question never mix with
            ' another's.
            Dim DTAnswer As New DataTable
            Cmd.CommandText = "select * from t_windows_answer where testid=" & DT.Rows(0)("testid")
            DTAnswer.Clear()
            DA.Fill(DTAnswer)
            Dim j As Integer

            For j = 0 To DTAnswer.Rows.Count - 1
                ' Each answer row copies type, cvalue and rate for the question's testid into
                ' windows_answer.
                Cmdaccess.CommandText = "insert into windows_answer(testid,type,cvalue,rate) " &
                         "values(" & DTAnswer.Rows(j)("testid") &
                         ",?,?," &
                         DTAnswer.Rows(j)("rate") & ")"
                Cmdaccess.Parameters.Clear()
                Cmdaccess.Parameters.AddWithValue("@type", DTAnswer.Rows(j)("type").ToString())
                Cmdaccess.Parameters.AddWithValue("@cvalue", DTAnswer.Rows(j)("cvalue").ToString())
                Cmdaccess.ExecuteNonQuery()
            Next

            DT.Clear()
        Next
        dt1.Clear()
        Dim CW As New CWindows
        ' CreateWindows runs only after every windows and windows_answer row is inserted; CW is
        ' reused for the later Word, Excel and VBA steps.
        CW.CreateWindows()

        Application.DoEvents()
        LblDisplay.Text = "正在生成word题"

        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='05' order by testid"

        DA.Fill(dt1)
        intI = 1

        For intI = 0 To dt1.Rows.Count - 1
            Cmd.CommandText = "select * from t_word where testid=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)

            Randomize(Second(Now))

            sglOrder = Int(Rnd() * 200)
            strContent = DT.Rows(0)("content")
            sngScore = dt1.Rows(intI)("score")
            ' exp, vodpath and filename go through ToString, so database nulls become empty
            ' strings.
            Dim strexp = DT.Rows(0)("exp").ToString()
            Dim strvodpath = DT.Rows(0)("vodpath").ToString()
            Dim strfilename = DT.Rows(0)("filename").ToString()

            Cmdaccess.CommandText = "insert into word(testid,zkzh,content,score,orderid,kmdm,exp,vodpath,filename) " &
                                    "values(" & DT.Rows(0)("testid") & ",?,?," &
                                    sngScore & "," & sglOrder & ",?,?,?,?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.Parameters.AddWithValue("@exp", strexp)
            Cmdaccess.Parameters.AddWithValue("@vodpath", strvodpath)
            Cmdaccess.Parameters.AddWithValue("@filename", strfilename)
            Cmdaccess.ExecuteNonQuery()

            DT.Clear()
        Next
        dt1.Clear()
        ' CreateWord runs after all word rows are inserted, as CreateExcel and CreateVBA do after
        ' theirs.
        CW.CreateWord()

        Application.DoEvents()
        LblDisplay.Text = "正在生成excel题"

        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='06' order by testid"

        DA.Fill(dt1)
        intI = 1

        For intI = 0 To dt1.Rows.Count - 1
            Cmd.CommandText = "select * from t_excel where testid=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)

            Randomize(Second(Now))

            sglOrder = Int(Rnd() * 200)
            strContent = DT.Rows(0)("content")
            sngScore = dt1.Rows(intI)("score")
            Dim strexp = DT.Rows(0)("exp").ToString()
            Dim strvodpath = DT.Rows(0)("vodpath").ToString()
            Dim strfilename = DT.Rows(0)("filename").ToString()

            Cmdaccess.CommandText = "insert into excel(testid,zkzh,content,score,orderid,kmdm,exp,vodpath,filename) " &
                                    "values(" & DT.Rows(0)("testid") & ",?,?," &
                                    sngScore & "," & sglOrder & ",?,?,?,?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.Parameters.AddWithValue("@exp", strexp)
            Cmdaccess.Parameters.AddWithValue("@vodpath", strvodpath)
            Cmdaccess.Parameters.AddWithValue("@filename", strfilename)
            Cmdaccess.ExecuteNonQuery()

            DT.Clear()
        Next
        dt1.Clear()
        CW.CreateExcel()

        Application.DoEvents()
        LblDisplay.Text = "正在生成VBA题"

        Cmd.CommandText = "select * from t_exampaper where paperid=" & intPaperID & " and testtype='07' order by testid"
        DA.Fill(dt1)
        intI = 1

        For intI = 0 To dt1.Rows.Count - 1
            Cmd.CommandText = "select * from t_vba where testid=" & dt1.Rows(intI)("testid")

            DA.Fill(DT)

            Randomize(Second(Now))

            sglOrder = Int(Rnd() * 200)
            strContent = DT.Rows(0)("content")
            sngScore = dt1.Rows(intI)("score")
            strDisplay = DT.Rows(0)("display").ToString()
            Cmdaccess.CommandText = "insert into vba(testid,zkzh,content,score,orderid,kmdm,display) " &
                                    "values(" & DT.Rows(0)("testid") & ",?,?," &
                                    sngScore & "," & sglOrder & ",?,?)"
            Cmdaccess.Parameters.Clear()
            Cmdaccess.Parameters.AddWithValue("@zkzh", strZkzh)
            Cmdaccess.Parameters.AddWithValue("@content", strContent)
            Cmdaccess.Parameters.AddWithValue("@kmdm", strKmDm)
            Cmdaccess.Parameters.AddWithValue("@display", strDisplay)
            Cmdaccess.ExecuteNonQuery()

            DT.Clear()
        Next
        dt1.Clear()
        CW.CreateVBA()
    End Sub

    ''' <summary>
    ''' Deletes the course's systeminfo rows for every exam number, so the next login of any student
    ''' in that course builds a fresh paper.
    ''' </summary>
    Private Sub ButClear_Click(sender As Object, e As EventArgs) Handles ButClear.Click
        '清空所有的，包括 systeminfo,和choice 以下的表格

        If MsgBox(CmbCourse.Text & "科目 的本地数据将被清除？", MsgBoxStyle.YesNo, "考试系统") = MsgBoxResult.Yes Then
        Else
            Exit Sub
        End If
        ' The course code comes from M1.strKmDm, which follows the combo selection.
        CmdAccess.CommandText = "delete from systeminfo where " &
                           "kmdm=?"
        CmdAccess.Parameters.Clear()
        CmdAccess.Parameters.AddWithValue("@kmdm", M1.strKmDm)
        CmdAccess.ExecuteNonQuery()
        CmdAccess.Parameters.Clear()


        ' The question tables are emptied in full, whatever the course or exam number.
        CmdAccess.CommandText = "delete from choice"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from fill"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from finger"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from windows"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from windows_answer"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from word"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from excel"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from word1"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from excel1"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from vba"
        CmdAccess.ExecuteNonQuery()

        CmdAccess.CommandText = "delete from vba1"
        CmdAccess.ExecuteNonQuery()
        ' The user name is checked only after the tables are emptied, so an empty or invalid name
        ' skips just the folder deletion.
        If TxtUserName.Text = "" OrElse Not IsPlainFolderName(TxtUserName.Text) Then
            MsgBox("请输入准考证号，才可清除数据！")
            TxtUserName.Focus()
            Exit Sub
        End If
        strKsDIR = "c:\" & TxtUserName.Text
        If IO.Directory.Exists(strKsDIR) = True Then
            Try
                My.Computer.FileSystem.DeleteDirectory(strKsDIR, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch ex As Exception
                MsgBox("请手工删除" & strKsDIR & "文件夹!")
                Exit Sub
            End Try
        End If
        LblDisplay.Text = "数据已清除"
    End Sub

    ''' <summary>
    ''' True only for a non-empty name that is not made solely of spaces and dots and has no
    ''' character invalid in a file name, e.g. ".." trims to "" and "a\b" holds a backslash, so both
    ''' give False.
    ''' </summary>
    Private Shared Function IsPlainFolderName(ByVal strName As String) As Boolean
        If String.IsNullOrEmpty(strName) Then Return False
        If strName.Trim(" "c, "."c) = "" Then Return False
        Return strName.IndexOfAny(Path.GetInvalidFileNameChars()) < 0
    End Function
End Class
