Partial Class frmApp
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmApp))
        Me.DtPicker = New System.Windows.Forms.DateTimePicker
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.AppToolTipe = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmdRefresh = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.GrbGraph = New System.Windows.Forms.GroupBox
        Me.pPoss = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.gridResult = New System.Windows.Forms.DataGridView
        Me.Label29 = New System.Windows.Forms.Label
        Me.GrbPrint = New System.Windows.Forms.GroupBox
        Me.txtPatient = New System.Windows.Forms.TextBox
        Me.ChkGroup = New System.Windows.Forms.CheckBox
        Me.CmbSePatient = New System.Windows.Forms.ComboBox
        Me.CmdPrint = New System.Windows.Forms.Button
        Me.Label28 = New System.Windows.Forms.Label
        Me.btn1 = New System.Windows.Forms.Button
        Me.btn2 = New System.Windows.Forms.Button
        Me.DTFrom = New System.Windows.Forms.DateTimePicker
        Me.Label30 = New System.Windows.Forms.Label
        Me.DtTo = New System.Windows.Forms.DateTimePicker
        Me.cmbdoc = New System.Windows.Forms.ComboBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.RDALL = New System.Windows.Forms.RadioButton
        Me.RDONEDOC = New System.Windows.Forms.RadioButton
        Me.RDGPrint = New System.Windows.Forms.RadioButton
        Me.RDPrint = New System.Windows.Forms.RadioButton
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GrbSearch = New System.Windows.Forms.GroupBox
        Me.GRbApp = New System.Windows.Forms.GroupBox
        Me.PnlPrint = New System.Windows.Forms.Panel
        Me.CmdClosePrint = New System.Windows.Forms.Label
        Me.grd_Apps = New AxMSFlexGridLib.AxMSFlexGrid
        Me.TMRAPPRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.PnlSearch = New System.Windows.Forms.Panel
        Me.PnlCloseSearch = New System.Windows.Forms.Label
        Me.PnlGraph = New System.Windows.Forms.Panel
        Me.CmdCloseGraph = New System.Windows.Forms.Label
        Me.PnlMenue = New System.Windows.Forms.Panel
        Me.LblOptions = New System.Windows.Forms.Label
        Me.LblGraph = New System.Windows.Forms.Label
        Me.LblPrint = New System.Windows.Forms.Label
        Me.LblSearach = New System.Windows.Forms.Label
        Me.PnlOptions = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.CmdOptCancel = New System.Windows.Forms.Button
        Me.CmdOptOk = New System.Windows.Forms.Button
        Me.GrbOptions = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.CmdOptDefault = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtCellWidth = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TxtCellHight = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CmbOptDoctor = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.GrbGraph.SuspendLayout()
        Me.pPoss.SuspendLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbPrint.SuspendLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrbSearch.SuspendLayout()
        Me.GRbApp.SuspendLayout()
        Me.PnlPrint.SuspendLayout()
        CType(Me.grd_Apps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlSearch.SuspendLayout()
        Me.PnlGraph.SuspendLayout()
        Me.PnlMenue.SuspendLayout()
        Me.PnlOptions.SuspendLayout()
        Me.GrbOptions.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DtPicker
        '
        Me.DtPicker.Location = New System.Drawing.Point(5, 25)
        Me.DtPicker.Name = "DtPicker"
        Me.DtPicker.Size = New System.Drawing.Size(189, 20)
        Me.DtPicker.TabIndex = 1
        '
        'cmbDoctor
        '
        Me.cmbDoctor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDoctor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(5, 74)
        Me.cmbDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(189, 21)
        Me.cmbDoctor.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(2, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Date"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(5, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Employee"
        '
        'CmdRefresh
        '
        Me.CmdRefresh.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.CmdRefresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdRefresh.Location = New System.Drawing.Point(206, 69)
        Me.CmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdRefresh.Name = "CmdRefresh"
        Me.CmdRefresh.Size = New System.Drawing.Size(89, 27)
        Me.CmdRefresh.TabIndex = 9
        Me.CmdRefresh.Text = "Refresh"
        Me.CmdRefresh.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(206, 23)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 27)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "Today"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'GrbGraph
        '
        Me.GrbGraph.Controls.Add(Me.pPoss)
        Me.GrbGraph.Controls.Add(Me.GrbPrint)
        Me.GrbGraph.Controls.Add(Me.RDGPrint)
        Me.GrbGraph.Controls.Add(Me.RDPrint)
        Me.GrbGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrbGraph.ForeColor = System.Drawing.Color.Navy
        Me.GrbGraph.Location = New System.Drawing.Point(5, 3)
        Me.GrbGraph.Name = "GrbGraph"
        Me.GrbGraph.Size = New System.Drawing.Size(410, 203)
        Me.GrbGraph.TabIndex = 21
        Me.GrbGraph.TabStop = False
        Me.GrbGraph.Text = "Print Reports"
        '
        'pPoss
        '
        Me.pPoss.BackColor = System.Drawing.Color.LightGray
        Me.pPoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPoss.Controls.Add(Me.cmbrec)
        Me.pPoss.Controls.Add(Me.cmbpn)
        Me.pPoss.Controls.Add(Me.Label78)
        Me.pPoss.Controls.Add(Me.gridResult)
        Me.pPoss.Controls.Add(Me.Label29)
        Me.pPoss.Location = New System.Drawing.Point(43, 14)
        Me.pPoss.Name = "pPoss"
        Me.pPoss.Size = New System.Drawing.Size(280, 120)
        Me.pPoss.TabIndex = 117
        Me.pPoss.Visible = False
        '
        'cmbrec
        '
        Me.cmbrec.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbrec.FormattingEnabled = True
        Me.cmbrec.Items.AddRange(New Object() {"All   Records", "10   Record", "20   Record", "100 Record", "500 Record"})
        Me.cmbrec.Location = New System.Drawing.Point(161, 91)
        Me.cmbrec.Name = "cmbrec"
        Me.cmbrec.Size = New System.Drawing.Size(101, 21)
        Me.cmbrec.TabIndex = 69
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"Firtst Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(48, 91)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(108, 21)
        Me.cmbpn.TabIndex = 70
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(4, 94)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(50, 13)
        Me.Label78.TabIndex = 68
        Me.Label78.Text = "Options"
        '
        'gridResult
        '
        Me.gridResult.AllowUserToAddRows = False
        Me.gridResult.AllowUserToDeleteRows = False
        Me.gridResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridResult.Location = New System.Drawing.Point(3, 3)
        Me.gridResult.Name = "gridResult"
        Me.gridResult.ReadOnly = True
        Me.gridResult.RowTemplate.Height = 26
        Me.gridResult.Size = New System.Drawing.Size(251, 78)
        Me.gridResult.TabIndex = 39
        Me.gridResult.Visible = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label29.Image = My.Resources.Resources.close
        Me.Label29.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label29.Location = New System.Drawing.Point(257, 3)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(19, 17)
        Me.Label29.TabIndex = 60
        '
        'GrbPrint
        '
        Me.GrbPrint.Controls.Add(Me.txtPatient)
        Me.GrbPrint.Controls.Add(Me.ChkGroup)
        Me.GrbPrint.Controls.Add(Me.CmbSePatient)
        Me.GrbPrint.Controls.Add(Me.CmdPrint)
        Me.GrbPrint.Controls.Add(Me.Label28)
        Me.GrbPrint.Controls.Add(Me.btn1)
        Me.GrbPrint.Controls.Add(Me.btn2)
        Me.GrbPrint.Controls.Add(Me.DTFrom)
        Me.GrbPrint.Controls.Add(Me.Label30)
        Me.GrbPrint.Controls.Add(Me.DtTo)
        Me.GrbPrint.Controls.Add(Me.cmbdoc)
        Me.GrbPrint.Controls.Add(Me.Label31)
        Me.GrbPrint.Controls.Add(Me.Label32)
        Me.GrbPrint.Controls.Add(Me.RDALL)
        Me.GrbPrint.Controls.Add(Me.RDONEDOC)
        Me.GrbPrint.Location = New System.Drawing.Point(10, 37)
        Me.GrbPrint.Name = "GrbPrint"
        Me.GrbPrint.Size = New System.Drawing.Size(393, 156)
        Me.GrbPrint.TabIndex = 35
        Me.GrbPrint.TabStop = False
        Me.GrbPrint.Text = "Graph Print"
        '
        'txtPatient
        '
        Me.txtPatient.BackColor = System.Drawing.SystemColors.Window
        Me.txtPatient.Location = New System.Drawing.Point(78, 99)
        Me.txtPatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPatient.MaxLength = 255
        Me.txtPatient.Name = "txtPatient"
        Me.txtPatient.Size = New System.Drawing.Size(143, 20)
        Me.txtPatient.TabIndex = 116
        '
        'ChkGroup
        '
        Me.ChkGroup.AutoSize = True
        Me.ChkGroup.Location = New System.Drawing.Point(75, 124)
        Me.ChkGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkGroup.Name = "ChkGroup"
        Me.ChkGroup.Size = New System.Drawing.Size(136, 17)
        Me.ChkGroup.TabIndex = 33
        Me.ChkGroup.Text = "Group By Employee"
        Me.ChkGroup.UseVisualStyleBackColor = True
        '
        'CmbSePatient
        '
        Me.CmbSePatient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbSePatient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbSePatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSePatient.FormattingEnabled = True
        Me.CmbSePatient.Location = New System.Drawing.Point(78, 99)
        Me.CmbSePatient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbSePatient.Name = "CmbSePatient"
        Me.CmbSePatient.Size = New System.Drawing.Size(143, 21)
        Me.CmbSePatient.TabIndex = 35
        '
        'CmdPrint
        '
        Me.CmdPrint.BackColor = System.Drawing.Color.SpringGreen
        Me.CmdPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPrint.Location = New System.Drawing.Point(251, 95)
        Me.CmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdPrint.Name = "CmdPrint"
        Me.CmdPrint.Size = New System.Drawing.Size(80, 27)
        Me.CmdPrint.TabIndex = 22
        Me.CmdPrint.Text = "Print"
        Me.CmdPrint.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(13, 104)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(59, 13)
        Me.Label28.TabIndex = 34
        Me.Label28.Text = "Customer"
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(252, 67)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(108, 23)
        Me.btn1.TabIndex = 25
        Me.btn1.Text = "Print Graph"
        Me.btn1.UseVisualStyleBackColor = True
        '
        'btn2
        '
        Me.btn2.Location = New System.Drawing.Point(182, 64)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(80, 23)
        Me.btn2.TabIndex = 24
        Me.btn2.Text = "Print Graph"
        Me.btn2.UseVisualStyleBackColor = True
        '
        'DTFrom
        '
        Me.DTFrom.Location = New System.Drawing.Point(78, 37)
        Me.DTFrom.Name = "DTFrom"
        Me.DTFrom.Size = New System.Drawing.Size(122, 20)
        Me.DTFrom.TabIndex = 22
        Me.DTFrom.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(11, 72)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 16
        Me.Label30.Text = "Employee"
        Me.Label30.Visible = False
        '
        'DtTo
        '
        Me.DtTo.Location = New System.Drawing.Point(252, 38)
        Me.DtTo.Name = "DtTo"
        Me.DtTo.Size = New System.Drawing.Size(122, 20)
        Me.DtTo.TabIndex = 23
        Me.DtTo.Visible = False
        '
        'cmbdoc
        '
        Me.cmbdoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdoc.FormattingEnabled = True
        Me.cmbdoc.Location = New System.Drawing.Point(78, 68)
        Me.cmbdoc.Name = "cmbdoc"
        Me.cmbdoc.Size = New System.Drawing.Size(143, 21)
        Me.cmbdoc.TabIndex = 24
        Me.cmbdoc.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(38, 41)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(34, 13)
        Me.Label31.TabIndex = 13
        Me.Label31.Text = "From"
        Me.Label31.Visible = False
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(222, 42)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 13)
        Me.Label32.TabIndex = 14
        Me.Label32.Text = "To"
        Me.Label32.Visible = False
        '
        'RDALL
        '
        Me.RDALL.AutoSize = True
        Me.RDALL.Location = New System.Drawing.Point(206, 15)
        Me.RDALL.Name = "RDALL"
        Me.RDALL.Size = New System.Drawing.Size(183, 17)
        Me.RDALL.TabIndex = 21
        Me.RDALL.Text = "All Employees Appointments"
        Me.RDALL.UseVisualStyleBackColor = True
        Me.RDALL.Visible = False
        '
        'RDONEDOC
        '
        Me.RDONEDOC.AutoSize = True
        Me.RDONEDOC.Location = New System.Drawing.Point(14, 15)
        Me.RDONEDOC.Name = "RDONEDOC"
        Me.RDONEDOC.Size = New System.Drawing.Size(186, 17)
        Me.RDONEDOC.TabIndex = 20
        Me.RDONEDOC.Text = "One Employee Appointments"
        Me.RDONEDOC.UseVisualStyleBackColor = True
        Me.RDONEDOC.Visible = False
        '
        'RDGPrint
        '
        Me.RDGPrint.AutoSize = True
        Me.RDGPrint.Location = New System.Drawing.Point(163, 19)
        Me.RDGPrint.Name = "RDGPrint"
        Me.RDGPrint.Size = New System.Drawing.Size(89, 17)
        Me.RDGPrint.TabIndex = 27
        Me.RDGPrint.Text = "Graph Print"
        Me.RDGPrint.UseVisualStyleBackColor = True
        '
        'RDPrint
        '
        Me.RDPrint.AutoSize = True
        Me.RDPrint.Checked = True
        Me.RDPrint.Location = New System.Drawing.Point(19, 19)
        Me.RDPrint.Name = "RDPrint"
        Me.RDPrint.Size = New System.Drawing.Size(51, 17)
        Me.RDPrint.TabIndex = 26
        Me.RDPrint.TabStop = True
        Me.RDPrint.Text = "Print"
        Me.RDPrint.UseVisualStyleBackColor = True
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        '
        'GrbSearch
        '
        Me.GrbSearch.BackColor = System.Drawing.Color.Lavender
        Me.GrbSearch.Controls.Add(Me.Button1)
        Me.GrbSearch.Controls.Add(Me.CmdRefresh)
        Me.GrbSearch.Controls.Add(Me.Label2)
        Me.GrbSearch.Controls.Add(Me.Label1)
        Me.GrbSearch.Controls.Add(Me.cmbDoctor)
        Me.GrbSearch.Controls.Add(Me.DtPicker)
        Me.GrbSearch.Location = New System.Drawing.Point(3, 5)
        Me.GrbSearch.Name = "GrbSearch"
        Me.GrbSearch.Size = New System.Drawing.Size(300, 104)
        Me.GrbSearch.TabIndex = 23
        Me.GrbSearch.TabStop = False
        '
        'GRbApp
        '
        Me.GRbApp.Controls.Add(Me.PnlPrint)
        Me.GRbApp.Controls.Add(Me.grd_Apps)
        Me.GRbApp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GRbApp.Location = New System.Drawing.Point(2, 36)
        Me.GRbApp.Name = "GRbApp"
        Me.GRbApp.Size = New System.Drawing.Size(880, 569)
        Me.GRbApp.TabIndex = 35
        Me.GRbApp.TabStop = False
        Me.GRbApp.Text = "Appointments"
        '
        'PnlPrint
        '
        Me.PnlPrint.BackColor = System.Drawing.Color.Lavender
        Me.PnlPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPrint.Controls.Add(Me.CmdClosePrint)
        Me.PnlPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlPrint.Location = New System.Drawing.Point(542, 133)
        Me.PnlPrint.Name = "PnlPrint"
        Me.PnlPrint.Size = New System.Drawing.Size(273, 109)
        Me.PnlPrint.TabIndex = 37
        Me.PnlPrint.Visible = False
        '
        'CmdClosePrint
        '
        Me.CmdClosePrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdClosePrint.Image = CType(resources.GetObject("CmdClosePrint.Image"), System.Drawing.Image)
        Me.CmdClosePrint.Location = New System.Drawing.Point(252, -1)
        Me.CmdClosePrint.Name = "CmdClosePrint"
        Me.CmdClosePrint.Size = New System.Drawing.Size(19, 16)
        Me.CmdClosePrint.TabIndex = 35
        '
        'grd_Apps
        '
        Me.grd_Apps.Location = New System.Drawing.Point(3, 16)
        Me.grd_Apps.Name = "grd_Apps"
        Me.grd_Apps.OcxState = CType(resources.GetObject("grd_Apps.OcxState"), System.Windows.Forms.AxHost.State)
        Me.grd_Apps.Size = New System.Drawing.Size(874, 550)
        Me.grd_Apps.TabIndex = 0
        '
        'TMRAPPRefresh
        '
        Me.TMRAPPRefresh.Interval = 300000
        '
        'PnlSearch
        '
        Me.PnlSearch.BackColor = System.Drawing.Color.Lavender
        Me.PnlSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSearch.Controls.Add(Me.PnlCloseSearch)
        Me.PnlSearch.Controls.Add(Me.GrbSearch)
        Me.PnlSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlSearch.Location = New System.Drawing.Point(1, 24)
        Me.PnlSearch.Name = "PnlSearch"
        Me.PnlSearch.Size = New System.Drawing.Size(328, 112)
        Me.PnlSearch.TabIndex = 36
        Me.PnlSearch.Visible = False
        '
        'PnlCloseSearch
        '
        Me.PnlCloseSearch.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PnlCloseSearch.Image = CType(resources.GetObject("PnlCloseSearch.Image"), System.Drawing.Image)
        Me.PnlCloseSearch.Location = New System.Drawing.Point(307, 0)
        Me.PnlCloseSearch.Name = "PnlCloseSearch"
        Me.PnlCloseSearch.Size = New System.Drawing.Size(19, 16)
        Me.PnlCloseSearch.TabIndex = 29
        '
        'PnlGraph
        '
        Me.PnlGraph.BackColor = System.Drawing.Color.Lavender
        Me.PnlGraph.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlGraph.Controls.Add(Me.CmdCloseGraph)
        Me.PnlGraph.Controls.Add(Me.GrbGraph)
        Me.PnlGraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlGraph.Location = New System.Drawing.Point(107, 24)
        Me.PnlGraph.Name = "PnlGraph"
        Me.PnlGraph.Size = New System.Drawing.Size(440, 218)
        Me.PnlGraph.TabIndex = 38
        Me.PnlGraph.Visible = False
        '
        'CmdCloseGraph
        '
        Me.CmdCloseGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdCloseGraph.Image = CType(resources.GetObject("CmdCloseGraph.Image"), System.Drawing.Image)
        Me.CmdCloseGraph.Location = New System.Drawing.Point(419, 0)
        Me.CmdCloseGraph.Name = "CmdCloseGraph"
        Me.CmdCloseGraph.Size = New System.Drawing.Size(19, 16)
        Me.CmdCloseGraph.TabIndex = 36
        '
        'PnlMenue
        '
        Me.PnlMenue.BackColor = System.Drawing.Color.Lavender
        Me.PnlMenue.Controls.Add(Me.LblOptions)
        Me.PnlMenue.Controls.Add(Me.LblGraph)
        Me.PnlMenue.Controls.Add(Me.LblPrint)
        Me.PnlMenue.Controls.Add(Me.LblSearach)
        Me.PnlMenue.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlMenue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlMenue.Location = New System.Drawing.Point(0, 0)
        Me.PnlMenue.Name = "PnlMenue"
        Me.PnlMenue.Size = New System.Drawing.Size(886, 22)
        Me.PnlMenue.TabIndex = 39
        '
        'LblOptions
        '
        Me.LblOptions.AutoSize = True
        Me.LblOptions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblOptions.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblOptions.Location = New System.Drawing.Point(159, 3)
        Me.LblOptions.Name = "LblOptions"
        Me.LblOptions.Size = New System.Drawing.Size(50, 13)
        Me.LblOptions.TabIndex = 3
        Me.LblOptions.Text = "Options"
        '
        'LblGraph
        '
        Me.LblGraph.AutoSize = True
        Me.LblGraph.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblGraph.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblGraph.Location = New System.Drawing.Point(104, 3)
        Me.LblGraph.Name = "LblGraph"
        Me.LblGraph.Size = New System.Drawing.Size(33, 13)
        Me.LblGraph.TabIndex = 2
        Me.LblGraph.Text = "Print"
        '
        'LblPrint
        '
        Me.LblPrint.AutoSize = True
        Me.LblPrint.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblPrint.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblPrint.Location = New System.Drawing.Point(519, 3)
        Me.LblPrint.Name = "LblPrint"
        Me.LblPrint.Size = New System.Drawing.Size(33, 13)
        Me.LblPrint.TabIndex = 1
        Me.LblPrint.Text = "Print"
        Me.LblPrint.Visible = False
        '
        'LblSearach
        '
        Me.LblSearach.AutoSize = True
        Me.LblSearach.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblSearach.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.LblSearach.Location = New System.Drawing.Point(26, 3)
        Me.LblSearach.Name = "LblSearach"
        Me.LblSearach.Size = New System.Drawing.Size(67, 13)
        Me.LblSearach.TabIndex = 0
        Me.LblSearach.Text = "Employees"
        '
        'PnlOptions
        '
        Me.PnlOptions.BackColor = System.Drawing.Color.Lavender
        Me.PnlOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlOptions.Controls.Add(Me.Label3)
        Me.PnlOptions.Controls.Add(Me.CmdOptCancel)
        Me.PnlOptions.Controls.Add(Me.CmdOptOk)
        Me.PnlOptions.Controls.Add(Me.GrbOptions)
        Me.PnlOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PnlOptions.Location = New System.Drawing.Point(164, 24)
        Me.PnlOptions.Name = "PnlOptions"
        Me.PnlOptions.Size = New System.Drawing.Size(289, 237)
        Me.PnlOptions.TabIndex = 38
        Me.PnlOptions.Visible = False
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.Location = New System.Drawing.Point(268, 1)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 16)
        Me.Label3.TabIndex = 37
        '
        'CmdOptCancel
        '
        Me.CmdOptCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOptCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOptCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptCancel.Location = New System.Drawing.Point(136, 198)
        Me.CmdOptCancel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOptCancel.Name = "CmdOptCancel"
        Me.CmdOptCancel.Size = New System.Drawing.Size(80, 27)
        Me.CmdOptCancel.TabIndex = 36
        Me.CmdOptCancel.Text = "Cancel"
        Me.CmdOptCancel.UseVisualStyleBackColor = False
        '
        'CmdOptOk
        '
        Me.CmdOptOk.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOptOk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOptOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptOk.Location = New System.Drawing.Point(50, 198)
        Me.CmdOptOk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOptOk.Name = "CmdOptOk"
        Me.CmdOptOk.Size = New System.Drawing.Size(80, 27)
        Me.CmdOptOk.TabIndex = 23
        Me.CmdOptOk.Text = "Ok"
        Me.CmdOptOk.UseVisualStyleBackColor = False
        '
        'GrbOptions
        '
        Me.GrbOptions.Controls.Add(Me.GroupBox3)
        Me.GrbOptions.Controls.Add(Me.GroupBox2)
        Me.GrbOptions.Controls.Add(Me.GroupBox1)
        Me.GrbOptions.Location = New System.Drawing.Point(3, 3)
        Me.GrbOptions.Name = "GrbOptions"
        Me.GrbOptions.Size = New System.Drawing.Size(263, 190)
        Me.GrbOptions.TabIndex = 34
        Me.GrbOptions.TabStop = False
        Me.GrbOptions.Text = "Options"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmdOptDefault)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.TxtCellWidth)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.TxtCellHight)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 96)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(248, 90)
        Me.GroupBox3.TabIndex = 41
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Grid Options"
        '
        'CmdOptDefault
        '
        Me.CmdOptDefault.BackColor = System.Drawing.SystemColors.Control
        Me.CmdOptDefault.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CmdOptDefault.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdOptDefault.Location = New System.Drawing.Point(90, 62)
        Me.CmdOptDefault.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdOptDefault.Name = "CmdOptDefault"
        Me.CmdOptDefault.Size = New System.Drawing.Size(63, 20)
        Me.CmdOptDefault.TabIndex = 22
        Me.CmdOptDefault.Text = "Defaults"
        Me.CmdOptDefault.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(121, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Cell Width(pt)"
        '
        'TxtCellWidth
        '
        Me.TxtCellWidth.Location = New System.Drawing.Point(124, 37)
        Me.TxtCellWidth.Name = "TxtCellWidth"
        Me.TxtCellWidth.Size = New System.Drawing.Size(100, 20)
        Me.TxtCellWidth.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 21)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Cell Hieght(pt)"
        '
        'TxtCellHight
        '
        Me.TxtCellHight.Location = New System.Drawing.Point(8, 37)
        Me.TxtCellHight.Name = "TxtCellHight"
        Me.TxtCellHight.Size = New System.Drawing.Size(100, 20)
        Me.TxtCellHight.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.CmbOptDoctor)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(248, 71)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Start Up"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(140, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Start up With Employee"
        '
        'CmbOptDoctor
        '
        Me.CmbOptDoctor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbOptDoctor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbOptDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOptDoctor.FormattingEnabled = True
        Me.CmbOptDoctor.Location = New System.Drawing.Point(12, 39)
        Me.CmbOptDoctor.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmbOptDoctor.Name = "CmbOptDoctor"
        Me.CmbOptDoctor.Size = New System.Drawing.Size(227, 21)
        Me.CmbOptDoctor.TabIndex = 36
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 189)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(248, 14)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Appointments Type"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(20, 22)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton3.TabIndex = 38
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Doctors"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(20, 59)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(53, 17)
        Me.RadioButton4.TabIndex = 39
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "Days"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'frmApp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(886, 608)
        Me.Controls.Add(Me.PnlGraph)
        Me.Controls.Add(Me.PnlOptions)
        Me.Controls.Add(Me.PnlSearch)
        Me.Controls.Add(Me.PnlMenue)
        Me.Controls.Add(Me.GRbApp)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmApp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Appointments"
        Me.GrbGraph.ResumeLayout(False)
        Me.GrbGraph.PerformLayout()
        Me.pPoss.ResumeLayout(False)
        Me.pPoss.PerformLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbPrint.ResumeLayout(False)
        Me.GrbPrint.PerformLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrbSearch.ResumeLayout(False)
        Me.GrbSearch.PerformLayout()
        Me.GRbApp.ResumeLayout(False)
        Me.PnlPrint.ResumeLayout(False)
        CType(Me.grd_Apps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlSearch.ResumeLayout(False)
        Me.PnlGraph.ResumeLayout(False)
        Me.PnlMenue.ResumeLayout(False)
        Me.PnlMenue.PerformLayout()
        Me.PnlOptions.ResumeLayout(False)
        Me.GrbOptions.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
