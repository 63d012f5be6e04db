' Edits and deletes saved dispense records, keeping product quantities, line items, stock ledger
' rows and payment rows in step. Clicking a row in DispenseGrid loads the record into the form. It
' also copies the record's lines into Temp_Dispense and fills the index-aligned lists EditPro,
' PBefor, PAfter and PTempId. cmdEdit then gives the difference between the before and after
' quantities back to Products, rewrites Dispense and Dispense_Category from Temp_Dispense, updates
' or inserts Stock rows, and may record a payment. cmdDelete removes every row keyed by the
' current Dispense_Id. All queries share one command cmd and one reader Dr, so Dr must be closed
' before each new reader is opened.
Imports System.Data.SqlClient

Imports System.Windows.Forms
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.Windows.Forms
Partial Public Class frmDispense
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Product ids of the loaded record's lines, in Temp_Dispense read order; filled by
    ''' DispenseGrid_CellClick.
    ''' </summary>
    Dim EditPro As ArrayList
    ''' <summary>
    ''' Quantities of those lines as they were when loaded, compared against PAfter when the edit is
    ''' saved.
    ''' </summary>
    Dim PBefor As ArrayList

    Friend WithEvents LBLRemove As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbScrType As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBalance As System.Windows.Forms.GroupBox
    Friend WithEvents TxtBalanceB As System.Windows.Forms.TextBox


    ''' <summary>
    ''' Saves the record loaded by DispenseGrid_CellClick. It runs only if form validation passes,
    ''' Access_Dispense is set, the running total is not "0" and a doctor is chosen; any failed
    ''' check exits before the database is touched.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim InsertValidate As Boolean
        InsertValidate = True
        InsertValidate = TextValidation(Me)
        If InsertValidate = False Then Exit Sub

        If Access_Dispense = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", _
                                       MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-vendor.example/pelnotro/Purchase_Orders_Software.asp")
                    Exit Sub
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Company)
                    Exit Sub
                End Try
            Else
                Exit Sub
            End If
        End If
        If txtTempTotal.Text = "0" Then Exit Sub
        If Doctor_Id = 0 Then
            Err.SetError(cmbDoctor, "Select Doctor")
            cmbDoctor.Focus()
            Exit Sub
        End If
        If txtDiscount.Text = "" Then txtDiscount.Text = "0"
        State()
        Dim P_Quantity As Integer = 0

        Try
            ' Loops by PTempId.Count, so all four lists must stay the same length. Each line adds
            ' PBefor minus PAfter back to Products. For example, loaded 5 and now 3 adds 2, while
            ' loaded 5 and now 8 adds -3.
            For X As Object = 0 To PTempId.Count - 1
                P_Quantity = PBefor(X) - (PAfter(X))

                Sql = "Update Products Set Quantity = Quantity + " & P_Quantity & _
                                 " where Product_Id=" & EditPro(X)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

            Next
        Catch ex As Exception

        End Try

        ' Blank amount boxes become "0" so Val and Str yield numbers inside the SQL text; Str
        ' always writes a period as the decimal separator.
        If TxtTax.Text = "" Then TxtTax.Text = "0"
        If txtDiscount.Text = "" Then txtDiscount.Text = "0"
        If txtPaid.Text = "" Then txtPaid.Text = "0"
        ' Only Total goes in as a command parameter, taken from txtfees, which mirrors
        ' txtTempTotal; the rest is built into the statement text.
        Sql = "Update Dispense set Discount = " & Str(Val(txtDiscount.Text)) & _
        ",Patient_Id =" & patientid & _
        ",Emp_Id=" & GetItemData(cmbDoctor, -1) & _
        ",Tax=" & Str(Val(TxtTax.Text)) & _
        ",Total=?" & _
        ",Date_Created='" & Format(dtpDate.Value, LocalFormat) & "' where Dispense_Id =" & Dispense_Id

        cmd.CommandText = Sql
        ' Parameters are cleared before and after so no leftover value binds to a later statement
        ' on the shared cmd.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Val(txtfees.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        ' Line items are replaced in full: delete all, then copy Temp_Dispense, so removed lines
        ' vanish and added lines appear.
        Sql = "Delete From Dispense_Category where Dispense_Id=" & Dispense_Id
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        Sql = "Insert Into Dispense_Category(Dispense_Id,Product_Id,Product,Price,Quantity,Total) "
        Sql = Sql & "Select Dispense_Id,Product_Id,Product,Price,Quantity,Total From Temp_Dispense"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        If Not Dr.IsClosed Then Dr.Close()
        Sql = "Select * from Temp_Dispense"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ' ArrProduct and ArrQuantity are filled in the same loop, so index J pairs a product with
        ' its new quantity.
        Dim ArrProduct, ArrQuantity As New ArrayList
        Dim J As Integer = 0
        While Dr.Read
            ArrProduct.Add(Dr("Product_Id"))
            ArrQuantity.Add(Dr("quantity"))
        End While
        Dr.Close()
        Dim Quantity As Object

        ' For each current line, an existing Stock row for this dispense and product is updated;
        ' otherwise a new Stock row is inserted.
        For J = 0 To ArrProduct.Count - 1

            Sql = " Select * from stock where Dispense_Id=" & Dispense_Id & _
                   " and Product_Id=" & ArrProduct(J)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            While Dr.Read
                Dim opening As Object = Dr("Opening_Stock")
                Dim Purchase As Object = Dr("Purchase_Qty")
                Dim Dispense As Object = Dr("Dispense_Qty")
                Dim PReturn As Object = Dr("Purchase_Return")
                Dim DReturn As Object = Dr("Dispense_Return")

                ' This is the stock balance from the existing row, using the line's new quantity.
                ' For example, 10 + 5 + 1 - 4 - 2 gives 10. If there are several rows, the last
                ' one wins.
                Quantity = (opening + Purchase + DReturn - ArrQuantity(J)) - PReturn

            End While
            Dr.Close()


            If Not Dr.IsClosed Then Dr.Close()
            ' Reruns the same Stock query only to test whether a row exists, which picks the
            ' update or insert branch.
            cmd.CommandText = "Select * from Stock  where Dispense_Id=" & _
                                                    Dispense_Id & " and Product_Id=" & ArrProduct(J)
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Close()
                Sql = "Update stock Set Dispense_Qty=" & ArrQuantity(J) & _
                                                   ",Closing_Stock=" & Quantity
                Sql = Sql & " where Dispense_Id=" & Dispense_Id & _
                                " and Product_Id=" & ArrProduct(J)

                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Else
                ' No Stock row yet, which is the case for a product newly added to this dispense;
                ' Temp_Dispense is read again to find that product's quantity.
                Dr.Close()
                If Not Dr.IsClosed Then Dr.Close()
                Sql = "Select * from Temp_Dispense"
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                Dim ArDS As New ArrayList
                Dim ArrAddQnty, TempArQty As New ArrayList
                While Dr.Read
                    ArDS.Add(Dr("Product_Id"))
                    ArrAddQnty.Add(Dr("quantity"))
                End While
                Dr.Close()

                For X As Object = 0 To ArDS.Count - 1
                    If ArrProduct(J) = ArDS(X) Then
                        Sql = "Select * from Products Where Product_Id=" & ArrProduct(X)
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        ' TempArQty is cleared on each match and holds one value: the product's
                        ' current Quantity, or 0 if no Products row is found.
                        TempArQty.Clear()
                        If Not Dr.Read Then
                            Dr.Close()
                            TempArQty.Add(0)
                        Else
                            TempArQty.Add(Dr("Quantity"))
                            Dr.Close()
                        End If

                        Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                        Sql = Sql & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                        Sql = Sql & ",Purchase_Id,Dispense_Id,Status) values("
                        ' Opening stock is current quantity plus dispensed quantity, and closing
                        ' stock is the current quantity. For example, current 20 with 4 dispensed
                        ' gives opening 24, Dispense_Qty 4 and closing 20. Purchase and return
                        ' columns, Purchase_Id and Status are set to 0.
                        Sql = Sql & "'" & Format(DateTime.Today, LocalFormat) & "'," & ArDS(X) & "," & TempArQty(0) + ArrAddQnty(X) & ","
                        Sql = Sql & "0," & ArrAddQnty(X) & ",0,0," & TempArQty(0) & ",0," & Dispense_Id & ",0)"

                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                Next

            End If

        Next

        ' A payment row is added only when TxtPpaid holds a non-empty, non-zero amount. It records
        ' net fees, the amount paid now and the balance left in TxtBalanceB.
        If (TxtPpaid.Text <> "") And TxtPpaid.Text <> "0" Then
            Sql = "Insert Into Dispense_Payment(Dispense_Id,Total,Paid,Balance,Date_Created) Values("
            Sql = Sql & Dispense_Id & "," & Str(Val(txtNetFees.Text)) & "," & Str(Val(TxtPpaid.Text)) & "," & _
             Str(Val(TxtBalanceB.Text)) & ",'" & Format(DateTime.Today, LocalFormat) & "')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If

        If Not Dr.IsClosed Then Dr.Close()

        MsgBox(msgEdited, MsgBoxStyle.Information, Company)

        ' Clearing the form and dropping the temporary table means the next grid click starts from
        ' an empty Temp_Dispense.
        Clearme()
        DropTemp()
    End Sub

    ''' <summary>
    ''' Needs the access flag, a loaded record (txtinvoice not blank) and a Yes answer. The header,
    ''' lines, payments and stock rows for Dispense_Id are then deleted, one table at a time.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If Access_Dispense = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", _
                                       MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-vendor.example/pelnotro/Purchase_Orders_Software.asp")
                    Exit Sub
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Company)
                    Exit Sub
                End Try
            Else
                Exit Sub
            End If
        End If

        If txtinvoice.Text = "" Then Exit Sub

        Dim Result As Integer
        Result = MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle)
        If Result = MsgBoxResult.Yes Then
            State()
            cmd.CommandText = "delete from Dispense where Dispense_Id=" & Dispense_Id
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from Dispense_Category where Dispense_Id=" & Dispense_Id
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from Dispense_Payment where Dispense_Id=" & Dispense_Id
            cmd.ExecuteNonQuery()

            cmd.CommandText = "delete from Stock where Dispense_Id=" & _
                                        Dispense_Id
            cmd.ExecuteNonQuery()

            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            Clearme()
            DropTemp()
            ' Restores the new-entry state: empties the temp grid, zeroes the total and re-enables
            ' the inputs that loading a record left read-only.
            TempGrid()
            txtTempTotal.Text = "0"
            dtpDate.Enabled = True
            TextBox1.Enabled = True
            cmbProduct.Enabled = True
            txtPaid.Enabled = True
            GRDT.ReadOnly = False
            TxtAmount.Enabled = True
            TxtPrice.Enabled = True
            LBLAdd.Enabled = True
            LBLRemove.Enabled = True
            Label8.Enabled = True
        Else
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Keeps txtfees equal to the running total, because cmdEdit saves txtfees as the Total.
    ''' </summary>
    Private Sub txtTempTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTempTotal.TextChanged
        txtfees.Text = txtTempTotal.Text
    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Doctor_Id is set before the index check. Index 1 is not a doctor: choosing it closes the
        ' other forms and opens frmDoctorStuff.
        Doctor_Id = GetItemData(cmbDoctor, -1)
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.Dispense
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub


    Private Sub cmbScrType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScrType.SelectedIndexChanged
        ' While cmdSave is enabled, no saved record is loaded, so the choice is forced back to 0.
        ' Setting it re-raises this event, which exits again.
        If cmdSave.Enabled = True Then cmbScrType.SelectedIndex = 0 : Exit Sub
        ' Index 0 shows the invoice group. Any other index shows the balance panel, syncs
        ' cmbScrTypeB to 1 and seeds the invoice amount and balance from txtBalance.
        If cmbScrType.SelectedIndex = 0 Then
            GroupBox4.Visible = True
            GrpBalance.Visible = False
        Else
            GroupBox4.Visible = False
            GrpBalance.Visible = True
            cmbScrTypeB.SelectedIndex = 1
            TxtInv.Text = txtBalance.Text
            TxtBalanceB.Text = txtBalance.Text
        End If
    End Sub

    Private Sub cmbScrTypeB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScrTypeB.SelectedIndexChanged
        ' Mirrors cmbScrType. Choosing 0 goes back to the invoice view and zeroes both balance
        ' boxes, so TxtPpaid_TextChanged starts from 0.
        If cmbScrTypeB.SelectedIndex = 0 Then
            GroupBox4.Visible = True
            GrpBalance.Visible = False
            cmbScrType.SelectedIndex = 0
            TxtInv.Text = "0"
            TxtBalanceB.Text = "0"
        Else
            GroupBox4.Visible = False
            GrpBalance.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Loads the clicked record. Inputs are reset first, then values are read by column: 0 id, 1
    ''' invoice, 2 name text, 3 patient id, 4 fees, 5 discount, 6 tax, 7 net, 8 paid, 9 balance, 11
    ''' doctor, 12 date. Null tax, net, paid or doctor becomes 0.
    ''' </summary>
    Private Sub DispenseGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DispenseGrid.CellClick
        LBLAdd.Text = "Add"
        cmbProduct.Enabled = True
        TextBox1.Enabled = True
        TextBox1.Text = ""
        cmbProduct.SelectedIndex = 0
        txtavailable.Text = "0"
        TxtPrice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        Err.Clear()
        Try

            With DispenseGrid
                Dim Row As Int16
                Row = .CurrentCell.RowIndex
                Dispense_Id = .Rows(Row).Cells(0).Value.ToString
                txtinvoice.Text = .Rows(Row).Cells(1).Value.ToString
                txtfees.Text = .Rows(Row).Cells(4).Value.ToString
                txtDiscount.Text = .Rows(Row).Cells(5).Value.ToString
                TxtTax.Text = IIf(IsDBNull(.Rows(Row).Cells(6).Value), "0", .Rows(Row).Cells(6).Value.ToString)
                txtNetFees.Text = IIf(IsDBNull(.Rows(Row).Cells(7).Value), "0", .Rows(Row).Cells(7).Value.ToString)

                txtPaid.Text = IIf(IsDBNull(.Rows(Row).Cells(8).Value), "0", .Rows(Row).Cells(8).Value.ToString)
                txtBalance.Text = .Rows(Row).Cells(9).Value.ToString
                SelectCombo(cmbDoctor, IIf(IsDBNull(.Rows(Row).Cells(11).Value), "0", .Rows(Row).Cells(11).Value), "")
                dtpDate.Value = CDate(.Rows(Row).Cells(12).Value)
                patientid = .Rows(Row).Cells(3).Value
                TextBox1.Text = .Rows(Row).Cells(2).Value.ToString
                Panel2.Visible = False
            End With
        Catch ex As Exception

        End Try


        ' The saved lines are copied into a freshly dropped Temp_Dispense, which the temp grid
        ' edits and cmdEdit later saves.
        DropTemp()
        cmd.CommandText = "Insert Into Temp_Dispense(Dispense_Id,Product_Id,Product,Price,Quantity,Total) " & _
        "Select Dispense_Id,Product_Id,Product,Price,Quantity,Total From Dispense_Category where Dispense_Id=" & Dispense_Id
        cmd.ExecuteNonQuery()
        State()

        If Not Dr.IsClosed Then Dr.Close()
        ' All four lists are rebuilt in one read, so index i is the same line in each. PAfter
        ' starts equal to PBefor, so an unchanged line returns 0 to stock.
        EditPro.Clear()
        PBefor.Clear()
        PAfter.Clear()
        PTempId.Clear()
        cmd.CommandText = "Select * from Temp_Dispense"
        Dr = cmd.ExecuteReader
        While Dr.Read
            PTempId.Add(Dr("Temp_Id"))
            EditPro.Add(Dr("Product_Id"))
            PBefor.Add(Dr("Quantity"))
            PAfter.Add(Dr("Quantity"))

        End While
        Dr.Close()
        If Not Dr.IsClosed Then Dr.Close()
        Sql = "Select sum(Total) as T from Temp_Dispense "
        cmd.CommandText = Sql
        ' SUM over no rows returns null, which fails to convert and is caught as 0.
        Dim FakeTotal As Double

        Try
            FakeTotal = cmd.ExecuteScalar
        Catch ex As Exception
            FakeTotal = 0
        End Try

        ' Assigning txtTempTotal also updates txtfees through its TextChanged handler.
        txtTempTotal.Text = FakeTotal
        TempGrid()
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        ' The read-only grid and disabled cmdSave mark edit mode. A disabled cmdSave is also what
        ' lets cmbScrType switch to the balance panel.
        GRDT.ReadOnly = True
        cmdEdit.Enabled = True

        FormValidate(Me)
        cmdSave.Enabled = False

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Closing the picture hides the payment panel without changing any amounts.
        PnlPay.Visible = False
    End Sub

    Private Sub TxtPpaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPpaid.TextChanged
        ' Empty boxes count as 0. Balance is invoice minus paid, for example 150 - 100 gives 50,
        ' and this is the value cmdEdit stores with a payment.
        If TxtInv.Text = "" Then TxtInv.Text = "0"
        If TxtPpaid.Text = "" Then TxtPpaid.Text = "0" : TxtPpaid.SelectAll()
        TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtPpaid.Text)

    End Sub

    Private Sub Label12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.Click
        ' Shows the balance view through ShowBalance.
        ShowBalance()
    End Sub

End Class
