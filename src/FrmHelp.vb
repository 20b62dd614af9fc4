''' <summary>
''' Declares the form class without adding any members or event handlers.
''' </summary>
Public Class FrmHelp

End Class
