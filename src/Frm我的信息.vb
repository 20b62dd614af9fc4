Option Compare Text

Imports MySql.Data.MySqlClient

Public Class Frm我的信息
    ''' <summary>
    ''' DA, DT and Cmd are shared by every handler, so parameters and rows left by one handler are
    ''' still there for the next; handlers that bind new values clear Parameters first.
    ''' </summary>
    Dim DA As New MySqlDataAdapter
    Dim DT As New DataTable
    Dim Cmd As New MySqlCommand
    ''' <summary>
    ''' strEmailChk and strEmailSent are set together when a mail is built, pairing the code with
    ''' the address it went to.
    ''' </summary>
    Dim strEmailChk As String = ""
    Dim strEmailSent As String = ""
    ''' <summary>
    ''' Counts Timer1 ticks since the last send; the countdown shown on ButSendMail is derived from
    ''' it.
    ''' </summary>
    Dim intSecond As Integer = 0

    Private Sub Frm我的信息_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = FrmMain
        FrmMain.GB1.Visible = False
        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd


        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        Cmd.CommandText = "select * from t_student where xh=@xh"
        DA.Fill(DT)
        TxtID.Text = DT.Rows(0)("xh")
        ' These fields go through ToString, which turns a null field into empty text; xh above is
        ' assigned as it is.
        TxtName.Text = DT.Rows(0)("studname").ToString
        TxtTel.Text = DT.Rows(0)("tel").ToString
        TxtEmail.Text = DT.Rows(0)("email").ToString
        TxtPoints.Text = DT.Rows(0)("points").ToString
        TxtSPoint.Text = DT.Rows(0)("spoint").ToString
        ' Clear removes the row but keeps the columns, so later Fill calls add rows to the same
        ' table.
        DT.Clear()

    End Sub

    Private Sub ButChkEmail_Click(sender As System.Object, e As System.EventArgs) Handles ButChkEmail.Click
        If TxtChkEmail.Text = "" Then
            MsgBox("邮件验证码不能为空！")
            TxtChkEmail.Focus()
            Exit Sub
        End If

        ' The code holds only for the address it was sent to.
        If UCase(TxtChkEmail.Text) = UCase(strEmailChk) And TxtEmail.Text = strEmailSent Then
            MsgBox("邮箱验证通过,请保存！")
            ButSendMail.Enabled = False
            ButChkEmail.Enabled = False
            TxtEmail.Enabled = False
            ButSave.Enabled = True
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@email", TxtEmail.Text)
            Cmd.Parameters.AddWithValue("@xh", strXh)
            ' The verified address is stored at once, without waiting for Save.
            Cmd.CommandText = "update t_student set email=@email,info='1' where xh=@xh"
            Cmd.ExecuteNonQuery()


            ' This is read after the email update, reusing the bound @xh; ifgetpoint decides
            ' whether the one-time bonus is still owed.
            Cmd.CommandText = "select points,ifgetpoint from t_student where xh=@xh"
            DT.Clear()
            DA.Fill(DT)
            If DT.Rows(0)("ifgetpoint") = "0" Then
                ' Setting ifgetpoint to '1' in the same statement that adds the 30 points keeps a
                ' second verification from paying again.
                Cmd.CommandText = "update t_student set points=points+30,spoint=spoint+30,ifgetpoint='1' where xh=@xh"
                Cmd.ExecuteNonQuery()

                Cmd.CommandText = "insert into t_point_history(xh,outtradeno,points,smoney,cdate) values(@xh,'验证邮箱获取积分',30,0,'" & GetServerDate() & "')"
                Cmd.ExecuteNonQuery()

                ' points was read before the update, so 30 is added for display: 50 in the row
                ' shows as 80.
                MsgBox("验证邮箱获取了30积分" & vbCrLf & "当前总积分是" & (DT.Rows(0)("points") + 30).ToString)
            End If
            DT.Clear()

        Else
            MsgBox("邮件验证码不对，请重新输入")
            TxtChkEmail.Focus()
        End If
    End Sub

    Private Sub ButSendMail_Click(sender As System.Object, e As System.EventArgs) Handles ButSendMail.Click
        Dim ReceiveAddress As String = TxtEmail.Text
        If ReceiveAddress = "" Then
            MsgBox("请设置邮箱")
            TxtEmail.Focus()
            Exit Sub
        End If

        ' The countdown starts before anything is sent, so it runs whatever the outcome of the
        ' send.
        Timer1.Enabled = True
        intSecond = 0

        Using MyMailMessage As New System.Net.Mail.MailMessage()
            Using SmtpMail As New System.Net.Mail.SmtpClient()

                ' Each setting comes from its own t_syscode row, read into DT and cleared again,
                ' and each Rows(0) needs that row to exist.
                Cmd.CommandText = "select svalue from t_syscode where ident='SMTP'"
                DA.Fill(DT)
                Dim strSmtp = DT.Rows(0)("svalue").ToString
                DT.Clear()

                Cmd.CommandText = "select svalue from t_syscode where ident='Email'"
                DA.Fill(DT)
                Dim strEmail = DT.Rows(0)("svalue").ToString
                DT.Clear()

                Cmd.CommandText = "select svalue from t_syscode where ident='EmailUser'"
                DA.Fill(DT)
                Dim strUserName = DT.Rows(0)("svalue").ToString
                DT.Clear()

                Cmd.CommandText = "select svalue from t_syscode where ident='EmailPwd'"
                DA.Fill(DT)
                Dim strPassWord = DT.Rows(0)("svalue").ToString
                DT.Clear()

                With MyMailMessage
                    '发件地址
                    .From = New System.Net.Mail.MailAddress(strEmail)
                    '收件地址
                    Try
                        .To.Add(ReceiveAddress)
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        TxtEmail.Focus()
                        Exit Sub
                    End Try
                    '主题
                    .Subject = "计算机基础实验管理"

                    ' The new code replaces the old one before Send, so after a failed send only
                    ' this unsent code matches.
                    strEmailChk = GetChkCode()
                    strEmailSent = ReceiveAddress
                    '正文
                    .Body = "邮件验证码是：" & strEmailChk & vbCrLf & "此邮件仅是验证邮件，请不要回复"
                    '优先级
                    .Priority = Net.Mail.MailPriority.Normal
                End With

                SmtpMail.Host = strSmtp '指定SMTP服务器
                SmtpMail.Credentials = New System.Net.NetworkCredential(strUserName, strPassWord) '用户名、密码
                ' Timeout is in milliseconds, so this is 10 seconds.
                SmtpMail.Timeout = 10000
                SmtpMail.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.Network
                SmtpMail.EnableSsl = True
                '发送邮件
                Try
                    SmtpMail.Send(MyMailMessage)
                    MessageBox.Show("邮件发送成功！", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex1 As System.ArgumentException
                    MessageBox.Show("你的邮件内容为空？", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Catch ex2 As System.Net.Mail.SmtpFailedRecipientsException
                    MessageBox.Show("邮件未能正确发送到所有的收件人。", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Catch ex3 As System.Net.Mail.SmtpException
                    MessageBox.Show("未能成功连接到SMTP服务器！", "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Catch ex As Exception
                    MessageBox.Show("出现未能预知的错误：" & ex.Message, "邮件发送", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End Using
        End Using
        ' The button stays disabled until Timer1_Tick reaches 60 and turns it back on.
        ButSendMail.Enabled = False

    End Sub

    Private Sub Frm我的信息_Disposed(sender As System.Object, e As System.EventArgs) Handles MyBase.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub ButSave_Click(sender As System.Object, e As System.EventArgs) Handles ButSave.Click
        ' Any failure below, including one inside ChkEmail, jumps to L0 and is shown by its
        ' description.
        On Error GoTo L0

        If TxtTel.Text = "" Then
            MsgBox("电话不能为空！")
            TxtTel.Focus()
            Exit Sub
        End If

        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@tel", TxtTel.Text)
        Cmd.Parameters.AddWithValue("@email", TxtEmail.Text)
        Cmd.Parameters.AddWithValue("@xh", strXh)
        Cmd.CommandText = "update t_student set tel=@tel,email=@email,info='1' where xh=@xh"
        Cmd.ExecuteNonQuery()

        strContent = "修改我的信息"
        WriteLog()
        MsgBox("已更新")

        ChkEmail()
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        intSecond = intSecond + 1
        ' Shows the ticks remaining: after 15 ticks the button reads 45.
        ButSendMail.Text = 60 - intSecond
        ' At 60 the button is restored and the timer stopped; ButSendMail_Click resets intSecond
        ' to 0 before the next count.
        If intSecond = 60 Then
            ButSendMail.Enabled = True
            ButSendMail.Text = "发送验证码"
            Timer1.Enabled = False
        End If
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click

    End Sub
End Class
