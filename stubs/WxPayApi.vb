' Stand-in for the WeChat Pay order query (a billing service that cannot be had here).
' Every order is answered as not paid. Only a test's own call to MarkPaid may mark an order
' paid, so that the paid branches of the program can be reached.
Public Class WxPayApi
    Private Shared paid As New Dictionary(Of String, WxPayData)

    Public Shared Function OrderQuery(inputObj As WxPayData, Optional timeOut As Integer = 6) As WxPayData
        Dim outTradeNo As String = Convert.ToString(inputObj.GetValue("out_trade_no"))
        If paid.ContainsKey(outTradeNo) Then Return paid(outTradeNo)
        Dim result As New WxPayData()
        result.SetValue("out_trade_no", outTradeNo)
        result.SetValue("trade_state", "NOTPAY")
        result.SetValue("trade_state_desc", "订单未支付")
        Return result
    End Function

    Public Shared Sub MarkPaid(outTradeNo As String, cashFee As Integer, transactionId As String, timeEnd As String)
        Dim result As New WxPayData()
        result.SetValue("out_trade_no", outTradeNo)
        result.SetValue("trade_state", "SUCCESS")
        result.SetValue("trade_state_desc", "支付成功")
        result.SetValue("cash_fee", cashFee)
        result.SetValue("transaction_id", transactionId)
        result.SetValue("time_end", timeEnd)
        paid(outTradeNo) = result
    End Sub
End Class
