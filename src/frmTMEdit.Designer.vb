<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTMEdit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTMEdit))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmbTMAccount = New System.Windows.Forms.ComboBox()
        Me.txtTMName = New System.Windows.Forms.TextBox()
        Me.txtTMAddress = New System.Windows.Forms.TextBox()
        Me.txtTMCity = New System.Windows.Forms.TextBox()
        Me.txtTMState = New System.Windows.Forms.TextBox()
        Me.txtTMZip = New System.Windows.Forms.TextBox()
        Me.txtTMPhone = New System.Windows.Forms.TextBox()
        Me.txtTMEmail = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkServer = New System.Windows.Forms.CheckBox()
        Me.txtSMTPHost = New System.Windows.Forms.TextBox()
        Me.txtSMTPUser = New System.Windows.Forms.TextBox()
        Me.txtSMTPPassword = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPort = New System.Windows.Forms.TextBox()
        Me.txtSMTPFrom = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnAuth = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(272, 192)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(92, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "&Save Changes"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmbTMAccount
        '
        Me.cmbTMAccount.FormattingEnabled = True
        Me.cmbTMAccount.Location = New System.Drawing.Point(58, 16)
        Me.cmbTMAccount.Name = "cmbTMAccount"
        Me.cmbTMAccount.Size = New System.Drawing.Size(152, 21)
        Me.cmbTMAccount.TabIndex = 1
        '
        'txtTMName
        '
        Me.txtTMName.Location = New System.Drawing.Point(58, 42)
        Me.txtTMName.Name = "txtTMName"
        Me.txtTMName.Size = New System.Drawing.Size(152, 20)
        Me.txtTMName.TabIndex = 2
        '
        'txtTMAddress
        '
        Me.txtTMAddress.Location = New System.Drawing.Point(272, 16)
        Me.txtTMAddress.Name = "txtTMAddress"
        Me.txtTMAddress.Size = New System.Drawing.Size(164, 20)
        Me.txtTMAddress.TabIndex = 3
        '
        'txtTMCity
        '
        Me.txtTMCity.Location = New System.Drawing.Point(272, 42)
        Me.txtTMCity.Name = "txtTMCity"
        Me.txtTMCity.Size = New System.Drawing.Size(164, 20)
        Me.txtTMCity.TabIndex = 4
        '
        'txtTMState
        '
        Me.txtTMState.Location = New System.Drawing.Point(272, 68)
        Me.txtTMState.Name = "txtTMState"
        Me.txtTMState.Size = New System.Drawing.Size(164, 20)
        Me.txtTMState.TabIndex = 5
        '
        'txtTMZip
        '
        Me.txtTMZip.Location = New System.Drawing.Point(272, 94)
        Me.txtTMZip.Name = "txtTMZip"
        Me.txtTMZip.Size = New System.Drawing.Size(164, 20)
        Me.txtTMZip.TabIndex = 6
        '
        'txtTMPhone
        '
        Me.txtTMPhone.Location = New System.Drawing.Point(272, 120)
        Me.txtTMPhone.Name = "txtTMPhone"
        Me.txtTMPhone.Size = New System.Drawing.Size(164, 20)
        Me.txtTMPhone.TabIndex = 7
        '
        'txtTMEmail
        '
        Me.txtTMEmail.Location = New System.Drawing.Point(272, 146)
        Me.txtTMEmail.Name = "txtTMEmail"
        Me.txtTMEmail.Size = New System.Drawing.Size(164, 20)
        Me.txtTMEmail.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(2, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Sales ID:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Name:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(216, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Address:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(216, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "City:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(216, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "State:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(216, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Zip:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(216, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Phone:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(216, 149)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Email:"
        '
        'chkServer
        '
        Me.chkServer.AutoSize = True
        Me.chkServer.Location = New System.Drawing.Point(5, 67)
        Me.chkServer.Name = "chkServer"
        Me.chkServer.Size = New System.Drawing.Size(142, 17)
        Me.chkServer.TabIndex = 17
        Me.chkServer.Text = "Show Server Information"
        Me.chkServer.UseVisualStyleBackColor = True
        '
        'txtSMTPHost
        '
        Me.txtSMTPHost.Location = New System.Drawing.Point(58, 91)
        Me.txtSMTPHost.Name = "txtSMTPHost"
        Me.txtSMTPHost.Size = New System.Drawing.Size(152, 20)
        Me.txtSMTPHost.TabIndex = 18
        '
        'txtSMTPUser
        '
        Me.txtSMTPUser.Location = New System.Drawing.Point(58, 117)
        Me.txtSMTPUser.Name = "txtSMTPUser"
        Me.txtSMTPUser.Size = New System.Drawing.Size(152, 20)
        Me.txtSMTPUser.TabIndex = 19
        '
        'txtSMTPPassword
        '
        Me.txtSMTPPassword.Location = New System.Drawing.Point(58, 143)
        Me.txtSMTPPassword.Name = "txtSMTPPassword"
        Me.txtSMTPPassword.Size = New System.Drawing.Size(152, 20)
        Me.txtSMTPPassword.TabIndex = 20
        Me.txtSMTPPassword.UseSystemPasswordChar = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(2, 94)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Host:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 120)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "User:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(2, 146)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Password:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(2, 172)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Port:"
        '
        'txtPort
        '
        Me.txtPort.Location = New System.Drawing.Point(58, 169)
        Me.txtPort.Name = "txtPort"
        Me.txtPort.Size = New System.Drawing.Size(62, 20)
        Me.txtPort.TabIndex = 25
        '
        'txtSMTPFrom
        '
        Me.txtSMTPFrom.Location = New System.Drawing.Point(58, 195)
        Me.txtSMTPFrom.Name = "txtSMTPFrom"
        Me.txtSMTPFrom.Size = New System.Drawing.Size(152, 20)
        Me.txtSMTPFrom.TabIndex = 26
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(2, 198)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(55, 13)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Mail From:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(126, 172)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Admin"
        Me.Label14.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(165, 169)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.TabIndex = 29
        Me.TextBox1.Visible = False
        '
        'btnAuth
        '
        Me.btnAuth.Location = New System.Drawing.Point(397, 192)
        Me.btnAuth.Name = "btnAuth"
        Me.btnAuth.Size = New System.Drawing.Size(39, 23)
        Me.btnAuth.TabIndex = 30
        Me.btnAuth.Text = "Auth"
        Me.btnAuth.UseVisualStyleBackColor = True
        Me.btnAuth.Visible = False
        '
        'frmTMEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 231)
        Me.Controls.Add(Me.btnAuth)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtSMTPFrom)
        Me.Controls.Add(Me.txtPort)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtSMTPPassword)
        Me.Controls.Add(Me.txtSMTPUser)
        Me.Controls.Add(Me.txtSMTPHost)
        Me.Controls.Add(Me.chkServer)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTMEmail)
        Me.Controls.Add(Me.txtTMPhone)
        Me.Controls.Add(Me.txtTMZip)
        Me.Controls.Add(Me.txtTMState)
        Me.Controls.Add(Me.txtTMCity)
        Me.Controls.Add(Me.txtTMAddress)
        Me.Controls.Add(Me.txtTMName)
        Me.Controls.Add(Me.cmbTMAccount)
        Me.Controls.Add(Me.Button1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTMEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Edit Your Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents cmbTMAccount As ComboBox
    Friend WithEvents txtTMName As TextBox
    Friend WithEvents txtTMAddress As TextBox
    Friend WithEvents txtTMCity As TextBox
    Friend WithEvents txtTMState As TextBox
    Friend WithEvents txtTMZip As TextBox
    Friend WithEvents txtTMPhone As TextBox
    Friend WithEvents txtTMEmail As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents chkServer As CheckBox
    Friend WithEvents txtSMTPHost As TextBox
    Friend WithEvents txtSMTPUser As TextBox
    Friend WithEvents txtSMTPPassword As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtPort As TextBox
    Friend WithEvents txtSMTPFrom As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents btnAuth As Button
End Class
