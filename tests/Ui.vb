Imports System.Reflection
Imports P = WindowsApplication1.My.MyProject

''' <summary>
''' What the tests share: a fresh working folder laid out as the start command lays out the
''' program's, the program started through its own default instances, and an answerer for the
''' modal dialogs (message boxes, print dialogs) so that none hangs a test.
''' </summary>
Public Module Ui
    Public ReadOnly Seen As New List(Of String)
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Public ReadOnly RunFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/.run"))
    Private mobjTimer As Timer

    Public Function new_folder(ByVal account As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "pricing-test-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        For Each f In {"acctkn.xml", "source_6.pmx"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f), Path.Combine(dir, f))
        Next
        Process.Start(New ProcessStartInfo("ln", "-s source_6.pmx ""C:\Zalrano Matrix\source_6.pmx""") With {.WorkingDirectory = dir, .UseShellExecute = False}).WaitForExit()
        Process.Start(New ProcessStartInfo("ln", "-s ""C:\Zalrano Matrix\source_7.pmx"" source_7.pmx") With {.WorkingDirectory = dir, .UseShellExecute = False}).WaitForExit()
        If account IsNot Nothing Then File.WriteAllText(Path.Combine(dir, "source_7.pmx"), """" & account & """,""Pat Rivera"",""1 Main St"",""Portland"",""ME"",""04101"",""pat@distributor.example"",""207-555-0100""" & vbLf)
        Return dir
    End Function

    Public Function start_program(Optional ByVal account As String = "1001") As WindowsApplication1.Form1
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        For Each prop In P.Forms.GetType().GetProperties()
            prop.SetValue(P.Forms, Nothing)
        Next
        Directory.SetCurrentDirectory(new_folder(account))
        answer_dialogs()
        Seen.Clear()
        Answers.Clear()
        P.Forms.Form1.Show()
        pump()
        Return P.Forms.Form1
    End Function

    Public Sub pump(Optional ByVal ms As Integer = 300)
        Dim until = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop While DateTime.Now < until
    End Sub

    Public Sub answer_dialogs()
        If mobjTimer IsNot Nothing Then Return
        mobjTimer = New Timer With {.Interval = 100}
        AddHandler mobjTimer.Tick, AddressOf answer
        mobjTimer.Start()
    End Sub

    ' Each modal dialog gets the next queued answer, else OK; a message box's text is kept.
    Private Sub answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso f.DialogResult = DialogResult.None Then
                Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Dim text = If(field Is Nothing, f.Text, CStr(field.GetValue(f)))
                Seen.Add(text)
                File.AppendAllText("messages.txt", text & vbLf)
                f.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the program as a process, through this assembly's Driver, in the folder dir; waits
    ''' for it, and for a restarted one when wait_for_restart.
    ''' </summary>
    Public Sub run_process(ByVal script As String, ByVal dir As String, ByVal wait_for_restart As Boolean)
        Dim exe = Assembly.GetExecutingAssembly().Location
        Dim proc = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & script) With {.WorkingDirectory = dir, .UseShellExecute = False})
        Assert.IsTrue(proc.WaitForExit(120000), "the program did not end")
        Dim until = DateTime.Now.AddSeconds(120)
        While wait_for_restart AndAlso Not File.Exists(Path.Combine(dir, "restarted.txt")) AndAlso DateTime.Now < until
            Threading.Thread.Sleep(500)
        End While
    End Sub

    ''' <summary>
    ''' The price pages linked to a customer's price book, as the P21 stand-in holds them now.
    ''' </summary>
    Public Function book_pages(ByVal customer As String) As List(Of String)
        Dim client As New Net.WebClient()
        client.Headers.Add("Content-Type", "application/json")
        Dim token = client.UploadString("https://zalranodist.epicordistribution.com/api/security/token/V2", "{""ClientSecret"":""YOUR_CONSUMER_KEY""}")
        client.Headers.Add("Authorization", "Bearer " & Newtonsoft.Json.Linq.JObject.Parse(token)("AccessToken").ToString())
        Dim xml = client.UploadString("https://zalranodist.epicordistribution.com/uiserver0/api/v2/transaction/get", "{""TransactionStates"":[{""Keys"":[{""Name"":""price_book_id"",""Value"":" & customer & "}]}]}")
        Return System.Xml.Linq.XDocument.Parse(xml).Descendants("price_page_uid").Select(Function(x) x.Value).ToList()
    End Function
End Module
