Option Compare Text

Imports MySql.Data.MySqlClient

Public Class Frm设置邮箱

    ''' <summary>
    ''' Checks the two email entries, then the password, then calls sp_updateemail; each failed
    ''' check sets LblDisplay, moves focus and returns before any update.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim OldPassword As String = ""
        Dim strEmail As String = ""
        Dim strEmail1 As String = ""
        OldPassword = TxtOldPassword.Text
        strEmail = TxtEmail.Text
        strEmail1 = TxtEmail1.Text
        ' The only format rule is that an "@" is present, since InStr returns 0 without one: "abc"
        ' is rejected, "a@" passes.
        If InStr(strEmail, "@", CompareMethod.Text) = 0 Then
            LblDisplay.Text = "电子邮箱格式不正确"
            TxtEmail.Focus()
            Return
        End If
        If strEmail <> strEmail1 Then
            LblDisplay.Text = "两次邮箱输入不一致，请重新输入"
            TxtEmail.Focus()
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
        ' Binary comparison makes the password check case-sensitive, and only the stored value is
        ' trimmed; Rows(0) throws if no row matched strXh.
        If StrComp(OldPassword, Trim(DtbStudent.Rows(0)("studpassword")), CompareMethod.Binary) <> 0 Then
            LblDisplay.Text = "输入密码不对"
            TxtOldPassword.Text = ""
            TxtOldPassword.Focus()
            Return
        End If
        LblDisplay.Text = ""
        DtbStudent.Dispose()
        DtbStudent.Dispose()
        ' The same command is reused for the stored procedure, so the @xh parameter from the
        ' select must be cleared first.
        Cmdsql.Parameters.Clear()
        Cmdsql.CommandType = CommandType.StoredProcedure
        Dim Pa1 As New MySqlParameter("@username", MySqlDbType.VarChar, 7)
        Pa1.Value = strXh
        Dim Pa2 As New MySqlParameter("@email", MySqlDbType.VarChar, 30)
        Pa2.Value = strEmail
        Cmdsql.Parameters.Add(Pa1)
        Cmdsql.Parameters.Add(Pa2)

        Cmdsql.CommandText = "sp_updateemail"
        Try
            ' WriteLog runs only after ExecuteNonQuery succeeds; an exception shows its message
            ' and nothing is logged.
            Cmdsql.ExecuteNonQuery()
            LblDisplay.Text = "电子邮箱设置完毕！"
            strContent = "设置电子邮箱"
            WriteLog()
        Catch ex As Exception
            LblDisplay.Text = ex.Message
        End Try
    End Sub

    Private Sub ButReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReturn.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Restores GB1, which Load hid, however the form is closed.
    ''' </summary>
    Private Sub Frm设置邮箱_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm设置邮箱_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MdiParent = FrmMain
        FrmMain.GB1.Visible = False
        Dim SdaStudent As New MySqlDataAdapter
        Dim DtbStudent As New DataTable
        Dim Cmdsql As New MySqlCommand
        Cmdsql.Connection = M1.CnDb
        Cmdsql.CommandText = "select * from t_student where xh=@xh"
        Cmdsql.Parameters.AddWithValue("@xh", strXh)
        SdaStudent.SelectCommand = Cmdsql
        SdaStudent.Fill(DtbStudent)

        ' A DBNull email shows the not-set message, but an empty string is not DBNull and shows an
        ' empty address.
        If IsDBNull(DtbStudent.Rows(0)("email")) Then
            LblDisplay.Text = "未设置邮箱"
        Else
            LblDisplay.Text = "原邮箱是:" & Trim(DtbStudent.Rows(0)("email"))
        End If

    End Sub
End Class
