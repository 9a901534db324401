<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuth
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUid = New System.Windows.Forms.TextBox()
        Me.txtSessionId = New System.Windows.Forms.TextBox()
        Me.txtScope = New System.Windows.Forms.TextBox()
        Me.txtExpire = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtToken = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtShiptoToken = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtContactToken = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtCustToken = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPricFamToken = New System.Windows.Forms.TextBox()
        Me.txtAuthDatabase = New System.Windows.Forms.TextBox()
        Me.txtConsumer = New System.Windows.Forms.TextBox()
        Me.txtV2CusShp2Key = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblV2MultiKey = New System.Windows.Forms.Label()
        Me.txtSPPtoken = New System.Windows.Forms.TextBox()
        Me.txtlV2MultiKey = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtDiscGrpToken = New System.Windows.Forms.TextBox()
        Me.txtV2SalesRepKey = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtV2DiscGrp = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtV2Customer = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtV2Family = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSPPKey = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtConsumerKey = New System.Windows.Forms.TextBox()
        Me.txt500Errors = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtMultiToken = New System.Windows.Forms.TextBox()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtUid)
        Me.GroupBox2.Controls.Add(Me.txtSessionId)
        Me.GroupBox2.Controls.Add(Me.txtScope)
        Me.GroupBox2.Controls.Add(Me.txtExpire)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 203)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(339, 143)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Session Details"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(4, 111)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 17)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Consumer Uid"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Session Id"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Scope"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Expires In"
        '
        'txtUid
        '
        Me.txtUid.Enabled = False
        Me.txtUid.Location = New System.Drawing.Point(84, 14)
        Me.txtUid.Name = "txtUid"
        Me.txtUid.Size = New System.Drawing.Size(239, 20)
        Me.txtUid.TabIndex = 0
        '
        'txtSessionId
        '
        Me.txtSessionId.Enabled = False
        Me.txtSessionId.Location = New System.Drawing.Point(84, 40)
        Me.txtSessionId.Name = "txtSessionId"
        Me.txtSessionId.Size = New System.Drawing.Size(239, 20)
        Me.txtSessionId.TabIndex = 1
        '
        'txtScope
        '
        Me.txtScope.Enabled = False
        Me.txtScope.Location = New System.Drawing.Point(84, 66)
        Me.txtScope.Name = "txtScope"
        Me.txtScope.Size = New System.Drawing.Size(239, 20)
        Me.txtScope.TabIndex = 2
        '
        'txtExpire
        '
        Me.txtExpire.Enabled = False
        Me.txtExpire.Location = New System.Drawing.Point(84, 92)
        Me.txtExpire.Name = "txtExpire"
        Me.txtExpire.Size = New System.Drawing.Size(239, 20)
        Me.txtExpire.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 137)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "AccessToken"
        '
        'txtToken
        '
        Me.txtToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtToken.Location = New System.Drawing.Point(9, 153)
        Me.txtToken.Multiline = True
        Me.txtToken.Name = "txtToken"
        Me.txtToken.Size = New System.Drawing.Size(149, 26)
        Me.txtToken.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtMultiToken)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.txtShiptoToken)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtContactToken)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtCustToken)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtPricFamToken)
        Me.GroupBox1.Controls.Add(Me.txtAuthDatabase)
        Me.GroupBox1.Controls.Add(Me.txtConsumer)
        Me.GroupBox1.Controls.Add(Me.txtV2CusShp2Key)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblV2MultiKey)
        Me.GroupBox1.Controls.Add(Me.txtSPPtoken)
        Me.GroupBox1.Controls.Add(Me.txtlV2MultiKey)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtDiscGrpToken)
        Me.GroupBox1.Controls.Add(Me.txtV2SalesRepKey)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtV2DiscGrp)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtToken)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtV2Customer)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtV2Family)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtSPPKey)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtConsumerKey)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(642, 185)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enter Authentication Detail"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(347, 47)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(118, 13)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "Customer Shipto Token"
        '
        'txtShiptoToken
        '
        Me.txtShiptoToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtShiptoToken.Location = New System.Drawing.Point(347, 63)
        Me.txtShiptoToken.Multiline = True
        Me.txtShiptoToken.Name = "txtShiptoToken"
        Me.txtShiptoToken.Size = New System.Drawing.Size(121, 26)
        Me.txtShiptoToken.TabIndex = 40
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(347, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Sales Rep Token"
        '
        'txtContactToken
        '
        Me.txtContactToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtContactToken.Location = New System.Drawing.Point(347, 108)
        Me.txtContactToken.Multiline = True
        Me.txtContactToken.Name = "txtContactToken"
        Me.txtContactToken.Size = New System.Drawing.Size(121, 26)
        Me.txtContactToken.TabIndex = 38
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(474, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(85, 13)
        Me.Label10.TabIndex = 37
        Me.Label10.Text = "Customer Token"
        '
        'txtCustToken
        '
        Me.txtCustToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustToken.Location = New System.Drawing.Point(474, 108)
        Me.txtCustToken.Multiline = True
        Me.txtCustToken.Name = "txtCustToken"
        Me.txtCustToken.Size = New System.Drawing.Size(149, 26)
        Me.txtCustToken.TabIndex = 36
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(319, 137)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(97, 13)
        Me.Label21.TabIndex = 15
        Me.Label21.Text = "Price Family Token"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(176, 68)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(81, 13)
        Me.Label16.TabIndex = 35
        Me.Label16.Text = "V2CusShp2Key"
        '
        'txtPricFamToken
        '
        Me.txtPricFamToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPricFamToken.Location = New System.Drawing.Point(319, 153)
        Me.txtPricFamToken.Multiline = True
        Me.txtPricFamToken.Name = "txtPricFamToken"
        Me.txtPricFamToken.Size = New System.Drawing.Size(149, 26)
        Me.txtPricFamToken.TabIndex = 14
        '
        'txtAuthDatabase
        '
        Me.txtAuthDatabase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAuthDatabase.Location = New System.Drawing.Point(260, 13)
        Me.txtAuthDatabase.Name = "txtAuthDatabase"
        Me.txtAuthDatabase.Size = New System.Drawing.Size(80, 20)
        Me.txtAuthDatabase.TabIndex = 16
        '
        'txtConsumer
        '
        Me.txtConsumer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                        Or System.Windows.Forms.AnchorStyles.Left) _
                        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtConsumer.Location = New System.Drawing.Point(84, 13)
        Me.txtConsumer.Name = "txtConsumer"
        Me.txtConsumer.Size = New System.Drawing.Size(88, 20)
        Me.txtConsumer.TabIndex = 9
        '
        'txtV2CusShp2Key
        '
        Me.txtV2CusShp2Key.Location = New System.Drawing.Point(260, 63)
        Me.txtV2CusShp2Key.Name = "txtV2CusShp2Key"
        Me.txtV2CusShp2Key.Size = New System.Drawing.Size(81, 20)
        Me.txtV2CusShp2Key.TabIndex = 34
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Consumer"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(164, 138)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 13)
        Me.Label20.TabIndex = 13
        Me.Label20.Text = "SPP Token"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(182, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(53, 13)
        Me.Label8.TabIndex = 17
        Me.Label8.Text = "Database"
        '
        'lblV2MultiKey
        '
        Me.lblV2MultiKey.AutoSize = True
        Me.lblV2MultiKey.Location = New System.Drawing.Point(183, 42)
        Me.lblV2MultiKey.Name = "lblV2MultiKey"
        Me.lblV2MultiKey.Size = New System.Drawing.Size(60, 13)
        Me.lblV2MultiKey.TabIndex = 33
        Me.lblV2MultiKey.Text = "V2MultiKey"
        '
        'txtSPPtoken
        '
        Me.txtSPPtoken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSPPtoken.Location = New System.Drawing.Point(164, 153)
        Me.txtSPPtoken.Multiline = True
        Me.txtSPPtoken.Name = "txtSPPtoken"
        Me.txtSPPtoken.Size = New System.Drawing.Size(149, 26)
        Me.txtSPPtoken.TabIndex = 9
        '
        'txtlV2MultiKey
        '
        Me.txtlV2MultiKey.Location = New System.Drawing.Point(260, 39)
        Me.txtlV2MultiKey.Name = "txtlV2MultiKey"
        Me.txtlV2MultiKey.Size = New System.Drawing.Size(81, 20)
        Me.txtlV2MultiKey.TabIndex = 32
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(474, 137)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(94, 13)
        Me.Label19.TabIndex = 12
        Me.Label19.Text = "Disc Group Token"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(183, 117)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(72, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "V2SlsRepKey"
        '
        'txtDiscGrpToken
        '
        Me.txtDiscGrpToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDiscGrpToken.Location = New System.Drawing.Point(474, 153)
        Me.txtDiscGrpToken.Multiline = True
        Me.txtDiscGrpToken.Name = "txtDiscGrpToken"
        Me.txtDiscGrpToken.Size = New System.Drawing.Size(149, 26)
        Me.txtDiscGrpToken.TabIndex = 11
        '
        'txtV2SalesRepKey
        '
        Me.txtV2SalesRepKey.Location = New System.Drawing.Point(260, 114)
        Me.txtV2SalesRepKey.Name = "txtV2SalesRepKey"
        Me.txtV2SalesRepKey.Size = New System.Drawing.Size(81, 20)
        Me.txtV2SalesRepKey.TabIndex = 30
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(183, 92)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 13)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "V2DisGrpKey"
        '
        'txtV2DiscGrp
        '
        Me.txtV2DiscGrp.Location = New System.Drawing.Point(260, 88)
        Me.txtV2DiscGrp.Name = "txtV2DiscGrp"
        Me.txtV2DiscGrp.Size = New System.Drawing.Size(81, 20)
        Me.txtV2DiscGrp.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(9, 117)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "V2Cust Key"
        '
        'txtV2Customer
        '
        Me.txtV2Customer.Location = New System.Drawing.Point(84, 114)
        Me.txtV2Customer.Name = "txtV2Customer"
        Me.txtV2Customer.Size = New System.Drawing.Size(85, 20)
        Me.txtV2Customer.TabIndex = 26
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 92)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "V2Family Key"
        '
        'txtV2Family
        '
        Me.txtV2Family.Location = New System.Drawing.Point(84, 88)
        Me.txtV2Family.Name = "txtV2Family"
        Me.txtV2Family.Size = New System.Drawing.Size(85, 20)
        Me.txtV2Family.TabIndex = 24
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "V2SPP Key"
        '
        'txtSPPKey
        '
        Me.txtSPPKey.Location = New System.Drawing.Point(84, 63)
        Me.txtSPPKey.Name = "txtSPPKey"
        Me.txtSPPKey.Size = New System.Drawing.Size(89, 20)
        Me.txtSPPKey.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Gneral Key"
        '
        'txtConsumerKey
        '
        Me.txtConsumerKey.Location = New System.Drawing.Point(84, 39)
        Me.txtConsumerKey.Name = "txtConsumerKey"
        Me.txtConsumerKey.Size = New System.Drawing.Size(89, 20)
        Me.txtConsumerKey.TabIndex = 10
        '
        'txt500Errors
        '
        Me.txt500Errors.Location = New System.Drawing.Point(352, 212)
        Me.txt500Errors.Multiline = True
        Me.txt500Errors.Name = "txt500Errors"
        Me.txt500Errors.Size = New System.Drawing.Size(302, 134)
        Me.txt500Errors.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(474, 47)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(63, 13)
        Me.Label17.TabIndex = 43
        Me.Label17.Text = "Multi Token"
        '
        'txtMultiToken
        '
        Me.txtMultiToken.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMultiToken.Location = New System.Drawing.Point(474, 63)
        Me.txtMultiToken.Multiline = True
        Me.txtMultiToken.Name = "txtMultiToken"
        Me.txtMultiToken.Size = New System.Drawing.Size(149, 26)
        Me.txtMultiToken.TabIndex = 42
        '
        'frmAuth
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(677, 357)
        Me.Controls.Add(Me.txt500Errors)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmAuth"
        Me.Text = "Form8"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnSave As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents txtUid As TextBox
    Friend WithEvents txtSessionId As TextBox
    Friend WithEvents txtToken As TextBox
    Friend WithEvents txtScope As TextBox
    Friend WithEvents txtExpire As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label8 As Label
    Friend WithEvents txtAuthDatabase As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents txtConsumer As TextBox
    Friend WithEvents txtConsumerKey As TextBox
    Friend WithEvents txt500Errors As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents txtSPPKey As TextBox
    Friend WithEvents txtSPPtoken As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtV2Customer As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents txtV2Family As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents txtV2CusShp2Key As TextBox
    Friend WithEvents lblV2MultiKey As Label
    Friend WithEvents txtlV2MultiKey As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents txtV2SalesRepKey As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtV2DiscGrp As TextBox
    Friend WithEvents txtDiscGrpToken As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents txtPricFamToken As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtCustToken As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtContactToken As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents txtShiptoToken As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents txtMultiToken As TextBox
End Class
