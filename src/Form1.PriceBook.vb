Imports System.Data.SqlClient
Imports System.IO
Imports Newtonsoft.Json
Imports System.IO.File
Imports System.Net
Imports System.Net.Mail
Imports System.Text
Imports System.IO.Path
Imports System.Threading
Imports Newtonsoft.Json.Linq

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private mstrShipToId() As String
    Private mstrCustShipTo() As String
    Private mstrPricePageUID()
    Private mstrPriceBookId As String
    Private mstrPricePageUIDs() As String
    Private mstrPPUIDSwap As String
    Dim mstrCustomerNameSpecial() As String
    Dim mstrCustomerIDSpecial() As String

    Friend WithEvents Label27 As System.Windows.Forms.Label


    ''' <summary>
    ''' Collects the ship-to ids where the rep chosen in frmTMEdit is the primary salesrep, sending
    ''' mstrCustomerDiscountPayload as the POST body.
    ''' </summary>
    Private Sub get_customer_ship_to_salesrep()
        Dim intcount As Integer = 0
        Dim strShipToId As String = ""
        Dim strCustPayload As String = ""

        mstrActionMethoed = "POST"

        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_ship_to_salesrep" & _
            "?$filter=salesrep_id eq '" & frmTMEdit.cmbTMAccount.Text & "' and primary_salesrep eq 'Y'" & _
            "&$select=ship_to_id"

        strShipToId = mstrCustomerDiscountPayload

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = mstrActionMethoed

        ' Create POST data and convert it to a byte array.
        Dim strPostData As String = strShipToId    ' Note - format is very important here
        ' ContentLength must be the UTF-8 byte count, not the character count. For example, "é" is
        ' one character but 2 bytes.
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(strPostData)

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Set the ContentLength property of the WebRequest.
        request.ContentLength = byteArray.Length

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Write the data to the request stream.
        dataStream.Write(byteArray, 0, byteArray.Length)

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            ' A non-success status code throws a WebException here, which is handled in the Catch
            ' below.
            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            ' OData wraps the result set in a "value" array. Turned into a DataTable, that gives
            ' one row per entity, and column 0 is the first field of each object.
            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            ' This loops while intcount <> Rows.Count, so the body runs once per row. With zero
            ' rows the body never runs and the array is left as it was.
            Do Until intcount = response2.Rows.Count

                ' The array grows by one slot per row. For example, 3 rows give indexes 0 to 2.
                ReDim Preserve mstrShipToId(intcount)
                If response2.Rows.Count > 0 Then

                    mstrShipToId(intcount) = response2.Rows(intcount)(0)

                End If

                intcount = intcount + 1

            Loop

            ' The reader is already at the end of the stream, so this returns an empty string.
            Dim responseFromServer2 As String = reader.ReadToEnd

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                ' A 404 is dropped with no message, and the fields keep their earlier values.
                ' Status codes not listed here also pass without notice.
                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    ' The body of a 500 response carries the server's error text, and it is shown
                    ' on frmAuth.
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Fills mstrCustShipTo with the rep's active primary ship-to ids. For each id, it adds the
    ''' company name to cmbCustName.
    ''' </summary>
    Private Sub call_GetCustomerShipTo()


        Dim strCustPayload As String = ""

        mstrActionMethoed = "POST"

        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_ship_to_salesrep" & _
            "?$filter=salesrep_id eq '" & frmTMEdit.cmbTMAccount.Text & "'  and primary_salesrep eq 'Y' and delete_flag eq 'N'" & _
            "&$select=ship_to_id"

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = mstrActionMethoed

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            ' pintCount is a class field and is not reset here. It must be 0 on entry, because the
            ' loop runs until it equals the new row count.
            Do Until pintCount = response2.Rows.Count

                ReDim Preserve mstrCustShipTo(pintCount)
                If response2.Rows.Count > 0 Then
                    mstrCustShipTo(pintCount) = response2.Rows(pintCount)(0)
                    ' call_GetShipToName reads mstrCustShipTo(pintCount). It must run after this
                    ' slot is filled and before pintCount moves on.
                    Call call_GetShipToName()
                End If
                pintCount = pintCount + 1

            Loop


            Dim responseFromServer2 As String = reader.ReadToEnd

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

    End Sub


    ''' <summary>
    ''' Makes one request per ship-to id and appends the company names to cmbCustName. Items are
    ''' never cleared here, so the names from every call add up.
    ''' </summary>
    Private Sub call_GetShipToName()
        Dim intCount As Integer = 0
        Dim mstrCustName() As String
        Dim strCustPayload As String = ""

        mstrActionMethoed = "POST"

        ' ship_to_id is compared unquoted, as a number literal in the filter.
        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_GetCustomerShipTo" & _
            "?$filter=ship_to_id eq " & mstrCustShipTo(pintCount) & "" & _
            "&$select=ship_to_company_name"

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = mstrActionMethoed

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            Do Until intCount = response2.Rows.Count

                ReDim Preserve mstrCustName(intCount)

                If response2.Rows.Count > 0 Then

                    mstrCustName(intCount) = response2.Rows(intCount)(0)

                    With cmbCustName

                        .Items.Add(mstrCustName(intCount))

                    End With


                End If
                intCount = intCount + 1

            Loop

            Dim responseFromServer2 As String = reader.ReadToEnd()

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try
        ' This runs even after a WebException. The label shows the total number of items in the
        ' combo, not the count from this call.
        Label27.Text = cmbCustName.Items.Count
    End Sub

    ''' <summary>
    ''' Resolves the chosen customer name to its ship-to id and customer id and puts them in
    ''' cmbBranch and txtID.
    ''' </summary>
    Private Sub get_cust_and_shipto()
        Dim intcount As Integer = 0
        Dim strCustPayload As String = ""
        Dim mstrSalesRepId() As String

        mstrActionMethoed = "POST"



        ' Encode these characters before the name goes into the OData filter URL. A quote is
        ' doubled first, because OData escapes a quote inside a string literal as two quotes, and
        ' is then percent-encoded. For example, O'Neil-Co. becomes O%27%27Neil%2DCo%2E in the
        ' filter.
        cmbCustName.Text = cmbCustName.Text.Replace(".", "%2E")
        cmbCustName.Text = cmbCustName.Text.Replace("'", "%27%27")
        cmbCustName.Text = cmbCustName.Text.Replace("-", "%2D")
        cmbCustName.Text = cmbCustName.Text.Replace("+", "%2B")
        cmbCustName.Text = cmbCustName.Text.Replace("&", "%26")
        cmbCustName.Text = cmbCustName.Text.Replace("#", "%23")



        ' The check runs on the already encoded text. A name containing SELECT is looked up by
        ' ship-to id instead of by a name search.
        If cmbCustName.Text.ToUpper.Contains("SELECT") = True Then
            build_shipto_name_data()

            ' For Each only counts the entries. The separate index intcount stays in step with
            ' them and is used to read both arrays.
            For Each test In mstrCustomerNameSpecial

                ' The combo text is still encoded here, so it is decoded for the comparison with the
                ' plain names in mstrCustomerNameSpecial. If several entries match, the last one
                ' builds the URL. If none match, strCustPayload stays empty and WebRequest.Create
                ' throws before any request goes out.
                If mstrCustomerNameSpecial(intcount) = Uri.UnescapeDataString(cmbCustName.Text).Replace("''", "'") Then
                    strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_GetCustomerShipTo" & _
                    "?$filter=ship_to_id eq " & mstrCustomerIDSpecial(intcount) & "" & _
                    "&$select=ship_to_id,customer_id"
                End If


                intcount = intcount + 1

            Next

        Else
            ' contains() is a substring match, so several ship-tos can come back. Only the first
            ' row is used below.
            strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_GetCustomerShipTo" & _
                "?$filter=contains(ship_to_company_name,'" & cmbCustName.Text & "')" & _
                "&$select=ship_to_id,customer_id"


        End If
        ' Undo the encoding so the combo shows the name as the user typed it. This must happen
        ' after the URL has been built and before any later read of cmbCustName.Text.
        cmbCustName.Text = cmbCustName.Text.Replace("%26", "&")
        cmbCustName.Text = cmbCustName.Text.Replace("%23", "#")
        cmbCustName.Text = cmbCustName.Text.Replace("%2B", "+")
        cmbCustName.Text = cmbCustName.Text.Replace("%2D", "-")
        cmbCustName.Text = cmbCustName.Text.Replace("%27%27", "'")
        cmbCustName.Text = cmbCustName.Text.Replace("%2E", ".")

        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = mstrActionMethoed

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            ReDim Preserve mstrSalesRepId(intcount)
            If response2.Rows.Count > 0 Then

                ' Column 0 is ship_to_id and column 1 is customer_id, in $select order. The
                ' ship-to id goes into cmbBranch and the customer id into txtID;
                ' get_all_price_page_data and get_priceBook later use these as price_book_id.
                cmbBranch.Text = response2.Rows(0)(0)
                txtID.Text = response2.Rows(0)(1)

                Me.Refresh()

            End If

            Dim responseFromServer2 As String = reader.ReadToEnd()

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick

        ' Static keeps the last sorted column between clicks. The value -1 matches no column, so
        ' the first click always sorts ascending.
        Static pintColumn As Integer = -1

        ' check to see if clicked column is already the one that is being sorted
        If (e.Column <> pintColumn) Then
            ' set the sort column to the new one
            pintColumn = e.Column
            ' set to sort in ascending order
            ListView1.Sorting = SortOrder.Ascending
        Else
            ' Determine what the last sort order was and change it.
            If (ListView1.Sorting = SortOrder.Ascending) Then
                ListView1.Sorting = SortOrder.Descending
            Else
                ListView1.Sorting = SortOrder.Ascending
            End If
        End If

        ' Call the sort method to manually sort.
        ListView1.Sort()
        ' Set the ListViewItemSorter property to a new ListViewItemComparer
        ' object. Setting this property immediately sorts the 
        ' ListView using the ListViewItemComparer object.

        ListView1.ListViewItemSorter = New ListViewItemComparer(e.Column, ListView1.Sorting)

    End Sub

    ''' <summary>
    ''' Looks up the UID of the price book whose id equals txtID.Text. Run get_cust_and_shipto first
    ''' so txtID is filled.
    ''' </summary>
    Private Sub get_priceBook()


        Dim intcount As Integer = 0
        Dim strCustPayload As String = ""

        mstrActionMethoed = "POST"

        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_price_book" & _
            "?$filter=price_book_id eq '" & txtID.Text & "'" & _
            "&$select=price_book_uid"

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = mstrActionMethoed

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            Do Until intcount = response2.Rows.Count


                If response2.Rows.Count > 0 Then

                    ' When several rows come back, the last one wins.
                    mstrPriceBookUID = response2.Rows(intcount)(0)

                End If

                intcount = intcount + 1

            Loop


            Dim responseFromServer2 As String = reader.ReadToEnd

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

    End Sub

    ''' <summary>
    ''' Reads the page UIDs for mstrPriceBookUID, so get_priceBook must run first.
    ''' </summary>
    Private Sub get_pricePage_x_priceBook()


        Dim intcount As Integer = 0
        Dim strCustPayload As String = ""

        mstrActionMethoed = "POST"

        ' The UID is inserted unquoted, as a number literal.
        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_price_page_x_book" & _
            "?$filter=price_book_uid eq " & mstrPriceBookUID & "" & _
            "&$select=price_page_uid"

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = mstrActionMethoed

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            Do Until intcount = response2.Rows.Count


                If response2.Rows.Count > 0 Then
                    ReDim Preserve mstrPricePageUID(intcount)
                    mstrPricePageUID(intcount) = response2.Rows(intcount)(0)

                End If

                intcount = intcount + 1

            Loop


            Dim responseFromServer2 As String = reader.ReadToEnd

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

    End Sub

    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        get_UDT_PMT_data()

    End Sub

    ''' <summary>
    ''' Finds the price book whose id equals cmbBranch.Text, then chains to get_all_page_UIDs and
    ''' get_supporting_data.
    ''' </summary>
    Private Sub get_all_price_page_data()

        ' Cleared first, so a book with no pages leaves this as Nothing. get_supporting_data then
        ' skips the list instead of showing the previous book's pages.
        mstrPricePageUIDs = Nothing
        mstrPriceBookId = ""
        Dim strCustPayload As String = ""
        Dim strRowStatus As String
        mstrActionMethoed = "POST"

        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_price_book" & _
            "?$filter=price_book_id  eq '" & cmbBranch.Text & "'" & _
            "&$select=price_book_uid,row_status_flag"

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.
        Dim strPostData As String = ""             ' Note - format is very important here
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(strPostData)

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Set the ContentLength property of the WebRequest.
        request.ContentLength = byteArray.Length

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Write the data to the request stream.
        dataStream.Write(byteArray, 0, byteArray.Length)

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            If response2.Rows.Count > 0 Then
                ReDim Preserve mstSelectedPricePageUIDResponse(mintSelectedSPPCount)
                ' Column 1 is row_status_flag. The book UID is kept only when the flag is "704".
                ' Otherwise mstrPriceBookId stays empty.
                strRowStatus = response2.Rows(0)(1).ToString()
                If strRowStatus = "704" Then
                    mstrPriceBookId = response2.Rows(0)(0)
                End If
            End If

            Dim responseFromServer2 As String = reader.ReadToEnd

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

        ' This runs whether or not the lookup above succeeded, using the current mstrPriceBookId.
        get_all_page_UIDs()

    End Sub

    ''' <summary>
    ''' Loads every page UID linked to mstrPriceBookId into mstrPricePageUIDs, then fills the list.
    ''' </summary>
    Private Sub get_all_page_UIDs()

        Dim intcount As Integer
        Dim strCustPayload As String = ""


        mstrActionMethoed = "POST"

        strCustPayload = "https://tenant" & strDataLocation & ".erp-hosting.example/odataservice/odata/view/p21_view_price_page_x_book" & _
          "?$filter=price_book_uid  eq " & mstrPriceBookId & "" & _
            "&$select=price_page_uid"

        'Begin code for webrequest
        Dim request As WebRequest = WebRequest.Create(strCustPayload)
        ' Set 60-minute Period 
        request.Timeout = 3600000

        request.Headers.Add("Authorization", "Bearer " & mstrToken)

        ' Set the Method property of the request to POST.
        request.Method = "POST"

        ' Create POST data and convert it to a byte array.
        Dim strPostData As String = ""             ' Note - format is very important here
        Dim byteArray As Byte() = Encoding.UTF8.GetBytes(strPostData)

        ' Set the ContentType property of the WebRequest.
        request.ContentType = "application/json"

        ' Set the ContentLength property of the WebRequest.
        request.ContentLength = byteArray.Length

        ' Get the request stream.
        Try
        Dim dataStream As Stream = request.GetRequestStream()

        ' Write the data to the request stream.
        dataStream.Write(byteArray, 0, byteArray.Length)

        ' Close the Stream object.
        dataStream.Close()

        ' Get the response.

            Dim response As WebResponse = request.GetResponse()


            ' Get the stream containing content returned by the server.
            dataStream = response.GetResponseStream()

            ' Open the stream using a StreamReader for easy BusinessObjectAccess.
            Dim reader As New StreamReader(dataStream)

            ' Read the content.
            Dim responseFromServer As String = reader.ReadToEnd

            ' Deserialize the JSON string into a JObject
            Dim myJObject As JObject = JObject.Parse(responseFromServer)

            Dim value2 As String = myJObject.SelectToken("value").ToString
            Dim response2 = JsonConvert.DeserializeObject(Of DataTable)(value2)

            ' With zero rows the array stays Nothing, as set in get_all_price_page_data.
            If response2.Rows.Count > 0 Then
                intcount = 0
                Do Until intcount = response2.Rows.Count
                    ReDim Preserve mstrPricePageUIDs(intcount)
                    mstrPricePageUIDs(intcount) = response2.Rows(intcount)(0)
                    intcount = intcount + 1
                Loop

            End If

            Dim responseFromServer2 As String = reader.ReadToEnd

            ' Clean up the streams.
            reader.Close()
            dataStream.Close()
            response.Close()

        Catch ex As WebException

            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case CType(ex.Response, HttpWebResponse)?.StatusCode

                Case HttpStatusCode.NotFound


                Case HttpStatusCode.BadRequest

                    MsgBox("400 Bad Web Request")

                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    'Quick way to read the stream as text:
                    Dim error500 = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = error500

            End Select
            ex.Response?.Close()

        End Try

        ' This runs even after a failed request, so the list is rebuilt from whatever
        ' mstrPricePageUIDs holds.
        get_supporting_data()

    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 with one lookup per page UID and updates the line count as it goes.
    ''' </summary>
    Private Sub get_supporting_data()
        Dim intcount As Integer = 0

        'clear listview

        ListView1.Items.Clear()

        If mstrPricePageUIDs IsNot Nothing Then

            For Each test In mstrPricePageUIDs

                ' get_uid_and_description reads the UID from mstrPPUIDSwap, so the field must be
                ' set before each call.
                mstrPPUIDSwap = mstrPricePageUIDs(intcount)
                get_uid_and_description()


                intcount = intcount + 1
                ' For example, after the third of ten pages this reads "Line Count: 3 of 10".
                Label4.Text = "Line Count: " & intcount & " of " & (mstrPricePageUIDs.Count)

            Next

            Me.progItems.Visible = False
            ' Maximum is set before Value, because a Value above Maximum throws
            ' ArgumentOutOfRangeException. This needs at most one list row per page UID.
            Me.progItems.Maximum = mstrPricePageUIDs.Count
            Me.progItems.Value = Me.ListView1.Items.Count
            Me.lblAction.Text = "Ready"

        End If

    End Sub


End Class
