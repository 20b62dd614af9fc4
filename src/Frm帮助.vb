' Shows the help text stored in t_about under ctype 'help' and the current student's latest
' feedback from t_student, and lets the user submit a suggestion as a 'jy' row in t_about tagged
' with M2.strXh. Like the other child forms, it hides FrmMain.GB1 while open. strSuggest and
' intSubmitCnt persist across clicks so that resubmitting unchanged text is refused. Option
' Compare Text makes that comparison ignore case.
Option Compare Text
Imports MySql.Data.MySqlClient
Public Class Frm帮助
    Dim strSuggest As String = ""
    Dim intSubmitCnt As Integer
    Private Sub Frm帮助_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm帮助_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        '载入帮助
        On Error GoTo L0


        FrmMain.GB1.Visible = False
        Me.MdiParent = FrmMain
        Dim DA As New MySqlDataAdapter
        Dim DT As New DataTable
        Dim Cmd As New MySqlCommand
        Cmd.Connection = M1.CnDb

        DA.SelectCommand = Cmd
        Cmd.CommandText = "select * from t_about where ctype='help'"

        DA.Fill(DT)
        If DT.Rows.Count > 0 Then
            ' Appending "" turns a DBNull cvalue into an empty string.
            Me.TxtHelp.Text = DT.Rows(0).Item("cvalue") & ""

        End If
        ' Emptied so that row 0 read below comes from the student query. The same command is
        ' reused with new text and a parameter.
        DT.Clear()
        Cmd.CommandText = "select returninfo from t_student where xh=@xh"
        Cmd.Parameters.AddWithValue("@xh", M2.strXh)

        DA.Fill(DT)
        ' With no matching student, Rows(0) throws and control jumps to L0. Feedback of two
        ' characters or fewer is not shown.
        If Len(DT.Rows(0).Item("returninfo").ToString) > 2 Then
            Me.TxtSuggest.Text = "最近反馈信息：" & DT.Rows(0).Item("returninfo")
        Else
        End If

        DT.Dispose()
        DA.Dispose()

        Exit Sub


' Any load error is only reported in a message box, and the form stays open.
L0:
        MsgBox(Err.Description)
    End Sub

    Private Sub ButReturn_Click(sender As System.Object, e As System.EventArgs) Handles ButReturn.Click
        Me.Close()
    End Sub

    Private Sub ButSubmit_Click(sender As System.Object, e As System.EventArgs) Handles ButSubmit.Click
        '提交意见
        If TxtSuggest.Text = "" Then Exit Sub
        ' The first click always inserts. Later clicks insert only when the text differs from the
        ' last submitted one, so "Abc" after "abc" is refused.
        intSubmitCnt = intSubmitCnt + 1
        If intSubmitCnt > 1 Then
            If strSuggest = TxtSuggest.Text Then
                MsgBox("您已经提交，谢谢")
                Exit Sub
            End If
        End If
        strSuggest = TxtSuggest.Text

        Dim Cmd As New MySqlCommand
        Cmd.Connection = M1.CnDb
        Cmd.CommandText = "insert into t_about(ctype,cvalue,bh) values('jy',@cvalue,@bh)"
        Cmd.Parameters.AddWithValue("@cvalue", strSuggest)
        Cmd.Parameters.AddWithValue("@bh", M2.strXh)
        Cmd.ExecuteNonQuery()

        MsgBox("提交成功，谢谢您的建议！")
        strContent = "查看帮助文档，及提交建议。"
        WriteLog()
    End Sub
End Class
