Imports P = WindowsApplication1.My.MyProject

''' <summary>
''' First use, saving the settings, the start and the update.
''' </summary>
<TestFixture>
Public Class StartTests

    <Test>
    Public Sub FirstUseAsksForTheBusinessInformation()
        ' Passing Nothing starts the program with no saved settings.
        start_program(Nothing)
        CollectionAssert.Contains(Seen, "Please enter your busines information to begin")
        Assert.IsTrue(P.Forms.frmTMEdit.Visible)
        Assert.AreEqual("", P.Forms.frmTMEdit.txtTMName.Text)
        ' The SMTP host already defaults to localhost on first use.
        Assert.AreEqual("localhost", P.Forms.frmTMEdit.txtSMTPHost.Text)
    End Sub

    <Test>
    Public Sub SavingWithAnEmptyFieldIsRefused()
        start_program(Nothing)
        P.Forms.frmTMEdit.txtTMName.Text = "Pat Rivera"
        ' Only the name is filled in, so the save is refused and no settings file is written.
        P.Forms.frmTMEdit.Button1.PerformClick()
        pump()
        CollectionAssert.Contains(Seen, "Please enter information in all fields")
        Assert.IsFalse(File.Exists("C:\Zalrano Matrix\source_7.pmx"))
    End Sub

    <Test>
    Public Sub SavingWritesTheSettingsAndRestartsIntoTheNormalStart()
        Dim dir = new_folder(Nothing)
        ' Saving ends in a restart, so it runs in a separate process. The saved file begins with
        ' quoted fields, and the text mailpass must not appear in it.
        run_process("save-settings", dir, True)
        StringAssert.StartsWith("""1001"",""Pat Rivera"",""1 Main St""", File.ReadAllText(Path.Combine(dir, "source_7.pmx")))
        StringAssert.DoesNotContain("mailpass", File.ReadAllText(Path.Combine(dir, "source_7.pmx")))
        Assert.AreEqual("Pat Rivera", File.ReadAllText(Path.Combine(dir, "restarted.txt")))
    End Sub

    <Test>
    Public Sub StartLoadsRepsBrandsAndCustomers()
        Dim form1 = start_program()
        Assert.AreEqual("Pat Rivera", form1.lblTMName.Text)
        CollectionAssert.IsSubsetOf({"1001", "1105"}, P.Forms.frmTMEdit.cmbTMAccount.Items)
        ' The counter lists the brands in order, followed by End of List.
        CollectionAssert.AreEqual({"Aquaflow Faucets", "Bayside Sinks", "End of List"}, form1.dudPlbg.Items)
        Assert.AreEqual("2", form1.lblPageName.Text)
        Assert.AreEqual("2", form1.Label24.Text)
        CollectionAssert.AreEquivalent({"Harbor Kitchen & Bath", "O'Neil Plumbing Supply", "Summit Builders"}, form1.cmbCustName.Items)
        Assert.AreEqual("localhost", P.Forms.frmTMEdit.txtSMTPHost.Text)
    End Sub

    <Test>
    Public Sub AnAccountStartingWith11SeesOnlyBrandsWithATMFlag()
        ' Account 1105 begins with 11, so only flagged brands and that account's two customers are
        ' listed.
        Dim form1 = start_program("1105")
        CollectionAssert.AreEqual({"Bayside Sinks", "End of List"}, form1.dudPlbg.Items)
        CollectionAssert.AreEqual({"Knob & Pull Co", "End of List"}, form1.dudHardware.Items)
        CollectionAssert.AreEqual({"Lakeside Cabinets", "Select Bath & Tile"}, form1.cmbCustName.Items)
    End Sub

    <Test>
    Public Sub ANewVersionIsDownloadedAndHandedToTheUpdater()
        ' The served version is raised to 5.2 for this run only; the Finally puts 5.1 back even if
        ' the run throws.
        Dim version = Path.Combine(RunFolder, "www/updates.example/matrix/version.txt")
        Dim dir = new_folder("1001")
        File.WriteAllText(version, "5.2" & vbLf)
        Try
            run_process("start", dir, False)
        Finally
            File.WriteAllText(version, "5.1" & vbLf)
        End Try
        ' The run reports the update, hands update.exe from its own folder to the updater, and
        ' does not restart.
        StringAssert.Contains("An Update is available", File.ReadAllText(Path.Combine(dir, "messages.txt")))
        StringAssert.Contains(Path.Combine(dir, "update.exe"), File.ReadAllText(Path.Combine(dir, "updater.log")))
        Assert.IsFalse(File.Exists(Path.Combine(dir, "restarted.txt")))
    End Sub
End Class
