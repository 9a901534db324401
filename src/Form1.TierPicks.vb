' Drives the tier-picking screen. It loads discount extract records from a flat file and turns
' each tier radio click into a grid row for the brand shown on the selected tab. For every
' strCablist line of that brand, it also records a price page as major-minor plus a tier letter.
' Populate_Rows reads the checked radio, writes the row and advances the tab's brand selector. It
' appends pages to mstSelectedPricePage, calling get_PPUID_data at each new index, then relabels
' the radios for the next brand. RadCab6 instead marks the brand as not applicable and steps on,
' and replace_picked_pages rewrites already picked pages when a tier is edited. Choosing a
' customer fetches its record over HTTP into cust_detail.xml before its discount data is loaded.
Imports System.Data.OleDb
Imports System.Xml
Imports Newtonsoft.Json
Imports DotNetUpdater
Imports System.Net
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads source_5.pmx on file number 1 with the legacy VB file functions, seven fields per
    ''' record, into seven parallel arrays. Each pass grows every array by one slot, so index i is
    ''' the same record in all of them. EOF is tested before each record, so an empty file leaves
    ''' the arrays and the total untouched. File number 1 must not already be open when this runs.
    ''' </summary>
    Private Sub load_extract_discount_records()
        Dim i As Integer = 0
        FileOpen(1, "source_5.pmx", OpenMode.Input)
        Do While Not EOF(1)
            ' ReDim Preserve keeps the earlier entries, so after the pass for record i each array
            ' holds exactly i+1 slots.
            ReDim Preserve A5start_cust_or_group(i)
            ReDim Preserve A9Item_or_Price_Code(i)
            ReDim Preserve A10Price_Code_Minor(i)
            ReDim Preserve A34discount_1(i)
            ReDim Preserve A49MajorDescription(i)
            ReDim Preserve A50MinorDescription(i)
            ReDim Preserve A1(i)
            Input(1, A5start_cust_or_group(i))
            Input(1, A9Item_or_Price_Code(i))
            Input(1, A10Price_Code_Minor(i))
            Input(1, A34discount_1(i))
            Input(1, A49MajorDescription(i))
            Input(1, A50MinorDescription(i))
            Input(1, A1(i))
            ' The comparison includes the trailing spaces, so the minor code must match at its
            ' full padded width. Matching records get a fixed padded major description in place of
            ' the one just read.
            If A10Price_Code_Minor(i) = "OFKOHLER   " Then A49MajorDescription(i) = "KOHLER                                 "
            i += 1
            ' The total is added to rather than reset, so it counts records across every call,
            ' while i restarts at zero each time.
            mintExtract_DiscountrecordsTotal = mintExtract_DiscountrecordsTotal + 1
            ' Update only repaints the splash progress bar; its value is not changed here.
            SplashScreen1.ProgressBar1.Update()
        Loop
        FileClose(1)
    End Sub


    ''' <summary>
    ''' Runs on each tier radio click. The checked radio's text becomes the row's percentage, and
    ''' its position picks the page suffix letter: radCab1 to RadCab5 give A to E, and RadCab7 gives
    ''' F. If none of these is checked, strPercentage stays Nothing and mstrMajMinSuffix keeps the
    ''' letter from the previous call.
    ''' </summary>
    Private Sub Populate_Rows()
        Dim intSPS As Integer = 0
        Dim strPercentage As String
        If radCab1.Checked = True Then
            strPercentage = radCab1.Text
            mstrMajMinSuffix = "A"
        ElseIf radCab2.Checked = True Then
            strPercentage = radCab2.Text
            mstrMajMinSuffix = "B"
        ElseIf radCab3.Checked = True Then
            strPercentage = radCab3.Text
            mstrMajMinSuffix = "C"
        ElseIf RadCab4.Checked = True Then
            strPercentage = RadCab4.Text
            mstrMajMinSuffix = "D"
        ElseIf RadCab5.Checked = True Then
            strPercentage = RadCab5.Text
            mstrMajMinSuffix = "E"
        ElseIf RadCab7.Checked = True Then
            strPercentage = RadCab7.Text
            mstrMajMinSuffix = "F"
        End If
        ' Cabinetry tab. The four tab blocks follow the same steps, each with its own selector,
        ' grid, row counter and done flag, and only the selected tab's block runs.
        If tbStrip.SelectedTab Is TabPage2 Then
            Dim intNAFCount As Integer = 0
            Dim intCalc As Integer = 0
            ' The end-of-list test uses the index before it is advanced: with a total of 5, index
            ' 4 still adds a row and index 5 stops. Clicking RadCab6 records the current selector
            ' text as not applicable and steps on. Radios 1 to 5 are then hidden and the tab's
            ' done flag is set.
            If (dudCab.SelectedIndex + 1) > mintCabinetryTotalCount Then
                MsgBox("End of list, Please choose another tab")
                RadCab6.PerformClick()
                RadCab5.Visible = False
                RadCab4.Visible = False
                radCab3.Visible = False
                radCab2.Visible = False
                radCab1.Visible = False
                mbolCab = True
                Exit Sub
            End If
            ' The new row is addressed by mintCountCab, so that counter must equal the grid's row
            ' count before the add.
            dgvCab.Rows.Add()
            dgvCab.Rows(mintCountCab).Cells("CabBrand").Value = dudCab.Text
            dgvCab.Rows(mintCountCab).Cells("CabPercentage").Value = strPercentage
            dgvCab.Rows(mintCountCab).HeaderCell.Value = mintCountCab.ToString
            ' Advancing the selector here means the relabelling below looks up the next brand, not
            ' the one just written.
            dudCab.SelectedIndex = dudCab.SelectedIndex + 1
            While intSPS <> strCablist.Length
                If dgvCab.Rows(mintCountCab).Cells("CabBrand").Value.ToString = strCablist(intSPS).ToString Then
                    ReDim Preserve mstSelectedPricePage(mintSelectedSPPCount)
                    ' mstrPCmaj and mstrPCmin are read at the strCablist index, so they must be at
                    ' least as long as strCablist.
                    mstSelectedPricePage(mintSelectedSPPCount) = mstrPCmaj(intSPS).ToString & "-" & mstrPCmin(intSPS).ToString & mstrMajMinSuffix.ToString
                    get_PPUID_data()
                    mintSelectedSPPCount += 1
                End If
                intSPS = intSPS + 1
            End While
            intSPS = 0
            ' Searches the first mintTotalCount entries for the brand now shown. On a match, each
            ' radio takes that brand's tier text, is hidden when the text is empty, and is
            ' unchecked so the next click is a fresh choice. The row counter advances only on a
            ' match, so a brand that is not found leaves the radios as they were and the counter
            ' unchanged.
            Do Until intCalc = mintTotalCount
                If dudCab.Text = strCablist(intNAFCount) Then
                    If strPer1(intNAFCount) = "" Then
                        radCab1.Visible = False
                    Else : radCab1.Visible = True
                    End If
                    If strPer2(intNAFCount) = "" Then
                        radCab2.Visible = False
                    Else : radCab2.Visible = True
                    End If
                    If strPer3(intNAFCount) = "" Then
                        radCab3.Visible = False
                    Else : radCab3.Visible = True
                    End If
                    If strPer4(intNAFCount) = "" Then
                        RadCab4.Visible = False
                    Else : RadCab4.Visible = True
                    End If
                    If strPer5(intNAFCount) = "" Then
                        RadCab5.Visible = False
                    Else : RadCab5.Visible = True
                    End If
                    If strPer7(intNAFCount) = "" Then
                        RadCab7.Visible = False
                    Else : RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intNAFCount)
                    radCab2.Text = strPer2(intNAFCount)
                    radCab3.Text = strPer3(intNAFCount)
                    RadCab4.Text = strPer4(intNAFCount)
                    RadCab5.Text = strPer5(intNAFCount)
                    RadCab7.Text = strPer7(intNAFCount)
                    radCab1.Checked = False
                    radCab2.Checked = False
                    radCab3.Checked = False
                    RadCab4.Checked = False
                    RadCab5.Checked = False
                    RadCab7.Checked = False
                    mintCountCab += 1
                    Exit Sub
                End If
                intNAFCount = intNAFCount + 1
                intCalc = intCalc + 1
            Loop
        End If

        If tbStrip.SelectedTab Is TabPage1 Then
            Dim intNAFCount As Integer = 0
            Dim intCalc As Integer = 0
            If (dudPlbg.SelectedIndex + 1) > mintPlumbingTotalCount Then
                MsgBox("End of list, Please choose another tab")
                RadCab6.PerformClick()
                RadCab5.Visible = False
                RadCab4.Visible = False
                radCab3.Visible = False
                radCab2.Visible = False
                radCab1.Visible = False
                mbolPlbg = True
                Exit Sub
            End If
            dgvPlumbing.Rows.Add()
            dgvPlumbing.Rows(mintCountPlbg).Cells("PlbBrand1").Value = dudPlbg.Text
            ' For plumbing, the "See eCommerce Site" tier is stored as "1" instead of its label;
            ' any other text is stored as is.
            If strPercentage <> "See eCommerce Site" Then dgvPlumbing.Rows(mintCountPlbg).Cells("PlbPercentage1").Value = strPercentage Else dgvPlumbing.Rows(mintCountPlbg).Cells("PlbPercentage1").Value = "1"
            ' While mbolPlumbQuestion stays True, Form6 opens with both its options cleared only
            ' for the first such pick; later ones just store "1".
            If strPercentage = "See eCommerce Site" And mbolPlumbQuestion = False Then
                mbolPlumbQuestion = True
                Form6.radSpNet1.Checked = False
                Form6.radSpNet2.Checked = False
                Form6.Show()
            End If
            dgvPlumbing.Rows(mintCountPlbg).HeaderCell.Value = mintCountPlbg.ToString
            ' Rows whose stored tier is exactly "0%" are drawn in red. The test reads the cell
            ' value, so a substituted "1" is never red, and cabinetry rows are not coloured at
            ' all.
            If dgvPlumbing.Rows(mintCountPlbg).Cells("PlbPercentage1").Value = "0%" Then
                dgvPlumbing.Rows(mintCountPlbg).DefaultCellStyle.ForeColor = Color.Red
            End If
            dudPlbg.SelectedIndex = dudPlbg.SelectedIndex + 1
            Do Until intSPS = strCablist.Length
                ' Plumbing alone skips "End of List" entries when matching brands to pages.
                If strCablist(intSPS).ToString <> "End of List" And dgvPlumbing.Rows(mintCountPlbg).Cells("PlbBrand1").Value.ToString = strCablist(intSPS).ToString Then
                    ReDim Preserve mstSelectedPricePage(mintSelectedSPPCount)
                    mstSelectedPricePage(mintSelectedSPPCount) = mstrPCmaj(intSPS).ToString & "-" & mstrPCmin(intSPS).ToString & mstrMajMinSuffix.ToString
                    get_PPUID_data()
                    mintSelectedSPPCount += 1
                End If
                intSPS = intSPS + 1
            Loop
            intSPS = 0
            Do Until intCalc = mintTotalCount
                If dudPlbg.Text = strCablist(intNAFCount) Then
                    If strPer1(intNAFCount) = "" Then
                        radCab1.Visible = False
                    Else : radCab1.Visible = True
                    End If
                    If strPer2(intNAFCount) = "" Then
                        radCab2.Visible = False
                    Else : radCab2.Visible = True
                    End If
                    If strPer3(intNAFCount) = "" Then
                        radCab3.Visible = False
                    Else : radCab3.Visible = True
                    End If
                    If strPer4(intNAFCount) = "" Then
                        RadCab4.Visible = False
                    Else : RadCab4.Visible = True
                    End If
                    If strPer5(intNAFCount) = "" Then
                        RadCab5.Visible = False
                    Else : RadCab5.Visible = True
                    End If
                    If strPer7(intNAFCount) = "" Then
                        RadCab7.Visible = False
                    Else : RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intNAFCount)
                    radCab2.Text = strPer2(intNAFCount)
                    radCab3.Text = strPer3(intNAFCount)
                    RadCab4.Text = strPer4(intNAFCount)
                    RadCab5.Text = strPer5(intNAFCount)
                    RadCab7.Text = strPer7(intNAFCount)
                    radCab1.Checked = False
                    radCab2.Checked = False
                    radCab3.Checked = False
                    RadCab4.Checked = False
                    RadCab5.Checked = False
                    RadCab7.Checked = False
                    mintCountPlbg += 1
                    intNAFCount = 0
                    Exit Sub
                End If
                intNAFCount = intNAFCount + 1
                intCalc = intCalc + 1
            Loop
        End If

        If tbStrip.SelectedTab Is TabPage3 Then
            Dim intNAFCount As Integer = 0
            Dim intCalc As Integer = 0
            ' Counter tab: the plumbing steps, without the eCommerce substitution.
            If (dudCounter.SelectedIndex + 1) > mintCounterTotalCount Then
                MsgBox("End of list, Please choose another tab")
                RadCab6.PerformClick()
                RadCab5.Visible = False
                RadCab4.Visible = False
                radCab3.Visible = False
                radCab2.Visible = False
                radCab1.Visible = False
                mbolCount = True
                Exit Sub
            End If
            dgvCounter.Rows.Add()
            dgvCounter.Rows(mintCountCount).Cells("CountBrand").Value = dudCounter.Text
            dgvCounter.Rows(mintCountCount).Cells("CountPercentage").Value = strPercentage
            dgvCounter.Rows(mintCountCount).HeaderCell.Value = mintCountCount.ToString
            If dgvCounter.Rows(mintCountCount).Cells("CountPercentage").Value = "0%" Then
                dgvCounter.Rows(mintCountCount).DefaultCellStyle.ForeColor = Color.Red
            End If
            dudCounter.SelectedIndex = dudCounter.SelectedIndex + 1
            While intSPS <> strCablist.Length
                If dgvCounter.Rows(mintCountCount).Cells("CountBrand").Value.ToString = strCablist(intSPS).ToString Then
                    ReDim Preserve mstSelectedPricePage(mintSelectedSPPCount)
                    mstSelectedPricePage(mintSelectedSPPCount) = mstrPCmaj(intSPS).ToString & "-" & mstrPCmin(intSPS).ToString & mstrMajMinSuffix.ToString
                    get_PPUID_data()
                    mintSelectedSPPCount += 1
                End If
                intSPS = intSPS + 1
            End While
            intSPS = 0
            Do Until intCalc = mintTotalCount
                If dudCounter.Text = strCablist(intNAFCount) Then
                    If strPer1(intNAFCount) = "" Then
                        radCab1.Visible = False
                    Else : radCab1.Visible = True
                    End If
                    If strPer2(intNAFCount) = "" Then
                        radCab2.Visible = False
                    Else : radCab2.Visible = True
                    End If
                    If strPer3(intNAFCount) = "" Then
                        radCab3.Visible = False
                    Else : radCab3.Visible = True
                    End If
                    If strPer4(intNAFCount) = "" Then
                        RadCab4.Visible = False
                    Else : RadCab4.Visible = True
                    End If
                    If strPer5(intNAFCount) = "" Then
                        RadCab5.Visible = False
                    Else : RadCab5.Visible = True
                    End If
                    If strPer7(intNAFCount) = "" Then
                        RadCab7.Visible = False
                    Else : RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intNAFCount)
                    radCab2.Text = strPer2(intNAFCount)
                    radCab3.Text = strPer3(intNAFCount)
                    RadCab4.Text = strPer4(intNAFCount)
                    RadCab5.Text = strPer5(intNAFCount)
                    RadCab7.Text = strPer7(intNAFCount)
                    radCab1.Checked = False
                    radCab2.Checked = False
                    radCab3.Checked = False
                    RadCab4.Checked = False
                    RadCab5.Checked = False
                    RadCab7.Checked = False
                    mintCountCount += 1
                    intNAFCount = 0
                    Exit Sub
                End If
                intNAFCount = intNAFCount + 1
                intCalc = intCalc + 1
            Loop
        End If

        ' Hardware tab: the same steps. Its search loop bumps the two counters in the other order,
        ' with the same effect.
        If tbStrip.SelectedTab Is TabPage4 Then
            Dim intNAFCount As Integer = 0
            Dim intCalc As Integer = 0
            If (dudHardware.SelectedIndex + 1) > mintHardwareTotalCount Then
                MsgBox("End of list, Please choose another tab")
                RadCab6.PerformClick()
                RadCab5.Visible = False
                RadCab4.Visible = False
                radCab3.Visible = False
                radCab2.Visible = False
                radCab1.Visible = False
                mbolHdw = True
                Exit Sub
            End If
            dgvHardware.Rows.Add()
            dgvHardware.Rows(mintCountHDW).Cells("HDWBrand").Value = dudHardware.Text
            dgvHardware.Rows(mintCountHDW).Cells("HDWPercentage").Value = strPercentage
            dgvHardware.Rows(mintCountHDW).HeaderCell.Value = mintCountHDW.ToString
            If dgvHardware.Rows(mintCountHDW).Cells("HDWPercentage").Value = "0%" Then
                dgvHardware.Rows(mintCountHDW).DefaultCellStyle.ForeColor = Color.Red
            End If
            dudHardware.SelectedIndex = dudHardware.SelectedIndex + 1
            While intSPS <> strCablist.Length
                If dgvHardware.Rows(mintCountHDW).Cells("HDWBrand").Value.ToString = strCablist(intSPS).ToString Then
                    ReDim Preserve mstSelectedPricePage(mintSelectedSPPCount)
                    mstSelectedPricePage(mintSelectedSPPCount) = mstrPCmaj(intSPS).ToString & "-" & mstrPCmin(intSPS).ToString & mstrMajMinSuffix.ToString
                    get_PPUID_data()
                    mintSelectedSPPCount += 1
                End If
                intSPS = intSPS + 1
            End While
            intSPS = 0
            Do Until intCalc = mintTotalCount
                If dudHardware.Text = strCablist(intNAFCount) Then
                    If strPer1(intNAFCount) = "" Then
                        radCab1.Visible = False
                    Else : radCab1.Visible = True
                    End If
                    If strPer2(intNAFCount) = "" Then
                        radCab2.Visible = False
                    Else : radCab2.Visible = True
                    End If
                    If strPer3(intNAFCount) = "" Then
                        radCab3.Visible = False
                    Else : radCab3.Visible = True
                    End If
                    If strPer4(intNAFCount) = "" Then
                        RadCab4.Visible = False
                    Else : RadCab4.Visible = True
                    End If
                    If strPer5(intNAFCount) = "" Then
                        RadCab5.Visible = False
                    Else : RadCab5.Visible = True
                    End If
                    If strPer7(intNAFCount) = "" Then
                        RadCab7.Visible = False
                    Else : RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intNAFCount)
                    radCab2.Text = strPer2(intNAFCount)
                    radCab3.Text = strPer3(intNAFCount)
                    RadCab4.Text = strPer4(intNAFCount)
                    RadCab5.Text = strPer5(intNAFCount)
                    RadCab7.Text = strPer7(intNAFCount)
                    radCab1.Checked = False
                    radCab2.Checked = False
                    radCab3.Checked = False
                    RadCab4.Checked = False
                    RadCab5.Checked = False
                    RadCab7.Checked = False
                    mintCountHDW += 1
                    Exit Sub
                End If
                intCalc = intCalc + 1
                intNAFCount = intNAFCount + 1
            Loop
        End If
    End Sub

    ''' <summary>
    ''' A tier picked in frmEdit: every page picked for the brand takes the new tier letter and is
    ''' looked up again at its own index, as a pick looks it up, so Submit sends the edited tier.
    ''' </summary>
    Friend Sub replace_picked_pages(ByVal strBrand As String, ByVal strSuffix As String)
        ' The count is saved because each lookup below sets mintSelectedSPPCount to the page being
        ' redone. It is restored once all pages are handled.
        Dim intPicked As Integer = mintSelectedSPPCount
        For intSPS As Integer = 0 To strCablist.Length - 1
            Dim strLine As String = mstrPCmaj(intSPS) & "-" & mstrPCmin(intSPS)
            For intPage As Integer = 0 To intPicked - 1
                ' Each picked page ends in one tier letter, so dropping the last character leaves
                ' "major-minor" for comparison. strSuffix is expected to be a single character so
                ' later edits still match this way.
                If strCablist(intSPS) = strBrand And mstSelectedPricePage(intPage).Remove(mstSelectedPricePage(intPage).Length - 1) = strLine Then
                    mstSelectedPricePage(intPage) = strLine & strSuffix
                    ' get_PPUID_data cuts the UID array back to this index; the later UIDs are
                    ' put back unless the array was shorter than that (a failed last pick).
                    Dim strUIDs() As String = mstSelectedPricePageUIDResponse
                    mintSelectedSPPCount = intPage
                    get_PPUID_data()
                    ' If either array is Nothing, the ?. comparison yields Nothing, which If
                    ' treats as False, and the lookup's result stands. Example: four UIDs are
                    ' saved and page 1 is redone; the lookup cuts back to index 1, so UID 1 is
                    ' copied into the saved four and that array is put back.
                    If strUIDs?.Length > mstSelectedPricePageUIDResponse?.Length Then
                        strUIDs(intPage) = mstSelectedPricePageUIDResponse(intPage)
                        mstSelectedPricePageUIDResponse = strUIDs
                    End If
                End If
            Next
        Next
        mintSelectedSPPCount = intPicked
    End Sub

    ''' <summary>
    ''' A radio is checked before its Click is raised, so Populate_Rows finds the clicked tier
    ''' checked. The other tier handlers work the same way.
    ''' </summary>
    Private Sub radCab1_Click(sender As Object, e As EventArgs) Handles radCab1.Click
        Populate_Rows()
    End Sub

    Private Sub radCab2_Click(sender As Object, e As EventArgs) Handles radCab2.Click
        Populate_Rows()
    End Sub

    Private Sub radCab3_Click(sender As Object, e As EventArgs) Handles radCab3.Click
        Populate_Rows()
    End Sub

    Private Sub RadCab4_Click(sender As Object, e As EventArgs) Handles RadCab4.Click
        Populate_Rows()
    End Sub

    Private Sub RadCab5_Click(sender As Object, e As EventArgs) Handles RadCab5.Click
        Populate_Rows()
    End Sub

    Private Sub RadCab7_Click(sender As Object, e As EventArgs) Handles RadCab7.Click
        Populate_Rows()
    End Sub

    ''' <summary>
    ''' Marks the selected tab's brand as not applicable. The tab's list is grown to hold index
    ''' count before the text is tested, so an empty selector leaves a Nothing slot that the next
    ''' call reuses; the count advances only for a non-empty brand. DownButton then shows the
    ''' selector's next item. No grid row or price page is added. Populate_Rows clicks this at end
    ''' of list, so the text shown there is recorded too.
    ''' </summary>
    Private Sub RadCab6_Click(sender As Object, e As EventArgs) Handles RadCab6.Click
        If tbStrip.SelectedTab Is TabPage1 Then
            ReDim Preserve mstrNAP(mintNAPCount)
            If dudPlbg.Text <> "" Then
                mstrNAP(mintNAPCount) = dudPlbg.Text
                mintNAPCount = mintNAPCount + 1
            End If
            dudPlbg.DownButton()
        End If

        If tbStrip.SelectedTab Is TabPage2 Then
            ReDim Preserve mstrNACA(mintNACACount)
            If dudCab.Text <> "" Then
                mstrNACA(mintNACACount) = dudCab.Text
                mintNACACount = mintNACACount + 1
            End If
            dudCab.DownButton()
        End If

        If tbStrip.SelectedTab Is TabPage3 Then
            ReDim Preserve mstrNACO(mintNACOCount)
            If dudCounter.Text <> "" Then
                mstrNACO(mintNACOCount) = dudCounter.Text
                mintNACOCount = mintNACOCount + 1
            End If
            dudCounter.DownButton()
        End If
        If tbStrip.SelectedTab Is TabPage4 Then
            ReDim Preserve mstrNAHD(mintNAHDCount)
            If dudHardware.Text <> "" Then
                mstrNAHD(mintNAHDCount) = dudHardware.Text
                mintNAHDCount = mintNAHDCount + 1
            End If
            dudHardware.DownButton()
        End If


        ' RadCab6 is left unchecked before tabStrip_Change runs, ready for the next brand.
        RadCab6.Checked = False
        tabStrip_Change()
    End Sub

    Private Sub cmbTM_SelectedIndexChanged(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Fills cmbCustName with the distinct names of customers whose sales rep field equals
    ''' lblAccount.Text, scanning the items already added for each candidate. For example, names A,
    ''' B, A all for the shown account give items A and B and add 2 to mintTMCustCount. That count
    ''' is not reset here or in clear_fields, so a second call adds to the earlier total. The splash
    ''' screen is closed once the list is filled.
    ''' </summary>
    Private Sub populate_customers()
        clear_fields()
        cmbCustName.Items.Clear()
        cmbCustName.Text = ""
        Dim x = 0
        Dim y = 0
        Dim v = 0
        Dim dup As Boolean = False
        cmbCustName.Items.Clear()
        While x <> mintCustomerCount
            While v <> cmbCustName.Items.Count
                If cmbCustName.Items.Item(v) = strCustName(x) Then dup = True
                v = v + 1
            End While
            v = 0
            If dup = False And lblAccount.Text = strCustTM(x) Then
                cmbCustName.Items.Add(strCustName(x))
                mintTMCustCount = mintTMCustCount + 1
            End If
            y += 1
            x += 1
            dup = False
        End While
        lblTMCount.Text = mintTMCustCount
        SplashScreen1.Close()
    End Sub

    ''' <summary>
    ''' Proceeds only while cmbCustName has focus, so selection changes made by code while focus is
    ''' elsewhere do nothing.
    ''' </summary>
    Private Sub process_selected_customer()
        Dim intForm As Integer
        Dim RespCode As HttpWebResponse = Nothing 'Response code
        If cmbCustName.Focused Then
            intForm = 0
        Else
            Exit Sub
        End If
        get_cust_and_shipto()
        get_customer_class_4id()
        ' A class 4 id of PRCNOCHG disables every tier radio, RadCab6 and Submit; any other value
        ' enables them. The id is cleared right after, so the next customer's check starts empty.
        If mstrCustClass4 = "PRCNOCHG" Then
            radCab1.Enabled = False
            radCab2.Enabled = False
            radCab3.Enabled = False
            RadCab4.Enabled = False
            RadCab5.Enabled = False
            RadCab6.Enabled = False
            RadCab7.Enabled = False
            btnSubmit.Enabled = False
        Else
            radCab1.Enabled = True
            radCab2.Enabled = True
            radCab3.Enabled = True
            RadCab4.Enabled = True
            RadCab5.Enabled = True
            RadCab6.Enabled = True
            RadCab7.Enabled = True
            btnSubmit.Enabled = True
        End If
        mstrCustClass4 = ""
        address_call()
        ' Without a TM account the URL carries no query. With one, each value has its single
        ' quotes doubled for the filter's quoted literals and is then URI-escaped. The filter
        ' matches on sales rep and on the branch box text as customer id.
        mstrCustRecordURL = "https://branchdist" & strDataLocation & ".epicordistribution.example/api/entity/customers/"
        If mstrTMAccount <> "" Then mstrCustRecordURL = mstrCustRecordURL & "?$query=SalesrepId eq '" & Uri.EscapeDataString(mstrTMAccount.Replace("'", "''")) & "' and CustomerId eq '" & Uri.EscapeDataString(cmbBranch.Text.Replace("'", "''")) & "'"
        Try
            Dim request As HttpWebRequest
            request = WebRequest.Create(mstrCustRecordURL)
            ' -1 turns the timeout off, so the call waits as long as the server takes.
            request.Timeout = -1
            request.Headers.Add("Authorization", "Bearer " & mstrToken)
            RespCode = request.GetResponse
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(RespCode.GetResponseStream())
            Dim result As String = sr.ReadToEnd()
            Dim file1 As System.IO.StreamWriter
            ' The response body overwrites cust_detail.xml. On a failed call the file is not
            ' written, so the read below sees its earlier contents.
            file1 = My.Computer.FileSystem.OpenTextFileWriter("cust_detail.xml", False)
            file1.WriteLine(result)
            file1.Close()
            sr.Close()

        Catch ex As WebException
            ' With no HTTP reply, only the message is shown and the Select matches nothing. 404 is
            ' passed over silently, 400 shows a message, and a 500 body is shown in frmAuth before
            ' fiveHundred_error runs; other codes do nothing.
            If ex.Response Is Nothing Then MsgBox(ex.Message)
            Select Case DirectCast(ex.Response, System.Net.HttpWebResponse)?.StatusCode
                Case HttpStatusCode.NotFound
                Case HttpStatusCode.BadRequest
                    MsgBox("400 Bad Web Request")
                Case HttpStatusCode.InternalServerError
                    frmAuth.txt500Errors.Text = ""
                    Dim resp = New StreamReader(ex.Response.GetResponseStream()).ReadToEnd()
                    frmAuth.txt500Errors.Text = resp
                    fiveHundred_error()
            End Select
            ex.Response?.Close()
        Finally
            ' Closes a successful response; error responses are closed in the Catch.
            If RespCode IsNot Nothing Then RespCode.Close()
        End Try

        Using reader As XmlReader = XmlReader.Create("cust_detail.xml")
            Dim settings As XmlReaderSettings = New XmlReaderSettings()
            settings.IgnoreWhitespace = True
            While reader.Read()
                If reader.IsStartElement Then

                    If reader.Name = "CustomerName" Then
                        If reader.Read Then
                        End If
                    End If
                End If
            End While
            reader.Close()
        End Using
        ' Discount data and Main run only after the customer record request has finished, whatever
        ' its outcome.
        get_customer_discount_data()
        Main()
    End Sub

    ''' <summary>
    ''' Branch and ID are cleared before processing so the previous customer's values are not shown.
    ''' If the combo box lacks focus, processing exits and leaves them cleared.
    ''' </summary>
    Private Sub cmbCustName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCustName.SelectedIndexChanged
        cmbBranch.Text = ""
        txtID.Text = ""
        process_selected_customer()
    End Sub

    ''' <summary>
    ''' Empties the branch, address and ID boxes and resets mintTMCount. mintTMCustCount, which
    ''' populate_customers adds to, is left as is.
    ''' </summary>
    Private Sub clear_fields()
        cmbBranch.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtZip.Text = ""
        txtID.Text = ""
        mintTMCount = 0
    End Sub

End Class
