' Connects the form to a remote distribution service over HTTPS. Each request sends the bearer
' token that populate_token stores in mstrToken, so that call must succeed first. Record calls
' write each response body to a local XML file (cust_swap.xml, address.xml, cust_detail.xml), and
' XmlReader then reads that file back to fill form controls. The OData view lookups POST to a view
' URL and turn the JSON "value" array into a DataTable, using only the first row. Each
' WebException handler shows a message for 400, ignores 404 and copies a 500 body into
' frmAuth.txt500Errors; some handlers also pass that body to fiveHundred_error.
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Xml
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Imports System.Data
Imports DotNetUpdater
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lets the user pick a new percentage for the clicked plumbing row, but only once the dudPlbg
    ''' control shows "End of List". The handler finds the row's brand in strCablist and builds up
    ''' to six radio buttons on frmEdit from the parallel arrays strPer1 to strPer5 and strPer7 at
    ''' that same index. It then sets dudPlbg.Text to the brand, so the guard blocks later clicks
    ''' until that text is set back to "End of List".
    ''' </summary>
    Private Sub dgvPlumbing_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPlumbing.CellContentClick
        If dudPlbg.Text <> "End of List" Then
            MsgBox("Please make changes once all rows have been completed.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Uses the grid's current row rather than e.RowIndex, so the row is whichever one has the
        ' current-cell focus after the click.
        Dim X = dgvPlumbing.CurrentRow.Index
        MsgBox("Choose a new Percentage for this Line")
        'populate radio buttons starting here
        frmEdit.Text = dgvPlumbing.Rows(X).Cells("PlbBrand1").Value & "     " & dgvPlumbing.Rows(X).Cells("PlbPercentage1").Value
        ' Show is non-modal, so the form appears at once and the loop below fills its buttons
        ' after it is already visible.
        frmEdit.Show()
        Dim m As Integer = 0
        Dim Y As Integer = 0
        ' m counts iterations and Y is the array index; both advance together, so at most
        ' mintTotalCount entries are checked. With a count of zero, or no matching brand, frmEdit
        ' stays open showing whatever buttons and labels it had before.
        While m <> mintTotalCount
            If dgvPlumbing.Rows(X).Cells("PlbBrand1").Value = strCablist(Y) Then
                ' An empty percentage string hides its button. For example, if strPer3(Y) is "",
                ' radCab3 is hidden while the other buttons follow their own entries.
                If strPer1(Y) = "" Then
                    frmEdit.radCab1.Visible = False
                Else
                    frmEdit.radCab1.Visible = True
                End If
                If strPer2(Y) = "" Then
                    frmEdit.radCab2.Visible = False
                Else
                    frmEdit.radCab2.Visible = True
                End If

                If strPer3(Y) = "" Then
                    frmEdit.radCab3.Visible = False
                Else
                    frmEdit.radCab3.Visible = True
                End If

                If strPer4(Y) = "" Then
                    frmEdit.RadCab4.Visible = False
                Else
                    frmEdit.RadCab4.Visible = True
                End If

                If strPer5(Y) = "" Then
                    frmEdit.RadCab5.Visible = False
                Else
                    frmEdit.RadCab5.Visible = True
                End If
                If strPer7(Y) = "" Then
                    frmEdit.RadCab7.Visible = False
                Else
                    frmEdit.RadCab7.Visible = True
                End If

                ' Labels are set even on hidden buttons, so each button always carries the text of
                ' this brand's entry.
                frmEdit.radCab1.Text = strPer1(Y)
                frmEdit.radCab2.Text = strPer2(Y)
                frmEdit.radCab3.Text = strPer3(Y)
                frmEdit.RadCab4.Text = strPer4(Y)
                frmEdit.RadCab5.Text = strPer5(Y)
                frmEdit.RadCab7.Text = strPer7(Y)

                ' Clears every selection so that a choice made for an earlier row does not carry
                ' over to this one.
                frmEdit.radCab1.Checked = False
                frmEdit.radCab2.Checked = False
                frmEdit.radCab3.Checked = False
                frmEdit.RadCab4.Checked = False
                frmEdit.RadCab5.Checked = False
                frmEdit.RadCab7.Checked = False
                'end populate radio buttons
                dudPlbg.Text = strCablist(Y)
                ' Stops at the first match, so later duplicates of the same brand in strCablist
                ' are never used.
                Exit Sub
            End If
            Y += 1
            m += 1
        End While


    End Sub
    ''' <summary>
    ''' Builds the JSON body for the token request by concatenating strings and stores it in
    ''' strClientCred_JSON, which populate_token reads right after calling this.
    ''' </summary>
    Private Sub build_client_key_payload()
        strClientCred_JSON = "{""ClientSecret"":""" + mstrConsumerKey + """,""GrantType"":""client_credentials""}"
    End Sub
    ''' <summary>
    ''' POSTs the client-credentials JSON to the token endpoint and stores the returned AccessToken
    ''' in mstrToken for every later Bearer header. Any exception, whether network, parse or a
    ''' missing field, is caught with no action, so on failure mstrToken keeps its previous value.
    ''' </summary>
    Private Sub populate_token()

        'this is the call used to acquire the access token using the client ID and Client Secret which will then be used on subsequent calls
        '------------------------------IMPORTANT URL------------------------------
        Dim cstrUrl As String = "https://zalranodist" + strDataLocation + ".epicordistribution.com/api/security/token/V2"
        '------------------------------------------------------------------------
        Dim objStreamReader As StreamReader
        Try
            ' strDataLocation is concatenated into the host name, so its value selects which
            ' service host receives the request.
            Dim newRequest As HttpWebRequest = WebRequest.Create(cstrUrl)
            newRequest.Method = "POST"
            newRequest.Accept = "application/json"
            newRequest.ContentType = "application/json"
            ' Must run before strClientCred_JSON is read on the next lines, or the body would be
            ' whatever an earlier call left there.
            build_client_key_payload() 'build the JSON detail for the call
            Dim dataStream As Stream
            Dim dataterm As String = strClientCred_JSON
            Dim byteArray As Byte() = Encoding.UTF8.GetBytes(dataterm)
            ' ContentLength is the UTF-8 byte count, not the character count, and it has to be set
            ' before GetRequestStream opens the body.
            newRequest.ContentLength = byteArray.Length
            dataStream = newRequest.GetRequestStream()
            dataStream.Write(byteArray, 0, byteArray.Length)
            dataStream.Close()
            ' now perform the request
            Dim myResponse As WebResponse = newRequest.GetResponse()
            dataStream = myResponse.GetResponseStream()
            objStreamReader = New StreamReader(myResponse.GetResponseStream())
            'Put all the output in a value and trim out the access token
            Dim Result As String = objStreamReader.ReadToEnd()
            Dim Obj As JObject
            Obj = JObject.Parse(Result)
            ' If the response has no AccessToken, SelectToken returns Nothing and ToString throws;
            ' the Catch below absorbs it and mstrToken is left unchanged.
            mstrToken = Obj.SelectToken("AccessToken").ToString
            ' Strips any double quotes left in the token text, so the Bearer header carries only
            ' the bare token.
            mstrToken = mstrToken.Replace("""", "")
            Dim Scope = Obj.SelectToken("Scope").ToString
            Dim SessionId = Obj.SelectToken("SessionId").ToString
            Dim ExpiresIn = Obj.SelectToken("ExpiresIn").ToString
            ' ExpiresIn must be numeric text, or Convert throws into the Catch. For example,
            ' "3600" makes NewDate one hour after the current time.
            Dim NewExpiresIn = Convert.ToInt32(ExpiresIn)
            Dim NewDate = DateTime.Now.AddSeconds(Convert.ToDouble(NewExpiresIn))
            'Clean up
            myResponse.Close()
            objStreamReader.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' For i = 0 and 1, POSTs to mstrTokenURL with the credentials in headers. The raw response is
    ''' saved to v2File(i) (spp_acctkn.xml, then V2Fam.xml), and that file is parsed for
    ''' AccessToken, which goes into v2Token(i) and mstrOdataV2Tokens(i). The arrays hold eight
    ''' slots, but the loop only reaches indexes 0 and 1.
    ''' </summary>
    Private Sub populate_OdataV2Tokens()
        Dim newRequest As HttpWebRequest
        Dim myResponse As HttpWebResponse = Nothing
        Dim objStreamReader As StreamReader
        Dim i As Integer = 0
        Dim v2C_Sec(7) As String
        v2C_Sec(0) = "YOUR_CLIENT_SECRET"
        Dim v2File(7) As String
        v2File(0) = "spp_acctkn.xml"
        v2File(1) = "V2Fam.xml"
        v2File(2) = "V2DiscGrp.xml"
        v2File(3) = "V2Cust.xml"
        v2File(4) = "V2Contact.xml"
        v2File(5) = "V2ShipTo.xml"
        v2File(6) = "V2Multi.xml"
        ' The loop ends after the pass for i = 1, so exactly two token requests are made.
        While i <> 2
            Try
                newRequest = WebRequest.Create(mstrTokenURL)
                newRequest.Method = "POST"
                newRequest.Headers.Add("client_secret", v2C_Sec(i))
                newRequest.Headers.Add("grant_type", "client_credentials")
                ' The credentials travel in headers, so the body is empty and its declared length
                ' is zero.
                newRequest.ContentLength = 0
                myResponse = newRequest.GetResponse()
                objStreamReader = New StreamReader(myResponse.GetResponseStream)
                Dim result = objStreamReader.ReadToEnd()
                ' Passing False overwrites the file, so only the latest response is kept.
                Dim objStreamWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(v2File(i), False)
                objStreamWriter.WriteLine(result)
                objStreamWriter.Close()
            Catch wex As WebException
                ' With no response, for example on a DNS failure or a timeout, only the exception
                ' text is shown. The Select below then gets Nothing and matches no case.
                If wex.Response Is Nothing Then MsgBox(wex.Message)
                Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                    ' A 404 is ignored without a message.
                    Case HttpStatusCode.NotFound

                    Case HttpStatusCode.BadRequest
                        MsgBox("400 Bad Web Request")
                    Case HttpStatusCode.InternalServerError
                        ' The text box is cleared and then refilled because fiveHundred_error
                        ' reads the body from it.
                        frmAuth.txt500Errors.Text = ""
                        Dim text As String
                        Dim reader As New StreamReader(wex.Response.GetResponseStream)
                        text = reader.ReadToEnd
                        frmAuth.txt500Errors.Text = text
                        fiveHundred_error()

                End Select
                wex.Response?.Close()
            Finally
                ' Runs on success and on failure, so the response handle is released either way.
                If Not myResponse Is Nothing Then myResponse.Close()
            End Try

            ' The file is read even when the request failed, in which case any token found comes
            ' from whatever an earlier run wrote to v2File(i).
            Using reader As XmlReader = XmlReader.Create(v2File(i)) 'v2File(i) is the file that contains the access Token value which is used for subsequent calls
                Dim settings As New XmlReaderSettings()
                settings.IgnoreWhitespace = True
                While reader.Read()
                    If reader.IsStartElement Then
                        ' Return the text for each node.
                        'Loop through the various element we need to get the access Token
                        If reader.Name = "AccessToken" Then
                            ' Read moves from the start tag to its text node, whose Value is the
                            ' token. For an empty element, Read lands on the end tag and Value is
                            ' "".
                            If reader.Read() Then
                                v2Token(i) = reader.Value.Trim()
                                ' ReDim Preserve grows the array to i + 1 slots and keeps the
                                ' tokens stored on earlier passes.
                                ReDim Preserve mstrOdataV2Tokens(i)
                                mstrOdataV2Tokens(i) = v2Token(i)
                            End If
                        End If
                    End If
                End While
            End Using
            i = i + 1
        End While
    End Sub
    ''' <summary>
    ''' Writes the 500 response body from frmAuth.txt500Errors to FiveHundredErrors.xml, then scans
    ''' that file and shows the text of every ErrorMessage element in its own message box. The body
    ''' must be well-formed XML, or XmlReader.Read raises an XmlException.
    ''' </summary>
    Private Sub fiveHundred_error()
        'New sub to trap 500 errors - generally it is a malformed call in metadata section
        Dim strFile As String
        strFile = "FiveHundredErrors.xml"
        Dim objStreamWriter As System.IO.StreamWriter
        ' Passing False replaces the previous error file, so only the latest 500 body is parsed.
        objStreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strFile, False)
        objStreamWriter.WriteLine(frmAuth.txt500Errors.Text)
        objStreamWriter.Close()
        'Read in the file created above and look for the <ErrorMessage> node content
        Using reader As XmlReader = XmlReader.Create(strFile)
            Dim settings As New XmlReaderSettings()
            settings.IgnoreWhitespace = True
            While reader.Read()
                If reader.IsStartElement Then
                    ' Return the text for each node.
                    If reader.Name = "ErrorMessage" Then
                        ' As with the token reads, Read steps onto the element's text node, so an
                        ' empty ErrorMessage shows an empty box.
                        If reader.Read Then
                            MsgBox(reader.Value.Trim())
                        End If
                    End If
                End If
            End While
            reader.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Empties cust_swap.xml first, then GETs mstrCustRecordURL with the bearer token and writes
    ''' the body to that file. Because of the emptying step, a failed request leaves an empty file
    ''' rather than an earlier customer list.
    ''' </summary>
    Private Sub populate_customer_combobox()
        System.IO.File.WriteAllText("cust_swap.xml", "")
        Dim newRequest As HttpWebRequest
        Dim myResponse As HttpWebResponse
        Dim objStreamReader As StreamReader
        Try
            newRequest = WebRequest.Create(mstrCustRecordURL)
            ' -1 is Timeout.Infinite, so the call waits with no time limit for the service to
            ' answer.
            newRequest.Timeout = -1
            newRequest.Headers.Add("Authorization", "Bearer " & mstrToken)    'added 5/20/2021
            myResponse = newRequest.GetResponse()
            objStreamReader = New StreamReader(myResponse.GetResponseStream)
            Dim result As String = objStreamReader.ReadToEnd
            'Now write that to a file
            Dim objStreamWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("cust_swap.xml", False)
            objStreamWriter.WriteLine(result)
            objStreamWriter.Close()
            objStreamReader.Close()
        Catch wex As WebException
            If wex.Response Is Nothing Then MsgBox(wex.Message)
            Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                Case HttpStatusCode.NotFound

                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim text As String
                    Dim reader As New StreamReader(wex.Response.GetResponseStream)
                    text = reader.ReadToEnd
                    frmAuth.txt500Errors.Text = text
                    fiveHundred_error()
            End Select
            wex.Response?.Close()
        Finally
            If Not myResponse Is Nothing Then myResponse.Close()
        End Try
        ' bolCustomerToggle starts False and parse_Cust_xml sets it to True, so the combobox setup
        ' runs only after the first request.
        If bolCustomerToggle = False Then
            parse_Cust_xml()
        End If
    End Sub
    ''' <summary>
    ''' Narrows the customer URL to one sales rep when mstrTMAccount is set, checks cust_swap.xml,
    ''' then hands off to the ship-to calls. The filter is appended to the current value of
    ''' mstrCustRecordURL, so the URL must hold its base form with no query when this runs.
    ''' </summary>
    Private Sub customer_call()
        'will pick up the value of the customer on the form
        '-------------------------GET CUSTOMER RECORD (META)------------------------------
        'this call returns the default ship to address for each customer (Meta section)
        'First we need to populate the combobox for customer number
        If mstrTMAccount <> "" Then
            mstrCustRecordURL = mstrCustRecordURL & "?$query=SalesrepId eq '" & mstrTMAccount & "'"
        End If
        ' Walks cust_swap.xml to its end without taking any value. Read throws XmlException if the
        ' file is missing, empty or not well-formed, which stops the calls below.
        Using reader As XmlReader = XmlReader.Create("cust_swap.xml")
            Dim settings As New XmlReaderSettings()
            settings.IgnoreWhitespace = True
            While reader.Read()
            End While
            reader.Close()
        End Using
        call_GetCustomerShipTo()
        get_customer_ship_to_salesrep()
    End Sub
    ''' <summary>
    ''' Builds an address query, refetches address.xml and copies the mail address, phone, fax and
    ''' email into the tab's text boxes. Each matching element overwrites its box, so if the
    ''' response lists several addresses the last one wins, and a field missing from the response
    ''' leaves its box unchanged.
    ''' </summary>
    Private Sub address_call()
        'This procedure populates the Contact field on tab 2
        'First need to populate the address combobox so that the value in the Contact field populates
        If cmbBranch.Text <> "" Then
            ' The gate tests cmbBranch.Text, but the query value is taken from txtID.Text.
            mstrAddressRecordURL = mstrAddressRecordURL & "?$query=AddressId = '" & txtID.Text & "'"
        End If
        ' Empty the file first (an empty root) so a failed request cannot leave an earlier
        ' customer's address to be parsed below.
        System.IO.File.WriteAllText("address.xml", "<Addresses />")

        ' On success this overwrites address.xml with the response; on failure the empty
        ' placeholder written above stays.
        populate_address_combobox()
        ' Resets the URL to its base right after the request, so the query appended above applies
        ' to this one call only and cannot pile up on the next.
        mstrAddressRecordURL = "https://zalranodist" + strDataLocation + ".epicordistribution.com/api/entity/addresses/"
        Using reader As XmlReader = XmlReader.Create("address.xml")
            Dim settings As New XmlReaderSettings()
            settings.IgnoreWhitespace = True
            While reader.Read()
                ' Each branch reads the next node, the element's text, and trims it. For example,
                ' <MailState> TX </MailState> puts "TX" into txtState.
                If reader.IsStartElement Then
                    ' Return the text for each node.
                    'Loop through the various elements we need to get the names
                    If reader.Name = "MailAddress1" Then
                        If reader.Read Then
                            txtAddress.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "MailCity" Then
                        If reader.Read Then
                            txtCity.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "MailState" Then
                        If reader.Read Then
                            txtState.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "MailPostalCode" Then
                        If reader.Read Then
                            txtZip.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "CentralPhoneNumber" Then
                        If reader.Read Then
                            txtPhone.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "EmailAddress" Then
                        If reader.Read Then
                            txtBillEmail.Text = reader.Value.Trim()
                        End If
                    ElseIf reader.Name = "CentralFaxNumber" Then
                        If reader.Read Then
                            txtFax.Text = reader.Value.Trim()
                        End If
                    End If
                End If

            End While
            reader.Close()
        End Using

    End Sub
    ''' <summary>
    ''' GETs mstrAddressRecordURL with the bearer token and writes the body to address.xml. The file
    ''' is written only on success; the caller is expected to have already emptied it.
    ''' </summary>
    Private Sub populate_address_combobox()
        Dim newRequest As HttpWebRequest
        Dim myResponse As HttpWebResponse = Nothing
        Dim objStreamReader As StreamReader
        Try
            newRequest = WebRequest.Create(mstrAddressRecordURL)
            newRequest.Timeout = -1
            newRequest.Headers.Add("Authorization", "Bearer " & mstrToken)   ' added 5/20/2021
            myResponse = newRequest.GetResponse()
            objStreamReader = New StreamReader(myResponse.GetResponseStream)
            Dim result As String = objStreamReader.ReadToEnd
            'Now write that to a file
            Dim objStreamWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("address.xml", False)
            objStreamWriter.WriteLine(result)
            objStreamWriter.Close()
            objStreamReader.Close()
        Catch wex As WebException
            If wex.Response Is Nothing Then MsgBox(wex.Message)
            Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                Case HttpStatusCode.NotFound

                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim text As String
                    Dim reader As New StreamReader(wex.Response.GetResponseStream)
                    text = reader.ReadToEnd
                    frmAuth.txt500Errors.Text = text
                    fiveHundred_error()
            End Select
            wex.Response?.Close()
        Finally
            If Not myResponse Is Nothing Then myResponse.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Sorts the customer name list and sets bolCustomerToggle so that populate_customer_combobox
    ''' skips this on later calls.
    ''' </summary>
    Private Sub parse_Cust_xml()
        cmbCustName.Sorted = True
        cmbCustName.SelectedItem = 0
        bolCustomerToggle = True
    End Sub
    ''' <summary>
    ''' Compares the first seven characters of each ListView1 item's second column with the first
    ''' seven characters of each mstSelectedPricePage entry and shows every matching pair. For
    ''' example, "ABC1234-X" and "ABC1234" match. A string shorter than seven characters makes
    ''' Substring throw ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'This is a test suite to extract PP pages from the listview

        Dim X As Integer = 0
        Dim Y As Integer = 0

        While X <> ListView1.Items.Count
            While Y <> mstSelectedPricePage.Count
                If ListView1.Items(X).SubItems(1).Text.Substring(0, 7) = mstSelectedPricePage(Y).Substring(0, 7) Then
                    MsgBox(ListView1.Items(X).SubItems(1).Text.Substring(0, 7) & "  " & mstSelectedPricePage(Y).Substring(0, 7))
                End If
                Y += 1
            End While
            ' Y is reset for each outer item so the full page list is checked against every
            ' ListView row.
            Y = 0
            X += 1
        End While

    End Sub
    ''' <summary>
    ''' On a user-made branch change, refreshes the address fields, fetches the customer's detail
    ''' record into cust_detail.xml, puts its CustomerName into cmbCustName, and then runs the
    ''' discount and Main steps.
    ''' </summary>
    Private Sub cmbBranch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBranch.SelectedIndexChanged
        Dim newRequest As HttpWebRequest
        Dim myResponse As HttpWebResponse = Nothing
        Dim objStreamReader As StreamReader
        ' The Focused check limits this to changes made while the combobox has focus, so setting
        ' the selection from code elsewhere does not start the request chain.
        If cmbBranch.Focused Then
            '-------------------------GET CUSTOMER RECORD (META)------------------------------
            'this call returns the names of all customers (Meta section)
            'First we need to populate the combobox for customer number --- moved this code to Customer button call
            '6/18/2023 - move the call to populate address to this section
            address_call()
            ' Resets the URL to its base before adding filters, so repeated branch changes never
            ' stack queries. With no TM account the unfiltered customer list is requested, and the
            ' CustomerName read below is the last one in that list.
            mstrCustRecordURL = "https://zalranodist" + strDataLocation + ".epicordistribution.com/api/entity/customers/"
            If mstrTMAccount <> "" Then
                mstrCustRecordURL = mstrCustRecordURL & "?$query=SalesrepId eq '" + mstrTMAccount + "' and CustomerId eq '" + cmbBranch.Text + "'"
            End If
            '-------------------------------------------------------------------------------------------
            '-------------------------GET CUSTOMER DETAILS (META)------------------------------
            'this call will return the data in the Meta section of the cust record
            Try
                newRequest = WebRequest.Create(mstrCustRecordURL)
                newRequest.Timeout = -1
                newRequest.Headers.Add("Authorization", "Bearer " & mstrToken)   ''added 5/20/2021
                myResponse = newRequest.GetResponse()
                objStreamReader = New StreamReader(myResponse.GetResponseStream)
                Dim result As String = objStreamReader.ReadToEnd
                'Now write that to a file
                Dim objStreamWriter As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter("cust_detail.xml", False)
                objStreamWriter.WriteLine(result)
                objStreamWriter.Close()
                objStreamReader.Close()
            Catch wex As WebException
                If wex.Response Is Nothing Then MsgBox(wex.Message)
                Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                    Case HttpStatusCode.NotFound

                    Case HttpStatusCode.BadRequest
                        MsgBox("400 Bad Web Request")
                    Case HttpStatusCode.InternalServerError
                        frmAuth.txt500Errors.Text = ""
                        Dim text As String
                        Dim reader As New StreamReader(wex.Response.GetResponseStream)
                        text = reader.ReadToEnd
                        frmAuth.txt500Errors.Text = text
                        fiveHundred_error()

                End Select
                wex.Response?.Close()
            Finally
                If Not myResponse Is Nothing Then myResponse.Close()
            End Try

            ' cust_detail.xml is not cleared before the request, so after a failed call the
            ' previous customer's name is read back.
            Using reader As XmlReader = XmlReader.Create("cust_detail.xml")
                Dim settings As New XmlReaderSettings()
                settings.IgnoreWhitespace = True
                While reader.Read()
                    If reader.IsStartElement Then
                        ' Return the text for each node.
                        'Loop through the various element we need to get the names
                        If reader.Name = "CustomerName" Then
                            If reader.Read() Then
                                cmbCustName.Text = reader.Value.Trim()
                            End If
                        End If
                    End If
                End While
                reader.Close()
            End Using
            ' Runs only after cmbCustName has been set from the detail record.
            get_customer_discount_data()
            Main()

        End If
    End Sub

    ''' <summary>
    ''' Looks up the price page whose description equals mstrCol(1) with row_status_flag 704 and
    ''' copies the first row's four selected columns into mstrSSPDetail(0) to (3). The POST body is
    ''' mstrCustomerDiscountPayload after assign_mulitiplier_json runs. If no rows come back,
    ''' mstrSSPDetail keeps its earlier values.
    ''' </summary>
    Private Sub get_customer_SPPrecord_data()
        assign_mulitiplier_json()
        Dim strmPayload As String = ""
        Dim strResults As String = ""
        mstrActionMethoed = "POST"


        '*******************************************************************


        strResults = "https://zalranodist" + strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_price_page?$filter=description eq '" + mstrCol(1) + "' and row_status_flag eq 704&$select=price_page_uid,description,calculation_value1,row_status_flag"
        strmPayload = mstrCustomerDiscountPayload
        '*******************************************************************



        Dim oRequest As WebRequest = System.Net.WebRequest.Create(strResults)
        ' Timeout is in milliseconds: 3,600,000 ms is 60 minutes.
        oRequest.Timeout = 3600000
        'add token to header
        oRequest.Headers.Add("Authorization", "Bearer " & mstrToken)      'added 5/20/2021
        'set http verb
        oRequest.Method = mstrActionMethoed 'mstrActionMethoed is either POST or PATCH
        'convert string to byte array
        Dim paybytes As String = strmPayload
        ' The body is sent as UTF-8, and ContentLength below is set from this byte array's length.
        Dim cdata() As Byte = System.Text.Encoding.UTF8.GetBytes(paybytes)
        oRequest.ContentType = "application/json" ' dont forget this
        'set length of payload
        oRequest.ContentLength = cdata.Length
        Try
        Dim requestStream As System.IO.Stream = oRequest.GetRequestStream()
        requestStream.Write(cdata, 0, cdata.Length)
        requestStream.Close()

            'create response object using the request object
            Dim oResponse As System.Net.WebResponse = oRequest.GetResponse()
            'read in the stream to the output
            'now create the stream reader to read in output
            requestStream = oResponse.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(requestStream)

            Dim strSPrice As String
            strSPrice = reader.ReadToEnd()
            'will now parse the value data from the reader to obtain the result
            Dim ObjectModel As JObject
            ObjectModel = JObject.Parse(strSPrice)
            Dim strPPSearch = ObjectModel.SelectToken("value").ToString
            ' The "value" array becomes a DataTable whose columns follow the property order of the
            ' returned objects; an empty array yields zero rows.
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(strPPSearch)

            If dt.Rows.Count > 0 Then
                ' Items are taken by position, so their order in mstrSSPDetail depends on the
                ' column order of the returned JSON.
                mstrSSPDetail(0) = dt.Rows(0).Item(0)
                mstrSSPDetail(1) = dt.Rows(0).Item(1)
                mstrSSPDetail(2) = dt.Rows(0).Item(2)
                mstrSSPDetail(3) = dt.Rows(0).Item(3)
            End If


            Dim Output = reader.ReadToEnd()
            reader.Close()
            requestStream.Close()
            oResponse.Close()

        Catch wex As WebException
            If wex.Response Is Nothing Then MsgBox(wex.Message)
            Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                Case HttpStatusCode.NotFound

                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                ' A 500 here only fills frmAuth.txt500Errors; unlike the record calls, no error
                ' file is written and no ErrorMessage is shown.
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim text As String
                    Dim reader As New StreamReader(wex.Response.GetResponseStream)
                    text = reader.ReadToEnd
                    frmAuth.txt500Errors.Text = text
            End Select
            wex.Response?.Close()
        End Try


    End Sub
    ''' <summary>
    ''' Looks up the description of the price family whose id is mstrProdSwap and stores the first
    ''' row's value in mstrProdLine. If there are no rows, mstrProdLine is left unchanged.
    ''' </summary>
    Private Sub get_family_data()
        '                                       THIS IS ACTUALLY PRODUCT LINE
        Dim strmPayload As String = ""
        Dim strResults As String = ""
        mstrActionMethoed = "POST"


        '*******************************************************************


        strResults = "https://zalranodist" + strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_price_family?$filter=price_family_id  eq '" + mstrProdSwap + "'&$select=price_family_desc"
        strmPayload = mstrCustomerDiscountPayload
        '*******************************************************************



        Dim oRequest As WebRequest = System.Net.WebRequest.Create(strResults)
        oRequest.Timeout = 3600000
        'add token to header
        oRequest.Headers.Add("Authorization", "Bearer " & mstrToken)  'added 5/20/2021
        'set http verb
        oRequest.Method = mstrActionMethoed 'mstrActionMethoed is either POST or PATCH
        'convert string to byte array
        Dim paybytes As String = ""
        ' paybytes is "", so the POST carries a zero-length body even though strmPayload was
        ' assigned above.
        Dim cdata() As Byte = System.Text.Encoding.UTF8.GetBytes(paybytes)
        oRequest.ContentType = "application/json" ' dont forget this
        'set length of payload
        oRequest.ContentLength = cdata.Length
        Try
        Dim requestStream As System.IO.Stream = oRequest.GetRequestStream()
        requestStream.Write(cdata, 0, cdata.Length)
        requestStream.Close()

            'create response object using the request object
            Dim oResponse As System.Net.WebResponse = oRequest.GetResponse()
            'read in the stream to the output
            'now create the stream reader to read in output
            requestStream = oResponse.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(requestStream)

            Dim strProdLine As String
            strProdLine = reader.ReadToEnd()
            'will now parse the value data from the reader to obtain the result
            Dim ObjectModel As JObject
            ObjectModel = JObject.Parse(strProdLine)
            Dim sProdLine = ObjectModel.SelectToken("value").ToString
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(sProdLine)
            ' Only the first row is used, so if several families share the id the first one
            ' returned wins.
            If dt.Rows.Count > 0 Then
                mstrProdLine = dt.Rows(0).Item(0)
            End If
            Dim Output = reader.ReadToEnd()
            reader.Close()
            requestStream.Close()
            oResponse.Close()

        Catch wex As WebException
            If wex.Response Is Nothing Then MsgBox(wex.Message)
            Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                Case HttpStatusCode.NotFound

                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim text As String
                    Dim reader As New StreamReader(wex.Response.GetResponseStream)
                    text = reader.ReadToEnd
                    frmAuth.txt500Errors.Text = text
            End Select
            wex.Response?.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Fetches class_4id for the customer in cmbBranch and stores it in mstrCustClass4. A missing
    ''' row or a null value leaves the field unchanged.
    ''' </summary>
    Private Sub get_customer_class_4id()
        Dim strmPayload As String = ""
        Dim strResults As String = ""
        mstrActionMethoed = "POST"


        '*******************************************************************


        strResults = "https://zalranodist" + strDataLocation + ".epicordistribution.com/odataservice/odata/view/p21_view_customer?$filter=customer_id eq " + cmbBranch.Text + "&$select=class_4id"
        strmPayload = mstrCustomerDiscountPayload
        '*******************************************************************



        Dim oRequest As WebRequest = System.Net.WebRequest.Create(strResults)
        oRequest.Timeout = 3600000
        'add token to header
        oRequest.Headers.Add("Authorization", "Bearer " & mstrToken)  'added 5/20/2021
        'set http verb
        oRequest.Method = mstrActionMethoed 'mstrActionMethoed is either POST or PATCH
        'convert string to byte array
        Dim paybytes As String = ""
        Dim cdata() As Byte = System.Text.Encoding.UTF8.GetBytes(paybytes)
        oRequest.ContentType = "application/json" ' dont forget this
        'set length of payload
        oRequest.ContentLength = cdata.Length
        Try
        Dim requestStream As System.IO.Stream = oRequest.GetRequestStream()
        requestStream.Write(cdata, 0, cdata.Length)
        requestStream.Close()

            'create response object using the request object
            Dim oResponse As System.Net.WebResponse = oRequest.GetResponse()
            'read in the stream to the output
            'now create the stream reader to read in output
            requestStream = oResponse.GetResponseStream()
            Dim reader As StreamReader = New StreamReader(requestStream)

            Dim strClass4id As String
            strClass4id = reader.ReadToEnd()
            'will now parse the value data from the reader to obtain the result
            Dim ObjectModel As JObject
            ObjectModel = JObject.Parse(strClass4id)
            Dim sClass4id = ObjectModel.SelectToken("value").ToString
            Dim dt As DataTable = JsonConvert.DeserializeObject(Of DataTable)(sClass4id)
            ' IsDBNull catches a JSON null, which the DataTable stores as DBNull and which cannot
            ' be assigned to a String.
            If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0).Item(0)) Then
                mstrCustClass4 = dt.Rows(0).Item(0)
            End If
            Dim Output = reader.ReadToEnd()
            reader.Close()
            requestStream.Close()
            oResponse.Close()
        Catch wex As WebException
            If wex.Response Is Nothing Then MsgBox(wex.Message)
            Select Case (CType(wex.Response, HttpWebResponse)?.StatusCode)
                Case HttpStatusCode.NotFound

                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim text As String
                    Dim reader As New StreamReader(wex.Response.GetResponseStream)
                    text = reader.ReadToEnd
                    frmAuth.txt500Errors.Text = text
            End Select
            wex.Response?.Close()
        End Try

    End Sub

End Class
