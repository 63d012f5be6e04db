<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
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
        Me.cmdPrint = New System.Windows.Forms.Button
        Me.cmdOK = New System.Windows.Forms.Button
        Me.cmdApply = New System.Windows.Forms.Button
        Me.nudX = New System.Windows.Forms.NumericUpDown
        Me.nudY = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.imglst = New System.Windows.Forms.ImageList(Me.components)
        Me.imgpd = New System.Drawing.Printing.PrintDocument
        Me.ppc = New System.Windows.Forms.PrintPreviewControl
        Me.psd = New System.Windows.Forms.PageSetupDialog
        CType(Me.nudX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(337, 66)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(90, 24)
        Me.cmdPrint.TabIndex = 17
        Me.cmdPrint.Text = "&Print"
        '
        'cmdOK
        '
        Me.cmdOK.Location = New System.Drawing.Point(441, 66)
        Me.cmdOK.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(90, 24)
        Me.cmdOK.TabIndex = 16
        Me.cmdOK.Text = "Ok"
        '
        'cmdApply
        '
        Me.cmdApply.Location = New System.Drawing.Point(229, 66)
        Me.cmdApply.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdApply.Name = "cmdApply"
        Me.cmdApply.Size = New System.Drawing.Size(90, 24)
        Me.cmdApply.TabIndex = 15
        Me.cmdApply.Text = "&Apply"
        '
        'nudX
        '
        Me.nudX.Location = New System.Drawing.Point(332, 31)
        Me.nudX.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nudX.Name = "nudX"
        Me.nudX.Size = New System.Drawing.Size(145, 20)
        Me.nudX.TabIndex = 14
        '
        'nudY
        '
        Me.nudY.Location = New System.Drawing.Point(332, 65)
        Me.nudY.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nudY.Name = "nudY"
        Me.nudY.Size = New System.Drawing.Size(145, 20)
        Me.nudY.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(262, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Y - Axis "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(258, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "X - Axis "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(7, 4)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(766, 127)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cmdPrint)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.cmdOK)
        Me.TabPage1.Controls.Add(Me.cmdApply)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(758, 101)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Image Placement"
        '
        'imglst
        '
        Me.imglst.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imglst.ImageSize = New System.Drawing.Size(16, 16)
        Me.imglst.TransparentColor = System.Drawing.Color.Transparent
        '
        'ppc
        '
        Me.ppc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ppc.AutoZoom = False
        Me.ppc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ppc.Document = Me.imgpd
        Me.ppc.Location = New System.Drawing.Point(10, 136)
        Me.ppc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ppc.Name = "ppc"
        Me.ppc.Size = New System.Drawing.Size(763, 385)
        Me.ppc.TabIndex = 18
        Me.ppc.Zoom = 1
        '
        'psd
        '
        Me.psd.Document = Me.imgpd
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(783, 531)
        Me.Controls.Add(Me.ppc)
        Me.Controls.Add(Me.nudX)
        Me.Controls.Add(Me.nudY)
        Me.Controls.Add(Me.TabControl1)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MinimizeBox = False
        Me.Name = "frmPrintPreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Preview"
        CType(Me.nudX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdApply As System.Windows.Forms.Button
    Friend WithEvents nudX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudY As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents imglst As System.Windows.Forms.ImageList
    Friend WithEvents imgpd As System.Drawing.Printing.PrintDocument
    Friend WithEvents ppc As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents psd As System.Windows.Forms.PageSetupDialog
End Class
