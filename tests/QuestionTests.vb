''' <summary>The question windows.</summary>
Public Class QuestionTests

    <Fact>
    Public Sub Choice_BrowsesDecrypted_SavesTheAnswer_AndReportsAnError()
        ' Each test logs in as a seeded student through the real login window, starting from the
        ' state that Reset leaves after the previous test.
        Login("2021001")
        ' Clearing every saved choice answer means the later checks see only what this test
        ' stores.
        Local("update choice set da=null")
        Forms.FrmMain.But选择题.PerformClick()
        Dim f As Frm选择题 = Forms.Frm选择题
        ' The seeded local data gives this student two questions worth 5 points together.
        Contains("总共 2 题", f.LblDispNum.Text)
        Equal("选择题总分为：5 分", f.LblTotalScore.Text)
        Dim id As Object = Local("select id from choice order by orderid limit 1")
        ' The form's text must equal the plain content of the server row with the same id, so the
        ' window decrypts the content it loads for that question.
        Equal(Scalar("select content from t_choice where id=@p0", id), f.TxtContent.Text, "decrypted question")
        ' Clicking an option saves the answer at once: the local row already holds "B" before any
        ' navigation.
        f.OptB.PerformClick()
        Equal("B", Local("select da from choice where id=" & id), "answer saved")
        ' Returning and reopening reloads the saved answer, so B is checked and A is not.
        f.ButReutrn.PerformClick()
        Pump()
        Forms.FrmMain.But选择题.PerformClick()
        Pump()
        Check(Forms.Frm选择题.OptB.Checked AndAlso Not Forms.Frm选择题.OptA.Checked, "answer still chosen")
        ' Ticking a reason, typing text and sending it sets jiucuostate to 1 on the server row and
        ' stores the typed text in jiucuo.
        Forms.Frm选择题.ButJiuCuo.PerformClick()
        Pump()
        Forms.FrmJiuCuo.Chk1.Checked = True
        Forms.FrmJiuCuo.TxtJiuCuo.Text = "选项有误"
        Forms.FrmJiuCuo.Button1.PerformClick()
        Equal("1", Scalar("select jiucuostate from t_choice where id=@p0", id), "error reported")
        Contains("选项有误", CStr(Scalar("select jiucuo from t_choice where id=@p0", id)))
    End Sub

    <Fact>
    Public Sub Fill_SavesTheAnswerOnLeavingTheBox()
        Login("2021001")
        ' A subject-'002' row worth 6 would push the total past 4 if the window ignored the
        ' subject; the Finally removes it before any assert, so a failure still leaves the table
        ' unchanged.
        Local("insert into fill(id,kmdm,score) values(2,'002',6)")
        Try
            Forms.FrmMain.But填空题.PerformClick()
            Pump()
        Finally
            Local("delete from fill where kmdm='002'")
        End Try
        Dim f As Frm填空题 = Forms.Frm填空题
        Equal("填空题总分为：4 分", f.LblTotalScore.Text, "this subject's questions only")
        Equal("二进制数 1010 等于十进制数____。", f.TxtContent.Text)
        ' Moving focus from the answer box to the Next button fires its leave, which saves the
        ' text trimmed: " 10 " is stored as "10".
        f.TxtDa.Focus()
        f.TxtDa.Text = " 10 "
        f.ButNext.Focus()
        Pump()
        Equal("10", Local("select da from fill where id=1"), "answer saved")
    End Sub

    <Fact>
    Public Sub Typing_ColoursSavesAndCountsDown_WithTheMinuteSave()
        Login("2021001")
        ' 600 seconds shows as 10 minutes 0 seconds; result is cleared so the save check sees only
        ' this test's text.
        Local("update finger set fingertime=600, result=null")
        Forms.FrmMain.ButFinger.PerformClick()
        Pump()
        Dim f As Frm打字题 = Forms.Frm打字题
        Equal("剩余时间:10分0秒", f.LblRemnant.Text)
        ' Typing into RT2 colours RT1: the first letter turns red although the comparison ignores
        ' case, while position 9, past the nine typed characters, stays black.
        f.RT2.Text = "the quick"
        f.RT1.Select(0, 1)
        Equal(Color.Red.ToArgb(), f.RT1.SelectionColor.ToArgb(), "typed letter red, whatever its case")
        f.RT1.Select(9, 1)
        Equal(Color.Black.ToArgb(), f.RT1.SelectionColor.ToArgb(), "untyped letter black")
        f.CmdSave.PerformClick()
        Equal("保存完毕", f.LblRemnant.Text)
        Equal("the quick", Local("select result from finger"), "saved")
        ' A 10 ms interval makes the countdown run fast; the wait ends at the first stored change,
        ' and 540 shows that the save writes 600 minus 60.
        f.Timer1.Interval = 10
        PumpUntil(Function() CInt(Local("select fingertime from finger")) <> 600)
        f.Timer1.Enabled = False
        Equal(540, Local("select fingertime from finger"), "remaining time saved after a minute")
        f.CmdReturn.PerformClick()
        Pump()
        Forms.FrmMain.ButFinger.PerformClick()
        Pump()
        ' Reopening starts from the saved 540 seconds, shown as 9 minutes 0 seconds, and the box
        ' stays enabled because time remains.
        Equal("剩余时间:9分0秒", Forms.Frm打字题.LblRemnant.Text)
        Check(Forms.Frm打字题.RT2.Enabled, "answer box open while time is left")
    End Sub

    <Fact>
    Public Sub Typing_KeepsTheCountdownAcrossQuestions()
        Login("2021001")
        Local("update finger set fingertime=600")
        ' Copying row 1 as id 2 gives a second question with the same 600-second countdown.
        Local("insert into finger(id,zkzh,content,score,fingertime,orderid,kmdm,flag) select 2,zkzh,content,score,fingertime,orderid,kmdm,flag from finger where id=1")
        Try
            Forms.FrmMain.ButFinger.PerformClick()
            Pump()
            Dim f As Frm打字题 = Forms.Frm打字题
            ' Time runs while the second question is shown; going back with CmdP must keep that
            ' remaining time and not reload the first row's stored value.
            f.CmdNext.PerformClick()
            f.Timer1.Interval = 10
            PumpUntil(Function() f.LblRemnant.Text <> "剩余时间:10分0秒")
            f.Timer1.Enabled = False
            Dim left As String = f.LblRemnant.Text
            f.CmdP.PerformClick()
            Equal(left, f.LblRemnant.Text, "time spent on the second question is kept")
        Finally
            Local("delete from finger where id<>1")
        End Try
    End Sub

    <Fact>
    Public Sub Windows_ShowsTheQuestion_AndOpensTheFolder()
        Login("2021001")
        Forms.FrmMain.Button1.PerformClick()
        Pump()
        ' The text comes from the server row for test 1; clicking ButEnter is checked only for
        ' raising no error, which the runner would report.
        Equal(Scalar("select content from t_windows where testid=1"), Forms.FrmWindows.RT1.Text)
        Contains("考生文件夹为: c:\2021001", Forms.FrmWindows.Text1.Text)
        Forms.FrmWindows.ButEnter.PerformClick()
    End Sub

    <Fact>
    Public Sub Word_ShowsTheQuestion_AndOpensTheFolder()
        Login("2021001")
        Forms.FrmMain.ButWord.PerformClick()
        Pump()
        ' Same pattern as the Windows window, with the Word file name 1.docx in the instructions
        ' box.
        Equal(Scalar("select content from t_word where testid=1"), Forms.FrmWord题.RT1.Text)
        Contains("本题Word文件名为1.docx", Forms.FrmWord题.Text1.Text)
        Forms.FrmWord题.ButEnter.PerformClick()
    End Sub

    <Fact>
    Public Sub Word_HelpTakesThePointsOnce_AndShowsTheExplanation()
        ' Points are set on the server before login; help costing 10 takes 100 down to 90, and the
        ' message names the cost.
        Sql("update t_student set points=100 where xh='2021001'")
        Login("2021001")
        Local("update systeminfo set displayda='0'")
        Forms.FrmMain.ButWord.PerformClick()
        Pump()
        Forms.FrmWord题.ButHelp.PerformClick()
        Contains("需要10积分", LastMessage())
        Equal(90, Scalar("select points from t_student where xh='2021001'"), "points taken")
        Equal(Scalar("select exp from t_word where testid=1"), Forms.FrmHelp.WbHelp.Text, "explanation shown")
        ' Once paid, a second click shows the explanation again with no message and no further
        ' charge.
        Messages.Clear()
        Forms.FrmWord题.ButHelp.PerformClick()
        Equal(0, Messages.Count, "no second charge")
        Equal(90, Scalar("select points from t_student where xh='2021001'"), "points taken once")
    End Sub

    <Fact>
    Public Sub Word_HelpWithTooFewPoints_LeadsToGettingPoints()
        ' With only 5 points the message timer answers the question box with its default, and the
        ' points window opens with nothing taken.
        Sql("update t_student set points=5 where xh='2021003'")
        Login("2021003")
        Local("update systeminfo set displayda='0'")
        Forms.FrmMain.ButWord.PerformClick()
        Pump()
        Forms.FrmWord题.ButHelp.PerformClick()
        Equal("当前积分不够，去获取积分？", LastMessage())
        Check(Forms.Frm购买积分.Visible, "buy points opened")
        Equal(5, Scalar("select points from t_student where xh='2021003'"), "nothing taken")
        Forms.Frm购买积分.Close()
        ' With the server flag displaygetpoint at '0', the same path opens the e-mail window
        ' instead; the Finally restores it because every later test shares the server data.
        Sql("update t_syscode set svalue='0' where ident='displaygetpoint'")
        Try
            Forms.FrmWord题.ButHelp.PerformClick()
            Check(Forms.Frm用邮箱获取积分.Visible, "points by e-mail opened")
        Finally
            Sql("update t_syscode set svalue='1' where ident='displaygetpoint'")
        End Try
    End Sub

    <Fact>
    Public Sub Excel_ShowsTheQuestionAndItsFileName_AndOpensTheFolder()
        Login("2021001")
        Forms.FrmMain.ButExcel.PerformClick()
        Pump()
        Equal(Scalar("select content from t_excel where testid=1"), Forms.FrmExcel.RT1.Text)
        Contains("本题Excel文件名为1.xlsx", Forms.FrmExcel.Text1.Text)
        ' Clicking the Excel menu entry while its window is already open is checked only for
        ' raising no error.
        Forms.FrmMain.Excel题ToolStripMenuItem.PerformClick()
        Forms.FrmExcel.ButEnter.PerformClick()
    End Sub

    <Fact>
    Public Sub Vba_ShowsTheQuestion_AndOpensTheFolder()
        Login("2021001")
        ' The VBA window opens from its menu entry, and its workbook name ends in .xlsm.
        Forms.FrmMain.VBA题ToolStripMenuItem.PerformClick()
        Pump()
        Equal(Scalar("select content from t_vba where testid=1"), Forms.FrmVBA.RT1.Text)
        Contains("本题Excel文件名为1.xlsm", Forms.FrmVBA.Text1.Text)
        Forms.FrmVBA.ButEnter.PerformClick()
    End Sub
End Class
