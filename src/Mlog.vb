' Writes audit rows to the MySQL t_log table and reformats order query text. WriteLog stamps each
' row with the database server's time from GetServerDate, the host's addresses from GetIPAddress
' and the machine name, plus the shared strXh, strKmDm and strContent values. All queries run on
' the shared CnDb connection, which must already be open. Option Compare Text makes InStr matching
' here case-insensitive.
Option Compare Text

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Net

Module MLog
    ''' <summary>
    ''' Callers set this before calling WriteLog, which reads it but never clears it, so a stale
    ''' value is logged again if it is not reset.
    ''' </summary>
    Public strContent As String
    Public Sub WriteLog()
        Dim sdate, sip, scom As String
        Dim sqlcommand As MySqlCommand

        ' Time comes from the database server rather than the local clock, at the cost of an extra
        ' query on CnDb.
        sdate = GetServerDate()
        sip = GetIPAddress()
        scom = My.Computer.Name

        sqlcommand = New MySqlCommand
        sqlcommand.Connection = CnDb
        ' Values travel as parameters, so quotes inside strContent cannot alter the statement.
        sqlcommand.CommandText = "insert into t_log(xh,kmdm,sdatetime,computername,content) values(@xh,@kmdm,@sdatetime,@computername,@content)"
        sqlcommand.Parameters.AddWithValue("@xh", strXh)
        sqlcommand.Parameters.AddWithValue("@kmdm", strKmDm)
        sqlcommand.Parameters.AddWithValue("@sdatetime", sdate)
        sqlcommand.Parameters.AddWithValue("@computername", scom)
        sqlcommand.Parameters.AddWithValue("@content", strContent)
        sqlcommand.ExecuteNonQuery()

    End Sub

    Public Function GetServerDate() As String
        Dim dt As New DataTable
        Dim sqlcommand As MySqlCommand
        Dim dataadapter As MySqlDataAdapter
        Dim sdate As String

        sqlcommand = New MySqlCommand
        dataadapter = New MySqlDataAdapter
        sqlcommand.Connection = CnDb
        dataadapter.SelectCommand = sqlcommand
        sqlcommand.CommandText = "select f_getdatetime() as t"
        sqlcommand.ExecuteNonQuery()
        dataadapter.Fill(dt)

        ' Reads column t of the first row, which throws if the query returns no rows, and formats
        ' it as a 24-hour text timestamp.
        sdate = Format(dt.Rows(0).Item("t"), "yyyy-MM-dd HH:mm:ss")
        dt.Clear()
        dt.Dispose()
        dataadapter.Dispose()
        GetServerDate = sdate

    End Function
    ''' <summary>
    ''' 获取本地IP
    ''' </summary>
    ''' <returns>结果只能是15位，这里限制50，应数据库要求</returns>
    Public Function GetIPAddress() As String
        ' 获得本机局域网IP地址 
        Dim ipArray As IPAddress()
        ' Resolves every address registered for this machine's name, IPv4 and IPv6 alike.
        ipArray = Dns.GetHostAddresses(My.Computer.Name)
        Dim ip As String
        ip = ""
        For i = 0 To UBound(ipArray)
            ' Each address is followed by a comma, so two addresses a and b give "a,b," with a
            ' trailing comma.
            ip &= ipArray(i).ToString & ","
        Next

        ' Truncation to 50 characters can cut an address part-way through.
        If Len(ip) > 50 Then
            ip = ip.Substring(0, 50)
        End If
        Return ip
    End Function

    ''' <summary>
    ''' 将订单状态转化为
    ''' （订单号，订单金额，支付状态）
    ''' </summary>
    ''' <param name="strResult"></param>
    ''' <returns></returns>
    Function ConverOrderStr(strResult As String) As String
        Dim strValue As String = ""
        '转化格式出理，字符串操作
        strResult = strResult.Trim()
        ' Expects one key=value field per CR LF separated line.
        Dim orderStr() As String = Split(strResult, vbCrLf)
        Dim i = 0
        For i = 0 To orderStr.Length - 1
            ' Only the first matching branch applies to each line. Contains is case-sensitive even
            ' under Option Compare Text.
            If orderStr(i).Contains("out_trade_no") Then
                ' Takes everything after the first "=". For "out_trade_no=123", InStr gives 13, so
                ' Mid starts at 14 with length 3 and yields "123".
                strValue = strValue & vbCrLf & "订单号" & "=" & Mid(orderStr(i), InStr(orderStr(i), "=") + 1, orderStr(i).Length - InStr(orderStr(i), "="))
            ElseIf orderStr(i).Contains("trade_state_desc=订单未支付") Then
                strValue = strValue & vbCrLf & "订单状态" & "=" & "订单未支付"
            ElseIf orderStr(i).Contains("cash_fee=") Then
                ' The text is implicitly converted and divided by 100, so "cash_fee=150" shows as
                ' 【1.5】元. Non-numeric text throws.
                strValue = strValue & vbCrLf & "订单金额" & "=【" & Mid(orderStr(i), InStr(orderStr(i), "=") + 1, orderStr(i).Length) / 100 & "】元"
            ElseIf orderStr(i).Contains("trade_state=SUCCESS") Then
                strValue = strValue & vbCrLf & "订单状态" & "=" & "支付成功"
            ElseIf orderStr(i).Contains("transaction_id=") Then
                strValue = strValue & vbCrLf & "微信交易单号" & "=" & Mid(orderStr(i), InStr(orderStr(i), "=") + 1, orderStr(i).Length)
            ElseIf orderStr(i).Contains("time_end=") Then
                strValue = strValue & vbCrLf & "交易结束时间" & "=" & Mid(orderStr(i), InStr(orderStr(i), "=") + 1, orderStr(i).Length)
            End If
        Next
        ' Each entry starts with CR LF, so a non-empty result begins with a line break, and with
        ' no matches the result is empty.
        Return strValue
    End Function

End Module
