<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEvents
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
        Me.gridevent = New System.Windows.Forms.DataGridView
        Me.CmdDelete = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.CmdEdit = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RDOntime = New System.Windows.Forms.RadioButton
        Me.RDDaily = New System.Windows.Forms.RadioButton
        Me.RDYear = New System.Windows.Forms.RadioButton
        Me.RDweak = New System.Windows.Forms.RadioButton
        Me.RDMonth = New System.Windows.Forms.RadioButton
        Me.Label7 = New System.Windows.Forms.Label
        Me.DtPTime = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.DtPicker = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtName = New System.Windows.Forms.TextBox
        Me.TxtNotes = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Err = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.cmdprint = New System.Windows.Forms.Button
        CType(Me.gridevent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gridevent
        '
        Me.gridevent.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.gridevent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridevent.Location = New System.Drawing.Point(12, 244)
        Me.gridevent.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gridevent.Name = "gridevent"
        Me.gridevent.ReadOnly = True
        Me.gridevent.RowTemplate.Height = 26
        Me.gridevent.Size = New System.Drawing.Size(452, 153)
        Me.gridevent.TabIndex = 42
        '
        'CmdDelete
        '
        Me.CmdDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDelete.ForeColor = System.Drawing.Color.Navy
        Me.CmdDelete.Location = New System.Drawing.Point(278, 211)
        Me.CmdDelete.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdDelete.Name = "CmdDelete"
        Me.CmdDelete.Size = New System.Drawing.Size(70, 25)
        Me.CmdDelete.TabIndex = 40
        Me.CmdDelete.Text = "Delete"
        Me.CmdDelete.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.ForeColor = System.Drawing.Color.Navy
        Me.cmdSave.Location = New System.Drawing.Point(199, 211)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(70, 25)
        Me.cmdSave.TabIndex = 39
        Me.cmdSave.Text = "Save"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'CmdEdit
        '
        Me.CmdEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdEdit.ForeColor = System.Drawing.Color.Navy
        Me.CmdEdit.Location = New System.Drawing.Point(120, 211)
        Me.CmdEdit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CmdEdit.Name = "CmdEdit"
        Me.CmdEdit.Size = New System.Drawing.Size(70, 25)
        Me.CmdEdit.TabIndex = 38
        Me.CmdEdit.Text = "Edit"
        Me.CmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.ForeColor = System.Drawing.Color.Navy
        Me.cmdClear.Location = New System.Drawing.Point(38, 211)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(70, 25)
        Me.cmdClear.TabIndex = 37
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RDOntime)
        Me.GroupBox1.Controls.Add(Me.RDDaily)
        Me.GroupBox1.Controls.Add(Me.RDYear)
        Me.GroupBox1.Controls.Add(Me.RDweak)
        Me.GroupBox1.Controls.Add(Me.RDMonth)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(18, 136)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupBox1.Size = New System.Drawing.Size(441, 71)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Alarm Options"
        '
        'RDOntime
        '
        Me.RDOntime.AutoSize = True
        Me.RDOntime.Location = New System.Drawing.Point(37, 19)
        Me.RDOntime.Name = "RDOntime"
        Me.RDOntime.Size = New System.Drawing.Size(103, 17)
        Me.RDOntime.TabIndex = 4
        Me.RDOntime.TabStop = True
        Me.RDOntime.Text = "Alarm OnTime"
        Me.RDOntime.UseVisualStyleBackColor = True
        '
        'RDDaily
        '
        Me.RDDaily.AutoSize = True
        Me.RDDaily.Location = New System.Drawing.Point(37, 45)
        Me.RDDaily.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDDaily.Name = "RDDaily"
        Me.RDDaily.Size = New System.Drawing.Size(88, 17)
        Me.RDDaily.TabIndex = 7
        Me.RDDaily.TabStop = True
        Me.RDDaily.Text = "Alarm Daily"
        Me.RDDaily.UseVisualStyleBackColor = True
        '
        'RDYear
        '
        Me.RDYear.AutoSize = True
        Me.RDYear.Location = New System.Drawing.Point(295, 19)
        Me.RDYear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDYear.Name = "RDYear"
        Me.RDYear.Size = New System.Drawing.Size(122, 17)
        Me.RDYear.TabIndex = 6
        Me.RDYear.TabStop = True
        Me.RDYear.Text = "Alarm Every Year"
        Me.RDYear.UseVisualStyleBackColor = True
        '
        'RDweak
        '
        Me.RDweak.AutoSize = True
        Me.RDweak.Location = New System.Drawing.Point(168, 45)
        Me.RDweak.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDweak.Name = "RDweak"
        Me.RDweak.Size = New System.Drawing.Size(102, 17)
        Me.RDweak.TabIndex = 8
        Me.RDweak.TabStop = True
        Me.RDweak.Text = "Alarm Weakly"
        Me.RDweak.UseVisualStyleBackColor = True
        '
        'RDMonth
        '
        Me.RDMonth.AutoSize = True
        Me.RDMonth.Location = New System.Drawing.Point(168, 19)
        Me.RDMonth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.RDMonth.Name = "RDMonth"
        Me.RDMonth.Size = New System.Drawing.Size(104, 17)
        Me.RDMonth.TabIndex = 5
        Me.RDMonth.TabStop = True
        Me.RDMonth.Text = "Alarm Monthly"
        Me.RDMonth.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Navy
        Me.Label7.Location = New System.Drawing.Point(19, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 13)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Alarm Time "
        '
        'DtPTime
        '
        Me.DtPTime.CustomFormat = "hh:mm tt"
        Me.DtPTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtPTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtPTime.Location = New System.Drawing.Point(105, 112)
        Me.DtPTime.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtPTime.Name = "DtPTime"
        Me.DtPTime.ShowUpDown = True
        Me.DtPTime.Size = New System.Drawing.Size(94, 20)
        Me.DtPTime.TabIndex = 35
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Navy
        Me.Label6.Location = New System.Drawing.Point(19, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 13)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "Alarm Date "
        '
        'DtPicker
        '
        Me.DtPicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtPicker.Location = New System.Drawing.Point(105, 87)
        Me.DtPicker.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DtPicker.Name = "DtPicker"
        Me.DtPicker.Size = New System.Drawing.Size(164, 20)
        Me.DtPicker.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Navy
        Me.Label4.Location = New System.Drawing.Point(12, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Event Name "
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(105, 20)
        Me.TxtName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtName.MaxLength = 50
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(319, 20)
        Me.TxtName.TabIndex = 32
        '
        'TxtNotes
        '
        Me.TxtNotes.Location = New System.Drawing.Point(105, 44)
        Me.TxtNotes.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TxtNotes.MaxLength = 255
        Me.TxtNotes.Multiline = True
        Me.TxtNotes.Name = "TxtNotes"
        Me.TxtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtNotes.Size = New System.Drawing.Size(319, 39)
        Me.TxtNotes.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Location = New System.Drawing.Point(47, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Notes"
        '
        'Err
        '
        Me.Err.ContainerControl = Me
        '
        'cmdprint
        '
        Me.cmdprint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprint.ForeColor = System.Drawing.Color.Navy
        Me.cmdprint.Location = New System.Drawing.Point(355, 213)
        Me.cmdprint.Name = "cmdprint"
        Me.cmdprint.Size = New System.Drawing.Size(75, 23)
        Me.cmdprint.TabIndex = 41
        Me.cmdprint.Text = "Print"
        Me.cmdprint.UseVisualStyleBackColor = True
        '
        'FrmEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(476, 410)
        Me.Controls.Add(Me.cmdprint)
        Me.Controls.Add(Me.gridevent)
        Me.Controls.Add(Me.CmdDelete)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.CmdEdit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DtPTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DtPicker)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(Me.Label5)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmEvents"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Events"
        CType(Me.gridevent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Err, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gridevent As System.Windows.Forms.DataGridView
    Friend WithEvents CmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents CmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RDOntime As System.Windows.Forms.RadioButton
    Friend WithEvents RDDaily As System.Windows.Forms.RadioButton
    Friend WithEvents RDYear As System.Windows.Forms.RadioButton
    Friend WithEvents RDweak As System.Windows.Forms.RadioButton
    Friend WithEvents RDMonth As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents DtPTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents cmdprint As System.Windows.Forms.Button
End Class
