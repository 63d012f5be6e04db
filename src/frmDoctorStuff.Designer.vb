<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDoctorStuff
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDoctorStuff))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.pAdd = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.nCurr = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PicDelete = New System.Windows.Forms.PictureBox()
        Me.PicAddNew = New System.Windows.Forms.PictureBox()
        Me.cmbSpeciality = New System.Windows.Forms.ComboBox()
        Me.txtFirstname = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CmbWSDay = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CmbFrom = New System.Windows.Forms.ComboBox()
        Me.CmbTo = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.clbWeekdayOff = New System.Windows.Forms.CheckedListBox()
        Me.cmbAppontment = New System.Windows.Forms.ComboBox()
        Me.dtpClosingTime = New System.Windows.Forms.DateTimePicker()
        Me.dtpStartTime = New System.Windows.Forms.DateTimePicker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbDesignation = New System.Windows.Forms.ComboBox()
        Me.cmbTitle = New System.Windows.Forms.ComboBox()
        Me.txtDegree = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GrpSearch = New System.Windows.Forms.GroupBox()
        Me.panse_Doc = New System.Windows.Forms.Panel()
        Me.picExit = New System.Windows.Forms.PictureBox()
        Me.gridse_Doc = New System.Windows.Forms.DataGridView()
        Me.cmbSpeSearch = New System.Windows.Forms.ComboBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmbDesiSearch = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtNameSearch = New System.Windows.Forms.TextBox()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.gridDoctorStuff = New System.Windows.Forms.DataGridView()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GrdHolidays = New System.Windows.Forms.DataGridView()
        Me.cmdholdel = New System.Windows.Forms.Button()
        Me.cmdholsave = New System.Windows.Forms.Button()
        Me.cmdholedit = New System.Windows.Forms.Button()
        Me.cmdhoclear = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RDNormal = New System.Windows.Forms.RadioButton()
        Me.RDMonth = New System.Windows.Forms.RadioButton()
        Me.RDYear = New System.Windows.Forms.RadioButton()
        Me.Dtpickerto = New System.Windows.Forms.DateTimePicker()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.clbDoctors = New System.Windows.Forms.CheckedListBox()
        Me.Dtpickerfrom = New System.Windows.Forms.DateTimePicker()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TXTEmail = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.pAdd.SuspendLayout()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GrpSearch.SuspendLayout()
        Me.panse_Doc.SuspendLayout()
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridse_Doc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridDoctorStuff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.GrdHolidays, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(667, 580)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GrpSearch)
        Me.TabPage1.Controls.Add(Me.gridDoctorStuff)
        Me.TabPage1.Controls.Add(Me.cmdClose)
        Me.TabPage1.Controls.Add(Me.cmdDelete)
        Me.TabPage1.Controls.Add(Me.cmdEdit)
        Me.TabPage1.Controls.Add(Me.cmdClear)
        Me.TabPage1.Controls.Add(Me.cmdSave)
        Me.TabPage1.ForeColor = System.Drawing.Color.Navy
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Size = New System.Drawing.Size(659, 554)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Data"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pAdd)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.TXTEmail)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.DateTimePicker1)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.PicDelete)
        Me.GroupBox1.Controls.Add(Me.PicAddNew)
        Me.GroupBox1.Controls.Add(Me.cmbSpeciality)
        Me.GroupBox1.Controls.Add(Me.txtFirstname)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cmbDesignation)
        Me.GroupBox1.Controls.Add(Me.cmbTitle)
        Me.GroupBox1.Controls.Add(Me.txtDegree)
        Me.GroupBox1.Controls.Add(Me.txtLastName)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(10, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox1.Size = New System.Drawing.Size(647, 265)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'pAdd
        '
        Me.pAdd.BackColor = System.Drawing.Color.Thistle
        Me.pAdd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pAdd.Controls.Add(Me.Label30)
        Me.pAdd.Controls.Add(Me.Label28)
        Me.pAdd.Controls.Add(Me.cmdAdd)
        Me.pAdd.Controls.Add(Me.nCurr)
        Me.pAdd.Location = New System.Drawing.Point(89, 62)
        Me.pAdd.Name = "pAdd"
        Me.pAdd.Size = New System.Drawing.Size(273, 78)
        Me.pAdd.TabIndex = 41
        Me.pAdd.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 26)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(74, 13)
        Me.Label30.TabIndex = 6
        Me.Label30.Text = "Designation"
        '
        'Label28
        '
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label28.Image = CType(resources.GetObject("Label28.Image"), System.Drawing.Image)
        Me.Label28.Location = New System.Drawing.Point(251, -1)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 20)
        Me.Label28.TabIndex = 5
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(78, 48)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(60, 23)
        Me.cmdAdd.TabIndex = 3
        Me.cmdAdd.Text = "Save"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'nCurr
        '
        Me.nCurr.Location = New System.Drawing.Point(78, 22)
        Me.nCurr.MaxLength = 50
        Me.nCurr.Name = "nCurr"
        Me.nCurr.Size = New System.Drawing.Size(179, 20)
        Me.nCurr.TabIndex = 1
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(49, 78)
        Me.Label33.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 13)
        Me.Label33.TabIndex = 44
        Me.Label33.Text = "SSN"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(433, 78)
        Me.Label32.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 13)
        Me.Label32.TabIndex = 43
        Me.Label32.Text = "Joining Date"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(519, 74)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(113, 20)
        Me.DateTimePicker1.TabIndex = 42
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(91, 74)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox1.MaxLength = 50
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(108, 20)
        Me.TextBox1.TabIndex = 41
        '
        'PicDelete
        '
        Me.PicDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicDelete.Image = My.Resources.Resources.delete1
        Me.PicDelete.Location = New System.Drawing.Point(216, 41)
        Me.PicDelete.Name = "PicDelete"
        Me.PicDelete.Size = New System.Drawing.Size(16, 21)
        Me.PicDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicDelete.TabIndex = 40
        Me.PicDelete.TabStop = False
        Me.PicDelete.Tag = "Delete"
        '
        'PicAddNew
        '
        Me.PicAddNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAddNew.Image = My.Resources.Resources.addnew
        Me.PicAddNew.Location = New System.Drawing.Point(198, 41)
        Me.PicAddNew.Name = "PicAddNew"
        Me.PicAddNew.Size = New System.Drawing.Size(16, 21)
        Me.PicAddNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAddNew.TabIndex = 39
        Me.PicAddNew.TabStop = False
        Me.PicAddNew.Tag = "Add New"
        '
        'cmbSpeciality
        '
        Me.cmbSpeciality.BackColor = System.Drawing.Color.White
        Me.cmbSpeciality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeciality.FormattingEnabled = True
        Me.cmbSpeciality.Location = New System.Drawing.Point(315, 43)
        Me.cmbSpeciality.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSpeciality.Name = "cmbSpeciality"
        Me.cmbSpeciality.Size = New System.Drawing.Size(114, 21)
        Me.cmbSpeciality.TabIndex = 4
        '
        'txtFirstname
        '
        Me.txtFirstname.BackColor = System.Drawing.Color.White
        Me.txtFirstname.Location = New System.Drawing.Point(315, 10)
        Me.txtFirstname.Margin = New System.Windows.Forms.Padding(2)
        Me.txtFirstname.MaxLength = 50
        Me.txtFirstname.Name = "txtFirstname"
        Me.txtFirstname.Size = New System.Drawing.Size(114, 20)
        Me.txtFirstname.TabIndex = 1
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(78, 7)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(12, 13)
        Me.Label25.TabIndex = 38
        Me.Label25.Text = "*"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label24.Location = New System.Drawing.Point(76, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(12, 13)
        Me.Label24.TabIndex = 37
        Me.Label24.Text = "*"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label23.Location = New System.Drawing.Point(304, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(12, 13)
        Me.Label23.TabIndex = 36
        Me.Label23.Text = "*"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(304, 37)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(12, 13)
        Me.Label22.TabIndex = 35
        Me.Label22.Text = "*"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(504, 10)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(12, 13)
        Me.Label21.TabIndex = 34
        Me.Label21.Text = "*"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.CmbWSDay)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.CmbFrom)
        Me.GroupBox3.Controls.Add(Me.CmbTo)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.clbWeekdayOff)
        Me.GroupBox3.Controls.Add(Me.cmbAppontment)
        Me.GroupBox3.Controls.Add(Me.dtpClosingTime)
        Me.GroupBox3.Controls.Add(Me.dtpStartTime)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(13, 104)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(2)
        Me.GroupBox3.Size = New System.Drawing.Size(619, 157)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Timing:"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(466, 127)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(12, 13)
        Me.Label31.TabIndex = 43
        Me.Label31.Text = "*"
        '
        'CmbWSDay
        '
        Me.CmbWSDay.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbWSDay.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbWSDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbWSDay.FormattingEnabled = True
        Me.CmbWSDay.Items.AddRange(New Object() {"-Select-", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.CmbWSDay.Location = New System.Drawing.Point(483, 127)
        Me.CmbWSDay.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbWSDay.Name = "CmbWSDay"
        Me.CmbWSDay.Size = New System.Drawing.Size(126, 21)
        Me.CmbWSDay.TabIndex = 42
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(371, 130)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(97, 13)
        Me.Label29.TabIndex = 41
        Me.Label29.Text = "Week Start Day"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Location = New System.Drawing.Point(100, 97)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(12, 13)
        Me.Label27.TabIndex = 40
        Me.Label27.Text = "*"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(100, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(12, 13)
        Me.Label26.TabIndex = 39
        Me.Label26.Text = "*"
        '
        'CmbFrom
        '
        Me.CmbFrom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbFrom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbFrom.FormattingEnabled = True
        Me.CmbFrom.Location = New System.Drawing.Point(113, 99)
        Me.CmbFrom.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbFrom.Name = "CmbFrom"
        Me.CmbFrom.Size = New System.Drawing.Size(108, 21)
        Me.CmbFrom.TabIndex = 10
        '
        'CmbTo
        '
        Me.CmbTo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbTo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbTo.FormattingEnabled = True
        Me.CmbTo.Location = New System.Drawing.Point(113, 127)
        Me.CmbTo.Margin = New System.Windows.Forms.Padding(2)
        Me.CmbTo.Name = "CmbTo"
        Me.CmbTo.Size = New System.Drawing.Size(108, 21)
        Me.CmbTo.TabIndex = 11
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(73, 130)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(22, 13)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "To"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(65, 102)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "From"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(4, 116)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Breake :"
        '
        'clbWeekdayOff
        '
        Me.clbWeekdayOff.CheckOnClick = True
        Me.clbWeekdayOff.FormattingEnabled = True
        Me.clbWeekdayOff.Items.AddRange(New Object() {"Saturday", "Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday"})
        Me.clbWeekdayOff.Location = New System.Drawing.Point(483, 11)
        Me.clbWeekdayOff.Margin = New System.Windows.Forms.Padding(2)
        Me.clbWeekdayOff.MultiColumn = True
        Me.clbWeekdayOff.Name = "clbWeekdayOff"
        Me.clbWeekdayOff.Size = New System.Drawing.Size(126, 109)
        Me.clbWeekdayOff.TabIndex = 12
        '
        'cmbAppontment
        '
        Me.cmbAppontment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAppontment.FormattingEnabled = True
        Me.cmbAppontment.Items.AddRange(New Object() {"10", "15", "20", "30", "60"})
        Me.cmbAppontment.Location = New System.Drawing.Point(113, 70)
        Me.cmbAppontment.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbAppontment.Name = "cmbAppontment"
        Me.cmbAppontment.Size = New System.Drawing.Size(108, 21)
        Me.cmbAppontment.TabIndex = 9
        '
        'dtpClosingTime
        '
        Me.dtpClosingTime.CustomFormat = "HH:mm"
        Me.dtpClosingTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpClosingTime.Location = New System.Drawing.Point(113, 42)
        Me.dtpClosingTime.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpClosingTime.Name = "dtpClosingTime"
        Me.dtpClosingTime.ShowUpDown = True
        Me.dtpClosingTime.Size = New System.Drawing.Size(108, 20)
        Me.dtpClosingTime.TabIndex = 8
        '
        'dtpStartTime
        '
        Me.dtpStartTime.CustomFormat = "HH:mm"
        Me.dtpStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpStartTime.Location = New System.Drawing.Point(113, 13)
        Me.dtpStartTime.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpStartTime.Name = "dtpStartTime"
        Me.dtpStartTime.ShowUpDown = True
        Me.dtpStartTime.Size = New System.Drawing.Size(108, 20)
        Me.dtpStartTime.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 46)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Closing Time"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(387, 15)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Weekday Off"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(25, 73)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "App Interval"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(36, 17)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Start Time"
        '
        'cmbDesignation
        '
        Me.cmbDesignation.BackColor = System.Drawing.Color.White
        Me.cmbDesignation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesignation.FormattingEnabled = True
        Me.cmbDesignation.Location = New System.Drawing.Point(91, 41)
        Me.cmbDesignation.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbDesignation.Name = "cmbDesignation"
        Me.cmbDesignation.Size = New System.Drawing.Size(108, 21)
        Me.cmbDesignation.TabIndex = 3
        '
        'cmbTitle
        '
        Me.cmbTitle.BackColor = System.Drawing.Color.White
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(91, 10)
        Me.cmbTitle.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(108, 21)
        Me.cmbTitle.TabIndex = 0
        '
        'txtDegree
        '
        Me.txtDegree.Location = New System.Drawing.Point(519, 41)
        Me.txtDegree.Margin = New System.Windows.Forms.Padding(2)
        Me.txtDegree.MaxLength = 50
        Me.txtDegree.Name = "txtDegree"
        Me.txtDegree.Size = New System.Drawing.Size(110, 20)
        Me.txtDegree.TabIndex = 5
        '
        'txtLastName
        '
        Me.txtLastName.BackColor = System.Drawing.Color.White
        Me.txtLastName.Location = New System.Drawing.Point(519, 10)
        Me.txtLastName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtLastName.MaxLength = 50
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(110, 20)
        Me.txtLastName.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(458, 46)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Degree"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(47, 14)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Title"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(239, 14)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "First Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(439, 13)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Last Name"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 46)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Designation"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(234, 46)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Department"
        '
        'GrpSearch
        '
        Me.GrpSearch.BackColor = System.Drawing.Color.DarkGray
        Me.GrpSearch.Controls.Add(Me.panse_Doc)
        Me.GrpSearch.Controls.Add(Me.cmbSpeSearch)
        Me.GrpSearch.Controls.Add(Me.cmdSearch)
        Me.GrpSearch.Controls.Add(Me.Label13)
        Me.GrpSearch.Controls.Add(Me.cmbDesiSearch)
        Me.GrpSearch.Controls.Add(Me.Label12)
        Me.GrpSearch.Controls.Add(Me.Label11)
        Me.GrpSearch.Controls.Add(Me.txtNameSearch)
        Me.GrpSearch.Controls.Add(Me.cmdPrint)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(6, 299)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(2)
        Me.GrpSearch.Size = New System.Drawing.Size(648, 129)
        Me.GrpSearch.TabIndex = 18
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search:"
        '
        'panse_Doc
        '
        Me.panse_Doc.Controls.Add(Me.picExit)
        Me.panse_Doc.Controls.Add(Me.gridse_Doc)
        Me.panse_Doc.Location = New System.Drawing.Point(107, 36)
        Me.panse_Doc.Name = "panse_Doc"
        Me.panse_Doc.Size = New System.Drawing.Size(255, 89)
        Me.panse_Doc.TabIndex = 19
        Me.panse_Doc.Visible = False
        '
        'picExit
        '
        Me.picExit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picExit.Image = My.Resources.Resources.close
        Me.picExit.InitialImage = CType(resources.GetObject("picExit.InitialImage"), System.Drawing.Image)
        Me.picExit.Location = New System.Drawing.Point(235, 5)
        Me.picExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picExit.Name = "picExit"
        Me.picExit.Size = New System.Drawing.Size(18, 16)
        Me.picExit.TabIndex = 110
        Me.picExit.TabStop = False
        Me.picExit.Visible = False
        '
        'gridse_Doc
        '
        Me.gridse_Doc.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridse_Doc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridse_Doc.Location = New System.Drawing.Point(3, 3)
        Me.gridse_Doc.Name = "gridse_Doc"
        Me.gridse_Doc.RowTemplate.Height = 26
        Me.gridse_Doc.Size = New System.Drawing.Size(231, 83)
        Me.gridse_Doc.TabIndex = 0
        Me.gridse_Doc.Visible = False
        '
        'cmbSpeSearch
        '
        Me.cmbSpeSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSpeSearch.FormattingEnabled = True
        Me.cmbSpeSearch.Location = New System.Drawing.Point(519, 17)
        Me.cmbSpeSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbSpeSearch.Name = "cmbSpeSearch"
        Me.cmbSpeSearch.Size = New System.Drawing.Size(109, 21)
        Me.cmbSpeSearch.TabIndex = 21
        '
        'cmdSearch
        '
        Me.cmdSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.Color.Navy
        Me.cmdSearch.Location = New System.Drawing.Point(210, 69)
        Me.cmdSearch.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(88, 23)
        Me.cmdSearch.TabIndex = 22
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(443, 20)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(72, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Department"
        '
        'cmbDesiSearch
        '
        Me.cmbDesiSearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesiSearch.FormattingEnabled = True
        Me.cmbDesiSearch.Location = New System.Drawing.Point(319, 17)
        Me.cmbDesiSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbDesiSearch.Name = "cmbDesiSearch"
        Me.cmbDesiSearch.Size = New System.Drawing.Size(119, 21)
        Me.cmbDesiSearch.TabIndex = 20
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(239, 20)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Designation"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(57, 20)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(39, 13)
        Me.Label11.TabIndex = 6
        Me.Label11.Text = "Name"
        '
        'txtNameSearch
        '
        Me.txtNameSearch.Location = New System.Drawing.Point(108, 17)
        Me.txtNameSearch.Margin = New System.Windows.Forms.Padding(2)
        Me.txtNameSearch.Name = "txtNameSearch"
        Me.txtNameSearch.Size = New System.Drawing.Size(127, 20)
        Me.txtNameSearch.TabIndex = 18
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.Navy
        Me.cmdPrint.Location = New System.Drawing.Point(311, 69)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(88, 23)
        Me.cmdPrint.TabIndex = 23
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'gridDoctorStuff
        '
        Me.gridDoctorStuff.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridDoctorStuff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridDoctorStuff.Location = New System.Drawing.Point(8, 433)
        Me.gridDoctorStuff.Margin = New System.Windows.Forms.Padding(2)
        Me.gridDoctorStuff.MultiSelect = False
        Me.gridDoctorStuff.Name = "gridDoctorStuff"
        Me.gridDoctorStuff.ReadOnly = True
        Me.gridDoctorStuff.RowTemplate.Height = 26
        Me.gridDoctorStuff.Size = New System.Drawing.Size(643, 118)
        Me.gridDoctorStuff.TabIndex = 24
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Navy
        Me.cmdClose.Location = New System.Drawing.Point(547, 271)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(74, 23)
        Me.cmdClose.TabIndex = 17
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(408, 274)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(74, 23)
        Me.cmdDelete.TabIndex = 16
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(240, 274)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(74, 23)
        Me.cmdEdit.TabIndex = 14
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(156, 274)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(74, 23)
        Me.cmdClear.TabIndex = 13
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(324, 274)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(74, 23)
        Me.cmdSave.TabIndex = 15
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.cmdholdel)
        Me.TabPage2.Controls.Add(Me.cmdholsave)
        Me.TabPage2.Controls.Add(Me.cmdholedit)
        Me.TabPage2.Controls.Add(Me.cmdhoclear)
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        Me.TabPage2.Controls.Add(Me.Dtpickerto)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.clbDoctors)
        Me.TabPage2.Controls.Add(Me.Dtpickerfrom)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtname)
        Me.TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.ForeColor = System.Drawing.Color.Navy
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage2.Size = New System.Drawing.Size(659, 554)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Holidays"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GrdHolidays)
        Me.Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.Location = New System.Drawing.Point(4, 238)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(653, 271)
        Me.Panel1.TabIndex = 64
        '
        'GrdHolidays
        '
        Me.GrdHolidays.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GrdHolidays.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdHolidays.Location = New System.Drawing.Point(-1, 2)
        Me.GrdHolidays.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrdHolidays.Name = "GrdHolidays"
        Me.GrdHolidays.RowTemplate.Height = 26
        Me.GrdHolidays.Size = New System.Drawing.Size(650, 267)
        Me.GrdHolidays.TabIndex = 11
        '
        'cmdholdel
        '
        Me.cmdholdel.Location = New System.Drawing.Point(348, 212)
        Me.cmdholdel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdholdel.Name = "cmdholdel"
        Me.cmdholdel.Size = New System.Drawing.Size(71, 21)
        Me.cmdholdel.TabIndex = 10
        Me.cmdholdel.Text = "Delete"
        Me.cmdholdel.UseVisualStyleBackColor = True
        '
        'cmdholsave
        '
        Me.cmdholsave.Location = New System.Drawing.Point(266, 212)
        Me.cmdholsave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdholsave.Name = "cmdholsave"
        Me.cmdholsave.Size = New System.Drawing.Size(71, 21)
        Me.cmdholsave.TabIndex = 9
        Me.cmdholsave.Text = "Save"
        Me.cmdholsave.UseVisualStyleBackColor = True
        '
        'cmdholedit
        '
        Me.cmdholedit.Location = New System.Drawing.Point(184, 212)
        Me.cmdholedit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdholedit.Name = "cmdholedit"
        Me.cmdholedit.Size = New System.Drawing.Size(71, 21)
        Me.cmdholedit.TabIndex = 8
        Me.cmdholedit.Text = "Edit"
        Me.cmdholedit.UseVisualStyleBackColor = True
        '
        'cmdhoclear
        '
        Me.cmdhoclear.Location = New System.Drawing.Point(104, 212)
        Me.cmdhoclear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdhoclear.Name = "cmdhoclear"
        Me.cmdhoclear.Size = New System.Drawing.Size(71, 21)
        Me.cmdhoclear.TabIndex = 7
        Me.cmdhoclear.Text = "Clear"
        Me.cmdhoclear.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RDNormal)
        Me.GroupBox6.Controls.Add(Me.RDMonth)
        Me.GroupBox6.Controls.Add(Me.RDYear)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(349, 81)
        Me.GroupBox6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox6.Size = New System.Drawing.Size(167, 120)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Holiday Repeat Options"
        '
        'RDNormal
        '
        Me.RDNormal.AutoSize = True
        Me.RDNormal.Checked = True
        Me.RDNormal.Location = New System.Drawing.Point(5, 19)
        Me.RDNormal.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDNormal.Name = "RDNormal"
        Me.RDNormal.Size = New System.Drawing.Size(129, 17)
        Me.RDNormal.TabIndex = 4
        Me.RDNormal.TabStop = True
        Me.RDNormal.Text = "On This Date Only"
        Me.RDNormal.UseVisualStyleBackColor = True
        '
        'RDMonth
        '
        Me.RDMonth.AutoSize = True
        Me.RDMonth.Location = New System.Drawing.Point(5, 50)
        Me.RDMonth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDMonth.Name = "RDMonth"
        Me.RDMonth.Size = New System.Drawing.Size(96, 17)
        Me.RDMonth.TabIndex = 5
        Me.RDMonth.Text = "Every Month"
        Me.RDMonth.UseVisualStyleBackColor = True
        '
        'RDYear
        '
        Me.RDYear.AutoSize = True
        Me.RDYear.Location = New System.Drawing.Point(5, 88)
        Me.RDYear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDYear.Name = "RDYear"
        Me.RDYear.Size = New System.Drawing.Size(87, 17)
        Me.RDYear.TabIndex = 6
        Me.RDYear.Text = "Every Year"
        Me.RDYear.UseVisualStyleBackColor = True
        '
        'Dtpickerto
        '
        Me.Dtpickerto.CustomFormat = "dd MMM ,yyyy"
        Me.Dtpickerto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtpickerto.Location = New System.Drawing.Point(104, 57)
        Me.Dtpickerto.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Dtpickerto.Name = "Dtpickerto"
        Me.Dtpickerto.Size = New System.Drawing.Size(231, 20)
        Me.Dtpickerto.TabIndex = 2
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(37, 61)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(57, 13)
        Me.Label17.TabIndex = 57
        Me.Label17.Text = "Date To "
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(33, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "Apply To "
        '
        'clbDoctors
        '
        Me.clbDoctors.BackColor = System.Drawing.Color.White
        Me.clbDoctors.CheckOnClick = True
        Me.clbDoctors.FormattingEnabled = True
        Me.clbDoctors.Location = New System.Drawing.Point(104, 81)
        Me.clbDoctors.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.clbDoctors.Name = "clbDoctors"
        Me.clbDoctors.Size = New System.Drawing.Size(231, 94)
        Me.clbDoctors.TabIndex = 3
        '
        'Dtpickerfrom
        '
        Me.Dtpickerfrom.CustomFormat = "dd MMM ,yyyy"
        Me.Dtpickerfrom.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.Dtpickerfrom.Location = New System.Drawing.Point(104, 32)
        Me.Dtpickerfrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Dtpickerfrom.Name = "Dtpickerfrom"
        Me.Dtpickerfrom.Size = New System.Drawing.Size(231, 20)
        Me.Dtpickerfrom.TabIndex = 1
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(25, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(69, 13)
        Me.Label19.TabIndex = 52
        Me.Label19.Text = "Date From "
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 13)
        Me.Label20.TabIndex = 50
        Me.Label20.Text = "Holiday Name "
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(104, 7)
        Me.txtname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtname.MaxLength = 50
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(231, 20)
        Me.txtname.TabIndex = 0
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Location = New System.Drawing.Point(303, 75)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(12, 13)
        Me.Label34.TabIndex = 48
        Me.Label34.Text = "*"
        '
        'TXTEmail
        '
        Me.TXTEmail.BackColor = System.Drawing.Color.White
        Me.TXTEmail.Location = New System.Drawing.Point(315, 74)
        Me.TXTEmail.Margin = New System.Windows.Forms.Padding(2)
        Me.TXTEmail.MaxLength = 50
        Me.TXTEmail.Name = "TXTEmail"
        Me.TXTEmail.Size = New System.Drawing.Size(114, 20)
        Me.TXTEmail.TabIndex = 46
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(264, 78)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(42, 13)
        Me.Label35.TabIndex = 47
        Me.Label35.Text = "E-Mail"
        '
        'frmDoctorStuff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(667, 580)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmDoctorStuff"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Employees & Staff"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.pAdd.ResumeLayout(False)
        Me.pAdd.PerformLayout()
        CType(Me.PicDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAddNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        Me.panse_Doc.ResumeLayout(False)
        CType(Me.picExit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridse_Doc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridDoctorStuff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.GrdHolidays, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
