' Builds the exam client's main window from a few rows of the shared MySQL connection and launches
' the section forms from buttons and menu items. On load, one t_syscode flag shows or hides the
' points and order-lookup menu items. Two handlers read t_version and the download-address row on
' demand. A timer re-reads the logged-in student's row and compares it with this machine. Option
' Compare Text makes every `=` and `<>` string comparison in the file case-insensitive, including
' the flag value and the machine-name check.
Option Compare Text

Imports MySql.Data.MySqlClient

''' <summary>
''' Main window of the exam client. Each section button and its menu item open the same form, and
''' the timer closes this window when the account's stored computer name or IP no longer matches
''' this machine. Each MDI child gets its parent before Show: under Mono, a child whose parent is
''' set only in its own Load keeps receiving messages after it is closed, which ends the program.
''' </summary>
Public Class FrmMain

    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = strClientName & " 当前用户:" & strXh

        Me.Text = "考试系统" & " 当前用户:" & strXh

        Dim Cmd As New MySqlCommand
        Dim Da As New MySqlDataAdapter
        Dim Dt As New DataTable
        ' CnDb is the connection shared across the program. Fill opens it if it is closed and
        ' restores that state afterwards, so no explicit Open is needed here.
        Cmd.Connection = CnDb
        Da.SelectCommand = Cmd

        '检查是否使用积分方式
        Cmd.CommandText = "select * from t_syscode where ident='displaygetpoint'"
        Da.Fill(Dt)
        ' When the displaygetpoint row is missing, both menu items keep their designer visibility.
        ' When it exists, any value other than "1" hides them together.
        If Dt.Rows.Count > 0 Then
            获取积分ToolStripMenuItem.Visible = (Dt.Rows(0)("svalue") = "1")
            订单查询ToolStripMenuItem.Visible = (Dt.Rows(0)("svalue") = "1")
        End If
        Dt.Clear()
        Da.Dispose()

        ' Runs only after the menu visibility is set, once the title and flags are in place.
        ChkEmail()

    End Sub

    Private Sub ButQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButQuit.Click
        Me.Close()
    End Sub

    Private Sub ButModifyPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButModifyPass.Click
        Frm修改密码.MdiParent = Me
        Frm修改密码.Show()
    End Sub

    Private Sub ButSetEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButSetEmail.Click
        Frm我的信息.MdiParent = Me
        Frm我的信息.Show()
    End Sub

    Private Sub ButForgetPass_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Frm忘记密码.Show()
    End Sub

    Private Sub 修改密码ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改密码ToolStripMenuItem.Click
        Frm修改密码.MdiParent = Me
        Frm修改密码.Show()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Frm忘记密码.Show()
    End Sub

    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub 选择题ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 选择题ToolStripMenuItem.Click
        Frm选择题.MdiParent = Me
        Frm选择题.Show()
    End Sub

    Private Sub 填空题ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 填空题ToolStripMenuItem.Click
        Frm填空题.MdiParent = Me
        Frm填空题.Show()
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        Frm我的信息.MdiParent = Me
        Frm我的信息.Show()
    End Sub

    Private Sub 关于ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 关于ToolStripMenuItem.Click
        Frm关于.MdiParent = Me
        Frm关于.Show()
    End Sub

    Private Sub 帮助ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles 帮助ToolStripMenuItem1.Click
        Frm帮助.MdiParent = Me
        Frm帮助.Show()
    End Sub

    Private Sub ButHelp_Click(sender As Object, e As EventArgs) Handles ButHelp.Click
        Frm帮助.MdiParent = Me
        Frm帮助.Show()
    End Sub

    Private Sub TestToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestToolStripMenuItem.Click
        ' No MdiParent is set here, so this form opens as a separate top-level window rather than
        ' inside the main window.
        Frmtest.Show()

    End Sub

    Private Sub 检查更新ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 检查更新ToolStripMenuItem.Click
        Dim da As New MySqlDataAdapter
        Dim Dt As New DataTable
        Dim Cmd As New MySqlCommand
        Cmd.Connection = CnDb
        ' An aggregate without GROUP BY always returns exactly one row, even on an empty table.
        ' Rows(0) below therefore exists, and a missing version comes back as DBNull, whose
        ' ToString is empty.
        Cmd.CommandText = "select max(ver) as ver from t_version where app='0'"
        da.SelectCommand = Cmd
        da.Fill(Dt)

        ' Versions are compared by their numeric parts, so 1.0.10 is newer than 1.0.9. With no
        ' version row the value is empty and nothing newer is reported.
        If Dt.Rows(0)("ver").ToString <> "" AndAlso New Version(Application.ProductVersion) < New Version(Dt.Rows(0)("ver").ToString) Then
            MsgBox("已有新版本，请下载最新版本！")
        Else
            MsgBox("当前已经是最新版本！")

        End If
        Dt.Dispose()
        da.Dispose()
    End Sub

    Private Sub LblLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblLink.Click
        ' Any failure below jumps to L0 and shows its message, including a missing downloadaddress
        ' row (Rows(0) out of range) and a failed Process.Start. On that path the disposal lines
        ' are skipped.
        On Error GoTo L0

        Dim da As New MySqlDataAdapter
        Dim Cmd As New MySqlCommand
        Dim Dt As New DataTable
        da.SelectCommand = Cmd
        Cmd.Connection = CnDb
        Cmd.CommandText = "select * from t_syscode where ident='downloadaddress'"
        da.Fill(Dt)
        Dim webAddress As String = Dt.Rows(0)("svalue")

        ' Passes the stored value straight to the shell, which opens it with whatever handler the
        ' system registers for it.
        Process.Start(webAddress)
        Dt.Clear()
        Dt.Dispose()
        da.Dispose()
        Exit Sub
L0:
        MsgBox(Err.Description)

    End Sub

    Private Sub ButExcel_Click(sender As Object, e As EventArgs) Handles ButExcel.Click
        FrmExcel.MdiParent = Me
        FrmExcel.Show()

    End Sub

    Private Sub 获取积分ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 获取积分ToolStripMenuItem.Click
        Frm购买积分.MdiParent = Me
        Frm购买积分.Show()
    End Sub

    Private Sub 我的信息ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 我的信息ToolStripMenuItem.Click
        Frm我的信息.MdiParent = Me
        Frm我的信息.Show()
    End Sub

    Private Sub 我的足迹ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 我的足迹ToolStripMenuItem.Click
        Frm学习历程.MdiParent = Me
        Frm学习历程.Show()

    End Sub

    Private Sub ButFinger_Click(sender As Object, e As EventArgs) Handles ButFinger.Click
        ' Like the test form, this opens without an MDI parent, as its own window.
        Frm打字题.Show()
    End Sub

    Private Sub 订单查询ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 订单查询ToolStripMenuItem.Click
        Frm订单查询.MdiParent = Me
        Frm订单查询.Show()
    End Sub

    Private Sub But选择题_Click(sender As Object, e As EventArgs) Handles But选择题.Click
        Frm选择题.MdiParent = Me
        Frm选择题.Show()

    End Sub

    Private Sub But填空题_Click(sender As Object, e As EventArgs) Handles But填空题.Click
        Frm填空题.MdiParent = Me
        Frm填空题.Show()

    End Sub

    Private Sub ButWord_Click(sender As Object, e As EventArgs) Handles ButWord.Click
        FrmWord题.MdiParent = Me
        FrmWord题.Show()

    End Sub

    Private Sub ButVBA_Click(sender As Object, e As EventArgs) Handles ButVBA.Click
        FrmVBA.MdiParent = Me
        FrmVBA.Show()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmWindows.MdiParent = Me
        FrmWindows.Show()
    End Sub

    Private Sub But交卷_Click(sender As Object, e As EventArgs) Handles But交卷.Click
        FrmSubmitComputer.MdiParent = Me
        FrmSubmitComputer.Show()
    End Sub

    Private Sub 打字题ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 打字题ToolStripMenuItem.Click
        Frm打字题.Show()
    End Sub

    Private Sub Windows题ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Windows题ToolStripMenuItem.Click
        FrmWindows.MdiParent = Me
        FrmWindows.Show()
    End Sub

    Private Sub Word题ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Word题ToolStripMenuItem.Click
        FrmWord题.MdiParent = Me
        FrmWord题.Show()
    End Sub

    Private Sub Excel题ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Excel题ToolStripMenuItem.Click
        FrmExcel.MdiParent = Me
        FrmExcel.Show()
    End Sub

    Private Sub VBA题ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VBA题ToolStripMenuItem.Click
        FrmVBA.MdiParent = Me
        FrmVBA.Show()
    End Sub

    Private Sub 交卷ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 交卷ToolStripMenuItem.Click
        ' Reuses the button handler. That handler does not read sender or e, so passing Nothing is
        ' harmless.
        But交卷_Click(Nothing, Nothing)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' An empty strXh means no student is logged in, so there is no row to check against.
        If strXh = "" Then
            Exit Sub
        End If

        '如果计算机不是注册时的计算机，则强制退出考试系统软件
        Dim cname As String = My.Computer.Name
        ' The string from GetIPAddress is compared as-is with the stored ipaddress column. Both
        ' must be formatted the same way to count as a match.
        Dim ip As String = GetIPAddress()

        Dim da As New MySqlDataAdapter
        Dim Cmd As New MySqlCommand
        Dim Dt As New DataTable
        da.SelectCommand = Cmd
        Cmd.Connection = CnDb
        '检查是否已经登录
        Cmd.CommandText = "select cname,ipaddress from t_student where xh=@xh"
        ' A new command is created on every tick, so the @xh parameter is added exactly once per
        ' query.
        Cmd.Parameters.AddWithValue("@xh", strXh)
        da.Fill(Dt)
        ' If the student row has been removed, the tick does nothing and the timer keeps running.
        If Dt.Rows.Count = 0 Then
            Exit Sub

        End If

        ' Or evaluates both sides. A change in either the machine name or the IP is enough to
        ' trigger. Because of Option Compare Text, a stored name that differs only in letter case
        ' still matches.
        If cname <> Dt.Rows(0)("cname") Or ip <> Dt.Rows(0)("ipaddress") Then
            ' Stopped first, so that no further tick stacks another box while this one is open.
            Timer1.Enabled = False
            MsgBox("该账号在另外的计算机上登录，是否泄漏密码？" & vbCrLf & "请及时修改密码，重新登录", vbQuestion)
            ' Closing the MDI parent also closes every child form opened inside it, such as an
            ' exam in progress.
            Me.Close()
        End If

        ' Only the table's rows are cleared here. The adapter and command are left for collection.
        Dt.Clear()
    End Sub
End Class
