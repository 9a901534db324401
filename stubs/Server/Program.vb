' The stand-ins' server, one process for every host the program talks to (all on this machine):
' P21's API over the data file stubs/p21data.json (token, OData views, entity API, transaction API;
' changes live while it runs), the connection check (google.com), the update and settings-file
' hosts (files from the run folder's www/<host>/), and the mail server (SmtpServer on port 587,
' STARTTLS and AUTH, each message saved as a .eml file in the run folder's mail/).
' Usage: Server <run folder holding server.crt, server.key, www/> <data file>
Imports System.Buffers
Imports System.IO
Imports System.Net
Imports System.Security.Cryptography.X509Certificates
Imports System.Text.Json
Imports System.Text.Json.Nodes
Imports System.Text.RegularExpressions
Imports System.Threading
Imports System.Xml.Linq
Imports Microsoft.AspNetCore.Builder
Imports Microsoft.AspNetCore.Hosting
Imports Microsoft.AspNetCore.Http
Imports Microsoft.Extensions.Logging
Imports SmtpServer
Imports SmtpServer.Protocol

Module Program
    Private mstrRun As String
    Private mobjData As JsonObject
    Private ReadOnly mobjTokens As New HashSet(Of String)
    Private ReadOnly mobjLock As New Object
    Private ReadOnly mobjToken As New Regex("\s*(?:(?<str>'(?:[^']|'')*')|(?<num>-?\d+(?:\.\d+)?)|(?<id>[A-Za-z_][A-Za-z0-9_]*)|(?<p>[(),=]))")

    Sub Main(args As String())
        mstrRun = args(0)
        mobjData = JsonNode.Parse(File.ReadAllText(args(1))).AsObject()
        Dim cert = X509Certificate2.CreateFromPemFile(Path.Combine(mstrRun, "server.crt"), Path.Combine(mstrRun, "server.key"))
        start_mail(cert)
        Dim builder = WebApplication.CreateBuilder()
        builder.Logging.ClearProviders()
        builder.WebHost.ConfigureKestrel(Sub(o)
                                             o.Listen(IPAddress.Loopback, 443, Sub(l) l.UseHttps(cert))
                                             o.Listen(IPAddress.Loopback, 80)
                                         End Sub)
        Dim app = builder.Build()
        app.Run(AddressOf handle_request)
        app.Run()
    End Sub

    Private Async Function handle_request(ctx As HttpContext) As Task
        Dim req = ctx.Request
        Dim body As String = Await New StreamReader(req.Body).ReadToEndAsync()
        Dim host = req.Host.Host
        If host = "google.com" Then
            ' Real google.com answers with a redirect to its www host or with an HTML page, while
            ' this stub sends a 200 reply whose whole body is the text ok.
            Await ctx.Response.WriteAsync("ok")
        ElseIf host = "updates.example" OrElse host = "ftp.example" Then
            Dim file = Path.Combine(mstrRun, "www", host, req.Path.Value.TrimStart("/"c))
            If System.IO.File.Exists(file) Then
                Await ctx.Response.SendFileAsync(file)
            Else
                ctx.Response.StatusCode = 404
            End If
        Else
            Dim status As Integer = 200
            Dim type As String = "application/json"
            Dim text As String
            SyncLock mobjLock
                text = p21(req.Path.Value, req.QueryString.Value, req.Headers.Authorization.ToString(), req.ContentType, body, status, type)
            End SyncLock
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = type
            Await ctx.Response.WriteAsync(text)
        End If
    End Function

    ''' <summary>
    ''' Answers one P21 call. Every call but the token call needs a token this server issued; the
    ''' token call's body is read as JSON only when it is sent as JSON.
    ''' </summary>
    Private Function p21(path As String, query As String, auth As String, content_type As String, body As String, ByRef status As Integer, ByRef type As String) As String
        If path.Equals("/api/security/token/V2", StringComparison.OrdinalIgnoreCase) Then
            If content_type Is Nothing OrElse Not content_type.StartsWith("application/json") Then
                status = 415
                Return ""
            End If
            If JsonNode.Parse(body)?("ClientSecret")?.ToString() <> mobjData("consumer").ToString() Then
                status = 401
                Return "{""error"":""invalid_client""}"
            End If
            Dim token = Guid.NewGuid().ToString("N")
            mobjTokens.Add(token)
            Return New JsonObject From {{"AccessToken", token}, {"Scope", "api"}, {"SessionId", Guid.NewGuid().ToString()}, {"ExpiresIn", 86400}}.ToJsonString()
        End If
        If Not auth.StartsWith("Bearer ") OrElse Not mobjTokens.Contains(auth.Substring(7)) Then
            status = 401
            Return ""
        End If
        Dim params = parse_query(query)
        If path.StartsWith("/odataservice/odata/") Then
            Return odata(path.Substring(path.LastIndexOf("/"c) + 1), params)
        End If
        type = "application/xml"
        If path.StartsWith("/api/entity/customers") Then
            Return entity("Customer", "p21_view_customer", params, {"SalesrepId", "salesrep_id", "CustomerId", "customer_id"})
        ElseIf path.StartsWith("/api/entity/addresses") Then
            Return entity("Address", "p21_view_address", params, {"AddressId", "id"})
        ElseIf path.EndsWith("/transaction/get") Then
            Return transaction_get(JsonNode.Parse(body))
        ElseIf path.EndsWith("/transaction") Then
            Return transaction_update(JsonNode.Parse(body, Nothing, New JsonDocumentOptions With {.AllowTrailingCommas = True}))
        End If
        status = 404
        Return ""
    End Function

    ''' <summary>
    ''' Splits the raw query on '&amp;' before decoding, so an encoded %26 stays inside its value.
    ''' Names are taken as sent: " $select" is an unknown option and is ignored.
    ''' </summary>
    Private Function parse_query(query As String) As Dictionary(Of String, String)
        Dim params As New Dictionary(Of String, String)
        For Each part In query.TrimStart("?"c).Split("&"c)
            Dim i = part.IndexOf("="c)
            If i > 0 Then params(Uri.UnescapeDataString(part.Substring(0, i))) = Uri.UnescapeDataString(part.Substring(i + 1))
        Next
        Return params
    End Function

    Private Function table(name As String) As JsonArray
        Return mobjData("tables")(name).AsArray()
    End Function

    Private Function text_of(node As JsonNode) As String
        Return If(node Is Nothing, "", node.ToString())
    End Function

    ''' <summary>
    ''' Conditions joined by "and": field eq 'text' or number (also "="), and contains(field,'text').
    ''' Each is (field, operator, value, value is a number).
    ''' </summary>
    Private Function parse_filter(filter As String) As List(Of Tuple(Of String, String, String, Boolean))
        Dim tokens = mobjToken.Matches(filter).Cast(Of Match)().ToList()
        Dim conds As New List(Of Tuple(Of String, String, String, Boolean))
        Dim i = 0
        Dim literal = Function(m As Match) As Tuple(Of String, Boolean)
                          If m.Groups("str").Success Then Return Tuple.Create(m.Value.Trim().Trim("'"c).Replace("''", "'"), False)
                          Return Tuple.Create(m.Value.Trim(), True)
                      End Function
        While i < tokens.Count
            If tokens(i).Value.Trim() = "contains" Then
                conds.Add(Tuple.Create(tokens(i + 2).Value.Trim(), "contains", literal(tokens(i + 4)).Item1, False))
                i += 6
            Else
                Dim value = literal(tokens(i + 2))
                conds.Add(Tuple.Create(tokens(i).Value.Trim(), "eq", value.Item1, value.Item2))
                i += 3
            End If
            If i < tokens.Count AndAlso tokens(i).Value.Trim() = "and" Then i += 1
        End While
        Return conds
    End Function

    Private Function matches(row As JsonNode, conds As List(Of Tuple(Of String, String, String, Boolean))) As Boolean
        For Each c In conds
            Dim value = text_of(row(c.Item1))
            If c.Item2 = "contains" Then
                If value.IndexOf(c.Item3, StringComparison.OrdinalIgnoreCase) < 0 Then Return False
            ElseIf c.Item4 Then
                Dim number As Decimal
                If Not Decimal.TryParse(value, Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, number) OrElse number <> Decimal.Parse(c.Item3, Globalization.CultureInfo.InvariantCulture) Then Return False
            ElseIf Not value.Equals(c.Item3, StringComparison.OrdinalIgnoreCase) Then
                Return False
            End If
        Next
        Return True
    End Function

    Private Function select_rows(name As String, filter As String) As List(Of JsonNode)
        Dim conds = parse_filter(filter)
        Return table(name).Where(Function(r) matches(r, conds)).ToList()
    End Function

    ''' <summary>
    ''' The rows that match $filter, with the columns of $select in its order (all without it).
    ''' </summary>
    Private Function odata(name As String, params As Dictionary(Of String, String)) As String
        Dim out As New JsonArray
        For Each row In select_rows(name, params.GetValueOrDefault("$filter", ""))
            Dim cols = If(params.ContainsKey("$select"), params("$select").Split(","c).Select(Function(c) c.Trim()), row.AsObject().Select(Function(p) p.Key))
            Dim item As New JsonObject
            For Each col In cols
                item(col) = row(col)?.DeepClone()
            Next
            out.Add(item)
        Next
        Return New JsonObject From {{"value", out}}.ToJsonString()
    End Function

    ''' <summary>
    ''' The entity API: $query names fields as the entity does (SalesrepId); names maps them to the
    ''' view's columns. Each row comes back as an element, its columns in PascalCase.
    ''' </summary>
    Private Function entity(element As String, view As String, params As Dictionary(Of String, String), names As String()) As String
        Dim filter = params.GetValueOrDefault("$query", "")
        For i = 0 To names.Length - 1 Step 2
            filter = Regex.Replace(filter, "\b" & names(i) & "\b", names(i + 1))
        Next
        Dim root As New XElement("ArrayOf" & element)
        For Each row In select_rows(view, filter)
            root.Add(New XElement(element, row.AsObject().Select(Function(p) New XElement(String.Concat(p.Key.Split("_"c).Select(Function(w) Char.ToUpper(w(0)) & w.Substring(1))), text_of(p.Value)))))
        Next
        Return root.ToString()
    End Function

    Private Function book_uid(bookId As String) As JsonNode
        Return table("p21_view_price_book").FirstOrDefault(Function(b) text_of(b("price_book_id")) = bookId)?("price_book_uid")
    End Function

    ''' <summary>
    ''' The price book's list: each linked page with its status.
    ''' </summary>
    Private Function transaction_get(request As JsonNode) As String
        Dim bookId = text_of(request("TransactionStates")(0)("Keys").AsArray().First(Function(k) k("Name").ToString() = "price_book_id")("Value"))
        Dim uid = text_of(book_uid(bookId))
        Dim rows As New XElement("Rows")
        For Each link In table("p21_view_price_page_x_book").Where(Function(l) text_of(l("price_book_uid")) = uid)
            Dim page = table("p21_view_price_page").First(Function(p) text_of(p("price_page_uid")) = text_of(link("price_page_uid")))
            rows.Add(New XElement("Row", New XElement("price_page_uid", text_of(page("price_page_uid"))), New XElement("row_status_flag", text_of(page("row_status_flag")))))
        Next
        Return New XElement("TransactionSet", New XElement("Name", "SalesPriceBook"), New XElement("DataElement", New XElement("Name", "LIST.list_detail"), rows)).ToString()
    End Function

    ''' <summary>
    ''' Links (Active) and unlinks (Delete) price pages in the book of FORM.form. Nothing changes
    ''' unless every row names a known book and page; an empty uid is passed over.
    ''' </summary>
    Private Function transaction_update(request As JsonNode) As String
        Dim messages As New List(Of String)
        Dim changes As New List(Of Tuple(Of String, String, String))
        For Each trans In request("Transactions").AsArray()
            Dim bookId As String = Nothing
            For Each element In trans("DataElements").AsArray()
                For Each row In element("Rows").AsArray()
                    Dim edits = row("Edits").AsArray().ToDictionary(Function(e) e("Name").ToString(), Function(e) text_of(e("Value")))
                    If element("Name").ToString() = "FORM.form" Then
                        bookId = edits("price_book_id")
                        If book_uid(bookId) Is Nothing Then messages.Add("Price book " & bookId & " does not exist.")
                    ElseIf edits.GetValueOrDefault("price_page_uid", "") <> "" Then
                        Dim page = edits("price_page_uid")
                        If Not table("p21_view_price_page").Any(Function(p) text_of(p("price_page_uid")) = page) Then
                            messages.Add("Price page " & page & " does not exist.")
                        Else
                            changes.Add(Tuple.Create(bookId, page, edits.GetValueOrDefault("row_status_flag", "Active")))
                        End If
                    End If
                Next
            Next
        Next
        If messages.Count = 0 Then
            Dim links = table("p21_view_price_page_x_book")
            For Each change In changes
                Dim uid = text_of(book_uid(change.Item1))
                Dim link = links.FirstOrDefault(Function(l) text_of(l("price_book_uid")) = uid AndAlso text_of(l("price_page_uid")) = change.Item2)
                If change.Item3 = "Delete" AndAlso link IsNot Nothing Then
                    links.Remove(link)
                ElseIf change.Item3 <> "Delete" AndAlso link Is Nothing Then
                    links.Add(New JsonObject From {{"price_book_uid", Long.Parse(uid)}, {"price_page_uid", Long.Parse(change.Item2)}})
                End If
            Next
        End If
        Dim a As XNamespace = "http://schemas.microsoft.com/2003/10/Serialization/Arrays"
        Return New XElement("TransactionSet", New XAttribute(XNamespace.Xmlns + "a", a.NamespaceName),
                            New XElement("Status", If(messages.Count = 0, "Passed", "Failed")),
                            New XElement("Messages", messages.Select(Function(m) New XElement(a + "string", m)))).ToString()
    End Function

    Private Sub start_mail(cert As X509Certificate2)
        Dim options = New SmtpServerOptionsBuilder().ServerName("localhost").Endpoint(
            Sub(b) b.Endpoint(New IPEndPoint(IPAddress.Loopback, 587)).AllowUnsecureAuthentication(False).AuthenticationRequired(True).Certificate(cert).SupportedSslProtocols(System.Security.Authentication.SslProtocols.Tls Or System.Security.Authentication.SslProtocols.Tls11 Or System.Security.Authentication.SslProtocols.Tls12)).Build()
        Dim services As New SmtpServer.ComponentModel.ServiceProvider()
        services.Add(New MailStore())
        services.Add(New MailUser())
        Dim server As New SmtpServer.SmtpServer(options, services)
        server.StartAsync(CancellationToken.None)
    End Sub

    ''' <summary>
    ''' Takes the user and password of the data file's "mail".
    ''' </summary>
    Private Class MailUser
        Inherits SmtpServer.Authentication.UserAuthenticator
        Public Overrides Function AuthenticateAsync(context As ISessionContext, user As String, password As String, cancellationToken As CancellationToken) As Task(Of Boolean)
            Return Task.FromResult(user = mobjData("mail")("user").ToString() AndAlso password = mobjData("mail")("password").ToString())
        End Function
    End Class

    ''' <summary>
    ''' Saves each message, attachments and all, as mail/&lt;time&gt;.eml in the run folder.
    ''' </summary>
    Private Class MailStore
        Inherits SmtpServer.Storage.MessageStore
        Public Overrides Function SaveAsync(context As ISessionContext, transaction As IMessageTransaction, buffer As ReadOnlySequence(Of Byte), cancellationToken As CancellationToken) As Task(Of SmtpResponse)
            Dim folder = Path.Combine(mstrRun, "mail")
            Directory.CreateDirectory(folder)
            ' Each message is accepted and written to disk, but none is relayed or delivered to
            ' its recipients, unlike a real mail server.
            File.WriteAllBytes(Path.Combine(folder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fffffff") & ".eml"), buffer.ToArray())
            Return Task.FromResult(SmtpResponse.Ok)
        End Function
    End Class
End Module
