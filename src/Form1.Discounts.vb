' Reads sales reps, discount-group descriptions and price-page records from a remote OData view
' service and a transaction service, and posts price-book edits that activate chosen price pages
' and mark replaced or selected ones for deletion. Each request method follows the same steps:
' build a URL or JSON payload in form-level fields, write a UTF-8 body, read the JSON or XML
' reply, and fill shared arrays, fields or controls. Payload builders must run before their
' senders: put_discounts calls SSPSelectedJson, which calls assign_SPPUpdate_json, and
' SSP_delete_selected_rows calls prepare_delete_json, then reloads through
' get_customer_discount_data and Main. Web errors go to message boxes, and server-error bodies go
' to frmAuth's error text box.
Imports System.IO
Imports System.IO.StringReader
Imports System.Net
Imports System.Text.Encoding
Imports System.Windows.Forms
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports DotNetUpdater

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents progItems As System.Windows.Forms.ProgressBar
    Friend WithEvents lblAction As System.Windows.Forms.Label

    ''' <summary>
    ''' Bearer token placed in the Authorization header of every request here except
    ''' get_customer_discountsV2, which reads frmAuth.txtToken instead; it must be set before those
    ''' calls.
    ''' </summary>
    Public mstrToken As String
    ''' <summary>
    ''' Descriptions of the chosen price pages. Entries are matched by index with
    ''' mstSelectedPricePageUIDResponse, and their first seven characters are compared with list
    ''' rows to find pages on the same line.
    ''' </summary>
    Dim mstSelectedPricePage() As String
    ''' <summary>
    ''' Price page UIDs filled by get_PPUID_data at index mintSelectedSPPCount; SSPSelectedJson
    ''' turns each entry into an Active row.
    ''' </summary>
    Dim mstSelectedPricePageUIDResponse() As String
    ''' <summary>
    ''' Row objects for the update payload, appended one after another, each ending in a comma.
    ''' </summary>
    Dim mstrSSPSelectedJson As String
    ''' <summary>
    ''' Status written into each row: "Active" by default, switched to "Delete" only while one
    ''' replaced row is appended.
    ''' </summary>
    Dim mstrSSPStatus As String
    ''' <summary>
    ''' The three sales-rep arrays are parallel: one index gives one contact's id, first name and
    ''' last name.
    ''' </summary>
    Public mstrSalesRepID() As String
    Public mstrSalesRepFirst() As String
    Public mstrSalesRepLast() As String
    ''' <summary>
    ''' Only element 2 is read here, as the discount group id filter in get_discount_group.
    ''' </summary>
    Dim mstrCol() As String

    ''' <summary>
    ''' Loads sales-rep contacts into the three parallel arrays and the account combo on frmTMEdit,
    ''' then writes the returned rows to a local file.
    ''' </summary>
    Private Sub get_sales_rep_data()
        assign_mulitiplier_json()
        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        ' The $select order matters because the rows are read by column position below: 0 is id, 1
        ' is first_name, 2 is last_name.
        strPostURL = "https://zalranodist" & strDataLocation & ".epicordistribution.com/odataservice/odata/view/p21_view_contacts?$filter=salesrep eq 'Y' &$select=id,first_name,last_name"
        strPostPayload = ""
        Dim objRequest = WebRequest.Create(strPostURL)
        ' Timeout is in milliseconds, so 3600000 allows one hour.
        objRequest.Timeout = 3600000
        objRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        objRequest.Method = mstrActionMethoed
        Dim strSPOResp As String = strPostPayload
        ' An empty payload encodes to zero bytes, so ContentLength is 0 and the write below sends
        ' an empty body.
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objRequest.ContentType = "application/json" 'Content type
        objRequest.ContentLength = byteArray.Length
        Try
        ' Opening the request stream inside the Try means connection failures are caught as
        ' WebException, not just failures on the response.
        Dim objDataStream As Stream = objRequest.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()
        Dim objResp As WebResponse = Nothing
            objResp = objRequest.GetResponse()
            objDataStream = objResp.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()
            Dim jsonData As JObject = JObject.Parse(sServerResponse)
            ' OData puts its result rows in a "value" array; the reply must contain it, since only
            ' the array text is turned into a table.
            Dim sJsonArray As String = jsonData.SelectToken("value").ToString

            ' Json.NET builds the DataTable columns from the objects' property names.
            Dim datTable As DataTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)
            If datTable.Rows.Count > 0 Then
                Dim incCounter As Integer = 0
                ' With three rows, each ReDim Preserve grows the arrays by one, ending at upper
                ' bound 2; a smaller result than a previous call also shrinks them to the new
                ' count.
                Do Until incCounter = datTable.Rows.Count
                    ReDim Preserve mstrSalesRepID(incCounter)
                    ReDim Preserve mstrSalesRepFirst(incCounter)
                    ReDim Preserve mstrSalesRepLast(incCounter)
                    ' Cell values are objects assigned straight to String, which relies on
                    ' implicit conversion.
                    mstrSalesRepID(incCounter) = datTable.Rows(incCounter)(0)
                    mstrSalesRepFirst(incCounter) = datTable.Rows(incCounter)(1)
                    mstrSalesRepLast(incCounter) = datTable.Rows(incCounter)(2)

                    ' Items are appended without clearing the combo, so entries from earlier calls
                    ' stay in it.
                    frmTMEdit.cmbTMAccount.Items.Add(mstrSalesRepID(incCounter))

                    incCounter = incCounter + 1
                Loop
            End If

            ' The reader was already read to the end above, so this returns an empty string.
            Dim PostResultObj As String = objReader.ReadToEnd()

            '--- Log Response
            Dim objWriterEst = My.Computer.FileSystem.OpenTextFileWriter("customer_SPPrecord_data.xml", False)
            objWriterEst.WriteLine(sJsonArray)
            objWriterEst.Close()
            '------------- End Logging
            '--- Clean up the streams and the response the POST operation


            objReader.Close()
            objDataStream.Close()
            objResp.Close()

        Catch e As WebException
            ' Only WebException is handled here; the whole exception text is shown.
            MsgBox(e.ToString)
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Sets mstrDiscGrpDesc to the description of the discount group whose id is in mstrCol(2), or
    ''' leaves it empty when nothing matches.
    ''' </summary>
    Public Sub get_discount_group()
        ' Cleared first so a failed request or an empty result leaves no stale description.
        mstrDiscGrpDesc = ""
        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        ' Single quotes are doubled for the OData string literal, so an id of O'K is sent as
        ' 'O''K'.
        strPostURL = "https://zalranodist" & strDataLocation & ".epicordistribution.com/odataservice/odata/view/p21_view_discount_group?$filter=discount_group_id  eq '" & Replace(mstrCol(2), "'", "''") & "'&$select=discount_group_description"

        strPostPayload = ""
        Dim objRequest = WebRequest.Create(strPostURL)
        objRequest.Timeout = 3600000
        objRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        objRequest.Method = mstrActionMethoed
        Dim strSPOResp As String = strPostPayload
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objRequest.ContentType = "application/json" 'Content type
        objRequest.ContentLength = byteArray.Length
        Try
        Dim objDataStream As Stream = objRequest.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()
        Dim objResp As WebResponse = Nothing
            objResp = objRequest.GetResponse()
            objDataStream = objResp.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()
            Dim jsonData As JObject = JObject.Parse(sServerResponse)
            Dim sJsonArray As String = jsonData.SelectToken("value").ToString
            Dim datTable As DataTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)
            If datTable.Rows.Count > 0 Then
                ' Only the first matching row's first column, the selected description, is kept.
                mstrDiscGrpDesc = datTable.Rows(0)(0)
            End If

            Dim PostResultObj As String = objReader.ReadToEnd()

            '--- Clean up the streams and the response the POST operation
            objReader.Close()
            objDataStream.Close()
            objResp.Close()
        Catch e As WebException
            ' Check the response.
            If e.Response Is Nothing Then MsgBox(e.Message)
            ' When there is no response, the ?. operator yields Nothing, so no case matches and
            ' only the message above is shown.
            Select Case DirectCast(e.Response, HttpWebResponse)?.StatusCode
                ' A 404 falls into this empty case and is ignored silently.
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    ' The body of a 500 reply is read in full and shown in frmAuth's error box
                    ' instead of a message box.
                    Dim ErrorStr As String = New StreamReader(e.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = ErrorStr
            End Select
            ' The ?. operator skips Close when no response came back.
            e.Response?.Close()
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Builds the get payload for a price book, keyed by price_book_id from the branch combo.
    ''' </summary>
    Private Sub assign_json()
        mstrCustomerDiscountPayload = ""

        ' The branch text is inserted without quotes, so a branch of 100 produces "Value":100 as a
        ' JSON number.
        mstrCustomerDiscountPayload = "{""ServiceName"":""SalesPriceBook"",""TransactionStates"":[{""DataElementName"":""FORM.form"",""Keys"":[{""Name"":""price_book_id"",""Value"":" & cmbBranch.Text & "}]}],""UseCodeValues"":true}"
    End Sub
    ''' <summary>
    ''' Builds the same kind of get payload for a price page, keyed by price_page_uid from
    ''' mstrSPPID, also unquoted.
    ''' </summary>
    Private Sub assign_mulitiplier_json()
        mstrCustomerDiscountPayload = ""
        mstrCustomerDiscountPayload = "{""ServiceName"":""SalesPricePage"",""TransactionStates"":[{""DataElementName"":""FORM.form"",""Keys"":[{""Name"":""price_page_uid"",""Value"":" & mstrSPPID & "}]}],""UseCodeValues"":true}"
    End Sub
    ''' <summary>
    ''' Wraps the accumulated rows into the SalesPriceBook transaction: a form row naming the price
    ''' book and a list of price_page_uid rows. It also finishes the progress bar, since
    ''' SSPSelectedJson calls it last.
    ''' </summary>
    Private Sub assign_SPPUpdate_json()
        mstrSSPUpdate = ""
        lblAction.Text = "Sending to P21"
        mstrSSPUpdate = "{ ""Name"":""SalesPriceBook"", ""UseCodeValues"":false, ""Transactions"":[ " _
    & " {  ""DataElements"":[ " _
    & " { ""Name"":""FORM.form"", ""Type"":""Form"", ""Keys"":[ ""price_book_id"" ], ""Rows"":[ { ""Edits"":[ " _
    & " { ""Name"":""price_book_id"", ""Value"":""" & cmbBranch.Text & """ } ], ""RelativeDateEdits"":[] } ] },  " _
    & " { ""Name"":""LIST.list_detail"", ""Type"":""List"", ""Keys"":[ ""price_page_uid"" ], ""Rows"":[  " & mstrSSPSelectedJson & "   ] } ], " _
    & """Documents"":null } ] }"
        ' The bar is set to full and repainted before it is hidden, so the final state shows
        ' briefly.
        progItems.Value = progItems.Maximum
        ' Refresh repaints right away because these loops run on the UI thread and would otherwise
        ' leave the form unpainted.
        Refresh()
        progItems.Visible = False
        lblAction.Text = "Ready"

    End Sub
    ''' <summary>
    ''' Builds the update rows in two phases: one Active row for each looked-up UID, then one Delete
    ''' row for each existing list row on the same line as a selected page but with a different
    ''' description.
    ''' </summary>
    Private Sub SSPSelectedJson()
        mstrSSPSelectedJson = ""
        progItems.Value = 0
        progItems.Visible = True
        Dim intSelCount As Integer = 0
        Dim intLineCount As Integer = 0
        mstrSSPStatus = "Active"
        ' Do...Loop Until runs its body before testing, so the UID array must hold at least one
        ' entry; a UID left Nothing is written as an empty value, which IgnoreIfEmpty tells the
        ' service to skip.
        progItems.Maximum = mstSelectedPricePageUIDResponse.Count

        Do
            'Form the update string
            mstrSSPSelectedJson = mstrSSPSelectedJson & "{ ""Edits"":[ { ""Name"":""price_page_uid"", ""Value"":""" & mstSelectedPricePageUIDResponse(intSelCount) & """,""IgnoreIfEmpty"": true }, { ""Name"":""row_status_flag"", ""Value"":""" & mstrSSPStatus & """,""IgnoreIfEmpty"": true }  ], ""RelativeDateEdits"":[] },"

            intSelCount = intSelCount + 1
            progItems.Value = intSelCount
            lblAction.Text = "Compiling List"
            Refresh()
        Loop Until intSelCount = mstSelectedPricePageUIDResponse.Count
        intSelCount = 0

        ' Phase two: every list row is compared with every selected description, so the work grows
        ' as rows times selections.
        progItems.Maximum = mstSelectedPricePage.Count
        If ListView1.Items.Count > 0 Then
            Do Until intSelCount = ListView1.Items.Count
                progItems.Maximum = mstSelectedPricePage.Count
                Do Until intLineCount = mstSelectedPricePage.Count
                    ' Identical descriptions are skipped, so a page already in the list is never
                    ' deleted.
                    If ListView1.Items(intSelCount).SubItems(1).Text <> mstSelectedPricePage(intLineCount) Then 'It's a different product group, but is it same line?
                        ' Both texts need at least seven characters. Example: an existing
                        ' ABCDEFG-10 and a selected ABCDEFG-20 differ but share ABCDEFG, so the
                        ' existing row's UID is marked Delete.
                        If ListView1.Items(intSelCount).SubItems(1).Text.Substring(0, 7) = mstSelectedPricePage(intLineCount).Substring(0, 7) Then 'It's same line so mark it for delete
                            progItems.Value = intLineCount
                            lblAction.Text = "Replacing old with new"
                            Refresh()
                            mstrSSPStatus = "Delete"
                            ' The UID comes from column 0 of the list row; a row whose prefix
                            ' matches several selected descriptions is appended once per match.
                            mstrSSPSelectedJson = mstrSSPSelectedJson & "{ ""Edits"":[ { ""Name"":""price_page_uid"", ""Value"":""" & ListView1.Items(intSelCount).SubItems(0).Text & """,""IgnoreIfEmpty"": true }, { ""Name"":""row_status_flag"", ""Value"":""" & mstrSSPStatus & """,""IgnoreIfEmpty"": true }  ], ""RelativeDateEdits"":[] },"
                            ' Reset so the next row goes back to the default status.
                            mstrSSPStatus = "Active"
                        End If
                    End If
                    intLineCount = intLineCount + 1
                Loop
                ' The inner counter must be reset for each list row, or only the first row would
                ' be compared.
                intLineCount = 0
                intSelCount = intSelCount + 1
            Loop

        End If

        ' Must run last, since it wraps everything collected into mstrSSPSelectedJson.
        assign_SPPUpdate_json()
    End Sub
    ''' <summary>
    ''' Posts the price-book get payload to the transaction URL's /get endpoint and overwrites
    ''' customer_discounts.xml with the raw reply; nothing else is parsed here.
    ''' </summary>
    Private Sub get_customer_discount_data()
        ' Fills mstrCustomerDiscountPayload, which is sent as the body below.
        assign_json()
        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        strPostURL = mstrTransactionURL & "/get"
        strPostPayload = mstrCustomerDiscountPayload

        Dim objRequest = WebRequest.Create(strPostURL)
        objRequest.Timeout = 3600000
        objRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        objRequest.Method = mstrActionMethoed
        Dim strSPOResp As String = strPostPayload
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objRequest.ContentType = "application/json" 'Content type
        objRequest.ContentLength = byteArray.Length
        Try
        Dim objDataStream As Stream = objRequest.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()
        Dim objResp As WebResponse = Nothing
            objResp = objRequest.GetResponse()
            objDataStream = objResp.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()


            '--- Log Response
            Dim objWriterEst = My.Computer.FileSystem.OpenTextFileWriter("customer_discounts.xml", False)
            objWriterEst.WriteLine(sServerResponse)
            objWriterEst.Close()
            '------------- End Logging
            '--- Clean up the streams and the response the POST operation


            objReader.Close()
            objDataStream.Close()
            objResp.Close()
        Catch e As WebException
            ' Check the response.
            If e.Response Is Nothing Then MsgBox(e.Message)
            Select Case DirectCast(e.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim ErrorStr As String = New StreamReader(e.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = ErrorStr
            End Select
            e.Response?.Close()
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the price-page list, then updates the line count and column layout.
    ''' </summary>
    Public Sub Main()
        get_all_price_page_data()

        progItems.Value = 0


        ' Reads the count after the reload, so it reflects the refreshed list.
        Label4.Text = "Line Count: " & ListView1.Items.Count
        ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
        ListView1.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        ' Column 2 is fixed at 270 pixels after both auto-resizes, so its width does not depend on
        ' content.
        ListView1.Columns(2).Width = 270
        ' Sort uses the ListView's current sorting settings.
        ListView1.Sort()
    End Sub

    ''' <summary>
    ''' Looks up the UID of the price page described at mstSelectedPricePage(mintSelectedSPPCount)
    ''' and stores it at the same index of the UID array, keeping the two arrays aligned.
    ''' </summary>
    Private Sub get_PPUID_data()

        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        ' Only rows whose row_status_flag equals 704 are returned; the description is
        ' quote-escaped as in get_discount_group.
        strPostURL = "https://zalranodist" & strDataLocation & ".epicordistribution.com/odataservice/odata/view/p21_view_price_page?$filter=description  eq '" & Replace(mstSelectedPricePage(mintSelectedSPPCount), "'", "''") & "' and row_status_flag eq 704&$select=price_page_uid"

        strPostPayload = mstrCustomerDiscountPayload
        Dim objRequest = WebRequest.Create(strPostURL)
        objRequest.Timeout = 3600000
        objRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        objRequest.Method = mstrActionMethoed
        Dim strSPOResp As String = ""
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objRequest.ContentType = "application/json" 'Content type
        objRequest.ContentLength = byteArray.Length
        Try
        Dim objDataStream As Stream = objRequest.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()
        Dim objResp As WebResponse = Nothing
            objResp = objRequest.GetResponse()
            objDataStream = objResp.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()
            Dim jsonData As JObject = JObject.Parse(sServerResponse)
            Dim sJsonArray As String = jsonData.SelectToken("value").ToString
            Dim datTable As DataTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)
            Dim PostResultObj As String
            If datTable.Rows.Count > 0 Then
                ' Grows the array just to the current index; if an earlier index was skipped, that
                ' slot stays Nothing.
                ReDim Preserve mstSelectedPricePageUIDResponse(mintSelectedSPPCount)
                mstSelectedPricePageUIDResponse(mintSelectedSPPCount) = datTable.Rows(0)(0)
            Else
                ' When no page matches, the slot is not filled, the response is closed, and the
                ' method returns before the cleanup below.
                MsgBox("The Selected Product Line and Discount Doesn't Exist in P21." & vbCrLf & " Please contact support to report this issue." & vbCrLf & "No price page exists for the selected Product Line: " & mstSelectedPricePage(mintSelectedSPPCount))
                objResp.Close()
                Exit Sub

            End If

            PostResultObj = objReader.ReadToEnd()
            '--- Clean up the streams and the response the POST operation
            objReader.Close()
            objDataStream.Close()
            objResp.Close()
        Catch e As WebException
            ' Check the response.
            If e.Response Is Nothing Then MsgBox(e.Message)
            Select Case DirectCast(e.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim ErrorStr As String = New StreamReader(e.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = ErrorStr
            End Select
            e.Response?.Close()
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Posts an empty body to the v2 transaction get endpoint and shows the reply and the first
    ''' row's first three columns in message boxes.
    ''' </summary>
    Private Sub get_customer_discountsV2()

        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        strPostURL = "https://zalranodist" & strDataLocation & ".epicordistribution.com/uiserver0/api/v2/transaction/get"

        strPostPayload = ""
        Dim objHTTP As HttpWebRequest = Nothing
        Dim objResponse As HttpWebResponse = Nothing

        objHTTP = WebRequest.Create(strPostURL)
        objHTTP.Method = "POST"
        objHTTP.ContentType = "application/json; charset=unicode"
        objHTTP.Accept = "application/json"
        ' This second assignment replaces the charset form set above, so the header sent is plain
        ' application/json.
        objHTTP.ContentType = "application/json"
        objHTTP.Timeout = 3600000
        ' The token comes from frmAuth's text box here, not from mstrToken.
        objHTTP.Headers.Add("Authorization", "Bearer " & frmAuth.txtToken.Text)
        objHTTP.Method = mstrActionMethoed
        Dim strSPOResp As String = strPostPayload
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objHTTP.ContentLength = byteArray.Length

        Try
        Dim objDataStream As Stream = objHTTP.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()

            objResponse = CType(objHTTP.GetResponse, HttpWebResponse)
            objDataStream = objResponse.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()
            Dim jsonData As JObject = JObject.Parse(sServerResponse)
            ' SelectToken is case-sensitive, so this reply's array must be named "Value" with a
            ' capital V.
            Dim sJsonArray As String = jsonData.SelectToken("Value").ToString
            Dim datTable As DataTable = JsonConvert.DeserializeObject(Of DataTable)(sJsonArray)
            MsgBox(sJsonArray)

            If datTable.Rows.Count > 0 Then
                MsgBox(datTable.Rows(0)(0))
                MsgBox(datTable.Rows(0)(1))
                MsgBox(datTable.Rows(0)(2))

            End If

            Dim PostResultObj As String = objReader.ReadToEnd()
            '--- Clean up the streams and the response the POST operation
            objReader.Close()
            objDataStream.Close()
            objResponse.Close()
        Catch e As WebException
            ' Check the response.
            If e.Response Is Nothing Then MsgBox(e.Message)
            Select Case DirectCast(e.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim ErrorStr As String = New StreamReader(e.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = ErrorStr
            End Select
            e.Response?.Close()
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Builds the update payload, posts it, writes the reply to spp_update_transmission.xml, then
    ''' reads that file back to check the result.
    ''' </summary>
    Private Sub put_discounts()
        ' Must run first: it fills mstrSSPUpdate through assign_SPPUpdate_json.
        SSPSelectedJson()

        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        strPostURL = mstrTransactionURL
        strPostPayload = mstrSSPUpdate
        Dim objRequest = WebRequest.Create(strPostURL)
        objRequest.Timeout = 3600000
        objRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        objRequest.Method = mstrActionMethoed
        Dim strSPOResp As String = strPostPayload
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objRequest.ContentType = "application/json" 'Content type
        objRequest.ContentLength = byteArray.Length
        Try
        Dim objDataStream As Stream = objRequest.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()
        Dim objResp As WebResponse = Nothing
            objResp = objRequest.GetResponse()
            objDataStream = objResp.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()

            '--- Log Response
            Dim objWriterEst = My.Computer.FileSystem.OpenTextFileWriter("spp_update_transmission.xml", False)
            objWriterEst.WriteLine(sServerResponse)
            objWriterEst.Close()
            '------------- End Logging
            '--- Clean up the streams and the response the POST operation


            objReader.Close()
            objDataStream.Close()
            objResp.Close()
        Catch e As WebException
            ' Check the response.
            If e.Response Is Nothing Then MsgBox(e.Message)
            Select Case DirectCast(e.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim ErrorStr As String = New StreamReader(e.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = ErrorStr
            End Select
            e.Response?.Close()
            ' Leaving here skips the result check below, which would otherwise read a file left by
            ' an earlier run.
            Exit Sub
        Finally
        End Try

        ' The relative name resolves against the current working directory, the same place the
        ' reply was just written.
        Dim dtSource As String = "spp_update_transmission.xml" 'can be file or streamreader
        Dim dtResults As String = ""
        Dim dtCountr As Integer = 0

        ' Using disposes the reader even when reading throws.
        Using dtReader As XmlReader = XmlReader.Create(dtSource)
            Dim dtSetting As XmlReaderSettings = New XmlReaderSettings
            dtSetting.IgnoreWhitespace = True

            ' Joins the text of every Status element and every a:string element. A reply with
            ' Status Passed and no strings gives "Passed"; Status Failed with messages X and Y
            ' gives "FailedXY".
            While dtReader.Read
                If dtReader.IsStartElement Then
                    If dtReader.Name = "Status" Then
                        ' Read moves from the start tag to its text node, whose value is the
                        ' element's text.
                        If dtReader.Read Then
                            dtResults = dtResults & dtReader.Value.Trim.ToString
                        End If
                    Else
                        ' The name compared includes the a: prefix, so the match depends on the
                        ' reply using that prefix.
                        If dtReader.Name = "a:string" Then
                            If dtReader.Read Then
                                dtResults = dtResults & dtReader.Value.Trim.ToString

                            End If
                        End If
                    End If
                End If
                dtCountr = dtCountr + 1
            End While
            ' Anything but exactly "Passed" is reported, including an empty result when no Status
            ' element appears.
            If dtResults <> "Passed" Then
                MsgBox("The following error occured: " & dtResults, MsgBoxStyle.Critical)
            End If
            dtReader.Close()
            Refresh()

        End Using
    End Sub
    ''' <summary>
    ''' Asks for confirmation; both Cancel and No leave, and only Yes deletes the selected rows.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs)
        Dim result As DialogResult = MessageBox.Show("This will delete " & ListView1.SelectedItems.Count & " discount records, are you sure?", "Delete Rows", MessageBoxButtons.YesNoCancel)

        If result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        ElseIf result = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        ElseIf result = System.Windows.Forms.DialogResult.Yes Then
            SSP_delete_selected_rows()

        End If

    End Sub
    ''' <summary>
    ''' Builds a SalesPriceBook delete payload with one Delete row per selected list item, using the
    ''' UID from column 0, and stores it in mstrDeleteUpdate.
    ''' </summary>
    Private Sub prepare_delete_json()
        Dim strStatus As String = ""
        Dim strSSPSelectedJson As String = ""

        ' With no selection the loop does not run and the list element is sent with no rows.
        For i = 0 To ListView1.SelectedItems.Count - 1
            strStatus = "Delete"
            ' These rows have no IgnoreIfEmpty flag, unlike the rows built in SSPSelectedJson.
            strSSPSelectedJson = strSSPSelectedJson & "{ ""Edits"":[ { ""Name"":""price_page_uid"", ""Value"":""" & ListView1.SelectedItems(i).SubItems(0).Text & """ }, { ""Name"":""row_status_flag"", ""Value"":""" & strStatus & """ }  ], ""RelativeDateEdits"":[] },"

        Next
        mstrDeleteUpdate = "{ ""Name"":""SalesPriceBook"", ""UseCodeValues"":false, ""Transactions"":[ " _
                & " {  ""DataElements"":[ " _
                & " { ""Name"":""FORM.form"", ""Type"":""Form"", ""Keys"":[ ""price_book_id"" ], ""Rows"":[ { ""Edits"":[ " _
                & " { ""Name"":""price_book_id"", ""Value"":""" & cmbBranch.Text & """ } ], ""RelativeDateEdits"":[] } ] },  " _
                & " { ""Name"":""LIST.list_detail"", ""Type"":""List"", ""Keys"":[ ""price_page_uid"" ], ""Rows"":[  " & strSSPSelectedJson & "   ] } ], " _
                & """Documents"":null } ] }"
        ' The selection is cleared only after the payload is built, since the loop reads it.
        ListView1.SelectedItems.Clear()
    End Sub
    ''' <summary>
    ''' Posts the delete payload, writes the reply to spp_delete_links_transmission.xml, then
    ''' reloads the discounts and the list.
    ''' </summary>
    Private Sub SSP_delete_selected_rows()
        prepare_delete_json()

        Dim strPostPayload As String = ""
        Dim strPostURL As String
        mstrActionMethoed = "POST"
        strPostURL = mstrTransactionURL
        strPostPayload = mstrDeleteUpdate
        Dim objRequest = WebRequest.Create(strPostURL)
        objRequest.Timeout = 3600000
        objRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        objRequest.Method = mstrActionMethoed
        Dim strSPOResp As String = strPostPayload
        Dim byteArray() As Byte = System.Text.UTF8Encoding.UTF8.GetBytes(strSPOResp)
        objRequest.ContentType = "application/json" 'Content type
        objRequest.ContentLength = byteArray.Length
        Try
        Dim objDataStream As Stream = objRequest.GetRequestStream()
        objDataStream.Write(byteArray, 0, byteArray.Length)
        objDataStream.Close()
        Dim objResp As WebResponse = Nothing
            objResp = objRequest.GetResponse()
            objDataStream = objResp.GetResponseStream
            Dim objReader = New StreamReader(objDataStream)
            Dim sServerResponse = objReader.ReadToEnd()

            '--- Log Response
            Dim objWriterEst = My.Computer.FileSystem.OpenTextFileWriter("spp_delete_links_transmission.xml", False)
            objWriterEst.WriteLine(sServerResponse)
            objWriterEst.Close()
            '------------- End Logging
            '--- Clean up the streams and the response the POST operation


            objReader.Close()
            objDataStream.Close()
            objResp.Close()
        Catch e As WebException
            ' Check the response.
            If e.Response Is Nothing Then MsgBox(e.Message)
            Select Case DirectCast(e.Response, HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim ErrorStr As String = New StreamReader(e.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = ErrorStr
            End Select
            e.Response?.Close()
        Finally
        End Try
        ' Cleared so the next delete starts from an empty payload.
        mstrDeleteUpdate = ""

        ' Unlike put_discounts, this reload also runs after a WebException, since the Catch does
        ' not exit.
        get_customer_discount_data()
        Main()

    End Sub
    ''' <summary>
    ''' Same confirmation as Button2_Click, but the prompt also names the customer from cmbCustName
    ''' and shows a warning icon.
    ''' </summary>
    Private Sub DeleteSelectedRowsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteSelectedRowsToolStripMenuItem.Click


        Dim result As DialogResult = MessageBox.Show("This will delete " & ListView1.SelectedItems.Count & " discount records for " & cmbCustName.Text & ", are you sure?", "Delete Rows", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation)

        If result = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        ElseIf result = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        ElseIf result = System.Windows.Forms.DialogResult.Yes Then
            SSP_delete_selected_rows()

        End If

    End Sub


End Class
