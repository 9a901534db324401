<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.radCab1 = New System.Windows.Forms.RadioButton()
        Me.radCab2 = New System.Windows.Forms.RadioButton()
        Me.radCab3 = New System.Windows.Forms.RadioButton()
        Me.RadCab4 = New System.Windows.Forms.RadioButton()
        Me.RadCab5 = New System.Windows.Forms.RadioButton()
        Me.RadCab7 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'radCab1
        '
        Me.radCab1.AutoSize = True
        Me.radCab1.Location = New System.Drawing.Point(12, 12)
        Me.radCab1.Size = New System.Drawing.Size(45, 17)
        Me.radCab1.Name = "radCab1"
        Me.radCab1.TabIndex = 0
        '
        'radCab2
        '
        Me.radCab2.AutoSize = True
        Me.radCab2.Location = New System.Drawing.Point(12, 35)
        Me.radCab2.Size = New System.Drawing.Size(45, 17)
        Me.radCab2.Name = "radCab2"
        Me.radCab2.TabIndex = 1
        '
        'radCab3
        '
        Me.radCab3.AutoSize = True
        Me.radCab3.Location = New System.Drawing.Point(12, 58)
        Me.radCab3.Size = New System.Drawing.Size(45, 17)
        Me.radCab3.Name = "radCab3"
        Me.radCab3.TabIndex = 2
        '
        'RadCab4
        '
        Me.RadCab4.AutoSize = True
        Me.RadCab4.Location = New System.Drawing.Point(12, 81)
        Me.RadCab4.Size = New System.Drawing.Size(45, 17)
        Me.RadCab4.Name = "RadCab4"
        Me.RadCab4.TabIndex = 3
        '
        'RadCab5
        '
        Me.RadCab5.AutoSize = True
        Me.RadCab5.Location = New System.Drawing.Point(12, 104)
        Me.RadCab5.Size = New System.Drawing.Size(45, 17)
        Me.RadCab5.Name = "RadCab5"
        Me.RadCab5.TabIndex = 4
        '
        'RadCab7
        '
        Me.RadCab7.AutoSize = True
        Me.RadCab7.Location = New System.Drawing.Point(12, 127)
        Me.RadCab7.Size = New System.Drawing.Size(45, 17)
        Me.RadCab7.Name = "RadCab7"
        Me.RadCab7.TabIndex = 5
        '
        'frmEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(250, 155)
        Me.Controls.Add(Me.RadCab7)
        Me.Controls.Add(Me.RadCab5)
        Me.Controls.Add(Me.RadCab4)
        Me.Controls.Add(Me.radCab3)
        Me.Controls.Add(Me.radCab2)
        Me.Controls.Add(Me.radCab1)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Name = "frmEdit"
        Me.Text = ""
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents radCab1 As System.Windows.Forms.RadioButton
    Friend WithEvents radCab2 As System.Windows.Forms.RadioButton
    Friend WithEvents radCab3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadCab4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadCab5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadCab7 As System.Windows.Forms.RadioButton
End Class
