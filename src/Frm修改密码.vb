Option Compare Text

Imports MySql.Data.MySqlClient

Public Class Frm修改密码

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim OldPassword As String = TxtOldPassword.Text
        Dim strPassword As String = TxtNewPassword.Text
        Dim strPassword1 As String = TxtNewPassword1.Text
        ' CompareMethod.Binary overrides Option Compare Text here, so passwords that differ only
        ' in case count as different.
        If StrComp(strPassword, strPassword1, CompareMethod.Binary) <> 0 Then
            LblDisplay.Text = "两次密码输入不一致，请重新输入"
            TxtNewPassword.Focus()
            Return
        End If
        Dim SdaStudent As New MySqlDataAdapter
        Dim DtbStudent As New DataTable
        Dim Cmdsql As New MySqlCommand
        Cmdsql.Connection = M1.CnDb
        Cmdsql.CommandText = "select * from t_student where xh=@xh"
        Cmdsql.Parameters.AddWithValue("@xh", strXh)
        SdaStudent.SelectCommand = Cmdsql
        SdaStudent.Fill(DtbStudent)
        ' The stored value is trimmed before comparing, and Rows(0) needs a t_student row for
        ' strXh.
        If StrComp(OldPassword, Trim(DtbStudent.Rows(0)("studpassword")), CompareMethod.Binary) <> 0 Then
            LblDisplay.Text = "原密码不对"
            TxtOldPassword.Text = ""
            TxtOldPassword.Focus()
            Return
        End If
        DtbStudent.Dispose()
        Cmdsql.CommandText = "update t_student set studpassword=@studpassword where xh=@xh"
        Cmdsql.Parameters.AddWithValue("@studpassword", strPassword)
        Cmdsql.ExecuteNonQuery()
        LblDisplay.Text = "密码修改完毕！"
        strContent = "修改密码"
        WriteLog()
    End Sub

    Private Sub ButReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReturn.Click
        Me.Close()
    End Sub

    Private Sub Frm修改密码_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm修改密码_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = FrmMain
        ' GB1 stays hidden while this form is open, and the Disposed handler shows it again.
        FrmMain.GB1.Visible = False
    End Sub
End Class
