' Stand-in for the WebBrowser renderer: Mono's WebBrowser has no engine, and its Document stays
' Nothing after Navigate. This control shows the address it was sent to, or the HTML written to
' its document, as text.
Namespace Global.System.Windows.Forms

    Public Class WebBrowser
        Inherits TextBox

        Public Property IsWebBrowserContextMenuEnabled As Boolean = True
        Public Property ScriptErrorsSuppressed As Boolean
        Public Property WebBrowserShortcutsEnabled As Boolean = True
        Public ReadOnly Property Document As WebBrowserDocument

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = ScrollBars.Vertical
            Document = New WebBrowserDocument(Me)
        End Sub

        Public Sub Navigate(urlString As String)
            Text = urlString
        End Sub
    End Class

    Public Class WebBrowserDocument
        Private m_browser As WebBrowser

        Friend Sub New(browser As WebBrowser)
            m_browser = browser
        End Sub

        Public Sub Write(text As String)
            m_browser.Text = text
        End Sub
    End Class
End Namespace
