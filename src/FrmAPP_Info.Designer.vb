<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAPP_Info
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbDoctor = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.DtPicker = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.CmbFrom = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.CmbTo = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.CmbStatus = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPatient = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtMobile = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.pPoss = New System.Windows.Forms.Panel
        Me.cmbrec = New System.Windows.Forms.ComboBox
        Me.cmbpn = New System.Windows.Forms.ComboBox
        Me.Label78 = New System.Windows.Forms.Label
        Me.gridResult = New System.Windows.Forms.DataGridView
        Me.Label68 = New System.Windows.Forms.Label
        Me.PnlStatus = New System.Windows.Forms.Panel
        Me.Label28 = New System.Windows.Forms.Label
        Me.LblColor = New System.Windows.Forms.Label
        Me.LblTest = New System.Windows.Forms.Label
        Me.CmdColor = New System.Windows.Forms.Button
        Me.cmdStatus = New System.Windows.Forms.Button
        Me.PnlPatient = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.cmbTitle = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TXTFirst = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TXTMed = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TXTLast = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TXTMob = New System.Windows.Forms.TextBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdEdit = New System.Windows.Forms.Button
        Me.CmdFollow = New System.Windows.Forms.Button
        Me.CmdInvoice = New System.Windows.Forms.Button
        Me.CmdClear = New System.Windows.Forms.Button
        Me.ErrProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.Tips = New System.Windows.Forms.ToolTip(Me.components)
        Me.CDStatus = New System.Windows.Forms.ColorDialog
        Me.pPoss.SuspendLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlStatus.SuspendLayout()
        Me.PnlPatient.SuspendLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Employee"
        '
        'cmbDoctor
        '
        Me.cmbDoctor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDoctor.FormattingEnabled = True
        Me.cmbDoctor.Location = New System.Drawing.Point(84, 12)
        Me.cmbDoctor.Name = "cmbDoctor"
        Me.cmbDoctor.Size = New System.Drawing.Size(210, 21)
        Me.cmbDoctor.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(312, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Date"
        '
        'DtPicker
        '
        Me.DtPicker.Location = New System.Drawing.Point(362, 12)
        Me.DtPicker.Name = "DtPicker"
        Me.DtPicker.Size = New System.Drawing.Size(170, 20)
        Me.DtPicker.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "From"
        '
        'CmbFrom
        '
        Me.CmbFrom.FormattingEnabled = True
        Me.CmbFrom.Location = New System.Drawing.Point(84, 42)
        Me.CmbFrom.Name = "CmbFrom"
        Me.CmbFrom.Size = New System.Drawing.Size(85, 21)
        Me.CmbFrom.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "To"
        '
        'CmbTo
        '
        Me.CmbTo.FormattingEnabled = True
        Me.CmbTo.Location = New System.Drawing.Point(209, 42)
        Me.CmbTo.Name = "CmbTo"
        Me.CmbTo.Size = New System.Drawing.Size(85, 21)
        Me.CmbTo.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(312, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Status"
        '
        'CmbStatus
        '
        Me.CmbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbStatus.FormattingEnabled = True
        Me.CmbStatus.Location = New System.Drawing.Point(362, 42)
        Me.CmbStatus.Name = "CmbStatus"
        Me.CmbStatus.Size = New System.Drawing.Size(138, 21)
        Me.CmbStatus.TabIndex = 9
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(504, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(28, 23)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "..."
        Me.Tips.SetToolTip(Me.Button1, "Status Color")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Customer"
        '
        'txtPatient
        '
        Me.txtPatient.Location = New System.Drawing.Point(84, 72)
        Me.txtPatient.Name = "txtPatient"
        Me.txtPatient.Size = New System.Drawing.Size(210, 20)
        Me.txtPatient.TabIndex = 12
        Me.Tips.SetToolTip(Me.txtPatient, "Type a name, file number or mobile to search the customers")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(312, 75)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Mobile"
        '
        'TxtMobile
        '
        Me.TxtMobile.Location = New System.Drawing.Point(362, 72)
        Me.TxtMobile.Name = "TxtMobile"
        Me.TxtMobile.Size = New System.Drawing.Size(170, 20)
        Me.TxtMobile.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 105)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Notes"
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(84, 102)
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtNotes.Size = New System.Drawing.Size(448, 48)
        Me.TxtNotes.TabIndex = 16
        '
        'pPoss
        '
        Me.pPoss.BackColor = System.Drawing.Color.LightGray
        Me.pPoss.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pPoss.Controls.Add(Me.cmbrec)
        Me.pPoss.Controls.Add(Me.cmbpn)
        Me.pPoss.Controls.Add(Me.Label78)
        Me.pPoss.Controls.Add(Me.gridResult)
        Me.pPoss.Controls.Add(Me.Label68)
        Me.pPoss.Location = New System.Drawing.Point(84, 93)
        Me.pPoss.Name = "pPoss"
        Me.pPoss.Size = New System.Drawing.Size(280, 120)
        Me.pPoss.TabIndex = 17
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
        Me.cmbrec.TabIndex = 3
        '
        'cmbpn
        '
        Me.cmbpn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpn.FormattingEnabled = True
        Me.cmbpn.Items.AddRange(New Object() {"First Name", "Last Name"})
        Me.cmbpn.Location = New System.Drawing.Point(50, 91)
        Me.cmbpn.Name = "cmbpn"
        Me.cmbpn.Size = New System.Drawing.Size(106, 21)
        Me.cmbpn.TabIndex = 2
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(4, 94)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(43, 13)
        Me.Label78.TabIndex = 1
        Me.Label78.Text = "Options"
        '
        'gridResult
        '
        Me.gridResult.AllowUserToAddRows = False
        Me.gridResult.AllowUserToDeleteRows = False
        Me.gridResult.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridResult.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridResult.Location = New System.Drawing.Point(3, 3)
        Me.gridResult.MultiSelect = False
        Me.gridResult.Name = "gridResult"
        Me.gridResult.ReadOnly = True
        Me.gridResult.RowTemplate.Height = 26
        Me.gridResult.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gridResult.Size = New System.Drawing.Size(251, 82)
        Me.gridResult.TabIndex = 0
        Me.gridResult.Visible = False
        '
        'Label68
        '
        Me.Label68.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label68.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label68.Image = My.Resources.Resources.close
        Me.Label68.Location = New System.Drawing.Point(258, 3)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(18, 16)
        Me.Label68.TabIndex = 4
        Me.Tips.SetToolTip(Me.Label68, "Close")
        Me.Label68.Visible = False
        '
        'PnlStatus
        '
        Me.PnlStatus.BackColor = System.Drawing.Color.LightGray
        Me.PnlStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlStatus.Controls.Add(Me.Label28)
        Me.PnlStatus.Controls.Add(Me.LblColor)
        Me.PnlStatus.Controls.Add(Me.LblTest)
        Me.PnlStatus.Controls.Add(Me.CmdColor)
        Me.PnlStatus.Controls.Add(Me.cmdStatus)
        Me.PnlStatus.Location = New System.Drawing.Point(312, 66)
        Me.PnlStatus.Name = "PnlStatus"
        Me.PnlStatus.Size = New System.Drawing.Size(220, 72)
        Me.PnlStatus.TabIndex = 18
        Me.PnlStatus.Visible = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label28.Image = My.Resources.Resources.close
        Me.Label28.Location = New System.Drawing.Point(198, 2)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(18, 16)
        Me.Label28.TabIndex = 4
        Me.Tips.SetToolTip(Me.Label28, "Close")
        '
        'LblColor
        '
        Me.LblColor.AutoSize = True
        Me.LblColor.Location = New System.Drawing.Point(6, 12)
        Me.LblColor.Name = "LblColor"
        Me.LblColor.Size = New System.Drawing.Size(64, 13)
        Me.LblColor.TabIndex = 0
        Me.LblColor.Text = "Status Color"
        '
        'LblTest
        '
        Me.LblTest.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblTest.Location = New System.Drawing.Point(80, 9)
        Me.LblTest.Name = "LblTest"
        Me.LblTest.Size = New System.Drawing.Size(70, 20)
        Me.LblTest.TabIndex = 1
        '
        'CmdColor
        '
        Me.CmdColor.Location = New System.Drawing.Point(156, 7)
        Me.CmdColor.Name = "CmdColor"
        Me.CmdColor.Size = New System.Drawing.Size(36, 23)
        Me.CmdColor.TabIndex = 2
        Me.CmdColor.Text = "..."
        Me.Tips.SetToolTip(Me.CmdColor, "Pick a Color")
        Me.CmdColor.UseVisualStyleBackColor = True
        '
        'cmdStatus
        '
        Me.cmdStatus.Location = New System.Drawing.Point(80, 38)
        Me.cmdStatus.Name = "cmdStatus"
        Me.cmdStatus.Size = New System.Drawing.Size(70, 23)
        Me.cmdStatus.TabIndex = 3
        Me.cmdStatus.Text = "Save"
        Me.cmdStatus.UseVisualStyleBackColor = True
        '
        'PnlPatient
        '
        Me.PnlPatient.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlPatient.Controls.Add(Me.Label9)
        Me.PnlPatient.Controls.Add(Me.Label10)
        Me.PnlPatient.Controls.Add(Me.cmbTitle)
        Me.PnlPatient.Controls.Add(Me.Label11)
        Me.PnlPatient.Controls.Add(Me.TXTFirst)
        Me.PnlPatient.Controls.Add(Me.Label12)
        Me.PnlPatient.Controls.Add(Me.TXTMed)
        Me.PnlPatient.Controls.Add(Me.Label13)
        Me.PnlPatient.Controls.Add(Me.TXTLast)
        Me.PnlPatient.Controls.Add(Me.Label14)
        Me.PnlPatient.Controls.Add(Me.TXTMob)
        Me.PnlPatient.Controls.Add(Me.Button4)
        Me.PnlPatient.Controls.Add(Me.Button3)
        Me.PnlPatient.Location = New System.Drawing.Point(12, 160)
        Me.PnlPatient.Name = "PnlPatient"
        Me.PnlPatient.Size = New System.Drawing.Size(520, 112)
        Me.PnlPatient.TabIndex = 19
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(6, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(124, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "New (Walk-in) Customer"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 30)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Title"
        '
        'cmbTitle
        '
        Me.cmbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTitle.FormattingEnabled = True
        Me.cmbTitle.Location = New System.Drawing.Point(80, 27)
        Me.cmbTitle.Name = "cmbTitle"
        Me.cmbTitle.Size = New System.Drawing.Size(90, 21)
        Me.cmbTitle.TabIndex = 2
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(180, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(57, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "First Name"
        '
        'TXTFirst
        '
        Me.TXTFirst.Location = New System.Drawing.Point(244, 27)
        Me.TXTFirst.Name = "TXTFirst"
        Me.TXTFirst.Size = New System.Drawing.Size(100, 20)
        Me.TXTFirst.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(352, 30)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(44, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Medium"
        '
        'TXTMed
        '
        Me.TXTMed.Location = New System.Drawing.Point(404, 27)
        Me.TXTMed.Name = "TXTMed"
        Me.TXTMed.Size = New System.Drawing.Size(108, 20)
        Me.TXTMed.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 58)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Last Name"
        '
        'TXTLast
        '
        Me.TXTLast.Location = New System.Drawing.Point(80, 55)
        Me.TXTLast.Name = "TXTLast"
        Me.TXTLast.Size = New System.Drawing.Size(90, 20)
        Me.TXTLast.TabIndex = 8
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(180, 58)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Mobile"
        '
        'TXTMob
        '
        Me.TXTMob.Location = New System.Drawing.Point(244, 55)
        Me.TXTMob.Name = "TXTMob"
        Me.TXTMob.Size = New System.Drawing.Size(100, 20)
        Me.TXTMob.TabIndex = 10
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(352, 80)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 11
        Me.Button4.Text = "Add"
        Me.Tips.SetToolTip(Me.Button4, "Save the new customer")
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(433, 80)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(79, 23)
        Me.Button3.TabIndex = 12
        Me.Button3.Text = "More Details"
        Me.Tips.SetToolTip(Me.Button3, "Open the Customer File with these details")
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(57, 284)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 25)
        Me.cmdSave.TabIndex = 20
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(143, 284)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(80, 25)
        Me.cmdEdit.TabIndex = 21
        Me.cmdEdit.Text = "Edit"
        Me.cmdEdit.UseVisualStyleBackColor = False
        '
        'CmdFollow
        '
        Me.CmdFollow.Location = New System.Drawing.Point(229, 284)
        Me.CmdFollow.Name = "CmdFollow"
        Me.CmdFollow.Size = New System.Drawing.Size(80, 25)
        Me.CmdFollow.TabIndex = 22
        Me.CmdFollow.Text = "Follow Up"
        Me.Tips.SetToolTip(Me.CmdFollow, "Book a follow-up appointment for this customer")
        Me.CmdFollow.UseVisualStyleBackColor = True
        '
        'CmdInvoice
        '
        Me.CmdInvoice.Location = New System.Drawing.Point(315, 284)
        Me.CmdInvoice.Name = "CmdInvoice"
        Me.CmdInvoice.Size = New System.Drawing.Size(80, 25)
        Me.CmdInvoice.TabIndex = 23
        Me.CmdInvoice.Text = "Invoice"
        Me.Tips.SetToolTip(Me.CmdInvoice, "Make an invoice for this appointment")
        Me.CmdInvoice.UseVisualStyleBackColor = True
        '
        'CmdClear
        '
        Me.CmdClear.Location = New System.Drawing.Point(401, 284)
        Me.CmdClear.Name = "CmdClear"
        Me.CmdClear.Size = New System.Drawing.Size(80, 25)
        Me.CmdClear.TabIndex = 24
        Me.CmdClear.Text = "Clear"
        Me.CmdClear.UseVisualStyleBackColor = False
        '
        'ErrProvider
        '
        Me.ErrProvider.ContainerControl = Me
        '
        'CDStatus
        '
        Me.CDStatus.AnyColor = True
        Me.CDStatus.FullOpen = True
        '
        'FrmAPP_Info
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 322)
        Me.Controls.Add(Me.pPoss)
        Me.Controls.Add(Me.PnlStatus)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbDoctor)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DtPicker)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CmbFrom)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbTo)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CmbStatus)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtPatient)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtMobile)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.PnlPatient)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.CmdFollow)
        Me.Controls.Add(Me.CmdInvoice)
        Me.Controls.Add(Me.CmdClear)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAPP_Info"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Appointment Information"
        Me.pPoss.ResumeLayout(False)
        Me.pPoss.PerformLayout()
        CType(Me.gridResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlStatus.ResumeLayout(False)
        Me.PnlStatus.PerformLayout()
        Me.PnlPatient.ResumeLayout(False)
        Me.PnlPatient.PerformLayout()
        CType(Me.ErrProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pPoss As System.Windows.Forms.Panel
    Friend WithEvents gridResult As System.Windows.Forms.DataGridView
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents PnlStatus As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblColor As System.Windows.Forms.Label
    Friend WithEvents LblTest As System.Windows.Forms.Label
    Friend WithEvents CmdColor As System.Windows.Forms.Button
    Friend WithEvents cmdStatus As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents CDStatus As System.Windows.Forms.ColorDialog

    ''' <summary>
    ''' The appointment shown, set by frmApp when a booked slot is opened; 0 for a new booking.
    ''' </summary>
    Public AppID As Integer
    ''' <summary>
    ''' True when frmApp opened an existing appointment; TXTFORM and TXTTO then hold its times.
    ''' </summary>
    Public ISEDIT As Boolean
    Public TXTFORM As String
    Public TXTTO As String
    ''' <summary>
    ''' ARGB value of the chosen status colour; 0 until one is read or picked.
    ''' </summary>
    Private StatusColor As Integer
    ''' <summary>
    ''' Date and start time of the appointment a follow-up is made from (CmdFollow_Click).
    ''' </summary>
    Public Dt As Date
    Public StrFrom As String
End Class
