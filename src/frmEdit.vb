Public Class frmEdit

    ''' <summary>
    ''' The picked tier becomes the percentage of the row being edited, the current row of the grid
    ''' on Form1's selected tab. That tab's selector goes back to "End of List", so its grid takes
    ''' edits again.
    ''' </summary>
    Private Sub radCab_Click(sender As Object, e As EventArgs) Handles radCab1.Click, radCab2.Click, radCab3.Click, RadCab4.Click, RadCab5.Click, RadCab7.Click
        Dim strPercentage As String = CType(sender, RadioButton).Text
        If Form1.tbStrip.SelectedTab Is Form1.TabPage1 Then
            Form1.dgvPlumbing.CurrentRow.Cells("PlbPercentage1").Value = strPercentage
            Form1.dudPlbg.Text = "End of List"
        ElseIf Form1.tbStrip.SelectedTab Is Form1.TabPage2 Then
            Form1.dgvCab.CurrentRow.Cells("CabPercentage").Value = strPercentage
            Form1.dudCab.Text = "End of List"
        ElseIf Form1.tbStrip.SelectedTab Is Form1.TabPage3 Then
            Form1.dgvCounter.CurrentRow.Cells("CountPercentage").Value = strPercentage
            Form1.dudCounter.Text = "End of List"
        ElseIf Form1.tbStrip.SelectedTab Is Form1.TabPage4 Then
            Form1.dgvHardware.CurrentRow.Cells("HDWPercentage").Value = strPercentage
            Form1.dudHardware.Text = "End of List"
        End If
        Me.Close()
    End Sub
End Class
