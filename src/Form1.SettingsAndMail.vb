' Collects a customer's discount choices from four grids (plumbing, cabinetry, counter, hardware)
' and moves them along three paths. The first puts the active tab's rows into a print list. The
' second writes Matrix.csv and mails it through SMTP. The third feeds the hardware row editor.
' settings_ini reads the account labels from source_7.pmx and then calls network_settings_ini,
' which reads the SMTP fields from source_6.pmx. email and email_2 read those SMTP fields, so the
' settings must be loaded before any send. Every file routine here uses VB file number 1, so each
' must close it before another opens it.
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports DotNetUpdater
Imports System.Net
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Finds the clicked row's brand in strCablist and sets up frmEdit's six radio buttons
    ''' (numbered 1 to 5 and 7) from the strPer arrays at the same index. It works only once
    ''' dudHardware reads "End of List", meaning every row has been filled in.
    ''' </summary>
    Private Sub dgvHardware_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvHardware.CellContentClick
        'THIS IS HOW TO SET UP THE LINKS 
        If dudHardware.Text <> "End of List" Then
            MsgBox("Please make changes once all rows have been completed.", MsgBoxStyle.Exclamation)
        Else
            Dim selectedRowIndex As Integer
            ' CurrentRow is the row holding focus. The row index from the event arguments is not
            ' used.
            selectedRowIndex = dgvHardware.CurrentRow.Index
            ' The edit form's title is the brand, five spaces, then the row's current percentage.
            frmEdit.Text = dgvHardware.Rows(selectedRowIndex).Cells("HDWBrand").Value & "     " & dgvHardware.Rows(selectedRowIndex).Cells("HDWPercentage").Value
            frmEdit.Show()
            Dim intCount As Integer
            intCount = 0
            Dim intCount2 As Integer
            intCount2 = 0
            ' intCount and intCount2 advance together. mintTotalCount caps the scan while
            ' intCount2 indexes the parallel arrays. If the brand is not found, the loop ends with
            ' no option set and dudHardware unchanged.
            Do Until intCount = mintTotalCount
                If dgvHardware.Rows(selectedRowIndex).Cells("HDWBrand").Value = strCablist(intCount2) Then
                    ' An empty percentage hides its option, so only the levels on offer for this
                    ' brand appear. For example, if the brand matches strCablist(2) and strPer3(2)
                    ' is empty, radCab3 is hidden.
                    If strPer1(intCount2) = "" Then
                        frmEdit.radCab1.Visible = False
                    Else
                        frmEdit.radCab1.Visible = True
                    End If
                    If strPer2(intCount2) = "" Then
                        frmEdit.radCab2.Visible = False
                    Else
                        frmEdit.radCab2.Visible = True
                    End If
                    If strPer3(intCount2) = "" Then
                        frmEdit.radCab3.Visible = False
                    Else
                        frmEdit.radCab3.Visible = True
                    End If
                    If strPer4(intCount2) = "" Then
                        frmEdit.RadCab4.Visible = False
                    Else
                        frmEdit.RadCab4.Visible = True
                    End If
                    If strPer5(intCount2) = "" Then
                        frmEdit.RadCab5.Visible = False
                    Else
                        frmEdit.RadCab5.Visible = True
                    End If
                    If strPer7(intCount2) = "" Then
                        frmEdit.RadCab7.Visible = False
                    Else
                        frmEdit.RadCab7.Visible = True
                    End If
                    ' Each option's caption is the percentage itself, so the choice the user sees
                    ' is the value that gets applied.
                    frmEdit.radCab1.Text = strPer1(intCount2)
                    frmEdit.radCab2.Text = strPer2(intCount2)
                    frmEdit.radCab3.Text = strPer3(intCount2)
                    frmEdit.RadCab4.Text = strPer4(intCount2)
                    frmEdit.RadCab5.Text = strPer5(intCount2)
                    frmEdit.RadCab7.Text = strPer7(intCount2)
                    ' All options are cleared so no earlier choice carries over to this row.
                    frmEdit.radCab1.Checked = False
                    frmEdit.radCab2.Checked = False
                    frmEdit.radCab3.Checked = False
                    frmEdit.RadCab4.Checked = False
                    frmEdit.RadCab5.Checked = False
                    frmEdit.RadCab7.Checked = False
                    ' dudHardware shows the matched brand, and the sub exits on the first match. A
                    ' duplicate brand later in strCablist is never reached.
                    dudHardware.Text = strCablist(intCount2)
                    Exit Sub
                End If
                intCount2 = intCount2 + 1
                intCount = intCount + 1
            Loop
        End If
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        frmPrintPreview.Show()

    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        'THE BUTTON ONLY RESTART THE PROGRAM BUT CAN BE CHANGED TO ONLY CLEAR OUT THE FORMS IF WANTED
        Dim intResponse As Integer
        ' A Yes/No/Cancel box is used, but only Yes acts. No and Cancel both leave the form as it
        ' is.
        intResponse = MessageBox.Show("THIS WILL CLEAR ALL FORMS DO YOU REALY WANT TO DO THIS?", "Warning!", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)
        If intResponse = DialogResult.Cancel Then
            Exit Sub
        End If
        If intResponse = DialogResult.No Then
            Exit Sub
        End If
        If intResponse = DialogResult.Yes Then
            ' A restart drops all in-memory state, including every grid entry and the print-list
            ' column flag.
            Application.Restart()
        End If

    End Sub

    ''' <summary>
    ''' Appends the active tab's grid rows to frmPrintList.ListView2 as category, brand and
    ''' discount. If the active tab's grid has no rows, it stops with a message before touching the
    ''' list.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        If tbStrip.SelectedTab Is TabPage1 Then
            If dgvPlumbing.RowCount = 0 Then
                MsgBox("Nothing to Add")
                Exit Sub
            End If
        End If

        If tbStrip.SelectedTab Is TabPage2 Then
            If dgvCab.RowCount = 0 Then
                MsgBox("Nothing to Add")
                Exit Sub
            End If
        End If

        If tbStrip.SelectedTab Is TabPage3 Then
            If dgvCounter.RowCount = 0 Then
                MsgBox("Nothing to Add")
                Exit Sub
            End If
        End If

        If tbStrip.SelectedTab Is TabPage4 Then
            If dgvHardware.RowCount = 0 Then
                MsgBox("Nothing to Add")
                Exit Sub
            End If
        End If

        frmPrintList.BringToFront()
        ' Once the columns exist, mbolPrintListColumns skips their setup. Without the jump, each
        ' click would add another three header columns.
        If mbolPrintListColumns = True Then
            GoTo block
        End If
        frmPrintList.ListView2.View = View.Details
        frmPrintList.ListView2.GridLines = True
        frmPrintList.ListView2.FullRowSelect = True
        frmPrintList.ListView2.Columns.Add("Catagory", 75)
        frmPrintList.ListView2.Columns.Add("Brand", 200)
        frmPrintList.ListView2.Columns.Add("Discount", 75)
        mbolPrintListColumns = True
block:
        ' A local Integer starts at zero, so i indexes from the first row. Each tab block resets
        ' it to 0 when done.
        Dim i As Integer
        Dim lvi As ListViewItem
        Dim intCount As Integer
        Dim bolDone As Boolean
        intCount = 0
        bolDone = False

        ' Items are appended and the list is never cleared. A second click on the same tab lists
        ' its rows twice.
        If tbStrip.SelectedTab Is TabPage1 Then  ' cause sure its the plumbing tab

            Do Until i = dgvPlumbing.RowCount
                ' Dim row1(3) gives indexes 0 to 3. Only the first three are filled, matching the
                ' three columns.
                Dim row1(3) As String
                row1(0) = "Plumbing"
                row1(1) = dgvPlumbing.Rows(i).Cells("PlbBrand1").Value
                row1(2) = dgvPlumbing.Rows(i).Cells("PlbPercentage1").Value
                lvi = New ListViewItem(row1)
                frmPrintList.ListView2.Items.Add(lvi)
                i = i + 1
                intCount = intCount + 1
            Loop
            i = 0
        End If

        If tbStrip.SelectedTab Is TabPage2 Then  ' cause sure its the cabinatry tab
            Do Until i = dgvCab.RowCount
                Dim row1(3) As String
                row1(0) = "Cabinetry"
                row1(1) = dgvCab.Rows(i).Cells("CabBrand").Value
                row1(2) = dgvCab.Rows(i).Cells("CabPercentage").Value
                lvi = New ListViewItem(row1)
                frmPrintList.ListView2.Items.Add(lvi)
                i = i + 1
                intCount = intCount + 1
            Loop
            i = 0
        End If

        If tbStrip.SelectedTab Is TabPage3 Then  ' cause sure its the Counter Top  tab
            Do Until i = dgvCounter.RowCount
                Dim row1(3) As String
                row1(0) = "Counter"
                row1(1) = dgvCounter.Rows(i).Cells("CountBrand").Value
                row1(2) = dgvCounter.Rows(i).Cells("CountPercentage").Value
                lvi = New ListViewItem(row1)
                frmPrintList.ListView2.Items.Add(lvi)
                i = i + 1
                intCount = intCount + 1
            Loop
            i = 0
        End If

        If tbStrip.SelectedTab Is TabPage4 Then  ' cause sure its the hardware & Accessories tab
            Do Until i = dgvHardware.RowCount
                Dim row1(3) As String
                row1(0) = "Hardware"
                row1(1) = dgvHardware.Rows(i).Cells("HDWBrand").Value
                row1(2) = dgvHardware.Rows(i).Cells("HDWPercentage").Value
                lvi = New ListViewItem(row1)
                frmPrintList.ListView2.Items.Add(lvi)
                i = i + 1
                intCount = intCount + 1
            Loop
            i = 0
        End If

        ' HeaderSize resizing replaces the brand and discount widths of 200 and 75 set above. The
        ' columns then fit whichever is wider, the header or the contents.
        frmPrintList.ListView2.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
        frmPrintList.ListView2.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)

        frmPrintList.Show()

    End Sub

    ''' <summary>
    ''' Mails Matrix.csv to the configured sender address and to the address in lblEmail. The SMTP
    ''' host, port, user, password and from address come from fields that network_settings_ini
    ''' loaded. frmProgress steps forward between stages.
    ''' </summary>
    Public Sub email()

        Dim objEmail As New System.Net.Mail.SmtpClient
        Dim objMessage As New System.Net.Mail.MailMessage        'CREATE DECLARATIONS TO EMAIL AN ATTACHMENT

        frmProgress.ProgressBar1.Value = 10
        frmProgress.Label1.Text = "0%"
        frmProgress.Refresh()
        frmProgress.Label1.Refresh()
        frmProgress.Show()
        frmProgress.ProgressBar1.Refresh()

        Try
            objEmail.Credentials = New NetworkCredential(mstrSMTPUser, mstrSMTPPass)
            ' mstrSMTPPort holds text and is converted to the Integer port by VB. Text that is not
            ' numeric raises a cast error, which neither Catch below handles.
            objEmail.Port = mstrSMTPPort
            objEmail.Host = mstrSMTPServer
            objEmail.EnableSsl = True

            objMessage = New System.Net.Mail.MailMessage
            ' A malformed from or recipient address makes the mail classes throw FormatException.
            ' The first Catch then reports it.
            objMessage.From = New System.Net.Mail.MailAddress(mstrSMTPFrom)

            frmProgress.Label1.Text = "20%"
            frmProgress.ProgressBar1.Value = 40
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            ' Each Sleep blocks the UI thread for half a second so the progress stage can be seen.
            ' Five of them add about 2.5 seconds to a successful send.
            System.Threading.Thread.Sleep(500)
            objMessage.To.Add(mstrSMTPFrom)     'CREATE EMAIL MESSAGE 
            objMessage.To.Add(lblEmail.Text)
            objMessage.Subject = "Zalrano Matrix"
            objMessage.Body = "Matrix File for " & cmbCustName.Text & " " & txtID.Text & " is attached for your review."

            frmProgress.Label1.Text = "40%"
            frmProgress.ProgressBar1.Value = 90
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            Dim attechment As System.Net.Mail.Attachment                                        'SET ATTACHMENT
            ' The relative name resolves against the current directory, so this must be the same
            ' folder where write_file created Matrix.csv.
            attechment = New System.Net.Mail.Attachment("Matrix.csv")
            objMessage.Attachments.Add(attechment)

            frmProgress.Label1.Text = "90%"
            frmProgress.ProgressBar1.Value = 100
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)

            objEmail.Send(objMessage)                                                       'SEND EMAIL 
            frmProgress.ProgressBar1.Value = 100
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            frmProgress.Label1.Text = "100%"
            System.Threading.Thread.Sleep(500)
            frmProgress.Close()
            ' Disposing the attachment releases its handle on Matrix.csv, so a later write_file
            ' can open the file for output again.
            attechment.Dispose()                                                            ' DISPOSE ATTACHMENT

        Catch pError As System.FormatException

            MessageBox.Show("" & pError.Message & " " & ":Format Exception. Please checke your internet connection or contact support")
            frmProgress.Close()
            ' File number 1 is shared with the settings and CSV routines. It is closed here so
            ' those can reopen it.
            FileClose(1)

        Catch pError As System.Net.Mail.SmtpException                                       'CATCH IF FAILED

            MessageBox.Show("" & pError.Message & " " & ":SMTP Exception. Please checke your internet connection or contact support")
            frmProgress.Close()
            FileClose(1)
            objEmail = Nothing
        End Try
        ' The message is disposed after both success and a caught failure. upload_file is then
        ' called either way.
        objMessage.Dispose()

        upload_file()

    End Sub

    ''' <summary>
    ''' Follows the same pattern as email, but attaches the file named by mstrUploadFileName and
    ''' sends it to three fixed recipients. mstrUploadFileName must be set before this runs. Six
    ''' half-second pauses add about 3 seconds on success.
    ''' </summary>
    Private Sub email_2()

        ' SET OBJMESSAGE AS A NEW MESSAGE CREATION 


        Dim objEmail As New System.Net.Mail.SmtpClient                                          'CREATE DECLARATIONS TO EMAIL AN ATTACHMENT
        Dim objMessage As New System.Net.Mail.MailMessage
        frmProgress.ProgressBar1.Value = 10
        frmProgress.Label1.Text = "0%"
        frmProgress.Refresh()
        frmProgress.Label1.Refresh()
        frmProgress.Show()
        frmProgress.ProgressBar1.Refresh()
        System.Threading.Thread.Sleep(500)
        Try
            objEmail.Credentials = New NetworkCredential(mstrSMTPUser, mstrSMTPPass)
            objEmail.Port = mstrSMTPPort
            objEmail.Host = mstrSMTPServer
            objEmail.EnableSsl = True

            objMessage = New System.Net.Mail.MailMessage
            objMessage.From = New System.Net.Mail.MailAddress(mstrSMTPFrom)

            frmProgress.Label1.Text = "20%"
            frmProgress.ProgressBar1.Value = 40
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)

            objMessage.To.Add("information@distributor.example")          'CREATE EMAIL MESSAGE 
            objMessage.To.Add("rep.one@distributor.example")
            objMessage.To.Add("rep.two@distributor.example")
            ' The subject carries the account from lblAccount and the machine name. This tells
            ' recipients which workstation sent the file.
            objMessage.Subject = "Zalrano Matrix Upload File for TM: " & lblAccount.Text & " From WKS: " & My.Computer.Name.ToString
            objMessage.Body = "Upload File for " & cmbCustName.Text & " " & txtID.Text & " is attached for upload."

            frmProgress.Label1.Text = "40%"
            frmProgress.ProgressBar1.Value = 90
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            Dim attechment As System.Net.Mail.Attachment
            attechment = New System.Net.Mail.Attachment(mstrUploadFileName)
            objMessage.Attachments.Add(attechment)                                                  'SET LOCATION OF ATTACHMENT

            frmProgress.Label1.Text = "90%"
            frmProgress.ProgressBar1.Value = 100
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)

            objEmail.Send(objMessage)                                                           'SEND EMAIL
            frmProgress.ProgressBar1.Value = 100
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)

            frmProgress.Label1.Text = "100%"
            System.Threading.Thread.Sleep(500)
            frmProgress.Close()
            attechment.Dispose()                                                                ' DISPOSE ATTACHMENT

        Catch pError As System.FormatException                                                  'CATCH IF FAILED

            MessageBox.Show("" & pError.Message & " " & ":Format Exception. Please checke your internet connection or contact support")
            frmProgress.Close()
            FileClose(1)
        Catch pError As System.Net.Mail.SmtpException
            MessageBox.Show("" & pError.Message & " " & ":SMTP Exception. Please checke your internet connection or contact support")
            frmProgress.Close()
            FileClose(1)
            objEmail = Nothing
        End Try
        objMessage.Dispose()

        ' email_4 runs next whether or not this send succeeded. frmDelete's list is then cleared
        ' and the form closed.
        email_4()       'RUN ANOTHER EMAIL

        frmDelete.lstDelete.Clear()

        frmDelete.Close()

    End Sub

    ''' <summary>
    ''' Reads eight values from source_7.pmx in a fixed order: account, name, street, city, state,
    ''' zip, email, phone. It shows them on the labels. The file must list them in exactly that
    ''' order, because Input reads one field at a time.
    ''' </summary>
    Friend Sub settings_ini()

        'READ SALES REP DETAILS FROM SOURCE FILE  
        Dim intSaleRepCount As Integer

        intSaleRepCount = 0
        FileOpen(1, "source_7.pmx", OpenMode.Input)                     'OPEN TM FILE
        Input(1, mstrTMAccount)                                         'SET TM INFO
        Input(1, mstrTMName)
        Input(1, mstrTMStreet)
        Input(1, mstrTMCity)
        Input(1, mstrTMState)
        Input(1, mstrTMZip)
        Input(1, mstrTMEmail)
        Input(1, mstrTMPhone)
        lblAccount.Text = mstrTMAccount
        lblTMName.Text = mstrTMName                         'ASSIGN TM INFO
        lblAddress.Text = mstrTMStreet
        lblCity.Text = mstrTMCity
        lblState.Text = mstrTMState
        lblZip.Text = mstrTMZip
        lblEmail.Text = mstrTMEmail
        lblPhone.Text = mstrTMPhone
        ' mstrSalesRepID must already be filled, and mstrSalesRepFirst and mstrSalesRepLast must
        ' be at least as long. Every entry is checked, so if the account appears twice, the last
        ' match sets the name.
        Do Until intSaleRepCount = mstrSalesRepID.Length
            ' A matching rep replaces the name read from the file with the rep's first and last
            ' name.
            If mstrSalesRepID(intSaleRepCount) = mstrTMAccount Then
                lblTMName.Text = mstrSalesRepFirst(intSaleRepCount) & " " & mstrSalesRepLast(intSaleRepCount)
                frmTMEdit.cmbTMAccount.Text = mstrSalesRepID(intSaleRepCount)
            End If
            intSaleRepCount = intSaleRepCount + 1
        Loop
        ' File 1 must be closed here, because network_settings_ini opens the same number next.
        FileClose(1)
        'OPEN NETWORK FILE

        network_settings_ini()
    End Sub

    ''' <summary>
    ''' Reads five values from source_6.pmx in order: host, user, password, port and from address.
    ''' These fields are what email and email_2 use, and they are mirrored into frmTMEdit's SMTP
    ''' boxes.
    ''' </summary>
    Friend Sub network_settings_ini()

        FileOpen(1, "source_6.pmx", OpenMode.Input)                     'OPEN NETWORK FILE 
        Input(1, mstrSMTPServer)                                        'SET VARIABLES
        Input(1, mstrSMTPUser)
        Input(1, mstrSMTPPass)
        Input(1, mstrSMTPPort)
        Input(1, mstrSMTPFrom)
        frmTMEdit.txtSMTPHost.Text = mstrSMTPServer                         'ASSIGN VARIABLES
        frmTMEdit.txtSMTPUser.Text = mstrSMTPUser
        frmTMEdit.txtSMTPPassword.Text = mstrSMTPPass
        frmTMEdit.txtPort.Text = mstrSMTPPort
        frmTMEdit.txtSMTPFrom.Text = mstrSMTPFrom
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Calls Load_TM, then copies the displayed labels and the SMTP fields into frmTMEdit. The
    ''' account is upper-cased, replacing the value settings_ini put in cmbTMAccount.
    ''' </summary>
    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        'OPEN SETTINGS WHEN CLICKED
        Load_TM()                                                   'RUN SUB
        frmTMEdit.cmbTMAccount.Text = UCase(lblAccount.Text)
        frmTMEdit.txtTMName.Text = lblTMName.Text
        frmTMEdit.txtTMAddress.Text = lblAddress.Text               ' asign those variables to a form to display to the user.
        frmTMEdit.txtTMCity.Text = lblCity.Text                     ' asign those variables to a form to display to the user.
        frmTMEdit.txtTMState.Text = lblState.Text                   ' asign those variables to a form to display to the user.
        frmTMEdit.txtTMZip.Text = lblZip.Text                       ' asign those variables to a form to display to the user.
        frmTMEdit.txtTMEmail.Text = lblEmail.Text
        frmTMEdit.txtTMPhone.Text = lblPhone.Text                   ' asign those variables to a form to display to the user.
        frmTMEdit.txtSMTPHost.Text = mstrSMTPServer                 'ASSIGN SMTP VARIABLES TO FORMS
        frmTMEdit.txtSMTPUser.Text = mstrSMTPUser
        frmTMEdit.txtSMTPPassword.Text = mstrSMTPPass
        frmTMEdit.txtPort.Text = mstrSMTPPort
        frmTMEdit.txtSMTPFrom.Text = mstrSMTPFrom

        frmTMEdit.Show()
    End Sub

    ''' <summary>
    ''' An empty txtID means no customer is chosen, so the name list is dropped open for a pick.
    ''' Otherwise put_discounts, get_customer_discount_data and Main run in that order.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        'WHEN SUBMITED IF NOT SELECTED A CUSTOMER SHOULD DISPLAY MESSAGE BOX TO SELECT
        If txtID.Text = "" Then
            MsgBox("Please choose a customer.", MsgBoxStyle.Critical, "Missing Information")
            cmbCustName.Focus()
            cmbCustName.DroppedDown = True
        Else
            put_discounts()

            get_customer_discount_data()
            Main()

        End If

    End Sub
    Private Sub email_body()


    End Sub

    ''' <summary>
    ''' Writes every grid row to Matrix.csv and then calls email.
    ''' </summary>
    Public Sub write_file()

        Dim i As Integer
        Dim intResponse As Integer
        ' Closing file 1 first means FileOpen does not fail because the number is still held by
        ' another routine.
        FileClose(1)
        ' Output mode truncates any earlier Matrix.csv. WriteLine writes each string in quotes,
        ' separated by commas, one record per line.
        FileOpen(1, "Matrix.csv", OpenMode.Output)               'THIS WILL OPEN THE MATRIX FILE AND PUT THE INFORMATION IN IT


        WriteLine(1, cmbCustName.Text, txtID.Text)          ' THIS WILL WRITE THE NAME OF THE CUSTOMER
        WriteLine(1, "Product", "Percentage Chosen")
        ' If any grid has fewer rows than its total count, the user must confirm before
        ' continuing. For example, 3 plumbing rows against a total of 5 triggers the prompt.
        If dgvPlumbing.Rows.Count < mintPlumbingTotalCount Or dgvCab.Rows.Count < mintCabinetryTotalCount _
            Or dgvCounter.Rows.Count < mintCounterTotalCount Or dgvHardware.Rows.Count < mintHardwareTotalCount Then
            intResponse = MsgBox("This will submit your selections for changes are you sure?", MsgBoxStyle.YesNoCancel, "Submit Changes")
            ' Declining leaves Matrix.csv holding only the customer line and the Product header
            ' written above, and no mail goes out.
            If intResponse = MsgBoxResult.No Or intResponse = MsgBoxResult.Cancel Then
                FileClose(1)
                Exit Sub
            End If
        End If

        WriteLine(1, "Plumbing", "Percentages")
        ' Each loop writes every grid row; with 5 rows, indexes 0 to 4 go out. i starts at 0
        ' because VB zeroes a new Integer.
        Do Until i = dgvPlumbing.Rows.Count
            ' Each cell's Value goes through ToString, so an empty cell stops the write with an
            ' exception. Sections go to the file in the order plumbing, counter, cabinetry,
            ' hardware, which differs from the tab order.
            WriteLine(1, dgvPlumbing.Rows(i).Cells("PlbBrand1").Value.ToString, dgvPlumbing.Rows(i).Cells("PlbPercentage1").Value.ToString)
            i = i + 1
        Loop

        i = 0
        WriteLine(1, "Counter", "Percentages")
        Do Until i = dgvCounter.Rows.Count
            WriteLine(1, dgvCounter.Rows(i).Cells("CountBrand").Value.ToString, dgvCounter.Rows(i).Cells("CountPercentage").Value.ToString)
            i = i + 1
        Loop

        i = 0
        WriteLine(1, "Cabinetry - Kitchen & Bath", "Percentages")
        Do Until i = dgvCab.Rows.Count
            WriteLine(1, dgvCab.Rows(i).Cells("CabBrand").Value.ToString, dgvCab.Rows(i).Cells("CabPercentage").Value.ToString)
            i = i + 1
        Loop

        i = 0
        WriteLine(1, "Hardware & Accessories", "Percentages")
        Do Until i = dgvHardware.Rows.Count
            WriteLine(1, dgvHardware.Rows(i).Cells("HDWBrand").Value.ToString, dgvHardware.Rows(i).Cells("HDWPercentage").Value.ToString)
            i = i + 1
        Loop

        ' The file is closed before email so the attachment can open it for reading.
        FileClose(1)

        email()

    End Sub

    Public Sub upload_file()

    End Sub

End Class
