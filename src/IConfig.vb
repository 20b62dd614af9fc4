''' <summary>
''' 微信支付的配置，DemoConfig 实现，WxPayConfig.GetConfig 返回。
''' </summary>
Public Interface IConfig
    Function GetAppID() As String
    Function GetMchID() As String
    Function GetKey() As String
    Function GetAppSecret() As String
    Function GetSSlCertPath() As String
    Function GetSSlCertPassword() As String
    Function GetNotifyUrl() As String
    Function GetIp() As String
    Function GetProxyUrl() As String
    ''' <summary>
    ''' Only the two levels are integers; every other setting comes back as a string.
    ''' </summary>
    Function GetReportLevel() As Integer
    Function GetLogLevel() As Integer
End Interface
