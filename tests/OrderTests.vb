''' <summary>Buying points and querying orders, with the billing stand-in.</summary>
Public Class OrderTests

    ''' <summary>
    ''' Logs in, checks that the 获取积分 item is available, and opens the purchase form through it.
    ''' </summary>
    Private Shared Function BuyPoints() As Frm购买积分
        Login("2021001")
        Check(Forms.FrmMain.获取积分ToolStripMenuItem.Available, "获取积分 shown")
        Forms.FrmMain.获取积分ToolStripMenuItem.PerformClick()
        Pump()
        Return Forms.Frm购买积分
    End Function

    ''' <summary>Creates and pays an order; the query button opens 30 ticks after paying.</summary>
    Private Shared Function NewOrder(f As Frm购买积分) As String
        ' The form must report an unpaid order after the click. The number returned is read from
        ' TxtOrderNo once the query button opens.
        f.ButCreateOrder.PerformClick()
        Equal("当前有未支付订单，请完成未支付订单，或删除此订单！", f.LblDisplay.Text)
        f.ButPay.PerformClick()
        ' A 10 ms interval makes the 30 ticks pass quickly. The timer is stopped afterwards so it
        ' does not keep running into the rest of the test.
        f.Timer1.Interval = 10
        PumpUntil(Function() f.ButQOrderRemote.Enabled)
        f.Timer1.Enabled = False
        Return f.TxtOrderNo.Text
    End Function

    <Fact>
    Public Sub BuyPoints_CreatesPaysQueriesAndDeletesAnOrder()
        Sql("delete from t_order where xh='2021001'")
        Sql("delete from t_point_history where xh='2021001'")
        Dim f As Frm购买积分 = BuyPoints()
        Contains("验证邮箱或手机号会获取30积分", f.LblDisplay.Text)
        Dim orderNo As String = NewOrder(f)
        ' The order number begins with the student number and carries 300, the points bought.
        Check(orderNo.StartsWith("2021001computersyAB300ABC"), "order number " & orderNo)
        ' smoney 1000 read as fen is 10 yuan, the amount shown in the paid message of the next
        ' test.
        Equal(1, Scalar("select count(*) from t_order where xh='2021001' and state='0' and smoney=1000 and points=300"), "order row")
        Equal("http://localhost/pay/order.aspx?orderno=" & orderNo & "&smoney=1000", f.WB1.Text, "pay page")
        f.ButQOrderRemote.PerformClick()
        ' With no MarkPaid call for this number, the query answers NOTPAY and the form shows its
        ' description.
        Equal(vbCrLf & "订单号=" & orderNo & vbCrLf & "订单状态=订单未支付", LastMessage())
        f.ButDelOrder.PerformClick()
        Equal(0, Scalar("select count(*) from t_order where xh='2021001'"), "order deleted")
        Check(f.ButCreateOrder.Enabled AndAlso Not f.ButDelOrder.Enabled, "a new order may be made")
    End Sub

    ''' <summary>
    ''' Marking the order paid and querying credits 300 points: 100 + 300 = 400. A second query
    ''' leaves 400 and one history row.
    ''' </summary>
    <Fact>
    Public Sub BuyPoints_APaidOrderIsCreditedOnce()
        Sql("delete from t_order where xh='2021001'")
        Sql("delete from t_point_history where xh='2021001'")
        Sql("update t_student set points=100, smoney=0 where xh='2021001'")
        Dim f As Frm购买积分 = BuyPoints()
        Dim orderNo As String = NewOrder(f)
        ' Records a SUCCESS answer for this order number, which later OrderQuery calls return in
        ' place of NOTPAY.
        WxPayApi.MarkPaid(orderNo, 1000, "4200000001", "20261216120000")
        f.ButQOrderRemote.PerformClick()
        Contains("的订单已完成。消费金额10元,获取300积分。", LastMessage())
        Contains("订单状态=支付成功", LastMessage())
        Equal(400, Scalar("select points from t_student where xh='2021001'"), "credited")
        Equal("1", Scalar("select state from t_order where outtradeno=@p0", orderNo), "order paid")
        f.ButQOrderRemote.PerformClick()
        Equal(400, Scalar("select points from t_student where xh='2021001'"), "credited once")
        Equal(1, Scalar("select count(*) from t_point_history where outtradeno=@p0", orderNo), "one history row")
    End Sub

    <Fact>
    Public Sub OrderQuery_ShownWhenPointsAreBought_ListsHistory_QueriesOwnOrdersOnly_AndCreditsAPaidOne()
        Sql("delete from t_order where xh='2021001'")
        Sql("delete from t_point_history where xh='2021001'")
        Sql("update t_student set points=0 where xh='2021001'")
        ' Two history rows one month apart give a known order after sorting by date.
        Sql("insert into t_point_history(xh,outtradeno,points,smoney,cdate) values('2021001','2021001computersyAB100ABC7',100,500,'2026-01-01 00:00:00'),('2021001','2021001computersyAB100ABC8',100,500,'2026-02-01 00:00:00')")
        ' displaygetpoint '0' hides both menu items. The Finally block sets it back so the second
        ' login shows them.
        Sql("update t_syscode set svalue='0' where ident='displaygetpoint'")
        Try
            Login("2021001")
            Check(Not Forms.FrmMain.获取积分ToolStripMenuItem.Available AndAlso Not Forms.FrmMain.订单查询ToolStripMenuItem.Available, "hidden when points are not bought")
        Finally
            Sql("update t_syscode set svalue='1' where ident='displaygetpoint'")
        End Try
        Reset()
        Login("2021001")
        Check(Forms.FrmMain.订单查询ToolStripMenuItem.Available, "订单查询 shown")
        Forms.FrmMain.订单查询ToolStripMenuItem.PerformClick()
        Pump()
        Dim f As Frm订单查询 = Forms.Frm订单查询
        Equal(Scalar("select count(*) from t_point_history where xh='2021001'"), f.DGV1.Rows.Count - If(f.DGV1.AllowUserToAddRows, 1, 0), "history rows")
        f.DGV1.Sort(f.DGV1.Columns(5), ComponentModel.ListSortDirection.Ascending)
        f.DGV1.CurrentCell = f.DGV1.Rows(1).Cells(2)
        f.DGV1.CurrentCell = f.DGV1.Rows(0).Cells(2)
        Equal("2021001computersyAB100ABC7", f.TxtOrderNo.Text, "the oldest order, sorted first")
        ' A number with another student's prefix is refused before any query is made.
        f.TxtOrderNo.Text = "2021002computersyAB100ABC9"
        f.BurQ.PerformClick()
        Equal("只能查询本人订单", LastMessage())
        f.ButGetNewOrder.PerformClick()
        Equal("无订单", LastMessage())
        Sql("insert into t_order(xh,outtradeno,ordertime,state,smoney,points) values('2021001','2021001computersyAB100ABC1','2026-12-16 10:00:00','0',500,100)")
        f.ButGetNewOrder.PerformClick()
        Equal("2021001computersyAB100ABC1", f.TxtOrderNo.Text)
        ' Run1 is called directly and hands back the answer of the query.
        Equal("NOTPAY", OrderQuery.Run1("", "2021001computersyAB100ABC1").GetValue("trade_state"), "Run1 returns the query's answer")
        Contains("订单状态=订单未支付", f.TxtResult.Text)
        WxPayApi.MarkPaid("2021001computersyAB100ABC1", 500, "4200000002", "20261216120000")
        f.BurQ.PerformClick()
        ' 500 fen is 5 yuan, and the 100 points take the balance from 0 to 100.
        Equal("本次查询的订单支付成功，金额5元，获取积分100已存入本人账户", LastMessage())
        Contains("订单金额=【5】元", f.TxtResult.Text)
        ' Clearing the messages makes a silent repeat query measurable as zero messages.
        Messages.Clear()
        f.BurQ.PerformClick()
        Equal(0, Messages.Count, "no second credit")
        Equal(100, Scalar("select points from t_student where xh='2021001'"), "credited once")
    End Sub
End Class
