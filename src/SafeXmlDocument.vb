' Provides an XmlDocument whose XmlResolver is cleared at construction, so loading XML does not
' resolve external entities or DTDs.
Imports System.Xml

''' <summary>
''' 修复微信XmlDocument super XmlResolver
'''  https://docs.microsoft.com/en-us/dotnet/framework/whats-new/whats-new-summary-of-changes
'''  https://support.microsoft.com/en-us/help/3191845/update-changes-the-xmldocument-xmlresolver-property-from-an-xmlsecure
'''  https://www.cvebase.com/cve/2017/0663
''' </summary>
Public Class SafeXmlDocument
    Inherits XmlDocument

    Public Sub New()
        ' Setting this in the constructor applies it before any Load call.
        Me.XmlResolver = Nothing
    End Sub
End Class
