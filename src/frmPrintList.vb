' Prints and previews the rows of ListView2 beneath a header block read from Form1's labels, text
' boxes and picture box. Both buttons stop with a message when the list is empty, then pass
' PrintDocument1 to a print dialog or to a maximized preview dialog. The PrintPage handler draws
' the header block and the image on each page and, in Details view, calls PrintDetails for the
' table. PrintDetails keeps its page number and next row in Static locals, so each PrintPage call
' carries on where the last page stopped; it resets them after the last row.
Imports System.Drawing.Printing
Public Class frmPrintList
    Private Sub btnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintList.Click

        If ListView2.Items.Count = 0 Then
            MsgBox("Nothing to Print")
            Exit Sub
        End If

        ' The dialog is bound to the document and starts from its current printer settings, and
        ' AllowSomePages lets the user choose a page range.
        PrintDialog1.Document = PrintDocument1
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        PrintDialog1.AllowSomePages = True

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            ' The chosen settings are copied back before Print, so the job uses the printer and
            ' range picked in the dialog.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If

    End Sub

    Private Sub btnPrintFormPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintFormPreview.Click

        If ListView2.Items.Count = 0 Then
            MsgBox("Nothing to Print")
            Exit Sub
        End If

        Dim printpreview As PrintPreviewDialog
        printpreview = New PrintPreviewDialog
        printpreview.WindowState = FormWindowState.Maximized
        printpreview.Document = PrintDocument1
        printpreview.ShowDialog()
        ' ShowDialog does not dispose a form when it closes, so the preview dialog is disposed
        ' here.
        printpreview.Dispose()
    End Sub

    Private Sub frmPrintList_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.mbolPrintListColumns = False
    End Sub

    ''' <summary>
    ''' Draws every subitem in bold Arial 10, with columns 100 units apart from x=100 and rows 15
    ''' units apart.
    ''' </summary>
    Private Sub PrintPageHandler(ByVal sender As Object, ByVal args As System.Drawing.Printing.PrintPageEventArgs)

        Dim itm As ListViewItem
        Dim subItm As ListViewItem.ListViewSubItem
        Dim intX As Integer = 0
        Dim intY As Integer = 0
        Dim intCount As Integer = 1

        For Each itm In ListView2.Items
            intX = 0
            For Each subItm In itm.SubItems
                intX += 100
                ' intCount starts at 1, so the first row sits at y=115 and the third subitem of
                ' the second row lands at (300, 130).
                intY = 100 + intCount * 15
                args.Graphics.DrawString(subItm.Text, New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Bold), System.Drawing.Brushes.Black, intX, intY)
            Next

            intCount += 1
        Next

    End Sub

    ''' <summary>
    ''' Positions are in the default print unit of hundredths of an inch: business details at x=400,
    ''' customer details at x=610, and the two-line price notice at y=1000.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage '(1) declare all the details that you want to print
        e.Graphics.DrawString(Form1.lblTMName.Text, SystemFonts.DefaultFont, Brushes.Black, 400, 75)  'Business Name
        e.Graphics.DrawString(Form1.lblAddress.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 90) 'Company Address
        e.Graphics.DrawString(Form1.lblCity.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 100)
        e.Graphics.DrawString(Form1.lblState.Text + " " + Form1.lblZip.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 110)
        e.Graphics.DrawString(Form1.lblPhone.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 120)
        e.Graphics.DrawString(Form1.lblEmail.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 130)

        e.Graphics.DrawString("Print Date: " & Today(), SystemFonts.DefaultFont, Brushes.Black, 610, 50)
        e.Graphics.DrawString(Form1.cmbCustName.Text, SystemFonts.DefaultFont, Brushes.Black, 610, 85) 'Customer Name
        e.Graphics.DrawString(Form1.txtAddress.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 100) 'Customer Address
        e.Graphics.DrawString(Form1.txtCity.Text + " " + Form1.txtState.Text + " " + Form1.txtZip.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 110)
        e.Graphics.DrawString(Form1.txtID.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 120) 'Customer Phone Number
        e.Graphics.DrawString(Form1.lblAccount.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 130) 'Customer account number

        e.Graphics.DrawString("We reserve the right to change our product's prices at any time without further notice however, if you have,", SystemFonts.DefaultFont, Brushes.Black, 100, 1000)
        e.Graphics.DrawString("ordered but not yet paid for a product, we guarantee the price for one month from when the order was placed.", SystemFonts.DefaultFont, Brushes.Black, 100, 1010)

        Dim intImageWidth As Integer = Form1.PictureBox1.Width
        Dim intImageHeight As Integer = Form1.PictureBox1.Height

        Dim PaperSize As System.Drawing.Printing.PaperSize = PrintDocument1.DefaultPageSettings.PaperSize
        Dim intLeftMargin, intTopMargin As Integer

        ' A dimension smaller than the paper is centred, so a 250-wide image on 850-wide paper
        ' gives a left margin of 300; a dimension as large as the paper or larger gets 0.
        If intImageWidth < PaperSize.Width Then
            intLeftMargin = Convert.ToInt32(((PaperSize.Width - intImageWidth) / 2))
        Else
            intLeftMargin = 0
        End If
        If intImageHeight < PaperSize.Height Then
            intTopMargin = Convert.ToInt32(((PaperSize.Height - intImageHeight) / 2))
        Else
            intTopMargin = 0
        End If

        ' The image is drawn at (20, 20) at the picture box's on-screen size.
        Dim Rect As New Rectangle(20, 20, intImageWidth, intImageHeight)
        e.Graphics.DrawImage(Form1.PictureBox1.Image, Rect)

        ' In any other view only the header block, image and notice are printed.
        If (ListView2.View = View.Details) Then
            PrintDetails(e)
        End If

    End Sub

    ''' <summary>
    ''' Draws one page of a grid holding the first three columns, with a shaded header row, and puts
    ''' the page number at the bottom centre.
    ''' </summary>
    Private Sub PrintDetails(ByRef e As PrintPageEventArgs)

        'Note: Static ints added to ensure correct page offset...

        Static intFirstItemIndex As Integer = 0
        Static intPage As Integer = 0

        ' The form's screen DPI scales padding and row height. At 96 DPI the padding is 4 and rows
        ' are font height + 10; at 144 DPI they are 6 and font height + 15.
        Dim objGraphics As Graphics = CreateGraphics()
        Dim intHorizontalDPI As Integer = CInt(objGraphics.DpiX)
        objGraphics.Dispose()

        Dim rcCell As Rectangle = Rectangle.Empty
        Dim intPadding As Single = 4 * (intHorizontalDPI / 96)
        Dim intRowHeight As Single = (ListView2.Font.Height) + (10 * (intHorizontalDPI / 96))

        Dim objStringFormat As New StringFormat()

        Dim intWidth As Single = e.Graphics.MeasureString(intPage, ListView2.Font).Width

        ' Cell text stays on one line, is cut off with an ellipsis and is centred vertically.
        objStringFormat.FormatFlags = StringFormatFlags.NoWrap
        objStringFormat.Trimming = StringTrimming.EllipsisCharacter
        objStringFormat.LineAlignment = StringAlignment.Center

        ' Incremented before drawing, so the first page is numbered 1.
        intPage = intPage + 1

        'Keep track of the Print Area X and Y printing position...
        Dim intPrintAreaX As Integer = e.MarginBounds.X + 75
        Dim intPrintAreaY As Integer = e.MarginBounds.Y + 100

        'Draw all column headers...

        For intColumnIndex As Integer = 0 To 2

            'Create a new Cell Rectangle...
            With rcCell
                ' ListView2 needs at least three columns, or Columns(intColumnIndex) throws.
                .X = intPrintAreaX
                .Y = intPrintAreaY
                .Width = ListView2.Columns(intColumnIndex).Width
                .Height = intRowHeight
            End With

            e.Graphics.FillRectangle(Brushes.LightGray, rcCell)
            e.Graphics.DrawRectangle(Pens.DarkGray, rcCell)

            'Adjust Cell X for padding...
            With rcCell
                ' The text rectangle is inset by the padding, and X then advances by the reduced
                ' width plus the padding. A 100-wide column therefore gets 96 units of text and
                ' still moves X by 100.
                .X = rcCell.X + intPadding
                .Width = rcCell.Width - intPadding
            End With

            'Draw column header text...
            e.Graphics.DrawString(ListView2.Columns(intColumnIndex).Text, ListView2.Font, Brushes.Black, rcCell, objStringFormat)

            intPrintAreaX += rcCell.Width + intPadding 'Increment our X position...

        Next

        intPrintAreaY += intRowHeight 'Move down to the next row...

        'Output individual cell items for every row...
        For intItemIndex As Integer = intFirstItemIndex To ListView2.Items.Count() - 1
            Dim objItem As ListViewItem = ListView2.Items(intItemIndex)
            'Reset the Print Area X position to the left margin
            intPrintAreaX = e.MarginBounds.X
            'Ensure the next row can fit on the page...
            If (intPrintAreaY + objItem.Bounds.Height) > e.MarginBounds.Bottom Then

                intFirstItemIndex = intItemIndex 'Remember the 1st item index for the next page
                e.HasMorePages = True
                objStringFormat.Dispose()
                e.Graphics.DrawString(intPage, ListView2.Font, Brushes.Black, (e.PageBounds.Width - intWidth) / 2, e.PageBounds.Bottom - (ListView2.Font.Height * 2))
                Exit Sub
            End If
            Dim intImageColumnWidth As Integer = 0
            'Draw the cell Image...
            If Not ListView2.SmallImageList Is Nothing Then 'Have we got an Image List?
                ' An ImageKey takes priority over an ImageIndex. Space for the image is kept
                ' whenever an image list exists, even if this item has no image.
                If Not String.IsNullOrEmpty(objItem.ImageKey) Then 'Are we using Image Keys?
                    e.Graphics.DrawImage(ListView2.SmallImageList.Images(objItem.ImageKey), intPrintAreaX, intPrintAreaY)
                ElseIf objItem.ImageIndex >= 0 Then 'Or, are we using Image Indexes?
                    e.Graphics.DrawImage(ListView2.SmallImageList.Images(objItem.ImageIndex), intPrintAreaX, intPrintAreaY)
                End If
                intImageColumnWidth = ListView2.SmallImageList.ImageSize.Width
            End If

            'Draw all column sub-item text...

            For intSubItemIndex As Integer = 0 To 2
                'Create a new Cell Rectangle...
                With rcCell
                    ' The extra 75 lines the cells up with the header row, which started at
                    ' MarginBounds.X + 75.
                    .X = intPrintAreaX + 75
                    .Y = intPrintAreaY
                    .Width = ListView2.Columns(intSubItemIndex).Width
                    .Height = objItem.Bounds.Height
                End With
                If ListView2.GridLines Then e.Graphics.DrawRectangle(Pens.DarkGray, rcCell)
                'Adjust Cell X for padding...
                If intSubItemIndex = 0 Then rcCell.X = rcCell.X + intImageColumnWidth
                With rcCell
                    .X = rcCell.X + intPadding
                    .Width = rcCell.Width - intPadding
                End With

                'Draw the Item's sub-items...
                If intSubItemIndex < objItem.SubItems.Count Then
                    If objItem.SubItems(intSubItemIndex).Text <> "" Then
                        e.Graphics.DrawString(objItem.SubItems(intSubItemIndex).Text, ListView2.Font, Brushes.Black, rcCell, objStringFormat)
                    End If
                End If
                intPrintAreaX += rcCell.Width + intPadding 'Increment our X position...
            Next
            intPrintAreaY += objItem.Bounds.Height 'Increment our row height...
        Next

        e.Graphics.DrawString(intPage, ListView2.Font, Brushes.Black, (e.PageBounds.Width - intWidth) / 2, e.PageBounds.Bottom - (ListView2.Font.Height * 2))
        objStringFormat.Dispose()

        'Reset our Page & Item Index markers for future print requests...
        intFirstItemIndex = 0
        intPage = 0
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' With no selection the click does nothing.
        If ListView2.SelectedIndices.Count = 0 Then Exit Sub
        ' The item at the first selected index is removed first, and then any items that are still
        ' selected.
        ListView2.Items.RemoveAt(ListView2.SelectedIndices(0))
        For Each item As ListViewItem In ListView2.SelectedItems()
            item.Remove()
        Next
        If ListView2.Items.Count > 0 Then
            ' The last remaining item is selected, so repeated clicks keep removing from the end.
            ListView2.Items(ListView2.Items.Count - 1).Selected = True
        End If
    End Sub

    Private Sub frmPrintList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Loading clears the same Form1 flag that closing clears.
        Form1.mbolPrintListColumns = False
    End Sub
End Class
