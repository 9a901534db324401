Public Class frmEdit

    ''' <summary>
    ''' The picked tier becomes the percentage of the row being edited, the current row of the grid
    ''' on Form1's selected tab, and the pages picked for its brand take the tier's letter (radCab1
    ''' to RadCab5 give A to E, RadCab7 gives F). The row reads as a pick of that tier would. That
    ''' tab's selector goes back to "End of List", so its grid takes edits again. Mono begins editing
    ''' a current cell that is clicked again, and the cell's old text would be written back when that
    ''' edit ends, so it is ended first.
    ''' </summary>
    Private Sub radCab_Click(sender As Object, e As EventArgs) Handles radCab1.Click, radCab2.Click, radCab3.Click, RadCab4.Click, RadCab5.Click, RadCab7.Click
        Dim strPercentage As String = CType(sender, RadioButton).Text
        Dim strSuffix As String = "ABCDEF".Substring(Array.IndexOf({radCab1, radCab2, radCab3, RadCab4, RadCab5, RadCab7}, sender), 1)
        If Form1.tbStrip.SelectedTab Is Form1.TabPage1 Then
            Form1.dgvPlumbing.EndEdit()
            Form1.dgvPlumbing.CurrentRow.Cells("PlbPercentage1").Value = If(strPercentage <> "See eCommerce Site", strPercentage, "1")
            Form1.dgvPlumbing.CurrentRow.DefaultCellStyle.ForeColor = If(strPercentage = "0%", Color.Red, Color.Empty)
            Form1.replace_picked_pages(Form1.dgvPlumbing.CurrentRow.Cells("PlbBrand1").Value, strSuffix)
            Form1.dudPlbg.Text = "End of List"
        ElseIf Form1.tbStrip.SelectedTab Is Form1.TabPage2 Then
            Form1.dgvCab.EndEdit()
            Form1.dgvCab.CurrentRow.Cells("CabPercentage").Value = strPercentage
            Form1.replace_picked_pages(Form1.dgvCab.CurrentRow.Cells("CabBrand").Value, strSuffix)
            Form1.dudCab.Text = "End of List"
        ElseIf Form1.tbStrip.SelectedTab Is Form1.TabPage3 Then
            Form1.dgvCounter.EndEdit()
            Form1.dgvCounter.CurrentRow.Cells("CountPercentage").Value = strPercentage
            Form1.dgvCounter.CurrentRow.DefaultCellStyle.ForeColor = If(strPercentage = "0%", Color.Red, Color.Empty)
            Form1.replace_picked_pages(Form1.dgvCounter.CurrentRow.Cells("CountBrand").Value, strSuffix)
            Form1.dudCounter.Text = "End of List"
        ElseIf Form1.tbStrip.SelectedTab Is Form1.TabPage4 Then
            Form1.dgvHardware.EndEdit()
            Form1.dgvHardware.CurrentRow.Cells("HDWPercentage").Value = strPercentage
            Form1.dgvHardware.CurrentRow.DefaultCellStyle.ForeColor = If(strPercentage = "0%", Color.Red, Color.Empty)
            Form1.replace_picked_pages(Form1.dgvHardware.CurrentRow.Cells("HDWBrand").Value, strSuffix)
            Form1.dudHardware.Text = "End of List"
        End If
        Me.Close()
    End Sub
End Class
