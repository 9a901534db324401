<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPageList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPageList))
        Me.lstVuProducts = New System.Windows.Forms.ListView()
        Me.cmbProduct = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblProdCount = New System.Windows.Forms.Label()
        Me.LblProgress = New System.Windows.Forms.Label()
        Me.dlgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.progDiscounts = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'lstVuProducts
        '
        Me.lstVuProducts.HideSelection = False
        Me.lstVuProducts.Location = New System.Drawing.Point(5, 12)
        Me.lstVuProducts.Name = "lstVuProducts"
        Me.lstVuProducts.Size = New System.Drawing.Size(686, 237)
        Me.lstVuProducts.TabIndex = 0
        Me.lstVuProducts.UseCompatibleStateImageBehavior = False
        '
        'cmbProduct
        '
        Me.cmbProduct.FormattingEnabled = True
        Me.cmbProduct.Location = New System.Drawing.Point(62, 254)
        Me.cmbProduct.Name = "cmbProduct"
        Me.cmbProduct.Size = New System.Drawing.Size(239, 21)
        Me.cmbProduct.TabIndex = 1
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(592, 252)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 23)
        Me.Button1.TabIndex = 2
        Me.Button1.Text = "Export to Excel"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 257)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Product:"
        '
        'lblProdCount
        '
        Me.lblProdCount.AutoSize = True
        Me.lblProdCount.Location = New System.Drawing.Point(307, 257)
        Me.lblProdCount.Name = "lblProdCount"
        Me.lblProdCount.Size = New System.Drawing.Size(0, 13)
        Me.lblProdCount.TabIndex = 4
        '
        'LblProgress
        '
        Me.LblProgress.AutoSize = True
        Me.LblProgress.Location = New System.Drawing.Point(441, 283)
        Me.LblProgress.Name = "LblProgress"
        Me.LblProgress.Size = New System.Drawing.Size(0, 13)
        Me.LblProgress.TabIndex = 5
        '
        'progDiscounts
        '
        Me.progDiscounts.Location = New System.Drawing.Point(435, 254)
        Me.progDiscounts.Name = "progDiscounts"
        Me.progDiscounts.Size = New System.Drawing.Size(133, 21)
        Me.progDiscounts.TabIndex = 6
        Me.progDiscounts.Visible = False
        '
        'frmPageList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(696, 305)
        Me.Controls.Add(Me.progDiscounts)
        Me.Controls.Add(Me.LblProgress)
        Me.Controls.Add(Me.lblProdCount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmbProduct)
        Me.Controls.Add(Me.lstVuProducts)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPageList"
        Me.Text = "Form9"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstVuProducts As System.Windows.Forms.ListView
    Friend WithEvents cmbProduct As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProdCount As System.Windows.Forms.Label
    Friend WithEvents LblProgress As System.Windows.Forms.Label
    Friend WithEvents dlgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents progDiscounts As System.Windows.Forms.ProgressBar
End Class
