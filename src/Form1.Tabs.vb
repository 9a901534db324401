' Drives a tabbed screen with four tabs, each with its own DomainUpDown cursor (dudPlbg, dudCab,
' dudCounter, dudHardware), all sharing one set of radio buttons, radCab1 to RadCab7. The parallel
' arrays strCablist and strPer1 to strPer7 hold, for each index, a name and up to six option
' labels, and mintTotalCount bounds every search through them. When the tab changes,
' tabStrip_Change finds the active tab's current name in strCablist, relabels the shared buttons
' and hides those with blank labels, while RadCab6 acts as a Start/Skip control. Clicking a grid
' row on the counter or cab tab, once that tab's cursor reads "End of List", sets up and shows
' frmEdit in the same way for that row's name. Load_TM separately fills frmTMEdit's account combo
' box with the distinct upper-cased values of strCustTM.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index i names one entry, and strPer1(i) to strPer7(i) hold its button labels. Every search
    ''' reads indexes 0 to mintTotalCount - 1, so each of these arrays must hold at least
    ''' mintTotalCount elements.
    ''' </summary>
    Public strCablist() As String
    ''' <summary>
    ''' Label for radCab1 per strCablist index. An empty string hides the button. There is no
    ''' strPer6, because RadCab6 is always labelled "Start" or "Skip".
    ''' </summary>
    Dim strPer1() As String
    Dim strPer2() As String
    Dim strPer3() As String
    Dim strPer4() As String
    Dim strPer5() As String
    Dim strPer7() As String
    ''' <summary>
    ''' Expected number of rows in dgvCounter. dgvCounter_CellContentClick refuses to open the
    ''' editor until the grid's row count equals it exactly.
    ''' </summary>
    Dim mintCounterTotalCount As Integer
    ''' <summary>
    ''' Raw account values read by Load_TM at indexes 0 to mintCustomerCount - 1. Case does not
    ''' matter, because each value is upper-cased before use.
    ''' </summary>
    Dim strCustTM() As String
    ''' <summary>
    ''' Raised by one for each new account Load_TM adds. Nothing here resets it, so repeated loads
    ''' keep adding to the count.
    ''' </summary>
    Dim mintTMCount As Integer
    ''' <summary>
    ''' Number of valid entries in strCustTM. Load_TM stops only when its index equals this value
    ''' exactly.
    ''' </summary>
    Dim mintCustomerCount As Integer
    ''' <summary>
    ''' Shared upper bound for every strCablist/strPerN scan in this class. When it is 0, no lookup
    ''' matches and the buttons keep whatever state they already had.
    ''' </summary>
    Public mintTotalCount As Integer
    Dim mintStaticValue As Integer

    Friend WithEvents tbStrip As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents radCab3 As System.Windows.Forms.RadioButton
    Friend WithEvents radCab2 As System.Windows.Forms.RadioButton
    Friend WithEvents radCab1 As System.Windows.Forms.RadioButton
    Friend WithEvents dgvCab As System.Windows.Forms.DataGridView
    Friend WithEvents RadCab4 As System.Windows.Forms.RadioButton
    Friend WithEvents dudCounter As System.Windows.Forms.DomainUpDown
    Friend WithEvents dudHardware As System.Windows.Forms.DomainUpDown
    Friend WithEvents dgvCounter As System.Windows.Forms.DataGridView
    Friend WithEvents RadCab6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadCab7 As System.Windows.Forms.RadioButton
    Friend WithEvents CabBrand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CabPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CountBrand As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CountPercentage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblPercentageInSys As System.Windows.Forms.Label
    Friend WithEvents RadCab5 As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents dudPlbg As System.Windows.Forms.DomainUpDown
    Friend WithEvents dudCab As System.Windows.Forms.DomainUpDown

    ''' <summary>
    ''' Adds each distinct upper-cased strCustTM value once to frmTMEdit.cmbTMAccount, checking for
    ''' an existing copy with a linear scan of the current items. For example, with
    ''' {"abc","Abc","xyz"} and an empty combo, "ABC" is added, the second entry becomes "ABC" and
    ''' is skipped, then "XYZ" is added, so mintTMCount rises by 2.
    ''' </summary>
    Private Sub Load_TM()

        Dim intStrArrayIndex As Integer = 0
        Dim intCounter As Integer = 0
        Dim blnMatch As Boolean = False  'set up variable to tell when match is found
        mintTMCustCount = 0
        ' Runs once per customer entry. The loop needs mintCustomerCount to be no greater than the
        ' length of strCustTM, or indexing fails.
        While intStrArrayIndex <> mintCustomerCount
            ' Scans every item already in the combo, including items added earlier in this same
            ' call, which is why duplicates inside strCustTM are also dropped.
            While intCounter <> frmTMEdit.cmbTMAccount.Items.Count
                ' The entry is upper-cased before comparison, so it matches the upper-cased items
                ' this method stores. The scan does not stop at the first match, but a match only
                ' sets the flag.
                If frmTMEdit.cmbTMAccount.Items(intCounter) = UCase(strCustTM(intStrArrayIndex)) Then
                    blnMatch = True
                End If
                intCounter = intCounter + 1
            End While
            ' Rewinds the inner scan so the next customer is compared against the whole item list
            ' again.
            intCounter = 0
            If blnMatch = False Then
                frmTMEdit.cmbTMAccount.Items.Add(UCase(strCustTM(intStrArrayIndex)))
                mintTMCount = mintTMCount + 1
            End If
            intStrArrayIndex = intStrArrayIndex + 1
            ' Clears the flag for the next customer. Without this, every customer after the first
            ' match would be skipped.
            blnMatch = False
        End While
        ' Sorting is switched on only after all adds, so the combo ends up alphabetical. The
        ' linear duplicate check above does not depend on item order.
        frmTMEdit.cmbTMAccount.Sorted = True
    End Sub

    ''' <summary>
    ''' Clears the two status labels so text from the previous tab does not remain visible, then
    ''' rebuilds the shared buttons for the newly selected tab.
    ''' </summary>
    Private Sub tbStrip_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbStrip.SelectedIndexChanged
        lblPercentageInSys.Text = ""  'clearing the message stating what % total is in the system
        Label28.Text = ""
        tabStrip_Change()
    End Sub
    ''' <summary>
    ''' Rebuilds the shared buttons from the selected tab's cursor. Each tab block follows the same
    ''' steps. Set RadCab6 to "Start" when the cursor is empty, otherwise "Skip". Enable or disable
    ''' all seven buttons. Hide the six option buttons when the cursor is empty. Then copy the
    ''' labels of the matching strCablist entry. If no entry matches, visibility and text stay as
    ''' they were before.
    ''' </summary>
    Friend Sub tabStrip_Change()
        Dim intCountCounter As Integer = 0
        ' TabPage1 is paired with dudPlbg and the mbolPlbg flag.
        If tbStrip.SelectedTab Is TabPage1 Then
            ' An empty cursor means no entry has been reached yet, so RadCab6 offers "Start"
            ' instead of "Skip".
            If dudPlbg.Text = "" Then
                RadCab6.Text = "Start"
            Else
                RadCab6.Text = "Skip"
            End If
            ' When the flag is set or the list has run out, all seven buttons are disabled,
            ' RadCab6 included. Any other state re-enables all of them.
            If mbolPlbg = True Or dudPlbg.Text = "End of List" Then
                radCab1.Enabled = False
                radCab2.Enabled = False
                radCab3.Enabled = False
                RadCab4.Enabled = False
                RadCab5.Enabled = False
                RadCab6.Enabled = False
                RadCab7.Enabled = False
            Else
                radCab1.Enabled = True
                radCab2.Enabled = True
                radCab3.Enabled = True
                RadCab4.Enabled = True
                RadCab5.Enabled = True
                RadCab6.Enabled = True
                RadCab7.Enabled = True
            End If
            ' With no current entry there are no labels to show, so the six option buttons are
            ' hidden and only RadCab6 stays visible.
            If dudPlbg.Text = "" Then
                radCab1.Visible = False
                radCab2.Visible = False
                radCab3.Visible = False
                RadCab4.Visible = False
                RadCab5.Visible = False
                RadCab7.Visible = False
            End If
            ' The scan does not stop at a match, so if a name appears twice in strCablist, the
            ' later index decides the final labels.
            While intCountCounter <> mintTotalCount
                If dudPlbg.Text = strCablist(intCountCounter) Then
                    ' A blank label hides its button. Otherwise the button is shown, even if an
                    ' earlier entry had hidden it.
                    If strPer1(intCountCounter) = "" Then
                        radCab1.Visible = False
                    Else
                        radCab1.Visible = True
                    End If
                    If strPer2(intCountCounter) = "" Then
                        radCab2.Visible = False
                    Else
                        radCab2.Visible = True
                    End If
                    If strPer3(intCountCounter) = "" Then
                        radCab3.Visible = False
                    Else
                        radCab3.Visible = True
                    End If
                    If strPer4(intCountCounter) = "" Then
                        RadCab4.Visible = False
                    Else
                        RadCab4.Visible = True
                    End If
                    If strPer5(intCountCounter) = "" Then
                        RadCab5.Visible = False
                    Else
                        RadCab5.Visible = True
                    End If
                    If strPer7(intCountCounter) = "" Then
                        RadCab7.Visible = False
                    Else
                        RadCab7.Visible = True
                    End If
                    ' Labels are copied even onto hidden buttons, so their Text always reflects
                    ' the matched entry.
                    radCab1.Text = strPer1(intCountCounter)
                    radCab2.Text = strPer2(intCountCounter)
                    radCab3.Text = strPer3(intCountCounter)
                    RadCab4.Text = strPer4(intCountCounter)
                    RadCab5.Text = strPer5(intCountCounter)
                    RadCab7.Text = strPer7(intCountCounter)
                End If
                intCountCounter = intCountCounter + 1
            End While
            ' Rewinds the shared counter so any later tab block scans again from index 0.
            intCountCounter = 0
        End If
        ' TabPage2 repeats the TabPage1 steps with dudCab and mbolCab.
        If tbStrip.SelectedTab Is TabPage2 Then
            If dudCab.Text = "" Then
                RadCab6.Text = "Start"
            Else
                RadCab6.Text = "Skip"
            End If
            ' Disables all seven buttons when mbolCab is set or dudCab has reached "End of List".
            If mbolCab = True Or dudCab.Text = "End of List" Then
                radCab1.Enabled = False
                radCab2.Enabled = False
                radCab3.Enabled = False
                RadCab4.Enabled = False
                RadCab5.Enabled = False
                RadCab6.Enabled = False
                RadCab7.Enabled = False
            Else
                radCab1.Enabled = True
                radCab2.Enabled = True
                radCab3.Enabled = True
                RadCab4.Enabled = True
                RadCab5.Enabled = True
                RadCab6.Enabled = True
                RadCab7.Enabled = True
            End If
            If dudCab.Text = "" Then
                radCab1.Visible = False
                radCab2.Visible = False
                radCab3.Visible = False
                RadCab4.Visible = False
                RadCab5.Visible = False
                RadCab7.Visible = False
            End If
            ' Last match wins here too. When nothing matches, the previous button state is left
            ' unchanged.
            While intCountCounter <> mintTotalCount
                If dudCab.Text = strCablist(intCountCounter) Then
                    If strPer1(intCountCounter) = "" Then
                        radCab1.Visible = False
                    Else
                        radCab1.Visible = True
                    End If
                    If strPer2(intCountCounter) = "" Then
                        radCab2.Visible = False
                    Else
                        radCab2.Visible = True
                    End If
                    If strPer3(intCountCounter) = "" Then
                        radCab3.Visible = False
                    Else
                        radCab3.Visible = True
                    End If
                    If strPer4(intCountCounter) = "" Then
                        RadCab4.Visible = False
                    Else
                        RadCab4.Visible = True
                    End If
                    If strPer5(intCountCounter) = "" Then
                        RadCab5.Visible = False
                    Else
                        RadCab5.Visible = True
                    End If
                    If strPer7(intCountCounter) = "" Then
                        RadCab7.Visible = False
                    Else
                        RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intCountCounter)
                    radCab2.Text = strPer2(intCountCounter)
                    radCab3.Text = strPer3(intCountCounter)
                    RadCab4.Text = strPer4(intCountCounter)
                    RadCab5.Text = strPer5(intCountCounter)
                    RadCab7.Text = strPer7(intCountCounter)
                End If
                intCountCounter = intCountCounter + 1
            End While
            intCountCounter = 0
        End If
        ' TabPage3 repeats the same steps with dudCounter and mbolCount.
        If tbStrip.SelectedTab Is TabPage3 Then
            If dudCounter.Text = "" Then
                RadCab6.Text = "Start"
            Else
                RadCab6.Text = "Skip"
            End If
            ' Disables all seven buttons when mbolCount is set or dudCounter reads "End of List".
            If mbolCount = True Or dudCounter.Text = "End of List" Then
                radCab1.Enabled = False
                radCab2.Enabled = False
                radCab3.Enabled = False
                RadCab4.Enabled = False
                RadCab5.Enabled = False
                RadCab6.Enabled = False
                RadCab7.Enabled = False
            Else
                radCab1.Enabled = True
                radCab2.Enabled = True
                radCab3.Enabled = True
                RadCab4.Enabled = True
                RadCab5.Enabled = True
                RadCab6.Enabled = True
                RadCab7.Enabled = True
            End If
            If dudCounter.Text = "" Then
                radCab1.Visible = False
                radCab2.Visible = False
                radCab3.Visible = False
                RadCab4.Visible = False
                RadCab5.Visible = False
                RadCab7.Visible = False
            End If

            ' Looks up dudCounter's current text in strCablist. A later duplicate name overrides
            ' an earlier one.
            While intCountCounter <> mintTotalCount
                If dudCounter.Text = strCablist(intCountCounter) Then
                    If strPer1(intCountCounter) = "" Then
                        radCab1.Visible = False
                    Else
                        radCab1.Visible = True
                    End If
                    If strPer2(intCountCounter) = "" Then
                        radCab2.Visible = False
                    Else
                        radCab2.Visible = True
                    End If
                    If strPer3(intCountCounter) = "" Then
                        radCab3.Visible = False
                    Else
                        radCab3.Visible = True
                    End If
                    If strPer4(intCountCounter) = "" Then
                        RadCab4.Visible = False
                    Else
                        RadCab4.Visible = True
                    End If
                    If strPer5(intCountCounter) = "" Then
                        RadCab5.Visible = False
                    Else
                        RadCab5.Visible = True
                    End If
                    If strPer7(intCountCounter) = "" Then
                        RadCab7.Visible = False
                    Else
                        RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intCountCounter)
                    radCab2.Text = strPer2(intCountCounter)
                    radCab3.Text = strPer3(intCountCounter)
                    RadCab4.Text = strPer4(intCountCounter)
                    RadCab5.Text = strPer5(intCountCounter)
                    RadCab7.Text = strPer7(intCountCounter)
                End If
                intCountCounter = intCountCounter + 1
            End While
            intCountCounter = 0
        End If
        ' TabPage4 repeats the same steps with dudHardware and mbolHdw.
        If tbStrip.SelectedTab Is TabPage4 Then
            If dudHardware.Text = "" Then
                RadCab6.Text = "Start"
            Else
                RadCab6.Text = "Skip"
            End If
            ' Disables all seven buttons when mbolHdw is set or dudHardware reads "End of List".
            If mbolHdw = True Or dudHardware.Text = "End of List" Then
                radCab1.Enabled = False
                radCab2.Enabled = False
                radCab3.Enabled = False
                RadCab4.Enabled = False
                RadCab5.Enabled = False
                RadCab6.Enabled = False
                RadCab7.Enabled = False
            Else
                radCab1.Enabled = True
                radCab2.Enabled = True
                radCab3.Enabled = True
                RadCab4.Enabled = True
                RadCab5.Enabled = True
                RadCab6.Enabled = True
                RadCab7.Enabled = True
            End If
            If dudHardware.Text = "" Then
                radCab1.Visible = False
                radCab2.Visible = False
                radCab3.Visible = False
                RadCab4.Visible = False
                RadCab5.Visible = False
                RadCab7.Visible = False
            End If

            ' Looks up dudHardware's current text in strCablist, with the same last-match-wins
            ' behaviour.
            While intCountCounter <> mintTotalCount
                If dudHardware.Text = strCablist(intCountCounter) Then
                    If strPer1(intCountCounter) = "" Then
                        radCab1.Visible = False
                    Else
                        radCab1.Visible = True
                    End If
                    If strPer2(intCountCounter) = "" Then
                        radCab2.Visible = False
                    Else
                        radCab2.Visible = True
                    End If
                    If strPer3(intCountCounter) = "" Then
                        radCab3.Visible = False
                    Else
                        radCab3.Visible = True
                    End If
                    If strPer4(intCountCounter) = "" Then
                        RadCab4.Visible = False
                    Else
                        RadCab4.Visible = True
                    End If
                    If strPer5(intCountCounter) = "" Then
                        RadCab5.Visible = False
                    Else
                        RadCab5.Visible = True
                    End If
                    If strPer7(intCountCounter) = "" Then
                        RadCab7.Visible = False
                    Else
                        RadCab7.Visible = True
                    End If
                    radCab1.Text = strPer1(intCountCounter)
                    radCab2.Text = strPer2(intCountCounter)
                    radCab3.Text = strPer3(intCountCounter)
                    RadCab4.Text = strPer4(intCountCounter)
                    RadCab5.Text = strPer5(intCountCounter)
                    RadCab7.Text = strPer7(intCountCounter)
                End If
                intCountCounter = intCountCounter + 1
            End While
            intCountCounter = 0
        End If

    End Sub

    ''' <summary>
    ''' Applies dudPlbg's current entry to the six option buttons as the TabPage1 block does, but
    ''' stops at the first match and clears every check mark. It does not change Enabled or RadCab6.
    ''' </summary>
    Private Sub startup_percentages()
        Dim intPercentageCounter As Integer = 0
        Dim intLoopCounter As Integer = 0
        ' Both counters start at 0 and advance together, so intPercentageCounter always equals the
        ' number of entries already checked.
        While intLoopCounter <> mintTotalCount
            ' Unlike tabStrip_Change, the first matching index wins, because the method exits
            ' inside this branch.
            If dudPlbg.Text = strCablist(intPercentageCounter) Then
                'radCab1 Radio Button
                If strPer1(intPercentageCounter) = "" Then
                    radCab1.Visible = False
                Else
                    radCab1.Visible = True
                End If
                'radCab2 Radio Button
                If strPer2(intPercentageCounter) = "" Then
                    radCab2.Visible = False
                Else
                    radCab2.Visible = True
                End If
                'radCab3 Radio Button
                If strPer3(intPercentageCounter) = "" Then
                    radCab3.Visible = False
                Else
                    radCab3.Visible = True
                End If
                'RadCab4 Radio Button
                If strPer4(intPercentageCounter) = "" Then
                    RadCab4.Visible = False
                Else
                    RadCab4.Visible = True
                End If
                'RadCab5 Radio Button
                If strPer5(intPercentageCounter) = "" Then
                    RadCab5.Visible = False
                Else
                    RadCab5.Visible = True
                End If
                'RadCab7 Radio Button
                If strPer7(intPercentageCounter) = "" Then
                    RadCab7.Visible = False
                Else
                    RadCab7.Visible = True
                End If
                radCab1.Text = strPer1(intPercentageCounter)
                radCab2.Text = strPer2(intPercentageCounter)
                radCab3.Text = strPer3(intPercentageCounter)
                RadCab4.Text = strPer4(intPercentageCounter)
                RadCab5.Text = strPer5(intPercentageCounter)
                RadCab7.Text = strPer7(intPercentageCounter)
                ' Unchecks all six buttons so no choice made for an earlier entry stays selected
                ' for the new one.
                radCab1.Checked = False
                radCab2.Checked = False
                radCab3.Checked = False
                RadCab4.Checked = False
                RadCab5.Checked = False
                RadCab7.Checked = False
                intPercentageCounter = 0
                Exit Sub
            End If
            intPercentageCounter = intPercentageCounter + 1
            intLoopCounter = intLoopCounter + 1
        End While
    End Sub

    ''' <summary>
    ''' Refuses to act until dgvCounter holds exactly mintCounterTotalCount rows. Otherwise it
    ''' titles frmEdit after the current row, shows it, and fills its buttons from the first
    ''' strCablist entry whose name equals the row's CountBrand.
    ''' </summary>
    Private Sub dgvCounter_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)
        If dgvCounter.Rows.Count <> mintCounterTotalCount Then
            MsgBox("Please make changes once all rows have been completed.", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            Dim intRow As Integer
            Dim intLoopCounter As Integer = 0
            Dim intPercentageCounter As Integer = 0

            ' CurrentRow must be set, which a content click on a row normally ensures.
            intRow = dgvCounter.CurrentRow.Index
            ' Title is brand and percentage joined by five spaces. For example, "Brand A" and "20"
            ' give "Brand A     20".
            frmEdit.Text = dgvCounter.Rows(intRow).Cells("CountBrand").Value & "     " & dgvCounter.Rows(intRow).Cells("CountPercentage").Value
            ' frmEdit is the form's default instance, so the buttons set below change the same
            ' window that has just been shown.
            frmEdit.Show()

            While intLoopCounter <> mintTotalCount
                ' Matches the row's brand cell against strCablist. If no name matches, frmEdit
                ' keeps the buttons from its previous use.
                If dgvCounter.Rows(intRow).Cells("CountBrand").Value = strCablist(intPercentageCounter) Then
                    'radCab1 Radio Button
                    If strPer1(intPercentageCounter) = "" Then
                        frmEdit.radCab1.Visible = False
                    Else
                        frmEdit.radCab1.Visible = True
                    End If
                    'radCab2 Radio Button
                    If strPer2(intPercentageCounter) = "" Then
                        frmEdit.radCab2.Visible = False
                    Else
                        frmEdit.radCab2.Visible = True
                    End If
                    'radCab3 Radio Button
                    If strPer3(intPercentageCounter) = "" Then
                        frmEdit.radCab3.Visible = False
                    Else
                        frmEdit.radCab3.Visible = True
                    End If
                    'RadCab4 Radio Button
                    If strPer4(intPercentageCounter) = "" Then
                        frmEdit.RadCab4.Visible = False
                    Else
                        frmEdit.RadCab4.Visible = True
                    End If
                    'RadCab5 Radio Button
                    If strPer5(intPercentageCounter) = "" Then
                        frmEdit.RadCab5.Visible = False
                    Else
                        frmEdit.RadCab5.Visible = True
                    End If
                    'RadCab7 Radio Button
                    If strPer7(intPercentageCounter) = "" Then
                        frmEdit.RadCab7.Visible = False
                    Else
                        frmEdit.RadCab7.Visible = True
                    End If
                    frmEdit.radCab1.Text = strPer1(intPercentageCounter)
                    frmEdit.radCab2.Text = strPer2(intPercentageCounter)
                    frmEdit.radCab3.Text = strPer3(intPercentageCounter)
                    frmEdit.RadCab4.Text = strPer4(intPercentageCounter)
                    frmEdit.RadCab5.Text = strPer5(intPercentageCounter)
                    frmEdit.RadCab7.Text = strPer7(intPercentageCounter)
                    ' Clears any previous selection in frmEdit so the user must pick a new option
                    ' for this row.
                    frmEdit.radCab1.Checked = False
                    frmEdit.radCab2.Checked = False
                    frmEdit.radCab3.Checked = False
                    frmEdit.RadCab4.Checked = False
                    frmEdit.RadCab5.Checked = False
                    frmEdit.RadCab7.Checked = False
                    ' Moves the counter tab's cursor to the edited row's name, so a later
                    ' tabStrip_Change shows that entry's labels on the main buttons.
                    dudCounter.Text = strCablist(intPercentageCounter)
                    Exit Sub
                End If
                intPercentageCounter = intPercentageCounter + 1
                intLoopCounter = intLoopCounter + 1
            End While
        End If
    End Sub

    Private Sub dgvPlumbing1_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    ''' <summary>
    ''' Handles clicks on dgvCounter. It works like dgvCounter_CellContentClick, but the gate is
    ''' dudCounter reading "End of List" rather than a row count.
    ''' </summary>
    Private Sub dgvCounter_CellContentClick_1(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCounter.CellContentClick
        ' Any cursor text other than "End of List", including an empty one, gets only the warning.
        If dudCounter.Text <> "End of List" Then
            MsgBox("Please make changes once all rows have been completed.", MsgBoxStyle.Exclamation)
        Else
            Dim intRow As Integer
            Dim intLoopCounter As Integer = 0
            Dim intPercentageCounter As Integer = 0

            intRow = dgvCounter.CurrentRow.Index
            ' MsgBox is modal, so frmEdit is shown only after the user dismisses this prompt.
            MsgBox("Choose a new Percentage for this Line")

            frmEdit.Text = dgvCounter.Rows(intRow).Cells("CountBrand").Value & "     " & dgvCounter.Rows(intRow).Cells("CountPercentage").Value
            frmEdit.Show()

            ' Stops at the first name equal to the row's CountBrand. With no match, frmEdit
            ' appears with whatever buttons it already had.
            While intLoopCounter <> mintTotalCount
                If dgvCounter.Rows(intRow).Cells("CountBrand").Value = strCablist(intPercentageCounter) Then
                    'radCab1 Radio Button
                    If strPer1(intPercentageCounter) = "" Then
                        frmEdit.radCab1.Visible = False
                    Else
                        frmEdit.radCab1.Visible = True
                    End If
                    'radCab2 Radio Button
                    If strPer2(intPercentageCounter) = "" Then
                        frmEdit.radCab2.Visible = False
                    Else
                        frmEdit.radCab2.Visible = True
                    End If
                    'radCab3 Radio Button
                    If strPer3(intPercentageCounter) = "" Then
                        frmEdit.radCab3.Visible = False
                    Else
                        frmEdit.radCab3.Visible = True
                    End If
                    'RadCab4 Radio Button
                    If strPer4(intPercentageCounter) = "" Then
                        frmEdit.RadCab4.Visible = False
                    Else
                        frmEdit.RadCab4.Visible = True
                    End If
                    'RadCab5 Radio Button
                    If strPer5(intPercentageCounter) = "" Then
                        frmEdit.RadCab5.Visible = False
                    Else
                        frmEdit.RadCab5.Visible = True
                    End If
                    'RadCab7 Radio Button
                    If strPer7(intPercentageCounter) = "" Then
                        frmEdit.RadCab7.Visible = False
                    Else
                        frmEdit.RadCab7.Visible = True
                    End If
                    frmEdit.radCab1.Text = strPer1(intPercentageCounter)
                    frmEdit.radCab2.Text = strPer2(intPercentageCounter)
                    frmEdit.radCab3.Text = strPer3(intPercentageCounter)
                    frmEdit.RadCab4.Text = strPer4(intPercentageCounter)
                    frmEdit.RadCab5.Text = strPer5(intPercentageCounter)
                    frmEdit.RadCab7.Text = strPer7(intPercentageCounter)
                    frmEdit.radCab1.Checked = False
                    frmEdit.radCab2.Checked = False
                    frmEdit.radCab3.Checked = False
                    frmEdit.RadCab4.Checked = False
                    frmEdit.RadCab5.Checked = False
                    frmEdit.RadCab7.Checked = False
                    ' Because this replaces "End of List" with the row's name, further clicks on
                    ' dgvCounter show the warning until the cursor reads "End of List" again.
                    dudCounter.Text = strCablist(intPercentageCounter)
                    Exit Sub
                End If
                intPercentageCounter = intPercentageCounter + 1
                intLoopCounter = intLoopCounter + 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the dgvCounter click handler for dgvCab, using the CabBrand and
    ''' CabPercentage columns and the dudCab cursor.
    ''' </summary>
    Private Sub dgvCab_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCab.CellContentClick
        ' Editing is allowed only once dudCab reads "End of List". Any other text, empty included,
        ' shows the warning.
        If dudCab.Text <> "End of List" Then
            MsgBox("Please make changes once all rows have been completed.", MsgBoxStyle.Exclamation)
        Else
            Dim intRow As Integer
            Dim intLoopCounter As Integer = 0
            Dim intPercentageCounter As Integer = 0

            ' The clicked row's index drives both the frmEdit title and the brand lookup below.
            intRow = dgvCab.CurrentRow.Index
            MsgBox("Choose a new Percentage for this Line")

            ' Title is brand and percentage separated by five spaces, as in the counter handlers.
            frmEdit.Text = dgvCab.Rows(intRow).Cells("CabBrand").Value & "     " & dgvCab.Rows(intRow).Cells("CabPercentage").Value
            frmEdit.Show()

            While intLoopCounter <> mintTotalCount
                ' The first strCablist name equal to the row's CabBrand decides which labels and
                ' visibility frmEdit gets.
                If dgvCab.Rows(intRow).Cells("CabBrand").Value = strCablist(intPercentageCounter) Then
                    'radCab1 Radio Button
                    If strPer1(intPercentageCounter) = "" Then
                        frmEdit.radCab1.Visible = False
                    Else
                        frmEdit.radCab1.Visible = True
                    End If
                    'radCab2 Radio Button
                    If strPer2(intPercentageCounter) = "" Then
                        frmEdit.radCab2.Visible = False
                    Else
                        frmEdit.radCab2.Visible = True
                    End If
                    'radCab3 Radio Button
                    If strPer3(intPercentageCounter) = "" Then
                        frmEdit.radCab3.Visible = False
                    Else
                        frmEdit.radCab3.Visible = True
                    End If
                    'RadCab4 Radio Button
                    If strPer4(intPercentageCounter) = "" Then
                        frmEdit.RadCab4.Visible = False
                    Else
                        frmEdit.RadCab4.Visible = True
                    End If
                    'RadCab5 Radio Button
                    If strPer5(intPercentageCounter) = "" Then
                        frmEdit.RadCab5.Visible = False
                    Else
                        frmEdit.RadCab5.Visible = True
                    End If
                    'RadCab7 Radio Button
                    If strPer7(intPercentageCounter) = "" Then
                        frmEdit.RadCab7.Visible = False
                    Else
                        frmEdit.RadCab7.Visible = True
                    End If
                    frmEdit.radCab1.Text = strPer1(intPercentageCounter)
                    frmEdit.radCab2.Text = strPer2(intPercentageCounter)
                    frmEdit.radCab3.Text = strPer3(intPercentageCounter)
                    frmEdit.RadCab4.Text = strPer4(intPercentageCounter)
                    frmEdit.RadCab5.Text = strPer5(intPercentageCounter)
                    frmEdit.RadCab7.Text = strPer7(intPercentageCounter)
                    frmEdit.radCab1.Checked = False
                    frmEdit.radCab2.Checked = False
                    frmEdit.radCab3.Checked = False
                    frmEdit.RadCab4.Checked = False
                    frmEdit.RadCab5.Checked = False
                    frmEdit.RadCab7.Checked = False
                    ' Setting dudCab to the row's name moves it off "End of List", so the next
                    ' dgvCab click is refused until the cursor returns to "End of List".
                    dudCab.Text = strCablist(intPercentageCounter)
                    Exit Sub
                End If
                intPercentageCounter = intPercentageCounter + 1
                intLoopCounter = intLoopCounter + 1
            End While
        End If
    End Sub

End Class
