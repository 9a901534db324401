Imports WindowsApplication1.Form1
Imports System.Data.OleDb
Imports System.Net
Imports System.Net.Mail
Imports System.IO
Imports System.Windows.Forms.ListViewItem
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Text.RegularExpressions

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents cmbBranch As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCustName As System.Windows.Forms.ComboBox
    Friend WithEvents lblTMName As System.Windows.Forms.Label
    Friend WithEvents lblAccount As System.Windows.Forms.Label
    Friend WithEvents ListView1 As System.Windows.Forms.ListView

    ''' <summary>
    ''' Each of the five SMTP settings is filled by network_settings_ini from source_6.pmx. All
    ''' three mail-sending subs in this class build their client and sender address from these
    ''' fields.
    ''' </summary>
    Private mstrSMTPServer As String
    Private mstrSMTPUser As String
    Private mstrSMTPPass As String
    Private mstrSMTPPort As String
    Private mstrSMTPFrom As String
    ''' <summary>
    ''' strType and the mstrTMflag and mstrNotes arrays run in step with strCablist and the strPer
    ''' arrays. export_Matrix_sheet reads all of them at one index, so each must hold at least
    ''' mintTotalCount entries.
    ''' </summary>
    Public strType() As String
    Private mstrTMflag() As String
    Private mstrNotes() As String
    ''' <summary>
    ''' The customer arrays run in step with one another. email_4 finds a customer by matching
    ''' cmbBranch.Text against strCustUniqueID and reads the other arrays at the index it finds.
    ''' </summary>
    Private strCustUniqueID() As String
    Private strCustName() As String
    Private strCustAddrdss() As String
    Private strCustCity() As String
    Private strCustState() As String
    Private strCustZip() As String
    Private strCustPhone() As String
    Private strCustFax() As String
    Private strCustShipEmail() As String
    Private strCustSoldEmail() As String

    ''' <summary>
    ''' Builds Matrix_Sheet.csv with one line per brand. Each discount percentage is shown next to
    ''' its price multiplier, worked out as (100 - percent) / 100. The strPer arrays lose their "%"
    ''' signs in place, so the stripped text stays there after the export for any later reader.
    ''' </summary>
    Private Sub export_Matrix_sheet()
        Dim x As Integer = 0

        Dim strPercent1 As Double = 0
        Dim strPercent2 As Double = 0
        Dim strPercent3 As Double = 0
        Dim strPercent4 As Double = 0
        Dim strPercent5 As Double = 0
        Dim strPercent7 As Double = 0

        Dim str1 As String = ""
        Dim str2 As String = ""
        Dim str3 As String = ""
        Dim str4 As String = ""
        Dim str5 As String = ""
        Dim str7 As String = ""

        ' Channel 1 is closed first so the FileOpen below can take that number even if an earlier
        ' routine left it open.
        FileClose(1)
        ' Output mode empties the file or creates it. The relative path resolves against the
        ' current directory, which is the same place show_matrix_sheet looks.
        FileOpen(1, "Matrix_Sheet.csv", OpenMode.Output)
        WriteLine(1, "Product Brand", "Group", "OBDEREL Retail", "Builder", "Dealer", "Displaying Dealer", "Associate Dealer", "Plumber/HVAC", "Freight Amount ")
        ' The last header cell carries the current date and time from Now, formatted by the
        ' current culture, so each export records when it was made.
        WriteLine(1, "", "Disc.%(Mult.)", "Disc.%(Mult.)", "Disc.%(Mult.)", "Disc.%(Mult.)", "Disc.%(Mult.)", "Disc.%(Mult.)", "Disc.%(Mult.)", "Disc.%(Mult.) Update:" & Now)

        ' Rows 0 to mintTotalCount - 1 are written. A count of 0 leaves only the two header rows
        ' in the file.
        Do Until x = mintTotalCount
            ' Only strPer1 is tested for empty before Replace is called. The other columns call
            ' Replace first, so their entries must hold a string rather than Nothing.
            If strPer1(x) <> "" Then
                strPer1(x) = strPer1(x).Replace("%", "")
                ' This text has no number, so it gets a multiplier of 0 and is shown without
                ' brackets. Any other non-numeric text makes CDec throw, which this sub does not
                ' catch.
                If strPer1(x) <> "See eCommerce Site" Then
                    ' Example: "25%" becomes "25", and (100 - 25) / 100 gives 0.75.
                    strPercent1 = (100 - CDec(strPer1(x))) / 100
                Else
                    strPercent1 = 0
                End If
            Else
                strPercent1 = 0
            End If
            strPer2(x) = strPer2(x).Replace("%", "")
            If strPer2(x) <> "" Then
                strPercent2 = (100 - CDec(strPer2(x))) / 100
            Else
                strPercent2 = 0
            End If
            strPer3(x) = strPer3(x).Replace("%", "")
            If strPer3(x) <> "" Then
                strPercent3 = (100 - CDec(strPer3(x))) / 100
            Else
                strPercent3 = 0
            End If
            strPer4(x) = strPer4(x).Replace("%", "")
            If strPer4(x) <> "" Then
                strPercent4 = (100 - CDec(strPer4(x))) / 100
            Else
                strPercent4 = 0
            End If
            strPer5(x) = strPer5(x).Replace("%", "")
            If strPer5(x) <> "" Then
                strPercent5 = (100 - CDec(strPer5(x))) / 100
            Else
                strPercent5 = 0
            End If
            strPer7(x) = strPer7(x).Replace("%", "")
            If strPer7(x) <> "" Then
                strPercent7 = (100 - CDec(strPer7(x))) / 100
            Else
                strPercent7 = 0
            End If
            ' The ".000" format gives three decimals with no leading zero, so 0.75 becomes ".750".
            ' A multiplier of 0, which comes from an empty cell, the eCommerce text or exactly 100
            ' percent, gets no bracketed part.
            str1 = strPercent1.ToString(".000")
            If strPercent1 = 0 Then
                str1 = ""
            Else
                str1 = "(" & str1 & ")"
            End If
            str2 = strPercent2.ToString(".000")
            If strPercent2 = 0 Then
                str2 = ""
            Else
                str2 = "(" & str2 & ")"
            End If
            str3 = strPercent3.ToString(".000")
            If strPercent3 = 0 Then
                str3 = ""
            Else
                str3 = "(" & str3 & ")"
            End If
            str4 = strPercent4.ToString(".000")
            If strPercent4 = 0 Then
                str4 = ""
            Else
                str4 = "(" & str4 & ")"
            End If
            str5 = strPercent5.ToString(".000")
            If strPercent5 = 0 Then
                str5 = ""
            Else
                str5 = "(" & str5 & ")"
            End If
            str7 = strPercent7.ToString(".000")
            If strPercent7 = 0 Then
                str7 = ""
            Else
                str7 = "(" & str7 & ")"
            End If
            ' Each discount cell holds the stripped percentage followed by its bracketed
            ' multiplier, for example "25 (.750) ". An empty percentage leaves just the two
            ' spaces. The notes and flag arrays fill the last two columns.
            WriteLine(1, strCablist(x), strType(x), strPer1(x) & " " & str1 & " ", strPer2(x) & " " & str2 & " ", strPer3(x) & " " & str3 & " ", strPer4(x) & " " & str4 & " ", strPer5(x) & " " & str5 & " ", strPer7(x) & " " & str7 & " ", mstrNotes(x), mstrTMflag(x))
            str1 = ""
            str2 = ""
            str3 = ""
            str4 = ""
            str5 = ""
            str7 = ""
            x = x + 1
        Loop

        ' The file is closed so that the program opened by show_matrix_sheet reads the finished
        ' contents.
        FileClose(1)
    End Sub

    ''' <summary>
    ''' Regenerates the sheet every time, then hands the CSV to the shell, which opens it with
    ''' whatever program is associated with that extension.
    ''' </summary>
    Public Sub show_matrix_sheet()
        export_Matrix_sheet()

        Dim filePath As String = "Matrix_Sheet.csv"
        If My.Computer.FileSystem.FileExists(filePath) Then
            Process.Start(filePath)
        Else
            MsgBox("Nothing to display. ")
        End If
    End Sub
    ''' <summary>
    ''' Sends the plumbing special-net request only when a special-net value exists and
    ''' mbolPlumbQuestion is True; otherwise it returns without doing anything. email_2 calls it
    ''' after its own send.
    ''' </summary>
    Private Sub email_4()
        If mstrSpecialNet = "" Then Exit Sub
        If mbolPlumbQuestion = True Then
            ' declarations
            Dim client As New SmtpClient
            Dim Email As New MailMessage()
            Dim intX As Integer = 0
            ' These locals share their names with the customer array fields, so the loop has to
            ' use Me. to reach the arrays.
            Dim strCustName As String = ""
            Dim strCustAddrdss As String = ""
            Dim strCustCity As String = ""
            Dim strCustState As String = ""
            Dim strCustZip As String = ""
            Dim strCustPhone As String = ""
            Dim strCustFax As String = ""
            Dim strCustSoldEmail As String = ""
            Dim strCustShipEmail As String = ""
            frmProgress.ProgressBar1.Value = 10
            frmProgress.Label1.Text = "0%"
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.Show()
            frmProgress.ProgressBar1.Refresh()
            ' The scan has no early exit, so the last matching entry wins. If nothing matches, the
            ' name stays empty in the message body.
            Do Until intX = mintCustomerCount
                If strCustUniqueID(intX) = cmbBranch.Text Then
                    strCustName = Me.strCustName(intX)
                    strCustAddrdss = Me.strCustAddrdss(intX)
                    strCustCity = Me.strCustCity(intX)
                    strCustState = Me.strCustState(intX)
                    strCustZip = Me.strCustZip(intX)
                    strCustPhone = Me.strCustPhone(intX)
                    strCustFax = Me.strCustFax(intX)
                    strCustSoldEmail = Me.strCustSoldEmail(intX)
                    strCustShipEmail = Me.strCustShipEmail(intX)
                End If
                intX = intX + 1
            Loop
            ' email parameters
            Try
                ' This replaces the certificate check for every later TLS connection in the
                ' process, not only for this send.
                System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf customCertValidation
                client.Credentials = New System.Net.NetworkCredential(mstrSMTPUser, mstrSMTPPass)
                ' CInt throws InvalidCastException on a non-numeric port. Neither Catch below
                ' handles that exception.
                client.Port = CInt(mstrSMTPPort)
                client.Host = mstrSMTPServer
                client.EnableSsl = True

                'set email parameters
                Email = New MailMessage
                ' A malformed sender or recipient address throws FormatException, which the first
                ' Catch reports.
                Email.From = New MailAddress(mstrSMTPFrom)
                frmProgress.Label1.Text = "20%"
                frmProgress.ProgressBar1.Value = 40
                frmProgress.Refresh()
                frmProgress.Label1.Refresh()
                frmProgress.ProgressBar1.Refresh()
                ' The Sleep calls only pace the progress form. They and Send all block the UI
                ' thread, so the window does not respond until the sub finishes.
                System.Threading.Thread.Sleep(500)
                Email.To.Add(mstrSMTPFrom)
                Email.To.Add("pricing.admin@distributor.example")
                Email.To.Add("plumbing.manager@distributor.example")
                Email.To.Add("plumbing.coordinator@distributor.example")
                Email.To.Add("pricing.analyst@distributor.example")
                Email.Subject = "Plumbing Discount Update Request"
                ' Of the fields found in the lookup, only the customer name reaches the body.
                ' mstrSpecialNet is inserted exactly as stored.
                Email.Body = "Plumbing Discount Update Request for " & " " & strCustName & " " & txtID.Text & " as requsted by " & lblTMName.Text & "." & vbLf & vbLf & "Please apply the requested Plumbing Special Net Discounts = " & mstrSpecialNet & vbLf & "The customer has been instructed to " & """See eCommerce Site""" & " tomrrow for pricing." & vbLf & "Thank you!!"
                frmProgress.Label1.Text = "40%"
                frmProgress.ProgressBar1.Value = 90
                frmProgress.Refresh()
                frmProgress.Label1.Refresh()
                frmProgress.ProgressBar1.Refresh()
                System.Threading.Thread.Sleep(500)
                frmProgress.Label1.Text = "90%"
                frmProgress.ProgressBar1.Value = 100
                frmProgress.Refresh()
                frmProgress.Label1.Refresh()
                frmProgress.ProgressBar1.Refresh()
                System.Threading.Thread.Sleep(500)
                client.Send(Email)
                frmProgress.ProgressBar1.Value = 100
                frmProgress.Refresh()
                frmProgress.Label1.Refresh()
                frmProgress.ProgressBar1.Refresh()
                System.Threading.Thread.Sleep(500)
                frmProgress.Label1.Text = "100%"
                System.Threading.Thread.Sleep(500)
                frmProgress.Close()
            Catch errorFormatException As System.FormatException
                Dim err1 As System.FormatException = errorFormatException
                MessageBox.Show(err1.Message & " :Format Exception. Please checke your internet connection or contact support")
                frmProgress.Close()
                FileClose(1)
                Exit Sub
            Catch errorSmtpException As System.Net.Mail.SmtpException
                Dim err2 As System.Net.Mail.SmtpException = errorSmtpException
                MessageBox.Show(err2.Message & " :SMTP Exception. Please checke your internet connection or contact support")
                frmProgress.Close()
                FileClose(1)
                client = Nothing
                ' Only an SMTP failure clears the seven check results held on frmAddressChange. A
                ' format failure leaves them as they were.
                frmAddressChange.strChkResult1 = ""
                frmAddressChange.strChkResult2 = ""
                frmAddressChange.strChkResult3 = ""
                frmAddressChange.strChkResult4 = ""
                frmAddressChange.strChkResult5 = ""
                frmAddressChange.strChkResult6 = ""
                frmAddressChange.strChkResult7 = ""
                Exit Sub
            End Try
            MessageBox.Show("Your email was sucessully sent", "Email Submission", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The special-net change button does nothing itself; all of its work is done by
    ''' get_PPUID_data.
    ''' </summary>
    Private Sub btnSpNetChg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpNetChg.Click
        get_PPUID_data()

    End Sub

    ''' <summary>
    ''' These four arrays are filled together by load_TM_List, so one index gives the ID, first
    ''' name, last name and active flag of a single TM.
    ''' </summary>
    Private mstrTM_ID() As String
    Private mstrTM_First() As String
    Private mstrTM_Last() As String
    Private mstrTM_Active() As String
    ''' <summary>
    ''' Reads tm_listing.csv four fields at a time and appends each upper-cased ID to the account
    ''' combo on frmTMEdit. The combo is never cleared here, so a second call lists every ID twice.
    ''' </summary>
    Private Sub load_TM_List()
        Dim intX As Integer = 0
        FileOpen(1, "tm_listing.csv", OpenMode.Input)
        ' EOF is tested only before each record. A file whose field count is not a multiple of
        ' four makes Input read past the end and throw.
        Do Until EOF(1)
            ' Each record grows the arrays by one slot: after record 0 they have length 1, after
            ' record 4 they have length 5.
            ReDim Preserve mstrTM_ID(intX)
            ReDim Preserve mstrTM_First(intX)
            ReDim Preserve mstrTM_Last(intX)
            ReDim Preserve mstrTM_Active(intX)

            Input(1, mstrTM_ID(intX))
            Input(1, mstrTM_First(intX))
            Input(1, mstrTM_Last(intX))
            Input(1, mstrTM_Active(intX))

            frmTMEdit.cmbTMAccount.Items.Add(mstrTM_ID(intX).ToUpper)
            intX = intX + 1
        Loop
        FileClose(1)
    End Sub

    ''' <summary>
    ''' A customer must be chosen before the restrictions form opens. With no ID, the customer list
    ''' drops down so the user can pick one.
    ''' </summary>
    Private Sub btnRestrict_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestrict.Click

        If txtID.Text = "" Then
            MsgBox("Please choose a customer.", MsgBoxStyle.Critical, "Missing Information")
            cmbCustName.Focus()
            cmbCustName.DroppedDown = True
            Exit Sub
        End If

        frmRestrict.Show()
    End Sub
    Private mstrUploadRestrictionFileName As String
    ''' <summary>
    ''' Writes the restriction upload file for the current customer. It has five descriptive header
    ''' rows and then one data row per price code for each brand box ticked on frmRestrict. The file
    ''' is closed before email_restrictions mails and then deletes it.
    ''' </summary>
    Public Sub restrictions_upload()
        ' The name is kept in a field so that email_restrictions attaches and deletes the same
        ' file. For example, branch "B1" gives zalrano_restrictions_upload_B1.csv.
        mstrUploadRestrictionFileName = "zalrano_restrictions_upload_" & cmbBranch.Text & ".csv"
        ' There is no FileClose(1) before this call, so channel 1 must already be free here.
        FileOpen(1, mstrUploadRestrictionFileName, OpenMode.Output)
        WriteLine(1, "Criterion", "BranchIDCol", "Criteria1Col", "Criteria1Data1Col", "Criteria1Data2Col", "Criteria2Col", "Criteria2Data1Col", "Criteria2Data2Col", "Criteria3Data1Col", "PayTermsCodeCol", "UOMCodeCol")
        WriteLine(1, "Agility Field Name", "Branch", "Criteria 1", "Criteria 1 Data", "Criteria 1 Addtl Data", "Criteria 2", "Criteria 2 Data", "Criteria 2 Addtl Data", "Sale Type", "Pay Term Code", "Default UOM")
        WriteLine(1, "DB Source Field", "COMPANY_PROF.BRANCH_ID", "TRAN_CRITERION.CRITERION1", "TRAN_CRITERION.CRITERION1_DATA1", "TRAN_CRITERION.CRITERION1_DATA2", "TRAN_CRITERION.CRITERION2", "TRAN_CRITERION.CRITERION2_DATA1", "TRAN_CRITERION.CRITERION2_DATA2", "TRAN_CRITERION.CRITERION3_DATA1", "TRAN_CRITERION.PAY_TERMS_CODE", "TRAN_CRITERION.UOM_CODE")
        WriteLine(1, "Default", "", "", "", "", "", "", "", "", "", "")
        WriteLine(1, "Format", "A(12)", "A(30)", "A(40)", "A(40)", "A(30)", "A(40)", "A(40)", "A(40)", "A(12)", "A(4)")
        ' Every data row uses branch "<all>" and criterion "Customer" with txtID, plus one price
        ' code. Some boxes produce several rows: two for this box and four for chkSmart.
        If frmRestrict.chkGreenForest.Checked = True Then
            WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3GF", "", "", "", "")
            WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3GN", "", "", "", "")
        End If
        If frmRestrict.chkHomecrest.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3H4", "", "", "", "")
        If frmRestrict.chkKitchenCraft.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3KC", "", "", "", "")
        If frmRestrict.chkKitchenKompact.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3KK", "", "", "", "")
        If frmRestrict.chkOmega.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3OM", "", "", "", "")
        If frmRestrict.chkRiverRun.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3RR", "", "", "", "")
        If frmRestrict.chkSmart.Checked = True Then
            WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3SD", "", "", "", "")
            WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3ST", "", "", "", "")
            WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3SC", "", "", "", "")
            WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3FA", "", "", "", "")
        End If
        If frmRestrict.chkTRU.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3TU", "", "", "", "")
        If frmRestrict.chkWoodland.Checked = True Then WriteLine(1, "", "<all>", "Customer", txtID.Text, "", "Price Code", "3WL", "", "", "", "")
        ' The checkboxes are all read before frmRestrict closes. The file is closed before mailing
        ' so the attachment contains every row.
        frmRestrict.Close()
        FileClose(1)
        email_restrictions()
    End Sub
    ''' <summary>
    ''' Mails the restriction upload file to the sender address and two fixed recipients. It then
    ''' deletes the local file, whether the send succeeded or failed with one of the caught
    ''' exceptions.
    ''' </summary>
    Private Sub email_restrictions()
        'declare variables
        Dim client As New SmtpClient
        Dim Email As New MailMessage()
        frmProgress.ProgressBar1.Value = 10
        frmProgress.Label1.Text = "0%"
        frmProgress.Refresh()
        frmProgress.Label1.Refresh()
        frmProgress.Show()
        frmProgress.ProgressBar1.Refresh()
        System.Threading.Thread.Sleep(500)
        ' email parameters
        Try
            System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf customCertValidation
            client.Credentials = New System.Net.NetworkCredential(mstrSMTPUser, mstrSMTPPass)
            ' As in email_4, a non-numeric port throws InvalidCastException from CInt, and neither
            ' Catch handles it.
            client.Port = CInt(mstrSMTPPort)
            client.Host = mstrSMTPServer
            client.EnableSsl = True

            'set email parameters
            Email = New MailMessage
            Email.From = New MailAddress(mstrSMTPFrom)
            frmProgress.Label1.Text = "20%"
            frmProgress.ProgressBar1.Value = 40
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            Email.To.Add(mstrSMTPFrom)
            Email.To.Add("pricing.admin@distributor.example")
            Email.To.Add("pricing.analyst@distributor.example")
            Email.Subject = "Zalrano Restrictions_Upload Matrix File for TM:" & lblAccount.Text
            Email.Body = "Upload_Restrictions File for " & cmbCustName.Text & " " & txtID.Text & " is attached for upload."
            frmProgress.Label1.Text = "40%"
            frmProgress.ProgressBar1.Value = 90
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            ' Creating the Attachment opens the upload file. It stays open until the attachment or
            ' the message that holds it is disposed.
            Dim attachFile As Attachment = New Attachment(mstrUploadRestrictionFileName)
            Email.Attachments.Add(attachFile)
            frmProgress.Label1.Text = "90%"
            frmProgress.ProgressBar1.Value = 100
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            client.Send(Email)
            frmProgress.ProgressBar1.Value = 100
            frmProgress.Refresh()
            frmProgress.Label1.Refresh()
            frmProgress.ProgressBar1.Refresh()
            System.Threading.Thread.Sleep(500)
            frmProgress.Label1.Text = "100%"
            System.Threading.Thread.Sleep(500)
            frmProgress.Close()
            ' On success the attachment is released here, before the success message is shown.
            attachFile.Dispose()
            MessageBox.Show("Your email was sucessully sent", "Email Submission", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch errorFormatException As System.FormatException
            Dim err1 As System.FormatException = errorFormatException
            MessageBox.Show(err1.Message & " :Format Exception. Please checke your internet connection or contact support")
            frmProgress.Close()
            FileClose(1)
        Catch errorSmtpException As System.Net.Mail.SmtpException
            Dim err2 As System.Net.Mail.SmtpException = errorSmtpException
            MessageBox.Show(err2.Message & " :SMTP Exception. Please checke your internet connection or contact support")
            frmProgress.Close()
            FileClose(1)
            client = Nothing
        End Try
        ' Disposing the message also disposes its attachments. This releases the file on the
        ' failure paths too, so the Delete below is not blocked by an open handle.
        Email.Dispose()
        frmRestrict.Close()
        Dim sFile As String = mstrUploadRestrictionFileName
        ' Because deletion runs after the Try, no copy of the upload file remains locally once the
        ' routine ends normally.
        If System.IO.File.Exists(sFile) = True Then
            System.IO.File.Delete(sFile)
        End If
    End Sub

    ''' <summary>
    ''' An empty ListView1 only shows a message; otherwise the print discount form is shown.
    ''' </summary>
    Private Sub btnPrintDiscountPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintDiscountPreview.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("Nothing to Print", MsgBoxStyle.Critical)
        Else
            frmPrintAgDiscount.Show()
            frmPrintList.TopMost = True
        End If
    End Sub


End Class
