Imports System.Reflection
Imports P = WindowsApplication1.My.MyProject

''' <summary>
''' The print list, Print Options, the product checklist, Reset, the settings and
''' the product-line restrictions.
''' </summary>
<TestFixture>
Public Class OutputTests

    ''' <summary>
    ''' Counts the PDF files in the PDF folder under the home directory, or 0 when the folder is
    ''' missing. A print is detected by this count growing.
    ''' </summary>
    Private Shared Function pdfs() As Integer
        Dim dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Return If(Directory.Exists(dir), Directory.GetFiles(dir, "*.pdf").Length, 0)
    End Function

    ''' <summary>
    ''' Polls the condition, calling pump(500) between tries, for up to 60 seconds. It returns
    ''' quietly on timeout, so the assertion after it reports the failure.
    ''' </summary>
    Private Shared Sub wait_for(ByVal condition As Func(Of Boolean))
        Dim until = DateTime.Now.AddSeconds(60)
        While Not condition() AndAlso DateTime.Now < until
            pump(500)
        End While
    End Sub

    <Test>
    Public Sub AFinishedGridGoesToThePrintListAndPrintsToThePrinter()
        Dim form1 = start_program()
        ' With an empty grid, cmdPrint only reports that there is nothing to add.
        form1.cmdPrint.PerformClick()
        pump()
        CollectionAssert.Contains(Seen, "Nothing to Add")
        ' Both brands get a tier, so the grid is finished before it is added to the print list.
        CustomerTests.walk_plumbing(form1, form1.radCab2, form1.radCab3)
        form1.cmdPrint.PerformClick()
        pump()
        Dim list = P.Forms.frmPrintList.ListView2
        Assert.AreEqual("Aquaflow Faucets", list.Items(0).SubItems(1).Text)
        ' Row 1 is the second brand, and its tier column carries the 25% that radCab3 gives it.
        Assert.AreEqual("25%", list.Items(1).SubItems(2).Text)
        Dim before = pdfs()
        ' The preview runs first, then the print; the PDF count must rise within wait_for's 60
        ' seconds.
        P.Forms.frmPrintList.btnPrintFormPreview.PerformClick()
        P.Forms.frmPrintList.btnPrintList.PerformClick()
        wait_for(Function() pdfs() > before)
        Assert.Greater(pdfs(), before)
        ' With the list emptied, the print button must only warn.
        list.Items.Clear()
        P.Forms.frmPrintList.btnPrintList.PerformClick()
        pump()
        CollectionAssert.Contains(Seen, "Nothing to Print")
    End Sub

    <Test>
    Public Sub PrintOptionsListsTheCustomersDiscountsAndPrints()
        Dim form1 = start_program()
        ' Before any customer is chosen there is nothing to print.
        form1.btnPrintDiscountPreview.PerformClick()
        pump()
        CollectionAssert.Contains(Seen, "Nothing to Print")
        CustomerTests.choose(form1, "Summit Builders")
        form1.btnPrintDiscountPreview.PerformClick()
        pump()
        Dim rows = P.Forms.frmPrintAgDiscount.ListView3.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
        ' Sub-items are joined with "|" and prefix-matched, so trailing columns do not matter.
        ' 25.00 gives 1 - 25/100 = 0.75 and 40.00 gives 0.60.
        Assert.IsTrue(rows.Any(Function(r) r.StartsWith("Plumbing|Bayside Sinks|25.00|0.75")))
        Assert.IsTrue(rows.Any(Function(r) r.StartsWith("Hardware|Knob & Pull Co|40.00|0.60")))
        Dim before = pdfs()
        P.Forms.frmPrintAgDiscount.btnPrintList.PerformClick()
        wait_for(Function() pdfs() > before)
        Assert.Greater(pdfs(), before)
    End Sub

    <Test>
    Public Sub TheProductChecklistListsTheRepsCustomersAndExportsThem()
        Dim form1 = start_program()
        ' Button3 opens frmPageList; choosing a product fills lstVuProducts with one row per
        ' customer.
        form1.Button3.PerformClick()
        pump()
        Dim pages = P.Forms.frmPageList
        pages.cmbProduct.SelectedItem = "Bayside Sinks"
        pump()
        Dim rows = pages.lstVuProducts.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToList()
        CollectionAssert.Contains(rows, "Bayside Sinks|10030|Summit Builders|PL-BAY0C|0.75|25.00")
        ' Button1 writes excel_export.csv with every field quoted and the header on the first
        ' line.
        pages.Button1.PerformClick()
        Dim export = File.ReadAllLines("excel_export.csv")
        Assert.AreEqual("""Product"",""Customer ID"",""Customer"",""Price Page"",""Mult"",""Disc""", export(0))
        CollectionAssert.Contains(export, """Bayside Sinks"",""10030"",""Summit Builders"",""PL-BAY0C"",""0.75"",""25.00""")
        ' A customer without a price book after one with a book shows no page.
        start_program("1105")
        P.Forms.Form1.Button3.PerformClick()
        pump()
        P.Forms.frmPageList.cmbProduct.SelectedItem = "Cedar Ridge Cabinets"
        pump()
        ' Skip(1).Take(4) drops the product column and compares id, name, page code and multiplier
        ' for the customer without pages.
        Dim last = P.Forms.frmPageList.lstVuProducts.Items.Cast(Of ListViewItem)().Last()
        CollectionAssert.AreEqual({"10050", "Select Bath & Tile", "", "Nothing"}, last.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Skip(1).Take(4).Select(Function(s) s.Text))
    End Sub

    <Test>
    Public Sub ResetRestartsOnYesOnly()
        Dim form1 = start_program()
        CustomerTests.walk_plumbing(form1, form1.radCab2)
        ' On No the form stays open and keeps its one-row grid.
        Answers.Enqueue(DialogResult.No)
        form1.btnReset.PerformClick()
        pump()
        Assert.IsFalse(form1.IsDisposed)
        Assert.AreEqual(1, form1.dgvPlumbing.Rows.Count)
        ' The Yes path restarts the program, so it runs in a separate process in a fresh folder,
        ' and the restarted run's rep name in restarted.txt shows that it happened.
        Dim dir = new_folder("1001")
        run_process("reset", dir, True)
        Assert.AreEqual("Pat Rivera", File.ReadAllText(Path.Combine(dir, "restarted.txt")))
    End Sub

    <Test>
    Public Sub SettingsShowTheRepServerFieldsMatrixSheetAndAuthorization()
        Dim form1 = start_program()
        form1.btnSettings.PerformClick()
        pump()
        Dim edit = P.Forms.frmTMEdit
        Assert.AreEqual("1001", edit.cmbTMAccount.Text)
        Assert.AreEqual("Pat Rivera", edit.txtTMName.Text)
        ' The server fields stay hidden until chkServer is checked.
        Assert.IsFalse(edit.txtSMTPHost.Visible)
        edit.chkServer.Checked = True
        Assert.IsTrue(edit.txtSMTPHost.Visible)
        ' Picking another account in cmbTMAccount reloads the rep fields for that account.
        edit.cmbTMAccount.SelectedItem = "1105"
        Assert.AreEqual("Lee Morgan", edit.txtTMName.Text)
        ' A recording xdg-open first on PATH stands for the viewer.
        File.WriteAllText("xdg-open", "#!/bin/sh" & vbLf & "echo ""$@"" > opened.txt" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x xdg-open") With {.UseShellExecute = False}).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' Prefixing the current directory makes the script written above the first xdg-open found.
        ' The Finally restores PATH even if the click throws.
        Environment.SetEnvironmentVariable("PATH", Directory.GetCurrentDirectory() & ":" & oldPath)
        Try
            CustomerTests.raise(edit.Label14, "OnClick", EventArgs.Empty)
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
        ' The script runs in its own process, so the test waits a second before reading
        ' opened.txt.
        pump(1000)
        ' The script echoes its arguments, so opened.txt holds the file the label asked to open.
        Assert.AreEqual("Matrix_Sheet.csv", File.ReadAllText("opened.txt").Trim())
        Assert.IsFalse(form1.IsDisposed)
        Dim sheet = File.ReadAllLines("Matrix_Sheet.csv")
        StringAssert.StartsWith("""Product Brand"",""Group""", sheet(0))
        ' Each tier column shows the discount and its multiplier: 15 gives 1 - 0.15 = .850.
        Assert.IsTrue(sheet.Any(Function(l) l.StartsWith("""Bayside Sinks"",""Plumbing"",""0 (1.000) "",""15 (.850) """)))
        edit.btnAuth.PerformClick()
        pump()
        Dim auth = P.Forms.frmAuth
        Assert.AreEqual("local-access-token", auth.txtToken.Text)
        Assert.AreEqual("86400", auth.txtExpire.Text)
        auth.txtConsumer.Text = "pricing"
        auth.txtConsumerKey.Text = "key-1"
        auth.txtAuthDatabase.Text = "P21Play"
        ' btnSave is fired through OnClick by reflection rather than PerformClick.
        CustomerTests.raise(auth.btnSave, "OnClick", EventArgs.Empty)
        pump()
        ' The line has ten comma-separated fields: the three typed values followed by seven empty
        ' ones.
        Assert.AreEqual("pricing,key-1,P21Play,,,,,,,", File.ReadAllText("ini.csv").Trim())
        ' Read back, the saved line keeps every field.
        P.Forms.frmAuth.read_ini_file()
        ' The label shows the third field of the line that was read back.
        Assert.AreEqual("Database: P21Play", form1.lblDatabase.Text)
    End Sub

    <Test>
    Public Sub RestrictionsAreMailedToPricingAndTheFileRemoved()
        Dim form1 = start_program()
        CustomerTests.choose(form1, "Summit Builders")
        Dim restrict = P.Forms.frmRestrict
        restrict.Show()
        ' Two restriction boxes are checked, so the upload file has content to send.
        restrict.chkOmega.Checked = True
        restrict.chkSmart.Checked = True
        Dim mail = Path.Combine(RunFolder, "mail")
        Dim before = If(Directory.Exists(mail), Directory.GetFiles(mail).Length, 0)
        restrict.Button1.PerformClick()
        pump()
        ' After sending, the customer's upload file is deleted from the working folder.
        Assert.IsFalse(File.Exists("zalrano_restrictions_upload_10030.csv"))
        Dim sent = File.ReadAllText(Directory.GetFiles(mail).OrderBy(Function(f) f).Last())
        Assert.AreEqual(before + 1, Directory.GetFiles(mail).Length)
        StringAssert.Contains("Subject: Zalrano Restrictions_Upload Matrix File for TM:1001", sent)
        StringAssert.Contains("pricing.admin@distributor.example", sent)
        StringAssert.Contains("zalrano_restrictions_upload_10030.csv", sent)
        CollectionAssert.Contains(Seen, "Your email was sucessully sent")
    End Sub
End Class
