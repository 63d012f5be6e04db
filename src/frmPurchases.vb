' Declares the state fields of a partial WinForms form class and builds its designer controls when
' the form is constructed.
Imports System
Imports System.Data.SqlClient

Partial Public Class frmPurchases

    Private Product_Id As Integer
    Private Purchase_Id As Integer
    Private Temp_Id As Integer
    Private Temp_Units As Integer
    Private Cond As String
    Private Orderby As String
    Private Groupby As String
    Private Temp_UPrice As Double
    Private TotalTemp As Double
    Private Temp_Retail As Double
    ''' <summary>
    ''' Created along with the form, so EditPro is never Nothing when first used.
    ''' </summary>
    Private EditPro As New ArrayList
    Public Status As Byte
    Private fload5 As Integer = 0

    ''' <summary>
    ''' InitializeComponent must run first so the form's controls exist before anything touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
End Class
