Public Class frmRestrict

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'WRITE THE CHECKED LINES TO THE UPLOAD FILE AND MAIL IT
        Form1.restrictions_upload()
    End Sub
End Class
