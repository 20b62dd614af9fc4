Option Compare Text
Imports MySql.Data.MySqlClient
Imports System.Net
Imports System.Net.Mail

Public Class Frm用邮箱获取积分

    ''' <summary>
    ''' The adapter, command and table are shared by both button handlers, so every query first
    ''' points them at CnDb and clears the rows left by the previous fill.
    ''' </summary>
    Dim DA As New MySqlDataAdapter
    Dim Cmd As New MySqlCommand
    Dim DT As New DataTable
    ''' <summary>
    ''' Reset to 0 each time a mail send starts, just after Timer1 is enabled.
    ''' </summary>
    Public intSecond As Integer = 0

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim strMailTo As String = ""
        Dim strTime As String
        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd

        ' The date comes from the database function, not the local clock, so the daily limit
        ' follows the server's day.
        Cmd.CommandText = "select f_getdatetime() as dt"
        DT.Clear()
        DA.Fill(DT)
        strTime = DT.Rows(0).Item("dt").ToString
        ' Builds an eight-character yyyyMMdd stamp: a four-digit year followed by two-digit month
        ' and day.
        strTime = Year(DT.Rows(0).Item("dt")) & _
            Format(DT.Rows(0).Item("dt"), "MM") & Format(DT.Rows(0).Item("dt"), "dd")

        '先取得mailchar的值，判断是否今天发过邮件。
        Cmd.CommandText = "select * from t_student where xh=@xh"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        DT.Clear()
        DA.Fill(DT)
        strMailTo = DT.Rows(0).Item("mailchar").ToString

        ' mailchar starts with the stamp of the day its code was mailed. A match on the first
        ' eight characters means a mail already went out today.
        If Mid(strMailTo, 1, 8) = strTime Then
            MsgBox("今天已发送积分邮件，请明天再来")
            Exit Sub
        End If

        '如果没有，则取邮件发送，并把他插入到mailchar中，如果有就无需进行插入
        strMailTo = DT.Rows(0).Item("Email").ToString
        ' An empty or shorter-than-eight-character Email value counts as not set, and nothing is
        ' sent.
        If strMailTo.Length < 8 Then
            MsgBox("请先设置邮箱")
            Exit Sub
        Else
            Timer1.Enabled = True
            intSecond = 0
        End If
        ' 实例化邮件 MailMessage
        Using newMailMessage As New MailMessage()
            ' 实例化邮件发送客户端
            Using smtpClient As New SmtpClient()
                '用户名 密码
                Cmd.CommandText = ("select svalue from t_syscode where ident='SMTP'")
                DT.Clear()
                DA.Fill(DT)
                ' The SMTP host, sender, login and password are read from four t_syscode rows,
                ' each found by its ident. A missing row makes Rows(0) throw.
                Dim STRSMTP As String = DT.Rows(0).Item("svalue").ToString
                DT.Clear()

                Cmd.CommandText = ("select svalue from t_syscode where ident='Email'")
                DA.Fill(DT)
                Dim STREMAIL As String = DT.Rows(0).Item("svalue").ToString
                DT.Clear()

                Cmd.CommandText = ("select svalue from t_syscode where ident='EmailUser'")
                DA.Fill(DT)
                Dim STREMAILUSER As String = DT.Rows(0).Item("svalue").ToString
                DT.Clear()

                Cmd.CommandText = ("select svalue from t_syscode where ident='EmailPwd'")
                DA.Fill(DT)
                Dim STREMAILPWD As String = DT.Rows(0).Item("svalue").ToString
                DT.Clear()
                With newMailMessage
                    ' 发件人地址，一般不用换
                    .From = New MailAddress(STREMAIL)
                    ' 收件人地址，也就是你授权的那个人的邮箱。（必须项！）
                    Try
                        ' A malformed address throws here. The message is shown and the handler
                        ' exits before anything is sent or stored.
                        .To.Add(strMailTo)  ' 实现群发功能，可以在后面加其他人的邮件地址，格式例如：邮件1,邮件2
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Exit Sub
                    End Try
                    '  邮件标题
                    .Subject = "计算机基础实验管理"
                    '  邮件的内容
                    Dim strChkChar As String
                    ' Prefixing the day stamp lets the same stored value serve both the once-a-day
                    ' check and the code check in Button2_Click.
                    strChkChar = strTime & GetChkCode()
                    .Body = "积分验证码是：" & strChkChar & vbCrLf & "此邮件仅是获取积分的邮件，请不要回复"
                    '   邮件优先级
                    .Priority = MailPriority.Normal
                    smtpClient.Host = STRSMTP
                    '  登录邮箱的密码
                    smtpClient.Credentials = New NetworkCredential(STREMAILUSER, STREMAILPWD)
                    ' 发送邮件的超时时间设置
                    smtpClient.Timeout = 10000
                    ' 选择发送邮件的方式。SmtpDeliveryMethod.Network为直接使用 smtp 域名发送到对方邮件服务器。
                    smtpClient.DeliveryMethod = SmtpDeliveryMethod.Network
                    ' The server connection uses SSL, and Timeout above gives it 10 seconds.
                    smtpClient.EnableSsl = True
                    Try
                        '开始发送邮件
                        smtpClient.Send(newMailMessage)
                        ' The code is stored only after Send returns, so a failed send leaves
                        ' mailchar and ifgetpoint unchanged. Setting ifgetpoint to '0' reopens the
                        ' claim in Button2_Click.
                        Cmd.CommandText = "update t_student set ifgetpoint='0', mailchar=@mailchar where xh=@xh"
                        ' The earlier @xh parameter is cleared before both parameters are added
                        ' again, which avoids a duplicate name.
                        Cmd.Parameters.Clear()
                        Cmd.Parameters.AddWithValue("@mailchar", strChkChar)
                        Cmd.Parameters.AddWithValue("@xh", strXh)
                        Cmd.ExecuteNonQuery()
                        MessageBox.Show("邮件发送成功！", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Catch exha As System.ArgumentException
                        MessageBox.Show("你的邮件内容为空？", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Catch exhs As SmtpFailedRecipientsException
                        ' 由于种种原因，邮件发送失败，请再次发送
                        MessageBox.Show("邮件未能正确发送到所有的收件人。", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Catch exhp As SmtpException
                        MessageBox.Show("未能成功连接到SMTP服务器！", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Catch exp As Exception
                        MessageBox.Show("出现未能预知的错误：" & exp.Message, "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End With
            End Using
        End Using
    End Sub

    Private Sub Frm用邮箱获取积分_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The form sits inside FrmMain and hides GB1 while open. The Disposed handler shows GB1
        ' again.
        MdiParent = FrmMain
        FrmMain.GB1.Visible = False
    End Sub

    Private Sub Frm用邮箱获取积分_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd
        Cmd.CommandText = "select mailchar,ifgetpoint from t_student where xh=@xh"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        DT.Clear()
        DA.Fill(DT)
        ' '1' means points were already claimed for the last mailed code. Only a new successful
        ' mail resets it.
        If DT.Rows(0).Item("ifgetpoint").ToString = "1" Then
            MsgBox("当天已获取,明天再来")
            DT.Clear()
            Exit Sub
        End If

        ' The whole text is compared, date prefix included. Option Compare Text makes the
        ' comparison case-insensitive.
        If Not TxtChkCode.Text = DT.Rows(0).Item("mailchar").ToString Then
            MsgBox("验证码不对")
            TxtChkCode.Focus()
        Else
            ' No parameters are rebuilt here, so this update reuses the @xh value added above.
            ' Setting ifgetpoint to '1' blocks a second claim with the same code.
            Cmd.CommandText = "update t_student set points=points+100,ifgetpoint='1' where xh=@xh"
            Cmd.ExecuteNonQuery()
            MsgBox("已获取了100职分")
        End If

    End Sub

End Class
