<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRestrict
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
        Me.chkGreenForest = New System.Windows.Forms.CheckBox()
        Me.chkHomecrest = New System.Windows.Forms.CheckBox()
        Me.chkKitchenCraft = New System.Windows.Forms.CheckBox()
        Me.chkKitchenKompact = New System.Windows.Forms.CheckBox()
        Me.chkOmega = New System.Windows.Forms.CheckBox()
        Me.chkRiverRun = New System.Windows.Forms.CheckBox()
        Me.chkSmart = New System.Windows.Forms.CheckBox()
        Me.chkTRU = New System.Windows.Forms.CheckBox()
        Me.chkWoodland = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkGreenForest
        '
        Me.chkGreenForest.AutoSize = True
        Me.chkGreenForest.Location = New System.Drawing.Point(12, 12)
        Me.chkGreenForest.Size = New System.Drawing.Size(120, 17)
        Me.chkGreenForest.Text = "Green Forest"
        Me.chkGreenForest.Name = "chkGreenForest"
        Me.chkGreenForest.TabIndex = 0
        '
        'chkHomecrest
        '
        Me.chkHomecrest.AutoSize = True
        Me.chkHomecrest.Location = New System.Drawing.Point(12, 35)
        Me.chkHomecrest.Size = New System.Drawing.Size(120, 17)
        Me.chkHomecrest.Text = "Homecrest"
        Me.chkHomecrest.Name = "chkHomecrest"
        Me.chkHomecrest.TabIndex = 1
        '
        'chkKitchenCraft
        '
        Me.chkKitchenCraft.AutoSize = True
        Me.chkKitchenCraft.Location = New System.Drawing.Point(12, 58)
        Me.chkKitchenCraft.Size = New System.Drawing.Size(120, 17)
        Me.chkKitchenCraft.Text = "KitchenCraft"
        Me.chkKitchenCraft.Name = "chkKitchenCraft"
        Me.chkKitchenCraft.TabIndex = 2
        '
        'chkKitchenKompact
        '
        Me.chkKitchenKompact.AutoSize = True
        Me.chkKitchenKompact.Location = New System.Drawing.Point(12, 81)
        Me.chkKitchenKompact.Size = New System.Drawing.Size(120, 17)
        Me.chkKitchenKompact.Text = "Kitchen Kompact"
        Me.chkKitchenKompact.Name = "chkKitchenKompact"
        Me.chkKitchenKompact.TabIndex = 3
        '
        'chkOmega
        '
        Me.chkOmega.AutoSize = True
        Me.chkOmega.Location = New System.Drawing.Point(12, 104)
        Me.chkOmega.Size = New System.Drawing.Size(120, 17)
        Me.chkOmega.Text = "Omega"
        Me.chkOmega.Name = "chkOmega"
        Me.chkOmega.TabIndex = 4
        '
        'chkRiverRun
        '
        Me.chkRiverRun.AutoSize = True
        Me.chkRiverRun.Location = New System.Drawing.Point(12, 127)
        Me.chkRiverRun.Size = New System.Drawing.Size(120, 17)
        Me.chkRiverRun.Text = "River Run"
        Me.chkRiverRun.Name = "chkRiverRun"
        Me.chkRiverRun.TabIndex = 5
        '
        'chkSmart
        '
        Me.chkSmart.AutoSize = True
        Me.chkSmart.Location = New System.Drawing.Point(12, 150)
        Me.chkSmart.Size = New System.Drawing.Size(120, 17)
        Me.chkSmart.Text = "Smart"
        Me.chkSmart.Name = "chkSmart"
        Me.chkSmart.TabIndex = 6
        '
        'chkTRU
        '
        Me.chkTRU.AutoSize = True
        Me.chkTRU.Location = New System.Drawing.Point(12, 173)
        Me.chkTRU.Size = New System.Drawing.Size(120, 17)
        Me.chkTRU.Text = "TRU"
        Me.chkTRU.Name = "chkTRU"
        Me.chkTRU.TabIndex = 7
        '
        'chkWoodland
        '
        Me.chkWoodland.AutoSize = True
        Me.chkWoodland.Location = New System.Drawing.Point(12, 196)
        Me.chkWoodland.Size = New System.Drawing.Size(120, 17)
        Me.chkWoodland.Text = "Woodland"
        Me.chkWoodland.Name = "chkWoodland"
        Me.chkWoodland.TabIndex = 8
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 219)
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.Text = "Submit"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 9
        '
        'frmRestrict
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(180, 255)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkWoodland)
        Me.Controls.Add(Me.chkTRU)
        Me.Controls.Add(Me.chkSmart)
        Me.Controls.Add(Me.chkRiverRun)
        Me.Controls.Add(Me.chkOmega)
        Me.Controls.Add(Me.chkKitchenKompact)
        Me.Controls.Add(Me.chkKitchenCraft)
        Me.Controls.Add(Me.chkHomecrest)
        Me.Controls.Add(Me.chkGreenForest)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.Name = "frmRestrict"
        Me.Text = "Restrict Product Lines"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkGreenForest As System.Windows.Forms.CheckBox
    Friend WithEvents chkHomecrest As System.Windows.Forms.CheckBox
    Friend WithEvents chkKitchenCraft As System.Windows.Forms.CheckBox
    Friend WithEvents chkKitchenKompact As System.Windows.Forms.CheckBox
    Friend WithEvents chkOmega As System.Windows.Forms.CheckBox
    Friend WithEvents chkRiverRun As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmart As System.Windows.Forms.CheckBox
    Friend WithEvents chkTRU As System.Windows.Forms.CheckBox
    Friend WithEvents chkWoodland As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
