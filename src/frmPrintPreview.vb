' Prints a one-page price sheet, taking every value it draws from the controls of Form1 at print
' time, so Form1 must be loaded and filled before printing starts. The page handler draws a sender
' block and a customer block near the top and two notice lines near the bottom. It then lists the
' brand and percentage pairs from the grid on whichever Form1 tab is selected, wrapping to further
' columns once the vertical position passes 800. Last, it draws the picture box image near the
' top-left corner. The load handler keeps the form on top of other windows.
Imports System.Drawing.Printing

Public Class frmPrintPreview
    ''' <summary>
    ''' Draws all content in a single call and never sets e.HasMorePages, so the document always has
    ''' exactly one page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim i As Integer
        ' y starts at 220, one line below the headings drawn at 200; x and z are the left edges of
        ' the brand column and the percentage column.
        Dim y As Integer = 220
        Dim x As Integer = 50
        Dim z As Integer = 200
        ' v records whether the listing has already wrapped from its first column to its second.
        Dim v As Boolean
        e.Graphics.DrawString(Form1.lblTMName.Text, SystemFonts.DefaultFont, Brushes.Black, 400, 75)
        e.Graphics.DrawString(Form1.lblAddress.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 90)
        e.Graphics.DrawString(Form1.lblCity.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 100)
        e.Graphics.DrawString(Form1.lblState.Text & " " & Form1.lblZip.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 110)
        e.Graphics.DrawString(Form1.lblPhone.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 120)
        e.Graphics.DrawString(Form1.lblEmail.Text, SystemFonts.DefaultFont, Brushes.Blue, 400, 130)

        ' Customer block, drawn in its own column at x=610.
        e.Graphics.DrawString(Form1.cmbCustName.Text, SystemFonts.DefaultFont, Brushes.Black, 610, 85)
        e.Graphics.DrawString(Form1.txtAddress.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 100)
        e.Graphics.DrawString(Form1.txtCity.Text & " " & Form1.txtState.Text & " " & Form1.txtZip.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 110)
        e.Graphics.DrawString(Form1.txtID.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 120)
        e.Graphics.DrawString(Form1.lblAccount.Text, SystemFonts.DefaultFont, Brushes.Blue, 610, 130)

        ' The notice lines sit at y=1000 and y=1010, and today's date is added with its default
        ' string conversion.
        e.Graphics.DrawString("We reserve the right to change our product's prices at any time without further notice. Print Date: " & Today, SystemFonts.DefaultFont, Brushes.Black, 100, 1000)
        e.Graphics.DrawString("However, if you have ordered but not yet paid for a product, we guarantee the price for one month from when the order was placed.", SystemFonts.DefaultFont, Brushes.Black, 100, 1010)

        ' This font is disposed at the end of the handler; the shared SystemFonts.DefaultFont is
        ' not.
        Dim stringFont As Font = New Font("Arial", 10)
        v = False
        ' Each tab block checks SelectedTab on its own, so only the grid of the selected tab is
        ' printed.
        If Form1.tbStrip.SelectedTab Is Form1.TabPage1 Then
            i = 0
            e.Graphics.DrawString("Plumbing", stringFont, Brushes.Black, 100, 200)
            ' Each row moves y down by 15, so rows are drawn at y=220 through 790, which is 39
            ' rows; after the 39th row y becomes 805, which is above 800, and the list wraps to
            ' the next column.
            While i <> Form1.dgvPlumbing.Rows.Count
                If Not i = Form1.dgvPlumbing.Rows.Count Then
                    ' Value.ToString() needs a non-Nothing cell value; an empty cell throws
                    ' NullReferenceException here.
                    e.Graphics.DrawString(Form1.dgvPlumbing.Rows(i).Cells("PlbBrand1").Value.ToString(), stringFont, System.Drawing.Brushes.Black, x, y)
                    e.Graphics.DrawString(Form1.dgvPlumbing.Rows(i).Cells("PlbPercentage1").Value.ToString(), stringFont, System.Drawing.Brushes.Black, z, y)
                End If
                i = i + 1
                y = y + 15
                ' The first overflow moves to the second column and redraws the heading. Setting v
                ' sends later overflows to the next If, which cannot fire on the same pass because
                ' y was just reset to 220.
                If y > 800 And v = False Then
                    x = 300
                    z = 460
                    y = 220
                    v = True
                    e.Graphics.DrawString("Plumbing", stringFont, Brushes.Black, 350, 200)
                End If
                ' Every later overflow starts the third column again at y=220.
                If y > 800 And v = True Then
                    x = 550
                    z = 710
                    y = 220
                    e.Graphics.DrawString("Plumbing", stringFont, Brushes.Black, 600, 200)
                End If
            End While
            ' v is cleared so the next tab block starts from its first column.
            v = False
        End If

        ' Cabinetry uses a wider gap between brand and percentage, with z=350.
        If Form1.tbStrip.SelectedTab Is Form1.TabPage2 Then
            x = 50
            z = 350
            i = 0
            e.Graphics.DrawString("Cabinetry-Kitchen & Bath", stringFont, Brushes.Black, 100, 200)
            While i <> Form1.dgvCab.Rows.Count
                If Not i = Form1.dgvCab.Rows.Count Then
                    e.Graphics.DrawString(Form1.dgvCab.Rows(i).Cells("CabBrand").Value.ToString(), stringFont, System.Drawing.Brushes.Black, x, y)
                    e.Graphics.DrawString(Form1.dgvCab.Rows(i).Cells("CabPercentage").Value.ToString(), stringFont, System.Drawing.Brushes.Black, z, y)
                End If
                i = i + 1
                y = y + 15
                If y > 800 And v = False Then
                    x = 410
                    z = 715
                    y = 220
                    v = True
                    e.Graphics.DrawString("Cabinetry-Kitchen & Bath", stringFont, Brushes.Black, 500, 200)
                End If
                If y > 800 And v = True Then
                    x = 550
                    z = 1010
                    y = 220
                    e.Graphics.DrawString("Cabinetry-Kitchen & Bath", stringFont, Brushes.Black, 300, 200)
                End If
            End While
            v = False
        End If

        ' The countertop and hardware blocks do not set i themselves, so it is reset to 0 before
        ' each of them.
        i = 0

        If Form1.tbStrip.SelectedTab Is Form1.TabPage3 Then
            x = 50
            z = 400
            e.Graphics.DrawString("Countertops-Vanity Tops", stringFont, Brushes.Black, 100, 200)
            While i <> Form1.dgvCounter.Rows.Count
                If Not i = Form1.dgvCounter.Rows.Count Then
                    e.Graphics.DrawString(Form1.dgvCounter.Rows(i).Cells("CountBrand").Value.ToString(), stringFont, System.Drawing.Brushes.Black, x, y)
                    e.Graphics.DrawString(Form1.dgvCounter.Rows(i).Cells("CountPercentage").Value.ToString(), stringFont, System.Drawing.Brushes.Black, z, y)
                End If
                i = i + 1
                y = y + 15
                If y > 800 And v = False Then
                    x = 300
                    z = 660
                    y = 220
                    v = True
                    e.Graphics.DrawString("Countertops-Vanity Tops", stringFont, Brushes.Black, 500, 200)
                End If
                If y > 800 And v = True Then
                    x = 550
                    z = 1010
                    y = 220
                    e.Graphics.DrawString("Countertops-Vanity Tops", stringFont, Brushes.Black, 500, 200)
                End If
            End While
            v = False
        End If
        i = 0
        If Form1.tbStrip.SelectedTab Is Form1.TabPage4 Then
            x = 50
            z = 400
            e.Graphics.DrawString("Hardware", stringFont, Brushes.Black, 100, 200)
            While i <> Form1.dgvHardware.Rows.Count
                If Not i = Form1.dgvHardware.Rows.Count Then
                    e.Graphics.DrawString(Form1.dgvHardware.Rows(i).Cells("HDWBrand").Value.ToString(), stringFont, System.Drawing.Brushes.Black, x, y)
                    e.Graphics.DrawString(Form1.dgvHardware.Rows(i).Cells("HDWPercentage").Value.ToString(), stringFont, System.Drawing.Brushes.Black, z, y)
                End If
                i = i + 1
                y = y + 15
                If y > 800 And v = False Then
                    x = 300
                    z = 660
                    y = 220
                    v = True
                    e.Graphics.DrawString("Hardware", stringFont, Brushes.Black, 500, 200)
                End If
                If y > 800 And v = True Then
                    x = 550
                    z = 1010
                    y = 220
                    e.Graphics.DrawString("Hardware", stringFont, Brushes.Black, 500, 200)
                End If
            End While
        End If

        Dim height As Integer
        Dim Width As Integer
        Dim x_padding As Integer
        Dim y_padding As Integer

        ' The padding centres the picture box size on the paper. For example, a paper width of 850
        ' and a box width of 450 give (850-450)/2 = 200. Convert.ToInt32 rounds halves to even, so
        ' 100.5 becomes 100.
        Width = PictureBox1.Width
        height = PictureBox1.Height

        With PrintDocument1.DefaultPageSettings.PaperSize
            If Width < .Width Then
                x_padding = Convert.ToInt32((.Width - Width) / 2)

            Else
                x_padding = 0
            End If
            If height < .Height Then
                y_padding = Convert.ToInt32((.Height - height) / 2)
            Else
                y_padding = 0
            End If
        End With


        ' The image is drawn at (20,20) at the picture box's own size. It is drawn last, so it
        ' covers any text it overlaps. DrawImage throws if PictureBox1.Image is Nothing.
        Dim rec As New Rectangle(20, 20, Convert.ToInt32(Width), Convert.ToInt32(height))
        e.Graphics.DrawImage(PictureBox1.Image, rec)
        stringFont.Dispose()

    End Sub

    ''' <summary>
    ''' Closes the preview. It has no Handles clause, so it runs only when called directly or
    ''' attached with AddHandler.
    ''' </summary>
    Friend Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmPrintPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' TopMost keeps the preview above Form1 and other windows while it is open.
        Me.TopMost = True

    End Sub

    Private Sub PrintPreviewControl1_Click(sender As Object, e As EventArgs) Handles PrintPreviewControl1.Click

    End Sub
End Class
