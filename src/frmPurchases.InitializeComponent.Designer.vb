Partial Class frmPurchases
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPurchases))
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.PurchaseGrid = New System.Windows.Forms.DataGridView
        Me.GrpSearch = New System.Windows.Forms.GroupBox
        Me.cmbgroup = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cmbseDoctor = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.seCmbSupplier = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmbSeProduct = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.CmdSearch = New System.Windows.Forms.Button
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Pnlinfo = New System.Windows.Forms.Panel
        Me.TxtretailPrice = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtinfoform = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.txtinfosize = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.txtinfostrength = New System.Windows.Forms.TextBox
        Me.PnlAmount = New System.Windows.Forms.Panel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lbltot = New System.Windows.Forms.Label
        Me.lblpur = New System.Windows.Forms.Label
        Me.lblinve = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.RBRecieved = New System.Windows.Forms.RadioButton
        Me.RBOrder = New System.Windows.Forms.RadioButton
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.DtpRecieved = New System.Windows.Forms.DateTimePicker
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbSupplier = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtuprice = New System.Windows.Forms.TextBox
        Me.DtpManu = New System.Windows.Forms.DateTimePicker
        Me.Label11 = New System.Windows.Forms.Label
        Me.dtpExpire = New System.Windows.Forms.DateTimePicker
        Me.Label10 = New System.Windows.Forms.Label
        Me.LblClear = New System.Windows.Forms.Label
        Me.cmbProduct = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtavailable = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LBLRemove = New System.Windows.Forms.Label
        Me.LBLAdd = New System.Windows.Forms.Label
        Me.TxtTotal = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtAmount = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.txtinvoice = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GRDT = New System.Windows.Forms.DataGridView
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtTempTotal = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.cmdPrintStock = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtPaid = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtDiscount = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.TxtStatus = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.TxtBalance = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.TxtNet = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.TxtTax = New System.Windows.Forms.TextBox
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PurchaseGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpSearch.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.Pnlinfo.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlAmount.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.GRDT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'PurchaseGrid
        '
        Me.PurchaseGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.PurchaseGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.PurchaseGrid.Location = New System.Drawing.Point(2, 468)
        Me.PurchaseGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PurchaseGrid.MultiSelect = False
        Me.PurchaseGrid.Name = "PurchaseGrid"
        Me.PurchaseGrid.ReadOnly = True
        Me.PurchaseGrid.RowTemplate.Height = 26
        Me.PurchaseGrid.Size = New System.Drawing.Size(772, 125)
        Me.PurchaseGrid.TabIndex = 36
        '
        'GrpSearch
        '
        Me.GrpSearch.Controls.Add(Me.cmbgroup)
        Me.GrpSearch.Controls.Add(Me.Label34)
        Me.GrpSearch.Controls.Add(Me.cmbseDoctor)
        Me.GrpSearch.Controls.Add(Me.Label33)
        Me.GrpSearch.Controls.Add(Me.seCmbSupplier)
        Me.GrpSearch.Controls.Add(Me.Label22)
        Me.GrpSearch.Controls.Add(Me.cmbSeProduct)
        Me.GrpSearch.Controls.Add(Me.Label13)
        Me.GrpSearch.Controls.Add(Me.cmdPrint)
        Me.GrpSearch.Controls.Add(Me.CmdSearch)
        Me.GrpSearch.Controls.Add(Me.dtpTo)
        Me.GrpSearch.Controls.Add(Me.Label17)
        Me.GrpSearch.Controls.Add(Me.dtpFrom)
        Me.GrpSearch.Controls.Add(Me.Label16)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(2, 388)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Size = New System.Drawing.Size(772, 71)
        Me.GrpSearch.TabIndex = 28
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search"
        '
        'cmbgroup
        '
        Me.cmbgroup.BackColor = System.Drawing.Color.White
        Me.cmbgroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbgroup.FormattingEnabled = True
        Me.cmbgroup.Items.AddRange(New Object() {"-Select-", "Order No.", "Product", "Supplier", "Employee"})
        Me.cmbgroup.Location = New System.Drawing.Point(529, 46)
        Me.cmbgroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbgroup.Name = "cmbgroup"
        Me.cmbgroup.Size = New System.Drawing.Size(142, 21)
        Me.cmbgroup.TabIndex = 33
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(460, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(58, 13)
        Me.Label34.TabIndex = 120
        Me.Label34.Text = "Group by"
        '
        'cmbseDoctor
        '
        Me.cmbseDoctor.BackColor = System.Drawing.Color.White
        Me.cmbseDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbseDoctor.FormattingEnabled = True
        Me.cmbseDoctor.Location = New System.Drawing.Point(529, 14)
        Me.cmbseDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbseDoctor.Name = "cmbseDoctor"
        Me.cmbseDoctor.Size = New System.Drawing.Size(142, 21)
        Me.cmbseDoctor.TabIndex = 32
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(457, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 118
        Me.Label33.Text = "Employee"
        '
        'seCmbSupplier
        '
        Me.seCmbSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seCmbSupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.seCmbSupplier.FormattingEnabled = True
        Me.seCmbSupplier.Location = New System.Drawing.Point(82, 46)
        Me.seCmbSupplier.Name = "seCmbSupplier"
        Me.seCmbSupplier.Size = New System.Drawing.Size(158, 21)
        Me.seCmbSupplier.TabIndex = 29
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(26, 49)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(53, 13)
        Me.Label22.TabIndex = 116
        Me.Label22.Text = "Supplier"
        '
        'cmbSeProduct
        '
        Me.cmbSeProduct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSeProduct.FormattingEnabled = True
        Me.cmbSeProduct.Location = New System.Drawing.Point(82, 18)
        Me.cmbSeProduct.Name = "cmbSeProduct"
        Me.cmbSeProduct.Size = New System.Drawing.Size(158, 21)
        Me.cmbSeProduct.TabIndex = 28
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(29, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 105
        Me.Label13.Text = "Product"
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(701, 42)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(64, 24)
        Me.cmdPrint.TabIndex = 35
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'CmdSearch
        '
        Me.CmdSearch.Location = New System.Drawing.Point(701, 12)
        Me.CmdSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdSearch.Name = "CmdSearch"
        Me.CmdSearch.Size = New System.Drawing.Size(64, 24)
        Me.CmdSearch.TabIndex = 34
        Me.CmdSearch.Text = "Search"
        Me.CmdSearch.UseVisualStyleBackColor = True
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd MMM ,yyyy"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(309, 47)
        Me.dtpTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(134, 20)
        Me.dtpTo.TabIndex = 31
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(251, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "Date To"
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd MMM ,yyyy"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(309, 16)
        Me.dtpFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(133, 20)
        Me.dtpFrom.TabIndex = 30
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(241, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 13)
        Me.Label16.TabIndex = 81
        Me.Label16.Text = "Date From"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Pnlinfo)
        Me.GroupBox5.Controls.Add(Me.PnlAmount)
        Me.GroupBox5.Controls.Add(Me.RBRecieved)
        Me.GroupBox5.Controls.Add(Me.RBOrder)
        Me.GroupBox5.Controls.Add(Me.Label35)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.DtpRecieved)
        Me.GroupBox5.Controls.Add(Me.cmbDoctor)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.cmbSupplier)
        Me.GroupBox5.Controls.Add(Me.Label21)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txtuprice)
        Me.GroupBox5.Controls.Add(Me.DtpManu)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.dtpExpire)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.LblClear)
        Me.GroupBox5.Controls.Add(Me.cmbProduct)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.txtavailable)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.LBLRemove)
        Me.GroupBox5.Controls.Add(Me.LBLAdd)
        Me.GroupBox5.Controls.Add(Me.TxtTotal)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.TxtAmount)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.dtpDate)
        Me.GroupBox5.Controls.Add(Me.txtinvoice)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(2, -2)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox5.Size = New System.Drawing.Size(359, 275)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        '
        'Pnlinfo
        '
        Me.Pnlinfo.BackColor = System.Drawing.Color.Thistle
        Me.Pnlinfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pnlinfo.Controls.Add(Me.TxtretailPrice)
        Me.Pnlinfo.Controls.Add(Me.Label30)
        Me.Pnlinfo.Controls.Add(Me.Label20)
        Me.Pnlinfo.Controls.Add(Me.txtinfoform)
        Me.Pnlinfo.Controls.Add(Me.PictureBox1)
        Me.Pnlinfo.Controls.Add(Me.Label25)
        Me.Pnlinfo.Controls.Add(Me.txtinfosize)
        Me.Pnlinfo.Controls.Add(Me.Label15)
        Me.Pnlinfo.Controls.Add(Me.txtinfostrength)
        Me.Pnlinfo.ForeColor = System.Drawing.Color.Navy
        Me.Pnlinfo.Location = New System.Drawing.Point(163, 75)
        Me.Pnlinfo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Pnlinfo.Name = "Pnlinfo"
        Me.Pnlinfo.Size = New System.Drawing.Size(191, 91)
        Me.Pnlinfo.TabIndex = 5
        Me.Pnlinfo.Visible = False
        '
        'TxtretailPrice
        '
        Me.TxtretailPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtretailPrice.Location = New System.Drawing.Point(81, 59)
        Me.TxtretailPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtretailPrice.Name = "TxtretailPrice"
        Me.TxtretailPrice.Size = New System.Drawing.Size(89, 20)
        Me.TxtretailPrice.TabIndex = 8
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 63)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(77, 13)
        Me.Label30.TabIndex = 91
        Me.Label30.Text = "Rertail Price"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(42, 18)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(34, 13)
        Me.Label20.TabIndex = 110
        Me.Label20.Text = "Form"
        '
        'txtinfoform
        '
        Me.txtinfoform.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtinfoform.Enabled = False
        Me.txtinfoform.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinfoform.Location = New System.Drawing.Point(81, 16)
        Me.txtinfoform.Name = "txtinfoform"
        Me.txtinfoform.Size = New System.Drawing.Size(89, 20)
        Me.txtinfoform.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.close
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(173, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 16)
        Me.PictureBox1.TabIndex = 109
        Me.PictureBox1.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(12, 41)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(64, 13)
        Me.Label25.TabIndex = 106
        Me.Label25.Text = "Pack Size"
        '
        'txtinfosize
        '
        Me.txtinfosize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtinfosize.Enabled = False
        Me.txtinfosize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinfosize.Location = New System.Drawing.Point(81, 38)
        Me.txtinfosize.Name = "txtinfosize"
        Me.txtinfosize.Size = New System.Drawing.Size(89, 20)
        Me.txtinfosize.TabIndex = 6
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(25, 67)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 107
        Me.Label15.Text = "Strength"
        Me.Label15.Visible = False
        '
        'txtinfostrength
        '
        Me.txtinfostrength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtinfostrength.Enabled = False
        Me.txtinfostrength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinfostrength.Location = New System.Drawing.Point(81, 59)
        Me.txtinfostrength.Name = "txtinfostrength"
        Me.txtinfostrength.Size = New System.Drawing.Size(89, 20)
        Me.txtinfostrength.TabIndex = 7
        Me.txtinfostrength.Visible = False
        '
        'PnlAmount
        '
        Me.PnlAmount.BackColor = System.Drawing.Color.Bisque
        Me.PnlAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlAmount.Controls.Add(Me.LinkLabel1)
        Me.PnlAmount.Controls.Add(Me.lbltot)
        Me.PnlAmount.Controls.Add(Me.lblpur)
        Me.PnlAmount.Controls.Add(Me.lblinve)
        Me.PnlAmount.Controls.Add(Me.Label28)
        Me.PnlAmount.Controls.Add(Me.Label27)
        Me.PnlAmount.Controls.Add(Me.Label24)
        Me.PnlAmount.Controls.Add(Me.Label23)
        Me.PnlAmount.ForeColor = System.Drawing.Color.Navy
        Me.PnlAmount.Location = New System.Drawing.Point(213, 149)
        Me.PnlAmount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlAmount.Name = "PnlAmount"
        Me.PnlAmount.Size = New System.Drawing.Size(141, 78)
        Me.PnlAmount.TabIndex = 14
        Me.PnlAmount.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(99, 58)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(33, 13)
        Me.LinkLabel1.TabIndex = 123
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Hide"
        '
        'lbltot
        '
        Me.lbltot.AutoSize = True
        Me.lbltot.Location = New System.Drawing.Point(74, 41)
        Me.lbltot.Name = "lbltot"
        Me.lbltot.Size = New System.Drawing.Size(56, 13)
        Me.lbltot.TabIndex = 122
        Me.lbltot.Text = "0000000"
        '
        'lblpur
        '
        Me.lblpur.AutoSize = True
        Me.lblpur.Location = New System.Drawing.Point(74, 24)
        Me.lblpur.Name = "lblpur"
        Me.lblpur.Size = New System.Drawing.Size(56, 13)
        Me.lblpur.TabIndex = 121
        Me.lblpur.Text = "0000000"
        '
        'lblinve
        '
        Me.lblinve.AutoSize = True
        Me.lblinve.Location = New System.Drawing.Point(74, 5)
        Me.lblinve.Name = "lblinve"
        Me.lblinve.Size = New System.Drawing.Size(56, 13)
        Me.lblinve.TabIndex = 120
        Me.lblinve.Text = "0000000"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(70, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(55, 13)
        Me.Label28.TabIndex = 119
        Me.Label28.Text = "------------"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(3, 41)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(36, 13)
        Me.Label27.TabIndex = 118
        Me.Label27.Text = "Total"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(4, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 13)
        Me.Label24.TabIndex = 117
        Me.Label24.Text = "Purchase"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(2, 5)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(60, 13)
        Me.Label23.TabIndex = 116
        Me.Label23.Text = "Inventory"
        '
        'RBRecieved
        '
        Me.RBRecieved.AutoSize = True
        Me.RBRecieved.Location = New System.Drawing.Point(225, 152)
        Me.RBRecieved.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RBRecieved.Name = "RBRecieved"
        Me.RBRecieved.Size = New System.Drawing.Size(79, 17)
        Me.RBRecieved.TabIndex = 16
        Me.RBRecieved.Text = "Recieved"
        Me.RBRecieved.UseVisualStyleBackColor = True
        '
        'RBOrder
        '
        Me.RBOrder.AutoSize = True
        Me.RBOrder.Checked = True
        Me.RBOrder.Location = New System.Drawing.Point(112, 152)
        Me.RBOrder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RBOrder.Name = "RBOrder"
        Me.RBOrder.Size = New System.Drawing.Size(76, 17)
        Me.RBOrder.TabIndex = 7
        Me.RBOrder.TabStop = True
        Me.RBOrder.Text = "On Order"
        Me.RBOrder.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(52, 153)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(43, 13)
        Me.Label35.TabIndex = 121
        Me.Label35.Text = "Status"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(3, 180)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 13)
        Me.Label19.TabIndex = 120
        Me.Label19.Text = "Recieved Date"
        Me.Label19.Visible = False
        '
        'DtpRecieved
        '
        Me.DtpRecieved.CustomFormat = "dd MMM ,yyyy"
        Me.DtpRecieved.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpRecieved.Location = New System.Drawing.Point(112, 176)
        Me.DtpRecieved.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtpRecieved.Name = "DtpRecieved"
        Me.DtpRecieved.Size = New System.Drawing.Size(117, 20)
        Me.DtpRecieved.TabIndex = 8
        Me.DtpRecieved.Visible = False
        '
        'cmbDoctor
        '
        Me.cmbDoctor.BackColor = System.Drawing.Color.White
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(111, 78)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(243, 21)
        Me.cmbDoctor.TabIndex = 4
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(33, 79)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(61, 13)
        Me.Label31.TabIndex = 117
        Me.Label31.Text = "Employee"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(95, 31)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(12, 13)
        Me.Label32.TabIndex = 118
        Me.Label32.Text = "*"
        '
        'cmbSupplier
        '
        Me.cmbSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSupplier.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSupplier.FormattingEnabled = True
        Me.cmbSupplier.Location = New System.Drawing.Point(111, 32)
        Me.cmbSupplier.Name = "cmbSupplier"
        Me.cmbSupplier.Size = New System.Drawing.Size(243, 21)
        Me.cmbSupplier.TabIndex = 2
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(41, 31)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(53, 13)
        Me.Label21.TabIndex = 114
        Me.Label21.Text = "Supplier"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Wheat
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(327, 57)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 18)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(201, 103)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 111
        Me.Label14.Text = "Unit Price"
        '
        'txtuprice
        '
        Me.txtuprice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtuprice.Location = New System.Drawing.Point(282, 102)
        Me.txtuprice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtuprice.Name = "txtuprice"
        Me.txtuprice.Size = New System.Drawing.Size(72, 20)
        Me.txtuprice.TabIndex = 6
        Me.txtuprice.Text = "0"
        '
        'DtpManu
        '
        Me.DtpManu.CustomFormat = "dd MMM ,yyyy"
        Me.DtpManu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtpManu.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtpManu.Location = New System.Drawing.Point(112, 200)
        Me.DtpManu.Name = "DtpManu"
        Me.DtpManu.Size = New System.Drawing.Size(117, 20)
        Me.DtpManu.TabIndex = 9
        Me.DtpManu.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(16, 203)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(78, 13)
        Me.Label11.TabIndex = 104
        Me.Label11.Text = "Manufacture"
        Me.Label11.Visible = False
        '
        'dtpExpire
        '
        Me.dtpExpire.CustomFormat = "dd MMM ,yyyy"
        Me.dtpExpire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpExpire.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpExpire.Location = New System.Drawing.Point(112, 225)
        Me.dtpExpire.Name = "dtpExpire"
        Me.dtpExpire.Size = New System.Drawing.Size(117, 20)
        Me.dtpExpire.TabIndex = 10
        Me.dtpExpire.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(52, 227)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 102
        Me.Label10.Text = "Expire"
        Me.Label10.Visible = False
        '
        'LblClear
        '
        Me.LblClear.AutoSize = True
        Me.LblClear.BackColor = System.Drawing.Color.LightGray
        Me.LblClear.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblClear.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblClear.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LblClear.Location = New System.Drawing.Point(212, 249)
        Me.LblClear.Name = "LblClear"
        Me.LblClear.Size = New System.Drawing.Size(38, 15)
        Me.LblClear.TabIndex = 13
        Me.LblClear.Text = "Clear"
        '
        'cmbProduct
        '
        Me.cmbProduct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProduct.FormattingEnabled = True
        Me.cmbProduct.Location = New System.Drawing.Point(111, 55)
        Me.cmbProduct.Name = "cmbProduct"
        Me.cmbProduct.Size = New System.Drawing.Size(243, 21)
        Me.cmbProduct.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(44, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "Product"
        '
        'txtavailable
        '
        Me.txtavailable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtavailable.Enabled = False
        Me.txtavailable.Location = New System.Drawing.Point(282, 129)
        Me.txtavailable.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtavailable.Name = "txtavailable"
        Me.txtavailable.Size = New System.Drawing.Size(72, 20)
        Me.txtavailable.TabIndex = 13
        Me.txtavailable.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(204, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Inventory"
        '
        'LBLRemove
        '
        Me.LBLRemove.AutoSize = True
        Me.LBLRemove.BackColor = System.Drawing.Color.LightGray
        Me.LBLRemove.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBLRemove.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LBLRemove.Location = New System.Drawing.Point(150, 249)
        Me.LBLRemove.Name = "LBLRemove"
        Me.LBLRemove.Size = New System.Drawing.Size(56, 15)
        Me.LBLRemove.TabIndex = 12
        Me.LBLRemove.Text = "Remove"
        '
        'LBLAdd
        '
        Me.LBLAdd.AutoSize = True
        Me.LBLAdd.BackColor = System.Drawing.Color.LightGray
        Me.LBLAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBLAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LBLAdd.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.LBLAdd.Location = New System.Drawing.Point(112, 249)
        Me.LBLAdd.Name = "LBLAdd"
        Me.LBLAdd.Size = New System.Drawing.Size(31, 15)
        Me.LBLAdd.TabIndex = 11
        Me.LBLAdd.Text = "Add"
        '
        'TxtTotal
        '
        Me.TxtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTotal.Enabled = False
        Me.TxtTotal.Location = New System.Drawing.Point(111, 129)
        Me.TxtTotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.Size = New System.Drawing.Size(72, 20)
        Me.TxtTotal.TabIndex = 12
        Me.TxtTotal.Text = "0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(59, 130)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(36, 13)
        Me.Label29.TabIndex = 88
        Me.Label29.Text = "Total"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(189, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 69
        Me.Label6.Text = "Date"
        '
        'TxtAmount
        '
        Me.TxtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtAmount.Location = New System.Drawing.Point(111, 103)
        Me.TxtAmount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtAmount.Name = "TxtAmount"
        Me.TxtAmount.Size = New System.Drawing.Size(72, 20)
        Me.TxtAmount.TabIndex = 5
        Me.TxtAmount.Text = "0"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(41, 102)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(54, 13)
        Me.Label26.TabIndex = 85
        Me.Label26.Text = "Quantity"
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd MMM ,yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(224, 11)
        Me.dtpDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(130, 20)
        Me.dtpDate.TabIndex = 1
        '
        'txtinvoice
        '
        Me.txtinvoice.BackColor = System.Drawing.Color.White
        Me.txtinvoice.Enabled = False
        Me.txtinvoice.Location = New System.Drawing.Point(111, 11)
        Me.txtinvoice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtinvoice.Name = "txtinvoice"
        Me.txtinvoice.Size = New System.Drawing.Size(76, 20)
        Me.txtinvoice.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(267, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 13)
        Me.Label12.TabIndex = 112
        Me.Label12.Text = "*"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(95, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(12, 13)
        Me.Label5.TabIndex = 100
        Me.Label5.Text = "*"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(95, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(12, 13)
        Me.Label9.TabIndex = 97
        Me.Label9.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(33, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 13)
        Me.Label7.TabIndex = 72
        Me.Label7.Text = "Order No."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(95, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "*"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GRDT)
        Me.GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(366, -1)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Size = New System.Drawing.Size(408, 274)
        Me.GroupBox6.TabIndex = 23
        Me.GroupBox6.TabStop = False
        '
        'GRDT
        '
        Me.GRDT.AllowDrop = True
        Me.GRDT.AllowUserToAddRows = False
        Me.GRDT.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GRDT.BackgroundColor = System.Drawing.Color.Lavender
        Me.GRDT.Location = New System.Drawing.Point(6, 16)
        Me.GRDT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GRDT.Name = "GRDT"
        Me.GRDT.ReadOnly = True
        Me.GRDT.RowTemplate.Height = 26
        Me.GRDT.Size = New System.Drawing.Size(395, 254)
        Me.GRDT.TabIndex = 14
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(2, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(36, 13)
        Me.Label18.TabIndex = 79
        Me.Label18.Text = "Total"
        '
        'txtTempTotal
        '
        Me.txtTempTotal.BackColor = System.Drawing.Color.White
        Me.txtTempTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTempTotal.Location = New System.Drawing.Point(6, 28)
        Me.txtTempTotal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTempTotal.Name = "txtTempTotal"
        Me.txtTempTotal.ReadOnly = True
        Me.txtTempTotal.Size = New System.Drawing.Size(103, 20)
        Me.txtTempTotal.TabIndex = 15
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.cmdPrintStock)
        Me.GroupBox2.Controls.Add(Me.cmdDelete)
        Me.GroupBox2.Controls.Add(Me.cmdEdit)
        Me.GroupBox2.Controls.Add(Me.cmdClear)
        Me.GroupBox2.Controls.Add(Me.cmdSave)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(100, 345)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox2.Size = New System.Drawing.Size(578, 37)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(349, 10)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(92, 23)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "Print Order"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmdPrintStock
        '
        Me.cmdPrintStock.Location = New System.Drawing.Point(447, 10)
        Me.cmdPrintStock.Name = "cmdPrintStock"
        Me.cmdPrintStock.Size = New System.Drawing.Size(101, 23)
        Me.cmdPrintStock.TabIndex = 27
        Me.cmdPrintStock.Text = "Print Stock"
        Me.cmdPrintStock.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(267, 10)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 23)
        Me.cmdDelete.TabIndex = 25
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(103, 10)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(75, 23)
        Me.cmdEdit.TabIndex = 23
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(21, 10)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(75, 23)
        Me.cmdClear.TabIndex = 22
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(185, 10)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 24
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(393, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 13)
        Me.Label4.TabIndex = 83
        Me.Label4.Text = "Paid"
        '
        'TxtPaid
        '
        Me.TxtPaid.BackColor = System.Drawing.Color.White
        Me.TxtPaid.Location = New System.Drawing.Point(396, 28)
        Me.TxtPaid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtPaid.Name = "TxtPaid"
        Me.TxtPaid.Size = New System.Drawing.Size(112, 20)
        Me.TxtPaid.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(117, 13)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "Discount(%)"
        '
        'TxtDiscount
        '
        Me.TxtDiscount.BackColor = System.Drawing.Color.White
        Me.TxtDiscount.Location = New System.Drawing.Point(115, 28)
        Me.TxtDiscount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtDiscount.Name = "TxtDiscount"
        Me.TxtDiscount.Size = New System.Drawing.Size(76, 20)
        Me.TxtDiscount.TabIndex = 16
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.TxtStatus)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.TxtBalance)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.TxtNet)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.TxtTax)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtPaid)
        Me.GroupBox1.Controls.Add(Me.txtTempTotal)
        Me.GroupBox1.Controls.Add(Me.TxtDiscount)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 283)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(762, 54)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(629, 13)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(43, 13)
        Me.Label39.TabIndex = 93
        Me.Label39.Text = "Status"
        '
        'TxtStatus
        '
        Me.TxtStatus.BackColor = System.Drawing.Color.White
        Me.TxtStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtStatus.Enabled = False
        Me.TxtStatus.Location = New System.Drawing.Point(632, 28)
        Me.TxtStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtStatus.Name = "TxtStatus"
        Me.TxtStatus.ReadOnly = True
        Me.TxtStatus.Size = New System.Drawing.Size(112, 20)
        Me.TxtStatus.TabIndex = 21
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(511, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(53, 13)
        Me.Label38.TabIndex = 91
        Me.Label38.Text = "Balance"
        '
        'TxtBalance
        '
        Me.TxtBalance.BackColor = System.Drawing.Color.White
        Me.TxtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBalance.Enabled = False
        Me.TxtBalance.Location = New System.Drawing.Point(514, 28)
        Me.TxtBalance.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtBalance.Name = "TxtBalance"
        Me.TxtBalance.ReadOnly = True
        Me.TxtBalance.Size = New System.Drawing.Size(112, 20)
        Me.TxtBalance.TabIndex = 20
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(274, 13)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 13)
        Me.Label37.TabIndex = 89
        Me.Label37.Text = "Net"
        '
        'TxtNet
        '
        Me.TxtNet.BackColor = System.Drawing.Color.White
        Me.TxtNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtNet.Enabled = False
        Me.TxtNet.Location = New System.Drawing.Point(277, 28)
        Me.TxtNet.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.ReadOnly = True
        Me.TxtNet.Size = New System.Drawing.Size(112, 20)
        Me.TxtNet.TabIndex = 18
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(201, 13)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(45, 13)
        Me.Label36.TabIndex = 87
        Me.Label36.Text = "Tax(%)"
        '
        'TxtTax
        '
        Me.TxtTax.BackColor = System.Drawing.Color.White
        Me.TxtTax.Location = New System.Drawing.Point(204, 28)
        Me.TxtTax.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtTax.Name = "TxtTax"
        Me.TxtTax.Size = New System.Drawing.Size(67, 20)
        Me.TxtTax.TabIndex = 17
        '
        'frmPurchases
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(780, 594)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.PurchaseGrid)
        Me.Controls.Add(Me.GrpSearch)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmPurchases"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Inventory Purchase Orders"
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PurchaseGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.Pnlinfo.ResumeLayout(False)
        Me.Pnlinfo.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlAmount.ResumeLayout(False)
        Me.PnlAmount.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.GRDT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
