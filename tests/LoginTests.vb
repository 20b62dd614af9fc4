''' <summary>Jobs 1 to 3: the start, the login and clearing the local data.</summary>
Public Class LoginTests

    <Fact>
    Public Sub Start_ListsCourses_AndRedrawsCaptchaOnClick()
        Dim f As Frm登录 = Forms.Frm登录
        f.Show()
        Pump()
        Equal("001|计算机基础", f.CmbCourse.Text, "selected course")
        Equal(2, f.CmbCourse.Items.Count, "courses")
        Equal(4, f.LblChkCode.Text.Length, "captcha length")
        Dim codes As New HashSet(Of String) From {f.LblChkCode.Text}
        Click(f.LblChkCode)
        Click(f.LblChkCode)
        codes.Add(f.LblChkCode.Text)
        Check(codes.Count > 1, "clicking the captcha draws another")
    End Sub

    <Fact>
    Public Sub Login_DrawsPaper_BuildsFolder_OpensMain_AndWritesLog()
        Sql("delete from t_log where xh='2021001'")
        Sql("update t_student set cname='',ipaddress='' where xh='2021001'")
        Local("delete from systeminfo")
        Login("2021001")
        Check(Forms.FrmMain.Visible, "main window open")
        Equal("考试系统 当前用户:2021001", Forms.FrmMain.Text, "title")
        Equal("2.0,3.0", Local("select group_concat(score) from (select score from choice order by id)"), "each choice question keeps its own score")
        Equal(1, Local("select count(*) from fill"), "fill questions")
        Equal(1, Local("select count(*) from systeminfo where zkzh='2021001' and kmdm='001' and state='0'"), "systeminfo row")
        Check(IO.Directory.Exists("c:\2021001\AAA"), "Windows environment folder")
        Equal("hello", IO.File.ReadAllText("c:\2021001\a.txt").Trim(), "Windows environment file")
        Check(IO.File.Exists("c:\2021001\1.docx") AndAlso IO.File.Exists("c:\2021001\1.xlsx") AndAlso IO.File.Exists("c:\2021001\1.xlsm"), "Word, Excel and VBA files")
        Equal("登录计算机基础考试系统", Scalar("select content from t_log where xh='2021001' order by id desc limit 1"), "log")
        Equal(Environment.MachineName, Scalar("select cname from t_student where xh='2021001'"), "computer name")
    End Sub
End Class
