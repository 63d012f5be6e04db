<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTreatment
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
        Me.components = New System.ComponentModel.Container
        Me.txtTreatment = New System.Windows.Forms.TextBox
        Me.txtPrice = New System.Windows.Forms.TextBox
        Me.clbSpiciality = New System.Windows.Forms.CheckedListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Txtcode = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbCharge = New System.Windows.Forms.ComboBox
        Me.CmbProduct = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cbInsAll = New System.Windows.Forms.CheckBox
        Me.PanelIns = New System.Windows.Forms.Panel
        Me.txtInsPercent = New System.Windows.Forms.TextBox
        Me.txtInsPrice = New System.Windows.Forms.TextBox
        Me.rbInsPercent = New System.Windows.Forms.RadioButton
        Me.rbInsPrice = New System.Windows.Forms.RadioButton
        Me.cmbIns = New System.Windows.Forms.ComboBox
        Me.cbInsPrice = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cmbGroups = New System.Windows.Forms.ComboBox
        Me.PanelGroup = New System.Windows.Forms.Panel
        Me.txtGroPrice = New System.Windows.Forms.TextBox
        Me.txtGroPercent = New System.Windows.Forms.TextBox
        Me.rbGroPercent = New System.Windows.Forms.RadioButton
        Me.rbGroPrice = New System.Windows.Forms.RadioButton
        Me.cbGroupsAll = New System.Windows.Forms.CheckBox
        Me.cbGroups = New System.Windows.Forms.CheckBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.GrpSearch = New System.Windows.Forms.GroupBox
        Me.cmbSeCharge = New System.Windows.Forms.ComboBox
        Me.cmbseTreatment = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbse = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.CbSeService = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbSeIns = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cmbSeSpeciality = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbSeGroups = New System.Windows.Forms.ComboBox
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdSearch = New System.Windows.Forms.Button
        Me.gridTreatment = New System.Windows.Forms.DataGridView
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelIns.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.PanelGroup.SuspendLayout()
        Me.GrpSearch.SuspendLayout()
        CType(Me.gridTreatment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtTreatment
        '
        Me.txtTreatment.BackColor = System.Drawing.Color.White
        Me.txtTreatment.Location = New System.Drawing.Point(227, 26)
        Me.txtTreatment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtTreatment.MaxLength = 100
        Me.txtTreatment.Name = "txtTreatment"
        Me.txtTreatment.Size = New System.Drawing.Size(164, 20)
        Me.txtTreatment.TabIndex = 0
        '
        'txtPrice
        '
        Me.txtPrice.BackColor = System.Drawing.Color.White
        Me.txtPrice.Location = New System.Drawing.Point(73, 55)
        Me.txtPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPrice.MaxLength = 20
        Me.txtPrice.Name = "txtPrice"
        Me.txtPrice.Size = New System.Drawing.Size(102, 20)
        Me.txtPrice.TabIndex = 1
        '
        'clbSpiciality
        '
        Me.clbSpiciality.BackColor = System.Drawing.Color.White
        Me.clbSpiciality.CheckOnClick = True
        Me.clbSpiciality.FormattingEnabled = True
        Me.clbSpiciality.Location = New System.Drawing.Point(401, 26)
        Me.clbSpiciality.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.clbSpiciality.Name = "clbSpiciality"
        Me.clbSpiciality.Size = New System.Drawing.Size(154, 154)
        Me.clbSpiciality.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Charges"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Price"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(398, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Departments"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Txtcode)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cmbCharge)
        Me.GroupBox1.Controls.Add(Me.CmbProduct)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtTreatment)
        Me.GroupBox1.Controls.Add(Me.txtPrice)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.clbSpiciality)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(10, -2)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(560, 212)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(57, 82)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 13)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "*"
        '
        'Txtcode
        '
        Me.Txtcode.BackColor = System.Drawing.Color.White
        Me.Txtcode.Location = New System.Drawing.Point(73, 82)
        Me.Txtcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Txtcode.MaxLength = 20
        Me.Txtcode.Name = "Txtcode"
        Me.Txtcode.Size = New System.Drawing.Size(102, 20)
        Me.Txtcode.TabIndex = 66
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(19, 85)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 67
        Me.Label9.Text = "Code"
        '
        'cmbCharge
        '
        Me.cmbCharge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCharge.FormattingEnabled = True
        Me.cmbCharge.Items.AddRange(New Object() {"Service & Treatments", "Product"})
        Me.cmbCharge.Location = New System.Drawing.Point(69, 26)
        Me.cmbCharge.Name = "cmbCharge"
        Me.cmbCharge.Size = New System.Drawing.Size(152, 21)
        Me.cmbCharge.TabIndex = 65
        '
        'CmbProduct
        '
        Me.CmbProduct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbProduct.FormattingEnabled = True
        Me.CmbProduct.Location = New System.Drawing.Point(227, 26)
        Me.CmbProduct.Name = "CmbProduct"
        Me.CmbProduct.Size = New System.Drawing.Size(162, 21)
        Me.CmbProduct.TabIndex = 64
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Gray
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(476, 186)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 15)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "UnCheck All"
        Me.Label8.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(474, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(12, 13)
        Me.Label18.TabIndex = 53
        Me.Label18.Text = "*"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(57, 55)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(12, 13)
        Me.Label17.TabIndex = 52
        Me.Label17.Text = "*"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(55, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 13)
        Me.Label16.TabIndex = 51
        Me.Label16.Text = "*"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Gray
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(492, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 15)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Check All"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cbInsAll)
        Me.GroupBox3.Controls.Add(Me.PanelIns)
        Me.GroupBox3.Controls.Add(Me.cmbIns)
        Me.GroupBox3.Controls.Add(Me.cbInsPrice)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox3.Location = New System.Drawing.Point(505, 153)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox3.Size = New System.Drawing.Size(36, 32)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'cbInsAll
        '
        Me.cbInsAll.AutoSize = True
        Me.cbInsAll.Enabled = False
        Me.cbInsAll.Location = New System.Drawing.Point(511, 20)
        Me.cbInsAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbInsAll.Name = "cbInsAll"
        Me.cbInsAll.Size = New System.Drawing.Size(90, 17)
        Me.cbInsAll.TabIndex = 9
        Me.cbInsAll.Text = "Apply to All"
        Me.cbInsAll.UseVisualStyleBackColor = True
        '
        'PanelIns
        '
        Me.PanelIns.Controls.Add(Me.txtInsPercent)
        Me.PanelIns.Controls.Add(Me.txtInsPrice)
        Me.PanelIns.Controls.Add(Me.rbInsPercent)
        Me.PanelIns.Controls.Add(Me.rbInsPrice)
        Me.PanelIns.Enabled = False
        Me.PanelIns.Location = New System.Drawing.Point(296, 8)
        Me.PanelIns.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelIns.Name = "PanelIns"
        Me.PanelIns.Size = New System.Drawing.Size(206, 45)
        Me.PanelIns.TabIndex = 5
        Me.PanelIns.TabStop = True
        '
        'txtInsPercent
        '
        Me.txtInsPercent.BackColor = System.Drawing.Color.White
        Me.txtInsPercent.Enabled = False
        Me.txtInsPercent.Location = New System.Drawing.Point(135, 22)
        Me.txtInsPercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtInsPercent.MaxLength = 50
        Me.txtInsPercent.Name = "txtInsPercent"
        Me.txtInsPercent.Size = New System.Drawing.Size(52, 20)
        Me.txtInsPercent.TabIndex = 8
        Me.txtInsPercent.Visible = False
        '
        'txtInsPrice
        '
        Me.txtInsPrice.BackColor = System.Drawing.Color.White
        Me.txtInsPrice.Enabled = False
        Me.txtInsPrice.Location = New System.Drawing.Point(135, 2)
        Me.txtInsPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtInsPrice.MaxLength = 50
        Me.txtInsPrice.Name = "txtInsPrice"
        Me.txtInsPrice.Size = New System.Drawing.Size(52, 20)
        Me.txtInsPrice.TabIndex = 6
        Me.txtInsPrice.Visible = False
        '
        'rbInsPercent
        '
        Me.rbInsPercent.AutoSize = True
        Me.rbInsPercent.Location = New System.Drawing.Point(18, 21)
        Me.rbInsPercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbInsPercent.Name = "rbInsPercent"
        Me.rbInsPercent.Size = New System.Drawing.Size(96, 17)
        Me.rbInsPercent.TabIndex = 7
        Me.rbInsPercent.TabStop = True
        Me.rbInsPercent.Text = "% (Discount)"
        Me.rbInsPercent.UseVisualStyleBackColor = True
        '
        'rbInsPrice
        '
        Me.rbInsPrice.AutoSize = True
        Me.rbInsPrice.Location = New System.Drawing.Point(18, 2)
        Me.rbInsPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbInsPrice.Name = "rbInsPrice"
        Me.rbInsPrice.Size = New System.Drawing.Size(54, 17)
        Me.rbInsPrice.TabIndex = 5
        Me.rbInsPrice.TabStop = True
        Me.rbInsPrice.Text = "Price"
        Me.rbInsPrice.UseVisualStyleBackColor = True
        '
        'cmbIns
        '
        Me.cmbIns.BackColor = System.Drawing.Color.White
        Me.cmbIns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIns.Enabled = False
        Me.cmbIns.FormattingEnabled = True
        Me.cmbIns.Location = New System.Drawing.Point(135, 20)
        Me.cmbIns.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbIns.Name = "cmbIns"
        Me.cmbIns.Size = New System.Drawing.Size(155, 21)
        Me.cmbIns.TabIndex = 4
        '
        'cbInsPrice
        '
        Me.cbInsPrice.AutoSize = True
        Me.cbInsPrice.ForeColor = System.Drawing.Color.Navy
        Me.cbInsPrice.Location = New System.Drawing.Point(5, 19)
        Me.cbInsPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbInsPrice.Name = "cbInsPrice"
        Me.cbInsPrice.Size = New System.Drawing.Size(115, 17)
        Me.cbInsPrice.TabIndex = 3
        Me.cbInsPrice.Text = "Insurance Price"
        Me.cbInsPrice.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cmbGroups)
        Me.GroupBox4.Controls.Add(Me.PanelGroup)
        Me.GroupBox4.Controls.Add(Me.cbGroupsAll)
        Me.GroupBox4.Controls.Add(Me.cbGroups)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(531, 109)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(34, 15)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Visible = False
        '
        'cmbGroups
        '
        Me.cmbGroups.BackColor = System.Drawing.Color.White
        Me.cmbGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGroups.Enabled = False
        Me.cmbGroups.FormattingEnabled = True
        Me.cmbGroups.Location = New System.Drawing.Point(133, 19)
        Me.cmbGroups.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbGroups.Name = "cmbGroups"
        Me.cmbGroups.Size = New System.Drawing.Size(156, 21)
        Me.cmbGroups.TabIndex = 11
        '
        'PanelGroup
        '
        Me.PanelGroup.Controls.Add(Me.txtGroPrice)
        Me.PanelGroup.Controls.Add(Me.txtGroPercent)
        Me.PanelGroup.Controls.Add(Me.rbGroPercent)
        Me.PanelGroup.Controls.Add(Me.rbGroPrice)
        Me.PanelGroup.Enabled = False
        Me.PanelGroup.Location = New System.Drawing.Point(294, 8)
        Me.PanelGroup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelGroup.Name = "PanelGroup"
        Me.PanelGroup.Size = New System.Drawing.Size(206, 45)
        Me.PanelGroup.TabIndex = 12
        Me.PanelGroup.TabStop = True
        '
        'txtGroPrice
        '
        Me.txtGroPrice.BackColor = System.Drawing.Color.White
        Me.txtGroPrice.Enabled = False
        Me.txtGroPrice.Location = New System.Drawing.Point(135, 2)
        Me.txtGroPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtGroPrice.MaxLength = 50
        Me.txtGroPrice.Name = "txtGroPrice"
        Me.txtGroPrice.Size = New System.Drawing.Size(52, 20)
        Me.txtGroPrice.TabIndex = 13
        Me.txtGroPrice.Visible = False
        '
        'txtGroPercent
        '
        Me.txtGroPercent.BackColor = System.Drawing.Color.White
        Me.txtGroPercent.Enabled = False
        Me.txtGroPercent.Location = New System.Drawing.Point(135, 22)
        Me.txtGroPercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtGroPercent.MaxLength = 50
        Me.txtGroPercent.Name = "txtGroPercent"
        Me.txtGroPercent.Size = New System.Drawing.Size(52, 20)
        Me.txtGroPercent.TabIndex = 15
        Me.txtGroPercent.Visible = False
        '
        'rbGroPercent
        '
        Me.rbGroPercent.AutoSize = True
        Me.rbGroPercent.Location = New System.Drawing.Point(17, 22)
        Me.rbGroPercent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbGroPercent.Name = "rbGroPercent"
        Me.rbGroPercent.Size = New System.Drawing.Size(96, 17)
        Me.rbGroPercent.TabIndex = 14
        Me.rbGroPercent.TabStop = True
        Me.rbGroPercent.Text = "% (Discount)"
        Me.rbGroPercent.UseVisualStyleBackColor = True
        '
        'rbGroPrice
        '
        Me.rbGroPrice.AutoSize = True
        Me.rbGroPrice.Location = New System.Drawing.Point(17, 1)
        Me.rbGroPrice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rbGroPrice.Name = "rbGroPrice"
        Me.rbGroPrice.Size = New System.Drawing.Size(54, 17)
        Me.rbGroPrice.TabIndex = 12
        Me.rbGroPrice.TabStop = True
        Me.rbGroPrice.Text = "Price"
        Me.rbGroPrice.UseVisualStyleBackColor = True
        '
        'cbGroupsAll
        '
        Me.cbGroupsAll.AutoSize = True
        Me.cbGroupsAll.Enabled = False
        Me.cbGroupsAll.Location = New System.Drawing.Point(509, 20)
        Me.cbGroupsAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbGroupsAll.Name = "cbGroupsAll"
        Me.cbGroupsAll.Size = New System.Drawing.Size(90, 17)
        Me.cbGroupsAll.TabIndex = 16
        Me.cbGroupsAll.Text = "Apply to All"
        Me.cbGroupsAll.UseVisualStyleBackColor = True
        '
        'cbGroups
        '
        Me.cbGroups.AutoSize = True
        Me.cbGroups.Location = New System.Drawing.Point(5, 20)
        Me.cbGroups.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbGroups.Name = "cbGroups"
        Me.cbGroups.Size = New System.Drawing.Size(79, 17)
        Me.cbGroups.TabIndex = 10
        Me.cbGroups.Text = "Providers"
        Me.cbGroups.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.Navy
        Me.cmdClose.Location = New System.Drawing.Point(425, 215)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(75, 23)
        Me.cmdClose.TabIndex = 29
        Me.cmdClose.Text = "Close"
        Me.cmdClose.UseVisualStyleBackColor = True
        Me.cmdClose.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.cmdDelete.Location = New System.Drawing.Point(334, 215)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(75, 23)
        Me.cmdDelete.TabIndex = 28
        Me.cmdDelete.Text = "Delete"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.cmdEdit.Location = New System.Drawing.Point(166, 215)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(75, 23)
        Me.cmdEdit.TabIndex = 26
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(82, 215)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(75, 23)
        Me.cmdClear.TabIndex = 25
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(250, 215)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(75, 23)
        Me.cmdSave.TabIndex = 27
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'GrpSearch
        '
        Me.GrpSearch.BackColor = System.Drawing.Color.DarkGray
        Me.GrpSearch.Controls.Add(Me.cmbSeCharge)
        Me.GrpSearch.Controls.Add(Me.cmbseTreatment)
        Me.GrpSearch.Controls.Add(Me.Label10)
        Me.GrpSearch.Controls.Add(Me.cmbse)
        Me.GrpSearch.Controls.Add(Me.Label19)
        Me.GrpSearch.Controls.Add(Me.CbSeService)
        Me.GrpSearch.Controls.Add(Me.Label15)
        Me.GrpSearch.Controls.Add(Me.cmbSeIns)
        Me.GrpSearch.Controls.Add(Me.Label14)
        Me.GrpSearch.Controls.Add(Me.cmbSeSpeciality)
        Me.GrpSearch.Controls.Add(Me.Label5)
        Me.GrpSearch.Controls.Add(Me.Label4)
        Me.GrpSearch.Controls.Add(Me.cmbSeGroups)
        Me.GrpSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpSearch.ForeColor = System.Drawing.Color.Navy
        Me.GrpSearch.Location = New System.Drawing.Point(10, 243)
        Me.GrpSearch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Name = "GrpSearch"
        Me.GrpSearch.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrpSearch.Size = New System.Drawing.Size(560, 57)
        Me.GrpSearch.TabIndex = 30
        Me.GrpSearch.TabStop = False
        Me.GrpSearch.Text = "Search:"
        '
        'cmbSeCharge
        '
        Me.cmbSeCharge.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbSeCharge.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbSeCharge.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeCharge.FormattingEnabled = True
        Me.cmbSeCharge.Items.AddRange(New Object() {"All", "Service & Treatments", "Product"})
        Me.cmbSeCharge.Location = New System.Drawing.Point(80, 17)
        Me.cmbSeCharge.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSeCharge.Name = "cmbSeCharge"
        Me.cmbSeCharge.Size = New System.Drawing.Size(141, 21)
        Me.cmbSeCharge.TabIndex = 38
        '
        'cmbseTreatment
        '
        Me.cmbseTreatment.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cmbseTreatment.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbseTreatment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbseTreatment.FormattingEnabled = True
        Me.cmbseTreatment.Location = New System.Drawing.Point(226, 17)
        Me.cmbseTreatment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbseTreatment.Name = "cmbseTreatment"
        Me.cmbseTreatment.Size = New System.Drawing.Size(184, 21)
        Me.cmbseTreatment.TabIndex = 37
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(30, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Charge"
        '
        'cmbse
        '
        Me.cmbse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbse.FormattingEnabled = True
        Me.cmbse.Items.AddRange(New Object() {"None", "Service", "Specialty"})
        Me.cmbse.Location = New System.Drawing.Point(525, 58)
        Me.cmbse.Name = "cmbse"
        Me.cmbse.Size = New System.Drawing.Size(12, 21)
        Me.cmbse.TabIndex = 32
        Me.cmbse.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(478, 61)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(63, 13)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "Group By "
        Me.Label19.Visible = False
        '
        'CbSeService
        '
        Me.CbSeService.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CbSeService.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CbSeService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CbSeService.FormattingEnabled = True
        Me.CbSeService.Location = New System.Drawing.Point(525, 58)
        Me.CbSeService.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CbSeService.Name = "CbSeService"
        Me.CbSeService.Size = New System.Drawing.Size(14, 21)
        Me.CbSeService.TabIndex = 30
        Me.CbSeService.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(716, 55)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Provider"
        Me.Label15.Visible = False
        '
        'cmbSeIns
        '
        Me.cmbSeIns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeIns.FormattingEnabled = True
        Me.cmbSeIns.Location = New System.Drawing.Point(543, 58)
        Me.cmbSeIns.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSeIns.Name = "cmbSeIns"
        Me.cmbSeIns.Size = New System.Drawing.Size(10, 21)
        Me.cmbSeIns.TabIndex = 33
        Me.cmbSeIns.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(489, 61)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "Insurance"
        Me.Label14.Visible = False
        '
        'cmbSeSpeciality
        '
        Me.cmbSeSpeciality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeSpeciality.FormattingEnabled = True
        Me.cmbSeSpeciality.Location = New System.Drawing.Point(80, 46)
        Me.cmbSeSpeciality.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSeSpeciality.Name = "cmbSeSpeciality"
        Me.cmbSeSpeciality.Size = New System.Drawing.Size(175, 21)
        Me.cmbSeSpeciality.TabIndex = 31
        Me.cmbSeSpeciality.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(59, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Specialty"
        Me.Label5.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(491, 61)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Service"
        Me.Label4.Visible = False
        '
        'cmbSeGroups
        '
        Me.cmbSeGroups.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeGroups.FormattingEnabled = True
        Me.cmbSeGroups.Location = New System.Drawing.Point(782, 52)
        Me.cmbSeGroups.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbSeGroups.Name = "cmbSeGroups"
        Me.cmbSeGroups.Size = New System.Drawing.Size(175, 21)
        Me.cmbSeGroups.TabIndex = 34
        Me.cmbSeGroups.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.Navy
        Me.cmdPrint.Location = New System.Drawing.Point(342, 309)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(75, 23)
        Me.cmdPrint.TabIndex = 36
        Me.cmdPrint.Text = "Print"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdSearch
        '
        Me.cmdSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.ForeColor = System.Drawing.Color.Navy
        Me.cmdSearch.Location = New System.Drawing.Point(258, 309)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(75, 23)
        Me.cmdSearch.TabIndex = 35
        Me.cmdSearch.Text = "Search"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'gridTreatment
        '
        Me.gridTreatment.AllowUserToAddRows = False
        Me.gridTreatment.AllowUserToDeleteRows = False
        Me.gridTreatment.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridTreatment.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridTreatment.Location = New System.Drawing.Point(10, 337)
        Me.gridTreatment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridTreatment.MultiSelect = False
        Me.gridTreatment.Name = "gridTreatment"
        Me.gridTreatment.ReadOnly = True
        Me.gridTreatment.RowTemplate.Height = 26
        Me.gridTreatment.Size = New System.Drawing.Size(560, 132)
        Me.gridTreatment.TabIndex = 37
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'frmTreatment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(575, 473)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.gridTreatment)
        Me.Controls.Add(Me.GrpSearch)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmTreatment"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Charges"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.PanelIns.ResumeLayout(False)
        Me.PanelIns.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.PanelGroup.ResumeLayout(False)
        Me.PanelGroup.PerformLayout()
        Me.GrpSearch.ResumeLayout(False)
        Me.GrpSearch.PerformLayout()
        CType(Me.gridTreatment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtTreatment As System.Windows.Forms.TextBox
    Friend WithEvents txtPrice As System.Windows.Forms.TextBox
    Friend WithEvents clbSpiciality As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents GrpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmbSeSpeciality As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents gridTreatment As System.Windows.Forms.DataGridView
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents PanelIns As System.Windows.Forms.Panel
    Friend WithEvents txtInsPercent As System.Windows.Forms.TextBox
    Friend WithEvents txtInsPrice As System.Windows.Forms.TextBox
    Friend WithEvents rbInsPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rbInsPrice As System.Windows.Forms.RadioButton
    Friend WithEvents cbInsAll As System.Windows.Forms.CheckBox
    Friend WithEvents cmbIns As System.Windows.Forms.ComboBox
    Friend WithEvents cbInsPrice As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbSeGroups As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbSeIns As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CbSeService As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbGroups As System.Windows.Forms.ComboBox
    Friend WithEvents PanelGroup As System.Windows.Forms.Panel
    Friend WithEvents txtGroPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtGroPercent As System.Windows.Forms.TextBox
    Friend WithEvents rbGroPercent As System.Windows.Forms.RadioButton
    Friend WithEvents rbGroPrice As System.Windows.Forms.RadioButton
    Friend WithEvents cbGroupsAll As System.Windows.Forms.CheckBox
    Friend WithEvents cbGroups As System.Windows.Forms.CheckBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbse As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmbCharge As System.Windows.Forms.ComboBox
    Friend WithEvents CmbProduct As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txtcode As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbSeCharge As System.Windows.Forms.ComboBox
    Friend WithEvents cmbseTreatment As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
End Class
