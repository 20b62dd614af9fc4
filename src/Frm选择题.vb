' Makes string comparisons in this file case-insensitive, so the Select Case in DispNum treats a
' stored "a" the same as "A".
Option Compare Text
Public Class Frm选择题
    ''' <summary>
    ''' The adapter and the command are shared. The adapter runs Cmd for both loading queries, and
    ''' the option handlers reuse Cmd for their updates.
    ''' </summary>
    Dim DA As New OleDb.OleDbDataAdapter
    Dim Cmd As New OleDb.OleDbCommand
    ''' <summary>
    ''' Holds the questions of the current subject. Rows are in orderid order, and answer changes
    ''' are written back into the rows here.
    ''' </summary>
    Dim DT As New DataTable
    Dim TotalNum As Int32
    ''' <summary>
    ''' Zero-based index into DT of the question on screen. Navigation keeps it between 0 and
    ''' TotalNum - 1.
    ''' </summary>
    Dim DQRecord As Int32
    ''' <summary>
    ''' Load hides the main form's GB1, so closing this form shows it again.
    ''' </summary>
    Private Sub Frm选择题_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm选择题_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        strContent = "计算机基础考试系统-做选择题"
        WriteLog()

        ' CnDbAccess must already be open, because the option handlers call ExecuteNonQuery
        ' directly and no open is done here.
        cmd.Connection = CnDbAccess
        DA.SelectCommand = Cmd

        Me.MdiParent = FrmMain
        Me.Top = 0
        Me.Left = 0
        Me.Width = FrmMain.Width - 100
        Me.Height = FrmMain.Height - 100

        FrmMain.GB1.Visible = False

        If RemainTime < 0 Then GB1.Enabled = False

        Cmd.Parameters.Clear()
        ' The subject code is bound once. Both SELECTs below reuse this single positional
        ' parameter, so it must not be cleared between them. Appending "" turns Nothing into an
        ' empty string.
        Cmd.Parameters.AddWithValue("?", strKmDm & "")
        Cmd.CommandText = "select sum(score) as totalscore from choice where kmdm=?"
        DA.Fill(DT)
        ' A SUM with no GROUP BY yields exactly one row, so Rows(0) exists even when the subject
        ' has no questions.
        LblTotalScore.Text = "选择题总分为：" & DT.Rows(0)("totalscore") & " 分"
        ' Clear drops the rows but keeps the totalscore column. The next Fill then adds the choice
        ' columns beside it.
        DT.Clear()


        Cmd.CommandText = "select * from choice where kmdm=? order by orderid"
        DA.Fill(DT)


        TotalNum = DT.Rows.Count
        ' With no questions, the block below disables every control, so nothing can index into the
        ' empty table.
        If TotalNum > 0 Then DQRecord = 0
        If DT.Rows.Count = 0 Then
            GB2.Enabled = False
            GB1.Enabled = False
            ButFirst.Enabled = False
            ButNext.Enabled = False
            ButLast.Enabled = False
            ButPrevious.Enabled = False

            DQRecord = 0
        End If

        ' The option click handlers do nothing while Tag is 0. Setting it here lets answers be
        ' saved once loading is done.
        Me.Tag = 1
        If TotalNum > 0 Then Call DispNum()


    End Sub


    Private Sub Frm选择题_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Layout errors, such as a form shorter than its group boxes, are ignored rather than
        ' raised.
        On Error Resume Next
        GB1.Top = Me.Height - GB1.Height - 50

        GB2.Top = GB1.Top

        TxtContent.Width = Me.Width - 10
        TxtContent.Height = Me.Height - 200

    End Sub


    ''' <summary>
    ''' Shows row DQRecord, which must be a valid index. Each navigation button and Load call it
    ''' after moving DQRecord.
    ''' </summary>
    Private Sub DispNum()


        ' Str pads positive numbers with a space. For example, DQRecord 0 of 20 gives "第  1 题, 总共
        ' 20 题".
        LblDispNum.Text = "第 " & Str(DQRecord + 1) & " 题, 总共 " & TotalNum & " 题        该题分数: " & DT.Rows(DQRecord)("score") & " 分"

        TxtContent.Text = JieMe(DT.Rows(DQRecord)("content") & "")


        Dim strDa As String
        strDa = DT.Rows(DQRecord)("da") & ""
        ' All four options are reset first. A blank or unknown stored answer then leaves none
        ' checked or red.
        OptA.Checked = False
        OptA.ForeColor = Color.Black
        OptB.Checked = False
        OptB.ForeColor = Color.Black
        OptC.Checked = False
        OptC.ForeColor = Color.Black
        OptD.Checked = False
        OptD.ForeColor = Color.Black
        Select Case strDa
            Case "A"
                OptA.Checked = True
                OptA.ForeColor = Color.Red
            Case "B"
                OptB.Checked = True
                OptB.ForeColor = Color.Red
            Case "C"
                OptC.Checked = True
                OptC.ForeColor = Color.Red
            Case "D"
                OptD.Checked = True
                OptD.ForeColor = Color.Red
        End Select

    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

    End Sub

    Private Sub ButFirst_Click(sender As Object, e As EventArgs) Handles ButFirst.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = 0
        Call DispNum()
    End Sub

    Private Sub ButPrevious_Click(sender As Object, e As EventArgs) Handles ButPrevious.Click
        If DQRecord = 0 Then Exit Sub
        DQRecord = DQRecord - 1
        Call DispNum()
    End Sub

    Private Sub ButNext_Click(sender As Object, e As EventArgs) Handles ButNext.Click
        If DQRecord = TotalNum - 1 Then Exit Sub
        DQRecord = DQRecord + 1
        Call DispNum()
    End Sub

    Private Sub ButLast_Click(sender As Object, e As EventArgs) Handles ButLast.Click
        If DQRecord = TotalNum - 1 Then Exit Sub
        DQRecord = TotalNum - 1
        Call DispNum()
    End Sub




    Private Sub ButReutrn_Click(sender As Object, e As EventArgs) Handles ButReutrn.Click
        Me.Close()

    End Sub

    Private Sub OptA_Click(sender As Object, e As EventArgs) Handles OptA.Click
        ' The answer goes to the DataTable row, so revisiting the question shows it, and it is
        ' also saved to the database at once.
        If Me.Tag = 0 Then Exit Sub
        OptA.ForeColor = Color.Red
        OptB.ForeColor = Color.Black
        OptC.ForeColor = Color.Black
        OptD.ForeColor = Color.Black
        ' The option's own Text is stored, which DispNum later matches against "A" to "D".
        DT.Rows(DQRecord)("da") = OptA.Text

        cmd.CommandText = "update choice set da=? where id=?"
        ' Clearing removes the subject-code parameter left from Load. The adds must follow the ?
        ' order: answer first, then id.
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("?", OptA.Text)
        Cmd.Parameters.AddWithValue("?", DT.Rows(DQRecord)("id"))
        Cmd.ExecuteNonQuery()

    End Sub


    Private Sub OptB_Click(sender As Object, e As EventArgs) Handles OptB.Click
        If Me.Tag = 0 Then Exit Sub

        OptA.ForeColor = Color.Black
        OptB.ForeColor = Color.Red
        OptC.ForeColor = Color.Black
        OptD.ForeColor = Color.Black
        DT.Rows(DQRecord)("da") = OptB.Text

        cmd.CommandText = "update choice set da=? where id=?"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("?", OptB.Text)
        Cmd.Parameters.AddWithValue("?", DT.Rows(DQRecord)("id"))
        Cmd.ExecuteNonQuery()
    End Sub

    Private Sub OptC_Click(sender As Object, e As EventArgs) Handles OptC.Click
        If Me.Tag = 0 Then Exit Sub
        OptA.ForeColor = Color.Black
        OptB.ForeColor = Color.Black
        OptC.ForeColor = Color.Red
        OptD.ForeColor = Color.Black
        DT.Rows(DQRecord)("da") = OptC.Text

        cmd.CommandText = "update choice set da=? where id=?"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("?", OptC.Text)
        Cmd.Parameters.AddWithValue("?", DT.Rows(DQRecord)("id"))
        Cmd.ExecuteNonQuery()

    End Sub

    Private Sub OptD_Click(sender As Object, e As EventArgs) Handles OptD.Click
        If Me.Tag = 0 Then Exit Sub
        OptA.ForeColor = Color.Black
        OptB.ForeColor = Color.Black
        OptC.ForeColor = Color.Black
        OptD.ForeColor = Color.Red
        DT.Rows(DQRecord)("da") = OptD.Text

        cmd.CommandText = "update choice set da=? where id=?"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("?", OptD.Text)
        Cmd.Parameters.AddWithValue("?", DT.Rows(DQRecord)("id"))
        Cmd.ExecuteNonQuery()
    End Sub

    Private Sub TxtContent_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtContent.KeyDown
        ' Together with the mouse handlers below, this cancels any text selection in the question
        ' box.
        If e.KeyValue = Keys.ShiftKey Or e.KeyValue = Keys.ControlKey Then TxtContent.SelectionLength = 0
    End Sub

    Private Sub TxtContent_MouseMove(sender As Object, e As MouseEventArgs) Handles TxtContent.MouseMove
        TxtContent.SelectionLength = 0
    End Sub

    Private Sub TxtContent_MouseUp(sender As Object, e As MouseEventArgs) Handles TxtContent.MouseUp
        TxtContent.SelectionLength = 0
    End Sub

    Private Sub ButJiuCuo_Click(sender As Object, e As EventArgs) Handles ButJiuCuo.Click
        ' The question id and type are passed through shared variables that FrmJiuCuo reads when
        ' it is shown.
        TestID = DT.Rows(DQRecord)("id")
        TestType = "选择"
        FrmJiuCuo.Show()
    End Sub
End Class
