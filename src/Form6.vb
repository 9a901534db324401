''' <summary>
''' Lets the user pick one of two special nets. Checking either radio button copies the net in its
''' label into Form1's shared field, shows that net and the change button on Form1, and closes this
''' form. Closing always clears Form1's plumbing-question flag, and a choice sets it again.
''' </summary>
Public Class Form6

    Private Sub radSpNet1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSpNet1.CheckedChanged

        If radSpNet1.Checked = True Then

            ' The label's text becomes the net code, so this label must hold the net value itself.
            Form1.mstrSpecialNet = Label12.Text

            Form1.lblPlbgSpNet.Text = Form1.mstrSpecialNet

            Form1.lblPlbgSpNet.Text = "Sp Net " & Form1.mstrSpecialNet & " is active for this customer."
            Form1.lblPlbgSpNet.Visible = True
            Form1.btnSpNetChg.Visible = True
            Me.Close()

            ' This runs after Close, whose FormClosed handler clears this flag.
            Form1.mbolPlumbQuestion = True

        End If

    End Sub

    Private Sub radSpNet2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radSpNet2.CheckedChanged

        If radSpNet2.Checked = True Then

            Form1.mstrSpecialNet = Label13.Text

            Form1.lblPlbgSpNet.Text = Form1.mstrSpecialNet

            Form1.lblPlbgSpNet.Text = "Sp Net " & Form1.mstrSpecialNet & " is active for this customer."
            Form1.lblPlbgSpNet.Visible = True
            Form1.btnSpNetChg.Visible = True
            Me.Close()

            Form1.mbolPlumbQuestion = True

        End If

    End Sub

    Private Sub Form6_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing without a choice leaves the flag false.
        Form1.mbolPlumbQuestion = False

    End Sub

    Private Sub Form6_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
