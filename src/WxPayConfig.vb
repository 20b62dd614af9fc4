''' <summary>
''' Hands out one shared IConfig, created lazily as a DemoConfig on the first call. The second
''' Nothing check inside SyncLock stops concurrent first calls from creating two instances.
''' </summary>
Public Class WxPayConfig

    Private Shared config As IConfig

    Private Shared syncRoot As Object = New Object()

    Public Shared Function GetConfig() As IConfig
        If config Is Nothing Then
            SyncLock syncRoot
                If config Is Nothing Then
                    config = New DemoConfig()
                End If
            End SyncLock
        End If
        Return config
    End Function
End Class
