Option Compare Text
Imports MySql.Data.MySqlClient
''' <summary>
''' Form for buying points: it creates an order in t_order, opens the pay page in WB1, and polls
''' until the order is paid. Points are then credited to t_student and recorded once in
''' t_point_history.
''' </summary>
Public Class Frm购买积分
    ''' <summary>
    ''' DA, Cmd and DT are shared by every method. Each query rewrites Cmd's text and parameters,
    ''' and DT must be cleared before each Fill, because Fill appends rows and Rows(0) would
    ''' otherwise read an older result.
    ''' </summary>
    Dim DA As New MySqlDataAdapter
    Dim Cmd As New MySqlCommand
    Dim DT As New DataTable
    Dim intPointMoeny As Integer
    Dim sigMoney As Single
    ''' <summary>
    ''' Id of the pending order. DisplayOrder sets it, and the delete and local-query paths use it.
    ''' </summary>
    Dim intID As Integer
    Dim strOrderSite As String
    Dim strOrderNotifySite As String
    Dim strOrderQuerySite As String
    ''' <summary>
    ''' Set by ButPay_Click. The timer polling and the remote query depend on it, so they are only
    ''' meaningful after a payment has been started.
    ''' </summary>
    Dim strOrderNo As String
    ''' <summary>
    ''' Seconds left in the two-minute countdown shown while paying. It restarts at 120 when it
    ''' reaches zero.
    ''' </summary>
    Dim intRtime As Integer
    ''' <summary>
    ''' Timer ticks since payment started. It drives the polling schedule in Timer1_Tick.
    ''' </summary>
    Dim intUseTime As Integer
    Private Sub Frm购买积分_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FrmMain.GB1.Visible = False
        Me.MdiParent = FrmMain

        ' The remote-query button is hidden when an order number is already shown.
        If TxtOrderNo.Text <> "" Then
            ButQOrderRemote.Visible = False
        Else
            ButQOrderRemote.Visible = True
        End If

        WB1.IsWebBrowserContextMenuEnabled = False '禁用右键菜单
        WB1.ScriptErrorsSuppressed = True   '禁用脚本错误
        WB2.IsWebBrowserContextMenuEnabled = False '禁用右键菜单
        WB2.ScriptErrorsSuppressed = True   '禁用脚本错误


        ' All four adapter commands point to the same Cmd, so whatever text was last assigned is
        ' what runs.
        Cmd.Connection = CnDb
        DA.SelectCommand = Cmd
        DA.UpdateCommand = Cmd
        DA.InsertCommand = Cmd
        DA.DeleteCommand = Cmd

        TxtUserID.Text = strXh

        ' Settings are read from t_syscode by ident, one row per key. Rows(0) assumes each key
        ' exists.
        Cmd.CommandText = "select svalue from t_syscode where ident='pointmoeny'"
        DA.Fill(DT)
        intPointMoeny = DT.Rows(0).Item("svalue")
        DT.Clear()

        Cmd.CommandText = "select svalue from t_syscode where ident='ordersite'"
        DA.Fill(DT)

        strOrderSite = DT.Rows(0).Item("svalue")
        DT.Clear()
        Cmd.CommandText = "select svalue from t_syscode where ident='ordernotifysite'"
        DA.Fill(DT)
        strOrderNotifySite = DT.Rows(0).Item("svalue")
        DT.Clear()
        Cmd.CommandText = "select svalue from t_syscode where ident='orderquerysite'"
        DA.Fill(DT)
        strOrderQuerySite = DT.Rows(0).Item("svalue")
        DT.Clear()

        ' Changing the index fires CmbPoint_SelectedIndexChanged, which already sets the price to
        ' 10. The next line sets the same value directly.
        CmbPoint.SelectedIndex = 1
        TxtMoney.Text = "10"

        DisplayOrder()
    End Sub

    Private Sub Frm购买积分_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        FrmMain.GB1.Visible = True
    End Sub

    Private Sub ButCreateOrder_Click(sender As Object, e As EventArgs) Handles ButCreateOrder.Click
        Dim strOrderNo As String
        Dim intPoint As Integer = 0
        ' The combo text is the point count, so it must be numeric for CInt.
        intPoint = CInt(CmbPoint.Text)

        Cmd.Parameters.Clear()
        ' The seed wraps the point count between "AB" and "ABC". DisplayOrder later cuts the
        ' points back out of the trade number using those same markers.
        Cmd.Parameters.AddWithValue("@seed", strXh & "computersyAB" & intPoint & "ABC")
        Cmd.CommandText = "select f_createouttradeno(@seed) as tradeno"
        DA.Fill(DT)
        strOrderNo = DT.Rows(0).Item("tradeno")
        DT.Clear()
        Dim strDate As String = MLog.GetServerDate
        ' Money is stored in hundredths, so a price of "10" gives 1000.
        sigMoney = Val(TxtMoney.Text) * 100
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        Cmd.Parameters.AddWithValue("@outtradeno", strOrderNo)
        Cmd.Parameters.AddWithValue("@ordertime", strDate)
        Cmd.Parameters.AddWithValue("@smoney", sigMoney)
        Cmd.Parameters.AddWithValue("@points", intPoint)
        ' New orders start in state '0'. DisplayOrder treats state '0' as the pending order that
        ' blocks creating another one.
        Cmd.CommandText = "insert into t_order(xh,outtradeno,ordertime,state,smoney,points) values(@xh,@outtradeno,@ordertime,'0',@smoney,@points)"
        Cmd.ExecuteNonQuery()
        DisplayOrder()


    End Sub

    Private Sub GB1_Enter(sender As Object, e As EventArgs) Handles GB1.Enter

    End Sub

    Private Sub ButDelOrder_Click(sender As Object, e As EventArgs) Handles ButDelOrder.Click
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@id", intID)
        Cmd.CommandText = "delete from t_order where id=@id"
        Cmd.ExecuteNonQuery()
        ' The timer is stopped so polling does not continue for an order that no longer exists.
        Timer1.Enabled = False
        DisplayOrder()
    End Sub
    ''' <summary>
    ''' Refreshes the point balance and the buttons. If a pending order exists, its payment status
    ''' is checked through OrderQuery. When the status text reports payment success, the order is
    ''' credited once; otherwise the order is loaded into the form for paying or deleting.
    ''' </summary>
    Private Sub DisplayOrder()
        Dim intPoints As Integer = 0
        DT.Clear()
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@xh", strXh)
        Cmd.CommandText = "select * from t_student where xh=@xh"
        DA.Fill(DT)
        TxtPoints.Text = DT.Rows(0).Item("points")
        DT.Clear()

        ' Only the first pending row is examined below, even if several exist.
        Cmd.CommandText = "select id,outtradeno,points,smoney from t_order where xh=@xh and state='0'"
        DA.Fill(DT)

        If DT.Rows.Count > 0 Then


            Dim strTradeno As String = DT.Rows(0).Item("outtradeno")
            Dim strResult = OrderQuery.Run("", strTradeno)
            strResult = MLog.ConverOrderStr(strResult)
            ' Success is detected by this exact text in the converted result.
            If strResult.Contains("订单状态=支付成功") Then
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@outtradeno", strTradeno)
                Cmd.CommandText = "select outtradeno from t_point_history where outtradeno=@outtradeno"
                ' A separate table is used so the row count reflects only history rows, because DT
                ' still holds the pending order row.
                Dim DT1 As New DataTable
                DA.Fill(DT1)
                ' The order is marked paid whether or not it was already credited. The history
                ' check below prevents crediting twice.
                Cmd.CommandText = "update t_order set state='1' where outtradeno=@outtradeno"
                Cmd.ExecuteNonQuery()
                If DT1.Rows.Count = 0 Then
                    ' The amount is taken from between 【 and 】 in the result and converted to
                    ' hundredths. For example, "【10.00】" gives 10 × 100 = 1000.
                    Dim dbSmonet As Integer = CInt(CDbl(Mid(strResult, InStr(strResult, "【", CompareMethod.Text) + 1, InStr(strResult, "】", CompareMethod.Text) - InStr(strResult, "【", CompareMethod.Text) - 1)) * 100)
                    ' The points are read from between the first "AB" and the following "ABC" in
                    ' the trade number. For example, "…AB100ABC…" gives 100.
                    intPoints = Mid(strTradeno, InStr(strTradeno, "AB", CompareMethod.Text) + 2, InStr(strTradeno, "ABC", CompareMethod.Text) - InStr(strTradeno, "AB", CompareMethod.Text) - 2)
                    Cmd.Parameters.Clear()
                    Cmd.Parameters.AddWithValue("@xh", strXh)
                    Cmd.Parameters.AddWithValue("@outtradeno", strTradeno)
                    Cmd.Parameters.AddWithValue("@points", intPoints)
                    Cmd.Parameters.AddWithValue("@smoney", dbSmonet)
                    Cmd.Parameters.AddWithValue("@cdate", MLog.GetServerDate())
                    Cmd.CommandText = "insert into t_point_history(xh,outtradeno,points,smoney,cdate) values(@xh,@outtradeno,@points,@smoney,@cdate)"
                    Cmd.ExecuteNonQuery()
                    ' Credits the points to both points and spoint, and adds the paid hundredths
                    ' to smoney.
                    Cmd.CommandText = "update t_student set points=points+@points,smoney=smoney+@smoney,spoint=spoint+@points where xh=@xh"
                    Cmd.ExecuteNonQuery()
                End If
                DT1.Clear()

                ' The student row is re-read so TxtPoints shows the balance after crediting.
                DT.Clear()
                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@xh", strXh)
                Cmd.CommandText = "select * from t_student where xh=@xh"
                DA.Fill(DT)
                TxtPoints.Text = DT.Rows(0).Item("points")
                DT.Clear()
            Else
                LblDisplay.Text = "当前有未支付订单，请完成未支付订单，或删除此订单！"
                intPoints = DT.Rows(0).Item("points")
                TxtOrderNo.Text = DT.Rows(0).Item("outtradeno")
                strTradeno = TxtOrderNo.Text
                ' Money is shown in yuan with a unit suffix, for example 1000 becomes "10元". Val
                ' later reads back only the leading number.
                TxtMoney.Text = DT.Rows(0).Item("smoney") / 100 & "元"
                CmbPoint.Enabled = False
                ButDelOrder.Enabled = True
                ButCreateOrder.Enabled = False
                ButPay.Enabled = True
                ' Remembered for ButDelOrder_Click and QuaryOrderLocal.
                intID = DT.Rows(0).Item("id")
            End If

        Else
            ' No pending order exists, so only creating a new order is allowed.
            ButDelOrder.Enabled = False
            ButCreateOrder.Enabled = True
            ButPay.Enabled = False
            CmbPoint.Enabled = True
            TxtOrderNo.Text = ""
            LblDisplay.Text = "在""我的信息中""验证邮箱或手机号会获取30积分。"

        End If
        DT.Clear()

    End Sub
    Private Sub ButPay_Click(sender As Object, e As EventArgs) Handles ButPay.Click
        Dim strOrder As String
        intUseTime = 0
        intRtime = 120

        ' Navigating to an empty address first clears the previous page before loading the new
        ' one.
        WB1.Navigate("")
        ' Val stops at the first non-numeric character, so "10元" gives 10, and sigMoney becomes
        ' 1000.
        sigMoney = Val(TxtMoney.Text) * 100
        strOrderNo = TxtOrderNo.Text
        ' For example, order X at 10 yuan opens strOrderSite?orderno=X&smoney=1000.
        strOrder = strOrderSite & "?orderno=" & strOrderNo & "&smoney=" & sigMoney
        WB1.Navigate(strOrder)

        Timer1.Enabled = True


        ButQOrderRemote.Visible = True


        LblDisplay.Text = "请在2分钟内完成支付，支付完成后大约10秒钟会返回结果！"
    End Sub

    ''' <summary>
    ''' Each tick updates the countdown. Every 6th tick the order's state is read locally, and every
    ''' 10th tick the query page is reloaded in WB2. For example, tick 30 does both.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        intUseTime = intUseTime + 1
        intRtime = intRtime - 1
        LblDisplay.Text = "请在2分钟内完成支付，支付成功后大约10秒钟会返回结果！" & intRtime
        If intRtime <= 0 Then
            intRtime = 120
        End If

        If intUseTime Mod 6 = 0 Then
            QuaryOrderLocal()
        End If

        ' For the first 30 ticks the button shows a countdown starting from 60 − intUseTime. After
        ' that the button is enabled.
        If intUseTime <= 30 Then
            ButQOrderRemote.Text = CStr(60 - intUseTime) & "如果支付成功无返回信息请单击此处查询订单"

        Else
            ButQOrderRemote.Enabled = True
        End If
        If intUseTime Mod 10 = 0 Then
            WB2.Navigate("")
            Dim strOrder As String
            strOrder = strOrderQuerySite & "?orderno=" & strOrderNo
            WB2.Navigate(strOrder)

        End If

    End Sub


    ''' <summary>
    ''' Stops polling if the order row has been deleted. When state becomes '1', the points are
    ''' credited, logged, and the user is told. States '0' and '2' leave the timer running.
    ''' </summary>
    Private Sub QuaryOrderLocal()
        DT.Clear()
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@id", intID)
        Cmd.CommandText = "select * from t_order where id=@id"
        DA.Fill(DT)
        ' The order is gone, so polling stops and the counters reset for the next payment.
        If DT.Rows.Count <= 0 Then
            Timer1.Enabled = False
            DT.Clear()
            intUseTime = 0
            intRtime = 120
            Exit Sub
        End If

        If DT.Rows(0).Item("state") = "1" Then

            Timer1.Enabled = False
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@xh", strXh)
            Cmd.Parameters.AddWithValue("@outtradeno", strOrderNo)
            ' The credit uses the combo's point count and the sigMoney set in ButPay_Click, not
            ' the values stored on the order.
            Cmd.Parameters.AddWithValue("@points", CmbPoint.Text)
            Cmd.Parameters.AddWithValue("@smoney", sigMoney)
            Cmd.Parameters.AddWithValue("@cdate", MLog.GetServerDate())
            Cmd.CommandText = "insert into t_point_history(xh,outtradeno,points,smoney,cdate) values(@xh,@outtradeno,@points,@smoney,@cdate)"
            Cmd.ExecuteNonQuery()

            Cmd.CommandText = "update t_student set points=points+@points,smoney=smoney+@smoney,spoint=spoint+@points where xh=@xh"

            Cmd.ExecuteNonQuery()
            DT.Clear()
            WB1.Navigate("")
            ' strContent is the text that WriteLog records.
            strContent = "完成一次积分充值，金额：" & TxtMoney.Text & ",积分：" & CmbPoint.Text
            WriteLog()
            DisplayOrder()
            MsgBox("订单号为:" & strOrderNo & "的订单已完成。消费金额" & TxtMoney.Text & ",获取" & CmbPoint.Text & "积分。")

        ElseIf DT.Rows(0).Item("state") = "0" Then

        ElseIf DT.Rows(0).Item("state") = "2" Then

        Else
            DT.Clear()
        End If

    End Sub

    Private Sub ButQuaryOrder_Click(sender As Object, e As EventArgs) Handles ButQuaryOrder.Click
    End Sub

    ''' <summary>
    ''' Asks OrderQuery directly for the status of strOrderNo. On success the points are credited
    ''' only if t_point_history has no row for that trade number. The order is then marked '1' and
    ''' the query result is saved into it.
    ''' </summary>
    Private Sub ButQOrderRemote_Click(sender As Object, e As EventArgs) Handles ButQOrderRemote.Click
        Dim blnRes As Boolean = False
        Cmd.Parameters.Clear()
        Cmd.Parameters.AddWithValue("@outtradeno", strOrderNo)
        Cmd.CommandText = "select * from t_order where outtradeno=@outtradeno"
        DA.Fill(DT)
        If DT.Rows.Count = 0 Then
            blnRes = False

        Else
            blnRes = True

        End If
        DT.Clear()

        Dim strResult As String = OrderQuery.Run("", strOrderNo)
        strResult = MLog.ConverOrderStr(strResult)
        If strResult.Contains("订单状态=支付成功") Then
            Timer1.Enabled = False
            Cmd.Parameters.Clear()
            Cmd.Parameters.AddWithValue("@outtradeno", strOrderNo)
            Cmd.CommandText = "select * from t_point_history where outtradeno=@outtradeno"
            DA.Fill(DT)
            ' A history row already exists, so the order was already credited and nothing more is
            ' done.
            If DT.Rows.Count > 0 Then

                DT.Clear()
            Else

                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@xh", strXh)
                Cmd.Parameters.AddWithValue("@outtradeno", strOrderNo)
                Cmd.Parameters.AddWithValue("@points", CmbPoint.Text)
                Cmd.Parameters.AddWithValue("@smoney", sigMoney)
                Cmd.Parameters.AddWithValue("@cdate", MLog.GetServerDate())
                Cmd.CommandText = "insert into t_point_history(xh,outtradeno,points,smoney,cdate) values(@xh,@outtradeno,@points,@smoney,@cdate)"
                Cmd.ExecuteNonQuery()
                Cmd.CommandText = "update t_student set points=points+@points,smoney=smoney+@smoney,spoint=spoint+@points where xh=@xh"
                Cmd.ExecuteNonQuery()

                Cmd.Parameters.Clear()
                Cmd.Parameters.AddWithValue("@content", strResult)
                Cmd.Parameters.AddWithValue("@outtradeno", strOrderNo)
                Cmd.CommandText = "update t_order set state='1',content=@content where outtradeno=@outtradeno"
                Cmd.ExecuteNonQuery()
                strContent = "完成一次积分充值，金额：" & TxtMoney.Text & ",积分：" & CmbPoint.Text
                MsgBox("订单号为:" & strOrderNo & "的订单已完成。消费金额" & TxtMoney.Text & ",获取" & CmbPoint.Text & "积分。" & vbNewLine & strResult)
                WriteLog()
                DisplayOrder()
            End If

        Else
            ' Any result other than success is shown to the user as is.
            MsgBox(strResult)
        End If

    End Sub

    ''' <summary>
    ''' Maps each point option to its price in yuan: index 0 is 5, index 1 is 10, index 2 is 20.
    ''' </summary>
    Private Sub CmbPoint_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPoint.SelectedIndexChanged
        Select Case CmbPoint.SelectedIndex
            Case 0
                TxtMoney.Text = "5"
            Case 1
                TxtMoney.Text = "10"
            Case 2
                TxtMoney.Text = "20"
        End Select
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub
End Class
