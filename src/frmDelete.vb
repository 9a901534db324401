Public Class frmDelete

    Private Sub frmDelete_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Mimic the layout of the front end so user is selecting and adding back in from a familiar place.
        lstDelete.View = View.Details
        lstDelete.GridLines = True
        lstDelete.FullRowSelect = True
        lstDelete.Columns.Add("Disc%", 42)
        lstDelete.Columns.Add("Description Major", 150)
        lstDelete.Columns.Add("Description Minor", 190)
        lstDelete.Columns.Add("Major", 50)
        lstDelete.Columns.Add("Minor", 50)

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        'Basic error handing that doesn not allow user to skip through any of the suceeding code. Had to be an order that just made sense...
        If Form1.txtID.Text = "" Then
            MsgBox("Please choose a customer.", MsgBoxStyle.Critical, "Missing Information")
            Form1.cmbCustName.Focus()
            ' Opening the list puts the user straight into picking a customer.
            Form1.cmbCustName.DroppedDown = True
            Exit Sub
        End If

        Dim Q As MsgBoxResult = MsgBox("This will submit your selections for changes are you sure?", MsgBoxStyle.YesNoCancel, "Submit Changes")
        If Q = MsgBoxResult.No Or Q = MsgBoxResult.Cancel Then
            FileClose(1)
            Exit Sub
        Else
            Form1.upload_file()
        End If

    End Sub
End Class
