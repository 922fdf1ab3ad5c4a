''' <summary>
''' Declares the frmPassword class, which adds no members of its own.
''' </summary>
Public Class frmPassword

End Class
