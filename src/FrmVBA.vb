' Shows the VBA exam questions one at a time inside the main MDI window. On load the form sums the
' score column for the total, then refills the same table with every vba row and keeps a
' zero-based index into it. The four navigation buttons move that index and call DisplayNum, which
' redraws the question, its score and the required workbook name from the current row. The main
' window's GB1 is hidden while this form is open and shown again when it is disposed.
Imports System.Data.OleDb

Public Class FrmVBA
    ''' <summary>
    ''' Cmd serves as DA's select command, so setting Cmd.CommandText and calling Fill reloads DT.
    ''' </summary>
    Dim DA As New OleDbDataAdapter
    Dim Cmd As New OleDbCommand
    Dim DT As New DataTable
    Dim TotalNum As Integer
    ''' <summary>
    ''' Zero-based index into DT.Rows, valid only when TotalNum &gt; 0.
    ''' </summary>
    Dim DQRecord As Integer  '当前记录

    Private Sub FrmVBA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MLog.strContent = "计算机基础考试系统-做VBA题"
        MLog.WriteLog()
        Cmd.Connection = M1.CnDbAccess
        DA.SelectCommand = Cmd
        Me.MdiParent = FrmMain
        FrmMain.GB1.Visible = False

        Me.Top = 0   '定位
        Me.Left = 0
        Me.Width = FrmMain.Width - 100
        Me.Height = FrmMain.Height - 100
        FrmMain.GB1.Visible = False

        Cmd.CommandText = "select sum(score) as totalscore from vba"
        DA.Fill(DT)
        LblTotalScore.Text = "VBA题总分为：" & DT.Rows(0)!totalscore & " 分"

        ' Fill appends rows, so without this the sum row would remain as row 0 and be counted in
        ' TotalNum.
        DT.Clear()
        Cmd.CommandText = "select * from vba"
        DA.Fill(DT)
        TotalNum = DT.Rows.Count
        DQRecord = 0
        ' With no rows, DisplayNum is skipped because DT.Rows(0) would fail.
        If TotalNum = 0 Then
            ButFirst.Enabled = False
            ButPrevious.Enabled = False
            ButNext.Enabled = False
            ButLast.Enabled = False
            DQRecord = 0
            RT1.Text = "无VBA题"
        Else
            DisplayNum()
        End If
    End Sub

    Private Sub DisplayNum()
        ' Shows the index plus one, so index 2 of 5 rows reads as question 3 of 5.
        LblDispNum.Text = "第 " & DQRecord + 1 & " 题, 总共 " & TotalNum & " 题        该题分数: " & DT.Rows(DQRecord)!score & " 分"
        ' Appending "" turns a DBNull content into empty text.
        RT1.Text = DT.Rows(DQRecord)!content & ""

        Text1.Text = "考生注意事项：" & vbCrLf
        Text1.Text = Text1.Text & "考生文件夹为: " & M1.strKsDir & vbCrLf
        Text1.Text = Text1.Text & "本题Excel文件名为" & DT.Rows(DQRecord)!testid & ".xlsm" & "，不可改名，否则本题得不到成绩。"
    End Sub

    Private Sub FrmVBA_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub ButFirst_Click(sender As Object, e As EventArgs) Handles ButFirst.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = 0

        DisplayNum()
    End Sub

    Private Sub ButPrevious_Click(sender As Object, e As EventArgs) Handles ButPrevious.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = DQRecord - 1

        DisplayNum()
    End Sub

    Private Sub ButNext_Click(sender As Object, e As EventArgs) Handles ButNext.Click
        ' Stops at the last row: with 5 rows, index 4 exits.
        If DQRecord = DT.Rows.Count - 1 Then Exit Sub
        DQRecord = DQRecord + 1

        DisplayNum()
    End Sub

    Private Sub ButLast_Click(sender As Object, e As EventArgs) Handles ButLast.Click
        If DQRecord = DT.Rows.Count - 1 Then Exit Sub
        DQRecord = DT.Rows.Count - 1

        DisplayNum()
    End Sub

    Private Sub ButEnter_Click(sender As Object, e As EventArgs) Handles ButEnter.Click
        ' The quotes keep a folder path with spaces as one argument.
        Shell("explorer.exe """ & M1.strKsDir & """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub ButReutrn_Click(sender As Object, e As EventArgs) Handles ButReutrn.Click
        Me.Close()
    End Sub

    Private Sub FrmVBA_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        RT1.Width = Me.Width - 15
        Text1.Width = Me.Width - 15
        ' RT1 takes the leftover height, and GB2 is then placed directly below it.
        RT1.Height = Me.Height - Text1.Top - Text1.Height - GB2.Height - 40
        GB2.Top = RT1.Top + RT1.Height
    End Sub
End Class
