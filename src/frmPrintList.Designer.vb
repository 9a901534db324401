<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintList))
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.btnPrintList = New System.Windows.Forms.Button()
        Me.btnPrintFormPreview = New System.Windows.Forms.Button()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListView2
        '
        Me.ListView2.Location = New System.Drawing.Point(12, 12)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(353, 197)
        Me.ListView2.TabIndex = 31
        Me.ListView2.UseCompatibleStateImageBehavior = False
        '
        'btnPrintList
        '
        Me.btnPrintList.Location = New System.Drawing.Point(132, 215)
        Me.btnPrintList.Name = "btnPrintList"
        Me.btnPrintList.Size = New System.Drawing.Size(75, 23)
        Me.btnPrintList.TabIndex = 32
        Me.btnPrintList.Text = "&Print"
        Me.btnPrintList.UseVisualStyleBackColor = True
        '
        'btnPrintFormPreview
        '
        Me.btnPrintFormPreview.Location = New System.Drawing.Point(43, 215)
        Me.btnPrintFormPreview.Name = "btnPrintFormPreview"
        Me.btnPrintFormPreview.Size = New System.Drawing.Size(83, 23)
        Me.btnPrintFormPreview.TabIndex = 33
        Me.btnPrintFormPreview.Text = "Print P&review"
        Me.btnPrintFormPreview.UseVisualStyleBackColor = True
        '
        'PrintDocument1
        '
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(213, 215)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(109, 23)
        Me.btnRemove.TabIndex = 34
        Me.btnRemove.Text = "Remove Selected"
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'frmPrintList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 245)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnPrintFormPreview)
        Me.Controls.Add(Me.btnPrintList)
        Me.Controls.Add(Me.ListView2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPrintList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Matrix List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView2 As System.Windows.Forms.ListView
    Friend WithEvents btnPrintList As System.Windows.Forms.Button
    Friend WithEvents btnPrintFormPreview As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnRemove As System.Windows.Forms.Button
End Class
