' Runs a timed typing exercise: questions come from the finger table into DT on load, and DispNum
' shows the row at index DQRecord, with the source text in RT1 and the typed answer in RT2. The
' previous, next, save and return buttons call UpdateFinger, which writes RT2 back to the current
' row before the index changes. Timer1 counts down one shared RemnantTime and saves periodically.
' Typing in RT2 recolours RT1 through Display1, so source characters that match at the same
' position turn red; Option Compare Text makes these matches ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports System.Math
Imports 实验作业提交Client.M1


Public Class Frm打字题
    ''' <summary>
    ''' Seconds left for the whole exercise, shared by all questions rather than kept per question.
    ''' </summary>
    Dim RemnantTime As Integer
    Dim DA As New OleDbDataAdapter
    Dim Cmd As New OleDbCommand
    ''' <summary>
    ''' Holds every finger row in memory, so DQRecord indexes straight into DT.Rows.
    ''' </summary>
    Dim DT As New DataTable
    Dim intStart As Integer
    Dim TotalNum As Integer
    Dim DQRecord As Integer
    Dim FingerSpeed As Single = 0
    Dim strFlag As String = "1"

    Private Sub Frm打字题_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MLog.strContent = "计算机基础考试系统-做打字题"
        MLog.WriteLog()
        FrmFingerTag = True
        Cmd.Connection = CnDbAccess
        DA.SelectCommand = Cmd
        Cmd.CommandText = "select sum(score) as totalscore from finger where flag='1'"
        DA.Fill(DT)
        Label2.Text = "打字题总分为：" & DT.Rows(0)("totalscore") & " 分"

        DT.Clear()
        Cmd.CommandText = "select * from finger"
        DA.Fill(DT)
        TotalNum = DT.Rows.Count
        DQRecord = 0
        If TotalNum = 0 Then
            Timer1.Enabled = False
            LblRemnant.Text = "无中文打字题"
            CmdSave.Enabled = False
            RT1.Enabled = False
            RT2.Enabled = False
            Exit Sub
        End If
        ' strFlag still holds its initial "1" here, because DispNum has not run yet, so TimeSpeed
        ' always starts disabled.
        If strFlag = "1" Then
            TimeSpeed.Enabled = False
        End If
        DispNum()   '显示第一条
    End Sub

    Private Sub RT2_KeyDown(sender As Object, e As KeyEventArgs) Handles RT2.KeyDown
        ' Any Ctrl combination replaces the clipboard with a notice, so Ctrl+V pastes that notice
        ' instead of copied text.
        If e.Control Then '不可使用复制键
            Clipboard.Clear() ' 清空剪贴板
            Clipboard.SetText("不可使用复制键")
        End If
    End Sub

    Private Sub DispNum()
        Label2.Text = "第 " & DQRecord + 1 & " 题, 总共 " & TotalNum & " 题        该题分数: " & DT.Rows(DQRecord)("score") & " 分"
        RT1.Text = DT.Rows(DQRecord)("content") & "" '1 必须有，否则上一个内容会放到其中
        RT2.Text = DT.Rows(DQRecord)("result") & ""
        strFlag = DT.Rows(DQRecord)("flag")
        TxtDisplay.Text = "考生注意事项：" & vbCrLf
        TxtDisplay.Text = TxtDisplay.Text & "英文打字题所输入字符与原文顺序保持一致，即[正确原文变为红色]，否则影响评分。" & vbCrLf
        TxtDisplay.Text = TxtDisplay.Text & "中文打字题所输入字符可以与原文顺序不一致。"
        Dim i As Integer
        ' Recolours RT1 from scratch for a stored answer, comparing position by position, 1-based
        ' for Mid and 0-based for Select.
        For i = 0 To RT2.Text.Length - 1
            If Mid(RT1.Text, (i + 1), 1) = Mid(RT2.Text, (i + 1), 1) Then
                RT1.Select(i, 1)
                RT1.SelectionColor = Color.Red
            Else
                RT1.Select(i, 1)
                RT1.SelectionColor = Color.Black
            End If
        Next
        ' Time always comes from row 0, so switching questions keeps the same countdown; for
        ' example, 125 seconds shows as 2分5秒.
        RemnantTime = DT.Rows(0)("fingertime")
        LblRemnant.Text = "剩余时间:" & Int(RemnantTime / 60) & "分" & (RemnantTime Mod 60) & "秒"
        If RemnantTime <= 0 Then
            RT2.Enabled = False
        Else
            RT2.Enabled = True
            ' Puts the caret after the stored answer so typing continues at the end.
            RT2.Select(RT2.Text.Length, 0)
        End If
    End Sub

    Private Sub CmdNext_Click(sender As Object, e As EventArgs) Handles CmdNext.Click
        ' On the last question the button returns before saving anything.
        If DQRecord = TotalNum - 1 Then Exit Sub
        UpdateFinger()
        DQRecord = DQRecord + 1
        DispNum()
    End Sub
    Private Sub UpdateFinger()
        If DT.Rows.Count = 0 Then Exit Sub
        DT.Rows(DQRecord)("result") = RT2.Text & ""
        ' Only the in-memory row 0 gets the time, so DispNum picks it up again after navigation;
        ' the database update below writes result alone.
        DT.Rows(0)("fingertime") = RemnantTime
        ' OleDb binds the ? placeholder by position, so the parameter name does not matter.
        Cmd.CommandText = "update finger set result=? where id=" & DT.Rows(DQRecord)("id")
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@result", RT2.Text & "")
        Cmd.ExecuteNonQuery()
        Cmd.Parameters.Clear()
    End Sub

    Private Sub CmdP_Click(sender As Object, e As EventArgs) Handles CmdP.Click
        If DQRecord = 0 Then Exit Sub
        UpdateFinger()
        DQRecord = DQRecord - 1
        DispNum()
    End Sub

    Private Sub CmdReturn_Click(sender As Object, e As EventArgs) Handles CmdReturn.Click
        UpdateFinger()
        Me.Close()
    End Sub

    Private Sub CmdSave_Click(sender As Object, e As EventArgs) Handles CmdSave.Click
        UpdateFinger()
        LblRemnant.Text = "保存完毕"
    End Sub

    Private Sub Frm打字题_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' On Error Resume Next
        TxtDisplay.Width = Me.Width - 40
        RT1.Width = Me.Width - 20
        RT2.Width = RT1.Width
        ' The two text boxes share the height left after GB1, minus 100 each; a height of 700 with
        ' GB1 at 100 gives 200 each, stacked with GB1 below.
        RT1.Height = ((Me.Height - GB1.Height) / 2) - 100
        RT2.Top = RT1.Top + RT1.Height
        RT2.Height = RT1.Height
        GB1.Width = RT1.Width
        GB1.Top = RT2.Top + RT2.Height
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Once time is up, each tick keeps row 0 at zero and RT2 locked.
        If RemnantTime <= 0 Then
            DT.Rows(0)("fingertime") = 0
            LblRemnant.Text = "剩余时间0秒"
            RT2.Enabled = False
        Else
            RemnantTime = RemnantTime - 1
            LblRemnant.Text = "剩余时间:" & Int(RemnantTime / 60) & "分" & (RemnantTime Mod 60) & "秒"
            c += 1
            If RemnantTime <= 0 Then
                LblRemnant.Text = "剩余时间0秒"
            Else
                If c = 60 Then '1分钟更新一次数据库数据
                    ' The first save comes on tick 60, and later saves come every 59 ticks because
                    ' c restarts at 1.
                    c = 1 '满60秒则置为1，第1秒时已到60秒，所以必须进行一次保存
                    DT.Rows(DQRecord)("fingertime") = RemnantTime
                    DT.Rows(DQRecord)("result") = RT2.Text & ""
                    ' Unlike UpdateFinger, this update also persists the remaining seconds for the
                    ' current row.
                    Cmd.CommandText = "update finger set result=?,fingertime=" & RemnantTime & " where id=" & DT.Rows(DQRecord)("id")
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@result", RT2.Text & "")
                    Cmd.ExecuteNonQuery()
                    Cmd.Parameters.Clear()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tick counter for the periodic save in Timer1_Tick; it starts at 0.
    ''' </summary>
    Dim c As Integer

    Private Sub TimeSpeed_Tick(sender As Object, e As EventArgs) Handles TimeSpeed.Tick
        ' On Error Resume Next
        If RemnantTime = 0 Then '有时间限制，且超出限制
            Return
        End If
        ' Speed is characters per elapsed minute; 120 characters after 90 elapsed seconds gives
        ' 120 / 1.5 = 80.
        FingerSpeed = Round(Len(RT2.Text) / ((FingerTime - RemnantTime) / 60), 0) '字符数/用时分钟数
        ' Accuracy is the share of characters not counted in FingerError, rounded to three
        ' decimals and shown as a percent.
        Dim i As Single = Round((Len(RT2.Text) - FingerError) / Len(RT2.Text), 3)
        LblSpeed.Text = "当前速度：" + Trim(Str(FingerSpeed)) + "字/分，准确率：" + Trim(Str(i * 100)) + "%"
    End Sub

    Private Sub Display1()
        ' On Error Resume Next
        Dim i As Integer
        ' When the answer is shorter than the source, the untyped tail goes back to black, which
        ' also clears marks after a deletion at the end.
        If Len(RT2.Text) < Len(RT1.Text) Then
            RT1.SelectionStart = Len(RT2.Text)
            RT1.SelectionLength = Len(RT1.Text) - Len(RT2.Text)
            RT1.SelectionColor = Color.Black
        End If
        ' The caret sits before the end after an edit in the middle, so everything from the caret
        ' to the end is rechecked.
        If RT2.SelectionStart < Len(RT2.Text) Then  '删除
            RT1.SelectionStart = RT2.SelectionStart
            RT1.SelectionLength = Len(RT2.Text) - RT2.SelectionStart
            RT1.SelectionColor = Color.Black
            For i = RT2.SelectionStart To Len(RT2.Text)
                If Mid(RT1.Text, i + 1, 1) = Mid(RT2.Text, i + 1, 1) Then
                    RT1.SelectionStart = i
                    RT1.SelectionLength = 1
                    RT1.SelectionColor = Color.Red
                Else
                    RT1.SelectionStart = i
                    RT1.SelectionLength = 1
                    RT1.SelectionColor = Color.Black
                End If
            Next
        End If
        ' Rechecks only the characters between the previous caret and the current one; intStart 3
        ' and caret 5 check Mid positions 4 and 5, which are selection indexes 3 and 4.
        For i = intStart + 1 To RT2.SelectionStart
            If Mid(RT1.Text, i, 1) = Mid(RT2.Text, i, 1) Then
                RT1.SelectionStart = i - 1
                RT1.SelectionLength = 1
                RT1.SelectionColor = Color.Red
            Else
                RT1.SelectionStart = i - 1
                RT1.SelectionLength = 1
                RT1.SelectionColor = Color.Black
            End If
        Next
        ' Remembers the caret position for the next call.
        intStart = RT2.SelectionStart
    End Sub

    Private Sub RT2_TextChanged(sender As Object, e As EventArgs) Handles RT2.TextChanged
        Display1()
    End Sub

End Class
