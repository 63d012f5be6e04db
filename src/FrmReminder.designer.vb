<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmReminder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmReminder))
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtbalance = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Birth = New System.Windows.Forms.TabPage
        Me.PnlEmail = New System.Windows.Forms.Panel
        Me.Label11 = New System.Windows.Forms.Label
        Me.Button5 = New System.Windows.Forms.Button
        Me.txtmailBody = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtmailsubject = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtmailTo = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.GrdBirth = New System.Windows.Forms.DataGridView
        Me.Invoces = New System.Windows.Forms.TabPage
        Me.GrdInvoice = New System.Windows.Forms.DataGridView
        Me.Expenses = New System.Windows.Forms.TabPage
        Me.txtAdvance = New System.Windows.Forms.TextBox
        Me.lbResult = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.GrdAdvExp = New System.Windows.Forms.DataGridView
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.GrdExpenses = New System.Windows.Forms.DataGridView
        Me.FollowUp = New System.Windows.Forms.TabPage
        Me.Button4 = New System.Windows.Forms.Button
        Me.GRDFollow = New System.Windows.Forms.DataGridView
        Me.Events = New System.Windows.Forms.TabPage
        Me.Button7 = New System.Windows.Forms.Button
        Me.gridremindevent = New System.Windows.Forms.DataGridView
        Me.Reorder = New System.Windows.Forms.TabPage
        Me.CmdReorder = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.GrdReorder = New System.Windows.Forms.DataGridView
        Me.Options = New System.Windows.Forms.TabPage
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtdelay = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblinterval = New System.Windows.Forms.Label
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.txtpopup = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.CmdSvaeOpt = New System.Windows.Forms.Button
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtPath = New System.Windows.Forms.TextBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.Label12 = New System.Windows.Forms.Label
        Me.DateTimePicker5 = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.DateTimePicker6 = New System.Windows.Forms.DateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox7 = New System.Windows.Forms.TextBox
        Me.TextBox8 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.RadioButton12 = New System.Windows.Forms.RadioButton
        Me.DataGridView5 = New System.Windows.Forms.DataGridView
        Me.Label16 = New System.Windows.Forms.Label
        Me.DateTimePicker7 = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.DateTimePicker8 = New System.Windows.Forms.DateTimePicker
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox9 = New System.Windows.Forms.TextBox
        Me.TextBox10 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.RadioButton13 = New System.Windows.Forms.RadioButton
        Me.RadioButton14 = New System.Windows.Forms.RadioButton
        Me.RadioButton15 = New System.Windows.Forms.RadioButton
        Me.RadioButton16 = New System.Windows.Forms.RadioButton
        Me.DataGridView6 = New System.Windows.Forms.DataGridView
        Me.Label20 = New System.Windows.Forms.Label
        Me.DateTimePicker9 = New System.Windows.Forms.DateTimePicker
        Me.Label21 = New System.Windows.Forms.Label
        Me.DateTimePicker10 = New System.Windows.Forms.DateTimePicker
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextBox11 = New System.Windows.Forms.TextBox
        Me.TextBox12 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.Birth.SuspendLayout()
        Me.PnlEmail.SuspendLayout()
        CType(Me.GrdBirth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Invoces.SuspendLayout()
        CType(Me.GrdInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Expenses.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.GrdAdvExp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.GrdExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FollowUp.SuspendLayout()
        CType(Me.GRDFollow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Events.SuspendLayout()
        CType(Me.gridremindevent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Reorder.SuspendLayout()
        CType(Me.GrdReorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Options.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(3, 400)
        Me.Button2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(64, 19)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Print"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(5, 400)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(64, 19)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "Print"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(74, 398)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(86, 20)
        Me.TextBox1.TabIndex = 7
        '
        'txtbalance
        '
        Me.txtbalance.BackColor = System.Drawing.Color.White
        Me.txtbalance.Location = New System.Drawing.Point(6, 387)
        Me.txtbalance.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtbalance.Name = "txtbalance"
        Me.txtbalance.ReadOnly = True
        Me.txtbalance.Size = New System.Drawing.Size(72, 20)
        Me.txtbalance.TabIndex = 3
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(446, 176)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Print"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Birth)
        Me.TabControl1.Controls.Add(Me.Invoces)
        Me.TabControl1.Controls.Add(Me.Expenses)
        Me.TabControl1.Controls.Add(Me.FollowUp)
        Me.TabControl1.Controls.Add(Me.Events)
        Me.TabControl1.Controls.Add(Me.Reorder)
        Me.TabControl1.Controls.Add(Me.Options)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(527, 448)
        Me.TabControl1.TabIndex = 0
        '
        'Birth
        '
        Me.Birth.BackColor = System.Drawing.SystemColors.Control
        Me.Birth.Controls.Add(Me.PnlEmail)
        Me.Birth.Controls.Add(Me.LinkLabel1)
        Me.Birth.Controls.Add(Me.GrdBirth)
        Me.Birth.Controls.Add(Me.Button3)
        Me.Birth.Location = New System.Drawing.Point(4, 22)
        Me.Birth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Birth.Name = "Birth"
        Me.Birth.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Birth.Size = New System.Drawing.Size(519, 422)
        Me.Birth.TabIndex = 0
        Me.Birth.Text = "Customers' Birth Date"
        Me.Birth.UseVisualStyleBackColor = True
        '
        'PnlEmail
        '
        Me.PnlEmail.BackColor = System.Drawing.Color.Transparent
        Me.PnlEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlEmail.Controls.Add(Me.Label11)
        Me.PnlEmail.Controls.Add(Me.Button5)
        Me.PnlEmail.Controls.Add(Me.txtmailBody)
        Me.PnlEmail.Controls.Add(Me.Label10)
        Me.PnlEmail.Controls.Add(Me.txtmailsubject)
        Me.PnlEmail.Controls.Add(Me.Label9)
        Me.PnlEmail.Controls.Add(Me.txtmailTo)
        Me.PnlEmail.Controls.Add(Me.Label8)
        Me.PnlEmail.Location = New System.Drawing.Point(88, 120)
        Me.PnlEmail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlEmail.Name = "PnlEmail"
        Me.PnlEmail.Size = New System.Drawing.Size(425, 277)
        Me.PnlEmail.TabIndex = 3
        Me.PnlEmail.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Red
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label11.Location = New System.Drawing.Point(407, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(14, 15)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "x"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(264, 245)
        Me.Button5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(131, 24)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Send To mail program"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'txtmailBody
        '
        Me.txtmailBody.BackColor = System.Drawing.Color.Cornsilk
        Me.txtmailBody.Location = New System.Drawing.Point(63, 93)
        Me.txtmailBody.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtmailBody.Multiline = True
        Me.txtmailBody.Name = "txtmailBody"
        Me.txtmailBody.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtmailBody.Size = New System.Drawing.Size(332, 149)
        Me.txtmailBody.TabIndex = 5
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Navy
        Me.Label10.Location = New System.Drawing.Point(17, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Body :"
        '
        'txtmailsubject
        '
        Me.txtmailsubject.BackColor = System.Drawing.Color.FloralWhite
        Me.txtmailsubject.Location = New System.Drawing.Point(63, 64)
        Me.txtmailsubject.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtmailsubject.Name = "txtmailsubject"
        Me.txtmailsubject.Size = New System.Drawing.Size(233, 20)
        Me.txtmailsubject.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Location = New System.Drawing.Point(5, 67)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "Subject :"
        '
        'txtmailTo
        '
        Me.txtmailTo.BackColor = System.Drawing.Color.OldLace
        Me.txtmailTo.Location = New System.Drawing.Point(63, 33)
        Me.txtmailTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtmailTo.Name = "txtmailTo"
        Me.txtmailTo.Size = New System.Drawing.Size(332, 20)
        Me.txtmailTo.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Location = New System.Drawing.Point(28, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "To :"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabel1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(447, 403)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(66, 15)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Send E-Mail"
        '
        'GrdBirth
        '
        Me.GrdBirth.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GrdBirth.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdBirth.Location = New System.Drawing.Point(3, 2)
        Me.GrdBirth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrdBirth.Name = "GrdBirth"
        Me.GrdBirth.ReadOnly = True
        Me.GrdBirth.RowTemplate.Height = 26
        Me.GrdBirth.Size = New System.Drawing.Size(510, 395)
        Me.GrdBirth.TabIndex = 1
        '
        'Invoces
        '
        Me.Invoces.BackColor = System.Drawing.SystemColors.Control
        Me.Invoces.Controls.Add(Me.GrdInvoice)
        Me.Invoces.Controls.Add(Me.TextBox1)
        Me.Invoces.Controls.Add(Me.Button2)
        Me.Invoces.Location = New System.Drawing.Point(4, 22)
        Me.Invoces.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Invoces.Name = "Invoces"
        Me.Invoces.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Invoces.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Invoces.Size = New System.Drawing.Size(519, 422)
        Me.Invoces.TabIndex = 1
        Me.Invoces.Text = "Invoices Due"
        Me.Invoces.UseVisualStyleBackColor = True
        '
        'GrdInvoice
        '
        Me.GrdInvoice.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GrdInvoice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdInvoice.Location = New System.Drawing.Point(3, 2)
        Me.GrdInvoice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrdInvoice.Name = "GrdInvoice"
        Me.GrdInvoice.ReadOnly = True
        Me.GrdInvoice.RowTemplate.Height = 26
        Me.GrdInvoice.Size = New System.Drawing.Size(508, 393)
        Me.GrdInvoice.TabIndex = 2
        '
        'Expenses
        '
        Me.Expenses.BackColor = System.Drawing.SystemColors.Control
        Me.Expenses.Controls.Add(Me.txtAdvance)
        Me.Expenses.Controls.Add(Me.lbResult)
        Me.Expenses.Controls.Add(Me.Button6)
        Me.Expenses.Controls.Add(Me.Label27)
        Me.Expenses.Controls.Add(Me.Button1)
        Me.Expenses.Controls.Add(Me.Label26)
        Me.Expenses.Controls.Add(Me.Label25)
        Me.Expenses.Controls.Add(Me.Label24)
        Me.Expenses.Controls.Add(Me.GroupBox7)
        Me.Expenses.Controls.Add(Me.GroupBox6)
        Me.Expenses.Controls.Add(Me.txtbalance)
        Me.Expenses.ForeColor = System.Drawing.Color.Navy
        Me.Expenses.Location = New System.Drawing.Point(4, 22)
        Me.Expenses.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Expenses.Name = "Expenses"
        Me.Expenses.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Expenses.Size = New System.Drawing.Size(519, 422)
        Me.Expenses.TabIndex = 2
        Me.Expenses.Text = "Expenses Due"
        Me.Expenses.UseVisualStyleBackColor = True
        '
        'txtAdvance
        '
        Me.txtAdvance.BackColor = System.Drawing.Color.White
        Me.txtAdvance.Location = New System.Drawing.Point(107, 387)
        Me.txtAdvance.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtAdvance.Name = "txtAdvance"
        Me.txtAdvance.ReadOnly = True
        Me.txtAdvance.Size = New System.Drawing.Size(72, 20)
        Me.txtAdvance.TabIndex = 4
        '
        'lbResult
        '
        Me.lbResult.BackColor = System.Drawing.Color.White
        Me.lbResult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbResult.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbResult.Location = New System.Drawing.Point(214, 387)
        Me.lbResult.Name = "lbResult"
        Me.lbResult.Size = New System.Drawing.Size(71, 20)
        Me.lbResult.TabIndex = 5
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(447, 384)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(63, 23)
        Me.Button6.TabIndex = 6
        Me.Button6.Text = "Print"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.Navy
        Me.Label27.Location = New System.Drawing.Point(7, 371)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 13)
        Me.Label27.TabIndex = 16
        Me.Label27.Text = "Unpaid"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(189, 388)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 13)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = " = "
        Me.Label26.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(105, 372)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "Advanced"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(212, 371)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 13)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Balance"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.GrdAdvExp)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox7.Location = New System.Drawing.Point(4, 198)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(512, 171)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Advanced Paid"
        '
        'GrdAdvExp
        '
        Me.GrdAdvExp.AllowUserToAddRows = False
        Me.GrdAdvExp.AllowUserToDeleteRows = False
        Me.GrdAdvExp.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GrdAdvExp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdAdvExp.Location = New System.Drawing.Point(3, 17)
        Me.GrdAdvExp.Name = "GrdAdvExp"
        Me.GrdAdvExp.ReadOnly = True
        Me.GrdAdvExp.RowTemplate.Height = 26
        Me.GrdAdvExp.Size = New System.Drawing.Size(503, 146)
        Me.GrdAdvExp.TabIndex = 2
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.GrdExpenses)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(513, 168)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Upaid  Expense "
        '
        'GrdExpenses
        '
        Me.GrdExpenses.AllowUserToAddRows = False
        Me.GrdExpenses.AllowUserToDeleteRows = False
        Me.GrdExpenses.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GrdExpenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdExpenses.Location = New System.Drawing.Point(3, 18)
        Me.GrdExpenses.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrdExpenses.Name = "GrdExpenses"
        Me.GrdExpenses.ReadOnly = True
        Me.GrdExpenses.RowTemplate.Height = 26
        Me.GrdExpenses.Size = New System.Drawing.Size(504, 145)
        Me.GrdExpenses.TabIndex = 0
        '
        'FollowUp
        '
        Me.FollowUp.BackColor = System.Drawing.SystemColors.Control
        Me.FollowUp.Controls.Add(Me.Button4)
        Me.FollowUp.Controls.Add(Me.GRDFollow)
        Me.FollowUp.Location = New System.Drawing.Point(4, 22)
        Me.FollowUp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.FollowUp.Name = "FollowUp"
        Me.FollowUp.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.FollowUp.Size = New System.Drawing.Size(519, 422)
        Me.FollowUp.TabIndex = 3
        Me.FollowUp.Text = "Follow Up Calls"
        Me.FollowUp.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(7, 402)
        Me.Button4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(64, 19)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "Print"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GRDFollow
        '
        Me.GRDFollow.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GRDFollow.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GRDFollow.Location = New System.Drawing.Point(3, 2)
        Me.GRDFollow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GRDFollow.Name = "GRDFollow"
        Me.GRDFollow.ReadOnly = True
        Me.GRDFollow.RowTemplate.Height = 26
        Me.GRDFollow.Size = New System.Drawing.Size(508, 397)
        Me.GRDFollow.TabIndex = 4
        '
        'Events
        '
        Me.Events.BackColor = System.Drawing.SystemColors.Control
        Me.Events.Controls.Add(Me.Button7)
        Me.Events.Controls.Add(Me.gridremindevent)
        Me.Events.Location = New System.Drawing.Point(4, 22)
        Me.Events.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Events.Name = "Events"
        Me.Events.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Events.Size = New System.Drawing.Size(519, 422)
        Me.Events.TabIndex = 5
        Me.Events.Text = "Events"
        Me.Events.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(6, 396)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 3
        Me.Button7.Text = "Print"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'gridremindevent
        '
        Me.gridremindevent.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridremindevent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridremindevent.Location = New System.Drawing.Point(4, 4)
        Me.gridremindevent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridremindevent.Name = "gridremindevent"
        Me.gridremindevent.RowTemplate.Height = 26
        Me.gridremindevent.Size = New System.Drawing.Size(507, 387)
        Me.gridremindevent.TabIndex = 2
        '
        'Reorder
        '
        Me.Reorder.BackColor = System.Drawing.SystemColors.Control
        Me.Reorder.Controls.Add(Me.CmdReorder)
        Me.Reorder.Controls.Add(Me.Button8)
        Me.Reorder.Controls.Add(Me.GrdReorder)
        Me.Reorder.Location = New System.Drawing.Point(4, 22)
        Me.Reorder.Name = "Reorder"
        Me.Reorder.Padding = New System.Windows.Forms.Padding(3)
        Me.Reorder.Size = New System.Drawing.Size(519, 422)
        Me.Reorder.TabIndex = 6
        Me.Reorder.Text = "Re-orders"
        Me.Reorder.UseVisualStyleBackColor = True
        '
        'CmdReorder
        '
        Me.CmdReorder.Enabled = False
        Me.CmdReorder.Location = New System.Drawing.Point(78, 399)
        Me.CmdReorder.Name = "CmdReorder"
        Me.CmdReorder.Size = New System.Drawing.Size(91, 23)
        Me.CmdReorder.TabIndex = 8
        Me.CmdReorder.Text = "Order Now"
        Me.CmdReorder.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(10, 399)
        Me.Button8.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(64, 22)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Print"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GrdReorder
        '
        Me.GrdReorder.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.GrdReorder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GrdReorder.Location = New System.Drawing.Point(6, 2)
        Me.GrdReorder.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrdReorder.Name = "GrdReorder"
        Me.GrdReorder.ReadOnly = True
        Me.GrdReorder.RowTemplate.Height = 26
        Me.GrdReorder.Size = New System.Drawing.Size(505, 393)
        Me.GrdReorder.TabIndex = 6
        '
        'Options
        '
        Me.Options.BackColor = System.Drawing.SystemColors.Control
        Me.Options.Controls.Add(Me.GroupBox9)
        Me.Options.Controls.Add(Me.GroupBox4)
        Me.Options.Location = New System.Drawing.Point(4, 22)
        Me.Options.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Options.Name = "Options"
        Me.Options.Size = New System.Drawing.Size(519, 422)
        Me.Options.TabIndex = 4
        Me.Options.Text = "Options"
        Me.Options.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.Label5)
        Me.GroupBox9.Controls.Add(Me.Label6)
        Me.GroupBox9.Controls.Add(Me.txtdelay)
        Me.GroupBox9.Controls.Add(Me.Label4)
        Me.GroupBox9.Controls.Add(Me.lblinterval)
        Me.GroupBox9.Controls.Add(Me.CheckBox3)
        Me.GroupBox9.Controls.Add(Me.txtpopup)
        Me.GroupBox9.Location = New System.Drawing.Point(62, 315)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(371, 99)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(149, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(55, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "(Seconds)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(33, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Show Delay :"
        '
        'txtdelay
        '
        Me.txtdelay.Location = New System.Drawing.Point(119, 63)
        Me.txtdelay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtdelay.MaxLength = 2
        Me.txtdelay.Name = "txtdelay"
        Me.txtdelay.Size = New System.Drawing.Size(24, 20)
        Me.txtdelay.TabIndex = 4
        Me.txtdelay.Text = "5"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(149, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "(Minutes)"
        '
        'lblinterval
        '
        Me.lblinterval.AutoSize = True
        Me.lblinterval.ForeColor = System.Drawing.Color.Navy
        Me.lblinterval.Location = New System.Drawing.Point(57, 43)
        Me.lblinterval.Name = "lblinterval"
        Me.lblinterval.Size = New System.Drawing.Size(48, 13)
        Me.lblinterval.TabIndex = 9
        Me.lblinterval.Text = "Interval :"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox3.Location = New System.Drawing.Point(7, 19)
        Me.CheckBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(123, 17)
        Me.CheckBox3.TabIndex = 2
        Me.CheckBox3.Text = "Show Popup Notifier"
        Me.CheckBox3.UseVisualStyleBackColor = True
        '
        'txtpopup
        '
        Me.txtpopup.Location = New System.Drawing.Point(119, 40)
        Me.txtpopup.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtpopup.MaxLength = 2
        Me.txtpopup.Name = "txtpopup"
        Me.txtpopup.Size = New System.Drawing.Size(24, 20)
        Me.txtpopup.TabIndex = 3
        Me.txtpopup.Text = "15"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.CmdSvaeOpt)
        Me.GroupBox4.Controls.Add(Me.GroupBox8)
        Me.GroupBox4.Controls.Add(Me.GroupBox10)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(62, 58)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox4.Size = New System.Drawing.Size(383, 230)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Reminder Options"
        '
        'CmdSvaeOpt
        '
        Me.CmdSvaeOpt.Location = New System.Drawing.Point(130, 195)
        Me.CmdSvaeOpt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdSvaeOpt.Name = "CmdSvaeOpt"
        Me.CmdSvaeOpt.Size = New System.Drawing.Size(111, 23)
        Me.CmdSvaeOpt.TabIndex = 8
        Me.CmdSvaeOpt.Text = "Save Changes"
        Me.CmdSvaeOpt.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox2)
        Me.GroupBox8.Controls.Add(Me.Label2)
        Me.GroupBox8.Controls.Add(Me.Label3)
        Me.GroupBox8.Controls.Add(Me.TxtPath)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 103)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(371, 73)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox2.Location = New System.Drawing.Point(6, 18)
        Me.CheckBox2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(90, 17)
        Me.CheckBox2.TabIndex = 5
        Me.CheckBox2.Text = "Play Sound"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Navy
        Me.Label2.Location = New System.Drawing.Point(45, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Path :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Gainsboro
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Location = New System.Drawing.Point(315, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 15)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Browse"
        '
        'TxtPath
        '
        Me.TxtPath.Location = New System.Drawing.Point(86, 40)
        Me.TxtPath.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtPath.MaxLength = 255
        Me.TxtPath.Name = "TxtPath"
        Me.TxtPath.Size = New System.Drawing.Size(223, 20)
        Me.TxtPath.TabIndex = 6
        Me.TxtPath.Text = "Default"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.CheckBox1)
        Me.GroupBox10.Controls.Add(Me.Label1)
        Me.GroupBox10.Controls.Add(Me.TextBox3)
        Me.GroupBox10.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(371, 79)
        Me.GroupBox10.TabIndex = 0
        Me.GroupBox10.TabStop = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Navy
        Me.CheckBox1.Location = New System.Drawing.Point(18, 23)
        Me.CheckBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(128, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Show On Start Up"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Location = New System.Drawing.Point(37, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Flash Times :"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(119, 53)
        Me.TextBox3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextBox3.MaxLength = 1
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(24, 20)
        Me.TextBox3.TabIndex = 1
        Me.TextBox3.Text = "5"
        '
        'OpenDialog
        '
        Me.OpenDialog.Filter = "Sound files (*.wav,*.mp3)|*.wav;*.mp3"
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(316, 233)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(75, 23)
        Me.Button10.TabIndex = 40
        Me.Button10.Text = "Delete"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(235, 233)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(75, 23)
        Me.Button11.TabIndex = 39
        Me.Button11.Text = "Save"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(148, 233)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(75, 23)
        Me.Button12.TabIndex = 38
        Me.Button12.Text = "Edit"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(53, 233)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(75, 23)
        Me.Button13.TabIndex = 37
        Me.Button13.Text = "Add"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton5)
        Me.GroupBox2.Controls.Add(Me.RadioButton6)
        Me.GroupBox2.Controls.Add(Me.RadioButton7)
        Me.GroupBox2.Controls.Add(Me.RadioButton8)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 171)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(478, 56)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Alarm Options"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(6, 23)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton5.TabIndex = 32
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "Alarm Daily"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(338, 23)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton6.TabIndex = 35
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "Alarm Every Year"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(222, 23)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton7.TabIndex = 33
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.Text = "Alarm Weakly"
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(108, 23)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton8.TabIndex = 34
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.Text = "Alarm Monthly"
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'DataGridView4
        '
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Location = New System.Drawing.Point(6, 260)
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 26
        Me.DataGridView4.Size = New System.Drawing.Size(485, 150)
        Me.DataGridView4.TabIndex = 41
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 140)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 17)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Alarm Time :"
        '
        'DateTimePicker5
        '
        Me.DateTimePicker5.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker5.Location = New System.Drawing.Point(114, 140)
        Me.DateTimePicker5.Name = "DateTimePicker5"
        Me.DateTimePicker5.Size = New System.Drawing.Size(109, 20)
        Me.DateTimePicker5.TabIndex = 30
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 109)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 17)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "Alarm Date :"
        '
        'DateTimePicker6
        '
        Me.DateTimePicker6.Location = New System.Drawing.Point(114, 109)
        Me.DateTimePicker6.Name = "DateTimePicker6"
        Me.DateTimePicker6.Size = New System.Drawing.Size(233, 20)
        Me.DateTimePicker6.TabIndex = 28
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 12)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(92, 17)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Event Name :"
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(114, 12)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(269, 20)
        Me.TextBox7.TabIndex = 25
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(114, 42)
        Me.TextBox8.Multiline = True
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox8.Size = New System.Drawing.Size(371, 59)
        Me.TextBox8.TabIndex = 27
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 17)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Notes          :"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(316, 233)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(75, 23)
        Me.Button14.TabIndex = 40
        Me.Button14.Text = "Delete"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(235, 233)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(75, 23)
        Me.Button15.TabIndex = 39
        Me.Button15.Text = "Save"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(148, 233)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(75, 23)
        Me.Button16.TabIndex = 38
        Me.Button16.Text = "Edit"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(53, 233)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(75, 23)
        Me.Button17.TabIndex = 37
        Me.Button17.Text = "Add"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton9)
        Me.GroupBox3.Controls.Add(Me.RadioButton10)
        Me.GroupBox3.Controls.Add(Me.RadioButton11)
        Me.GroupBox3.Controls.Add(Me.RadioButton12)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 171)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(478, 56)
        Me.GroupBox3.TabIndex = 36
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Alarm Options"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(6, 23)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton9.TabIndex = 32
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.Text = "Alarm Daily"
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(338, 23)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton10.TabIndex = 35
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "Alarm Every Year"
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(222, 23)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton11.TabIndex = 33
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.Text = "Alarm Weakly"
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'RadioButton12
        '
        Me.RadioButton12.AutoSize = True
        Me.RadioButton12.Location = New System.Drawing.Point(108, 23)
        Me.RadioButton12.Name = "RadioButton12"
        Me.RadioButton12.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton12.TabIndex = 34
        Me.RadioButton12.TabStop = True
        Me.RadioButton12.Text = "Alarm Monthly"
        Me.RadioButton12.UseVisualStyleBackColor = True
        '
        'DataGridView5
        '
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Location = New System.Drawing.Point(6, 260)
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.RowTemplate.Height = 26
        Me.DataGridView5.Size = New System.Drawing.Size(485, 150)
        Me.DataGridView5.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 140)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(84, 17)
        Me.Label16.TabIndex = 31
        Me.Label16.Text = "Alarm Time :"
        '
        'DateTimePicker7
        '
        Me.DateTimePicker7.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker7.Location = New System.Drawing.Point(114, 140)
        Me.DateTimePicker7.Name = "DateTimePicker7"
        Me.DateTimePicker7.Size = New System.Drawing.Size(109, 20)
        Me.DateTimePicker7.TabIndex = 30
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 109)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(84, 17)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Alarm Date :"
        '
        'DateTimePicker8
        '
        Me.DateTimePicker8.Location = New System.Drawing.Point(114, 109)
        Me.DateTimePicker8.Name = "DateTimePicker8"
        Me.DateTimePicker8.Size = New System.Drawing.Size(233, 20)
        Me.DateTimePicker8.TabIndex = 28
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 12)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 17)
        Me.Label18.TabIndex = 24
        Me.Label18.Text = "Event Name :"
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(114, 12)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(269, 20)
        Me.TextBox9.TabIndex = 25
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(114, 42)
        Me.TextBox10.Multiline = True
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox10.Size = New System.Drawing.Size(371, 59)
        Me.TextBox10.TabIndex = 27
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 42)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 17)
        Me.Label19.TabIndex = 26
        Me.Label19.Text = "Notes          :"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(316, 233)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(75, 23)
        Me.Button18.TabIndex = 40
        Me.Button18.Text = "Delete"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(235, 233)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 23)
        Me.Button19.TabIndex = 39
        Me.Button19.Text = "Save"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(148, 233)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(75, 23)
        Me.Button20.TabIndex = 38
        Me.Button20.Text = "Edit"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(53, 233)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(75, 23)
        Me.Button21.TabIndex = 37
        Me.Button21.Text = "Add"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.RadioButton13)
        Me.GroupBox5.Controls.Add(Me.RadioButton14)
        Me.GroupBox5.Controls.Add(Me.RadioButton15)
        Me.GroupBox5.Controls.Add(Me.RadioButton16)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 171)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(478, 56)
        Me.GroupBox5.TabIndex = 36
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Alarm Options"
        '
        'RadioButton13
        '
        Me.RadioButton13.AutoSize = True
        Me.RadioButton13.Location = New System.Drawing.Point(6, 23)
        Me.RadioButton13.Name = "RadioButton13"
        Me.RadioButton13.Size = New System.Drawing.Size(77, 17)
        Me.RadioButton13.TabIndex = 32
        Me.RadioButton13.TabStop = True
        Me.RadioButton13.Text = "Alarm Daily"
        Me.RadioButton13.UseVisualStyleBackColor = True
        '
        'RadioButton14
        '
        Me.RadioButton14.AutoSize = True
        Me.RadioButton14.Location = New System.Drawing.Point(338, 23)
        Me.RadioButton14.Name = "RadioButton14"
        Me.RadioButton14.Size = New System.Drawing.Size(106, 17)
        Me.RadioButton14.TabIndex = 35
        Me.RadioButton14.TabStop = True
        Me.RadioButton14.Text = "Alarm Every Year"
        Me.RadioButton14.UseVisualStyleBackColor = True
        '
        'RadioButton15
        '
        Me.RadioButton15.AutoSize = True
        Me.RadioButton15.Location = New System.Drawing.Point(222, 23)
        Me.RadioButton15.Name = "RadioButton15"
        Me.RadioButton15.Size = New System.Drawing.Size(90, 17)
        Me.RadioButton15.TabIndex = 33
        Me.RadioButton15.TabStop = True
        Me.RadioButton15.Text = "Alarm Weakly"
        Me.RadioButton15.UseVisualStyleBackColor = True
        '
        'RadioButton16
        '
        Me.RadioButton16.AutoSize = True
        Me.RadioButton16.Location = New System.Drawing.Point(108, 23)
        Me.RadioButton16.Name = "RadioButton16"
        Me.RadioButton16.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton16.TabIndex = 34
        Me.RadioButton16.TabStop = True
        Me.RadioButton16.Text = "Alarm Monthly"
        Me.RadioButton16.UseVisualStyleBackColor = True
        '
        'DataGridView6
        '
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView6.Location = New System.Drawing.Point(6, 260)
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.RowTemplate.Height = 26
        Me.DataGridView6.Size = New System.Drawing.Size(485, 150)
        Me.DataGridView6.TabIndex = 41
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 140)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(84, 17)
        Me.Label20.TabIndex = 31
        Me.Label20.Text = "Alarm Time :"
        '
        'DateTimePicker9
        '
        Me.DateTimePicker9.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker9.Location = New System.Drawing.Point(114, 140)
        Me.DateTimePicker9.Name = "DateTimePicker9"
        Me.DateTimePicker9.Size = New System.Drawing.Size(109, 20)
        Me.DateTimePicker9.TabIndex = 30
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 109)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(84, 17)
        Me.Label21.TabIndex = 29
        Me.Label21.Text = "Alarm Date :"
        '
        'DateTimePicker10
        '
        Me.DateTimePicker10.Location = New System.Drawing.Point(114, 109)
        Me.DateTimePicker10.Name = "DateTimePicker10"
        Me.DateTimePicker10.Size = New System.Drawing.Size(233, 20)
        Me.DateTimePicker10.TabIndex = 28
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(6, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(92, 17)
        Me.Label22.TabIndex = 24
        Me.Label22.Text = "Event Name :"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(114, 12)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(269, 20)
        Me.TextBox11.TabIndex = 25
        '
        'TextBox12
        '
        Me.TextBox12.Location = New System.Drawing.Point(114, 42)
        Me.TextBox12.Multiline = True
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox12.Size = New System.Drawing.Size(371, 59)
        Me.TextBox12.TabIndex = 27
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 42)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(88, 17)
        Me.Label23.TabIndex = 26
        Me.Label23.Text = "Notes          :"
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'FrmReminder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 448)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "FrmReminder"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reminder"
        Me.TabControl1.ResumeLayout(False)
        Me.Birth.ResumeLayout(False)
        Me.Birth.PerformLayout()
        Me.PnlEmail.ResumeLayout(False)
        Me.PnlEmail.PerformLayout()
        CType(Me.GrdBirth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Invoces.ResumeLayout(False)
        Me.Invoces.PerformLayout()
        CType(Me.GrdInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Expenses.ResumeLayout(False)
        Me.Expenses.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.GrdAdvExp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.GrdExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FollowUp.ResumeLayout(False)
        CType(Me.GRDFollow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Events.ResumeLayout(False)
        CType(Me.gridremindevent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Reorder.ResumeLayout(False)
        CType(Me.GrdReorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Options.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtbalance As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Birth As System.Windows.Forms.TabPage
    Friend WithEvents GrdBirth As System.Windows.Forms.DataGridView
    Friend WithEvents Invoces As System.Windows.Forms.TabPage
    Friend WithEvents GrdInvoice As System.Windows.Forms.DataGridView
    Friend WithEvents Expenses As System.Windows.Forms.TabPage
    Friend WithEvents GrdExpenses As System.Windows.Forms.DataGridView
    Friend WithEvents FollowUp As System.Windows.Forms.TabPage
    Friend WithEvents Options As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GRDFollow As System.Windows.Forms.DataGridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CmdSvaeOpt As System.Windows.Forms.Button
    Friend WithEvents Events As System.Windows.Forms.TabPage
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView4 As System.Windows.Forms.DataGridView
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton12 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView5 As System.Windows.Forms.DataGridView
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker8 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton13 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton14 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton15 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton16 As System.Windows.Forms.RadioButton
    Friend WithEvents DataGridView6 As System.Windows.Forms.DataGridView
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker9 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker10 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PnlEmail As System.Windows.Forms.Panel
    Friend WithEvents txtmailBody As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtmailsubject As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtmailTo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GrdAdvExp As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents lbResult As System.Windows.Forms.Label
    Friend WithEvents txtAdvance As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents txtpopup As System.Windows.Forms.TextBox
    Friend WithEvents lblinterval As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents gridremindevent As System.Windows.Forms.DataGridView
    Friend WithEvents Reorder As System.Windows.Forms.TabPage
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents GrdReorder As System.Windows.Forms.DataGridView
    Friend WithEvents CmdReorder As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtdelay As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
