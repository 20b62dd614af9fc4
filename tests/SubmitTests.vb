''' <summary>Submitting the paper, and the grading rules it rests on.</summary>
Public Class SubmitTests

    ''' <summary>
    ''' Submitting runs the graders while the form is shown; the wait ends once the Windows line,
    ''' the last of the score lines, appears.
    ''' </summary>
    Private Shared Function Submit() As FrmSubmitComputer
        Forms.FrmMain.But交卷.PerformClick()
        Dim f As FrmSubmitComputer = Forms.FrmSubmitComputer
        PumpUntil(Function() f.TxtScore.Text.Contains("Windows题成绩为"))
        Return f
    End Function

    ''' <summary>
    ''' Writes answers straight into the local tables; every typing row gets score 8 and flag 2 with
    ''' the given text.
    ''' </summary>
    Private Shared Sub Answer(choice1 As String, choice2 As String, fill As String, typed As String)
        Local("update choice set da='" & choice1 & "' where id=1")
        Local("update choice set da='" & choice2 & "' where id=2")
        Local("update fill set da='" & fill & "'")
        Local("update finger set score=8, flag='2', result='" & typed & "'")
    End Sub

    <Fact>
    Public Sub Submit_AfterTheCountdown_GradesEachSection_ShowsDetailsAndCopies()
        Login("2021001")
        ' A lowercase "a" still earns the first question's 2 points, which shows the choice check
        ' ignores case; "C" misses the second, whose answer is B.
        Answer("a", "C", "十", "THE quick")
        ' BBB is created and b.txt removed so that the b.txt check fails and costs 4 points.
        IO.Directory.CreateDirectory("c:\2021001\BBB")
        IO.File.Delete("c:\2021001\b.txt")
        Dim f As FrmSubmitComputer = Submit()
        Equal("选择题成绩为:2分" & vbCrLf & "填空题成绩为:4分" & vbCrLf & "打字题成绩为:1.125分" & vbCrLf & "Windows题成绩为:4分" & vbCrLf, f.TxtScore.Text)
        Contains("不正确，答案为B", f.TxtContent.Text)
        Contains("【新建文件：b.txt做错了，扣4分；】", f.TxtContent.Text)
        ' The details and the copy button appear only after ButLook; copying relabels the button
        ' and puts the details text on the clipboard.
        f.ButLook.PerformClick()
        Check(f.TxtContent.Visible AndAlso f.ButCopy.Visible, "details shown")
        f.ButCopy.PerformClick()
        Equal("已复制", f.ButCopy.Text)
        Equal(f.TxtContent.Text, Clipboard.GetText(), "copied")
    End Sub

    ''' <summary>Typing flag 1 matches characters anywhere, case by case; other flags score nothing.</summary>
    <Fact>
    Public Sub Submit_TypingFlags_AndWrongAnswers()
        Login("2021001")
        ' Both answers B score only the second question's 3 points; "11" earns nothing for the
        ' fill question, whose accepted answers are 10 or 十.
        Answer("B", "B", "11", "THE quick")
        Local("insert into finger(id,zkzh,content,score,fingertime,orderid,kmdm,flag,result) select 2,zkzh,content,score,fingertime,orderid,kmdm,'1',result from finger where id=1")
        Local("insert into finger(id,zkzh,content,score,fingertime,orderid,kmdm,flag,result) select 3,zkzh,content,score,fingertime,orderid,kmdm,'3',result from finger where id=1")
        ' Row 2 leaves "H" and "E" of its answer unmatched; they must not count for row 4.
        Local("insert into finger(id,zkzh,content,score,fingertime,orderid,kmdm,flag,result) select 4,zkzh,'HE',score,fingertime,orderid,kmdm,'1','' from finger where id=1")
        Try
            Dim f As FrmSubmitComputer = Submit()
            Contains("选择题成绩为:3分", f.TxtScore.Text)
            Contains("填空题成绩为:0分", f.TxtScore.Text)
            Contains("不正确，答案为10或十", f.TxtContent.Text)
            ' Row 3 has flag 3 and scores nothing, and row 4's empty answer must not pick up
            ' leftovers from row 2, so the total is 2.
            Contains("打字题成绩为:2分", f.TxtScore.Text)
        Finally
            Local("delete from finger where id<>1")
        End Try
    End Sub

    ''' <summary>
    ''' Question score 1 and rates 1, 2, 4, ... make the Windows score tell which checks passed.
    ''' </summary>
    <Fact>
    Public Sub Submit_WindowsCheckTypes()
        Login("2021001")
        ' The checks are replaced with thirteen rows, one bit of rate each.
        Local("delete from windows_answer")
        Local("update windows set score=1")
        Local("insert into windows_answer(testid,type,cvalue,rate) values" &
              "(1,'01','D1',1),(1,'02','NODIR',2),(1,'03','f3.txt',4),(1,'04','nofile.txt',8)," &
              "(1,'05','f5.txt,hello',16),(1,'07','C:\Tools\App.exe,sc.lnk',32)," &
              "(1,'01','MISSING',64),(1,'02','AAA',128),(1,'03','none.txt',256),(1,'04','a.txt',512)," &
              "(1,'05','f5.txt,absent',1024),(1,'06','f3.txt,+R',2048),(1,'07','C:\Other.exe,sc.lnk',4096)")
        ' The files made here satisfy the first six checks and none of the last seven.
        IO.Directory.CreateDirectory("c:\2021001\D1")
        IO.File.WriteAllText("c:\2021001\f3.txt", "")
        IO.File.WriteAllText("c:\2021001\f5.txt", "say hello")
        IO.File.WriteAllText("c:\2021001\sc.lnk", "target=c:\tools\app.exe")
        Dim f As FrmSubmitComputer = Submit()
        ' 1+2+4+8+16+32 = 63; the shortcut path matches although its case differs from the file's
        ' text.
        Contains("Windows题成绩为:63分", f.TxtScore.Text)
        ' Every check whose bit is missing from 63 must appear as a hint in the details.
        For Each hint As String In {"【新建文件夹：MISSING", "【删除文件夹：AAA", "【新建文件：none.txt", "【删除文件：a.txt",
                                     "【文件内容：f5.txt,absent", "【改文件属性：f3.txt,+R", "【创建快捷方式：C:\Other.exe,sc.lnk"}
            Contains(hint, f.TxtContent.Text)
        Next
    End Sub
End Class
