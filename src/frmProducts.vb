' Holds the designer-side declarations for a Windows Forms product screen. It declares input
' controls (manufacturer and generic-name boxes, search counterparts, a limit box, a check box)
' and picture boxes and labels that act as buttons. It also declares private fields for tree
' nodes, category and product ids, prices and per-row values that the form's other code shares.
' The constructor builds the controls, and Dispose tears them down.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProducts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit dispose (disposing is True), not from
            ' finalization, and only when a container was actually created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmbManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TxtGeneric As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtSeGeneric As System.Windows.Forms.TextBox
    Friend WithEvents CmbSeManufacturer As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtpnmanuf As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents PicSave As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents lbexit As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtlimit As System.Windows.Forms.TextBox
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNew As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox

    Private txtNameED As String
    Private txtCategouryED As String
    Private txtNodeCode As String
    Private SelectedNode As System.Windows.Forms.TreeNode
    Private Exp_Code As String
    Private seExpId As Integer = 0
    Private Cond As String
    Private Groupby As String
    ''' <summary>
    ''' These arrays are declared without a size, so they are Nothing until they are ReDim'd or
    ''' assigned, and any indexing before then fails.
    ''' </summary>
    Private allValues() As Double
    Private Pall() As Double
    Private empIds() As Integer
    Private checkedCellEdit() As Byte
    Private seCat As Integer = 0
    Private Exp_IdEmp As Integer = 0
    Private catId As Integer
    Private Product_Id As Integer
    Private PaidGh As Boolean = False
    Private catIds() As Integer
    Private fload As Integer = 0
    Private fload5 As Integer = 0
    Private clickS As Boolean = False
    Private groupType As Integer = 0
    ''' <summary>
    ''' Both auto-complete collections are created with the form instance, so they exist before any
    ''' control binds to them.
    ''' </summary>
    Private Col As New AutoCompleteStringCollection
    Private ColPro As New AutoCompleteStringCollection
    Private OLDPRICE As Double
    Private IsChargeP As Boolean = False
    ''' <summary>
    ''' nodesCount starts at -1 rather than 0, unlike the other counters here.
    ''' </summary>
    Private nodesCount As Integer = -1
    Private nodesID() As Integer
    Private nodesParentID() As Integer
    Private nodesText() As String
    Private nodesCode() As String
    Private parentID As Integer

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents controls exist before any handler or
    ''' field setup touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
