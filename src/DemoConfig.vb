''' <summary>
''' Supplies fixed configuration values through the IConfig interface. Each getter returns a
''' constant literal, so nothing is read from files or the environment and every call yields the
''' same value. WxPayConfig.GetConfig builds one instance of this class and hands it out as the
''' shared IConfig.
''' </summary>
Public Class DemoConfig
    Implements IConfig

    Public d As Object()

    ''' <summary>
    ''' WxPayConfig.GetConfig builds the instance through this parameterless constructor, which does
    ''' no setup.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Function GetAppID() As String Implements IConfig.GetAppID
        Return "YOUR_APP_ID"
    End Function

    Public Function GetMchID() As String Implements IConfig.GetMchID
        Return "YOUR_MCH_ID"
    End Function

    Public Function GetKey() As String Implements IConfig.GetKey
        Return "YOUR_API_KEY"
    End Function

    Public Function GetAppSecret() As String Implements IConfig.GetAppSecret
        Return "YOUR_APP_SECRET"
    End Function

    Public Function GetSSlCertPath() As String Implements IConfig.GetSSlCertPath
        Return ""
    End Function

    Public Function GetSSlCertPassword() As String Implements IConfig.GetSSlCertPassword
        Return ""
    End Function


    Public Function GetNotifyUrl() As String Implements IConfig.GetNotifyUrl
        Return "http://203.0.113.10/wxapi/example/NativeNotifyPage.aspx"
    End Function

    Public Function GetIp() As String Implements IConfig.GetIp
        Return "0.0.0.0"
    End Function

    Public Function GetProxyUrl() As String Implements IConfig.GetProxyUrl
        Return ""
    End Function

    ''' <summary>
    ''' The report and log levels are plain integers whose meaning is decided by the code that reads
    ''' them.
    ''' </summary>
    Public Function GetReportLevel() As Integer Implements IConfig.GetReportLevel
        Return 1
    End Function

    Public Function GetLogLevel() As Integer Implements IConfig.GetLogLevel
        Return 1
    End Function
End Class
