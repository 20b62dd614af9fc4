''' <summary>My info, password, history, points by e-mail, help, about.</summary>
Public Class AccountTests

    ''' <summary>
    ''' Steps through the e-mail check on the my-info form: a wrong code, the right code under
    ''' another address, and the right code in lower case. It then checks that the reward is paid
    ''' only once, and that a changed phone number is saved.
    ''' </summary>
    <Fact>
    Public Sub MyInfo_SendsTheCode_ChecksItOnceForPoints_AndSaves()
        ' Resetting ifgetpoint to '0' and points to 5 makes the reward measurable: 5 plus the 30
        ' for the check gives the 35 asserted below.
        Sql("update t_student set email='stu3@localhost', info='1', ifgetpoint='0', points=5, spoint=5, tel='1' where xh='2021003'")
        Login("2021003")
        Forms.FrmMain.我的信息ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As Frm我的信息 = Forms.Frm我的信息
        Equal("王五", f.TxtName.Text)
        Equal("5", f.TxtPoints.Text)
        f.ButSendMail.PerformClick()
        Equal("邮件发送成功！", LastMessage())
        ' The four-character code is cut from the mail body right after its fixed prefix, so any
        ' change to that mail wording breaks this line.
        Dim code As String = LastMailBody().Substring("邮件验证码是：".Length, 4)
        f.TxtChkEmail.Text = "####"
        f.ButChkEmail.PerformClick()
        Equal("邮件验证码不对，请重新输入", LastMessage())
        f.TxtEmail.Text = "other@localhost"
        f.TxtChkEmail.Text = code
        f.ButChkEmail.PerformClick()
        ' The code only passes together with the address it was sent to: changing TxtEmail makes
        ' the same code fail.
        Equal("邮件验证码不对，请重新输入", LastMessage(), "the code of another address")
        f.TxtEmail.Text = "stu3@localhost"
        ' The lower-cased code must still pass, so the code check ignores case.
        f.TxtChkEmail.Text = code.ToLower()
        f.ButChkEmail.PerformClick()
        Equal("验证邮箱获取了30积分" & vbCrLf & "当前总积分是35", LastMessage())
        Equal(35, Scalar("select points from t_student where xh='2021003'"), "30 points")
        Equal(1, Scalar("select count(*) from t_point_history where xh='2021003' and outtradeno='验证邮箱获取积分'"), "history")
        ' Re-enabling the button forces a second click that the form would otherwise block. Points
        ' staying at 35 shows the credit is refused through stored state, not only through the
        ' disabled button.
        f.ButChkEmail.Enabled = True
        f.ButChkEmail.PerformClick()
        Equal(35, Scalar("select points from t_student where xh='2021003'"), "the points come once")
        f.TxtTel.Text = "13900000000"
        f.ButSave.PerformClick()
        Equal("已更新", Messages(Messages.Count - 1))
        Equal("13900000000", Scalar("select tel from t_student where xh='2021003'"), "saved")
    End Sub

    ''' <summary>
    ''' Checks that a wrong old password is refused and that a repeat differing in case is refused.
    ''' After the change, only the exact new password logs in.
    ''' </summary>
    <Fact>
    Public Sub ChangePassword_ChecksTheOldAndTheRepeat_ThenLogsInWithTheNewOnly()
        Login("2021001")
        Forms.FrmMain.ButModifyPass.PerformClick()
        Pump()
        Dim f As Frm修改密码 = Forms.Frm修改密码
        f.TxtOldPassword.Text = "bad"
        f.TxtNewPassword.Text = "654321"
        f.TxtNewPassword1.Text = "654321"
        f.Button1.PerformClick()
        Equal("原密码不对", f.LblDisplay.Text)
        f.TxtOldPassword.Text = "123456"
        f.TxtNewPassword.Text = "Pass65"
        ' The two new passwords differ only in the case of the first letter, so the repeat check
        ' must compare with case.
        f.TxtNewPassword1.Text = "pass65"
        Try
            f.Button1.PerformClick()
            Equal("两次密码输入不一致，请重新输入", f.LblDisplay.Text)
            f.TxtNewPassword1.Text = "Pass65"
            f.Button1.PerformClick()
            Equal("密码修改完毕！", f.LblDisplay.Text)
            Reset()
            Login("2021001", "123456")
            Equal("密码不对,请重新输入", LastMessage())
            ' The lower-case variant must fail too, because the stored password is compared with
            ' case.
            Login("2021001", "pass65")
            Check(Not Forms.FrmMain.Visible, "the case counts")
            Login("2021001", "Pass65")
            Check(Forms.FrmMain.Visible, "logged in with the new password")
        Finally
            ' Restores the password even if an assertion fails midway, because other tests log in
            ' as 2021001 with it.
            Sql("update t_student set studpassword='123456' where xh='2021001'")
        End Try
    End Sub

    ''' <summary>
    ''' Adds an older log row. Then checks that the history grid holds every log row of this student
    ''' and course, and that selecting a row fills the detail boxes.
    ''' </summary>
    <Fact>
    Public Sub History_ListsThisStudentsLog_NewestFirst()
        Sql("insert into t_log(xh,kmdm,sdatetime,computername,content) values('2021001','001','2020-01-01 08:00:00','PC-OLD','旧记录')")
        Login("2021001")
        Forms.FrmMain.我的足迹ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As Frm学习历程 = Forms.Frm学习历程
        ' One is taken off when the grid shows its blank new-row line, so only data rows are
        ' compared with the t_log count.
        Equal(Scalar("select count(*) from t_log where xh='2021001' and kmdm='001'"), f.DGV1.Rows.Count - If(f.DGV1.AllowUserToAddRows, 1, 0), "rows")
        ' Before any sort, row 0 is expected to be the newest entry, the login just made.
        f.DGV1.CurrentCell = f.DGV1.Rows(0).Cells(2)
        Contains("登录计算机基础考试系统", f.TxtLog.Text)
        f.DGV1.Sort(f.DGV1.Columns(2), ComponentModel.ListSortDirection.Ascending)
        ' Moving to row 1 and then back to row 0 makes the current cell change, so the selection
        ' handler runs for the new row 0 after sorting.
        f.DGV1.CurrentCell = f.DGV1.Rows(1).Cells(2)
        f.DGV1.CurrentCell = f.DGV1.Rows(0).Cells(2)
        Equal("2020-01-01 08:00:00", f.TxtDate.Text, "the oldest row, sorted first")
        Contains("PC-OLD", f.TxtLog.Text)
    End Sub

    <Fact>
    Public Sub PointsByEmail_SendsOnceADay_AndRedeemsTheCode()
        ' Clearing mailchar and ifgetpoint resets the daily state, so the first send and the first
        ' redeem succeed; points 0 makes the credit read as exactly 100.
        Sql("update t_student set mailchar='', ifgetpoint='0', points=0 where xh='2021003'")
        Login("2021003")
        ' Enables the menu and opens the form as an MDI child directly, rather than through a menu
        ' click.
        Forms.FrmMain.MnuXt.Enabled = True
        Forms.Frm用邮箱获取积分.MdiParent = Forms.FrmMain
        Forms.Frm用邮箱获取积分.Show()
        Dim f As Frm用邮箱获取积分 = Forms.Frm用邮箱获取积分
        f.Button1.PerformClick()
        Equal("邮件发送成功！", LastMessage())
        ' The code is read from t_student.mailchar, so it is stored before the mail goes out; the
        ' next line ties the stored value to the mail body.
        Dim code As String = CStr(Scalar("select mailchar from t_student where xh='2021003'"))
        Contains(code, LastMailBody())
        f.Button1.PerformClick()
        Equal("今天已发送积分邮件，请明天再来", LastMessage())
        f.TxtChkCode.Text = "wrong"
        f.Button2.PerformClick()
        Equal("验证码不对", LastMessage())
        f.TxtChkCode.Text = code
        f.Button2.PerformClick()
        Equal("已获取了100职分", LastMessage())
        ' A third redeem with the right code is refused for the day, and points stay at 0 + 100 =
        ' 100.
        f.Button2.PerformClick()
        Equal("当天已获取,明天再来", LastMessage())
        Equal(100, Scalar("select points from t_student where xh='2021003'"), "100 points once")
    End Sub

    <Fact>
    Public Sub Help_ShowsHelpAndFeedback_AndTakesASuggestionOnce()
        ' Sets returninfo so the feedback line has known text.
        Sql("update t_student set returninfo='已处理您的建议' where xh='2021001'")
        Login("2021001")
        Forms.FrmMain.ButHelp.PerformClick()
        Pump()
        Dim f As Frm帮助 = Forms.Frm帮助
        Equal("登录后先做选择题，再交卷。", f.TxtHelp.Text)
        Equal("最近反馈信息：已处理您的建议", f.TxtSuggest.Text)
        f.TxtSuggest.Text = "希望增加练习"
        f.ButSubmit.PerformClick()
        Equal("提交成功，谢谢您的建议！", LastMessage())
        ' A second submit is refused, and the count below confirms that only one t_about row was
        ' written.
        f.ButSubmit.PerformClick()
        Equal("您已经提交，谢谢", LastMessage())
        Equal(1, Scalar("select count(*) from t_about where ctype='jy' and bh='2021001' and cvalue='希望增加练习'"), "one suggestion")
    End Sub

    <Fact>
    Public Sub About_ShowsVersions_AndDownloadsTheUpdateFile()
        ' The version row carries the bytes of the text "zip" as its file data. The downloaded
        ' file is later compared with this text.
        Sql("insert into t_version(ver,app,must,display,memo,filename,data) values('1.0.9','0','0','旧版本','','Client.zip',@p0)", Text.Encoding.UTF8.GetBytes("zip"))
        Try
            Login("2021001")
            Forms.FrmMain.关于ToolStripMenuItem.PerformClick()
            Pump()
            Dim f As Frm关于 = Forms.Frm关于
            Equal("当前版本号:1.0.10", f.LblVerOld.Text)
            Equal("最新版本号:1.0.9", f.LblVerNew.Text)
            ' As plain text, "1.0.9" sorts after "1.0.10" because '9' > '1'. A hidden link
            ' therefore shows that versions are compared part by part as numbers, and 9 < 10.
            Check(Not f.LblLink.Visible, "no link: 1.0.9 is older than 1.0.10")
            Dim folder As String = IO.Path.GetFullPath("update")
            IO.Directory.CreateDirectory(folder)
            ' Removes a file left by an earlier run, so the existence checks below mean something.
            IO.File.Delete(folder & "\Client.zip")
            f.FBD.SelectedPath = folder
            ' No dialog answer is queued, so the folder choice counts as cancelled. The assertion
            ' expects no file and no message box.
            Click(f.LblLink)
            Check(Not IO.File.Exists(folder & "\Client.zip") AndAlso Messages.Count = 0, "a cancelled folder choice writes nothing")
            ' Queues OK for the folder dialog, so this click writes the data to FBD.SelectedPath.
            Answers.Enqueue(DialogResult.OK)
            Click(f.LblLink)
            ' The notice is searched among all messages because it need not be the last one shown.
            Contains("更新文件已下载！", String.Join("|", Messages))
            Equal("zip", IO.File.ReadAllText(folder & "\Client.zip"), "file written")
            Contains("更新文件已下载到：" & folder & "\Client.zip", f.TxtAbout.Text)
        Finally
            Sql("delete from t_version where ver='1.0.9'")
        End Try
    End Sub
End Class
