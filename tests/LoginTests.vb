''' <summary>The start, the login and clearing the local data.</summary>
Public Class LoginTests

    ''' <summary>
    ''' Checks that opening the login form lists two courses and preselects the first. It also
    ''' checks that a four-character captcha is drawn, and that clicking the captcha draws a new
    ''' one.
    ''' </summary>
    <Fact>
    Public Sub Start_ListsCourses_AndRedrawsCaptchaOnClick()
        Dim f As Frm登录 = Forms.Frm登录
        f.Show()
        Pump()
        Equal("001|计算机基础", f.CmbCourse.Text, "selected course")
        Equal(2, f.CmbCourse.Items.Count, "courses")
        Equal(4, f.LblChkCode.Text.Length, "captcha length")
        ' The first code plus one taken after two clicks: the set grows past one unless the drawn
        ' codes repeat.
        Dim codes As New HashSet(Of String) From {f.LblChkCode.Text}
        Click(f.LblChkCode)
        Click(f.LblChkCode)
        codes.Add(f.LblChkCode.Text)
        Check(codes.Count > 1, "clicking the captcha draws another")
    End Sub

    ''' <summary>
    ''' Checks a full first login: the paper is drawn into local tables, and the exam folder is
    ''' built from t_windows_environment rows. The main window opens, and a log row and the machine
    ''' name are recorded.
    ''' </summary>
    <Fact>
    Public Sub Login_DrawsPaper_BuildsFolder_OpensMain_AndWritesLog()
        ' Deleting the log rows, clearing cname and ipaddress, and emptying systeminfo put the
        ' student in a first-login state.
        Sql("delete from t_log where xh='2021001'")
        Sql("update t_student set cname='',ipaddress='' where xh='2021001'")
        Local("delete from systeminfo")
        ' An 'e2' row for test 1 lists a.txt with +r and +h. The check expects read-only to
        ' survive the later +h.
        Sql("insert into t_windows_environment(testid,type,cvalue) values(1,'e2','a.txt,+r,+h')")
        Try
            Login("2021001")
            Check((IO.File.GetAttributes("c:\2021001\a.txt") And IO.FileAttributes.ReadOnly) <> 0, "a.txt made read-only, and kept so by +h")
        Finally
            Sql("delete from t_windows_environment where type='e2'")
            ' Sets the attributes back to Normal so later runs can overwrite a.txt, which
            ' read-only would block.
            IO.File.SetAttributes("c:\2021001\a.txt", IO.FileAttributes.Normal)
        End Try
        Check(Forms.FrmMain.Visible, "main window open")
        Equal("考试系统 当前用户:2021001", Forms.FrmMain.Text, "title")
        ' Ordered by id, the scores come out as "2.0,3.0": two choice questions, each with its own
        ' score rather than one shared value.
        Equal("2.0,3.0", Local("select group_concat(score) from (select score from choice order by id)"), "each choice question keeps its own score")
        Equal(1, Local("select count(*) from fill"), "fill questions")
        Equal(1, Local("select count(*) from systeminfo where zkzh='2021001' and kmdm='001' and state='0'"), "systeminfo row")
        Check(IO.Directory.Exists("c:\2021001\AAA"), "Windows environment folder")
        Equal("hello", IO.File.ReadAllText("c:\2021001\a.txt").Trim(), "Windows environment file")
        Check(IO.File.Exists("c:\2021001\1.docx") AndAlso IO.File.Exists("c:\2021001\1.xlsx") AndAlso IO.File.Exists("c:\2021001\1.xlsm"), "Word, Excel and VBA files")
        Equal("登录计算机基础考试系统", Scalar("select content from t_log where xh='2021001' order by id desc limit 1"), "log")
        ' The machine name stored in cname is what the main window's timer compares against in
        ' MainTests.
        Equal(Environment.MachineName, Scalar("select cname from t_student where xh='2021001'"), "computer name")
    End Sub

    ''' <summary>
    ''' Runs through the refusals in the order the form checks them: captcha, course, user, then
    ''' password.
    ''' </summary>
    <Fact>
    Public Sub Login_Refusals_CaptchaCourseUserPassword()
        Dim f As Frm登录 = Forms.Frm登录
        f.Show()
        Pump()
        f.TxtUserName.Text = "2021001"
        f.TxtPassword.Text = "123456"
        f.TxtChkCode.Text = "####"
        f.ButOK.PerformClick()
        Equal("验证码不对， 单击可刷新验证码！", LastMessage())
        ' From here TxtChkCode is copied from LblChkCode, so the captcha passes and the next check
        ' is reached.
        f.CmbCourse.SelectedIndex = -1
        f.TxtChkCode.Text = f.LblChkCode.Text
        f.ButOK.PerformClick()
        Equal("必须选择一个课程", LastMessage())
        f.CmbCourse.SelectedIndex = 0
        f.TxtUserName.Text = "nobody"
        f.ButOK.PerformClick()
        Equal("无此用户", LastMessage())
        ' The forgot-password button stays hidden for an unknown user and shows only after a known
        ' user's wrong password.
        Check(Not f.ButForgetPwd.Visible, "no forgot-password button for an unknown user")
        f.TxtUserName.Text = "2021001"
        f.TxtPassword.Text = "wrong"
        f.TxtChkCode.Text = f.LblChkCode.Text
        f.ButOK.PerformClick()
        Equal("密码不对,请重新输入", LastMessage())
        Check(f.ButForgetPwd.Visible, "forgot-password button shown")
        Check(Not Forms.FrmMain.Visible, "main window stays closed")
    End Sub

    ''' <summary>
    ''' A required version ('must' = '1') newer than the installed one blocks the login and shows
    ''' the download link.
    ''' </summary>
    <Fact>
    Public Sub Login_ForcedUpgrade_BlocksTheLogin()
        Sql("insert into t_version(ver,app,must,display,memo,filename,data) values('9.9.9','0','1','新版本','请升级','Client.zip','')")
        Try
            Login("2021001")
            Contains("系统必须升级才能运行", LastMessage())
            Check(Not Forms.Frm登录.ButOK.Enabled, "OK disabled")
            Check(Forms.Frm登录.LblLink.Visible, "download link shown")
            Check(Not Forms.FrmMain.Visible, "main window stays closed")
            ' Renumbering the same row keeps must='1' but makes it older than 1.0.10, so the next
            ' login passes: the block applies only to a newer version.
            Sql("update t_version set ver='1.0.9' where ver='9.9.9'")
            Reset()
            Login("2021001")
            Check(Forms.FrmMain.Visible, "1.0.9 is older than the installed 1.0.10")
        Finally
            ' Both numbers are deleted because the row may have been renumbered before a failure.
            Sql("delete from t_version where ver in ('9.9.9','1.0.9')")
        End Try
    End Sub

    <Fact>
    Public Sub Login_WarnsWhenTheLastLoginWasOnAnotherComputer()
        ' The newest log row names a computer other than this one, which triggers the warning.
        Sql("insert into t_log(xh,kmdm,sdatetime,computername,content) values('2021001','001','2026-01-01 08:00:00','PC-OTHER','登录')")
        Login("2021001")
        Check(Messages.Any(Function(m) m.Contains("最近一次登录的计算名与本次不一样") AndAlso m.Contains("PC-OTHER")), "warning: " & String.Join("|", Messages))
        Check(Forms.FrmMain.Visible, "main window still opens")
    End Sub

    ''' <summary>
    ''' After a login, clearing removes the course's systeminfo rows, empties the question tables
    ''' and deletes the exam folder.
    ''' </summary>
    <Fact>
    Public Sub ClearLocalData_EmptiesTheTablesAndRemovesTheFolder()
        ' Logs in first so that local rows and c:\2021001 exist to be cleared.
        Login("2021001")
        Reset()
        Dim f As Frm登录 = Forms.Frm登录
        f.Show()
        Pump()
        f.TxtUserName.Text = "2021001"
        f.ButClear.PerformClick()
        ' Only the end of the confirmation text is fixed, so Contains is used.
        Contains("的本地数据将被清除？", LastMessage())
        Equal("数据已清除", f.LblDisplay.Text)
        Equal(0, Local("select count(*) from systeminfo where kmdm='001'"), "systeminfo")
        Equal(0, Local("select (select count(*) from choice)+(select count(*) from word1)+(select count(*) from windows_answer)"), "question tables")
        Check(Not IO.Directory.Exists("c:\2021001"), "exam folder removed")
    End Sub

    ''' <summary>
    ''' Checks that the mail must match the stored address, and that the password is then reset and
    ''' the new one mailed.
    ''' </summary>
    <Fact>
    Public Sub ForgotPassword_MailsThePassword()
        Dim f As Frm登录 = Forms.Frm登录
        f.Show()
        Pump()
        f.TxtUserName.Text = "2021001"
        f.TxtPassword.Text = "wrong"
        f.TxtChkCode.Text = f.LblChkCode.Text
        f.ButOK.PerformClick()
        f.ButForgetPwd.PerformClick()
        Pump()
        Dim g As Frm忘记密码 = Forms.Frm忘记密码
        g.TxtEmail.Text = "other@localhost"
        g.ButSend.PerformClick()
        Equal("输入的邮箱与预留的邮箱不一致", g.LblDisplay.Text)
        g.TxtEmail.Text = "stu1@localhost"
        Try
            g.ButSend.PerformClick()
            Equal("密码已经发送到指定邮箱", g.LblDisplay.Text)
            ' The new password is generated, so it is read back from t_student and must appear
            ' exactly in the mail body.
            Dim password As Object = Scalar("select studpassword from t_student where xh='2021001'")
            Check(CStr(password) <> "123456", "the password is reset")
            Equal("实验作业提交系统: 用户是:2021001,新密码是:" & CStr(password) & ",请不要回复此邮件", LastMailBody())
            Check(Not g.ButSend.Enabled, "send button waits")
            Equal("将密码发送到邮箱", Scalar("select content from t_log where xh='2021001' order by id desc limit 1"), "log")
        Finally
            ' Puts the original password back for the other tests.
            Sql("update t_student set studpassword='123456' where xh='2021001'")
        End Try
    End Sub

    ''' <summary>
    ''' Mono 6.8 opens no URL (its shell-execute fails even where xdg-open is found), so the
    ''' address here is a script that records each start.
    ''' </summary>
    <Fact>
    Public Sub DownloadLink_StartsTheDownloadAddress_FromLoginAndMain()
        ' The download address becomes a shell script that appends one line to a .log beside it on
        ' each start. One click on the main window and one on the login form should give two
        ' lines.
        Dim script As String = IO.Path.GetFullPath("download.sh")
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo started >> " & script & ".log" & vbLf)
        Shell("chmod +x " & script, AppWinStyle.Hide, True)
        ' Deletes the old log so the line count starts at zero.
        IO.File.Delete(script & ".log")
        ' Keeps the old address so the Finally block can restore it.
        Dim old As Object = Scalar("select svalue from t_syscode where ident='downloadaddress'")
        Sql("update t_syscode set svalue=@p0 where ident='downloadaddress'", script)
        Try
            Login("2021001")
            Click(Forms.FrmMain.LblLink)
            Reset()
            Forms.Frm登录.Show()
            Pump()
            Click(Forms.Frm登录.LblLink)
            ' The started script runs on its own, so the test pumps until both lines appear rather
            ' than checking at once.
            PumpUntil(Function() IO.File.Exists(script & ".log") AndAlso IO.File.ReadAllLines(script & ".log").Length = 2)
            Equal(0, Messages.Count, "no error box: " & String.Join("|", Messages))
            Equal(2, IO.File.ReadAllLines(script & ".log").Length, "address started twice")
        Finally
            Sql("update t_syscode set svalue=@p0 where ident='downloadaddress'", old)
        End Try
    End Sub
End Class
