Public Class frmTMEdit
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Every field must be filled, including the SMTP boxes that stay hidden until chkServer is
        ' checked. VB's Or does not short-circuit, so every Text test runs, and one empty box
        ' blocks the save.
        If cmbTMAccount.Text = "" Or txtTMName.Text = "" Or txtTMAddress.Text = "" Or txtTMCity.Text = "" Or txtTMState.Text = "" Or txtTMZip.Text = "" Or txtTMEmail.Text = "" Or txtTMPhone.Text = "" Or txtSMTPHost.Text = "" Or txtSMTPUser.Text = "" Or txtSMTPPassword.Text = "" Or txtPort.Text = "" Or txtSMTPFrom.Text = "" Then
            MsgBox("Please enter information in all fields", MsgBoxStyle.Critical, "Form Incomplete")
            ' This triggers Form1's settings button after the warning, then leaves without
            ' touching the file.
            Form1.btnSettings.PerformClick()
            Exit Sub
        Else
            ' The DialogResult is kept as an Integer, which still compares directly against the
            ' DialogResult members below.
            Dim intResult As Integer = MessageBox.Show("This will remove any percentages changed this session" & Chr(13) & "Are you sure you would like to do this?", "Warning!", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            ' Cancel and No both leave without saving.
            Select Case intResult
                Case DialogResult.Cancel
                    Exit Sub
                Case DialogResult.No
                    Exit Sub
                Case DialogResult.Yes
                    ' Output mode creates or truncates source_7.pmx in the working directory, so
                    ' the earlier contents are fully replaced rather than appended to.
                    FileOpen(1, "source_7.pmx", OpenMode.Output)

                    ' Write puts each value in quotes, separated by commas, in this fixed order.
                    ' Anything reading the file must take the fields in the same order, and the
                    ' account is always stored in upper case.
                    Write(1, UCase(cmbTMAccount.Text))
                    Write(1, txtTMName.Text)
                    Write(1, txtTMAddress.Text)
                    Write(1, txtTMCity.Text)
                    Write(1, txtTMState.Text)
                    Write(1, txtTMZip.Text)
                    Write(1, txtTMEmail.Text)
                    Write(1, txtTMPhone.Text)
                    Write(1, txtSMTPHost.Text)
                    Write(1, txtSMTPUser.Text)
                    ' The password is encrypted with DPAPI for the current Windows user, with no
                    ' extra entropy, then Base64-encoded so it can be written as text. Only that
                    ' same user account can unprotect it.
                    Write(1, Convert.ToBase64String(System.Security.Cryptography.ProtectedData.Protect(System.Text.Encoding.UTF8.GetBytes(txtSMTPPassword.Text), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser)))
                    Write(1, txtPort.Text)
                    Write(1, txtSMTPFrom.Text)


                    ' The file is closed before the restart so all of its contents are flushed to
                    ' disk first.
                    FileClose(1)
                    Me.Hide()
                    ' Restart ends this instance and launches a new one, so the saved values are
                    ' not pushed into any open forms.
                    Application.Restart()
            End Select
        End If

        Exit Sub



    End Sub

    Private Sub chkServer_CheckedChanged(sender As Object, e As EventArgs) Handles chkServer.CheckedChanged
        ' The SMTP inputs and their labels are shown or hidden together. Hiding them keeps their
        ' text, and the save still requires every one of those boxes.
        Select Case chkServer.Checked
            Case True
                txtSMTPHost.Visible = True
                txtSMTPPassword.Visible = True
                txtSMTPUser.Visible = True
                txtPort.Visible = True
                txtSMTPFrom.Visible = True
                Label9.Visible = True
                Label10.Visible = True
                Label11.Visible = True
                Label12.Visible = True
                Label13.Visible = True
                Label14.Visible = True
                TextBox1.Visible = True
            Case Else
                txtSMTPHost.Visible = False
                txtSMTPPassword.Visible = False
                txtSMTPUser.Visible = False
                txtPort.Visible = False
                txtSMTPFrom.Visible = False
                Label9.Visible = False
                Label10.Visible = False
                Label11.Visible = False
                Label12.Visible = False
                Label13.Visible = False
                Label14.Visible = False
                TextBox1.Visible = False
        End Select
    End Sub

    Private Sub frmTMEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The SMTP inputs start hidden and appear only once chkServer raises CheckedChanged with
        ' Checked set to True.
        txtSMTPHost.Visible = False
        txtSMTPPassword.Visible = False
        txtSMTPUser.Visible = False
        txtPort.Visible = False
        txtSMTPFrom.Visible = False
        Label9.Visible = False
        Label10.Visible = False
        Label11.Visible = False
        Label12.Visible = False
        Label13.Visible = False
        Me.TopMost = True
        Button1.Focus()
    End Sub

    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click
        Form1.show_matrix_sheet()
    End Sub

    Private Sub btnAuth_Click(sender As Object, e As EventArgs) Handles btnAuth.Click
        frmAuth.Show()
    End Sub

    Private Sub cmbTMName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTMAccount.SelectedIndexChanged
        ' IDs, first names and last names are parallel arrays sharing the index i. With no match,
        ' the name is left unchanged; with duplicate IDs, the last match wins.
        For i = 0 To Form1.mstrSalesRepID.Length - 1
            If cmbTMAccount.Text = Form1.mstrSalesRepID(i) Then
                txtTMName.Text = Form1.mstrSalesRepFirst(i) & " " & Form1.mstrSalesRepLast(i)
            End If
        Next
    End Sub

    Private Sub cmbTMAccount_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTMAccount.SelectedIndexChanged
        Exit Sub
    End Sub
End Class
