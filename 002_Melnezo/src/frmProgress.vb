''' <summary>
''' Declares the form class; no members or event handlers are defined here.
''' </summary>
Public Class frmProgress

End Class
