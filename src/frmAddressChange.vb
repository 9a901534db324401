''' <summary>
''' A Windows form carrying seven public string fields, strChkResult1 through strChkResult7, that
''' any code holding the form can set or read.
''' </summary>
Public Class frmAddressChange
    Inherits System.Windows.Forms.Form

    Public strChkResult1 As String
    Public strChkResult2 As String
    Public strChkResult3 As String
    Public strChkResult4 As String
    Public strChkResult5 As String
    Public strChkResult6 As String
    Public strChkResult7 As String
End Class
