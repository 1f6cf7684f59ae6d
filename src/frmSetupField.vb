''' <summary>
''' Declares the frmSetupField form class with no members or handlers of its own.
''' </summary>
Public Class frmSetupField
End Class
