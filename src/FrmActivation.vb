Imports System.Data.SqlClient

Public Class FrmActivation

    ''' <summary>
    ''' At the start it decides the version of this copy. No serial has been activated on it, so it
    ''' runs as the trial of the Advanced version: every module open, the 10-record caps in force
    ''' (ISTrial), and GroupBox3 shown at full height 334. Opened from Main's Register Product
    ''' (ClickLink), the menu has already laid the form out for the version held, so nothing is
    ''' changed here.
    ''' </summary>
    Private Sub FrmActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & " Activation"
        If ClickLink = True Then Exit Sub

        MyVersion = Version_Type.Trial
        ISTrial = True
        Access_Insurance = True
        Access_ExpCat = True
        Access_Providers = True
        Access_XRay = True
        Access_Follow = True
        Access_Events = True
        Access_Expenses = True
        Access_Purchases = True
        Access_Dispense = True
        Access_Returnus = True
        Access_Profit = True
        Access_Suppliers = True
        Access_Referrals = True
        Access_ProdCat = True
        Access_Products = True
        Access_PatMedical = True
        Access_Pres = True
        Access_Invoices = True
        Access_Treatments = True

        GroupBox3.Visible = True
        GroupBox3.Enabled = True
        Me.Size = New Size(462, 334)
    End Sub

    ''' <summary>
    ''' Activation: the licence server is asked for this machine's row of product 70006, as the
    ''' update check does (Main.UpdateCheck.vb). Basic accepts any row; the other versions also need
    ''' Purchase_Status and Status to be 1; the row must have Exp_Value = 1. Any failure, an
    ''' unreachable server included, leaves the copy as it is.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Trim(TxtNewSerial.Text) = "" Then
            MsgBox("Please enter your serial number", MsgBoxStyle.Information, Clinic)
            TxtNewSerial.Focus()
            Exit Sub
        End If

        Dim CPUId As String
        Dim isUsermnger As Boolean = False
        Dim Promotion As Integer = 70006
        Try
            CPUId = Main.GetCPUId()
            StateUP()
            If RDBasic.Checked = True Then
                sqlUP = "SELECT Product_Id, Status, Purchase_Status, Computer_Id, Ip_address, Exp_Value FROM galderix.CA_Activation where Computer_Id = @Computer_Id and Product_Id = @Product_Id"
            Else
                sqlUP = "SELECT Product_Id, Status, Purchase_Status, Computer_Id, Ip_address, Exp_Value FROM galderix.CA_Activation where Computer_Id = @Computer_Id and Product_Id = @Product_Id and Purchase_Status=1 and Status=1"
            End If
            cmdUP.CommandText = sqlUP
            cmdUP.Parameters.Clear()
            cmdUP.Parameters.AddWithValue("@Computer_Id", CPUId)
            cmdUP.Parameters.AddWithValue("@Product_Id", Promotion)
            drUP = cmdUP.ExecuteReader
            If drUP.Read() Then
                If drUP("Exp_Value") = 1 Then
                    isUsermnger = True
                End If
            End If
            drUP.Close()
            cmdUP.Parameters.Clear()
            cnUP.Close()
        Catch ex As Exception
            isUsermnger = False
        End Try

        If isUsermnger = False Then
            MsgBox("Activation failed: the serial number could not be confirmed by the activation server." & vbCrLf & _
                   "Your copy stays a trial version.", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If

        MySerial = Trim(TxtNewSerial.Text)
        If RDBasic.Checked = True Then
            MyVersion = Version_Type.Basic
        ElseIf RDStandard.Checked = True Then
            MyVersion = Version_Type.Standard
        Else
            MyVersion = Version_Type.Advanced
        End If
        ISTrial = False
        Me.Hide()
        MSGReg.Show()
    End Sub

    ''' <summary>
    ''' Register: the vendor's registration page in Web_ACT. Closing Web_ACT brings this window back
    ''' with Button2 reading "Continue Register".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        regrfrm = True
        Me.WindowState = FormWindowState.Minimized
        Try
            Web_ACT.Show()
            Web_ACT.WebBrowser1.Navigate("http://www.vendor.example/register/register.asp")
        Catch ex As Exception
            Me.WindowState = FormWindowState.Normal
            MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    ''' <summary>
    ''' Continue the trial: on to the database choice at the start; from Main's menu, back to Main.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ClickLink = True Then
            ClickLink = False
            Me.Close()
        Else
            frmDataSelect.Show()
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Survey: the survey page (Advertsment, Surv set); closing it brings this window back.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Surv = True
        Me.Hide()
        Advertsment.Show()
    End Sub
End Class
