' Lets an examinee browse the Windows-category exam questions one at a time inside the main MDI
' window. On load it sums the score column into a total label, then loads every row of the windows
' table into the shared DataTable. The navigation buttons move the DQRecord index and call
' DisplayNum to show that row's number, score and content along with the examinee folder path. The
' main window's GB1 group is hidden while this form is open and shown again when it is disposed.
Imports System.Data.OleDb

Public Class FrmWindows

    Dim DA As New OleDbDataAdapter
    Dim Cmd As New OleDbCommand
    Dim DT As New DataTable
    Private TotalNum As Integer
    Private DQRecord As Integer  '当前记录号

    Private Sub FrmWindows_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        strContent = "计算机基础考试系统-做Windows题"
        WriteLog()
        Cmd.Connection = cnDbAccess
        DA.SelectCommand = Cmd

        Me.MdiParent = FrmMain
        FrmMain.GB1.Visible = False

        Me.Top = 0
        Me.Left = 0
        Me.Width = FrmMain.Width - 100
        Me.Height = FrmMain.Height - 100

        FrmMain.GB1.Visible = False

        '计算总分
        Cmd.CommandText = "select sum(score) as totalscore from windows"
        DA.Fill(DT)
        Me.LblTotalScore.Text = "Windows题总分为：" & DT.Rows(0)("totalscore") & " 分"
        ' The same DataTable holds both query results, so the sum row is cleared first; otherwise
        ' it would stay ahead of the question rows and throw off TotalNum and the indexes.
        DT.Clear()

        Cmd.CommandText = "select * from windows"
        DA.Fill(DT)
        TotalNum = DT.Rows.Count
        ' DQRecord is a zero-based row index into DT, shown as DQRecord + 1, so index 0 reads "第 1
        ' 题".
        DQRecord = 0

        ' 判断是否有记录存在
        If TotalNum = 0 Then
            ButFirst.Enabled = False
            ButPrevious.Enabled = False
            ButNext.Enabled = False
            ButLast.Enabled = False
            DQRecord = 0
            RT1.Text = "无Windows题"
        Else
            DisplayNum()
        End If

    End Sub

    Private Sub DisplayNum()
        LblDispNum.Text = "第 " & CStr(DQRecord + 1) & " 题, 总共 " & CStr(TotalNum) & " 题        该题分数: " & DT.Rows(DQRecord)("score") & " 分"
        ' Concatenating an empty string makes a null content field show as empty text.
        RT1.Text = DT.Rows(DQRecord)("content") & ""
        Text1.Text = "考生注意事项：" & vbCrLf

        Text1.Text = Text1.Text & "考生文件夹为: " & strKsDir & vbCrLf
    End Sub

    Private Sub FrmWindows_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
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
        ' The last valid index is Rows.Count - 1, so with 5 rows this stops at index 4.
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
        ' The folder path is quoted so explorer receives it as one argument even if it contains
        ' spaces.
        Shell("explorer.exe """ & strKsDir & """", AppWinStyle.NormalFocus)
    End Sub

    Private Sub ButReutrn_Click(sender As Object, e As EventArgs) Handles ButReutrn.Click
        Me.Close()
    End Sub

    Private Sub FrmWindows_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        RT1.Width = Me.Width - 15
        Text1.Width = Me.Width - 15

        ' RT1 takes the height left below Text1 after subtracting GB2's height and a 40-pixel
        ' margin, and GB2 is then placed directly under RT1.
        RT1.Height = Me.Height - Text1.Top - Text1.Height - GB2.Height - 40
        GB2.Top = RT1.Top + RT1.Height

    End Sub

End Class
