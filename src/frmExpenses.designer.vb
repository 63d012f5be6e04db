Partial Class frmExpenses
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPaid As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtUnits As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbPMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents tvExpenses As System.Windows.Forms.TreeView
    Friend WithEvents catName As System.Windows.Forms.Label
    Friend WithEvents cmbSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents panExp As System.Windows.Forms.Panel
    Friend WithEvents errProviderCat As System.Windows.Forms.ErrorProvider
    Friend WithEvents gridEmpExpenses As System.Windows.Forms.DataGridView
    Friend WithEvents cmdCat As System.Windows.Forms.Button
    Friend WithEvents cmdAccount As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents rbA As System.Windows.Forms.RadioButton
    Friend WithEvents rbP As System.Windows.Forms.RadioButton
    Friend WithEvents expGridView As System.Windows.Forms.DataGridView
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdprintbal As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents secmdCat As System.Windows.Forms.Button
    Friend WithEvents setvExp As System.Windows.Forms.TreeView
    Friend WithEvents secatN As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents secmbPMode As System.Windows.Forms.ComboBox
    Friend WithEvents seCmbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents seCmbSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
Partial Class frmExpenses
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.setvExp = New System.Windows.Forms.TreeView
        Me.panExp = New System.Windows.Forms.Panel
        Me.Label41 = New System.Windows.Forms.Label
        Me.lblRemainpaid = New System.Windows.Forms.Label
        Me.lblpaid = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.gridEmpExpenses = New System.Windows.Forms.DataGridView
        Me.rbP = New System.Windows.Forms.RadioButton
        Me.rbA = New System.Windows.Forms.RadioButton
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tvExpenses = New System.Windows.Forms.TreeView
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label47 = New System.Windows.Forms.Label
        Me.lAdd = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.nCurr = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.catName = New System.Windows.Forms.Label
        Me.cmdCat = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtUnits = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.txtTax = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.txtPaid = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtBalance = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.dtpDate = New System.Windows.Forms.DateTimePicker
        Me.lblcode = New System.Windows.Forms.Label
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.cmbPMode = New System.Windows.Forms.ComboBox
        Me.PicAddNew = New System.Windows.Forms.PictureBox
        Me.PicDelete = New System.Windows.Forms.PictureBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmbSupplier = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmbStatus = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmdAccount = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tabPerM = New System.Windows.Forms.TabPage
        Me.Button2 = New System.Windows.Forms.Button
        Me.cmdGraph = New System.Windows.Forms.Button
        Me.cmbMonthTo = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.cmbMonth = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.cmbYear = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.tabYear = New System.Windows.Forms.TabPage
        Me.cmdGRYear = New System.Windows.Forms.Button
        Me.cmbYearTo = New System.Windows.Forms.ComboBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.cmbYearFrom = New System.Windows.Forms.ComboBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdprintbal = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.secatN = New System.Windows.Forms.Label
        Me.secmdCat = New System.Windows.Forms.Button
        Me.Label21 = New System.Windows.Forms.Label
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.Label22 = New System.Windows.Forms.Label
        Me.secmbPMode = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.seCmbSupplier = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.Label20 = New System.Windows.Forms.Label
        Me.seCmbStatus = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.CmbseDoctor = New System.Windows.Forms.ComboBox
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.expGridView = New System.Windows.Forms.DataGridView
        Me.errProviderCat = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.panExp.SuspendLayout()
        CType(Me.gridEmpExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabPerM.SuspendLayout()
        Me.tabYear.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.expGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errProviderCat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'setvExp
        '
        Me.setvExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.setvExp.Location = New System.Drawing.Point(86, 310)
        Me.setvExp.Name = "setvExp"
        Me.setvExp.Size = New System.Drawing.Size(222, 200)
        Me.setvExp.TabIndex = 12
        Me.setvExp.Visible = False
        '
        'panExp
        '
        Me.panExp.BackColor = System.Drawing.Color.Bisque
        Me.panExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panExp.Controls.Add(Me.Label41)
        Me.panExp.Controls.Add(Me.lblRemainpaid)
        Me.panExp.Controls.Add(Me.lblpaid)
        Me.panExp.Controls.Add(Me.Label44)
        Me.panExp.Controls.Add(Me.Label43)
        Me.panExp.Controls.Add(Me.Label15)
        Me.panExp.Controls.Add(Me.Label14)
        Me.panExp.Controls.Add(Me.Label13)
        Me.panExp.Controls.Add(Me.Label12)
        Me.panExp.Controls.Add(Me.gridEmpExpenses)
        Me.panExp.Controls.Add(Me.rbP)
        Me.panExp.Controls.Add(Me.rbA)
        Me.panExp.Controls.Add(Me.Label25)
        Me.panExp.Controls.Add(Me.Label11)
        Me.panExp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panExp.ForeColor = System.Drawing.Color.Navy
        Me.panExp.Location = New System.Drawing.Point(398, 4)
        Me.panExp.Name = "panExp"
        Me.panExp.Size = New System.Drawing.Size(386, 226)
        Me.panExp.TabIndex = 1
        '
        'Label41
        '
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.Location = New System.Drawing.Point(6, 193)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(372, 28)
        Me.Label41.TabIndex = 13
        Me.Label41.Text = "The employees' shares must add up to the Total, and their paid parts to the Paid amount, before the expense can be saved."
        '
        'lblRemainpaid
        '
        Me.lblRemainpaid.AutoSize = True
        Me.lblRemainpaid.ForeColor = System.Drawing.Color.Maroon
        Me.lblRemainpaid.Location = New System.Drawing.Point(304, 174)
        Me.lblRemainpaid.Name = "lblRemainpaid"
        Me.lblRemainpaid.Size = New System.Drawing.Size(14, 13)
        Me.lblRemainpaid.TabIndex = 12
        Me.lblRemainpaid.Text = "0"
        '
        'lblpaid
        '
        Me.lblpaid.AutoSize = True
        Me.lblpaid.ForeColor = System.Drawing.Color.Maroon
        Me.lblpaid.Location = New System.Drawing.Point(304, 156)
        Me.lblpaid.Name = "lblpaid"
        Me.lblpaid.Size = New System.Drawing.Size(14, 13)
        Me.lblpaid.TabIndex = 11
        Me.lblpaid.Text = "0"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(196, 174)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(97, 13)
        Me.Label44.TabIndex = 10
        Me.Label44.Text = "Paid Remaining"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(196, 156)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(88, 13)
        Me.Label43.TabIndex = 9
        Me.Label43.Text = "Paid Assigned"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Maroon
        Me.Label15.Location = New System.Drawing.Point(100, 174)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(14, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "0"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Maroon
        Me.Label14.Location = New System.Drawing.Point(100, 156)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(14, 13)
        Me.Label14.TabIndex = 7
        Me.Label14.Text = "0"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 174)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 13)
        Me.Label13.TabIndex = 6
        Me.Label13.Text = "Remaining"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 156)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Assigned"
        '
        'gridEmpExpenses
        '
        Me.gridEmpExpenses.AllowUserToAddRows = False
        Me.gridEmpExpenses.AllowUserToDeleteRows = False
        Me.gridEmpExpenses.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridEmpExpenses.BackgroundColor = System.Drawing.Color.White
        Me.gridEmpExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridEmpExpenses.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gridEmpExpenses.Location = New System.Drawing.Point(6, 42)
        Me.gridEmpExpenses.MultiSelect = False
        Me.gridEmpExpenses.Name = "gridEmpExpenses"
        Me.gridEmpExpenses.RowHeadersWidth = 24
        Me.gridEmpExpenses.Size = New System.Drawing.Size(372, 108)
        Me.gridEmpExpenses.TabIndex = 4
        '
        'rbP
        '
        Me.rbP.AutoSize = True
        Me.rbP.Location = New System.Drawing.Point(100, 20)
        Me.rbP.Name = "rbP"
        Me.rbP.Size = New System.Drawing.Size(88, 17)
        Me.rbP.TabIndex = 3
        Me.rbP.Text = "Percentage"
        Me.rbP.UseVisualStyleBackColor = True
        '
        'rbA
        '
        Me.rbA.AutoSize = True
        Me.rbA.Checked = True
        Me.rbA.Location = New System.Drawing.Point(8, 20)
        Me.rbA.Name = "rbA"
        Me.rbA.Size = New System.Drawing.Size(67, 17)
        Me.rbA.TabIndex = 2
        Me.rbA.TabStop = True
        Me.rbA.Text = "Amount"
        Me.rbA.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label25.Image = My.Resources.Resources.close
        Me.Label25.Location = New System.Drawing.Point(364, 1)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 16)
        Me.Label25.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 4)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(203, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Share the Expense among Employees"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.tvExpenses)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.catName)
        Me.GroupBox1.Controls.Add(Me.cmdCat)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.txtUnits)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.txtPrice)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.txtTax)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtTotal)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.txtPaid)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.txtBalance)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.dtpDate)
        Me.GroupBox1.Controls.Add(Me.lblcode)
        Me.GroupBox1.Controls.Add(Me.txtCode)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.cmbPMode)
        Me.GroupBox1.Controls.Add(Me.PicAddNew)
        Me.GroupBox1.Controls.Add(Me.PicDelete)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.cmbSupplier)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.cmbStatus)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmdAccount)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(2, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(392, 266)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Expense"
        '
        'tvExpenses
        '
        Me.tvExpenses.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvExpenses.Location = New System.Drawing.Point(104, 36)
        Me.tvExpenses.Name = "tvExpenses"
        Me.tvExpenses.Size = New System.Drawing.Size(256, 200)
        Me.tvExpenses.TabIndex = 11
        Me.tvExpenses.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Thistle
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.lAdd)
        Me.Panel2.Controls.Add(Me.LinkLabel1)
        Me.Panel2.Controls.Add(Me.cmdAdd)
        Me.Panel2.Controls.Add(Me.nCurr)
        Me.Panel2.Controls.Add(Me.Label38)
        Me.Panel2.Location = New System.Drawing.Point(104, 182)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(256, 59)
        Me.Panel2.TabIndex = 12
        Me.Panel2.Visible = False
        '
        'Label47
        '
        Me.Label47.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label47.Image = My.Resources.Resources.close
        Me.Label47.Location = New System.Drawing.Point(235, -1)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(19, 16)
        Me.Label47.TabIndex = 5
        '
        'lAdd
        '
        Me.lAdd.AutoSize = True
        Me.lAdd.LinkColor = System.Drawing.Color.Navy
        Me.lAdd.Location = New System.Drawing.Point(136, 37)
        Me.lAdd.Name = "lAdd"
        Me.lAdd.Size = New System.Drawing.Size(29, 13)
        Me.lAdd.TabIndex = 3
        Me.lAdd.TabStop = True
        Me.lAdd.Text = "Add"
        Me.lAdd.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.RosyBrown
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(167, 37)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(44, 13)
        Me.LinkLabel1.TabIndex = 4
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Delete"
        Me.LinkLabel1.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(63, 34)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(51, 20)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "Save"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'nCurr
        '
        Me.nCurr.Location = New System.Drawing.Point(63, 11)
        Me.nCurr.MaxLength = 50
        Me.nCurr.Name = "nCurr"
        Me.nCurr.Size = New System.Drawing.Size(168, 20)
        Me.nCurr.TabIndex = 1
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(3, 13)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(55, 13)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Payment"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Category"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(90, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(12, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "*"
        '
        'catName
        '
        Me.catName.BackColor = System.Drawing.Color.White
        Me.catName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.catName.ForeColor = System.Drawing.Color.Black
        Me.catName.Location = New System.Drawing.Point(104, 15)
        Me.catName.Name = "catName"
        Me.catName.Size = New System.Drawing.Size(222, 20)
        Me.catName.TabIndex = 15
        Me.catName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCat
        '
        Me.cmdCat.BackColor = System.Drawing.Color.Wheat
        Me.cmdCat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdCat.ForeColor = System.Drawing.Color.Blue
        Me.cmdCat.Location = New System.Drawing.Point(330, 14)
        Me.cmdCat.Name = "cmdCat"
        Me.cmdCat.Size = New System.Drawing.Size(30, 22)
        Me.cmdCat.TabIndex = 0
        Me.cmdCat.Text = "..."
        Me.cmdCat.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDescription.Location = New System.Drawing.Point(104, 39)
        Me.txtDescription.MaxLength = 255
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(256, 20)
        Me.txtDescription.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Units"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(90, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(12, 13)
        Me.Label31.TabIndex = 18
        Me.Label31.Text = "*"
        '
        'txtUnits
        '
        Me.txtUnits.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUnits.Location = New System.Drawing.Point(104, 63)
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(78, 20)
        Me.txtUnits.TabIndex = 2
        Me.txtUnits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(190, 66)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Unit Price"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(260, 64)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(12, 13)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "*"
        '
        'txtPrice
        '
        Me.txtPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrice.Location = New System.Drawing.Point(274, 63)
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(86, 20)
        Me.txtPrice.TabIndex = 3
        Me.txtPrice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 90)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(28, 13)
        Me.Label39.TabIndex = 21
        Me.Label39.Text = "Tax"
        '
        'txtTax
        '
        Me.txtTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTax.Location = New System.Drawing.Point(104, 87)
        Me.txtTax.Name = "txtTax"
        Me.txtTax.Size = New System.Drawing.Size(60, 20)
        Me.txtTax.TabIndex = 4
        Me.txtTax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(166, 90)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(19, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "%"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(190, 90)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(36, 13)
        Me.Label16.TabIndex = 23
        Me.Label16.Text = "Total"
        '
        'txtTotal
        '
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTotal.Location = New System.Drawing.Point(274, 87)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(86, 20)
        Me.txtTotal.TabIndex = 24
        Me.txtTotal.TabStop = False
        Me.txtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 114)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Paid"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(90, 112)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(12, 13)
        Me.Label29.TabIndex = 26
        Me.Label29.Text = "*"
        '
        'txtPaid
        '
        Me.txtPaid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPaid.Location = New System.Drawing.Point(104, 111)
        Me.txtPaid.Name = "txtPaid"
        Me.txtPaid.Size = New System.Drawing.Size(78, 20)
        Me.txtPaid.TabIndex = 5
        Me.txtPaid.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(190, 114)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 13)
        Me.Label17.TabIndex = 27
        Me.Label17.Text = "Balance"
        '
        'txtBalance
        '
        Me.txtBalance.BackColor = System.Drawing.Color.White
        Me.txtBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtBalance.Location = New System.Drawing.Point(274, 111)
        Me.txtBalance.Name = "txtBalance"
        Me.txtBalance.ReadOnly = True
        Me.txtBalance.Size = New System.Drawing.Size(86, 20)
        Me.txtBalance.TabIndex = 28
        Me.txtBalance.TabStop = False
        Me.txtBalance.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 138)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "Date"
        '
        'dtpDate
        '
        Me.dtpDate.CustomFormat = "dd MMM ,yyyy"
        Me.dtpDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDate.Location = New System.Drawing.Point(104, 135)
        Me.dtpDate.Name = "dtpDate"
        Me.dtpDate.Size = New System.Drawing.Size(140, 20)
        Me.dtpDate.TabIndex = 6
        '
        'lblcode
        '
        Me.lblcode.AutoSize = True
        Me.lblcode.Location = New System.Drawing.Point(250, 138)
        Me.lblcode.Name = "lblcode"
        Me.lblcode.Size = New System.Drawing.Size(36, 13)
        Me.lblcode.TabIndex = 30
        Me.lblcode.Text = "Code"
        Me.lblcode.Visible = False
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.Color.White
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCode.Location = New System.Drawing.Point(290, 135)
        Me.txtCode.MaxLength = 50
        Me.txtCode.Name = "txtCode"
        Me.txtCode.ReadOnly = True
        Me.txtCode.Size = New System.Drawing.Size(70, 20)
        Me.txtCode.TabIndex = 31
        Me.txtCode.TabStop = False
        Me.txtCode.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Wheat
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.ForeColor = System.Drawing.Color.Blue
        Me.Button1.Location = New System.Drawing.Point(333, 156)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(27, 18)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "Payment Mode"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(90, 160)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(12, 13)
        Me.Label27.TabIndex = 34
        Me.Label27.Text = "*"
        '
        'cmbPMode
        '
        Me.cmbPMode.BackColor = System.Drawing.Color.White
        Me.cmbPMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPMode.FormattingEnabled = True
        Me.cmbPMode.Location = New System.Drawing.Point(104, 159)
        Me.cmbPMode.Name = "cmbPMode"
        Me.cmbPMode.Size = New System.Drawing.Size(210, 21)
        Me.cmbPMode.TabIndex = 7
        '
        'PicAddNew
        '
        Me.PicAddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAddNew.Image = My.Resources.Resources.addnew
        Me.PicAddNew.Location = New System.Drawing.Point(320, 159)
        Me.PicAddNew.Name = "PicAddNew"
        Me.PicAddNew.Size = New System.Drawing.Size(16, 21)
        Me.PicAddNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAddNew.TabIndex = 35
        Me.PicAddNew.TabStop = False
        Me.PicAddNew.Tag = "Add New"
        '
        'PicDelete
        '
        Me.PicDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicDelete.Image = My.Resources.Resources.delete1
        Me.PicDelete.Location = New System.Drawing.Point(340, 159)
        Me.PicDelete.Name = "PicDelete"
        Me.PicDelete.Size = New System.Drawing.Size(16, 21)
        Me.PicDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDelete.TabIndex = 36
        Me.PicDelete.TabStop = False
        Me.PicDelete.Tag = "Delete"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 186)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(53, 13)
        Me.Label9.TabIndex = 37
        Me.Label9.Text = "Supplier"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(90, 184)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(12, 13)
        Me.Label28.TabIndex = 38
        Me.Label28.Text = "*"
        '
        'cmbSupplier
        '
        Me.cmbSupplier.BackColor = System.Drawing.Color.White
        Me.cmbSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSupplier.FormattingEnabled = True
        Me.cmbSupplier.Location = New System.Drawing.Point(104, 183)
        Me.cmbSupplier.Name = "cmbSupplier"
        Me.cmbSupplier.Size = New System.Drawing.Size(256, 21)
        Me.cmbSupplier.TabIndex = 8
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 210)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Status"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label32.Location = New System.Drawing.Point(90, 208)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(12, 13)
        Me.Label32.TabIndex = 40
        Me.Label32.Text = "*"
        '
        'cmbStatus
        '
        Me.cmbStatus.BackColor = System.Drawing.Color.White
        Me.cmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStatus.FormattingEnabled = True
        Me.cmbStatus.Location = New System.Drawing.Point(104, 207)
        Me.cmbStatus.Name = "cmbStatus"
        Me.cmbStatus.Size = New System.Drawing.Size(160, 21)
        Me.cmbStatus.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(8, 237)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 13)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Employees"
        '
        'cmdAccount
        '
        Me.cmdAccount.Location = New System.Drawing.Point(104, 232)
        Me.cmdAccount.Name = "cmdAccount"
        Me.cmdAccount.Size = New System.Drawing.Size(190, 24)
        Me.cmdAccount.TabIndex = 10
        Me.cmdAccount.Text = "Share among Employees"
        Me.cmdAccount.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.Label52)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.Color.Navy
        Me.Panel1.Location = New System.Drawing.Point(398, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(386, 44)
        Me.Panel1.TabIndex = 10
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(124, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 20)
        Me.Label24.TabIndex = 1
        Me.Label24.Text = "None"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(8, 14)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(97, 13)
        Me.Label52.TabIndex = 0
        Me.Label52.Text = "Expense Status :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TabControl1)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(398, 52)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(386, 176)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Graphs"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabPerM)
        Me.TabControl1.Controls.Add(Me.tabYear)
        Me.TabControl1.Location = New System.Drawing.Point(8, 18)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(370, 150)
        Me.TabControl1.TabIndex = 0
        '
        'tabPerM
        '
        Me.tabPerM.Controls.Add(Me.Button2)
        Me.tabPerM.Controls.Add(Me.cmdGraph)
        Me.tabPerM.Controls.Add(Me.cmbMonthTo)
        Me.tabPerM.Controls.Add(Me.Label35)
        Me.tabPerM.Controls.Add(Me.cmbMonth)
        Me.tabPerM.Controls.Add(Me.Label34)
        Me.tabPerM.Controls.Add(Me.cmbYear)
        Me.tabPerM.Controls.Add(Me.Label33)
        Me.tabPerM.Location = New System.Drawing.Point(4, 22)
        Me.tabPerM.Name = "tabPerM"
        Me.tabPerM.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPerM.Size = New System.Drawing.Size(362, 124)
        Me.tabPerM.TabIndex = 0
        Me.tabPerM.Text = "Monthly"
        Me.tabPerM.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(186, 78)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 26)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Graph by Category"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'cmdGraph
        '
        Me.cmdGraph.Location = New System.Drawing.Point(20, 78)
        Me.cmdGraph.Name = "cmdGraph"
        Me.cmdGraph.Size = New System.Drawing.Size(150, 26)
        Me.cmdGraph.TabIndex = 3
        Me.cmdGraph.Text = "Graph by Month"
        Me.cmdGraph.UseVisualStyleBackColor = True
        '
        'cmbMonthTo
        '
        Me.cmbMonthTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonthTo.FormattingEnabled = True
        Me.cmbMonthTo.Location = New System.Drawing.Point(220, 44)
        Me.cmbMonthTo.Name = "cmbMonthTo"
        Me.cmbMonthTo.Size = New System.Drawing.Size(116, 21)
        Me.cmbMonthTo.TabIndex = 2
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(190, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(22, 13)
        Me.Label35.TabIndex = 7
        Me.Label35.Text = "To"
        '
        'cmbMonth
        '
        Me.cmbMonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMonth.FormattingEnabled = True
        Me.cmbMonth.Location = New System.Drawing.Point(64, 44)
        Me.cmbMonth.Name = "cmbMonth"
        Me.cmbMonth.Size = New System.Drawing.Size(116, 21)
        Me.cmbMonth.TabIndex = 1
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(14, 47)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(34, 13)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "From"
        '
        'cmbYear
        '
        Me.cmbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYear.FormattingEnabled = True
        Me.cmbYear.Location = New System.Drawing.Point(64, 12)
        Me.cmbYear.Name = "cmbYear"
        Me.cmbYear.Size = New System.Drawing.Size(116, 21)
        Me.cmbYear.TabIndex = 0
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(14, 15)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(33, 13)
        Me.Label33.TabIndex = 5
        Me.Label33.Text = "Year"
        '
        'tabYear
        '
        Me.tabYear.Controls.Add(Me.cmdGRYear)
        Me.tabYear.Controls.Add(Me.cmbYearTo)
        Me.tabYear.Controls.Add(Me.Label37)
        Me.tabYear.Controls.Add(Me.cmbYearFrom)
        Me.tabYear.Controls.Add(Me.Label36)
        Me.tabYear.Location = New System.Drawing.Point(4, 22)
        Me.tabYear.Name = "tabYear"
        Me.tabYear.Padding = New System.Windows.Forms.Padding(3)
        Me.tabYear.Size = New System.Drawing.Size(362, 124)
        Me.tabYear.TabIndex = 1
        Me.tabYear.Text = "Yearly"
        Me.tabYear.UseVisualStyleBackColor = True
        '
        'cmdGRYear
        '
        Me.cmdGRYear.Location = New System.Drawing.Point(20, 78)
        Me.cmdGRYear.Name = "cmdGRYear"
        Me.cmdGRYear.Size = New System.Drawing.Size(150, 26)
        Me.cmdGRYear.TabIndex = 2
        Me.cmdGRYear.Text = "Graph by Year"
        Me.cmdGRYear.UseVisualStyleBackColor = True
        '
        'cmbYearTo
        '
        Me.cmbYearTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearTo.FormattingEnabled = True
        Me.cmbYearTo.Location = New System.Drawing.Point(220, 12)
        Me.cmbYearTo.Name = "cmbYearTo"
        Me.cmbYearTo.Size = New System.Drawing.Size(116, 21)
        Me.cmbYearTo.TabIndex = 1
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(190, 15)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(22, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "To"
        '
        'cmbYearFrom
        '
        Me.cmbYearFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbYearFrom.FormattingEnabled = True
        Me.cmbYearFrom.Location = New System.Drawing.Point(64, 12)
        Me.cmbYearFrom.Name = "cmbYearFrom"
        Me.cmbYearFrom.Size = New System.Drawing.Size(116, 21)
        Me.cmbYearFrom.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(14, 15)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(34, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "From"
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(400, 234)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(72, 28)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(476, 234)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(72, 28)
        Me.cmdEdit.TabIndex = 3
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(552, 234)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(72, 28)
        Me.cmdDelete.TabIndex = 4
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = False
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(628, 234)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(72, 28)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = False
        '
        'cmdprintbal
        '
        Me.cmdprintbal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprintbal.ForeColor = System.Drawing.Color.Navy
        Me.cmdprintbal.Location = New System.Drawing.Point(704, 234)
        Me.cmdprintbal.Name = "cmdprintbal"
        Me.cmdprintbal.Size = New System.Drawing.Size(80, 28)
        Me.cmdprintbal.TabIndex = 6
        Me.cmdprintbal.Text = "Print Unpaid"
        Me.cmdprintbal.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.secatN)
        Me.GroupBox2.Controls.Add(Me.secmdCat)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.dtpFrom)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.secmbPMode)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.seCmbSupplier)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.dtpTo)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.seCmbStatus)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.CmbseDoctor)
        Me.GroupBox2.Controls.Add(Me.cmdSearch)
        Me.GroupBox2.Controls.Add(Me.cmdPrint)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(2, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(782, 98)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(8, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(57, 13)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "Category"
        '
        'secatN
        '
        Me.secatN.BackColor = System.Drawing.Color.White
        Me.secatN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.secatN.ForeColor = System.Drawing.Color.Black
        Me.secatN.Location = New System.Drawing.Point(84, 18)
        Me.secatN.Name = "secatN"
        Me.secatN.Size = New System.Drawing.Size(188, 20)
        Me.secatN.TabIndex = 11
        Me.secatN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'secmdCat
        '
        Me.secmdCat.BackColor = System.Drawing.Color.Wheat
        Me.secmdCat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.secmdCat.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.secmdCat.ForeColor = System.Drawing.Color.Blue
        Me.secmdCat.Location = New System.Drawing.Point(276, 17)
        Me.secmdCat.Name = "secmdCat"
        Me.secmdCat.Size = New System.Drawing.Size(30, 22)
        Me.secmdCat.TabIndex = 0
        Me.secmdCat.Text = "..."
        Me.secmdCat.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(318, 21)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 13)
        Me.Label21.TabIndex = 12
        Me.Label21.Text = "Date From"
        '
        'dtpFrom
        '
        Me.dtpFrom.CustomFormat = "dd MMM ,yyyy"
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpFrom.Location = New System.Drawing.Point(390, 18)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(140, 20)
        Me.dtpFrom.TabIndex = 1
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(540, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 13)
        Me.Label22.TabIndex = 13
        Me.Label22.Text = "Payment Mode"
        '
        'secmbPMode
        '
        Me.secmbPMode.BackColor = System.Drawing.Color.White
        Me.secmbPMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.secmbPMode.FormattingEnabled = True
        Me.secmbPMode.Location = New System.Drawing.Point(632, 17)
        Me.secmbPMode.Name = "secmbPMode"
        Me.secmbPMode.Size = New System.Drawing.Size(140, 21)
        Me.secmbPMode.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(8, 47)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(53, 13)
        Me.Label18.TabIndex = 14
        Me.Label18.Text = "Supplier"
        '
        'seCmbSupplier
        '
        Me.seCmbSupplier.BackColor = System.Drawing.Color.White
        Me.seCmbSupplier.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seCmbSupplier.FormattingEnabled = True
        Me.seCmbSupplier.Location = New System.Drawing.Point(84, 44)
        Me.seCmbSupplier.Name = "seCmbSupplier"
        Me.seCmbSupplier.Size = New System.Drawing.Size(222, 21)
        Me.seCmbSupplier.TabIndex = 3
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(318, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(53, 13)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "Date To"
        '
        'dtpTo
        '
        Me.dtpTo.CustomFormat = "dd MMM ,yyyy"
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpTo.Location = New System.Drawing.Point(390, 44)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(140, 20)
        Me.dtpTo.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(540, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Status"
        '
        'seCmbStatus
        '
        Me.seCmbStatus.BackColor = System.Drawing.Color.White
        Me.seCmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.seCmbStatus.FormattingEnabled = True
        Me.seCmbStatus.Location = New System.Drawing.Point(632, 44)
        Me.seCmbStatus.Name = "seCmbStatus"
        Me.seCmbStatus.Size = New System.Drawing.Size(140, 21)
        Me.seCmbStatus.TabIndex = 5
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(8, 73)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(61, 13)
        Me.Label42.TabIndex = 17
        Me.Label42.Text = "Employee"
        '
        'CmbseDoctor
        '
        Me.CmbseDoctor.BackColor = System.Drawing.Color.White
        Me.CmbseDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbseDoctor.FormattingEnabled = True
        Me.CmbseDoctor.Location = New System.Drawing.Point(84, 70)
        Me.CmbseDoctor.Name = "CmbseDoctor"
        Me.CmbseDoctor.Size = New System.Drawing.Size(222, 21)
        Me.CmbseDoctor.TabIndex = 6
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(592, 68)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(88, 25)
        Me.cmdSearch.TabIndex = 7
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(684, 68)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(88, 25)
        Me.cmdPrint.TabIndex = 8
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'expGridView
        '
        Me.expGridView.AllowUserToAddRows = False
        Me.expGridView.AllowUserToDeleteRows = False
        Me.expGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.expGridView.BackgroundColor = System.Drawing.Color.White
        Me.expGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.expGridView.Location = New System.Drawing.Point(2, 372)
        Me.expGridView.MultiSelect = False
        Me.expGridView.Name = "expGridView"
        Me.expGridView.ReadOnly = True
        Me.expGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.expGridView.Size = New System.Drawing.Size(782, 214)
        Me.expGridView.TabIndex = 8
        '
        'errProviderCat
        '
        Me.errProviderCat.ContainerControl = Me
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'frmExpenses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(788, 590)
        Me.Controls.Add(Me.setvExp)
        Me.Controls.Add(Me.panExp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdprintbal)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.expGridView)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmExpenses"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Expenses"
        Me.panExp.ResumeLayout(False)
        Me.panExp.PerformLayout()
        CType(Me.gridEmpExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabPerM.ResumeLayout(False)
        Me.tabPerM.PerformLayout()
        Me.tabYear.ResumeLayout(False)
        Me.tabYear.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.expGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errProviderCat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
