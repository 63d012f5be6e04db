' Declares the controls and class-level state of a Windows Forms form, split across partial class
' parts. The constructor runs InitializeComponent to create the controls, and the WithEvents
' fields let event handlers bind to them through Handles clauses. Dispose releases the component
' container before the base form. The remaining fields hold fixed display colors and shared values
' such as DocID, the holiday and day-off lists, a seven-element date array and a two-dimensional
' Object matrix.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmApp

#Region " Windows Form Designer generated code "

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so no
    ''' control may be touched before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes MyBase.Dispose run even when disposing the container throws, so
        ' the form itself is still released.
        Try
            ' components is Nothing when no component was ever placed in it, and when disposing is
            ' False (a finalizer pass) other managed objects are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field can carry handlers through Handles clauses, and assigning a new
    ''' control to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents DtPicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents AppToolTipe As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmdRefresh As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GrbGraph As System.Windows.Forms.GroupBox
    Friend WithEvents btn1 As System.Windows.Forms.Button
    Friend WithEvents btn2 As System.Windows.Forms.Button
    Friend WithEvents DTFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents DtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbdoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents RDALL As System.Windows.Forms.RadioButton
    Friend WithEvents RDONEDOC As System.Windows.Forms.RadioButton
    Friend WithEvents CmdPrint As System.Windows.Forms.Button
    Friend WithEvents ErrProvider As System.Windows.Forms.ErrorProvider
    Friend WithEvents GrbSearch As System.Windows.Forms.GroupBox
    Friend WithEvents ChkGroup As System.Windows.Forms.CheckBox
    Friend WithEvents GRbApp As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' grd_Apps is an ActiveX MSFlexGrid hosted through its AxHost wrapper rather than a managed
    ''' grid, so the COM control must be registered on the machine for the form to load.
    ''' </summary>
    Friend WithEvents grd_Apps As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TMRAPPRefresh As System.Windows.Forms.Timer
    Friend WithEvents PnlGraph As System.Windows.Forms.Panel
    Friend WithEvents PnlSearch As System.Windows.Forms.Panel
    Friend WithEvents PnlPrint As System.Windows.Forms.Panel
    Friend WithEvents CmdCloseGraph As System.Windows.Forms.Label
    Friend WithEvents CmdClosePrint As System.Windows.Forms.Label
    Friend WithEvents PnlCloseSearch As System.Windows.Forms.Label
    Friend WithEvents PnlMenue As System.Windows.Forms.Panel
    Friend WithEvents LblGraph As System.Windows.Forms.Label
    Friend WithEvents LblPrint As System.Windows.Forms.Label
    Friend WithEvents LblSearach As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents LblOptions As System.Windows.Forms.Label
    Friend WithEvents PnlOptions As System.Windows.Forms.Panel
    Friend WithEvents GrbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents CmbOptDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmdOptDefault As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCellWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtCellHight As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmdOptCancel As System.Windows.Forms.Button
    Friend WithEvents CmdOptOk As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RDGPrint As System.Windows.Forms.RadioButton
    Friend WithEvents RDPrint As System.Windows.Forms.RadioButton
    Friend WithEvents GrbPrint As System.Windows.Forms.GroupBox
    Friend WithEvents CmbSePatient As System.Windows.Forms.ComboBox
    Friend WithEvents txtPatient As System.Windows.Forms.TextBox
    Friend WithEvents pPoss As System.Windows.Forms.Panel
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents gridResult As System.Windows.Forms.DataGridView
    Friend WithEvents Label29 As System.Windows.Forms.Label
#End Region

#Region "All Variables"
    ''' <summary>
    ''' BreakRow starts empty and stores untyped items, so any code reading from it must cast what
    ''' it takes out.
    ''' </summary>
    Private BreakRow As New ArrayList
    Private BreakColor As Color = Color.LightGray
    Private DayOffColor As Color = Color.Pink
    Private HolidayColor As Color = Color.DarkGreen
    Private BooKedColor As Color = Color.LightGreen
    Private WaitingColor As Color = Color.PaleTurquoise
    Private CanceledColor As Color = Color.LightPink
    Private CurrentDay As Color = Color.PeachPuff
    Private GridColor As Color = Color.PaleGoldenrod
    Private HasInvoice As Color = Color.Khaki
    Private DocID As Integer = 0
    ''' <summary>
    ''' Fields declared with Dim at class level are Private, the same as those marked Private above;
    ''' among these fields only patientId is visible outside the class.
    ''' </summary>
    Dim Holidays As Integer
    Dim DayOff As Integer
    Dim Vacations As Integer
    Dim ARHolidays As New ArrayList
    Dim ARDayOff As New ArrayList
    Dim MoveCol As Integer
    Dim MoveRow As Integer
    Dim LoadingNow As Boolean = False
    ''' <summary>
    ''' Dates(6) sets an upper bound of 6, giving seven elements indexed 0 through 6.
    ''' </summary>
    Dim Dates(6) As Date
    ''' <summary>
    ''' Apoint has no bounds yet and is Nothing until a ReDim or an assignment gives it some, so
    ''' indexing it before that throws a NullReferenceException.
    ''' </summary>
    Dim Apoint(,) As Object
    Dim ThisCol As Integer = 0
    Dim Notes As String = ""
    Dim StartDoc As Integer = 0
    ''' <summary>
    ''' patientId is Public, so other code can set or read it, and it reads 0 until something
    ''' assigns it.
    ''' </summary>
    Public patientId As Integer
    Dim CLN As Integer
    ''' <summary>
    ''' Ld_AppIds is typed Object, so anything stored in it must be cast or used through late
    ''' binding.
    ''' </summary>
    Dim Ld_AppIds As Object
    Dim Lb_Loading As Boolean
    Dim Lb_AppLoaded As Boolean
    Dim Ld_Start As Double
#End Region

End Class
