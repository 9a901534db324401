Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.tbStrip = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblPageName = New System.Windows.Forms.Label()
        Me.dudPlbg = New System.Windows.Forms.DomainUpDown()
        Me.dgvPlumbing = New System.Windows.Forms.DataGridView()
        Me.PlbBrand1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlbPercentage1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.dudCab = New System.Windows.Forms.DomainUpDown()
        Me.dgvCab = New System.Windows.Forms.DataGridView()
        Me.CabBrand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CabPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.dgvCounter = New System.Windows.Forms.DataGridView()
        Me.CountBrand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CountPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.dudCounter = New System.Windows.Forms.DomainUpDown()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.dgvHardware = New System.Windows.Forms.DataGridView()
        Me.HDWBrand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HDWPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.dudHardware = New System.Windows.Forms.DomainUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.btnSpNetChg = New System.Windows.Forms.Button()
        Me.lblPlbgSpNet = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBillEmail = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtShipEmail = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTMCount = New System.Windows.Forms.Label()
        Me.cmbCustName = New System.Windows.Forms.ComboBox()
        Me.cmbBranch = New System.Windows.Forms.ComboBox()
        Me.txtZip = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRestrict = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.lblCurPercent = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.RadCab7 = New System.Windows.Forms.RadioButton()
        Me.RadCab6 = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.radCab1 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.radCab2 = New System.Windows.Forms.RadioButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.radCab3 = New System.Windows.Forms.RadioButton()
        Me.RadCab5 = New System.Windows.Forms.RadioButton()
        Me.RadCab4 = New System.Windows.Forms.RadioButton()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DeleteSelectedRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DomainUpDown3 = New System.Windows.Forms.DomainUpDown()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblPercentageInSys = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.lblPhone = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblAccount = New System.Windows.Forms.Label()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.lblTMName = New System.Windows.Forms.Label()
        Me.Processing = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnSubmit = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblAction = New System.Windows.Forms.Label()
        Me.progItems = New System.Windows.Forms.ProgressBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.btnPrintDiscountPreview = New System.Windows.Forms.Button()
        Me.lblGroupDescription = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PlbPercentage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PlbBrand = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dudPlumbing = New System.Windows.Forms.DomainUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.tbStrip.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPlumbing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvCab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvCounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvHardware, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.Processing.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbStrip
        '
        Me.tbStrip.Controls.Add(Me.TabPage1)
        Me.tbStrip.Controls.Add(Me.TabPage2)
        Me.tbStrip.Controls.Add(Me.TabPage3)
        Me.tbStrip.Controls.Add(Me.TabPage4)
        Me.tbStrip.Location = New System.Drawing.Point(4, 7)
        Me.tbStrip.Margin = New System.Windows.Forms.Padding(4)
        Me.tbStrip.Name = "tbStrip"
        Me.tbStrip.SelectedIndex = 0
        Me.tbStrip.Size = New System.Drawing.Size(649, 769)
        Me.tbStrip.TabIndex = 1
        Me.tbStrip.Tag = ""
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.dgvPlumbing)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(641, 740)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Plumbing"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblPageName)
        Me.GroupBox4.Controls.Add(Me.dudPlbg)
        Me.GroupBox4.Location = New System.Drawing.Point(17, 7)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox4.Size = New System.Drawing.Size(611, 106)
        Me.GroupBox4.TabIndex = 17
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Product Line"
        '
        'lblPageName
        '
        Me.lblPageName.AutoSize = True
        Me.lblPageName.Location = New System.Drawing.Point(543, 76)
        Me.lblPageName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPageName.Name = "lblPageName"
        Me.lblPageName.Size = New System.Drawing.Size(55, 16)
        Me.lblPageName.TabIndex = 27
        Me.lblPageName.Text = "Label29"
        '
        'dudPlbg
        '
        Me.dudPlbg.Enabled = False
        Me.dudPlbg.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudPlbg.Location = New System.Drawing.Point(8, 41)
        Me.dudPlbg.Margin = New System.Windows.Forms.Padding(4)
        Me.dudPlbg.Name = "dudPlbg"
        Me.dudPlbg.Size = New System.Drawing.Size(595, 30)
        Me.dudPlbg.TabIndex = 26
        '
        'dgvPlumbing
        '
        Me.dgvPlumbing.AllowDrop = True
        Me.dgvPlumbing.AllowUserToAddRows = False
        Me.dgvPlumbing.AllowUserToDeleteRows = False
        Me.dgvPlumbing.AllowUserToResizeColumns = False
        Me.dgvPlumbing.AllowUserToResizeRows = False
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlumbing.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPlumbing.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvPlumbing.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlumbing.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PlbBrand1, Me.PlbPercentage1})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPlumbing.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPlumbing.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvPlumbing.Location = New System.Drawing.Point(20, 121)
        Me.dgvPlumbing.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvPlumbing.MultiSelect = False
        Me.dgvPlumbing.Name = "dgvPlumbing"
        Me.dgvPlumbing.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.dgvPlumbing.Size = New System.Drawing.Size(611, 609)
        Me.dgvPlumbing.TabIndex = 16
        Me.dgvPlumbing.TabStop = False
        '
        'PlbBrand1
        '
        Me.PlbBrand1.HeaderText = "Brand"
        Me.PlbBrand1.MinimumWidth = 6
        Me.PlbBrand1.Name = "PlbBrand1"
        Me.PlbBrand1.Width = 300
        '
        'PlbPercentage1
        '
        Me.PlbPercentage1.HeaderText = "%"
        Me.PlbPercentage1.MinimumWidth = 6
        Me.PlbPercentage1.Name = "PlbPercentage1"
        Me.PlbPercentage1.Width = 50
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.dgvCab)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(641, 740)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Cabinetry-Kitchen & Bath"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.dudCab)
        Me.GroupBox3.Location = New System.Drawing.Point(17, 7)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(611, 106)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Product Line"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(543, 76)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(55, 16)
        Me.Label22.TabIndex = 26
        Me.Label22.Text = "Label22"
        '
        'dudCab
        '
        Me.dudCab.Enabled = False
        Me.dudCab.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudCab.Location = New System.Drawing.Point(8, 41)
        Me.dudCab.Margin = New System.Windows.Forms.Padding(4)
        Me.dudCab.Name = "dudCab"
        Me.dudCab.Size = New System.Drawing.Size(595, 30)
        Me.dudCab.TabIndex = 5
        '
        'dgvCab
        '
        Me.dgvCab.AllowUserToAddRows = False
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCab.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvCab.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvCab.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCab.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CabBrand, Me.CabPercentage})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCab.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvCab.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCab.Location = New System.Drawing.Point(20, 121)
        Me.dgvCab.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCab.MultiSelect = False
        Me.dgvCab.Name = "dgvCab"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCab.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCab.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvCab.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvCab.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCab.Size = New System.Drawing.Size(611, 609)
        Me.dgvCab.TabIndex = 12
        '
        'CabBrand
        '
        Me.CabBrand.FillWeight = 28.98551!
        Me.CabBrand.HeaderText = "Brand"
        Me.CabBrand.MinimumWidth = 6
        Me.CabBrand.Name = "CabBrand"
        Me.CabBrand.Width = 300
        '
        'CabPercentage
        '
        Me.CabPercentage.FillWeight = 171.0145!
        Me.CabPercentage.HeaderText = "%"
        Me.CabPercentage.MinimumWidth = 6
        Me.CabPercentage.Name = "CabPercentage"
        Me.CabPercentage.Width = 50
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.dgvCounter)
        Me.TabPage3.Controls.Add(Me.GroupBox5)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Size = New System.Drawing.Size(641, 740)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Counter-Vanity Tops"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'dgvCounter
        '
        Me.dgvCounter.AllowUserToAddRows = False
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCounter.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvCounter.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvCounter.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCounter.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CountBrand, Me.CountPercentage})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCounter.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvCounter.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvCounter.Location = New System.Drawing.Point(20, 121)
        Me.dgvCounter.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvCounter.MultiSelect = False
        Me.dgvCounter.Name = "dgvCounter"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.Format = "N0"
        DataGridViewCellStyle4.NullValue = Nothing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCounter.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCounter.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.dgvCounter.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvCounter.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCounter.Size = New System.Drawing.Size(611, 609)
        Me.dgvCounter.TabIndex = 14
        '
        'CountBrand
        '
        Me.CountBrand.FillWeight = 28.98551!
        Me.CountBrand.HeaderText = "Brand"
        Me.CountBrand.MinimumWidth = 6
        Me.CountBrand.Name = "CountBrand"
        Me.CountBrand.Width = 300
        '
        'CountPercentage
        '
        Me.CountPercentage.FillWeight = 171.0145!
        Me.CountPercentage.HeaderText = "%"
        Me.CountPercentage.MinimumWidth = 6
        Me.CountPercentage.Name = "CountPercentage"
        Me.CountPercentage.Width = 50
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label23)
        Me.GroupBox5.Controls.Add(Me.dudCounter)
        Me.GroupBox5.Location = New System.Drawing.Point(17, 7)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(611, 106)
        Me.GroupBox5.TabIndex = 13
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Product Line"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(543, 76)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(55, 16)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Label23"
        '
        'dudCounter
        '
        Me.dudCounter.Enabled = False
        Me.dudCounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudCounter.Location = New System.Drawing.Point(8, 41)
        Me.dudCounter.Margin = New System.Windows.Forms.Padding(4)
        Me.dudCounter.Name = "dudCounter"
        Me.dudCounter.Size = New System.Drawing.Size(595, 30)
        Me.dudCounter.TabIndex = 5
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.dgvHardware)
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage4.Size = New System.Drawing.Size(641, 740)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Hardware & Accessories"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'dgvHardware
        '
        Me.dgvHardware.AllowDrop = True
        Me.dgvHardware.AllowUserToAddRows = False
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHardware.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvHardware.BackgroundColor = System.Drawing.SystemColors.ButtonHighlight
        Me.dgvHardware.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHardware.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.HDWBrand, Me.HDWPercentage})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHardware.DefaultCellStyle = DataGridViewCellStyle12
        Me.dgvHardware.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvHardware.Location = New System.Drawing.Point(20, 121)
        Me.dgvHardware.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvHardware.MultiSelect = False
        Me.dgvHardware.Name = "dgvHardware"
        Me.dgvHardware.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.dgvHardware.Size = New System.Drawing.Size(611, 609)
        Me.dgvHardware.TabIndex = 15
        '
        'HDWBrand
        '
        Me.HDWBrand.HeaderText = "Brand"
        Me.HDWBrand.MinimumWidth = 6
        Me.HDWBrand.Name = "HDWBrand"
        Me.HDWBrand.Width = 300
        '
        'HDWPercentage
        '
        Me.HDWPercentage.HeaderText = "%"
        Me.HDWPercentage.MinimumWidth = 6
        Me.HDWPercentage.Name = "HDWPercentage"
        Me.HDWPercentage.Width = 50
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label24)
        Me.GroupBox6.Controls.Add(Me.dudHardware)
        Me.GroupBox6.Location = New System.Drawing.Point(17, 7)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox6.Size = New System.Drawing.Size(611, 106)
        Me.GroupBox6.TabIndex = 13
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Product Line"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(543, 76)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(55, 16)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "Label24"
        '
        'dudHardware
        '
        Me.dudHardware.Enabled = False
        Me.dudHardware.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudHardware.Location = New System.Drawing.Point(8, 41)
        Me.dudHardware.Margin = New System.Windows.Forms.Padding(4)
        Me.dudHardware.Name = "dudHardware"
        Me.dudHardware.Size = New System.Drawing.Size(595, 30)
        Me.dudHardware.TabIndex = 5
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.btnSpNetChg)
        Me.GroupBox2.Controls.Add(Me.lblPlbgSpNet)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtBillEmail)
        Me.GroupBox2.Controls.Add(Me.txtFax)
        Me.GroupBox2.Controls.Add(Me.txtPhone)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtShipEmail)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.lblTMCount)
        Me.GroupBox2.Controls.Add(Me.cmbCustName)
        Me.GroupBox2.Controls.Add(Me.cmbBranch)
        Me.GroupBox2.Controls.Add(Me.txtZip)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtState)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.txtAddress)
        Me.GroupBox2.Controls.Add(Me.txtCity)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtID)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 112)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(679, 295)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Customer Information"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(549, 148)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(513, 96)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 16)
        Me.Label27.TabIndex = 36
        Me.Label27.Text = "Label27"
        '
        'btnSpNetChg
        '
        Me.btnSpNetChg.Location = New System.Drawing.Point(576, 23)
        Me.btnSpNetChg.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSpNetChg.Name = "btnSpNetChg"
        Me.btnSpNetChg.Size = New System.Drawing.Size(73, 28)
        Me.btnSpNetChg.TabIndex = 35
        Me.btnSpNetChg.Text = "Change"
        Me.btnSpNetChg.UseVisualStyleBackColor = True
        Me.btnSpNetChg.Visible = False
        '
        'lblPlbgSpNet
        '
        Me.lblPlbgSpNet.AutoSize = True
        Me.lblPlbgSpNet.BackColor = System.Drawing.Color.DarkRed
        Me.lblPlbgSpNet.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblPlbgSpNet.Location = New System.Drawing.Point(191, 30)
        Me.lblPlbgSpNet.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPlbgSpNet.Name = "lblPlbgSpNet"
        Me.lblPlbgSpNet.Size = New System.Drawing.Size(0, 16)
        Me.lblPlbgSpNet.TabIndex = 34
        Me.lblPlbgSpNet.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(328, 224)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 16)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "Bill:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(319, 192)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 16)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Ship:"
        '
        'txtBillEmail
        '
        Me.txtBillEmail.Location = New System.Drawing.Point(368, 220)
        Me.txtBillEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBillEmail.Name = "txtBillEmail"
        Me.txtBillEmail.Size = New System.Drawing.Size(249, 22)
        Me.txtBillEmail.TabIndex = 11
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(115, 249)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(132, 22)
        Me.txtFax.TabIndex = 9
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(115, 220)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(132, 22)
        Me.txtPhone.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(23, 247)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Fax:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 220)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(49, 16)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "Phone:"
        '
        'txtShipEmail
        '
        Me.txtShipEmail.Location = New System.Drawing.Point(368, 188)
        Me.txtShipEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShipEmail.Name = "txtShipEmail"
        Me.txtShipEmail.Size = New System.Drawing.Size(249, 22)
        Me.txtShipEmail.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(256, 192)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Email:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 23)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(171, 27)
        Me.Button1.TabIndex = 19
        Me.Button1.TabStop = False
        Me.Button1.Text = "Submit &Address Change"
        Me.ToolTip1.SetToolTip(Me.Button1, "You can submit corretions for the customer. Simply type the new information and " &
        "click this button.")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblTMCount
        '
        Me.lblTMCount.AutoSize = True
        Me.lblTMCount.Location = New System.Drawing.Point(505, 96)
        Me.lblTMCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTMCount.Name = "lblTMCount"
        Me.lblTMCount.Size = New System.Drawing.Size(0, 16)
        Me.lblTMCount.TabIndex = 24
        '
        'cmbCustName
        '
        Me.cmbCustName.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCustName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCustName.FormattingEnabled = True
        Me.cmbCustName.Location = New System.Drawing.Point(115, 92)
        Me.cmbCustName.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbCustName.Name = "cmbCustName"
        Me.cmbCustName.Size = New System.Drawing.Size(381, 24)
        Me.cmbCustName.Sorted = True
        Me.cmbCustName.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmbCustName, "Begin here. Select a customer then choose a location.")
        '
        'cmbBranch
        '
        Me.cmbBranch.Enabled = False
        Me.cmbBranch.FormattingEnabled = True
        Me.cmbBranch.Location = New System.Drawing.Point(355, 60)
        Me.cmbBranch.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbBranch.Name = "cmbBranch"
        Me.cmbBranch.Size = New System.Drawing.Size(141, 24)
        Me.cmbBranch.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmbBranch, "If a customer has multipal locations, they will be available here.")
        '
        'txtZip
        '
        Me.txtZip.Location = New System.Drawing.Point(115, 188)
        Me.txtZip.Margin = New System.Windows.Forms.Padding(4)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(132, 22)
        Me.txtZip.TabIndex = 7
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(16, 188)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 16)
        Me.Label21.TabIndex = 20
        Me.Label21.Text = "Zip Code:"
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(317, 156)
        Me.txtState.Margin = New System.Windows.Forms.Padding(4)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(41, 22)
        Me.txtState.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(256, 160)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(41, 16)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "State:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(16, 160)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(32, 16)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "City:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(16, 128)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 16)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Address:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(16, 64)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 16)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "Ship To:"
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(115, 124)
        Me.txtAddress.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(381, 22)
        Me.txtAddress.TabIndex = 4
        '
        'txtCity
        '
        Me.txtCity.Location = New System.Drawing.Point(115, 156)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(132, 22)
        Me.txtCity.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 96)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Name:"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(115, 60)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(132, 22)
        Me.txtID.TabIndex = 2
        Me.txtID.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(256, 64)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Customer ID:"
        '
        'btnRestrict
        '
        Me.btnRestrict.Enabled = False
        Me.btnRestrict.Location = New System.Drawing.Point(151, 80)
        Me.btnRestrict.Margin = New System.Windows.Forms.Padding(4)
        Me.btnRestrict.Name = "btnRestrict"
        Me.btnRestrict.Size = New System.Drawing.Size(157, 28)
        Me.btnRestrict.TabIndex = 36
        Me.btnRestrict.Text = "Restrict Product Line"
        Me.btnRestrict.UseVisualStyleBackColor = True
        Me.btnRestrict.Visible = False
        '
        'GroupBox9
        '
        Me.GroupBox9.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox9.Controls.Add(Me.lblCurPercent)
        Me.GroupBox9.Controls.Add(Me.Label26)
        Me.GroupBox9.Controls.Add(Me.RadCab7)
        Me.GroupBox9.Controls.Add(Me.RadCab6)
        Me.GroupBox9.Controls.Add(Me.Label16)
        Me.GroupBox9.Controls.Add(Me.Label12)
        Me.GroupBox9.Controls.Add(Me.Label15)
        Me.GroupBox9.Controls.Add(Me.radCab1)
        Me.GroupBox9.Controls.Add(Me.Label14)
        Me.GroupBox9.Controls.Add(Me.radCab2)
        Me.GroupBox9.Controls.Add(Me.Label13)
        Me.GroupBox9.Controls.Add(Me.radCab3)
        Me.GroupBox9.Controls.Add(Me.RadCab5)
        Me.GroupBox9.Controls.Add(Me.RadCab4)
        Me.GroupBox9.Location = New System.Drawing.Point(4, 31)
        Me.GroupBox9.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox9.Size = New System.Drawing.Size(677, 74)
        Me.GroupBox9.TabIndex = 12
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Percentage Options"
        '
        'lblCurPercent
        '
        Me.lblCurPercent.AutoSize = True
        Me.lblCurPercent.Location = New System.Drawing.Point(572, -20)
        Me.lblCurPercent.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurPercent.Name = "lblCurPercent"
        Me.lblCurPercent.Size = New System.Drawing.Size(55, 16)
        Me.lblCurPercent.TabIndex = 35
        Me.lblCurPercent.Text = "Label28"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(504, 20)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 16)
        Me.Label26.TabIndex = 17
        Me.Label26.Text = "Plumber"
        '
        'RadCab7
        '
        Me.RadCab7.AutoSize = True
        Me.RadCab7.Location = New System.Drawing.Point(508, 44)
        Me.RadCab7.Margin = New System.Windows.Forms.Padding(4)
        Me.RadCab7.Name = "RadCab7"
        Me.RadCab7.Size = New System.Drawing.Size(17, 16)
        Me.RadCab7.TabIndex = 16
        Me.RadCab7.TabStop = True
        Me.RadCab7.UseVisualStyleBackColor = True
        '
        'RadCab6
        '
        Me.RadCab6.AutoSize = True
        Me.RadCab6.Location = New System.Drawing.Point(597, 44)
        Me.RadCab6.Margin = New System.Windows.Forms.Padding(4)
        Me.RadCab6.Name = "RadCab6"
        Me.RadCab6.Size = New System.Drawing.Size(55, 20)
        Me.RadCab6.TabIndex = 14
        Me.RadCab6.TabStop = True
        Me.RadCab6.Text = "Skip"
        Me.RadCab6.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Enabled = False
        Me.Label16.Location = New System.Drawing.Point(365, 20)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(130, 16)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Associate Distributor"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(23, 20)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(78, 16)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "OBDEREL Retail"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(276, 20)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 16)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "Disp Dealer"
        '
        'radCab1
        '
        Me.radCab1.AutoSize = True
        Me.radCab1.Location = New System.Drawing.Point(39, 44)
        Me.radCab1.Margin = New System.Windows.Forms.Padding(4)
        Me.radCab1.Name = "radCab1"
        Me.radCab1.Size = New System.Drawing.Size(17, 16)
        Me.radCab1.TabIndex = 2
        Me.radCab1.TabStop = True
        Me.radCab1.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(208, 20)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(48, 16)
        Me.Label14.TabIndex = 11
        Me.Label14.Text = "Dealer"
        '
        'radCab2
        '
        Me.radCab2.AutoSize = True
        Me.radCab2.Location = New System.Drawing.Point(133, 44)
        Me.radCab2.Margin = New System.Windows.Forms.Padding(4)
        Me.radCab2.Name = "radCab2"
        Me.radCab2.Size = New System.Drawing.Size(17, 16)
        Me.radCab2.TabIndex = 3
        Me.radCab2.TabStop = True
        Me.radCab2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(129, 20)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 16)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Builder"
        '
        'radCab3
        '
        Me.radCab3.AutoSize = True
        Me.radCab3.Location = New System.Drawing.Point(228, 44)
        Me.radCab3.Margin = New System.Windows.Forms.Padding(4)
        Me.radCab3.Name = "radCab3"
        Me.radCab3.Size = New System.Drawing.Size(17, 16)
        Me.radCab3.TabIndex = 4
        Me.radCab3.TabStop = True
        Me.radCab3.UseVisualStyleBackColor = True
        '
        'RadCab5
        '
        Me.RadCab5.AutoSize = True
        Me.RadCab5.Location = New System.Drawing.Point(425, 44)
        Me.RadCab5.Margin = New System.Windows.Forms.Padding(4)
        Me.RadCab5.Name = "RadCab5"
        Me.RadCab5.Size = New System.Drawing.Size(17, 16)
        Me.RadCab5.TabIndex = 6
        Me.RadCab5.TabStop = True
        Me.RadCab5.UseVisualStyleBackColor = True
        '
        'RadCab4
        '
        Me.RadCab4.AutoSize = True
        Me.RadCab4.Location = New System.Drawing.Point(311, 44)
        Me.RadCab4.Margin = New System.Windows.Forms.Padding(4)
        Me.RadCab4.Name = "RadCab4"
        Me.RadCab4.Size = New System.Drawing.Size(17, 16)
        Me.RadCab4.TabIndex = 7
        Me.RadCab4.TabStop = True
        Me.RadCab4.UseVisualStyleBackColor = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteSelectedRowsToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(223, 28)
        '
        'DeleteSelectedRowsToolStripMenuItem
        '
        Me.DeleteSelectedRowsToolStripMenuItem.Name = "DeleteSelectedRowsToolStripMenuItem"
        Me.DeleteSelectedRowsToolStripMenuItem.Size = New System.Drawing.Size(222, 24)
        Me.DeleteSelectedRowsToolStripMenuItem.Text = "Delete Selected Rows"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(80, 55)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 22)
        Me.TextBox3.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Name:"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(80, 29)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 22)
        Me.TextBox4.TabIndex = 7
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Agility ID:"
        '
        'DomainUpDown3
        '
        Me.DomainUpDown3.Items.Add("Artizen Cabinetry   ")
        Me.DomainUpDown3.Items.Add("A-View Providence Cabinetry    ")
        Me.DomainUpDown3.Items.Add("Design Element Vanities - (Non-Stock)      ")
        Me.DomainUpDown3.Items.Add("Design Element Vanities - (Stock)      ")
        Me.DomainUpDown3.Items.Add("Executive Cabinetry   ")
        Me.DomainUpDown3.Items.Add("Fairmont Vanities (Studio Display)      ")
        Me.DomainUpDown3.Items.Add("Homecrest Cabinetry    ")
        Me.DomainUpDown3.Items.Add("JSI Designer Series 1")
        Me.DomainUpDown3.Items.Add("Includes the following door styles:")
        Me.DomainUpDown3.Items.Add("Essex, Dover, Trenton, Wheaton & Yarmouth    ")
        Me.DomainUpDown3.Items.Add("JSI Designer Series 2")
        Me.DomainUpDown3.Items.Add("Includes the following door styles:")
        Me.DomainUpDown3.Items.Add("Georgetown, Kingston & Sturbridge ")
        Me.DomainUpDown3.Items.Add("JSI Craftsman Premier")
        Me.DomainUpDown3.Items.Add("Kabinart Cabinetry")
        Me.DomainUpDown3.Items.Add("Kitchen Kompact Cabinetry ")
        Me.DomainUpDown3.Items.Add("Kitchen Craft Cabinetry")
        Me.DomainUpDown3.Items.Add("Aurora Series ")
        Me.DomainUpDown3.Items.Add("Integra Series ")
        Me.DomainUpDown3.Items.Add("Omega/Dynasty Cabinetry")
        Me.DomainUpDown3.Items.Add("River Run Cabinetry")
        Me.DomainUpDown3.Items.Add("Bridgewater & Hampton Linen")
        Me.DomainUpDown3.Items.Add("Dalton Door Styles & Desoto White")
        Me.DomainUpDown3.Items.Add("Lenox Door Styles")
        Me.DomainUpDown3.Items.Add("Organizational Items")
        Me.DomainUpDown3.Items.Add("Smart Cabinetry - (Non-Stock)")
        Me.DomainUpDown3.Items.Add("Smart Cabinetry - (Stock Stained Sheffield)")
        Me.DomainUpDown3.Items.Add("Smart Cabinetry - (Stock Polar White Sheffield)")
        Me.DomainUpDown3.Items.Add("Woodland Cabinetry ")
        Me.DomainUpDown3.Location = New System.Drawing.Point(101, 25)
        Me.DomainUpDown3.Name = "DomainUpDown3"
        Me.DomainUpDown3.Size = New System.Drawing.Size(280, 22)
        Me.DomainUpDown3.TabIndex = 5
        Me.DomainUpDown3.Text = "Woodland Cabinetry "
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(484, 25)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton7.TabIndex = 4
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "54"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(441, 25)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton8.TabIndex = 3
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "51"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(398, 25)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(37, 17)
        Me.RadioButton9.TabIndex = 2
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "45"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 2)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tbStrip)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblDatabase)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label28)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblPercentageInSys)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label25)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox7)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Processing)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox9)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1383, 788)
        Me.SplitContainer1.SplitterDistance = 689
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 18
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Location = New System.Drawing.Point(492, 14)
        Me.lblDatabase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(81, 16)
        Me.lblDatabase.TabIndex = 36
        Me.lblDatabase.Text = "lblDatabase"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(259, 11)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(0, 16)
        Me.Label28.TabIndex = 35
        '
        'lblPercentageInSys
        '
        Me.lblPercentageInSys.AutoSize = True
        Me.lblPercentageInSys.Location = New System.Drawing.Point(425, 11)
        Me.lblPercentageInSys.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPercentageInSys.Name = "lblPercentageInSys"
        Me.lblPercentageInSys.Size = New System.Drawing.Size(0, 16)
        Me.lblPercentageInSys.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(15, 7)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(0, 16)
        Me.Label25.TabIndex = 19
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.lblPhone)
        Me.GroupBox7.Controls.Add(Me.lblEmail)
        Me.GroupBox7.Controls.Add(Me.lblZip)
        Me.GroupBox7.Controls.Add(Me.lblState)
        Me.GroupBox7.Controls.Add(Me.lblCity)
        Me.GroupBox7.Controls.Add(Me.lblAddress)
        Me.GroupBox7.Controls.Add(Me.lblAccount)
        Me.GroupBox7.Controls.Add(Me.btnSettings)
        Me.GroupBox7.Controls.Add(Me.lblTMName)
        Me.GroupBox7.Location = New System.Drawing.Point(325, 660)
        Me.GroupBox7.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox7.Size = New System.Drawing.Size(357, 124)
        Me.GroupBox7.TabIndex = 26
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Settings"
        '
        'lblPhone
        '
        Me.lblPhone.AutoSize = True
        Me.lblPhone.Location = New System.Drawing.Point(168, 70)
        Me.lblPhone.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblPhone.Name = "lblPhone"
        Me.lblPhone.Size = New System.Drawing.Size(55, 16)
        Me.lblPhone.TabIndex = 27
        Me.lblPhone.Text = "Label26"
        '
        'lblEmail
        '
        Me.lblEmail.AutoSize = True
        Me.lblEmail.Location = New System.Drawing.Point(168, 54)
        Me.lblEmail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(55, 16)
        Me.lblEmail.TabIndex = 26
        Me.lblEmail.Text = "Label26"
        '
        'lblZip
        '
        Me.lblZip.AutoSize = True
        Me.lblZip.Location = New System.Drawing.Point(303, 38)
        Me.lblZip.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(41, 16)
        Me.lblZip.TabIndex = 25
        Me.lblZip.Text = "ZIP05"
        '
        'lblState
        '
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(272, 38)
        Me.lblState.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(19, 16)
        Me.lblState.TabIndex = 24
        Me.lblState.Text = "St"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(168, 38)
        Me.lblCity.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(25, 16)
        Me.lblCity.TabIndex = 23
        Me.lblCity.Text = "CT"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Location = New System.Drawing.Point(168, 20)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(55, 16)
        Me.lblAddress.TabIndex = 22
        Me.lblAddress.Text = "Label26"
        '
        'lblAccount
        '
        Me.lblAccount.AutoSize = True
        Me.lblAccount.Location = New System.Drawing.Point(59, 20)
        Me.lblAccount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAccount.Name = "lblAccount"
        Me.lblAccount.Size = New System.Drawing.Size(55, 16)
        Me.lblAccount.TabIndex = 21
        Me.lblAccount.Text = "Label26"
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(59, 80)
        Me.btnSettings.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(60, 28)
        Me.btnSettings.TabIndex = 20
        Me.btnSettings.TabStop = False
        Me.btnSettings.Text = "&Edit"
        Me.ToolTip1.SetToolTip(Me.btnSettings, "Typically you will only use this the first time you install the ")
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'lblTMName
        '
        Me.lblTMName.AutoSize = True
        Me.lblTMName.Location = New System.Drawing.Point(59, 38)
        Me.lblTMName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTMName.Name = "lblTMName"
        Me.lblTMName.Size = New System.Drawing.Size(78, 16)
        Me.lblTMName.TabIndex = 19
        Me.lblTMName.Text = "lblTMName"
        '
        'Processing
        '
        Me.Processing.BackColor = System.Drawing.Color.Transparent
        Me.Processing.Controls.Add(Me.Button3)
        Me.Processing.Controls.Add(Me.btnRestrict)
        Me.Processing.Controls.Add(Me.btnSubmit)
        Me.Processing.Controls.Add(Me.cmdPrint)
        Me.Processing.Controls.Add(Me.btnReset)
        Me.Processing.Location = New System.Drawing.Point(4, 660)
        Me.Processing.Margin = New System.Windows.Forms.Padding(4)
        Me.Processing.Name = "Processing"
        Me.Processing.Padding = New System.Windows.Forms.Padding(4)
        Me.Processing.Size = New System.Drawing.Size(317, 124)
        Me.Processing.TabIndex = 2
        Me.Processing.TabStop = False
        Me.Processing.Text = "Processing"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 49)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 28)
        Me.Button3.TabIndex = 37
        Me.Button3.Text = "Pro&duct Checklist"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(151, 20)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(157, 28)
        Me.btnSubmit.TabIndex = 19
        Me.btnSubmit.Text = "&Submit"
        Me.ToolTip1.SetToolTip(Me.btnSubmit, "Once your matrix choices are complete, you can submit them electronically using t" &
        "his button.")
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(12, 20)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(136, 28)
        Me.cmdPrint.TabIndex = 19
        Me.cmdPrint.Text = "&Add to Print List"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        Me.btnReset.Location = New System.Drawing.Point(151, 49)
        Me.btnReset.Margin = New System.Windows.Forms.Padding(4)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(157, 28)
        Me.btnReset.TabIndex = 25
        Me.btnReset.TabStop = False
        Me.btnReset.Text = "&Reset All"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblAction)
        Me.GroupBox1.Controls.Add(Me.progItems)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Controls.Add(Me.btnPrintDiscountPreview)
        Me.GroupBox1.Controls.Add(Me.lblGroupDescription)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Location = New System.Drawing.Point(4, 391)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(679, 261)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "P21 Customer Discount Information"
        '
        'lblAction
        '
        Me.lblAction.AutoSize = True
        Me.lblAction.Location = New System.Drawing.Point(337, 231)
        Me.lblAction.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAction.Name = "lblAction"
        Me.lblAction.Size = New System.Drawing.Size(51, 16)
        Me.lblAction.TabIndex = 33
        Me.lblAction.Text = " Ready"
        '
        'progItems
        '
        Me.progItems.Location = New System.Drawing.Point(151, 226)
        Me.progItems.Margin = New System.Windows.Forms.Padding(4)
        Me.progItems.Name = "progItems"
        Me.progItems.Size = New System.Drawing.Size(179, 23)
        Me.progItems.TabIndex = 32
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(504, 231)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 16)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "Line Count:"
        '
        'ListView1
        '
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 23)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(4)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(659, 195)
        Me.ListView1.TabIndex = 28
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'btnPrintDiscountPreview
        '
        Me.btnPrintDiscountPreview.Location = New System.Drawing.Point(15, 226)
        Me.btnPrintDiscountPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPrintDiscountPreview.Name = "btnPrintDiscountPreview"
        Me.btnPrintDiscountPreview.Size = New System.Drawing.Size(133, 25)
        Me.btnPrintDiscountPreview.TabIndex = 29
        Me.btnPrintDiscountPreview.Text = "Print Options"
        Me.btnPrintDiscountPreview.UseVisualStyleBackColor = True
        '
        'lblGroupDescription
        '
        Me.lblGroupDescription.AutoSize = True
        Me.lblGroupDescription.Location = New System.Drawing.Point(103, 48)
        Me.lblGroupDescription.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGroupDescription.Name = "lblGroupDescription"
        Me.lblGroupDescription.Size = New System.Drawing.Size(0, 16)
        Me.lblGroupDescription.TabIndex = 22
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.logo
        Me.PictureBox1.InitialImage = My.Resources.Resources.logo
        Me.PictureBox1.Location = New System.Drawing.Point(39, 48)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(441, 124)
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 60000
        '
        'PlbPercentage
        '
        Me.PlbPercentage.HeaderText = "%"
        Me.PlbPercentage.MinimumWidth = 6
        Me.PlbPercentage.Name = "PlbPercentage"
        Me.PlbPercentage.Width = 50
        '
        'PlbBrand
        '
        Me.PlbBrand.HeaderText = "Brand"
        Me.PlbBrand.MinimumWidth = 6
        Me.PlbBrand.Name = "PlbBrand"
        Me.PlbBrand.Width = 300
        '
        'dudPlumbing
        '
        Me.dudPlumbing.Enabled = False
        Me.dudPlumbing.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dudPlumbing.Location = New System.Drawing.Point(6, 33)
        Me.dudPlumbing.Name = "dudPlumbing"
        Me.dudPlumbing.Size = New System.Drawing.Size(446, 30)
        Me.dudPlumbing.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(407, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 25
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1417, 805)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Zalrano Kitchen & Bath Pricing Utility"
        Me.tbStrip.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvPlumbing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvCab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvCounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvHardware, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Processing.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHardware As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtShipEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lblTMCount As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DomainUpDown3 As System.Windows.Forms.DomainUpDown
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblPhone As System.Windows.Forms.Label
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents Processing As System.Windows.Forms.GroupBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGroupDescription As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
End Class
