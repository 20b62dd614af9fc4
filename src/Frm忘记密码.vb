Option Compare Text
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
''' <summary>
''' Form where a student asks for a new password to be mailed to the address stored in that
''' student's t_student row.
''' </summary>
Public Class Frm忘记密码
    ''' <summary>
    ''' Counts Timer1 ticks since the last successful send. ButSend_Click resets it to 0, and
    ''' Timer1_Tick uses it to drive the 60-tick countdown shown on ButSend.
    ''' </summary>
    Dim intSecond As Integer = 0
    ''' <summary>
    ''' Shows FrmMain.GB1 again when this form is disposed.
    ''' </summary>
    Private Sub Frm忘记密码_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm忘记密码_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub ButSend_Click(sender As Object, e As EventArgs) Handles ButSend.Click
        ' Any runtime error jumps to L0 and its text is shown in LblDisplay. This includes the
        ' case where no row matches strXh, because Rows(0) then fails.
        On Error GoTo L0
        intSecond = 0
        Dim strEmail0 As String = ""
        Dim strEmail1 As String = ""
        Dim strPassword As String = ""

        strEmail0 = TxtEmail.Text
        Dim my_DataAdapter As MySqlDataAdapter = New MySqlDataAdapter()
        Dim my_DataTable As DataTable = New DataTable()

        Dim CmdSel As MySqlCommand = New MySqlCommand()
        CmdSel.Connection = CnDb
        CmdSel.CommandText = "select * from t_student where xh=@xh"
        ' The row is found by strXh, which is set outside this form, not by the typed address.
        CmdSel.Parameters.AddWithValue("@xh", strXh)
        my_DataAdapter.SelectCommand = CmdSel
        my_DataAdapter.Fill(my_DataTable)
        If IsDBNull(my_DataTable.Rows(0)("email")) Then
            LblDisplay.Text = "未设置邮箱"
            my_DataTable.Dispose()
            Exit Sub
        Else
            strEmail1 = my_DataTable.Rows(0)("email")
        End If

        strTeacherBh = my_DataTable.Rows(0)("xh")
        If strEmail0 <> strEmail1 Then
            LblDisplay.Text = "输入的邮箱与预留的邮箱不一致"
            my_DataTable.Dispose()
            Exit Sub
        Else
            ' The stored password is not mailed back: a new one is drawn, and stored once it is sent.
            strPassword = GetChkCode() & GetChkCode()
        End If

        ' The rows are emptied so the same adapter and table can be refilled with the settings
        ' query below.
        my_DataTable.Clear()

        Dim strMailFrom As String = ""

        Dim strMailHost As String = ""

        Dim strEmailUser As String = ""

        Dim strEmailPwd As String = ""

        CmdSel.CommandText = "select ident,svalue from t_syscode"
        CmdSel.ExecuteNonQuery()
        my_DataAdapter.Fill(my_DataTable)
        Dim intC As Integer = 0

        ' Each t_syscode row is checked against the four idents. An ident that is absent leaves
        ' its value empty, and a later duplicate overwrites an earlier one. Appending "" turns
        ' DBNull into an empty string.
        For intC = 0 To my_DataTable.Rows.Count - 1
            If my_DataTable.Rows(intC)("ident") = "SMTP" Then
                strMailHost = my_DataTable.Rows(intC)("svalue") & ""
            End If
            If my_DataTable.Rows(intC)("ident") = "Email" Then
                strMailFrom = my_DataTable.Rows(intC)("svalue") & ""
            End If
            If my_DataTable.Rows(intC)("ident") = "EmailUser" Then
                strEmailUser = my_DataTable.Rows(intC)("svalue") & ""
            End If
            If my_DataTable.Rows(intC)("ident") = "EmailPwd" Then
                strEmailPwd = my_DataTable.Rows(intC)("svalue") & ""
            End If
        Next
        my_DataTable.Clear()
        my_DataTable.Dispose()
        Using Mail As New MailMessage
            Using SmtpMail As New SmtpClient
                With Mail
                    Mail.From = New MailAddress(strMailFrom)
                    Mail.To.Add(strEmail0)
                    SmtpMail.Host = strMailHost
                    '测试邮件
                    .Subject = "回复忘记密码"
                    .Body = "实验作业提交系统: 用户是:" & strXh & ",新密码是:" & strPassword & ",请不要回复此邮件"
                    .Priority = MailPriority.Normal
                    SmtpMail.Credentials = New System.Net.NetworkCredential(strEmailUser, strEmailPwd)
                    '测试邮件服务器有效性，超时的话，这里会通过CATCH返回失败信息
                    '邮件一旦设置，无法设置失败，一定要控制在20秒内
                    SmtpMail.Timeout = 20000
                    SmtpMail.DeliveryMethod = SmtpDeliveryMethod.Network
                    SmtpMail.EnableSsl = True
                    '测试发送
                    SmtpMail.Send(Mail)
                    ' CmdSel still carries the @xh parameter from the lookup, so this update hits
                    ' the same row. It runs only after Send returns, so a failed send leaves the
                    ' old password stored.
                    CmdSel.CommandText = "update t_student set studpassword=@studpassword where xh=@xh"
                    CmdSel.Parameters.AddWithValue("@studpassword", strPassword)
                    CmdSel.ExecuteNonQuery()

                    LblDisplay.Text = "密码已经发送到指定邮箱"
                End With
            End Using
        End Using
        ' The button stays disabled until Timer1_Tick has counted 60 ticks.
        Timer1.Enabled = True
        ButSend.Enabled = False
        strContent = "将密码发送到邮箱"
        WriteLog()
        Exit Sub
' On failure the timer is not started, so ButSend stays enabled for another try.
L0:
        LblDisplay.Text = "邮件未正确发送," & Err.Description

    End Sub

    Private Sub ButReturn_Click(sender As Object, e As EventArgs) Handles ButReturn.Click
        Frm登录.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each tick shows how many ticks remain. For example, after 15 ticks the button reads 45. At
    ''' 60 the button is enabled again, its caption is restored and the timer stops.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        intSecond = intSecond + 1
        ButSend.Text = 60 - intSecond
        If intSecond = 60 Then
            ButSend.Enabled = True
            ButSend.Text = "发送(&S)"
            Timer1.Enabled = False
        End If
    End Sub
End Class
