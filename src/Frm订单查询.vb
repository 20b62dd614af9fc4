Option Compare Text
Imports MySql.Data.MySqlClient
Public Class Frm订单查询
    Dim DA As New MySqlDataAdapter
    Dim DT As New DataTable

    Dim Cmd As New MySqlCommand

    Dim intDqRecord As Integer

    Private Sub Frm订单查询_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.MdiParent = FrmMain
        FrmMain.GB1.Visible = False


        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd

        ''读取数据；
        Cmd.CommandText = "select * from t_point_history where xh=@xh order by cdate desc"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        DA.Fill(DT)

        DGV1.DataSource = DT

        ' Headers are set by position and assume t_point_history's column order; column 0 keeps
        ' its own name.
        DGV1.Columns(1).HeaderText = "学号"
        DGV1.Columns(2).HeaderText = "订单号"
        DGV1.Columns(3).HeaderText = "本次积分"
        DGV1.Columns(4).HeaderText = "本次金额(分)"
        DGV1.Columns(5).HeaderText = "订单日期"

        DGV1.Width = Me.Width - 10
        DGV1.Height = Me.Height - GB1.Height - 30
        GB1.Top = DGV1.Top + DGV1.Height


    End Sub

    Private Sub TxtXh_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub Frm订单查询_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        DGV1.Width = Me.Width - 10
        DGV1.Height = Me.Height - GB1.Height - 30
        GB1.Top = DGV1.Top + DGV1.Height

    End Sub

    Private Sub Frm订单查询_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub DGV1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGV1.CellContentClick
    End Sub

    Private Sub DGV1_CurrentCellChanged(sender As Object, e As EventArgs) Handles DGV1.CurrentCellChanged
        ' Resume Next skips each line that fails, such as when no row is current while the grid is
        ' being bound.
        On Error Resume Next
        ' A bound DataGridView shows DT through DefaultView, so the grid row index picks the same
        ' row even after the grid is sorted.
        TxtOrderNo.Text = DT.DefaultView(DGV1.CurrentRow.Index)("outtradeno")
        TxtPoints.Text = DT.DefaultView(DGV1.CurrentRow.Index)("points")
        ' smoney is in fen, so 1500 shows as 15元.
        TxtMoney.Text = DT.DefaultView(DGV1.CurrentRow.Index)("smoney") / 100 & "元"

        TxtDate.Text = DT.DefaultView(DGV1.CurrentRow.Index)("cdate")
        TxtResult.Text = ""

    End Sub

    Private Sub BurQ_Click(sender As Object, e As EventArgs) Handles BurQ.Click
        Dim strResult As String
        Dim DtPoint As New DataTable
        Dim Moneyfen As Integer = 0
        Dim Pointget As Integer = 0

        '20170202 限定学生只能查询自己的订单
        If InStr(TxtOrderNo.Text, "computer", vbTextCompare) = 0 OrElse Mid(TxtOrderNo.Text, 1, InStr(TxtOrderNo.Text, "computer", vbTextCompare) - 1) <> strXh Then
            MsgBox("只能查询本人订单")
            Exit Sub
        End If
        strResult = OrderQuery.Run("", TxtOrderNo.Text)
        strResult = MLog.ConverOrderStr(strResult)
        TxtResult.Text = strResult

        ' Only a reply containing this exact success text credits anything.
        If strResult.Contains("订单状态=支付成功") Then

            '检查积分是否已经增加
            Cmd.CommandText = "select outtradeno from t_point_history where outtradeno=@no"
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@no", TxtOrderNo.Text)
            ' This select does not use @xh; it is bound now for the insert and update below, which
            ' reuse Cmd's parameters.
            Cmd.Parameters.AddWithValue("@xh", strXh)
            DA.Fill(DtPoint)
            ' The order is marked with state '1' on every successful query, whether or not points
            ' were already credited.
            Cmd.CommandText = "update t_order set state='1' where outtradeno=@no"
            Cmd.ExecuteNonQuery()

            ' If there is no history row for this order number, it has not been credited yet, so
            ' each order pays out once.
            If DtPoint.Rows.Count = 0 Then
                ' Takes the text between the first 【 and the first 】 as yuan and scales it to fen:
                ' 【15.5】 gives 1550.
                Moneyfen = Mid(strResult, InStr(strResult, "【", vbTextCompare) + 1, InStr(strResult, "】", vbTextCompare) - InStr(strResult, "【", vbTextCompare) - 1) * 100
                ' Takes the characters between the first AB and the first ABC, matched in any
                ' case: …AB300ABC… gives 300.
                Pointget = Mid(TxtOrderNo.Text, InStr(TxtOrderNo.Text, "AB", vbTextCompare) + 2, InStr(TxtOrderNo.Text, "ABC", vbTextCompare) - InStr(TxtOrderNo.Text, "AB", vbTextCompare) - 2)

                Cmd.CommandText = "insert into t_point_history(xh,outtradeno,points,smoney,cdate) values(@xh,@no," & Pointget & _
                "," & Moneyfen & ",'" & GetServerDate() & "')"
                Cmd.ExecuteNonQuery()
                Cmd.CommandText = "update t_student set points=points+" & Pointget & ",smoney=smoney+" & Moneyfen & _
                        ",spoint=spoint+" & Pointget & " where xh=@xh"
                Cmd.ExecuteNonQuery()
                MsgBox("本次查询的订单支付成功，金额" & Moneyfen / 100 & "元，获取积分" & Pointget & "已存入本人账户")
            End If
            DtPoint.Clear()
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub ButGetNewOrder_Click(sender As Object, e As EventArgs) Handles ButGetNewOrder.Click
        Dim DtTemp As New DataTable

        ' Picks the student's row with the highest id; Parameters are cleared first because
        ' BurQ_Click leaves @no and @xh bound.
        Cmd.CommandText = "select * from t_order where xh=@xh and id=(select max(id) from t_order where xh=@xh)"
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        DA.Fill(DtTemp)
        If DtTemp.Rows.Count = 0 Then
            MsgBox("无订单")
            Exit Sub
        End If
        TxtOrderNo.Text = DtTemp.Rows(0)("outtradeno")
        TxtPoints.Text = DtTemp.Rows(0)("points")
        TxtMoney.Text = DtTemp.Rows(0)("smoney") / 100 & "元"

        TxtDate.Text = DtTemp.Rows(0)("ordertime")

        DtTemp.Clear()
        ' The query handler reads only TxtOrderNo, so passing Nothing for both arguments is
        ' enough.
        BurQ_Click(Nothing, Nothing)
    End Sub
End Class
