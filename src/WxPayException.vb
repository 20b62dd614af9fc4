''' <summary>
''' 微信支付异常
''' </summary>
Public Class WxPayException
    Inherits Exception

    ''' <summary>
    ''' Carries only the message, with no inner exception or error code.
    ''' </summary>
    Public Sub New(msg As String)
        MyBase.New(msg)
    End Sub
End Class
