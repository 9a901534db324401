' Fills parts of a Windows form from an OData web service. Each method builds a query URL from
' strDataLocation, sends it as a POST with the bearer token in mstrToken, and reads the "value"
' array of the JSON reply into a DataTable. It then copies either the first row or every row into
' form-level arrays and controls. get_uid_and_description resolves one price page into a
' five-column ListView row, calling get_price_family_desc or get_discount_group for the third
' column. Those calls pass their keys and answers through shared fields such as mstrCol(2),
' mstrPriceFamilyDesc and mstrDiscGrpDesc. build_shipto_name_data turns ship-to ids into parallel
' id/name arrays, and get_UDT_PMT_data loads the supplier discount table into parallel arrays and
' four per-type lists.
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Data.Odbc

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Major and minor codes from columns 9 and 10 of the supplier discount table, indexed like the
    ''' other per-row arrays filled by get_UDT_PMT_data; minor codes have any angle brackets
    ''' removed.
    ''' </summary>
    Public mstrPCmaj() As String
    Public mstrPCmin() As String
    ''' <summary>
    ''' Discounts from columns 11 and 12, at the same index as the matching mstrPCmaj and mstrPCmin
    ''' entries.
    ''' </summary>
    Private mstrPCmajDisc() As String
    Private mstrPCminDisc() As String

    ''' <summary>
    ''' Running counts of items listed per type. Nothing in this file sets them back to zero, so
    ''' each load adds to the earlier totals.
    ''' </summary>
    Private mintCabinetryTotalCount As Integer
    Private mintHardwareTotalCount As Integer
    Public mintPlumbingTotalCount As Integer
    ''' <summary>
    ''' Set to zero only when get_UDT_PMT_data catches a web error.
    ''' </summary>
    Private mintCount As Integer

    ''' <summary>
    ''' Output of get_price_family_desc; the caller clears it first so an empty reply leaves it
    ''' blank rather than stale.
    ''' </summary>
    Private mstrPriceFamilyDesc As String
    ''' <summary>
    ''' Audit fields (columns 0 and 15 to 18), kept parallel to the other per-row arrays by index.
    ''' </summary>
    Private mstr_udt_price_matrix_tool_supplier_discounts_uid() As String
    Private mstr_date_created() As String
    Private mstr_created_by() As String
    Private mstr_date_last_modified() As String
    Private mstr_last_maintained_by() As String
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Count displays: Label22 shows cabinetry, Label23 counter, Label24 hardware and lblPageName
    ''' plumbing.
    ''' </summary>
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblPageName As System.Windows.Forms.Label

    ''' <summary>
    ''' Looks up the price page whose uid is in mstrPPUIDSwap and adds at most one row to ListView1.
    ''' The row holds uid, description, family or discount group, multiplier and discount percent.
    ''' </summary>
    Private Sub get_uid_and_description()

        Dim lvi As ListViewItem
        Dim myHttpWebRequest4 As System.Net.HttpWebRequest
        Dim myHttpWebResponse As System.Net.HttpWebResponse
        Dim newStream As System.IO.Stream
        Dim myStreamReader As System.IO.StreamReader
        Dim strCon As String = ""
        Dim strJSON As String
        Dim intCount As Integer = 0
        Dim strF As String
        Dim strE As String = ""
        Dim responseObject As String
        Dim objectText As String
        Dim myJObject As JObject

        mstrActionMethoed = "POST"

        ' The uid is concatenated unquoted, so mstrPPUIDSwap must hold numeric text. Item(0) to
        ' Item(2) below are read by position, so they depend on the reply's fields keeping this
        ' $select order.
        strCon = "https://exampledist" & strDataLocation & ".p21cloud.example/odataservice/odata/view/p21_view_price_page?$filter=price_page_uid eq " & mstrPPUIDSwap & "&$select=price_page_uid,description,price_family_uid"

        myHttpWebRequest4 = CType(System.Net.WebRequest.Create(strCon), Net.HttpWebRequest)
        ' The timeout is in milliseconds, so 3,600,000 allows one hour.
        myHttpWebRequest4.Timeout = 3600000
        myHttpWebRequest4.Headers.Add("Authorization", "Bearer " & mstrToken)
        myHttpWebRequest4.Method = "POST"

        Dim json As String
        json = ""
        ' The body is empty, so ContentLength is 0 and the query travels only in the URL.
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(json)

        myHttpWebRequest4.ContentType = "application/json"
        myHttpWebRequest4.ContentLength = bytes.Length
        Try
        newStream = myHttpWebRequest4.GetRequestStream
        newStream.Write(bytes, 0, bytes.Length)
        newStream.Close()

            myHttpWebResponse = myHttpWebRequest4.GetResponse()
            strE = myHttpWebResponse.StatusDescription

            newStream = myHttpWebResponse.GetResponseStream()
            myStreamReader = New System.IO.StreamReader(newStream)
            responseObject = myStreamReader.ReadToEnd()
            ' The reply must be an object with a "value" array. Only WebException is caught below,
            ' so a parse failure or a missing "value" token passes to the caller.
            myJObject = JObject.Parse(responseObject)

            objectText = myJObject.SelectToken("value").ToString
            ' Each JSON object in the array becomes a DataRow with one column per property.
            Dim dgProducts = JsonConvert.DeserializeObject(Of DataTable)(objectText)
            ' Only the first matching row is used; an empty result adds nothing to the list or the
            ' progress bar.
            If dgProducts.Rows.Count > 0 Then
                intCount = 0
                ' After these steps mstrCol has indexes 0 to 4, one per ListView column. Preserve
                ' keeps values already present.
                ReDim Preserve mstrCol(1)
                ReDim Preserve mstrCol(2)
                ReDim Preserve mstrCol(3)
                ReDim Preserve mstrCol(4)
                mstrCol(0) = dgProducts.Rows(0).Item(0)
                mstrCol(1) = dgProducts.Rows(0).Item(1)
                ' Runs after the uid and description are in mstrCol and before mstrSSPDetail(2) is
                ' read for the last two columns.
                Call get_customer_SPPrecord_data()

                ' mstrCol(2) first carries the family uid as the lookup key for
                ' get_price_family_desc, then is overwritten with the description that call
                ' returns.
                If Not IsDBNull(dgProducts.Rows(0).Item(2)) Then
                    mstrCol(2) = dgProducts.Rows(0).Item(2)
                    mstrPriceFamilyDesc = ""
                    Call get_price_family_desc()
                    mstrCol(2) = mstrPriceFamilyDesc
                Else

                    ' With no price family, the discount group key is the description text before
                    ' the first hyphen. For example, "ABC-Doors" gives "ABC", and a description
                    ' without a hyphen is used whole.
                    Dim delimiters() As Char = {"-"c}
                    strF = mstrCol(1)
                    Dim parts() As String = strF.Split(delimiters)

                    mstrCol(2) = parts(0)
                    Call get_discount_group()
                    mstrCol(2) = mstrDiscGrpDesc

                End If

                ' Column 3 is the multiplier and column 4 the discount as a percent. For example,
                ' 0.65 gives "0.65" and (1 - 0.65) * 100 = 35 gives "35.00".
                mstrCol(3) = (mstrSSPDetail(2) * 1).ToString("##,#0.00")
                mstrCol(4) = ((1 - mstrSSPDetail(2)) * 100).ToString("##,##0.00")

                lvi = New ListViewItem(mstrCol)

                ListView1.Items.Add(lvi)

                intCount = intCount + 1
                progItems.Visible = True
                ' The bar's maximum is the number of price page uids and its value the number of
                ' list rows. The list must not grow past mstrPricePageUIDs.Count, since a Value
                ' above Maximum throws.
                progItems.Maximum = mstrPricePageUIDs.Count
                progItems.Value = ListView1.Items.Count
                lblAction.Text = "Retrieving Discounts"
                ' Repaints the form so progress shows while the caller keeps the UI thread busy.
                Me.Refresh()
            End If
            strJSON = myStreamReader.ReadToEnd()

            myStreamReader.Close()
            newStream.Close()
            myHttpWebResponse.Close()

        Catch wexc As WebException

            ' With no HTTP response (for example a timeout), the message is shown and the
            ' null-conditional Select matches no case. A 400 shows a box, a 404 is ignored, and a
            ' 500 body is copied to frmAuth.txt500Errors.
            If wexc.Response Is Nothing Then MsgBox(wexc.Message)
            Select Case CType(wexc.Response, HttpWebResponse)?.StatusCode
                Case System.Net.HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case System.Net.HttpStatusCode.NotFound
                Case System.Net.HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim strEC4 As String = New StreamReader(wexc.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = strEC4
            End Select
            ' Releases the error response's connection when there is one.
            wexc.Response?.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Looks up the description of the price family whose uid is in mstrCol(2), so that element
    ''' must be set first. It writes mstrPriceFamilyDesc only when a row comes back.
    ''' </summary>
    Private Sub get_price_family_desc()

        Dim strCon As String = ""
        Dim strJSON As String

        Dim myHttpWebRequest4 As System.Net.HttpWebRequest
        Dim myHttpWebResponse As System.Net.HttpWebResponse
        Dim newStream As System.IO.Stream
        Dim myStreamReader As System.IO.StreamReader
        Dim strE As String = ""
        Dim responseObject As String
        Dim objectText As String
        Dim myJObject As JObject

        mstrActionMethoed = "POST"

        ' The family uid is concatenated unquoted into the filter.
        strCon = "https://exampledist" & strDataLocation & ".p21cloud.example/odataservice/odata/view/p21_view_price_family?$filter=price_family_uid eq " & mstrCol(2) & " &$select=price_family_desc"

        myHttpWebRequest4 = CType(System.Net.WebRequest.Create(strCon), Net.HttpWebRequest)
        myHttpWebRequest4.Timeout = 3600000
        myHttpWebRequest4.Headers.Add("Authorization", "Bearer " & mstrToken)
        myHttpWebRequest4.Method = "POST"

        Dim json As String
        json = ""
        Dim bytes() As Byte = Encoding.UTF8.GetBytes(json)

        myHttpWebRequest4.ContentType = "application/json"
        myHttpWebRequest4.ContentLength = bytes.Length
        Try
        newStream = myHttpWebRequest4.GetRequestStream
        newStream.Write(bytes, 0, bytes.Length)
        newStream.Close()

            myHttpWebResponse = myHttpWebRequest4.GetResponse()
            strE = myHttpWebResponse.StatusDescription

            newStream = myHttpWebResponse.GetResponseStream()
            myStreamReader = New System.IO.StreamReader(newStream)
            responseObject = myStreamReader.ReadToEnd()
            myJObject = JObject.Parse(responseObject)

            objectText = myJObject.SelectToken("value").ToString
            Dim dgProducts = JsonConvert.DeserializeObject(Of DataTable)(objectText)
            If dgProducts.Rows.Count > 0 Then
                Dim intCount = 0

                ' Only the first column of the first row is kept.
                mstrPriceFamilyDesc = dgProducts.Rows(0).Item(0)


                intCount = intCount + 1
            End If
            strJSON = myStreamReader.ReadToEnd()

            myStreamReader.Close()
            newStream.Close()
            myHttpWebResponse.Close()


        Catch wexc As WebException

            ' Same error handling as the page lookup: a box for no response or a 400, 404 ignored,
            ' and a 500 body shown on frmAuth.
            If wexc.Response Is Nothing Then MsgBox(wexc.Message)
            Select Case CType(wexc.Response, HttpWebResponse)?.StatusCode
                Case System.Net.HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case System.Net.HttpStatusCode.NotFound
                Case System.Net.HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim strEC3 As String = New StreamReader(wexc.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = strEC3
            End Select
            wexc.Response?.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Shows the page list form; Refresh paints it at once.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        frmPageList.Show()
        frmPageList.Refresh()
    End Sub

    ''' <summary>
    ''' Resolves each id in mstrCustShipTo into mstrCustomerIDSpecial and mstrCustomerNameSpecial at
    ''' the same index.
    ''' </summary>
    Private Sub build_shipto_name_data()
        Dim myHttpWebRequest8 As System.Net.HttpWebRequest
        Dim myHttpWebResponse As System.Net.HttpWebResponse
        Dim newStream As System.IO.Stream
        Dim myStreamReader As System.IO.StreamReader
        Dim strJSON As String
        Dim strCon As String = ""
        Dim intCount As Integer = 0

        Dim responseObject As String
        Dim objectText As String
        Dim myJObject As JObject

        ' intCount, not strC, indexes the source and target arrays. It advances after the Try, so
        ' a failed request still moves on to the next id.
        For Each strC In mstrCustShipTo
            Dim strE As String = ""
            mstrActionMethoed = "POST"

            ' The id is concatenated unquoted, so ids must be numeric text.
            strCon = "https://exampledist" & strDataLocation & ".p21cloud.example/odataservice/odata/view/p21_view_address?$filter=id eq " & mstrCustShipTo(intCount) & "&$select=id,name"
            myHttpWebRequest8 = CType(System.Net.WebRequest.Create(strCon), Net.HttpWebRequest)
            myHttpWebRequest8.Timeout = 3600000
            myHttpWebRequest8.Headers.Add("Authorization", "Bearer " & mstrToken)
            myHttpWebRequest8.Method = mstrActionMethoed
            myHttpWebRequest8.ContentType = "application/json"
            Try
            ' Opening and closing the request stream sends an empty POST body; no ContentLength is
            ' set here.
            newStream = myHttpWebRequest8.GetRequestStream
            newStream.Close()
                myHttpWebResponse = myHttpWebRequest8.GetResponse()
                strE = myHttpWebResponse.StatusDescription
                newStream = myHttpWebResponse.GetResponseStream()
                myStreamReader = New System.IO.StreamReader(newStream)
                responseObject = myStreamReader.ReadToEnd()
                myJObject = JObject.Parse(responseObject)

                objectText = myJObject.SelectToken("value").ToString
                Dim dgProducts = JsonConvert.DeserializeObject(Of DataTable)(objectText)
                ' The arrays grow only when an id is found, so a miss leaves its slot Nothing. For
                ' example, with three ids where only the second fails, slot 1 is Nothing. If the
                ' last ids fail, the arrays end up shorter than mstrCustShipTo.
                If dgProducts.Rows.Count > 0 Then
                    ReDim Preserve mstrCustomerIDSpecial(intCount)
                    ReDim Preserve mstrCustomerNameSpecial(intCount)

                    mstrCustomerIDSpecial(intCount) = dgProducts.Rows(0).Item(0)
                    mstrCustomerNameSpecial(intCount) = dgProducts.Rows(0).Item(1)

                    Me.Refresh()
                End If

                strJSON = myStreamReader.ReadToEnd()
                myStreamReader.Close()
                newStream.Close()
                myHttpWebResponse.Close()


            Catch wexc As WebException

                ' Web errors are handled per id and do not stop the loop.
                If wexc.Response Is Nothing Then MsgBox(wexc.Message)
                Select Case CType(wexc.Response, HttpWebResponse)?.StatusCode
                    Case System.Net.HttpStatusCode.BadRequest
                        MsgBox("400 Bad Web Request")
                    Case System.Net.HttpStatusCode.NotFound
                    Case System.Net.HttpStatusCode.InternalServerError
                        frmAuth.txt500Errors.Text = ""
                        Dim strEC2 As String = New StreamReader(wexc.Response.GetResponseStream()).ReadToEnd()
                        frmAuth.txt500Errors.Text = strEC2
                End Select
                wexc.Response?.Close()
            End Try
            intCount = intCount + 1
        Next
    End Sub
    ''' <summary>
    ''' Loads the whole supplier discount table into parallel arrays indexed by row. It lists each
    ''' record's name in the drop-down matching its type, then sorts each list and ends it with an
    ''' "End of List" marker.
    ''' </summary>
    Private Sub get_UDT_PMT_data()
        Dim strCon As String = ""
        Dim intCount As Integer = 0
        Dim myHTTPWebrequest As System.Net.HttpWebRequest
        Dim myHttpWebResponse As System.Net.HttpWebResponse
        Dim newStream As System.IO.Stream
        Dim myStreamReader As System.IO.StreamReader
        Dim strE As String = ""
        Dim responseObject As String
        Dim objectText As String
        Dim myJObject As JObject

        mstrActionMethoed = "POST"

        ' There is no $filter or $select, so every record is requested and columns 0 to 18 below
        ' follow the reply's field order.
        strCon = "https://exampledist" & strDataLocation & ".p21cloud.example/odataservice/odata/table/udt_price_matrix_tool_supplier_discounts"
        myHttpWebRequest = CType(System.Net.WebRequest.Create(strCon), Net.HttpWebRequest)
        myHttpWebRequest.Timeout = 3600000
        myHttpWebRequest.Headers.Add("Authorization", "Bearer " & mstrToken)
        myHttpWebRequest.Method = mstrActionMethoed
        myHttpWebRequest.ContentType = "application/json"
        Try
        ' VB names are case-insensitive, so myHTTPWebrequest and myHttpWebRequest are the same
        ' variable.
        newStream = myHTTPWebrequest.GetRequestStream
        newStream.Close()
            myHttpWebResponse = myHttpWebRequest.GetResponse()
            strE = myHttpWebResponse.StatusDescription
            newStream = myHttpWebResponse.GetResponseStream()
            myStreamReader = New System.IO.StreamReader(newStream)
            responseObject = myStreamReader.ReadToEnd()
            myJObject = JObject.Parse(responseObject)

            objectText = myJObject.SelectToken("value").ToString
            Dim dgProducts = JsonConvert.DeserializeObject(Of DataTable)(objectText)
            If dgProducts.Rows.Count > 0 Then
                ' Turns every DBNull into "" so the string assignments below do not fail on empty
                ' columns; for example, a null note becomes "".
                For Each row As DataRow In dgProducts.Rows()
                    For Each col As DataColumn In dgProducts.Columns
                        If row.IsNull(col) Then row(col) = ""
                    Next
                Next
                ' intCount starts at 0 and rises once per row, so dgProducts.Rows(intCount) is the
                ' same row as dataRow.
                For Each dataRow As DataRow In dgProducts.Rows()
                    ' Every per-row array is resized to the same upper bound each pass, so after
                    ' the loop each has one element per row.
                    ReDim Preserve mstr_udt_price_matrix_tool_supplier_discounts_uid(intCount)
                    ReDim Preserve mstr_date_created(intCount)
                    ReDim Preserve mstr_created_by(intCount)
                    ReDim Preserve mstr_date_last_modified(intCount)
                    ReDim Preserve mstr_last_maintained_by(intCount)
                    ReDim Preserve strCablist(intCount)
                    ReDim Preserve strPer1(intCount)
                    ReDim Preserve strPer2(intCount)
                    ReDim Preserve strPer3(intCount)
                    ReDim Preserve strPer4(intCount)
                    ReDim Preserve strPer5(intCount)
                    ReDim Preserve strPer7(intCount)
                    ReDim Preserve strType(intCount)
                    ReDim Preserve mstrPCmaj(intCount)
                    ReDim Preserve mstrPCmin(intCount)
                    ReDim Preserve mstrPCmajDisc(intCount)
                    ReDim Preserve mstrPCminDisc(intCount)
                    ReDim Preserve mstrTMflag(intCount)
                    ReDim Preserve mstrNotes(intCount)
                    mstr_udt_price_matrix_tool_supplier_discounts_uid(intCount) = dgProducts.Rows(intCount).Item(0)
                    strCablist(intCount) = dgProducts.Rows(intCount).Item(1)
                    strPer1(intCount) = dgProducts.Rows(intCount).Item(2)
                    strPer2(intCount) = dgProducts.Rows(intCount).Item(3)
                    strPer3(intCount) = dgProducts.Rows(intCount).Item(4)
                    strPer4(intCount) = dgProducts.Rows(intCount).Item(5)
                    strPer5(intCount) = dgProducts.Rows(intCount).Item(6)
                    strPer7(intCount) = dgProducts.Rows(intCount).Item(7)
                    strType(intCount) = dgProducts.Rows(intCount).Item(8)
                    mstrPCmaj(intCount) = dgProducts.Rows(intCount).Item(9)
                    mstrPCmin(intCount) = dgProducts.Rows(intCount).Item(10)
                    ' Removes angle brackets from the minor code, so "<AB>" becomes "AB".
                    mstrPCmin(intCount) = mstrPCmin(intCount).Replace("<", "")
                    mstrPCmin(intCount) = mstrPCmin(intCount).Replace(">", "")
                    mstrPCmajDisc(intCount) = dgProducts.Rows(intCount).Item(11)
                    mstrPCminDisc(intCount) = dgProducts.Rows(intCount).Item(12)
                    mstrTMflag(intCount) = dgProducts.Rows(intCount).Item(13)
                    mstrNotes(intCount) = dgProducts.Rows(intCount).Item(14)
                    mstr_date_created(intCount) = dgProducts.Rows(intCount).Item(15)
                    mstr_created_by(intCount) = dgProducts.Rows(intCount).Item(16)
                    mstr_date_last_modified(intCount) = dgProducts.Rows(intCount).Item(17)
                    mstr_last_maintained_by(intCount) = dgProducts.Rows(intCount).Item(18)
                    ' For accounts starting with "11", only records with a non-empty mstrTMflag
                    ' are listed; other accounts list every record. For example, account "1105"
                    ' skips a record with a blank flag, while account "2203" lists it. Types other
                    ' than the four named are stored in the arrays but added to no list.
                    If Strings.Left(lblAccount.Text, 2) = "11" And mstrTMflag(intCount) <> "" Then
                        Select Case strType(intCount)
                            Case "Cabinetry"
                                Me.dudCab.Items.Add(strCablist(intCount))
                                mintCabinetryTotalCount = mintCabinetryTotalCount + 1
                                Me.Label22.Text = mintCabinetryTotalCount
                            Case "Counter"
                                Me.dudCounter.Items.Add(strCablist(intCount))
                                mintCounterTotalCount = mintCounterTotalCount + 1
                                Me.Label23.Text = mintCounterTotalCount
                            Case "Hardware"
                                Me.dudHardware.Items.Add(strCablist(intCount))
                                mintHardwareTotalCount = mintHardwareTotalCount + 1
                                Me.Label24.Text = mintHardwareTotalCount
                            Case "Plumbing"
                                Me.dudPlbg.Items.Add(strCablist(intCount))
                                mintPlumbingTotalCount = mintPlumbingTotalCount + 1
                                Me.lblPageName.Text = mintPlumbingTotalCount
                        End Select
                    Else

                        If Strings.Left(lblAccount.Text, 2) <> "11" Then

                            Select Case strType(intCount)
                                Case "Cabinetry"
                                    Me.dudCab.Items.Add(strCablist(intCount))
                                    mintCabinetryTotalCount = mintCabinetryTotalCount + 1
                                    Me.Label22.Text = mintCabinetryTotalCount
                                Case "Counter"
                                    Me.dudCounter.Items.Add(strCablist(intCount))
                                    mintCounterTotalCount = mintCounterTotalCount + 1
                                    Me.Label23.Text = mintCounterTotalCount
                                Case "Hardware"
                                    Me.dudHardware.Items.Add(strCablist(intCount))
                                    mintHardwareTotalCount = mintHardwareTotalCount + 1
                                    Me.Label24.Text = mintHardwareTotalCount
                                Case "Plumbing"
                                    Me.dudPlbg.Items.Add(strCablist(intCount))
                                    mintPlumbingTotalCount = mintPlumbingTotalCount + 1
                                    Me.lblPageName.Text = mintPlumbingTotalCount
                            End Select
                        End If
                    End If
                    ' Counts every row, including rows not added to any list.
                    mintTotalCount = mintTotalCount + 1
                    Me.Refresh()
                    intCount = intCount + 1
                Next
            End If
            ' Sorting comes before the marker is added, so "End of List" stays last. It is added
            ' even when the reply has no rows.
            Me.dudCab.Items.Sort()
            Me.dudCounter.Items.Sort()
            Me.dudHardware.Items.Sort()
            Me.dudPlbg.Items.Sort()
            Me.dudCab.Items.Add("End of List")
            Me.dudCounter.Items.Add("End of List")
            Me.dudHardware.Items.Add("End of List")
            Me.dudPlbg.Items.Add("End of List")
            myStreamReader.Close()
            newStream.Close()
            myHttpWebResponse.Close()


        Catch wexc As WebException

            ' Same error handling as the other lookups; it also sets mintCount back to zero.
            If wexc.Response Is Nothing Then MsgBox(wexc.Message)
            Select Case CType(wexc.Response, HttpWebResponse)?.StatusCode
                Case System.Net.HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case System.Net.HttpStatusCode.NotFound

                Case System.Net.HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim strEC1 As String = New StreamReader(wexc.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = strEC1
            End Select
            wexc.Response?.Close()
            mintCount = 0
        End Try

    End Sub

    ''' <summary>
    ''' Disposes the form's components container when called from Dispose. Finally makes sure the
    ''' base Form cleanup runs even if that throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
