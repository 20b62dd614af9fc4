Option Compare Text

''' <summary>
''' Both functions send one order query through WxPayApi.OrderQuery with the same second argument.
''' The query is keyed by transaction_id when it is non-empty, otherwise by out_trade_no. Run
''' returns the reply as printable text, while Run1 returns the reply object itself.
''' </summary>
Public Class OrderQuery

    ''' <summary>
    ''' transaction_id takes precedence. Because VB compares Nothing as equal to "", both
    ''' Nothing and "" fall back to out_trade_no.
    ''' </summary>
    Public Shared Function Run(transaction_id As String, out_trade_no As String) As String

        Dim data As New WxPayData()
        If transaction_id <> "" Then
            data.SetValue("transaction_id", transaction_id)
        Else
            data.SetValue("out_trade_no", out_trade_no)
        End If
        Dim result As WxPayData = WxPayApi.OrderQuery(data, 6)

        ' Returns the reply formatted as text; a caller that needs individual fields can use Run1
        ' instead.
        Return result.ToPrintStr()
    End Function

    Public Shared Function Run1(transaction_id As String, out_trade_no As String) As WxPayData

        Dim data As New WxPayData()
        ' This makes the same key choice as Run, because And evaluates both sides and Nothing
        ' compares equal to "".
        If transaction_id IsNot Nothing And transaction_id <> "" Then
            data.SetValue("transaction_id", transaction_id)
        Else
            data.SetValue("out_trade_no", out_trade_no)
        End If
        Dim result As WxPayData = WxPayApi.OrderQuery(data, 6)

        Return result
    End Function

End Class
