''' <summary>The main window, the test menu item and quitting.</summary>
Public Class MainTests

    ''' <summary>
    ''' 2021002 has an unchecked e-mail: the login warns, locks MnuXt and MnuSy, and opens my info.
    ''' 2021001, who is checked, gets both menus.
    ''' </summary>
    <Fact>
    Public Sub Main_EmailGate_SendsAnUncheckedStudentToMyInfo()
        Login("2021002")
        Contains("请先验证邮箱！", String.Join("|", Messages))
        Check(Not Forms.FrmMain.MnuXt.Enabled AndAlso Not Forms.FrmMain.MnuSy.Enabled, "menus locked")
        Check(Forms.Frm我的信息.Visible, "my info opened")
        Reset()
        Login("2021001")
        Check(Forms.FrmMain.MnuXt.Enabled AndAlso Forms.FrmMain.MnuSy.Enabled, "menus open for a checked e-mail")
    End Sub

    <Fact>
    Public Sub Main_ClosesWhenTheAccountLogsInElsewhere()
        Login("2021001")
        ' Shortening the interval to 100 ms lets the 500 ms pump run several polls while cname
        ' still holds this machine's name.
        Forms.FrmMain.Timer1.Interval = 100
        Pump(500)
        Check(Forms.FrmMain.Visible, "same computer: stays open")
        ' A different computer name in cname makes the next poll show the warning and close the
        ' window.
        Sql("update t_student set cname='PC-OTHER' where xh='2021001'")
        PumpUntil(Function() Messages.Count > 0)
        Contains("该账号在另外的计算机上登录", LastMessage())
        Check(Not Forms.FrmMain.Visible, "main window closed")
    End Sub

    <Fact>
    Public Sub Main_CheckForUpdates()
        Login("2021001")
        Forms.FrmMain.检查更新ToolStripMenuItem.PerformClick()
        Equal("当前已经是最新版本！", LastMessage())
        ' With 9.9.9 present a newer version is reported. After 9.9.9 is deleted, 1.0.9 alone is
        ' older than the installed 1.0.10, so the result is "up to date" again.
        Sql("insert into t_version(ver,app,must,display,memo,filename,data) values('1.0.9','0','0','旧版本','','Client.zip','')")
        Sql("insert into t_version(ver,app,must,display,memo,filename,data) values('9.9.9','0','0','新版本','','Client.zip','')")
        Try
            Forms.FrmMain.检查更新ToolStripMenuItem.PerformClick()
            Equal("已有新版本，请下载最新版本！", LastMessage())
            Sql("delete from t_version where ver='9.9.9'")
            Forms.FrmMain.检查更新ToolStripMenuItem.PerformClick()
            Equal("当前已经是最新版本！", LastMessage(), "1.0.9 is older than the installed 1.0.10")
        Finally
            Sql("delete from t_version where ver in ('9.9.9','1.0.9')")
        End Try
    End Sub

    <Fact>
    Public Sub TestMenuItem_OpensFrmtest()
        Login("2021001")
        Forms.FrmMain.TestToolStripMenuItem.PerformClick()
        Pump()
        Check(Forms.Frmtest.Visible, "Frmtest open")
    End Sub

    <Fact>
    Public Sub Quit_ClosesTheMainWindow()
        Login("2021001")
        Forms.FrmMain.ButQuit.PerformClick()
        Pump()
        Check(Not Forms.FrmMain.Visible, "main window closed")
    End Sub
End Class
