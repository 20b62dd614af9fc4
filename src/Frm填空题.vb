''' <summary>
''' Form that steps through the fill-in items of the current kmdm one at a time. Load fills DT once,
''' and DQRecord indexes the row on screen. The four navigation buttons keep DQRecord within 0 to
''' TotalNum - 1, and leaving the answer box writes the answer to both DT and the fill table.
''' </summary>
Public Class Frm填空题
    Dim DA As New OleDb.OleDbDataAdapter     '定义数据适配器
    Dim Cmd As New OleDb.OleDbCommand       '定义数据库操作命令
    Dim DT As New DataTable       '定义数据表
    Dim TotalNum As Integer         '试卷中总共的题目数
    ''' <summary>
    ''' Zero-based row index into DT; it stays 0 when TotalNum is 0.
    ''' </summary>
    Dim DQRecord As Integer         '当前记录指针

    ''' <summary>
    ''' Shows the main form's group box again, which Load hid.
    ''' </summary>
    Private Sub Frm填空题_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm填空题_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MLog.strContent = "计算机基础考试系统-做填空题"
        MLog.WriteLog()

        Me.MdiParent = FrmMain      '设置mdi父窗体
        Me.Top = 0
        Me.Left = 0
        Me.Width = FrmMain.Width - 100
        Me.Height = FrmMain.Height - 100

        FrmMain.GB1.Visible = False

        Cmd.Connection = CnDbAccess      ' Cmd操作用那个数据库
        DA.SelectCommand = Cmd           '适配器使用那个命令
        ' The sum covers the rows of the current kmdm, the questions shown below.
        Cmd.CommandText = "select sum(score) as totalscore from fill where kmdm=?"
        Cmd.Parameters.Clear()
        ' OleDb binds ? placeholders by position, so the parameters must be added in placeholder
        ' order.
        Cmd.Parameters.AddWithValue("@kmdm", strKmDm & "")
        DA.Fill(DT)
        LblTotalScore.Text = "填空题总分为：" & (DT.Rows(0).Item("totalscore")) & " 分"
        DT.Clear()
        Cmd.CommandText = "select * from fill where kmdm=?"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@kmdm", strKmDm & "")
        DA.Fill(DT)
        ' For example, 5 rows give TotalNum 5 and valid indexes 0 to 4.
        TotalNum = DT.Rows.Count
        DQRecord = 0        '默认显示第1条记录
        ' With no rows, DispNum shows only a message and returns before it reads DT.Rows.
        If TotalNum = 0 Then        '如果该科目下没有填空题
            GB2.Enabled = False
            ButFirst.Enabled = False
            ButNext.Enabled = False
            ButLast.Enabled = False
            ButPrevious.Enabled = False
            DQRecord = 0
        End If
        DispNum()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub ButFirst_Click(sender As Object, e As EventArgs) Handles ButFirst.Click
        ' Each navigation handler exits early when the index would not change, which avoids a
        ' redraw.
        If DQRecord = 0 Then Exit Sub
        DQRecord = 0
        DispNum()
    End Sub
    Private Sub DispNum()
        If TotalNum = 0 Then
            LblDispNum.Text = "当前试卷无填空题"
            Exit Sub
        End If
        ' Str puts a leading space before non-negative numbers, so DQRecord 2 shows as " 3".
        LblDispNum.Text = "第 " & Str(DQRecord + 1) & " 题, 总共 " & TotalNum & " 题        该题分数: " & (DT.Rows(DQRecord).Item("score")) & " 分"
        TxtContent.Text = JieMe(DT.Rows(DQRecord).Item("content") & "")
        ' The stored da is shown, so an answer saved on an earlier visit reappears.
        Dim da As String = (DT.Rows(DQRecord).Item("da") & "")
        TxtDa.Text = da
        ' Focus goes to TxtDa, so moving away from it later raises LostFocus and saves the answer.
        TxtDa.Focus()
    End Sub
    Private Sub ButPrevious_Click(sender As Object, e As EventArgs) Handles ButPrevious.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = DQRecord - 1
        DispNum()
    End Sub

    Private Sub ButNext_Click(sender As Object, e As EventArgs) Handles ButNext.Click
        ' With TotalNum 5 the last index is 4, so Next stops there.
        If DQRecord = TotalNum - 1 Then Exit Sub
        DQRecord = DQRecord + 1
        DispNum()
    End Sub

    Private Sub ButLast_Click(sender As Object, e As EventArgs) Handles ButLast.Click
        If DQRecord = TotalNum - 1 Then Exit Sub
        DQRecord = TotalNum - 1
        DispNum()
    End Sub

    Private Sub ButReutrn_Click(sender As Object, e As EventArgs) Handles ButReutrn.Click
        Me.Close()
    End Sub

    Private Sub TxtDa_LostFocus(sender As Object, e As EventArgs) Handles TxtDa.LostFocus
        ' Any failing statement is skipped and the next one runs.
        On Error Resume Next
        If DT.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Updating the cached row lets DispNum show the new answer on return without querying
        ' again.
        DT.Rows(DQRecord).Item("da") = Trim(TxtDa.Text) & ""
        ' The row is matched by its id and the current kmdm; the parameter order da, id, kmdm
        ' follows the placeholders.
        Cmd.CommandText = "update fill set da=? where id=? and kmdm=?"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@da", Trim(TxtDa.Text))
        Cmd.Parameters.AddWithValue("@id", DT.Rows(DQRecord).Item("id"))
        Cmd.Parameters.AddWithValue("@kmdm", strKmDm & "")
        ' This runs on CnDbAccess through Cmd, so that connection must already be open.
        Cmd.ExecuteNonQuery()
    End Sub

    Private Sub Frm填空题_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
        ' GB1 sits 50 pixels above the form's bottom edge, and GB2 is aligned to the same top.
        GB1.Top = Me.Height - GB1.Height - 50 ' 设置按钮的位置
        GB2.Top = GB1.Top
        TxtContent.Width = Me.Width - 10
        TxtContent.Height = Me.Height - 200
    End Sub

    Private Sub TxtContent_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtContent.KeyDown
        ' Together with the mouse handlers below, this clears any selection in the question text
        ' on Shift, Ctrl, mouse move and mouse up.
        If e.KeyValue = Keys.ShiftKey Or e.KeyValue = Keys.ControlKey Then
            TxtContent.SelectionLength = 0
        End If
    End Sub

    Private Sub TxtContent_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtContent.MouseMove
        TxtContent.SelectionLength = 0
    End Sub

    Private Sub TxtContent_MouseUp(sender As Object, e As MouseEventArgs) Handles TxtContent.MouseUp
        TxtContent.SelectionLength = 0
    End Sub

    Private Sub TxtDa_TextChanged(sender As Object, e As EventArgs) Handles TxtDa.TextChanged

    End Sub
End Class
