Imports System.Drawing.Printing
Imports System.IO
Imports System.Net
Imports Newtonsoft.Json.Linq

Public Class frmPrintAgDiscount
    Dim mstrResponse As String = ""
    Dim mstrMajMinLess1
    ''' <summary>
    ''' Places each subitem 100 units to the right of the previous one, starting at x 100, with one
    ''' row every 15 units starting at y 115 (topMargin 100 plus row 1 × 15).
    ''' </summary>
    Private Sub PrintPageHandler(ByVal sender As Object, ByVal args As PrintPageEventArgs)

        Dim yPos As Integer = 0
        Dim count As Integer = 1
        Dim leftMargin As Integer = 0
        Const topMargin As Integer = 100
        Dim myLVItem As ListViewItem
        Dim mySubItem As ListViewItem.ListViewSubItem


        For Each myLVItem In ListView3.Items
            leftMargin = 0
            For Each mySubItem In myLVItem.SubItems
                leftMargin = leftMargin + 100
                yPos = topMargin + (count * 15)
                args.Graphics.DrawString(mySubItem.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftMargin, yPos)
            Next
            count = count + 1
        Next

    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' This runs for every page, so the sales contact, customer block, logo and price notice
        ' repeat on each page while PrintDetails continues the table. Positions default to
        ' hundredths of an inch: 400 is four inches from the left, and the notice at 1000 sits ten
        ' inches down.
        e.Graphics.DrawString(Form1.lblTMName.Text, SystemFonts.DefaultFont, Brushes.Black, 400, 75)
        e.Graphics.DrawString(Form1.lblAddress.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 90)
        e.Graphics.DrawString(Form1.lblCity.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 100)
        e.Graphics.DrawString(Form1.lblState.Text & " " & Form1.lblZip.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 110)
        e.Graphics.DrawString(Form1.lblPhone.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 120)
        e.Graphics.DrawString(Form1.lblEmail.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 130)
        e.Graphics.DrawString("Print Date: " & Today, SystemFonts.DefaultFont, Brushes.Black, 610, 50)
        e.Graphics.DrawString(Form1.cmbCustName.Text, SystemFonts.DefaultFont, Brushes.Black, 610, 85)
        e.Graphics.DrawString(Form1.txtAddress.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 100)
        e.Graphics.DrawString(Form1.txtCity.Text & " " & Form1.txtState.Text & " " & Form1.txtZip.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 110)
        e.Graphics.DrawString(Form1.txtID.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 120)
        e.Graphics.DrawString(Form1.lblAccount.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 130)
        e.Graphics.DrawString("We reserve the right to change our product's prices at any time without further notice however, if you have,", SystemFonts.DefaultFont, Brushes.Black, 100, 1000)
        e.Graphics.DrawString("ordered but not yet paid for a product, we guarantee the price for one month from when the order was placed.", SystemFonts.DefaultFont, Brushes.Black, 100, 1010)

        Dim iWidth As Integer = Form1.PictureBox1.Width
        Dim iHeight As Integer = Form1.PictureBox1.Height
        Dim picX As Integer
        Dim picY As Integer
        Dim rectPaper As Drawing.Printing.PaperSize = Me.PrintDocument1.DefaultPageSettings.PaperSize ''rectPaper will hold the dimensions of the available area 
        If (iWidth < rectPaper.Width) Then
            'If the page can contain the picture horizontally then center it 
            picX = Convert.ToInt32((rectPaper.Width - iWidth) / 2)
        Else
            picX = 0
        End If
        If iHeight < rectPaper.Height Then
            'If the page can contain the picture vertically then center it 
            picY = Convert.ToInt32((rectPaper.Height - iHeight) / 2)
        Else
            picY = 0
        End If
        rectPaper = Nothing
        ''Instanciate a new 'rect' object to hold image information 
        Dim rect As New System.Drawing.Rectangle(20, 20, iWidth, iHeight)
        ' The logo is drawn at (20, 20), scaled to the picture box's on-screen size.
        ' Form1.PictureBox1.Image must be set, because DrawImage throws on a null image.
        e.Graphics.DrawImage(Form1.PictureBox1.Image, rect) ''with rect, the image 'fits' into the defined rectangle 'rect' 

        If ListView3.View = View.Details Then
            PrintDetails(e)
            Return
        End If

    End Sub
    ''' <summary>
    ''' Draws the table part of one page and runs once per PrintPage event. The Static itmIndex and
    ''' intPageCounter keep their values between calls, so each page resumes at the first row that
    ''' did not fit on the previous page, and the page number keeps counting.
    ''' </summary>
    Private Sub PrintDetails(ByRef e As System.Drawing.Printing.PrintPageEventArgs)
        ' ------------------------------------------------------------------------------------
        ' The e.MarginBounds originate from the coordinate system defined by the software
        '    e.Graphics.PageUnit = GraphicsUnit.Millimeter
        ' and not from the printer. Thus on the printer and in Print Preview the coordinate
        ' system and here the 'Margins' are based on the (1,1)-Point of the printable area
        ' which is defined by the printer. Most printer display a (0,0)-point in print
        ' preview meaning that this point on the preview display is the user defined (1,1)-
        ' point which breaks the 1:1-scale of the screen based preview image.
        ' 
        ' This __MIGHT__ be the reason why some printers print the column header and the line
        ' below it outside of the printable area!
        ' ------------------------------------------------------------------------------------
        Static itmIndex As Integer = 0      ' The persisted ListViewItem var - Starts with the first item

        ' Retrieve the Horizontal and Vertical "absolute" Device Units (preferred over
        ' the overall 'Context of Device Units) from our Dialog's graphics context
        Dim g As Graphics = Me.CreateGraphics()
        ' The dialog's screen DPI scales the paddings. At 96 DPI iHItemPad is 4, and at 120 DPI it
        ' is 5. iVItemPad adds 10 scaled units to the font height.
        Dim iHDui As Integer = CInt(g.DpiX)
        g.Dispose()

        Dim r As New Rectangle        ' A structure to hold our drawing area
        Dim sf As StringFormat        ' A class for some text-layout items
        Dim s As Integer

        Static intPageCounter As Integer = 0
        Dim iHItemPad As Single
        Dim iVItemPad As Single
        Dim ht As Single
        Dim x0 As Integer
        ' ------------------------------------------------------------------------------------

        ' Compensating for printable area size
        iHItemPad = 4! * (iHDui / 96)
        ' Finding ListViewItem's height
        iVItemPad = ListView3.Font.Height + (10 * (iHDui / 96))

        ' Preset - StringFormat class
        sf = New StringFormat()

        ' Preset - Page Counter (Goes in the bottom center of the page)
        ht = e.Graphics.MeasureString(intPageCounter, ListView3.Font).Width

        ' Preset - Some layout values for our text
        sf.FormatFlags = StringFormatFlags.NoWrap
        sf.Trimming = StringTrimming.EllipsisCharacter
        sf.LineAlignment = StringAlignment.Center

        ' Increment the counter for the next page
        intPageCounter += 1

        ' Starting out inside of the Margins
        x0 = e.MarginBounds.X + 75
        r.Y = e.MarginBounds.Y + 100

        ' The Column Headers
        Dim c As Integer
        ' Exactly four columns are printed. This relies on the four columns added in Load; with
        ' fewer columns, Columns(c) throws.
        For c = 0 To 3
            r.X = x0
            r.Y = r.Y
            ' On-screen column widths are used directly as page units, so resizing a column on
            ' screen changes its printed width.
            r.Width = ListView3.Columns(c).Width
            r.Height = iVItemPad

            ' Fill the Headline's background with a bright color
            e.Graphics.FillRectangle(Brushes.LightGray, r)

            ' Draw a darker contour line to make this appear 'solid'
            e.Graphics.DrawRectangle(Pens.DarkGray, r)

            ' Increase r.X by iHItemPad (Apply left Padding to our
            ' text) and adjust r.Width (The actual cell width):
            ' Draw TEXT with black brush - Vertically centered on Y pos
            ' Using our rect. and the stringformat values from above:
            r.X += iHItemPad
            ' r.Width is reduced by the pad here, and the pad is added back when x0 advances. The
            ' next cell therefore starts one full column width to the right: a width of 75 with a
            ' pad of 4 gives a 71 wide cell, and x0 moves by 75.
            r.Width -= iHItemPad
            e.Graphics.DrawString(ListView3.Columns(c).Text, ListView3.Font, Brushes.Black, r, sf)

            ' Increase x0 left MARGIN to the new LEFT border
            ' This should be (absolute) x0 + r.Width + iHItemPad
            x0 += r.Width + iHItemPad

        Next

        ' Skip a line and set the Y to the start of the next line
        r.Y += iVItemPad

        Dim ii As Integer
        For ii = itmIndex To ListView3.Items.Count - 1
            Dim itm As ListViewItem = ListView3.Items(ii)
            ' Readjust our left border from absolute Margin

            x0 = e.MarginBounds.X
            ' Checking if the next row fits into the space left of the bottom of the current
            ' Margin - If Not, force a new page that starts with this item.
            If r.Y + itm.Bounds.Height > e.MarginBounds.Bottom Then
                ' The row that did not fit becomes the first row of the next page. The page number
                ' is drawn here because the code after the loop is not reached on a page that
                ' breaks.
                itmIndex = ii ' We'll start at this point in the ListView3.Items collection
                e.HasMorePages = True     ' next page
                sf.Dispose()              ' Tidy up
                e.Graphics.DrawString(intPageCounter, ListView3.Font, Brushes.Black, (e.PageBounds.Width - ht) / 2, e.PageBounds.Bottom - (ListView3.Font.Height * 2))
                Return                    ' Exit this procedure

            End If

            ' Print an icon, if applicable
            s = 0
            ' ImageKey takes precedence over ImageIndex. Whenever an image list is set, s reserves
            ' the icon width in column 0, even for rows without an image.
            If ListView3.SmallImageList IsNot Nothing Then
                If Not String.IsNullOrEmpty(itm.ImageKey) Then
                    e.Graphics.DrawImage(ListView3.SmallImageList.Images(itm.ImageKey), x0, r.Y)
                ElseIf itm.ImageIndex >= 0 Then
                    e.Graphics.DrawImage(ListView3.SmallImageList.Images(itm.ImageIndex), x0, r.Y)
                End If
                s = ListView3.SmallImageList.ImageSize.Width
            End If

            ' Now printing the item's columns
            ' As above and this time we're adding columns more than once
            ' First time to the subitem text and second time for the cell width
            Dim i As Integer
            For i = 0 To 3
                ' Rows start at the left margin plus 75, the same offset the header row starts
                ' from.
                r.X = x0 + 75
                r.Y = r.Y
                r.Width = ListView3.Columns(i).Width
                r.Height = itm.Bounds.Height

                ' Draw contour
                If ListView3.GridLines Then
                    e.Graphics.DrawRectangle(Pens.DarkGray, r)
                End If

                ' Adjust r.X if this is column 0 - If we have an icon - Print one
                If i = 0 Then
                    r.X += s
                End If

                r.X += iHItemPad
                ' The same width and pad arithmetic as the header, so each row cell lines up under
                ' its header cell.
                r.Width -= iHItemPad

                ' Write SubItem text
                If i < itm.SubItems.Count Then
                    If itm.SubItems(i).Text = "" Then

                    Else
                        e.Graphics.DrawString(itm.SubItems(i).Text, ListView3.Font, Brushes.Black, r, sf)

                    End If


                End If

                ' Readjust x0 for a new round
                x0 += r.Width + iHItemPad
            Next
            ' Readjust our vertical position for the next item (row)
            r.Y += itm.Bounds.Height
        Next

        ' Write the page number in the bottom center of the page
        e.Graphics.DrawString(intPageCounter, ListView3.Font, Brushes.Black, (e.PageBounds.Width - ht) / 2, e.PageBounds.Bottom - (ListView3.Font.Height * 2))

        ' Tidy up
        sf.Dispose()
        ' These are reset only after the last row has been drawn, so the next preview or print
        ' starts again at the first row and page 1.
        itmIndex = 0
        intPageCounter = 0

    End Sub

    Private Sub btnPrintFormPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintFormPreview.Click

        ' An empty list is refused before any dialog opens.
        If ListView3.Items.Count = 0 Then
            MsgBox("Nothing to Print")
            Exit Sub
        End If

        Dim PreviewDialog As New PrintPreviewDialog()

        PreviewDialog.WindowState = FormWindowState.Maximized

        PreviewDialog.Document = PrintDocument1
        PreviewDialog.ShowDialog()

    End Sub

    Private Sub btnPrintList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintList.Click

        If ListView3.Items.Count = 0 Then
            MsgBox("Nothing to Print")
            Exit Sub
        End If

        PrintDialog1.Document = PrintDocument1
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        PrintDialog1.AllowSomePages = True
        If PrintDialog1.ShowDialog = DialogResult.OK Then
            ' Copies the printer and settings chosen in the dialog back onto the document before
            ' printing.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.Print()
        End If


    End Sub
    Private Sub frmPrintAgDiscount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ListView3.View = View.Details
        ListView3.GridLines = True

        ' Adding column headers
        ListView3.Columns.Add("Catagory", 75)
        ListView3.Columns.Add("Brand", 200)
        ListView3.Columns.Add("Discount", 75)
        ListView3.Columns.Add("Multiplier", 75)

        Dim intCount As Integer = 0
        Dim j As Integer = 0
        Dim intCount1 As Integer = 0
        Dim strWork1 As String
        Dim strType As String = ""
        Dim strDescription As String = ""
        Dim strMajMin As String

        Dim intLen As Integer
        intLen = Form1.mstrPCmaj.Count

        ' For each row of Form1.ListView1, this scans mstrPCmaj, mstrPCmin, strType and strCablist
        ' by the same index, so the last three must be at least as long as mstrPCmaj.
        Do Until j = Form1.ListView1.Items.Count

            Do Until intCount1 = Form1.mstrPCmaj.Count

                strWork1 = Form1.ListView1.Items(j).SubItems(1).Text
                ' Drops the last character of subitem 1 and splits the rest at "-". For example,
                ' "12-34x" gives "12-34", with major "12" and minor "34". Empty text throws in
                ' Substring, and text without a "-" throws at strMajMin1(1).
                strMajMin = strWork1.Substring(0, strWork1.Length - 1)

                Dim strMajMin1 As String() = strMajMin.Split(New Char() {"-"c})
                Dim strMin As String
                strMin = strMajMin1(1)

                ' mstrMajMinLess1 ends up holding subitem 0 of the last source row, which is the
                ' value get_ssp_description filters on.
                mstrMajMinLess1 = Form1.ListView1.Items(j).SubItems(0).Text
                strDescription = ""
                If Form1.mstrPCmaj(intCount1) & "-" & Form1.mstrPCmin(intCount1) = strMajMin Then

                    ' The first index whose major-minor matches and has both a type and a
                    ' description is used. A match missing either one lets the scan continue.
                    If Form1.strType(intCount1) <> "" And Form1.strCablist(intCount1) <> "" Then
                        strType = Form1.strType(intCount1)
                        strDescription = Form1.strCablist(intCount1)
                        intCount1 = intCount1 + 1

                        Exit Do
                    End If

                Else
                    If strDescription = "" Then
                        strDescription = Form1.ListView1.Items(j).SubItems(2).Text
                        strType = "Obsolete"

                        strDescription = ""
                        strType = ""

                    End If


                End If

                intCount1 = intCount1 + 1
            Loop

            Dim items(4) As String
            items(0) = strType
            items(1) = strDescription
            ' Source subitem 4 fills the Discount column and subitem 3 fills the Multiplier
            ' column, so source rows need at least five subitems.
            items(2) = Form1.ListView1.Items(j).SubItems(4).Text
            items(3) = Form1.ListView1.Items(j).SubItems(3).Text
            Dim itm As New ListViewItem(items)

            ' Source rows without a match are left out, and Label2 counts only the rows added.
            ' ListView3 sorts ascending on its first column, so rows appear in Category order, not
            ' source order.
            If strType <> "" And strDescription <> "" Then
                ListView3.Items.Add(itm)
                intCount += 1
            End If

            j = j + 1
            intCount1 = 0
            strType = ""
            strDescription = ""

        Loop

        ' The widths set here are the ones PrintDetails uses for the printed cells.
        ListView3.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        ListView3.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

        Label2.Text = intCount
    End Sub

    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        ' Remove all selected items.
        If ListView3.SelectedIndices.Count = 0 Then
            Exit Sub
        End If
        ' The first selected row is removed by index, then any rows still selected. Afterwards the
        ' last row is selected, so repeated clicks keep removing from the end.
        ListView3.Items.RemoveAt(ListView3.SelectedIndices(0))

        For Each lvi As ListViewItem In ListView3.SelectedItems
            lvi.Remove()
        Next lvi
        If ListView3.Items.Count > 0 Then
            ListView3.Items(ListView3.Items.Count - 1).Selected = True
        End If
    End Sub

    Private Sub get_ssp_description()
        Dim strUrl2 As String = ""
        strUrl2 = "https://zalranodist" & Form1.strDataLocation & ".epicordistribution.com/odataservice/odata/view/p21_view_price_page?$filter=price_page_uid eq " & mstrMajMinLess1 & "&$select=description"
        Dim request2 As System.Net.WebRequest = System.Net.WebRequest.Create(strUrl2)
        ' The timeout is in milliseconds, so 3600000 is one hour.
        request2.Timeout = 3600000
        request2.Headers.Add("Authorization", "Bearer " & Form1.mstrToken)
        ' This is a POST with an empty JSON body, so ContentLength is 0. The request stream must
        ' be written and closed before GetResponse.
        request2.Method = "POST"
        Dim postData1 As String = ""
        Dim byteArray1 As Byte() = System.Text.UTF8Encoding.UTF8.GetBytes(postData1)
        request2.ContentType = "application/json"
        request2.ContentLength = byteArray1.Length
        Try
        Dim dataStream1 As System.IO.Stream = request2.GetRequestStream
        dataStream1.Write(byteArray1, 0, byteArray1.Length)
        dataStream1.Close()
            Dim myHttpWebResponse2 As HttpWebResponse = request2.GetResponse()
            Dim streamResponse2 As System.IO.Stream = myHttpWebResponse2.GetResponseStream()

            Dim sr2 As StreamReader = New StreamReader(streamResponse2)
            Dim results2 As String = sr2.ReadToEnd()
            Dim o2 As JObject = Newtonsoft.Json.Linq.JObject.Parse(results2)
            ' mstrResponse receives the "value" member as JSON text. If the response has no
            ' "value", SelectToken returns Nothing and ToString throws.
            Dim strDesc As String = o2.SelectToken("value").ToString

            mstrResponse = strDesc

            Dim jsonResponse2 As String = sr2.ReadToEnd()
            sr2.Close()
            streamResponse2.Close()
            myHttpWebResponse2.Close()
        Catch ex As System.Net.WebException
            If ex.Response Is Nothing Then MsgBox(ex.Message)

            Select Case DirectCast(ex.Response, HttpWebResponse)?.StatusCode
                ' A 404 returns quietly, a 400 shows a message, and a 500 copies the response body
                ' into frmAuth.txt500Errors. Other statuses are not reported.
                Case HttpStatusCode.NotFound ' 404
                    Exit Sub
                Case HttpStatusCode.BadRequest ' 400
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError ' 500
                    frmAuth.txt500Errors.Text = ""
                    Dim reader As StreamReader = New StreamReader(ex.Response.GetResponseStream())
                    Dim error500 As String = reader.ReadToEnd()
                    frmAuth.txt500Errors.Text = error500
            End Select
            ex.Response?.Close()
        End Try
    End Sub
End Class
