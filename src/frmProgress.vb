''' <summary>
''' Declares an empty class; this declaration gives it no members or behavior.
''' </summary>
Public Class frmProgress
End Class
