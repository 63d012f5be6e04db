<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppgraph_onedoctor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAppgraph_onedoctor))
        Me.DTFrom = New System.Windows.Forms.DateTimePicker
        Me.DtTo = New System.Windows.Forms.DateTimePicker
        Me.btn1 = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmbdoc = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Button2 = New System.Windows.Forms.Button
        Me.Pangraph = New System.Windows.Forms.Panel
        Me.Pangraph.SuspendLayout()
        Me.SuspendLayout()
        '
        'DTFrom
        '
        Me.DTFrom.Location = New System.Drawing.Point(57, 10)
        Me.DTFrom.Name = "DTFrom"
        Me.DTFrom.Size = New System.Drawing.Size(143, 20)
        Me.DTFrom.TabIndex = 0
        '
        'DtTo
        '
        Me.DtTo.Location = New System.Drawing.Point(57, 38)
        Me.DtTo.Name = "DtTo"
        Me.DtTo.Size = New System.Drawing.Size(143, 20)
        Me.DtTo.TabIndex = 1
        '
        'btn1
        '
        Me.btn1.Location = New System.Drawing.Point(69, 93)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(80, 23)
        Me.btn1.TabIndex = 2
        Me.btn1.Text = "Print"
        Me.btn1.UseVisualStyleBackColor = True
        Me.btn1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "From"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "To"
        '
        'cmbdoc
        '
        Me.cmbdoc.FormattingEnabled = True
        Me.cmbdoc.Location = New System.Drawing.Point(57, 67)
        Me.cmbdoc.Name = "cmbdoc"
        Me.cmbdoc.Size = New System.Drawing.Size(143, 21)
        Me.cmbdoc.TabIndex = 5
        Me.cmbdoc.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Doctor"
        Me.Label3.Visible = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(69, 69)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 23)
        Me.Button2.TabIndex = 7
        Me.Button2.Text = "Print"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Pangraph
        '
        Me.Pangraph.Controls.Add(Me.btn1)
        Me.Pangraph.Controls.Add(Me.Button2)
        Me.Pangraph.Controls.Add(Me.DTFrom)
        Me.Pangraph.Controls.Add(Me.Label3)
        Me.Pangraph.Controls.Add(Me.DtTo)
        Me.Pangraph.Controls.Add(Me.cmbdoc)
        Me.Pangraph.Controls.Add(Me.Label1)
        Me.Pangraph.Controls.Add(Me.Label2)
        Me.Pangraph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Pangraph.Location = New System.Drawing.Point(3, 5)
        Me.Pangraph.Name = "Pangraph"
        Me.Pangraph.Size = New System.Drawing.Size(216, 123)
        Me.Pangraph.TabIndex = 8
        '
        'frmAppgraph_onedoctor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(223, 132)
        Me.Controls.Add(Me.Pangraph)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAppgraph_onedoctor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Appointments"
        Me.Pangraph.ResumeLayout(False)
        Me.Pangraph.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DTFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbdoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Pangraph As System.Windows.Forms.Panel
End Class
