' Loads up to 100 of the newest t_log rows for the current M2.strXh and M1.strKmDm into DGV1
' (newest id first), and shows the chosen row's date and a sentence built from it in two text
' boxes. While open, the form is an MDI child of FrmMain and keeps FrmMain.GB1 hidden until it is
' disposed. The CurrentCellChanged handler stores the grid row in intDqRecord, and DisplayXX reads
' it.
Imports MySql.Data.MySqlClient
Public Class Frm学习历程
    Dim Cmd As New MySqlCommand
    Dim DA As New MySqlDataAdapter
    Dim DT As New DataTable
    ''' <summary>
    ''' Row index into DT's default view. It is 0 after load when rows exist and -1 when none came
    ''' back.
    ''' </summary>
    Dim intDqRecord As Integer
    Private Sub Frm学习历程_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub Frm学习历程_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = FrmMain
        FrmMain.GB1.Visible = False
        Dim StrSQL As String

        Cmd.Connection = M1.CnDb
        ' id and xh must stay the first two columns, because they are hidden by position below.
        StrSQL = "select id,xh,sdatetime as 日期,computername as 计算机,content as 记事 from t_log where xh=@xh and kmdm=@kmdm order by id desc limit 100"

        Cmd.CommandText = StrSQL
        Cmd.Parameters.AddWithValue("@xh", M2.strXh)
        Cmd.Parameters.AddWithValue("@kmdm", M1.strKmDm)
        Me.DA.SelectCommand = Cmd
        Me.DA.Fill(Me.DT)

        Me.DGV1.DataSource = DT
        If DT.Rows.Count > 0 Then
            intDqRecord = 0
        Else
            intDqRecord = -1
        End If
        '隐藏主键，序号
        DGV1.Columns(0).Visible = False
        DGV1.Columns(1).Visible = False

        ' Applies the layout once for the form's starting size.
        Frm学习历程_Resize(Nothing, Nothing)
    End Sub

    Private Sub Frm学习历程_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Any failing step is skipped and the remaining steps still run.
        On Error Resume Next
        Me.DGV1.Width = Me.Width - 20

        ' Leaves room for GB1 and a 100 px margin. For example, form height 600 with GB1 height
        ' 120 gives a grid of 380, and GB1 is then placed just under it.
        Me.DGV1.Height = Me.Height - Me.GB1.Height - 100

        Me.GB1.Top = Me.DGV1.Top + Me.DGV1.Height
    End Sub

    Private Sub DGV1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles DGV1.CurrentCellChanged
        Try
            ' CurrentCell can be Nothing (for example, when the grid is emptied). The access then
            ' throws, and the handler leaves the text boxes unchanged.
            intDqRecord = DGV1.CurrentCell.RowIndex
        Catch ex As Exception
            Exit Sub
        End Try


        Call DisplayXX()
    End Sub

    Private Sub DisplayXX()
        If DT.Rows.Count < 0 Then Exit Sub

        ' The grid shows DT's default view, which a click on a column header sorts, so the grid row
        ' index is an index into that view.
        Me.TxtDate.Text = DT.DefaultView(intDqRecord).Item("日期").ToString
        Me.TxtLog.Text = "在计算机【 " & DT.DefaultView(intDqRecord).Item("计算机").ToString & "】进行了【" & DT.DefaultView(intDqRecord).Item("记事").ToString & "】操作"
    End Sub
End Class
