' Declares the controls and per-instance state of a Windows Forms patient record form, split as a
' designer-generated partial class. Every control is held in a WithEvents field, so event handlers
' can bind to it through Handles clauses. The constructor must run InitializeComponent before any
' of these fields are used, because that call creates and arranges the controls. Dispose releases
' the designer's component container first and then lets the base Form free its window resources.
Imports System.IO
Imports System.Data.OleDb
Imports System.Management
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these are WithEvents fields, assigning a new control to one of them moves any
    ''' Handles-bound handlers from the old instance to the new one. Setting a field to Nothing
    ''' leaves its handlers with no source.
    ''' </summary>
    Friend WithEvents cmbDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' GroupBox2 is Public, unlike most controls here, which are Friend. Code outside this assembly
    ''' can reach it, while the Friend controls are visible only inside the assembly.
    ''' </summary>
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtFirstname As System.Windows.Forms.TextBox
    Friend WithEvents cmbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLastName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    ''' <summary>
    ''' GrpSearch is Public for the same reason as GroupBox2. The search controls that follow are
    ''' Friend.
    ''' </summary>
    Public WithEvents GrpSearch As System.Windows.Forms.GroupBox
    Friend WithEvents txtSePatient As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmbSePatient As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSeDoctor As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents cmbSeCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents gridPatient As System.Windows.Forms.DataGridView
    Friend WithEvents cmdPriPatient As System.Windows.Forms.Button
    Friend WithEvents cmdPriList As System.Windows.Forms.Button
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmbSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMI As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents pbPatient As System.Windows.Forms.PictureBox
    Friend WithEvents cmdUpload As System.Windows.Forms.Button
    Friend WithEvents cmdClearPh As System.Windows.Forms.Button
    Friend WithEvents txtMedication As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbNationality As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbCountry As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbReferral As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmbGroupBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ofdPatientPhoto As System.Windows.Forms.OpenFileDialog
    ''' <summary>
    ''' Inside this class, the name Err refers to this ErrorProvider rather than to Visual Basic's
    ''' built-in Err error object. Class members take precedence in name lookup.
    ''' </summary>
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents PatLastName As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Label60 and txtFile are also Public, so callers outside the assembly can set or read them
    ''' directly.
    ''' </summary>
    Public WithEvents Label60 As System.Windows.Forms.Label
    Public WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents cmbDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents pAdd As System.Windows.Forms.Panel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents nCurr As System.Windows.Forms.TextBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents CmbClass As System.Windows.Forms.ComboBox
    Friend WithEvents PnlClass As System.Windows.Forms.Panel
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TXTCLASS As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents CmbSeField As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents cmbseDesignation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSeSpeciality As System.Windows.Forms.ComboBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents CmbSEClass As System.Windows.Forms.ComboBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents pPoss As System.Windows.Forms.Panel
    Friend WithEvents cmbrec As System.Windows.Forms.ComboBox
    Friend WithEvents cmbpn As System.Windows.Forms.ComboBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents lbexit As System.Windows.Forms.Label
    Friend WithEvents gridResult As System.Windows.Forms.DataGridView
    Friend WithEvents Label29 As System.Windows.Forms.Label

    ''' <summary>
    ''' patientId is a Public field with no initializer, so it holds 0 until something assigns it.
    ''' Any caller can read or write it without going through a property.
    ''' </summary>
    Public patientId As Integer
    Private ImagePath As String
    Private SelectQ As String
    Private SCond As String
    Private SelectQ1 As String
    ''' <summary>
    ''' FLoad is the only Boolean field that starts True. Every other flag and counter below starts
    ''' at False, 0 or an empty string.
    ''' </summary>
    Private FLoad As Boolean = True
    Private NameS As Integer
    ''' <summary>
    ''' A Dim at class level declares a Private field, so clickS has the same visibility as its
    ''' Private neighbours.
    ''' </summary>
    Dim clickS As Boolean = False
    Private imageCell As String = ""
    ''' <summary>
    ''' ClearI, NoName and OwnerType are Byte fields, so they hold only 0 to 255. With Visual
    ''' Basic's default overflow checking, assigning a value outside that range throws an
    ''' OverflowException.
    ''' </summary>
    Private ClearI As Byte = 0
    Private groupType As Integer = 0
    Private NoName As Byte = 0
    ''' <summary>
    ''' The instance field initializer runs during construction, after the base Form constructor and
    ''' before InitializeComponent. The path is therefore fixed for the lifetime of the form, and
    ''' later changes to the working directory do not alter it.
    ''' </summary>
    Private patpath As String = System.AppDomain.CurrentDomain.BaseDirectory

    Private imgname As String = ""
    Private Path As String = ""
    Private OwnerName As String = ""
    Private OwnerType As Byte = 0
    Private PetId As Integer = 0
    Private OwnerImage As String = ""
    Private OwnerDoctor As Integer = 0
    ''' <summary>
    ''' The seven firstLoad fields are Public Integers with no initializer, so each starts at 0. Any
    ''' caller can change them independently.
    ''' </summary>
    Public firstLoad1 As Integer
    Public firstLoad2 As Integer
    Public firstLoad3 As Integer
    Public firstLoad4 As Integer
    Public firstLoad5 As Integer
    Public firstLoad6 As Integer
    Public firstLoad7 As Integer
    Private SEPetId As Integer
    Private SEOwnerId As Integer

    ''' <summary>
    ''' InitializeComponent builds the controls that the WithEvents fields point to. Any code placed
    ''' before this call would find those fields still set to Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base Form is always disposed, even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed objects such
            ' as the container are left alone. The null check covers forms whose designer code
            ' never created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing the same disposing flag to the base class lets the base Form decide which of
            ' its own resources to release.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
