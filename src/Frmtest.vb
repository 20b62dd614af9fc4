''' <summary>
''' Declares the form class without adding any members or event handlers.
''' </summary>
Public Class Frmtest

End Class
