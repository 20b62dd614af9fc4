''' <summary>
''' 微信支付的数据：字段名与值，按字段名排序。
''' </summary>
Public Class WxPayData
    ''' <summary>
    ''' The default string comparer is used, so keys come out in culture-aware sorted order, and
    ''' setting an existing key replaces its value.
    ''' </summary>
    Private m_values As New SortedDictionary(Of String, Object)

    Public Sub SetValue(key As String, value As Object)
        m_values(key) = value
    End Sub

    Public Function GetValue(key As String) As Object
        Dim value As Object = Nothing
        ' A missing key leaves value as Nothing instead of throwing.
        m_values.TryGetValue(key, value)
        Return value
    End Function

    ''' <summary>
    ''' 每个字段一行 key=value，行间以 CR LF 分隔（MLog.ConverOrderStr 按 vbCrLf 拆分）。
    ''' </summary>
    Public Function ToPrintStr() As String
        Dim lines As New List(Of String)
        For Each pair As KeyValuePair(Of String, Object) In m_values
            ' A Nothing value prints as key= with nothing after it.
            lines.Add(pair.Key & "=" & Convert.ToString(pair.Value))
        Next
        Return String.Join(vbCrLf, lines)
    End Function
End Class
