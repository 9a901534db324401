' Declares many of the form's controls as WithEvents fields, so that handlers elsewhere in the
' class can attach to their events with Handles clauses. It also nests a comparer that orders
' ListView rows by the text of one chosen column, ascending or descending.
Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBillEmail As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents HDWBrand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HDWPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents lblCurPercent As System.Windows.Forms.Label
    Friend WithEvents btnPrintDiscountPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPlbgSpNet As System.Windows.Forms.Label
    Friend WithEvents btnRestrict As System.Windows.Forms.Button
    Friend WithEvents PlbPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlbBrand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dudPlumbing As System.Windows.Forms.DomainUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' Unlike the other controls, this grid is Public, so code outside Form1 can reach it through a
    ''' form instance.
    ''' </summary>
    Public WithEvents dgvPlumbing As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PlbBrand1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PlbPercentage1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblDatabase As System.Windows.Forms.Label
    Friend WithEvents DeleteSelectedRowsToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' Sorts ListViewItem objects by the text of a single sub-item column, comparing the strings as
    ''' plain text rather than as numbers.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer
        Dim col As Integer
        Dim order As SortOrder
        ''' <summary>
        ''' With no arguments, the comparer sorts by the first column (index 0) in ascending order.
        ''' </summary>
        Public Sub New()
            col = 0
            order = SortOrder.Ascending
        End Sub
        Public Sub New(column As Integer, order As SortOrder)
            col = column
            Me.order = order
        End Sub
        ''' <summary>
        ''' Both arguments must be ListViewItem objects with a sub-item at index col, or the cast or
        ''' the indexer throws.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim returnVal = -1
            ' String.Compare is culture-sensitive and works character by character, so "10" sorts
            ' before "9" because '1' comes before '9'.
            returnVal = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
            ' Only Descending flips the sign, so SortOrder.None sorts the same way as Ascending;
            ' for example, a result of -1 becomes 1 here.
            If order = SortOrder.Descending Then
                returnVal *= -1
            End If
            Return returnVal
        End Function
    End Class
    Friend WithEvents btnSpNetChg As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
End Class
