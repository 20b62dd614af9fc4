' Stand-in for the WebBrowser renderer: Mono's WebBrowser has no engine and loads no document.
' This control shows the address it was sent to, or the HTML given as its DocumentText, as text.
Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits TextBox

        Public Property IsWebBrowserContextMenuEnabled As Boolean = True
        Public Property ScriptErrorsSuppressed As Boolean
        Public Property WebBrowserShortcutsEnabled As Boolean = True

        Public Property DocumentText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
        End Sub

        Public Sub Navigate(urlString As String)
            Text = urlString
        End Sub
    End Class
End Namespace
