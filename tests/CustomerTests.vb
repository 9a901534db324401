Imports System.Reflection
Imports P = WindowsApplication1.My.MyProject

''' <summary>
''' A customer, the ship-to, walking a tab, special net, editing a row, Submit,
''' deleting rows and sorting, against the P21 stand-in.
''' </summary>
<TestFixture>
Public Class CustomerTests

    ''' <summary>
    ''' Selects a customer in cmbCustName by its visible name. IndexOf returns -1 for a name that is
    ''' not in Items, and setting SelectedIndex to -1 clears the selection instead of throwing, so a
    ''' misspelt name shows up later as a failed assertion rather than an error here.
    ''' </summary>
    Public Shared Sub choose(ByVal form1 As WindowsApplication1.Form1, ByVal name As String)
        form1.Activate()
        ' The box gets focus, with a longer pump, before its index changes, so the pick happens
        ' the way a user's would and not on an inactive control.
        form1.cmbCustName.Focus()
        pump(100)
        form1.cmbCustName.SelectedIndex = form1.cmbCustName.Items.IndexOf(name)
        pump()
    End Sub

    ''' <summary>
    ''' Fires an event that PerformClick cannot reach, such as a grid cell click, a column click or
    ''' a label or button OnClick, by calling the control's protected On... method through
    ''' reflection. GetMethod finds only non-public instance methods, so a wrong or public name
    ''' returns Nothing and Invoke then throws NullReferenceException. The pump afterwards lets the
    ''' handlers' work finish before the caller asserts.
    ''' </summary>
    Public Shared Sub raise(ByVal control As Control, ByVal method As String, ByVal args As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {args})
        pump()
    End Sub

    ''' <summary>
    ''' Returns one sub-item column's text from every row, in the list's current order, which is
    ''' what the sort test relies on. An index past a row's sub-items throws
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Shared Function column(ByVal list As ListView, ByVal index As Integer) As List(Of String)
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(index).Text).ToList()
    End Function

    ' Chooses a ship-to in cmbBranch as a user would, with txtID set to it.
    Private Shared Sub change_ship_to(ByVal form1 As WindowsApplication1.Form1, ByVal id As String)
        ' A disabled control cannot take focus, so cmbBranch is enabled first whatever state
        ' choosing the customer left it in.
        form1.cmbBranch.Enabled = True
        form1.cmbBranch.Items.Add(id)
        form1.cmbBranch.Focus()
        pump(100)
        ' txtID is written before the index changes, so any handler that reads txtID on the change
        ' already sees the new id. Index 0 is selected whatever entry sits there.
        form1.txtID.Text = id
        form1.cmbBranch.SelectedIndex = 0
        pump()
    End Sub

    ' Starts the plumbing tab and picks the given tier button for each brand in turn.
    Public Shared Sub walk_plumbing(ByVal form1 As WindowsApplication1.Form1, ParamArray tiers As RadioButton())
        ' RadCab6 starts the tab; its caption reads Start before that. Each tier click after it
        ' answers the brand shown at that moment, so the tiers must be given in brand order.
        form1.RadCab6.PerformClick()
        pump()
        For Each tier In tiers
            tier.PerformClick()
            pump()
        Next
    End Sub

    <Test>
    Public Sub ChoosingACustomerShowsItsAddressAndPricePages()
        Dim form1 = start_program()
        choose(form1, "Harbor Kitchen & Bath")
        ' The ship-to box and txtID hold the same id, and the address and fax shown come from that
        ' ship-to.
        Assert.AreEqual("10010", form1.cmbBranch.Text)
        Assert.AreEqual("10010", form1.txtID.Text)
        Assert.AreEqual("12 Wharf St", form1.txtAddress.Text)
        Assert.AreEqual("207-555-0111", form1.txtFax.Text)
        ' AreEquivalent ignores order here; order is checked only by the column-header test.
        CollectionAssert.AreEquivalent({"PL-BAY0B", "CB-CED0A", "CT-GRW0A"}, column(form1.ListView1, 1))
        Dim bayside = form1.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "PL-BAY0B")
        ' Sub-items run page id, page code, group, multiplier, discount. The multiplier is 1 minus
        ' the discount: 1 - 15/100 = 0.85.
        CollectionAssert.AreEqual({"1012", "PL-BAY0B", "Plumbing Brands", "0.85", "15.00"}, bayside.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))
        CollectionAssert.Contains(column(form1.ListView1, 2), "Cedar Ridge Cabinets")
        ' Label4 reports the row count of ListView1.
        Assert.AreEqual("Line Count: 3", form1.Label4.Text)
        ' The names must not be drawn in the colour of the box behind them.
        Assert.AreNotEqual(form1.cmbCustName.BackColor.ToArgb(), form1.cmbCustName.ForeColor.ToArgb())
        ' Mono paints a visible picture box over the list, so none may overlap it.
        Assert.IsFalse(form1.GroupBox1.Controls.OfType(Of PictureBox)().Any(Function(c) c.Visible AndAlso c.Bounds.IntersectsWith(form1.ListView1.Bounds)))
    End Sub

    <Test>
    Public Sub ANameWithAnApostropheIsFoundAndAPRCNOCHGCustomerCannotChangeTiers()
        Dim form1 = start_program()
        ' The name holds an apostrophe, and it must still be found and shown unchanged.
        choose(form1, "O'Neil Plumbing Supply")
        Assert.AreEqual("10020", form1.txtID.Text)
        Assert.AreEqual("O'Neil Plumbing Supply", form1.cmbCustName.Text)
        Assert.IsTrue(form1.btnSubmit.Enabled)
        choose(form1, "Summit Builders")
        Assert.AreEqual("10030", form1.txtID.Text)
        ' The Or of the four Booleans is False only when every one of the four controls is
        ' disabled, so a single enabled control fails the test.
        Assert.IsFalse(form1.radCab1.Enabled Or form1.RadCab7.Enabled Or form1.RadCab6.Enabled Or form1.btnSubmit.Enabled)
    End Sub

    <Test>
    Public Sub ACustomerWithoutAPriceBookShowsNoPagesOfThePreviousOne()
        ' Account 1105 lists two customers, and only the first of them has pages.
        Dim form1 = start_program("1105")
        choose(form1, "Lakeside Cabinets")
        Assert.Greater(form1.ListView1.Items.Count, 0)
        ' Its name holds SELECT and "&", so it is looked up by its ship-to id.
        choose(form1, "Select Bath & Tile")
        Assert.AreEqual("10050", form1.txtID.Text)
        ' The list must be emptied, not left holding the previous customer's pages.
        Assert.AreEqual(0, form1.ListView1.Items.Count)
    End Sub

    <Test>
    Public Sub ALookupThatGetsNoAnswerIsReportedAndTheProgramGoesOn()
        Dim form1 = start_program()
        choose(form1, "Harbor Kitchen & Bath")
        ' The lookups built from strDataLocation then name hosts that do not resolve.
        form1.strDataLocation = "-down"
        change_ship_to(form1, "10020")
        Assert.IsTrue(Seen.Any(Function(m) m.Contains("NameResolutionFailure")))
        Assert.IsFalse(form1.IsDisposed)
    End Sub

    <Test>
    Public Sub ChangingTheShipToReloadsAddressNameAndList()
        Dim form1 = start_program()
        choose(form1, "Harbor Kitchen & Bath")
        change_ship_to(form1, "10020")
        ' Changing the ship-to also switches the customer name to the one that owns the new
        ' ship-to.
        Assert.AreEqual("48 Mill Rd", form1.txtAddress.Text)
        Assert.AreEqual("O'Neil Plumbing Supply", form1.cmbCustName.Text)
    End Sub

    <Test>
    Public Sub WalkingATabFillsItsGridToTheEndOfTheList()
        Dim form1 = start_program()
        ' With no tiers given this only starts the tab.
        walk_plumbing(form1)
        Assert.AreEqual("Aquaflow Faucets", form1.dudPlbg.Text)
        Assert.AreEqual("Skip", form1.RadCab6.Text)
        Assert.AreEqual("See eCommerce Site", form1.radCab1.Text)
        ' Once the tab has started, RadCab6 turns into Skip, radCab1 is relabelled and RadCab5 is
        ' hidden for the first brand.
        Assert.IsFalse(form1.RadCab5.Visible)
        form1.radCab1.PerformClick()
        pump()
        ' Picking radCab1 on the first brand writes "1" into row 0's percentage cell and opens
        ' Form6.
        Assert.AreEqual("1", form1.dgvPlumbing.Rows(0).Cells("PlbPercentage1").Value)
        Assert.IsTrue(P.Forms.Form6.Visible)
        ' Checking Form6's first special-net option marks the tab's special net as active, shows
        ' btnSpNetChg and relabels radCab1 as 0%.
        P.Forms.Form6.radSpNet1.Checked = True
        pump()
        StringAssert.IsMatch("^Sp Net .+ is active for this customer\.$", form1.lblPlbgSpNet.Text)
        Assert.IsTrue(form1.btnSpNetChg.Visible)
        Assert.AreEqual("0%", form1.radCab1.Text)
        form1.radCab1.PerformClick()
        pump()
        Assert.AreEqual("Bayside Sinks", form1.dgvPlumbing.Rows(1).Cells("PlbBrand1").Value)
        ' The row added under the special net is drawn in red.
        Assert.AreEqual(Color.Red, form1.dgvPlumbing.Rows(1).DefaultCellStyle.ForeColor)
        Assert.AreEqual("End of List", form1.dudPlbg.Text)
        ' Once the brands are used up, the counter reads End of List, so a further tier click only
        ' shows the end message and hides radCab1.
        form1.radCab2.PerformClick()
        pump()
        CollectionAssert.Contains(Seen, "End of list, Please choose another tab")
        Assert.IsFalse(form1.radCab1.Visible)
    End Sub

    <Test>
    Public Sub SkipRecordsTheBrandAndATierWithoutAPageIsReported()
        Dim form1 = start_program()
        ' TabPage3 is selected and started directly, so its brand counter is dudCounter rather
        ' than dudPlbg.
        form1.tbStrip.SelectedTab = form1.TabPage3
        pump()
        form1.RadCab6.PerformClick()
        pump()
        Assert.AreEqual("Granite Works", form1.dudCounter.Text)
        ' The second Skip records the brand shown in mstrNACO and moves the counter to the next
        ' brand.
        form1.RadCab6.PerformClick()
        pump()
        CollectionAssert.Contains(form1.mstrNACO, "Granite Works")
        Assert.AreEqual("Quartz Plus", form1.dudCounter.Text)
        ' The tier picked for this brand names a page that has no entry, so the message ends with
        ' that page code.
        form1.radCab2.PerformClick()
        pump()
        Assert.IsTrue(Seen.Any(Function(m) m.StartsWith("The Selected Product Line and Discount Doesn't Exist in P21.") AndAlso m.EndsWith("CT-QTZ0B")))
        ' Selecting another tab returns RadCab6 to Start, and that tab's first tier reads 35% once
        ' started.
        form1.tbStrip.SelectedTab = form1.TabPage4
        pump()
        Assert.AreEqual("Start", form1.RadCab6.Text)
        form1.RadCab6.PerformClick()
        pump()
        Assert.AreEqual("35%", form1.radCab1.Text)
    End Sub

    <Test>
    Public Sub AFinishedRowIsEditedThroughFrmEdit()
        Dim form1 = start_program()
        walk_plumbing(form1, form1.radCab2)
        ' After one tier the grid is unfinished, so a click on a row only shows the warning.
        form1.dgvPlumbing.CurrentCell = form1.dgvPlumbing.Rows(0).Cells(0)
        raise(form1.dgvPlumbing, "OnCellContentClick", New DataGridViewCellEventArgs(0, 0))
        CollectionAssert.Contains(Seen, "Please make changes once all rows have been completed.")
        ' Harbor's Bayside page is picked, sent, edited and sent again, which leaves its book as it
        ' was for the other tests.
        form1 = start_program()
        choose(form1, "Harbor Kitchen & Bath")
        ' Skip on the first brand and radCab3 on the second leave row 0 holding the second brand
        ' at 25%, and Submit sends that page.
        walk_plumbing(form1, form1.RadCab6, form1.radCab3)
        form1.btnSubmit.PerformClick()
        pump()
        ' Under Mono a click on the current cell begins editing it; the edit ends when focus moves on.
        form1.dgvPlumbing.CurrentCell = form1.dgvPlumbing.Rows(0).Cells(1)
        form1.dgvPlumbing.BeginEdit(False)
        raise(form1.dgvPlumbing, "OnCellContentClick", New DataGridViewCellEventArgs(1, 0))
        ' frmEdit's title joins the row's brand and its current tier, and the brand counter moves
        ' back to that brand.
        Assert.AreEqual("Bayside Sinks     25%", P.Forms.frmEdit.Text)
        Assert.AreEqual("15%", P.Forms.frmEdit.radCab2.Text)
        Assert.AreEqual("Bayside Sinks", form1.dudPlbg.Text)
        ' Picking 15% rewrites row 0's percentage and returns the counter to End of List once
        ' EndEdit ends the cell edit.
        P.Forms.frmEdit.radCab2.PerformClick()
        pump()
        form1.dgvPlumbing.EndEdit()
        Assert.AreEqual("15%", form1.dgvPlumbing.Rows(0).Cells("PlbPercentage1").Value)
        Assert.AreEqual("End of List", form1.dudPlbg.Text)
        ' Submit sends the edited tier's page and takes out the one sent for the first pick.
        form1.btnSubmit.PerformClick()
        pump()
        ' 1012 is the 15% page (multiplier 0.85) from the first test; 1013 was sent for the 25%
        ' pick and must be gone.
        CollectionAssert.Contains(book_pages("10010"), "1012")
        CollectionAssert.DoesNotContain(book_pages("10010"), "1013")
    End Sub

    <Test>
    Public Sub SubmitPutsThePickedPagesInTheBookAndReplacesTheLine()
        Dim form1 = start_program()
        ' Without a customer, Submit only warns.
        form1.btnSubmit.PerformClick()
        pump()
        CollectionAssert.Contains(Seen, "Please choose a customer.")
        choose(form1, "Harbor Kitchen & Bath")
        walk_plumbing(form1, form1.radCab2, form1.RadCab4)
        form1.btnSubmit.PerformClick()
        pump()
        Dim pages = book_pages("10010")
        ' The new pages join the book, and 1012, the customer's earlier page of the same line,
        ' leaves it.
        CollectionAssert.IsSubsetOf({"1002", "1014", "1021"}, pages)
        CollectionAssert.DoesNotContain(pages, "1012")
        ' The list shows the new codes, and the replaced PL-BAY0B row is gone.
        CollectionAssert.IsSubsetOf({"PL-AQF0B", "PL-BAY0D"}, column(form1.ListView1, 1))
        CollectionAssert.DoesNotContain(column(form1.ListView1, 1), "PL-BAY0B")
        ' A list holding a single page of the line has that page replaced too.
        form1 = start_program("1105")
        choose(form1, "Lakeside Cabinets")
        form1.tbStrip.SelectedTab = form1.TabPage2
        pump()
        form1.RadCab6.PerformClick()
        pump()
        form1.radCab1.PerformClick()
        pump()
        form1.btnSubmit.PerformClick()
        pump()
        ' AreEqual on a one-item array: the book holds exactly the new page and nothing else.
        CollectionAssert.AreEqual({"1021"}, book_pages("10040"))
    End Sub

    <Test>
    Public Sub DeletingSelectedRowsTakesThemOutOfTheBookOnlyOnYes()
        Dim form1 = start_program()
        choose(form1, "O'Neil Plumbing Supply")
        form1.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = "CB-MPL0B").Selected = True
        ' Answers queues the reply that the next dialog receives; No must leave page 1032 in the
        ' book.
        Answers.Enqueue(DialogResult.No)
        form1.DeleteSelectedRowsToolStripMenuItem.PerformClick()
        pump()
        CollectionAssert.Contains(book_pages("10020"), "1032")
        Answers.Enqueue(DialogResult.Yes)
        form1.DeleteSelectedRowsToolStripMenuItem.PerformClick()
        pump()
        CollectionAssert.DoesNotContain(book_pages("10020"), "1032")
        ' After Yes, only the customer's other page remains in the list.
        CollectionAssert.AreEqual({"PL-AQF0C"}, column(form1.ListView1, 1))
    End Sub

    <Test>
    Public Sub AColumnHeaderSortsTheList()
        Dim form1 = start_program()
        choose(form1, "Harbor Kitchen & Bath")
        ' Column 1 holds the page codes, so the sort is ascending by their text: CB < CT < PL.
        raise(form1.ListView1, "OnColumnClick", New ColumnClickEventArgs(1))
        CollectionAssert.AreEqual({"CB-CED0A", "CT-GRW0A", "PL-BAY0B"}, column(form1.ListView1, 1))
    End Sub
End Class
