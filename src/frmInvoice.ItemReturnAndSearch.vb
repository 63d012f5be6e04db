Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub SearchCustomersOfSearchGroup()
        Dim X As Boolean
        Try
            If Trim(TextBox2.Text) = "" Then
                patientid = 0
                PatId = patientid
                Exit Sub
            End If
            X = IsNumeric(Trim(TextBox2.Text))
            DataGridView2.DataSource = PatientSearch(X, ComboBox2.SelectedIndex, ComboBox1.SelectedIndex, Trim(TextBox2.Text))
            With Me.DataGridView2
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        DataGridView2.Visible = True
        Panel1.Visible = True
        PictureBox3.Visible = True

    End Sub
    Private Sub subGridPatient1(ByVal N As Boolean)
        Dim wh As String = ""
        If N = True Then
            If Trim(TextBox2.Text) <> "" Then
                If wh = "" Then
                    wh = "(patient_Details.patient_mobile like '" & Replace(Trim(TextBox2.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                Else
                    wh = " and (patient_Details.patient_mobile like '" & Replace(Trim(TextBox2.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                End If
            End If
        Else
            If Trim(TextBox2.Text) <> "" Then

                If wh = "" Then
                    wh = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox2.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox2.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                Else
                    wh = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox2.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox2.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"
                End If
            End If
        End If
        State()
        ds.Tables.Clear()
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If wh <> "" Then
            Sql = Sql & " where (" & wh & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        DataGridView2.DataSource = ds.Tables("PATIENT_DETAILS")
        With Me.DataGridView2
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub


    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Try
            Dim i As Integer
            With DataGridView2
                i = .CurrentCell.RowIndex
                Sepatientid = .Rows(i).Cells(0).Value
                TextBox2.Text = .Rows(i).Cells(1).Value.ToString
                cmdSave.Enabled = True
            End With
            Panel1.Visible = False
        Catch ex As Exception
        End Try

    End Sub

    Private Sub CmbCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCharge.SelectedIndexChanged
        LoadOthers = 1
        LoadTreatment()
    End Sub

    Private Sub Label70_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label70.Click
        If Temp_ID = 0 Or CmbTreat.SelectedIndex = 0 Then
            Exit Sub
        End If
        Dim Update As Object
        Dim Tempid As Integer
        Dim Obalnce As Integer
        Dim CurQty As Integer
        Dim TempQty As Integer
        Dim Found As Boolean
        Dim treatID As Integer
        Dim Mytotal As Double
        Dim Price As Double
        Dim Profuct As Integer
        Dim Olb, newqty, Clq, pc, Opb As Integer

        Tempid = 0
        Price = 0
        Dim X As Object
        If Trim(TxtAmount.Text) = "" Or Trim(TxtAmount.Text) = "0" Then
            TxtAmount.Text = 1
        End If
        If Temp_ID = 0 Or CmbTreat.SelectedIndex = 0 Then
            Exit Sub
        End If
        If cmdEdit.Enabled = False Then
            Try
                Sql = "Select max(inv_id) from invoices"
                cmd.CommandText = Sql
                inv_ID = cmd.ExecuteScalar() + 1
            Catch ex As Exception
                inv_ID = 1
            End Try
        End If
        State()
        If Dr.IsClosed = True Then
            Dr.Close()
        End If
        Tempid = Temp_ID
        TempQty = 0
        CurQty = Val(Trim(TxtAmount.Text))
        Obalnce = 0
        Found = True
        Profuct = 0
        Sql = "Select Count(ID) as TolRecords from Temp_Treate where inv_treatid = " & GetItemData(CmbTreat, -1)
        cmd.CommandText = Sql
        Dim EX1 As Integer
        EX1 = cmd.ExecuteScalar()
        If EX1 > 1 Then
            Exit Sub
        End If
        Sql = "Select * from Temp_Treate where ID = " & Tempid
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.Read = True Then
            TempQty = Dr("inv_qty")
            Price = Dr("inv_price")
            Found = False
            treatID = Dr("inv_treatid")
        End If
        Dr.Close()
        CurQty = Val(TxtAmount.Text)
        If CurQty > TempQty Then
            CurQty = TempQty
        End If
        Obalnce = TempQty + CurQty
        Sql = "Select * from Treatments where treatId = " & treatID
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.Read = True Then
            Price = Dr("treat_price")
            Profuct = IIf(IsDBNull(Dr("Product_Id")) = True, 0, Dr("Product_Id"))
        End If
        Dr.Close()
        If Profuct <> 0 Then
            Sql = "Select * From Products Where Product_Id=" & Profuct
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.Read = True Then
                Olb = Dr("Quantity")
            End If
            Dr.Close()
            ' These two updates are built but not run: Save and Edit give the stock back from the
            ' negative line added below.
            Sql = "Update Products Set Quantity =  " & Olb + (Val(TxtAmount.Text)) & " where Product_Id=" & Profuct
            cmd.CommandText = Sql
            If Dr.IsClosed = False Then Dr.Close()

            cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & Profuct
            Dr = cmd.ExecuteReader
            If Dr.HasRows = True Then
                Dim N As Boolean

                N = Dr.Read
                If N = True Then
                    newqty = Dr("Dispense_Qty")
                    Opb = Dr("Opening_Stock")
                    Clq = Dr("Closing_Stock")
                    pc = Dr("Dispense_Return")
                End If
                Dr.Close()
                Dim Totalret As Object
                Totalret = pc + (Val(TxtAmount.Text))
                Clq = Opb + newqty - Totalret
                Sql = "Update stock Set Dispense_Return=" & Totalret & ",Closing_Stock=" & Clq
                Sql = Sql & " where Dispense_Id=" & inv_ID & " and Product_Id=" & Profuct
                cmd.CommandText = Sql
                Dr.Close()
            End If
        End If
        TempQty = -(CurQty)
        Found = True
        If Dr.IsClosed = False Then Dr.Close()
        If Found = True Then
            Sql = "Insert Into TeMP_Treate(inv_id,inv_treatid,inv_qty,inv_price,Amount) values(" & inv_ID & "," & GetItemData(CmbTreat, -1) & "," & TempQty & "," & Price & "," & (TempQty * Price) & ")"
        Else
            Sql = "Update TeMP_Treate set inv_qty=" & Obalnce & ",Amount= inv_price * " & Obalnce & " where Id=" & treatID
        End If
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Update = 1
        LoadGredT()
        State()
        If Dr.IsClosed = False Then Dr.Close()
        Sql = " Select Sum(Amount) as Total from Temp_treate"
        cmd.CommandText = Sql
        Mytotal = cmd.ExecuteScalar
        Sql = "Select * from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.Read = True Then
            X = Dr("Setup_Tax_Type")
        End If
        Dr.Close()
        txtFees.Text = Mytotal
    End Sub
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        SearchCustomers()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        SearchCustomers()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        SearchCustomersOfSearchGroup()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        SearchCustomersOfSearchGroup()
    End Sub

#Region " Windows Form Designer generated code "


#End Region

End Class
