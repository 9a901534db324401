Imports P = WindowsApplication1.My.MyProject

''' <summary>
''' The process tests start the program through this (mono Tests.exe script) in their own folder,
''' for the jobs that end in End or Application.Restart. A restarted run takes the program's start
''' and writes the rep's name it shows to restarted.txt.
''' </summary>
Public Module Driver
    Public Sub Main(ByVal args As String())
        answer_dialogs()
        Dim restarted = File.Exists("runs.txt")
        File.AppendAllText("runs.txt", "run" & vbLf)
        Dim form1 = P.Forms.Form1
        form1.Show()
        pump()
        If restarted Then
            File.WriteAllText("restarted.txt", form1.lblTMName.Text)
        ElseIf args(0) = "save-settings" Then
            Dim edit = P.Forms.frmTMEdit
            edit.cmbTMAccount.Text = "1001"
            edit.txtTMName.Text = "Pat Rivera"
            edit.txtTMAddress.Text = "1 Main St"
            edit.txtTMCity.Text = "Portland"
            edit.txtTMState.Text = "ME"
            edit.txtTMZip.Text = "04101"
            edit.txtTMEmail.Text = "pat@distributor.example"
            edit.txtTMPhone.Text = "207-555-0100"
            Answers.Enqueue(DialogResult.Yes)
            edit.Button1.PerformClick()
        ElseIf args(0) = "reset" Then
            Answers.Enqueue(DialogResult.Yes)
            form1.btnReset.PerformClick()
        End If
        pump()
    End Sub
End Module
