<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.radSpDummy = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.radSpNet1 = New System.Windows.Forms.RadioButton()
        Me.radSpNet2 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.radSpDummy)
        Me.GroupBox9.Controls.Add(Me.Label1)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.radSpNet1)
        Me.GroupBox9.Controls.Add(Me.radSpNet2)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(401, 60)
        Me.GroupBox9.TabIndex = 16
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Plumbing Special Net Options"
        '
        'radSpDummy
        '
        Me.radSpDummy.AutoSize = True
        Me.radSpDummy.Checked = True
        Me.radSpDummy.Location = New System.Drawing.Point(280, 33)
        Me.radSpDummy.Name = "radSpDummy"
        Me.radSpDummy.Size = New System.Drawing.Size(14, 13)
        Me.radSpDummy.TabIndex = 12
        Me.radSpDummy.TabStop = True
        Me.radSpDummy.UseVisualStyleBackColor = True
        Me.radSpDummy.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Plese select your Plumbing  Special Net Catagory:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(277, 13)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(52, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "All Others"
        '
        'radSpNet1
        '
        Me.radSpNet1.AutoSize = True
        Me.radSpNet1.Location = New System.Drawing.Point(300, 33)
        Me.radSpNet1.Name = "radSpNet1"
        Me.radSpNet1.Size = New System.Drawing.Size(14, 13)
        Me.radSpNet1.TabIndex = 2
        Me.radSpNet1.UseVisualStyleBackColor = True
        '
        'radSpNet2
        '
        Me.radSpNet2.AutoSize = True
        Me.radSpNet2.Location = New System.Drawing.Point(362, 33)
        Me.radSpNet2.Name = "radSpNet2"
        Me.radSpNet2.Size = New System.Drawing.Size(14, 13)
        Me.radSpNet2.TabIndex = 3
        Me.radSpNet2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(348, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(45, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Plumber"
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(425, 89)
        Me.Controls.Add(Me.GroupBox9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Specal Net"
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents radSpNet1 As System.Windows.Forms.RadioButton
    Friend WithEvents radSpNet2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents radSpDummy As System.Windows.Forms.RadioButton
End Class
