' Builds a per-customer report of price pages for one product line, for the sales rep chosen on
' frmTMEdit, by querying OData views over HTTP and filling a ListView that can be exported to
' Excel. On load, the form copies the product list from Form1 into parallel arrays. It then
' resolves the rep's ship-tos into a list of distinct customer IDs. Choosing a product runs a
' chain of calls for each customer: name lookup, price book, the book's price pages, then each
' page's details. The methods pass values through shared fields such as mstrCustSwap,
' mstrPPUIDSwap, mstrPriceBookId and mstrSelectedPageDetail, so they must run in that order.
Imports System.IO
Imports System.Net
Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Public Class frmPageList


    Dim SPPDesc As String
    Dim mstrCustomerDiscountPayload As String
    ''' <summary>
    ''' Declared but not read or written by any method of this class.
    ''' </summary>
    Dim mstrSSPDetail() As String
    Dim mstrSuffexCall As String
    Dim mstrActionMethoed As String
    ''' <summary>
    ''' price_page_uid values of the current customer's price book, filled by get_all_page_UIDs; it
    ''' is set back to Nothing before each lookup.
    ''' </summary>
    Dim mstrPricePageUIDs() As String
    ''' <summary>
    ''' The price_page_uid that get_customer_SPPrecord_data looks up, set by get_supporting_data
    ''' before each call.
    ''' </summary>
    Dim mstrPPUIDSwap As String
    Dim mstrCol() As String
    Dim mstrPriceFamilyDesc As String
    Dim mstrDiscGrpDesc As String
    Dim mstSelectedPricePageUIDResponse() As String
    Dim mintSelectedSPPCount As Integer
    ''' <summary>
    ''' Holds the price_book_uid found for the current customer, not the book ID; it stays empty
    ''' when no active book matched.
    ''' </summary>
    Dim mstrPriceBookId As String
    Dim mstrPriceBookUid As String
    ''' <summary>
    ''' mstrMaj, mstrMin and mstrProductLine are parallel arrays indexed by position in
    ''' Form1.strCablist, so one index gives a product line's name and its major and minor codes.
    ''' </summary>
    Dim mstrMaj() As String
    Dim mstrMin() As String
    Dim mstrProductLine() As String
    Dim mstrRepCustList() As String
    ''' <summary>
    ''' Current customer ID; the name and price book lookups both read it when building their
    ''' filters.
    ''' </summary>
    Dim mstrCustSwap As String = ""
    Dim mstrShip_to_company_name As String = ""
    ''' <summary>
    ''' Index into the parallel product arrays for the line chosen in cmbProduct, set by
    ''' get_pcmaj_pcmin_by_cmbText_index.
    ''' </summary>
    Dim mintProdIndex As Integer
    ''' <summary>
    ''' Four slots for the matched price page: price_page_uid, description, calculation_value1 and
    ''' row_status_flag, in that order.
    ''' </summary>
    Dim mstrSelectedPageDetail() As String
    ''' <summary>
    ''' Starts as an empty array so that the ship-to loop runs zero times when the rep has no
    ''' ship-tos.
    ''' </summary>
    Dim mstrShipToIDList() As String = {}
    ''' <summary>
    ''' Distinct customer IDs for the rep; call_GetCustomer makes one report row from each entry.
    ''' </summary>
    Dim mstrCustIDList() As String = {}
    Dim mstrCustShiptoIDList() As String

    ''' <summary>
    ''' Fills the product combo and its arrays, sets up the report columns, then loads the rep's
    ''' customers before the user can pick a product.
    ''' </summary>
    Private Sub frmPageList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbProduct.Items.Clear()

        Dim i As Integer = 0

        ' Entries equal to "End of List" are skipped, but i still advances, so array positions
        ' stay aligned with Form1's lists and a skipped slot is left as Nothing.
        Do


            If Form1.strCablist(i) <> "End of List" Then
                cmbProduct.Items.Add(Form1.strCablist(i))
                ReDim Preserve mstrMaj(i)
                ReDim Preserve mstrMin(i)
                ReDim Preserve mstrProductLine(i)
                mstrMaj(i) = Form1.mstrPCmaj(i)
                mstrMin(i) = Form1.mstrPCmin(i)
                mstrProductLine(i) = Form1.strCablist(i)
            End If
            i = i + 1
        Loop Until i = Form1.strCablist.Count

        ' Sorting reorders the combo items, so a combo index no longer matches the array
        ' positions; get_pcmaj_pcmin_by_cmbText_index finds the line by its text instead.
        cmbProduct.Sorted = True

        lblProdCount.Text = cmbProduct.Items.Count.ToString

        lstVuProducts.View = View.Details
        lstVuProducts.GridLines = True
        lstVuProducts.FullRowSelect = True

        ' Column order matches arrRow in call_GetCustomer: product, customer ID, name, page
        ' description, multiplier, discount.
        lstVuProducts.Columns.Add("Product", 220)
        lstVuProducts.Columns.Add("Customer ID", 80)
        lstVuProducts.Columns.Add("Customer", 200)
        lstVuProducts.Columns.Add("Price Page", 80)
        lstVuProducts.Columns.Add("Mult", 50)
        lstVuProducts.Columns.Add("Disc", 50)

        ' This network work runs on the UI thread while the form is loading.
        Call call_GetShipTo_by_SalesRep()

    End Sub
    ''' <summary>
    ''' Adds one ListView row per customer in mstrCustIDList for the chosen product, using the
    ''' shared fields that the lookup chain fills.
    ''' </summary>
    Private Sub call_GetCustomer()

        Dim x As Integer = 0
        Dim arrRow() As String
        Dim itmX As ListViewItem


        For Each prodID In mstrCustIDList
            If mstrCustIDList.Count > 0 Then
                ' Grows the row array to six elements, one per ListView column.
                ReDim Preserve arrRow(0)
                ReDim Preserve arrRow(1)
                ReDim Preserve arrRow(2)
                ReDim Preserve arrRow(3)
                ReDim Preserve arrRow(4)
                ReDim Preserve arrRow(5)
                ReDim Preserve mstrRepCustList(x)
                ' ReDim without Preserve clears all four slots for each customer, so a page
                ' matched for one customer never shows up for the next.
                ReDim mstrSelectedPageDetail(0)
                ReDim mstrSelectedPageDetail(1)
                ReDim mstrSelectedPageDetail(2)
                ReDim mstrSelectedPageDetail(3)
                arrRow(0) = cmbProduct.Text
                arrRow(1) = mstrCustIDList(x)
                mstrCustSwap = arrRow(1)
                ' The name lookup must come first, because arrRow(2) is read from
                ' mstrShip_to_company_name after it; get_pricebook_uid then fills
                ' mstrSelectedPageDetail through the rest of the chain.
                Call call_GetCustomerName()
                Call get_pricebook_uid()
                mstrRepCustList(x) = arrRow(1)
                arrRow(2) = mstrShip_to_company_name
                ' The price page description goes in the "Price Page" column, and
                ' calculation_value1 goes in "Mult".
                arrRow(3) = mstrSelectedPageDetail(1)
                If mstrSelectedPageDetail(2) IsNot Nothing Then
                    arrRow(4) = mstrSelectedPageDetail(2).ToString
                    ' Disc is the multiplier as a percent off: 0.65 gives (1 - 0.65) * 100 =
                    ' "35.00", and a multiplier of 1 gives "0.00". Column 5 stays empty when no
                    ' multiplier was found.
                    arrRow(5) = ((1.0 - mstrSelectedPageDetail(2)) * 100.0).ToString("##,##0.00")
                Else
                    ' When no page matched, slot 2 stays Nothing, so the Mult column shows the
                    ' text "Nothing".
                    arrRow(4) = "Nothing"
                End If
                itmX = New ListViewItem(arrRow)
                lstVuProducts.Items.Add(itmX)
                ' Requests block the UI thread, so explicit Refresh calls are needed for the row,
                ' label and progress bar to repaint while the loop runs.
                lstVuProducts.Refresh()
                LblProgress.Text = "Line: " + (x + 1).ToString + " of " + mstrCustIDList.Count.ToString
                ' With 10 customers the maximum is 10 and the value runs from 0 to 9.
                progDiscounts.Maximum = mstrCustIDList.Count
                progDiscounts.Value = x
                progDiscounts.Refresh()
                LblProgress.Refresh()


            End If
            x = x + 1

        Next

        progDiscounts.Visible = False
    End Sub

    ''' <summary>
    ''' Rebuilds the report for the newly chosen product line against the customer list loaded at
    ''' startup.
    ''' </summary>
    Private Sub cmbProduct_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProduct.SelectedIndexChanged
        lstVuProducts.Items.Clear()
        progDiscounts.Value = 0
        progDiscounts.Visible = True
        ' Must run before call_GetCustomer, because the page match reads mstrMaj and mstrMin at
        ' mintProdIndex.
        Call get_pcmaj_pcmin_by_cmbText_index()
        Call call_GetCustomer()


    End Sub
    ''' <summary>
    ''' Gets all price page UIDs linked to the price book in mstrPriceBookId, then passes them to
    ''' get_supporting_data.
    ''' </summary>
    Private Sub get_all_page_UIDs()
        ' Cleared first so that a failed or empty lookup leaves no UIDs from the previous
        ' customer.
        mstrPricePageUIDs = Nothing
        Dim url As String = ""
        Dim page As String = ""
        mstrActionMethoed = "POST"
        ' The book UID is put into the filter unquoted, as a numeric literal.
        url = "https://zalranodist" + Form1.strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_price_page_x_book?$filter=price_book_uid  eq " + mstrPriceBookId + "&$select=price_page_uid"
        Dim httpWReq As WebRequest = WebRequest.Create(url)
        ' The timeout is in milliseconds: 3,600,000 is one hour.
        httpWReq.Timeout = 3600000
        httpWReq.Headers.Add("Authorization", "Bearer " + Form1.mstrToken)
        httpWReq.Method = "POST"

        Dim sPayload As String

        ' The POST carries an empty body, which gives a ContentLength of 0.
        sPayload = ""

        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sPayload)
        httpWReq.ContentType = "application/json"
        httpWReq.ContentLength = bytes.Length

        Try
        Dim newStream As System.IO.Stream = httpWReq.GetRequestStream()
        newStream.Write(bytes, 0, bytes.Length)
        newStream.Close()
            Dim response As WebResponse = httpWReq.GetResponse
            Dim WebResponse As String = CType(response, HttpWebResponse).StatusDescription
            newStream = response.GetResponseStream
            Dim sr As StreamReader = New StreamReader(newStream)
            Dim responseFromServer As String = sr.ReadToEnd
            ' The OData reply wraps its rows in a "value" array, which is turned into a DataTable
            ' whose columns are read by position.
            Dim sRs As JObject = JObject.Parse(responseFromServer)
            Dim sJsonArray As String = sRs.SelectToken("value").ToString
            Dim dtTable As DataTable

            dtTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)


            ' The Do...Loop Until form runs its body before the test, so it needs this Rows.Count
            ' > 0 guard.
            If dtTable.Rows.Count > 0 Then
                Dim k As Integer = 0

                Do
                    ReDim Preserve mstrPricePageUIDs(k)
                    mstrPricePageUIDs(k) = CType(dtTable.Rows(k)(0), String)
                    k = k + 1
                Loop Until k = dtTable.Rows.Count
            Else
                response.Close()
                ' Leaving here skips get_supporting_data, so mstrSelectedPageDetail keeps the
                ' cleared state set by call_GetCustomer.
                Exit Sub
            End If

            page = sr.ReadToEnd()
            sr.Close()
            newStream.Close()
            response.Close()

        Catch ex As WebException
            ' Every lookup handles a WebException the same way: with no response, it shows the
            ' message; a 404 is ignored; a 400 shows a box; a 500 copies the body into
            ' frmAuth.txt500Errors.
            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim exResp As String = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = exResp
            End Select
            ex.Response?.Close()
        End Try
        ' Also reached after a caught WebException; mstrPricePageUIDs is then Nothing and nothing
        ' further happens.
        Call get_supporting_data()
    End Sub

    ''' <summary>
    ''' Looks up the details of each price page UID in turn, with later matching pages overwriting
    ''' earlier ones in mstrSelectedPageDetail.
    ''' </summary>
    Private Sub get_supporting_data()
        Dim i As Integer = 0
        If mstrPricePageUIDs IsNot Nothing Then
            If mstrPricePageUIDs.Count > 0 Then
                For Each uid In mstrPricePageUIDs
                    mstrPPUIDSwap = mstrPricePageUIDs(i)
                    Call get_customer_SPPrecord_data()

                    i = i + 1
                Next

            Else
                ' An empty but non-Nothing UID array sets every detail slot to 0, so the row shows
                ' multiplier 0 and discount 100.00.
                mstrSelectedPageDetail(0) = 0
                mstrSelectedPageDetail(1) = 0
                mstrSelectedPageDetail(2) = 0
                mstrSelectedPageDetail(3) = 0
            End If

        End If


    End Sub
    ''' <summary>
    ''' Fetches one active price page and keeps it only when its description names the chosen
    ''' product's major and minor codes.
    ''' </summary>
    Private Sub get_customer_SPPrecord_data()
        Dim resp As String = ""
        Dim url As String = ""

        mstrActionMethoed = "POST"

        ' Only rows with row_status_flag 704 are requested, the same value get_pricebook_uid
        ' accepts for books.
        url = "https://zalranodist" + Form1.strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_price_page?$filter=price_page_uid eq " + mstrPPUIDSwap + _
            " and row_status_flag eq 704" + _
            "&$select=price_page_uid,description,calculation_value1,row_status_flag"

        resp = mstrCustomerDiscountPayload
        Dim httpWReq As WebRequest = WebRequest.Create(url)
        httpWReq.Timeout = 3600000
        httpWReq.Headers.Add("Authorization", "Bearer " + Form1.mstrToken)
        httpWReq.Method = mstrActionMethoed
        httpWReq.ContentType = "application/json"
        Try
        ' Opening and closing the request stream without writing sends the POST with no body.
        Dim newStream As System.IO.Stream = httpWReq.GetRequestStream()
        newStream.Close()
            Dim response As WebResponse = httpWReq.GetResponse
            Dim WebResponse As String = CType(response, HttpWebResponse).StatusDescription
            newStream = response.GetResponseStream
            Dim sr As StreamReader = New StreamReader(newStream)
            Dim responseFromServer As String = sr.ReadToEnd
            Dim sRs As JObject = JObject.Parse(responseFromServer)
            Dim sJsonArray As String = sRs.SelectToken("value").ToString
            Dim dtTable As DataTable
            dtTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)

            If dtTable.Rows.Count > 0 Then
                ' Column 1 is the description; with major "12" and minor "05", a page is kept only
                ' if its description contains "12-05".
                If dtTable.Rows(0)(1).Contains(mstrMaj(mintProdIndex) + "-" + mstrMin(mintProdIndex)) Then

                    ' Makes sure the four-slot array exists before it is written, keeping any
                    ' values already there.
                    ReDim Preserve mstrSelectedPageDetail(0)
                    ReDim Preserve mstrSelectedPageDetail(1)
                    ReDim Preserve mstrSelectedPageDetail(2)
                    ReDim Preserve mstrSelectedPageDetail(3)
                    mstrSelectedPageDetail(0) = dtTable.Rows(0)(0)
                    mstrSelectedPageDetail(1) = dtTable.Rows(0)(1)
                    mstrSelectedPageDetail(2) = dtTable.Rows(0)(2)
                    mstrSelectedPageDetail(3) = dtTable.Rows(0)(3)

                End If


            End If

            resp = sr.ReadToEnd()
            sr.Close()
            newStream.Close()
            response.Close()

        Catch ex As WebException
            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim exResp As String = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = exResp
            End Select
            ex.Response?.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Finds the price book whose ID equals the current customer ID and keeps its UID only when
    ''' row_status_flag is 704, then continues to the page lookup.
    ''' </summary>
    Private Sub get_pricebook_uid()


        Dim url As String = ""
        Dim page As String = ""
        mstrActionMethoed = "POST"
        ' Cleared so that an inactive or missing book gives an empty UID and not the previous
        ' customer's.
        mstrPriceBookId = ""

        ' The customer ID is quoted here as a string literal, because price_book_id is compared as
        ' text.
        url = "https://zalranodist" + Form1.strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_price_book?$filter=price_book_id  eq '" + mstrCustSwap + _
            "'&$select=price_book_uid,row_status_flag"
        Dim httpWReq As WebRequest = WebRequest.Create(url)
        httpWReq.Timeout = 3600000
        httpWReq.Headers.Add("Authorization", "Bearer " + Form1.mstrToken)
        httpWReq.Method = "POST"

        Dim sPayload As String

        sPayload = ""

        Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(sPayload)
        httpWReq.ContentType = "application/json"
        httpWReq.ContentLength = bytes.Length

        Try
        Dim newStream As System.IO.Stream = httpWReq.GetRequestStream()
        newStream.Write(bytes, 0, bytes.Length)
        newStream.Close()
            Dim response As WebResponse = httpWReq.GetResponse
            Dim WebResponse As String = CType(response, HttpWebResponse).StatusDescription
            newStream = response.GetResponseStream
            Dim sr As StreamReader = New StreamReader(newStream)
            Dim responseFromServer As String = sr.ReadToEnd
            Dim sRs As JObject = JObject.Parse(responseFromServer)
            Dim sJsonArray As String = sRs.SelectToken("value").ToString
            Dim dtTable As DataTable

            dtTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)
            Dim rowstat As String
            If dtTable.Rows.Count > 0 Then

                ReDim Preserve mstSelectedPricePageUIDResponse(mintSelectedSPPCount)
                rowstat = dtTable.Rows(0)(1).ToString()
                ' The flag is compared as text after ToString, so a numeric 704 from the JSON
                ' matches "704".
                If rowstat = "704" Then
                    mstrPriceBookId = CType(dtTable.Rows(0)(0), String)
                End If
            End If

            page = sr.ReadToEnd()
            sr.Close()
            newStream.Close()
            response.Close()

        Catch ex As WebException
            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim exResp As String = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = exResp
            End Select
            ex.Response?.Close()
        End Try

        ' Runs whether or not a book was found, or an error was caught.
        Call get_all_page_UIDs()
    End Sub

    ''' <summary>
    ''' Sets mstrShip_to_company_name from the ship-to rows of the customer in mstrCustSwap.
    ''' </summary>
    Private Sub call_GetCustomerName()

        Dim x As Integer = 0
        Dim arrRow() As String
        Dim strPayload As String = ""

        mstrActionMethoed = "POST"

        ' customer_id is put into the filter unquoted, as a number.
        strPayload = "https://zalranodist" + Form1.strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_GetCustomerShipTo?$filter=customer_id eq " + mstrCustSwap + _
            " &$select=ship_to_company_name"


        Dim httpWReq As System.Net.WebRequest = System.Net.WebRequest.Create(strPayload)
        httpWReq.Timeout = 3600000
        httpWReq.Headers.Add("Authorization", "Bearer " + Form1.mstrToken)
        httpWReq.Method = mstrActionMethoed
        httpWReq.ContentType = "application/json"
        Try
        Dim newStream As System.IO.Stream = httpWReq.GetRequestStream()
        newStream.Close()
            Dim response As System.Net.WebResponse = httpWReq.GetResponse
            newStream = response.GetResponseStream
            Dim sr As IO.StreamReader = New IO.StreamReader(newStream)
            Dim responseFromServer As String = sr.ReadToEnd
            'Lets Parse HTMLCODE
            Dim sRs As JObject = JObject.Parse(responseFromServer)
            Dim sJsonArray As String = sRs.SelectToken("value").ToString
            Dim dtTable As DataTable
            'Lets Load String to DataTable
            dtTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)

            ' Every row is visited, so the name from the last ship-to row is the one kept; with
            ' zero rows the loop does not run.
            While x <> dtTable.Rows.Count
                ReDim Preserve arrRow(x)
                If dtTable.Rows.Count > 0 Then
                    mstrShip_to_company_name = CType(dtTable.Rows(x)(0), String)
                End If
                x = x + 1
            End While
            Dim page As String = sr.ReadToEnd()
            sr.Close()
            newStream.Close()
            response.Close()
        Catch ex As System.Net.WebException
            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, System.Net.HttpWebResponse)?.StatusCode
                Case System.Net.HttpStatusCode.NotFound
                Case System.Net.HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case System.Net.HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim exResp As String = New System.IO.StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = exResp
            End Select
            ex.Response?.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Maps the combo's text back to its position in the unsorted product arrays.
    ''' </summary>
    Private Sub get_pcmaj_pcmin_by_cmbText_index()
        Dim i As Integer = 0

        ' Only slot 0 is checked before the loop, and skipped "End of List" slots are Nothing, so
        ' they never equal the combo text.
        If mstrProductLine(i) IsNot Nothing Then
            For Each x In mstrProductLine
                ' The loop does not stop at a match, so the last equal entry wins; with no match,
                ' mintProdIndex keeps its previous value.
                If cmbProduct.Text = mstrProductLine(i) Then
                    mintProdIndex = i
                End If
                i = i + 1
            Next

        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ExportLw2Excel(lstVuProducts)


    End Sub

    ''' <summary>
    ''' Copies a ListView into a new Excel workbook through late-bound COM automation; any error is
    ''' shown in a message box.
    ''' </summary>
    Public Sub ExportLw2Excel(ByVal Lw As ListView)
        Try
            Dim X As Object, E As Object, i As Integer, j As Integer
            ' CreateObject starts Excel by its ProgID, so Excel must be installed; all later calls
            ' are resolved at run time.
            X = CreateObject("Excel.Application")
            E = X.Workbooks.Add
            With E.activesheet
                For i = 0 To Lw.Columns.Count - 1
                    ' Excel cells are 1-based, so column i of the ListView goes to column i + 1,
                    ' and headers go in row 1.
                    .Cells(1, i + 1) = Lw.Columns(i).Text
                Next
                For i = 0 To Lw.Items.Count - 1
                    For j = 0 To Lw.Items(i).SubItems.Count - 1
                        ' Items start at row 2 below the headers; SubItems(0) is the item's own
                        ' text, the product.
                        .Cells(i + 2, j + 1) = Lw.Items(i).SubItems(j).Text
                    Next j
                Next i
                X.Cells.Select()
                X.Cells.EntireColumn.AutoFit()
                X.Cells.EntireRow.AutoFit()
                ' Bolds the first two headers only, Product and Customer ID.
                X.Range("A1:B1").Select()
                X.Selection.Font.Bold = True
                X.Range("A1").Select()
                ' Excel is shown and left open for the user, not saved or closed here.
                X.Visible = True

            End With
        Catch ex As Exception

            MsgBox(ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Gets the ship_to_id values where the rep chosen on frmTMEdit is the primary salesrep and the
    ''' record is not deleted, then resolves them to customers.
    ''' </summary>
    Private Sub call_GetShipTo_by_SalesRep()
        ' The form is shown and painted before the blocking requests, because this runs inside
        ' Load.
        Me.Show()
        Me.Refresh()
        Dim strPayload As String = ""


        ' Single quotes in the rep ID are doubled, which is how an OData string literal escapes a
        ' quote.
        strPayload = "https://zalranodist" + Form1.strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_ship_to_salesrep?$filter=salesrep_id eq '" + frmTMEdit.cmbTMAccount.Text.Replace("'", "''") + "' " + _
                " and primary_salesrep eq 'Y' and delete_flag eq 'N'" + _
            "&$select=ship_to_id"





        Dim httpWReq As System.Net.WebRequest = System.Net.WebRequest.Create(strPayload)
        httpWReq.Timeout = 3600000
        httpWReq.Headers.Add("Authorization", "Bearer " + Form1.mstrToken)
        httpWReq.Method = "POST"
        httpWReq.ContentType = "application/json"
        Try
        Dim newStream As System.IO.Stream = httpWReq.GetRequestStream()
        newStream.Close()
            Dim response As System.Net.WebResponse = httpWReq.GetResponse
            newStream = response.GetResponseStream
            Dim sr As IO.StreamReader = New IO.StreamReader(newStream)
            Dim responseFromServer As String = sr.ReadToEnd
            'Lets Parse HTMLCODE
            Dim sRs As JObject = JObject.Parse(responseFromServer)
            Dim sJsonArray As String = sRs.SelectToken("value").ToString
            Dim dtTable As DataTable
            'Lets Load String to DataTable
            dtTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)

            If dtTable.Rows.Count > 0 Then
                Dim x As Integer = 0

                Do
                    If dtTable.Rows.Count > 0 Then
                        ReDim Preserve mstrShipToIDList(x)
                        ' IDs are stored as text because they are later put straight into the next
                        ' URL's filter.
                        mstrShipToIDList(x) = dtTable.Rows(x)(0).ToString
                    End If
                    x = x + 1
                Loop Until x = dtTable.Rows.Count
            End If

            Dim page As String = sr.ReadToEnd()
            sr.Close()
            newStream.Close()
            response.Close()
        Catch ex As System.Net.WebException
            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, System.Net.HttpWebResponse)?.StatusCode
                Case System.Net.HttpStatusCode.NotFound
                Case System.Net.HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case System.Net.HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim exResp As String = New System.IO.StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = exResp
            End Select
            ex.Response?.Close()
        End Try

        ' Called even when the lookup failed; the empty mstrShipToIDList then makes it do nothing.
        Call call_GetCustomerID_by_Ship_to()
    End Sub

    ''' <summary>
    ''' Turns each ship-to into its customer_id and keeps each customer once, so customers with
    ''' several ship-tos give one report row.
    ''' </summary>
    Private Sub call_GetCustomerID_by_Ship_to()
        Dim i As Integer = 0

        Dim strPayload As String = ""

        Dim j As Integer = 0

        For Each shipto In mstrShipToIDList
            ' j walks the ship-to list, while i counts the distinct customers stored so far.
            strPayload = "https://zalranodist" + Form1.strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_ship_to?$filter=ship_to_id eq " + mstrShipToIDList(j) + _
                "&$select=customer_id"

            Dim httpWReq As System.Net.WebRequest = System.Net.WebRequest.Create(strPayload)
            httpWReq.Timeout = 3600000
            httpWReq.Headers.Add("Authorization", "Bearer " + Form1.mstrToken)
            httpWReq.Method = "POST"
            httpWReq.ContentType = "application/json"
            Try
            Dim newStream As System.IO.Stream = httpWReq.GetRequestStream()
            newStream.Close()
                Dim response As System.Net.WebResponse = httpWReq.GetResponse
                newStream = response.GetResponseStream
                Dim sr As IO.StreamReader = New IO.StreamReader(newStream)
                Dim responseFromServer As String = sr.ReadToEnd
                'Lets Parse HTMLCODE
                Dim sRs As JObject = JObject.Parse(responseFromServer)
                Dim sJsonArray As String = sRs.SelectToken("value").ToString
                Dim dtTable As DataTable
                'Lets Load String to DataTable
                dtTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)


                If dtTable.Rows.Count > 0 Then
                    If dtTable.Rows.Count > 0 Then
                        ' The array grows before the duplicate test, so a duplicate leaves slot i
                        ' empty, and the next new ID fills it. Example: ship-tos mapping to 100,
                        ' 100 and 200 give [100], then [100, Nothing], then [100, 200].
                        ReDim Preserve mstrCustIDList(i)
                        If mstrCustIDList.Contains(dtTable.Rows(0)(0).ToString) Then

                        Else
                            mstrCustIDList(i) = dtTable.Rows(0)(0).ToString

                            i = i + 1
                        End If


                    End If
                End If
                Dim page As String = sr.ReadToEnd()
                sr.Close()
                newStream.Close()
                response.Close()
            Catch ex As System.Net.WebException
                If ex.Response Is Nothing Then MsgBox(ex.Message)
                Select Case CType(ex.Response, System.Net.HttpWebResponse)?.StatusCode
                    Case System.Net.HttpStatusCode.NotFound
                    Case System.Net.HttpStatusCode.BadRequest
                        MsgBox("400 Bad Web Request")
                    Case System.Net.HttpStatusCode.InternalServerError
                        frmAuth.txt500Errors.Text = ""
                        Dim exResp As String = New System.IO.StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                        frmAuth.txt500Errors.Text = exResp
                End Select
                ex.Response?.Close()
            End Try
            progDiscounts.Visible = True
            ' The product combo stays disabled until the whole customer list is built, so a report
            ' cannot start from a partial list.
            cmbProduct.Enabled = False
            progDiscounts.Show()
            ' j is counted before it is incremented, so the bar reaches one less than the number
            ' of ship-tos.
            progDiscounts.Maximum = mstrShipToIDList.Count
            progDiscounts.Value = j
            progDiscounts.Refresh()
            LblProgress.Text = "Customer Count: " + mstrCustIDList.Count.ToString
            j = j + 1
        Next

        Me.Refresh()
        progDiscounts.Visible = False
        ' Re-enabled after the loop, once the customer list is complete.
        cmbProduct.Enabled = True

    End Sub

End Class
