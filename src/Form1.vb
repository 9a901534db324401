Imports System.IO
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Net
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient

Partial Public Class Form1
    Inherits Form

    Public Shared autocomplethelper As AutoCompleteStringCollection
    Public dg1 As DataGridView
    Public Shared val As String
    Public strAccountNum As String
    Public strCompanyName As String
    Public mstrBillStName As String
    Public mstrBillStAddress As String
    Public mstrBillStCity As String
    Public mstrBillStState As String
    Public mstrBillStZip As String
    Public mstrBillStPhone As String
    Public mstrBillStFax As String
    Public mstrBillStEmail As String
    Public mstrShipStName As String
    Public mstrShipStAddress As String
    Public mstrShipStCity As String
    Public mstrShipStState As String
    Public mstrShipStZip As String
    Public mstrShipStPhone As String
    Public mstrShipStFax As String
    Public mstrShipStEmail As String
    Public mstrCustomerUniqueID As String
    ''' <summary>
    ''' Check_Update passes the downloaded installer to this instance.
    ''' </summary>
    Dim updater As New DotNetUpdater.updater
    Public mintCountCabScroll As Integer = 0
    Public mintCountCab As Integer = 0
    Public mintCountPlbg As Integer = 0
    Public mintCountCount As Integer = 0
    Public mintCountHDW As Integer = 0
    Public mbolPlbg As Boolean = False
    Public mbolCab As Boolean = False
    Public mbolCount As Boolean = False
    Public mbolHdw As Boolean = False
    Public mintTMCustCount As Integer = 0
    ''' <summary>
    ''' Check_Update compares this value as text with the downloaded version file, and the window
    ''' titles show it. Any mismatch, higher or lower, triggers an update.
    ''' </summary>
    Public mVerNo As Double = 5.1
    Public mintNAPCount As Integer = 0
    Public mintNACACount As Integer = 0
    Public mintNACOCount As Integer = 0
    Public mintNAHDCount As Integer = 0
    Public mbolPlumbQuestion As Boolean = False
    Public mstrSpecialNet As String = ""
    Public mbolPrintListColumns As Boolean = False
    Public mintBolToggle1Print As Boolean = False
    ''' <summary>
    ''' This suffix is spliced into every service host name below. Form1_Load treats the exact value
    ''' "-play" as the play database and labels it that way.
    ''' </summary>
    Public strDataLocation As String = ""
    ''' <summary>
    ''' Field initializers run in declaration order, so these URLs are built from strDataLocation
    ''' while it still holds the empty default. Changing strDataLocation later does not alter any of
    ''' these stored strings.
    ''' </summary>
    Public mstrTransactionURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/uiserver0/api/v2/transaction"
    Public mstrInvPartsURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/inventory/v2/parts/"
    Public mstrCustRecordURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/entity/customers/"
    Public mstrVendorRecordURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/entity/vendors/"
    Public mstrAddressRecordURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/entity/addresses/"
    Public mstrOrderRecordURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/sales/orders/"
    Public mstrUDFRecordsURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/extensibility/userdefinedfields/tables/oe_hdr_ud"
    Public mstrV2ServicesURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/uiserver0/api/v2/services"
    Public mstrTokenURL As String = "https://zalranodist" & strDataLocation & ".epicordistribution.com/api/security/token/V2"
    ''' <summary>
    ''' Unlike the fields above, this property reads strDataLocation and mstrSPPID on every access,
    ''' so it reflects their current values. The OData query keeps price pages whose description
    ''' equals mstrSPPID and returns three columns. With mstrSPPID "ABC", the filter becomes
    ''' description eq 'ABC'.
    ''' </summary>
    Public ReadOnly Property mstrSPPUrl As String
        Get
            Return "https://zalranodist" & strDataLocation & ".epicordistribution.com/odataservice/odata/view/p21_view_price_page?$filter=description  eq '" & mstrSPPID & "'&$select=price_page_uid, description, calculation_value1"
        End Get
    End Property
    Public mstrSPPTokenUrl As String = ""
    Public mstrSPPKey As String = ""
    Public mstrSPPToken As String = ""
    ''' <summary>
    ''' VB array bounds are upper indexes, not lengths. v2Token therefore has three elements (0 to
    ''' 2), mstrSSPDetail has four and mstrOdataV2Key has two.
    ''' </summary>
    Public v2Token(2) As String
    Public bolCustomerToggle As Boolean = False
    Public mstrCustomerDiscountPayload As String = ""
    Public mstrActionMethoed As String = "POST"
    Public mintHits As Integer = 0
    Public mstrSPPID As String = ""
    Public mdecSPPDiscount As Decimal = 0
    Public mstrSSPDetail(3) As String
    Public mstrProdLine As String = ""
    Public mstrOdataV2Key(1) As String
    Public mstrMajMinSuffix As String = ""
    Public mintSelectedSPPCount As Integer = 0
    Public mstrSSPUpdate As String = ""
    Public mstrDiscGrpDesc As String = ""
    Public mstrCustClass4 As String = ""
    Public mstrDeleteUpdate As String = ""
    Public pintCount As Integer = 0
    ''' <summary>
    ''' Assigning the number 0 to a String field stores the text "0" through implicit conversion.
    ''' </summary>
    Public mstrPriceBookUID As String = 0
    Public mboolToggle As Boolean = False
    Public strClientCred_JSON As String = ""
    Public mstrConsumerKey As String = "YOUR_CONSUMER_KEY"
    ''' <summary>
    ''' The arrays from here on are declared without bounds and stay Nothing until grown with ReDim
    ''' Preserve, as the loaders below do. Arrays sharing a prefix are filled in step, so one index
    ''' across them describes one record.
    ''' </summary>
    Public A1() As String
    Public A5start_cust_or_group() As String
    Public A9Item_or_Price_Code() As String
    Public A10Price_Code_Minor() As String
    Public A34discount_1() As String
    Public A49MajorDescription() As String
    Public A50MinorDescription() As String
    Public mstrDiscountCust() As String
    Public mstrDiscountSeq() As String
    Public mstrDiscountName() As String
    Public mstrDiscountPricecode() As String
    Public mstrDiscountPricecodeMinor() As String
    Public mstrDiscountStartDate() As String
    Public mstrDiscountEndDate() As String
    Public mstrDiscountSaleType() As String
    Public mstrDiscountDiscount1() As String
    Public mstrDiscountDiscount2() As String
    Public mstrDiscountDiscount3() As String
    Public mstrDiscountCreatedby() As String
    Public mstrDiscountCreatedDate() As String
    Public mstrDiscountMajorDiscription() As String
    Public mstrDiscountMinorDiscription() As String
    Public mstrGroupSalesID1() As String
    Public mstrGroupCustCode() As String
    Public mstrGroupCustomerName() As String
    Public mstrGroupSeq() As String
    Public mstrGroupGroupID() As String
    Public mstrGroupDescription() As String
    Public mstrGroupRankNo() As String
    Public mstrGroupUniqueID() As String
    Public mstrLookupMajorMinor() As String
    Public mstrLookupDiscount() As String
    Public mstrLookupProdID() As String
    Public mstrNAP() As String
    Public mstrNACA() As String
    Public mstrNACO() As String
    Public mstrNAHD() As String
    Public mstrOdataV2Tokens() As String
    Public strCustID() As String
    Public strCustSeq() As String
    ''' <summary>
    ''' load_Group and load_discount add one to these counters per row read and never reset them.
    ''' Calling a loader twice doubles the count while the arrays restart at index 0.
    ''' </summary>
    Public mintExtract_DiscountrecordsTotal As Integer = 0
    Public mintGroupCount As Integer = 0
    Public mintDiscountCount As Integer = 0
    Public mstrTMAccount As String = ""
    Public mstrTMName As String = ""
    Public mstrTMStreet As String = ""
    Public mstrTMCity As String = ""
    Public mstrTMState As String = ""
    Public mstrTMZip As String = ""
    Public mstrTMEmail As String = ""
    Public mstrTMPhone As String = ""
    Public mstrProdSwap As String = ""
    Public mstrUploadFileName As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The signature matches the .NET certificate validation callback. It returns True only when no
    ''' policy errors are reported, so a name mismatch, an untrusted chain or a missing certificate
    ''' each reject the connection.
    ''' </summary>
    Private Shared Function customCertValidation(
sender As Object,
cert As System.Security.Cryptography.X509Certificates.X509Certificate,
chain As System.Security.Cryptography.X509Certificates.X509Chain,
errors As System.Net.Security.SslPolicyErrors) _
 As Boolean
        ' accept only certificates without SSL errors.
        Return errors = System.Net.Security.SslPolicyErrors.None
    End Function

    Public Function IsConnectionAvailable() As Boolean
        ' ------------------------------------------------------------------------------------
        ' Checks the current internet connection. Returns True if there's a functional
        ' internet connection, else False.
        ' ------------------------------------------------------------------------------------
        Dim objUri As New System.Uri("https://google.com/")
        ' Any failure lands in the Catch and yields False. This includes DNS errors, timeouts and
        ' HTTP error statuses, which WebRequest raises as WebException. A successful response is
        ' closed at once because only reachability is tested.
        Dim objWebReq As System.Net.WebRequest = System.Net.WebRequest.Create(objUri)
        Dim objResp As System.Net.WebResponse

        Try
            objResp = objWebReq.GetResponse()
            objResp.Close()
            objResp = Nothing
            Return True
        Catch ex As Exception
            objResp = Nothing
            objWebReq = Nothing
            Return False
        End Try

    End Function

    Private Sub Check_Update()
        ' The arguments give empty credentials, a progress dialog, a 10 millisecond connection
        ' timeout and overwriting of an existing file. The relative destination resolves against
        ' the current working directory.
        My.Computer.Network.DownloadFile("https://updates.example/matrix/version.txt", "version.txt", "", "", True, 10, True)
        FileOpen(1, "version.txt", OpenMode.Input)
        Dim x As Object
        ' Each Input call reads one comma- or line-delimited field into x and overwrites the
        ' previous one. After the loop, x holds the last field in the file; a file containing 5.2
        ' leaves x = "5.2".
        Do While Not EOF(1)
            Input(1, x)
        Loop
        FileClose(1)
        ' The comparison is by text. With mVerNo 5.1 and a file holding 5.2, the strings differ
        ' and the update runs; with 5.1, nothing happens.
        If x <> mVerNo.ToString() Then
            MsgBox("An Update is available. Updating will proceed now.")
            My.Computer.Network.DownloadFile("https://updates.example/matrix/update.exe", "update.exe", "", "", True, 10, True)

            ' After the installer is handed over, End terminates the process immediately. It skips
            ' the rest of Form1_Load and any closing events.
            updater.getupdate("update.exe")
            End
        End If
    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'new version of pricing program as of 1/31/2011
        ListView1.Sorting = SortOrder.Ascending
        Dim bolFound As Boolean = False
        ' An empty name label is taken to mean the personal settings are missing. The settings
        ' dialog is opened through its button before loading continues.
        If lblTMName.Text = "" Then
            MsgBox("An update has ccurred, please re-enter your personal information.", vbCritical, "Update Restart")
            btnSettings.PerformClick()
        End If
        ' The presence of source_7.pmx decides between first-use setup and the normal load. When
        ' the file is missing, only file_check runs, and none of the splash, download, token or
        ' list setup below happens.
        If IO.File.Exists("C:\Zalrano Matrix\source_7.pmx") Then
            bolFound = True
        End If
        If bolFound = False Then
            file_check()

        Else
            progItems.Visible = False
            RadCab5.ForeColor = Color.Red
            SplashScreen1.Show()
            SplashScreen1.ProgressBar1.Value = 10
            SplashScreen1.ProgressBar1.Update()
            SplashScreen1.ApplicationTitle.Text = "Zalrano Pricing Tool    Loading...10%"
            SplashScreen1.Version.Text = "Copyright 2016 Zalrano Distributing Co."
            SplashScreen1.ApplicationTitle.Update()
            SplashScreen1.Version.Update()
            SplashScreen1.ProgressBar1.Value = 20
            Timer1.Interval = 1000 'this is because 1 second is 1000 milliseconds '
            Timer1.Start()
            Me.Text = "Zalrano Kitchen & Bath Pricing Utility Version: " & mVerNo
            frmPageList.Text = "Zalrano Kitchen & Bath Pricing Utility Version: " & mVerNo
            ' When offline, Submit and Button1 are disabled, and both the source_6.pmx download
            ' and Check_Update are skipped. The remaining load steps still run.
            If IsConnectionAvailable() = False Then
                MsgBox("An Internet Connection is Required to" & vbCr & " update data or use the ""Submit"" button." & vbCr & "Please check your Internet Connection.", vbCritical, "No Internet Connection Detected")
                btnSubmit.Enabled = False
                Button1.Enabled = False
            Else
                My.Computer.Network.DownloadFile("http://ftp.example/matrix/source_6.pmx", "C:\Zalrano Matrix\source_6.pmx", "", "", True, 10, True)
                Check_Update()
            End If

            ' Showing and then hiding frmAuth creates its default instance and raises its Load
            ' event. This happens before the token, sales rep and settings calls that follow.
            frmAuth.Show()
            frmAuth.Hide()
            populate_token()
            get_sales_rep_data()
            settings_ini()
            ' A leftover skipped.txt from an earlier run is deleted, so each session starts
            ' without it.
            If IO.File.Exists("C:\Zalrano Matrix\skipped.txt") = True Then
                IO.File.Delete("C:\Zalrano Matrix\skipped.txt")
            End If
            RadCab6.Text = "Start"
            cmbCustName.Focus()
            SplashScreen1.StartPosition = FormStartPosition.CenterScreen
            ' Load_Percentages moves the splash to 80% and pulls the UDT data before
            ' startup_percentages and the customer ship-to call run.
            Load_Percentages()
            tbStrip.SelectedTab = TabPage1
            startup_percentages()

            ListView1.View = View.Details
            ListView1.GridLines = True
            ListView1.FullRowSelect = True
            ListView1.Columns.Add("SPPID", 42)
            ListView1.Columns.Add("SPP Desc", 80)
            ListView1.Columns.Add("Product Line", 230)
            ListView1.Columns.Add("Multipler", 50)
            ListView1.Columns.Add("Discount", 50)
            call_GetCustomerShipTo()

            SplashScreen1.Refresh()
            SplashScreen1.ProgressBar1.Value = 100
            SplashScreen1.Close()
            tabStrip_Change()
            ' The combo box resets to the first customer only when something is already selected.
            ' With no selection, the index stays at -1.
            If cmbCustName.SelectedIndex > -1 Then cmbCustName.SelectedIndex = 0
            ' Only the exact suffix "-play" produces the Play label. Any other value, including
            ' the empty default, clears it.
            If strDataLocation = "-play" Then

                lblDatabase.Text = "Play"

            Else


                    lblDatabase.Text = ""

            End If
        End If
    End Sub

    Private Sub file_check()
        'new version of program ask for Business info
        network_settings_ini()
        frmTMEdit.cmbTMAccount.Text = ""
        frmTMEdit.BringToFront()
        btnSettings.PerformClick()
        frmTMEdit.txtTMName.Text = ""
        frmTMEdit.txtTMAddress.Text = ""
        frmTMEdit.txtTMCity.Text = ""
        frmTMEdit.txtTMState.Text = ""
        frmTMEdit.txtTMZip.Text = ""
        frmTMEdit.txtTMEmail.Text = ""
        frmTMEdit.txtTMPhone.Text = ""
        MsgBox("Please enter your busines information to begin", vbInformation, "First Use")
        frmTMEdit.cmbTMAccount.DroppedDown = True
    End Sub

    Private Sub Load_Percentages()
        SplashScreen1.Show()
        SplashScreen1.ProgressBar1.Value = 80
        SplashScreen1.ProgressBar1.Update()
        SplashScreen1.ApplicationTitle.Text = "Zalrano Pricing Tool    Loading...80%"
        SplashScreen1.Version.Text = "Copyright 2016 Zalrano Distributing Co."
        SplashScreen1.ApplicationTitle.Update()
        SplashScreen1.Version.Update()
        ' FileClose(1) closes file number 1 after this call. Every loader in this class opens that
        ' same number, so it must be free before the next FileOpen(1).
        get_UDT_PMT_data()
        FileClose(1)
    End Sub

    Private Sub load_Lookup_Table()
        Dim lngCount As Integer = 0
        ' The relative name resolves against the current working directory. A missing file raises
        ' an error here, since nothing catches it.
        FileOpen(1, "discount_lookup_table.csv", OpenMode.Input)
        Do While Not EOF(1) ' Read 3 values from each line of file.
            ' Each record grows all three arrays by one before reading, which keeps them the same
            ' length. An empty file leaves them Nothing.
            ReDim Preserve mstrLookupMajorMinor(lngCount)
            ReDim Preserve mstrLookupDiscount(lngCount)
            ReDim Preserve mstrLookupProdID(lngCount)
            ' Fields are read as product id, then major/minor code, then discount, so each line
            ' must list them in that order. A line "A,B,C" puts A in mstrLookupProdID(0), B in
            ' mstrLookupMajorMinor(0) and C in mstrLookupDiscount(0).
            Input(1, mstrLookupProdID(lngCount))
            Input(1, mstrLookupMajorMinor(lngCount))
            Input(1, mstrLookupDiscount(lngCount))
            lngCount = lngCount + 1
        Loop
        FileClose(1) ' Close the file.
    End Sub

    Private Sub Load_Customer()
        SplashScreen1.Show()
        SplashScreen1.ProgressBar1.Value = 90
        SplashScreen1.ProgressBar1.Update()
        SplashScreen1.ApplicationTitle.Text = "Zalrano Pricing Tool    Loading...90%"
        SplashScreen1.Version.Text = "Copyright 2016 Zalrano Distributing Co."
        SplashScreen1.ApplicationTitle.Update()
        SplashScreen1.Version.Update()
        Dim strCount As Integer = 0
        ' These loaders share file number 1, so they must run one after another, each closing
        ' before the next opens.
        FileOpen(1, "source_2.pmx", OpenMode.Input)
        Do While Not EOF(1)
            ' All thirteen customer arrays grow together. Each record is thirteen fields, read in
            ' the order listed below, so a short line shifts fields into the wrong arrays for
            ' every later record.
            ReDim Preserve strCustTM(strCount)
            ReDim Preserve strCustID(strCount)
            ReDim Preserve strCustSeq(strCount)
            ReDim Preserve strCustUniqueID(strCount)
            ReDim Preserve strCustName(strCount)
            ReDim Preserve strCustAddrdss(strCount)
            ReDim Preserve strCustCity(strCount)
            ReDim Preserve strCustState(strCount)
            ReDim Preserve strCustZip(strCount)
            ReDim Preserve strCustPhone(strCount)
            ReDim Preserve strCustFax(strCount)
            ReDim Preserve strCustShipEmail(strCount)
            ReDim Preserve strCustSoldEmail(strCount)


            Input(1, strCustTM(strCount))
            Input(1, strCustID(strCount))
            Input(1, strCustSeq(strCount))
            Input(1, strCustUniqueID(strCount))
            Input(1, strCustName(strCount))
            Input(1, strCustAddrdss(strCount))
            Input(1, strCustCity(strCount))
            Input(1, strCustState(strCount))
            Input(1, strCustZip(strCount))
            Input(1, strCustPhone(strCount))
            Input(1, strCustFax(strCount))
            Input(1, strCustShipEmail(strCount))
            Input(1, strCustSoldEmail(strCount))

            ' Only the TM code is upper-cased; the other twelve fields keep the casing found in
            ' the file.
            strCustTM(strCount) = strCustTM(strCount).ToUpper
            strCount = strCount + 1
            ' mintCustomerCount is not reset in this method. A second call adds to the earlier
            ' total while the arrays restart at index 0.
            mintCustomerCount = mintCustomerCount + 1
        Loop
        ' Load_TM runs after every customer row has been read, while file number 1 is still open.
        Load_TM()
        FileClose(1)
    End Sub

    Private Sub load_Group()
        SplashScreen1.Show()
        SplashScreen1.ProgressBar1.Value = 100
        SplashScreen1.ProgressBar1.Update()
        SplashScreen1.ApplicationTitle.Text = "Zalrano Pricing Tool    Loading...100%"
        SplashScreen1.Version.Text = "Copyright 2016 Zalrano Distributing Co."
        SplashScreen1.ApplicationTitle.Update()
        SplashScreen1.Version.Update()
        Dim lngCount As Integer = 0
        FileOpen(1, "source_3.pmx", OpenMode.Input)
        Do While Not EOF(1)
            ReDim Preserve mstrGroupSalesID1(lngCount)
            ReDim Preserve mstrGroupCustCode(lngCount)
            ReDim Preserve mstrGroupCustomerName(lngCount)
            ReDim Preserve mstrGroupSeq(lngCount)
            ReDim Preserve mstrGroupGroupID(lngCount)
            ReDim Preserve mstrGroupDescription(lngCount)
            ReDim Preserve mstrGroupRankNo(lngCount)
            ReDim Preserve mstrGroupUniqueID(lngCount)
            ' The read order (group id, description, customer code, sequence, rank, customer name,
            ' sales id) differs from the declaration order above and must match the column order
            ' of source_3.pmx.
            Input(1, mstrGroupGroupID(lngCount))
            Input(1, mstrGroupDescription(lngCount))
            Input(1, mstrGroupCustCode(lngCount))
            Input(1, mstrGroupSeq(lngCount))
            Input(1, mstrGroupRankNo(lngCount))
            Input(1, mstrGroupCustomerName(lngCount))
            Input(1, mstrGroupSalesID1(lngCount))
            ' The unique id is built rather than read. Customer code "1001" and sequence "2" give
            ' "1001-2", matching a customer-sequence key.
            mstrGroupUniqueID(lngCount) = mstrGroupCustCode(lngCount) & "-" & mstrGroupSeq(lngCount)
            lngCount = lngCount + 1
            mintGroupCount = mintGroupCount + 1
        Loop
        FileClose(1)
    End Sub

    Private Sub load_discount()
        Dim lngCount As Integer = 0
        FileOpen(1, "source_4.pmx", OpenMode.Input)
        Do While Not EOF(1)
            ReDim Preserve mstrDiscountCust(lngCount)
            ReDim Preserve mstrDiscountSeq(lngCount)
            ReDim Preserve mstrDiscountName(lngCount)
            ReDim Preserve mstrDiscountPricecode(lngCount)
            ReDim Preserve mstrDiscountPricecodeMinor(lngCount)
            ReDim Preserve mstrDiscountStartDate(lngCount)
            ReDim Preserve mstrDiscountEndDate(lngCount)
            ReDim Preserve mstrDiscountSaleType(lngCount)
            ReDim Preserve mstrDiscountDiscount1(lngCount)
            ReDim Preserve mstrDiscountDiscount2(lngCount)
            ReDim Preserve mstrDiscountDiscount3(lngCount)
            ReDim Preserve mstrDiscountCreatedby(lngCount)
            ReDim Preserve mstrDiscountCreatedDate(lngCount)
            ReDim Preserve mstrDiscountMajorDiscription(lngCount)
            ReDim Preserve mstrDiscountMinorDiscription(lngCount)
            ' Fifteen fields are read per record in this order. Dates and discount values stay as
            ' text, so any arithmetic on them must convert first.
            Input(1, mstrDiscountCust(lngCount))
            Input(1, mstrDiscountSeq(lngCount))
            Input(1, mstrDiscountName(lngCount))
            Input(1, mstrDiscountPricecode(lngCount))
            Input(1, mstrDiscountPricecodeMinor(lngCount))
            Input(1, mstrDiscountStartDate(lngCount))
            Input(1, mstrDiscountEndDate(lngCount))
            Input(1, mstrDiscountSaleType(lngCount))
            Input(1, mstrDiscountDiscount1(lngCount))
            Input(1, mstrDiscountDiscount2(lngCount))
            Input(1, mstrDiscountDiscount3(lngCount))
            Input(1, mstrDiscountCreatedby(lngCount))
            Input(1, mstrDiscountCreatedDate(lngCount))
            Input(1, mstrDiscountMajorDiscription(lngCount))
            Input(1, mstrDiscountMinorDiscription(lngCount))
            lngCount = lngCount + 1
            mintDiscountCount = mintDiscountCount + 1
        Loop
        FileClose(1)
    End Sub
End Class
