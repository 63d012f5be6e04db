Imports System.Data.SqlClient
Imports system.Math
Partial Public Class frmPurchases
    Inherits System.Windows.Forms.Form
#Region ""

    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblClear.Click
        TxtAmount.Enabled = True
        LBLAdd.Text = ("Add")
        cmbProduct.Enabled = True
        cmbDoctor.Enabled = True
        cmbProduct.SelectedIndex = 0
        txtavailable.Text = "0"
        txtuprice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        PnlAmount.Visible = False
        TxtretailPrice.Text = "0"
        dtpDate.Value = System.DateTime.Today
        dtpExpire.Value = System.DateTime.Today
        DtpManu.Value = System.DateTime.Today
        txtinfoform.Text = ""
        txtinfosize.Text = ""
        txtinfostrength.Text = ""
        txtuprice.Enabled = True
        RBOrder.Checked = True
        Err.Clear()
    End Sub

    Private Sub TxtAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAmount.TextChanged
        IsNumber(TxtAmount)
        If txtuprice.Text = "" Then txtuprice.Text = "0"
        If TxtAmount.Text = "" Then TxtAmount.Text = "0"
        TxtTotal.Text = Val(txtuprice.Text) * Val(TxtAmount.Text)
    End Sub
#End Region
    Private Sub Clearme()

        fload5 = 0
        EditPro.Clear()
        RBRecieved.Enabled = False
        cmbProduct.SelectedIndex = 0
        cmbSupplier.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0
        cmbseDoctor.SelectedIndex = 0
        cmbProduct.Enabled = True
        cmbSupplier.Enabled = True
        cmbSeProduct.SelectedIndex = 0
        seCmbSupplier.SelectedIndex = 0
        LBLAdd.Text = ("Add")
        Status = 0
        txtavailable.Text = "0"
        txtuprice.Text = "0"
        TxtretailPrice.Text = "0"
        TxtAmount.Text = "0"
        txtTempTotal.Text = ""
        TxtTotal.Text = "0"
        dtpDate.Value = System.DateTime.Today
        dtpFrom.Value = System.DateTime.Today
        dtpTo.Value = System.DateTime.Today
        PnlAmount.Visible = False
        RBOrder.Checked = True
        DropTemp()
        TxtAmount.Enabled = True
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows = True Then
            Try
                Gd_Purchase_File_No = Dr.Item("setup_Purchase_file_no")
                Gs_Purchase_File_Prefix = Dr.Item("setup_Purchase_file_prefix")
            Catch ex As Exception
                Gs_Purchase_File_Prefix = ""
            End Try
        Else
            Gd_Purchase_File_No = FileNoType.FileNoNone
            Gs_Purchase_File_Prefix = ""
        End If
        txtinvoice.Enabled = (Gd_Purchase_File_No = FileNoType.FileNoManual)
        txtinvoice.Text = Gfn_GenerateFileNo("Purchase", "Purchase_number", Gd_Purchase_File_No, Gs_Purchase_File_Prefix)
        Err.Clear()
        TxtDiscount.Text = ""
        TxtTax.Text = ""
        TxtNet.Text = ""
        TxtPaid.Text = ""
        TxtBalance.Text = ""
        TxtStatus.Text = ""
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        SubPurchase()
        ApplyFormat(dtpDate)
        ApplyFormat(DtpRecieved)
        ApplyFormat(DtpManu)
        ApplyFormat(dtpExpire)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim ProductId, ProductOpening, ProductTransactions, ProductStatus As ArrayList
        Dim ValidationFail As Boolean = True
        ValidationFail = TextValidation(Me)
        If ValidationFail = False Then Exit Sub

        If MoSch.Access_Purchases = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", vbInformation + vbYesNo, Clinic) = vbYes Then
                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", vbCritical, Company)
                End Try
            End If
            Exit Sub
        End If
        If MoSch.ISTrial = True Then
            State()
            cmd.CommandText = "Select Count(Purchase_Id) from Purchase"
            Dim No As Integer = cmd.ExecuteScalar
            If No >= 10 Then
                If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", vbInformation + vbYesNo, Clinic) = vbYes Then
                    Try
                        Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", vbCritical, Company)
                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        If txtTempTotal.Text = "" Or txtTempTotal.Text = "0" Then
            MsgBox("The Order is empty, please insert at least one product.", vbInformation, Clinic)
            Exit Sub
        ElseIf Trim(TxtPaid.Text) = "" Or Trim(TxtPaid.Text) = "0" Then
            Dim lMsg As Long = MsgBox("No payment, would you like to save without payment?!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Clinic)
            If lMsg = vbNo Then
                TxtPaid.Focus()
                Exit Sub
            End If
        End If

        If TxtTax.Text = "" Then TxtTax.Text = "0"
        If TxtDiscount.Text = "" Then TxtDiscount.Text = "0"
        If TxtPaid.Text = "" Then TxtPaid.Text = "0"
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Insert Into Purchase(Purchase_Number,Total,MadeBy,Date_Created,Sup_Id,Discount,Tax,Net,Paid,Doc_Id) Values('"
        Sql = Sql & txtinvoice.Text & "'," & txtTempTotal.Text & "," & EmpId & ",'" & Format(dtpDate.Value, LocalFormat) & "'," & GetItemData(cmbSupplier, -1) & "," & TxtDiscount.Text & "," & TxtTax.Text & "," & TxtNet.Text & "," & TxtPaid.Text & "," & GetItemData(cmbDoctor, -1) & ")"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "Select Max(Purchase_Id) from Purchase"
        cmd.CommandText = Sql
        Purchase_Id = cmd.ExecuteScalar
        Sql = "Update Temp_Purchase Set Purchase_id=" & Purchase_Id
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "Insert Into Purchase_Category(Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Purchase_Id,Product,Status,Recieved) select Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Purchase_Id,Product,Status,Recieved From Temp_Purchase"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        If Dr.IsClosed = False Then Dr.Close()
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Select * from Temp_Purchase"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ProductId = New ArrayList
        ProductTransactions = New ArrayList
        ProductOpening = New ArrayList
        ProductStatus = New ArrayList
        Dim val As Integer = 0
        While (Dr.Read())
            ProductId.Add(Dr.Item("Product_Id"))
            ProductTransactions.Add(Dr.Item("quantity"))
            ProductStatus.Add(Dr.Item("Status"))
        End While
        Dr.Close()
        For val = 0 To ProductId.Count - 1
            Sql = "Select * from Products Where Product_Id=" & ProductId(val)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Not Dr.Read() Then
                Dr.Close()
                ProductOpening.Add(0)
            Else
                ProductOpening.Add(Dr.Item("Quantity"))
                Dr.Close()
            End If
            Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
            Sql = Sql & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
            Sql = Sql & ",Purchase_Id,Dispense_Id,Status) values("
            Sql = Sql & "'" & Today.ToShortDateString & "'," & ProductId(val) & "," & ProductOpening(val) & "," & ProductTransactions(val) & ",0,0,0,"
            Sql = Sql & (ProductOpening(val) + ProductTransactions(val)) & "," & Purchase_Id & ",0,"
            Sql = Sql & ProductStatus(val) & ")"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            If ProductStatus(val) = 2 Then
                Sql = "Update Products Set Quantity = Quantity + " & ProductTransactions(val) & " where Product_Id=" & ProductId(val)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

            End If

        Next

        MsgBox("Purchase Order Saved Successfully!!!", vbInformation, Clinic)

        Clearme()
        TempGrid()
    End Sub


#Region ""

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim ProductId, ProductOpening, ProductTransactions, ProductStatus As ArrayList
        Dim ValidationFail As Boolean = True

        ValidationFail = TextValidation(Me)
        If ValidationFail = False Then Exit Sub
        If MoSch.Access_Purchases = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", vbInformation + vbYesNo, Clinic) = vbYes Then
                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception

                    MsgBox("Error in internet connection!", vbCritical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        If txtTempTotal.Text = "" Or txtTempTotal.Text = "0" Then
            MsgBox("The Order is empty, please insert at least one product.", vbInformation, Company)
            Exit Sub
        End If
        State()

        If TxtTax.Text = "" Then TxtTax.Text = "0"
        If TxtDiscount.Text = "" Then TxtDiscount.Text = "0"
        If TxtPaid.Text = "" Then TxtPaid.Text = "0"
        Sql = "Update Purchase set Total=" & txtTempTotal.Text & ",sup_id = " & GetItemData(cmbSupplier, -1) & ",Discount=" & TxtDiscount.Text & ",Tax=" & TxtTax.Text & ",Net=" & TxtNet.Text & ",paid=" & TxtPaid.Text & ",Doc_Id=" & GetItemData(cmbDoctor, -1) & ",Date_Created ='" & Format(dtpDate.Value, LocalFormat) & "' where Purchase_Id=" & Purchase_Id
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "Delete From Purchase_Category where Purchase_Id=" & Purchase_Id
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "Insert Into Purchase_Category(Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Purchase_Id,Product,Status,Recieved) select Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Purchase_Id,Product,Status,Recieved From Temp_Purchase"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Select * from Temp_Purchase"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ProductId = New ArrayList
        ProductTransactions = New ArrayList
        ProductOpening = New ArrayList
        ProductStatus = New ArrayList
        Dim val As Integer = 0

        While (Dr.Read())
            ProductId.Add(Dr.Item("Product_Id"))
            ProductTransactions.Add(Dr.Item("quantity"))
            ProductStatus.Add(Dr.Item("Status"))
        End While
        Dr.Close()

        For val = 0 To ProductId.Count - 1
            Sql = "Select * from Products Where Product_Id=" & ProductId(val)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Not Dr.Read() Then
                Dr.Close()
                ProductOpening.Add(0)
            Else
                ProductOpening.Add(Dr.Item("Quantity"))
                Dr.Close()
            End If
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = "Select * from Stock where Purchase_Id=" & Purchase_Id & " and Product_Id=" & ProductId(val)
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Close()
                Sql = "Update stock Set Purchase_Qty=" & ProductTransactions(val)
                Sql = Sql & ",Closing_Stock=Opening_Stock+" & ProductTransactions(val)
                Sql = Sql & "-Dispense_Qty+Dispense_Return-Purchase_Return,Status=" & ProductStatus(val)
                Sql = Sql & " where Purchase_Id=" & Purchase_Id & " and Product_Id=" & ProductId(val)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Else
                Dr.Close()
                Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                Sql = Sql & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                Sql = Sql & ",Purchase_Id,Dispense_Id,Status) values("
                Sql = Sql & "'" & Format(Today, LocalFormat) & "'," & ProductId(val) & "," & ProductOpening(val) & "," & ProductTransactions(val) & ",0,0,0,"
                Sql = Sql & (ProductOpening(val) + ProductTransactions(val)) & "," & Purchase_Id & ",0,"
                Sql = Sql & ProductStatus(val) & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
            If ProductStatus(val) = 2 Then
                For n As Integer = 0 To EditPro.Count - 1
                    If ProductId(val) = EditPro(n) Then
                        Sql = "Update Products Set Quantity = Quantity + " & ProductTransactions(val) & " where Product_Id=" & ProductId(val)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                Next
            End If
        Next
        MsgBox(msgEdited, vbInformation, Clinic)
        DropTemp()
        TempGrid()
        Clearme()
        cmdSave.Enabled = True
    End Sub
#End Region

End Class
