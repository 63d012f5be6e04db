' Declares the partial Windows Forms class for an expenses screen: designer-managed control
' fields, a large set of private working fields, a constructor and a Dispose override. The
' constructor builds the controls through InitializeComponent, after the field initializers below
' have run. Dispose releases the component container and then the base form. The other part of the
' partial class uses the arrays, counters and flags declared here and gives them their values.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets handler methods attach through Handles clauses. If a
    ''' field is reassigned, those handlers move to the new control.
    ''' </summary>
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents lblcode As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabPerM As System.Windows.Forms.TabPage
    Friend WithEvents tabYear As System.Windows.Forms.TabPage
    Friend WithEvents cmdGRYear As System.Windows.Forms.Button
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbYearFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbYearTo As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents cmbYear As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGraph As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbMonth As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbMonthTo As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Inside this class, the name Err resolves to this ErrorProvider rather than to Visual Basic's
    ''' built-in Err object. So Err.Number or Err.Clear written in this class would not compile
    ''' against the runtime error object.
    ''' </summary>
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents nCurr As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents lAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNew As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblRemainpaid As System.Windows.Forms.Label
    Friend WithEvents lblpaid As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents CmbseDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtTax As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label

    Private txtNameED As String
    Private txtCategouryED As String
    Private txtNodeCode As String
    Private no_Child As Integer = -1
    Private newParentId As Integer = 0
    Private newCode As String = ""
    Private ParentOne As Boolean = False 'if parent selected is one 
    Private OperationType As Integer = 0 'O for edit ,1 for add ,2 for delete
    ''' <summary>
    ''' An array declared without bounds stays Nothing until it is ReDim'd or assigned. Code must
    ''' size it before indexing or reading Length.
    ''' </summary>
    Private allBrothersId() As Integer 'to take all category brothers id
    Private ChangeBrothersId() As Integer
    Private allBrothersCode() As String
    Private ChangeBrothersCode() As String
    Private SelectedNode As TreeNode
    Public Exp_Code As String
    Private CountClick As Integer = 0
    Private CountClick_Paid As Integer = 0
    Private Tot As Double
    Private expStatus As Integer = 0
    Private loads As Boolean = True
    Private AccountOfCheck As Boolean = False
    ''' <summary>
    ''' Like the other boundless arrays here, this starts as Nothing, so an index or Length access
    ''' before a ReDim throws.
    ''' </summary>
    Private allValues() As Double
    Private allPaid() As Double
    Private Pall() As Double
    Private PallPaid() As Double
    Private empIds() As Integer
    Private seExpId As Integer = 0
    Private checkedCellEdit() As Byte
    Private seCat As Integer = 0
    Private EditG As Boolean = False
    Private num_grid_click As Integer = 0
    ''' <summary>
    ''' Assigning the integer 0 to a String relies on implicit conversion, so PaidText and RemText
    ''' start as the text "0" rather than Nothing.
    ''' </summary>
    Private PaidText As String = 0
    Private RemText As String = 0
    Private catIds() As Integer

    Private SCond As String = ""
    Private fload As Integer = 0
    Private fload1 As Integer = 0
    Private fload2 As Integer = 0
    Private fload3 As Integer = 0
    Private SqlQuery As String = ""
    Private Sql1 As String = ""
    Private fload5 As Integer = 0
    Private Exp_IdEmp As Integer = 0
    Private PaidGh As Boolean = False
    Public Purchase_Id As Integer
    Public fromOut As Boolean = False 'to know if form has been opened from outgoing or not
    ''' <summary>
    ''' Evaluated once per form instance, when the instance is created. If the current year is Y,
    ''' StYear holds Y - 19 and keeps that value even if the form stays open past a year change.
    ''' </summary>
    Private StYear As Integer = Date.Today.Year - 19
    Private SeYear As Integer
    Private SeMonth As Integer
    Private SeMonthTo As Integer
    Private TotalPaid As Double
    Private nodesCount As Integer = -1
    ''' <summary>
    ''' These node arrays start as Nothing. nodesCount starts at -1, so no index is valid until the
    ''' arrays are sized.
    ''' </summary>
    Private nodesID() As Integer
    Private nodesParentID() As Integer
    Private nodesText() As String
    Private nodesCode() As String
    Private parentID As Integer
    Private UnodesCode() As String

    ''' <summary>
    ''' Field initializers such as StYear and the -1 counters run before this body, so they already
    ''' hold their values when InitializeComponent creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), never
            ' from the finalizer path. It can also be Nothing if no component needed a container,
            ' hence the IsNot Nothing check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
