' Holds the field side of a Windows Forms form class: the designer-style control references, the
' form's working state (identifiers, prices, running totals, parallel-named ArrayLists and
' load/click flags), the constructor and the disposal override. The constructor calls
' InitializeComponent before anything else, so every control field stays Nothing until that call
' returns. Dispose releases the designer's component container first and then always hands off to
' the base Form, so the cleanup order is components, then the form itself.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.drawing
Imports System.windows
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Public, so any code holding the form instance can read or set it; as an Integer field it
    ''' starts at 0 until assigned.
    ''' </summary>
    Public PaidApp As Integer
#Region " Declare Variables "
    ''' <summary>
    ''' A String field with no initializer starts as Nothing rather than an empty string, so reads
    ''' before assignment must allow for Nothing.
    ''' </summary>
    Dim chkTretment As String
    ''' <summary>
    ''' WithEvents lets methods declared with Handles on these fields receive the control's events,
    ''' and assigning a new control to a field moves those handlers to the new object; Friend limits
    ''' access to code in the same assembly.
    ''' </summary>
    Friend WithEvents LBLQTY As System.Windows.Forms.Label
    Friend WithEvents AddAll As System.Windows.Forms.Label
    Friend WithEvents LBLRemove As System.Windows.Forms.Label
    Friend WithEvents TxtSpeciality As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents GRDT As System.Windows.Forms.DataGridView
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents LBLAdd As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TxtAmount As System.Windows.Forms.TextBox
    Friend WithEvents CmbTreat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPriBala As System.Windows.Forms.Button
    Friend WithEvents cmdPrintInvo As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtPaid As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtNetFees As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtFees As System.Windows.Forms.TextBox
    Friend WithEvents cmbScrType As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents pAdd As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents nCurr As System.Windows.Forms.TextBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents txtchgprice As System.Windows.Forms.TextBox
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNew As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents GrpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbsegroupby As System.Windows.Forms.ComboBox
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmbgraphspec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSeType As System.Windows.Forms.ComboBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents CmdSearch As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdprintgraph As System.Windows.Forms.Button
    Friend WithEvents cmbgraphtreat As System.Windows.Forms.ComboBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents cmbgraph As System.Windows.Forms.ComboBox
    Friend WithEvents dtt As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtf As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbSeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbSeMade As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cmbSeMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbSearInsurance As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearTreatment As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbSeDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CmbCharge As System.Windows.Forms.ComboBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Like chkTretment, this starts as Nothing until something assigns it.
    ''' </summary>
    Dim InsNum As String
    ''' <summary>
    ''' In VB a single As clause applies to every name in the list, so all eight of these are
    ''' Integer and each starts at 0.
    ''' </summary>
    Dim inv_ID, PatId, DocId, InsId, LoadOthers, RowID, Temp_ID, GroupId As Integer
    Dim InsPrice, InsPercent As Double
    ''' <summary>
    ''' All nine names share the Double type and begin at 0.0, so any total built from them is 0
    ''' until values are loaded.
    ''' </summary>
    Dim GroupPrice, groupPercent, Tax1, tax2, Ins, GRP, ServicePrice, Price, PayEdit As Double
    ''' <summary>
    ''' Each ArrayList is created once per form instance and stores elements as Object, so reading
    ''' an element back as a number needs a conversion.
    ''' </summary>
    Dim AInsPrice As New ArrayList()
    Dim AGrpPrice As New ArrayList()
    Dim AServicePrice As New ArrayList()
    Dim ATax1 As New ArrayList()
    Dim Atax2 As New ArrayList()
    Dim ABPrice As New ArrayList()
    Dim ATPrice As New ArrayList()
    Dim Tax1Txt As New ArrayList()
    Dim Tax2Txt As New ArrayList()
    Dim AProduct As New ArrayList()
    Dim ATempID As New ArrayList()

    ''' <summary>
    ''' These four running values also start at 0.0 and are shared by whatever members of the form
    ''' update them.
    ''' </summary>
    Dim Amount, TotalAmount, Discount, Balance As Double
    ''' <summary>
    ''' Checked, Out and Clear start False while Loads, Loading, OnLoadMe and OnLoading start True,
    ''' so code testing the True flags sees the initial state until it clears them.
    ''' </summary>
    Dim Checked As Boolean = False
    Dim Out As Boolean = False
    Dim Loads As Boolean = True
    Dim Loading As Boolean = True
    Dim OnLoadMe As Boolean = True
    Dim OnLoading As Boolean = True
    Dim Clear As Boolean = False
    ''' <summary>
    ''' When several names share As New, VB creates a separate ArrayList for each, so these three
    ''' lists are independent and not one shared object.
    ''' </summary>
    Dim APrice, ATreatId, AInvId As New ArrayList()
    Dim Click As Boolean = False
    ''' <summary>
    ''' Byte holds only 0 through 255, and assigning a value outside that range raises an overflow
    ''' error; the brackets let the keyword Type be used as a field name.
    ''' </summary>
    Dim Inv, [Type], Type2 As Byte
    ''' <summary>
    ''' Both counters are explicitly set to 0, which matches the Integer default.
    ''' </summary>
    Dim fload As Integer = 0
    Dim fload5 As Integer = 0
    ''' <summary>
    ''' Public Integer fields that start at 0, so a caller can set them on the instance before the
    ''' form uses them.
    ''' </summary>
    Public patientid As Integer
    Public Sepatientid As Integer


    Dim Tax1Val, Tax2Val As Double
#End Region

    ''' <summary>
    ''' Created with the form, so it is never Nothing, but it starts with no columns and no rows.
    ''' </summary>
    Dim MyTempDt As New DataTable

    ''' <summary>
    ''' Builds the controls declared above by calling InitializeComponent; touching any control
    ''' field before that call finishes would find it still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is disposed even if disposing the component
        ' container throws.
        Try
            ' disposing is False when the call comes from the finalizer, and in that case managed
            ' objects such as the container are left alone; AndAlso skips the Dispose call when
            ' the container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs on both the explicit-dispose path and the finalizer path so the base class can
            ' release the window handle and its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
End Class
