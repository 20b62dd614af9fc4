' Shows the rows of the Access word table to the examinee one at a time, with buttons to move
' between rows, to open the examinee folder in Explorer, and to show a row's exp text in FrmHelp.
' Load fills DT once and DQRecord indexes it, so each navigation handler moves that index and then
' calls DisplayNum to redraw. Cmd and DA share CnDbAccess and are reused for every OleDb query, so
' CommandText and Parameters are set just before each Fill. The help button may first read a
' systeminfo flag and deduct points through a MySQL connection.
Option Compare Text
Imports System.Data.OleDb

Public Class FrmWord题
    Dim DA As New OleDbDataAdapter
    Dim Cmd As New OleDbCommand
    Dim DT As New DataTable
    Dim TotalNum As Integer
    ''' <summary>
    ''' Zero-based index into DT; with 3 rows it runs 0 to 2 and is shown as questions 1 to 3.
    ''' </summary>
    Dim DQRecord As Integer

    Private Sub FrmWord题_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strContent = "计算机基础考试系统-做Word题"
        WriteLog()
        Cmd.Connection = CnDbAccess
        DA.SelectCommand = Cmd
        Me.MdiParent = FrmMain

        FrmMain.GB1.Visible = False

        Me.Top = 0
        Me.Left = 0
        Me.Width = FrmMain.Width - 100
        Me.Height = FrmMain.Height - 100

        FrmMain.GB1.Visible = False

        Cmd.CommandText = "select sum(score) as totalscore from word"

        DA.Fill(DT)
        LblTotalScore.Text = "Word题总分为：" & DT.Rows(0)("totalscore") & " 分"
        ' Clear drops the single sum row but keeps the totalscore column, which stays empty in the
        ' word rows filled next.
        DT.Clear()
        Cmd.CommandText = "select * from word"
        DA.Fill(DT)
        TotalNum = DT.Rows.Count
        DQRecord = 0
        ' With no rows, the buttons are disabled because DisplayNum would index a row that does
        ' not exist.
        If TotalNum = 0 Then
            ButFirst.Enabled = False
            ButPrevious.Enabled = False
            ButNext.Enabled = False
            ButLast.Enabled = False
            ButHelp.Visible = False
            DQRecord = 0

            RT1.Text = "无Word题"
        Else
            ' Help is offered only when exp holds at least 10 characters, so a 9-character exp
            ' hides the button.
            If Len(DT.Rows(DQRecord)("exp")) < 10 Then
                ButHelp.Visible = False
            Else
                ButHelp.Visible = True
            End If

            DisplayNum()
        End If

    End Sub

    Private Sub DisplayNum()
        LblDispNum.Text = "第 " & DQRecord + 1 & " 题, 总共 " & TotalNum & " 题        该题分数: " & DT.Rows(DQRecord)("score") & " 分"
        RT1.Text = DT.Rows(DQRecord)("content") & ""
        Text1.Text = "考生注意事项：" & vbCrLf
        Text1.Text = Text1.Text & "考生文件夹为: " & strKsDir & vbCrLf
        ' The expected answer file is testid plus .docx in strKsDir; a testid of 12 gives 12.docx.
        Text1.Text = Text1.Text & "本题Word文件名为" & DT.Rows(DQRecord)("testid") & ".docx" & "，不可改名，否则本题得不到成绩。"
    End Sub

    Private Sub FrmWord题_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Shows GB1 again, since Load hid it while this form is open.
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub ButFirst_Click(sender As System.Object, e As System.EventArgs) Handles ButFirst.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = 0
        DisplayNum()
    End Sub

    Private Sub ButPrevious_Click(sender As System.Object, e As System.EventArgs) Handles ButPrevious.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = DQRecord - 1
        DisplayNum()
    End Sub

    Private Sub ButNext_Click(sender As System.Object, e As System.EventArgs) Handles ButNext.Click
        ' The last row's index is Count - 1, so with 5 rows Next stops at index 4.
        If DQRecord = DT.Rows.Count - 1 Then Exit Sub
        DQRecord = DQRecord + 1
        DisplayNum()
    End Sub

    Private Sub ButLast_Click(sender As System.Object, e As System.EventArgs) Handles ButLast.Click
        If DQRecord = DT.Rows.Count - 1 Then Exit Sub
        DQRecord = DT.Rows.Count - 1
        DisplayNum()
    End Sub

    Private Sub ButEnter_Click(sender As System.Object, e As System.EventArgs) Handles ButEnter.Click
        Dim strShell As String
        ' Quoting the folder path keeps a path with spaces as one argument to explorer.exe.
        strShell = "explorer.exe """ & strKsDir & """"
        Call Shell(strShell, AppWinStyle.NormalFocus, False)     '第一个True是等待结束才返回控制，为False则立即返回，第二个参数是运行时间，单位为毫秒，-1表示永不超时
    End Sub

    Private Sub ButReutrn_Click(sender As System.Object, e As System.EventArgs) Handles ButReutrn.Click
        Me.Close()
    End Sub

    Private Sub FrmWord题_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        RT1.Width = Me.Width - 15
        Text1.Width = Me.Width - 15
        ' RT1 takes the height left over after Text1, GB2 and a 40-pixel margin; with form height
        ' 800, Text1 at 50 and 100 high and GB2 60 high, RT1 gets 550, and GB2 then sits directly
        ' below it.
        RT1.Height = Me.Height - Text1.Top - Text1.Height - GB2.Height - 40
        GB2.Top = RT1.Top + RT1.Height
    End Sub

    Private Sub ButHelp_Click(sender As Object, e As EventArgs) Handles ButHelp.Click
        Dim DtInfo As New DataTable
        ' OleDb binds ? by position, so the parameter's name is ignored and only its order counts.
        Cmd.CommandText = "select * from systeminfo where zkzh=?"
        Cmd.Parameters.AddWithValue("@zkzh", strXh)
        DA.Fill(DtInfo)
        ' Clearing stops this parameter from riding along on later queries that reuse the shared
        ' Cmd.
        Cmd.Parameters.Clear()
        ' Only a displayda of "0" goes through the points prompt; any other value goes straight to
        ' the help window.
        If DtInfo.Rows(0)("displayda") = "0" Then
            Dim cmdxt As New MySql.Data.MySqlClient.MySqlCommand
            Dim DAxt As New MySql.Data.MySqlClient.MySqlDataAdapter
            cmdxt.Connection = CnDb
            DAxt.SelectCommand = cmdxt
            cmdxt.CommandText = "select svalue from t_syscode where ident='pointone'"
            DtInfo.Clear()
            DAxt.Fill(DtInfo)
            Dim Mypointone As Integer
            Mypointone = Val(DtInfo.Rows(0)("svalue").ToString)
            DtInfo.Clear()
            Mypointone = 10
            Dim mb As Microsoft.VisualBasic.MsgBoxResult
            mb = MsgBox("使用智能提示机器人每套题次需要" & Mypointone & "积分", vbYesNo)
            If mb = MsgBoxResult.Yes Then
                cmdxt.CommandText = "select points from t_student where xh=@xh"
                cmdxt.Parameters.AddWithValue("@xh", strXh)
                DtInfo.Clear()
                DAxt.Fill(DtInfo)
                ' When the balance is short, displaygetpoint's svalue picks the form: "1" opens
                ' the purchase form and anything else opens the email form.
                If DtInfo.Rows(0)("points") < Mypointone Then
                    If MsgBox("当前积分不够，去获取积分？", vbYesNo) = MsgBoxResult.Yes Then
                        DtInfo.Clear()
                        cmdxt.CommandText = "select * from t_syscode where ident='displaygetpoint'"
                        DAxt.Fill(DtInfo)
                        If DtInfo.Rows(0)("svalue") = "1" Then
                            Frm购买积分.MdiParent = FrmMain
                            Frm购买积分.Show()
                        Else
                            Frm用邮箱获取积分.MdiParent = FrmMain
                            Frm用邮箱获取积分.Show()
                        End If
                    Else
                        Exit Sub
                    End If
                    Exit Sub
                Else
                    ' The @xh parameter added for the balance query is still attached, so only
                    ' this student's row is charged.
                    cmdxt.CommandText = "update t_student set points=points-" & Mypointone & " where xh=@xh"
                    cmdxt.ExecuteNonQuery()
                    ' Setting displayda to '1' lets later help clicks skip the charge.
                    Cmd.CommandText = "update systeminfo set displayda='1'"
                    Cmd.ExecuteNonQuery()
                End If
            Else
                Exit Sub
            End If
            strContent = "使用一次智能提示机器人"
            WriteLog()
        End If

        FrmHelp.Show()
        FrmHelp.Text = "Word答题图文提示"

        Dim s As String
        s = ""
        ' Rows whose exp is under 10 characters get a placeholder message instead.
        If Len(DT.Rows(DQRecord)("exp")) < 10 Then
            s = "本题暂无图文提示，敬请期待"
        Else
            s = DT.Rows(DQRecord)("exp")
        End If
        ' DocumentText loads the text itself once the browser is ready, so nothing waits on a
        ' navigation.
        FrmHelp.WbHelp.DocumentText = s
    End Sub

End Class
