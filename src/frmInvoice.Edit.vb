' Saves the invoice form to the database when the edit button is clicked, either updating the
' loaded invoice or inserting a new one, depending on whether the balance group is visible and on
' the selected screen type. Both paths share one command object, cmd, and one reader, Dr, which is
' closed before each new command because an OLE DB connection allows only one open data reader at
' a time. The update path rewrites the invoice, its amounts and treatment lines, may add a payment
' and set the refund flag, then adjusts product and stock quantities for each grid row. The insert
' path rejects a duplicate number, writes the invoice, payment, amount and treatment rows, and
' takes the new id from the table. AmountValue turns blank amount text into 0 for the positional
' parameters.
Imports System.Data.OleDb
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Validation runs first, and a False result leaves the database untouched.
        Dim b As Boolean = True
        b = TextValidation(Me)
        If b = False Then Exit Sub
        ' When the invoices module is not enabled, the user is offered a registration page in the
        ' browser, and the save stops here whatever the answer.
        If MoSch.Access_Invoices = False Then
            If MsgBox("This Module is allowed only in a higher version !, " & _
                      "Would you like to register your version now?!", _
                MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                ' A failure to open the page is reported as a connection error and is not
                ' rethrown.
                Try
                    System.Diagnostics.Process.Start _
                        ("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
                Exit Sub
            Else
                Exit Sub
            End If
        End If
        ' Out is cleared before ValedateSave runs and read after it. True means stop, and it is
        ' cleared again so a later click is not blocked by a stale value.
        Out = False
        ValedateSave()
        If Out = True Then
            Out = False
            Exit Sub
        End If
        State()
        If txtDiscount.Text = "" Then txtDiscount.Text = "0"
        ' A visible balance group takes the update path for the loaded invoice. Otherwise a new
        ' record is inserted, unless Inv equals the selected type index, which jumps back to
        ' UpdateInvoice.
        If GrpBalance.Visible = True Then
UpdateInvoice:
            Dim Mode As Byte = 0
            ' Cases are tried in order and the first match wins, as CalInvoices sets the status:
            ' balance 0 gives 1, a negative balance 4, a balance equal to the net fees 3, any other 2.
            Select Case Val(txtBalance.Text)
                Case 0
                    Mode = 1
                Case Is < 0
                    Mode = 4
                ' Commas are stripped before Val, because Val stops at the first comma: "1,250"
                ' would otherwise read as 1 and never match the balance.
                Case Val(Replace(txtNetFees.Text, ",", ""))
                    Mode = 3
                Case Else
                    'This means that no refund needed!
                    Mode = 2
            End Select
            ' Quotes in text values are doubled so they can sit inside SQL literals. Ids from the
            ' combo boxes are concatenated directly.
            Sql = "Update Invoices" _
                & " set" & _
                " inv_number='" & Replace(txtinvoice.Text, "'", "''") & "'," & _
                "inv_patientid=" & patientid & "," & _
                "inv_doctorid=" & GetItemData(cmbDoctor) & ""
            Sql += ",inv_insid=0" _
                & ",inv_gropid=0" _
                & ",inv_date='" & dtpDate.Value & "'" _
                & ",inv_modeid=" & GetItemData(cmbPayMode) & "" _
                & ","
            ' The four ? markers are bound by position, not by name: discount, paid, balance, net
            ' total. This order must match the AddWithValue calls below, or amounts land in the
            ' wrong columns.
            Sql += "inv_madeby=" & GetItemData(cmbMadeBy) & ",inv_discount=?,"
            Sql += "inv_paid=?,inv_notes='" & Replace(txtNotes.Text, "'", "''") & "',inv_status=" & Mode & ""
            Sql += ",inv_datemodified='" & Format(Date.Today, LocalFormat) & "'"
            Sql += ",Inv_Balance=?,Inv_NetTotal=?"
            Sql += ",Inv_Tax1Val = " & Tax1Val & ",Inv_Tax2Val=" & Tax2Val
            Sql += " where Inv_Id=" & inv_ID
            cmd.CommandText = Sql
            ' Any parameters left from earlier commands are removed, so exactly these four are
            ' bound.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", AmountValue(txtDiscount.Text))
            cmd.Parameters.AddWithValue("?", AmountValue(txtPaid.Text))
            ' Balance and net fees go through CDbl directly, so they must hold numeric text. Only
            ' discount and paid use AmountValue, which treats blank text as 0.
            cmd.Parameters.AddWithValue("?", CDbl(txtBalance.Text))
            cmd.Parameters.AddWithValue("?", CDbl(txtNetFees.Text))
            cmd.ExecuteNonQuery()
            ' The parameters are cleared again so later commands built as plain SQL text do not
            ' carry stray parameters.
            cmd.Parameters.Clear()
            State()
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = "Select count(inv_pay_id) from inv_payments where inv_id= " & inv_ID
            Dim CntRec As Integer = cmd.ExecuteScalar
            ' The existing payment row is rewritten only when exactly one exists. With zero rows
            ' or several, payments are left as they are here.
            If CntRec = 1 Then
                Sql = "Update inv_payments set inv_pay_pat=" _
                    & " '" & Replace(txtPaid.Text, "'", "''") & "'," & _
                    "inv_pay_modeid=" & GetItemData(cmbPayMode) & " " & _
                    "where inv_id=" & inv_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
            ' The stored fee amount is overwritten with the current fees text.
            Sql = "Update inv_amounts set inv_amount= '" & _
                  Replace(txtFees.Text, "'", "''") & "' where inv_id=" & inv_ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            If Dr.IsClosed = False Then Dr.Close()
            ' Treatment lines are replaced wholesale. This invoice's rows are deleted, then every
            ' Temp_Treate row is copied in, so Temp_Treate must hold the complete edited list.
            Sql = "delete from inv_treatments where inv_id=" & inv_ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmd.CommandText = "insert into inv_treatments(inv_id,inv_treatid,inv_qty,inv_price) select inv_id,inv_treatid,inv_qty,inv_price from Temp_Treate"
            cmd.ExecuteNonQuery()
            Click = False
            Dim PPaid As Boolean = False
            ' Payment recording is skipped entirely when the screen type index is 1.
            If cmbScrType.SelectedIndex <> 1 Then
                ' Any exception in the payment block is caught and discarded, so the save
                ' continues to the refund check even if no payment row was written.
                Try

                    If (TxtInsPaid.Text <> "" Or TxtInsPaid.Text <> "0") And (TxtPpaid.Text <> "" Or TxtPpaid.Text <> "0") Then

                        ' On the first pass the insert is reached only when both boxes are filled.
                        ' The GoTo lines further down re-enter at NewPayment when just one box is
                        ' filled.
                        If TxtInsPaid.Text <> "" And TxtPpaid.Text <> "" Then
NewPayment:
                            'added this to make sure that the payment is added with no exit.
                            Dim InsPayment As Double
                            Dim PayPayment As Double
                            ' A blank box counts as 0, and Val reads the leading number: insurance
                            ' "50" with a blank patient box gives ins 50 and pat 0.
                            If TxtInsPaid.Text = "" Then
                                InsPayment = 0
                            Else
                                InsPayment = Val(TxtInsPaid.Text)
                            End If
                            If TxtPpaid.Text = "" Then
                                PayPayment = 0
                            Else
                                PayPayment = Val(TxtPpaid.Text)
                            End If
                            ' A new payment row is added only when the paid total equals PayEdit.
                            ' It is dated today rather than with the invoice date.
                            If CDbl(txtPaid.Text) = PayEdit Then
                                cmd.CommandText = "insert into inv_payments(inv_id,inv_pay_date,inv_pay_notes,inv_pay_pat,inv_pay_ins,inv_pay_modeid,inv_pay_madebyid,inv_pay_date_created,inv_pay_date_modified) values(" & inv_ID & _
                                                            ",#" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,'" & Replace(txtNotes.Text, "'", "''") & "'," & PayPayment & "," & InsPayment & "," & _
                                                            GetItemData(cmbPayMode) & ",'" & GetItemData(cmbMadeBy) _
                                                            & "','" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "')"
                                cmd.ExecuteNonQuery()
                                If Dr.IsClosed = False Then Dr.Close()
                                ' Setting PPaid stops the GoTo checks below from jumping back, so
                                ' at most one payment row is added per save.
                                PPaid = True
                            End If
                        End If
                    End If
                    ' The payment boxes are read with Val, as the balance shown from them is.
                    If CDbl(txtPaid.Text) = PayEdit Then
                        If PPaid = False And TxtInsPaid.Text <> "" And TxtPpaid.Text <> "" Then GoTo NewPayment
                        If PPaid = False And TxtPpaid.Text = "" And TxtInsPaid.Text <> "" Then GoTo NewPayment
                        If PPaid = False And TxtPpaid.Text <> "" And TxtInsPaid.Text = "" Then GoTo NewPayment
                    End If
                Catch ex As Exception

                End Try

            End If

            If Dr.IsClosed = False Then Dr.Close()

            ' Any payment row with a negative patient or insurance amount marks the invoice as a
            ' refund. This code only sets InvRefund to 1 and never clears it.
            cmd.CommandText = "Select count(inv_id) as Total from inv_payments where (inv_pay_pat < 0 Or inv_pay_ins < 0 ) and  inv_id = " & Me.inv_ID
            Dim ct As Integer = cmd.ExecuteScalar
            If ct <> 0 Then
                If Dr.IsClosed = False Then Dr.Close()
                cmd.CommandText = "Update Invoices Set InvRefund=1 where Inv_Id=" & Me.inv_ID
                cmd.ExecuteNonQuery()
            End If

            Dim capacity, oldQty As Integer
            Dim stock, purchase_return, purchase_in, dispense_qty, dispense_ret, closing_stock As Object

            capacity = 0
            Err.Clear()
            Dim km As Double = 0
            If Dr.IsClosed = True Then Dr.Close()
            ' Each grid row is one treatment: cell 3 holds its id and cell 5 its quantity. For a
            ' treatment linked to a product, the change in quantity is taken from product stock
            ' and recorded in the stock table under this invoice.
            For Each dg As DataGridViewRow In GRDT.Rows
                capacity = dg.Cells(3).Value
                oldQty = dg.Cells(5).Value
                ' Rows with a negative quantity are skipped, so they make no product or stock
                ' change.
                If oldQty < 0 Then

                    'If Return dose not exist then add count the total treatment to decrease

                Else
                    Dim t As Integer
                    ' The new quantity for this treatment is the sum of inv_qty over all its
                    ' Temp_Treate rows, with nulls counted as 0.
                    cmd.CommandText = "Select * from Temp_Treate where inv_treatid=" & capacity
                    Dr = cmd.ExecuteReader
                    t = 0
                    While Dr.Read
                        t = t + IIf(IsDBNull(Dr("inv_qty")) = True, 0, Dr("inv_qty"))
                    End While
                    Dr.Close()
                    Dim EditQty As Integer = 0
                    Dim TotalQty As Integer = t
                    Dim Ifind As Boolean = True
                    Dim PrID As Integer = 0
                    Sql = "Select * from Treatments where treatId = " & capacity
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    ' A treatment without a product gets PrID 0, and no stock is touched for it.
                    If Dr.Read Then PrID = IIf(IsDBNull(Dr("Product_Id")) = True, 0, Dr("Product_Id"))
                    Dr.Close()
                    If PrID <> 0 Then
                        Dim qunt As Integer
                        Sql = "Select * From Products Where Product_Id=" & PrID
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        ' qunt is read before the Products update below, so it is the quantity
                        ' before this change and serves as the opening stock of a new stock row.
                        If Dr.Read Then qunt = IIf(IsDBNull(Dr("Quantity")) = True, 0, Dr("Quantity"))
                        Dr.Close()
                        Dim cap As String = dg.Cells(3).Value
                        Dim SameTreat As Integer = 0
                        ' SameTreat adds up column 5 of every MyTempDt row whose column 3 matches
                        ' this treatment id.
                        For Each Rwo In MyTempDt.Rows
                            If Rwo(3) = cap Then
                                SameTreat = SameTreat + Rwo(5)
                            End If
                        Next
                        ' Temp_Treate total 5 and MyTempDt total 3 give EditTreat 2, so product
                        ' quantity drops by 2. A result of -1 raises it by 1, and 0 leaves it
                        ' unchanged.
                        Dim EditTreat As Integer = TotalQty - SameTreat
                        Sql = "Update Products Set Quantity =  Quantity - " & EditTreat & " where Product_Id=" & PrID
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        Sql = " Select * from stock where Dispense_Id=" & inv_ID & " and Product_Id=" & PrID
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        ' If several stock rows match, the values from the last one read are kept.
                        While Dr.Read
                            stock = Dr("Opening_Stock")
                            purchase_in = Dr("Purchase_Qty")
                            dispense_qty = Dr("Dispense_Qty")
                            purchase_return = Dr("Purchase_Return")
                            dispense_ret = Dr("Dispense_Return")
                            closing_stock = Dr("Closing_Stock")
                        End While
                        Dr.Close()
                        If Dr.IsClosed = False Then Dr.Close()
                        cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & PrID
                        Dr = cmd.ExecuteReader
                        ' An existing stock row for this invoice and product is adjusted.
                        ' Otherwise a new row is inserted. When EditTreat is 0 neither happens.
                        If Dr.HasRows Then
                            Dr.Close()
                            If EditTreat > 0 Then
                                Sql = "Update stock Set Dispense_Qty=Dispense_Qty+" & EditTreat
                                ' Closing stock is computed here from the value read, not in SQL.
                                ' With closing 8, EditTreat 2 gives 6 and EditTreat -1 gives 9.
                                Sql += ",Closing_Stock=" & closing_stock - EditTreat
                                Sql += " where Dispense_Id=" & inv_ID & " and Product_Id=" & PrID
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            ElseIf EditTreat < 0 Then
                                Sql = "Update stock Set Dispense_Return=Dispense_Return+" & -EditTreat
                                Sql += ",Closing_Stock=" & closing_stock - EditTreat
                                Sql += " where Dispense_Id=" & inv_ID & " and Product_Id=" & PrID
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            End If
                        Else
                            Dr.Close()
                            If EditTreat > 0 Then
                                Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                                Sql += ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                                Sql += ",Purchase_Id,Dispense_Id,Status) values("
                                ' A new row opens at qunt and closes at qunt - EditTreat: qunt 10
                                ' with EditTreat 2 closes at 8, and with -2 closes at 12.
                                Sql += "'" & Format(Date.Today, LocalFormat) & "'," & PrID & "," & qunt & ","
                                Sql += "0," & EditTreat & ",0,0," & qunt - EditTreat & ",0," & inv_ID & ",0)"
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            ElseIf EditTreat < 0 Then
                                Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                                Sql += ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                                Sql += ",Purchase_Id,Dispense_Id,Status) values("
                                Sql += "'" & Format(Date.Today, LocalFormat) & "'," & PrID & "," & qunt & ","
                                Sql += EditTreat & ",0,0,0," & qunt - EditTreat & "," & inv_ID & ",0 ,0)"
                                cmd.CommandText = Sql
                                cmd.ExecuteNonQuery()
                            End If
                        End If
                    End If
                End If
            Next
            ' This message is shown only after the update path completes.
            MsgBox(msgEdited, MsgBoxStyle.Information, msgTitle)
        Else

            If Inv = cmbScrType.SelectedIndex Then GoTo UpdateInvoice
            State()

            Dim oldID As Integer = inv_ID
            'check if invoice with the same number already exists!
            If Dr.IsClosed = False Then Dr.Close()
            ' A number already used by an invoice whose inv_inv is the selected type index or 2
            ' blocks the save before anything is written.
            cmd.CommandText = "select * from invoices where inv_number='" & Replace(txtinvoice.Text, "'", "''") & "' and inv_inv in(" & cmbScrType.SelectedIndex & ",2)"
            Dr = cmd.ExecuteReader
            If Dr.Read = True Then
                MsgBox("This " & cmbScrType.Text & " already exists!", MsgBoxStyle.Critical, Clinic)
                Exit Sub
            End If
            If Dr.IsClosed = False Then Dr.Close()
            ' The insert stores dtpDate.Value in inv_date, as the update path does.
            cmd.CommandText _
                    = "insert into invoices(" _
                    & "inv_number,inv_patientid," _
                    & "inv_doctorid,inv_insid,Inv_gropid,inv_date" _
                    & ",inv_modeid,inv_madeby,inv_discount,inv_paid" _
                    & ",inv_notes,inv_status,inv_datecreated,inv_datemodified,inv_inv,Inv_Paid_App,Inv_Balance,Inv_NetTotal,Inv_Tax1Val,Inv_Tax2Val" _
                    & ") values(" _
                    & "'" & Replace(txtinvoice.Text, "'", "''") & "'," & patientid & "" _
                    & "," & GetItemData(cmbDoctor) & "," _
                    & "0,0,'" & Format(dtpDate.Value, LocalFormat) & "'" _
                    & "," & GetItemData(cmbPayMode) & "," & GetItemData(cmbMadeBy) _
                    & ",?" _
                    & ",?" _
                    & ",'" & Replace(txtNotes.Text, "'", "''") & "','" & Val(txtStatus.Tag) & "','" _
                    & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "'," & (cmbScrType.SelectedIndex) _
                    & "," & PaidApp & ",?,?" _
                    & "," & Tax1Val & "," & Tax2Val & ")"
            ' Same positional order as the update path: discount, paid, balance, net total,
            ' matching the four ? markers in the insert.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", AmountValue(txtDiscount.Text))
            cmd.Parameters.AddWithValue("?", AmountValue(txtPaid.Text))
            cmd.Parameters.AddWithValue("?", CDbl(txtBalance.Text))
            cmd.Parameters.AddWithValue("?", CDbl(txtNetFees.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            If Dr.IsClosed = False Then Dr.Close()

            'Get ID!
            cmd.CommandText = "select inv_id from invoices where inv_number='" & Replace(txtinvoice.Text, "'", "''") & "'"
            ' The new invoice's id is taken as the largest inv_id in the table, and every row
            ' written after this point uses it.
            cmd.CommandText = "select max(inv_id) as d from invoices "
            Dr = cmd.ExecuteReader
            Dr.Read()
            inv_ID = Dr("d")
            If Dr.IsClosed = False Then Dr.Close()
            If cmbScrType.SelectedIndex = 2 Then
            End If
            Dim chkdiscount As Boolean = False
            ' An opening payment row is always written on dtpDate.Value, with insurance set to 0 and
            ' the patient amount taken from txtPaid.
            cmd.CommandText = "insert into inv_payments(inv_id,inv_pay_date,inv_pay_notes,inv_pay_pat,inv_pay_ins,inv_pay_modeid,inv_pay_madebyid,inv_pay_date_created,inv_pay_date_modified) values(" & inv_ID & _
                                        ",#" & dtpDate.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#,'" & Replace(txtNotes.Text, "'", "''") & "',?," & 0 & "," & _
                                        GetItemData(cmbPayMode) & ",'" & GetItemData(cmbMadeBy) _
                                        & "','" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "')"
            cmd.Parameters.Clear()
            ' CDbl is used here rather than AmountValue, so txtPaid must hold a number for the
            ' opening payment to be written.
            cmd.Parameters.AddWithValue("?", CDbl(txtPaid.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' A failure to insert the fee amount is discarded, and the treatment rows are still
            ' written.
            Try
                cmd.CommandText = "insert into inv_amounts(inv_id,inv_amount) values(" & inv_ID & _
                                ",'" & Replace(txtFees.Text, "'", "''") & "')"
                cmd.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            If Dr.IsClosed = False Then Dr.Close()
            ' Temp_Treate rows are stamped with the new id before the copy, so the copied
            ' inv_treatments rows belong to this invoice.
            cmd.CommandText = "Update Temp_Treate set inv_id=" & inv_ID
            cmd.ExecuteNonQuery()
            cmd.CommandText = "insert into inv_treatments(inv_id,inv_treatid,inv_qty,inv_price) select inv_id,inv_treatid,inv_qty,inv_price from Temp_Treate"
            cmd.ExecuteNonQuery()
            If Dr.IsClosed = False Then Dr.Close()

            MsgBox(" A new " & cmbScrType.Text & " wase saved successfully!", MsgBoxStyle.Information, msgTitle)
        End If
        Err.Clear()
        ' After either path the form is cleared, the grid is refreshed, and the locked controls
        ' are enabled again. Early exits skip this step.
        clearMe()
        gridView()
        TextBox1.Enabled = True
        cmbDoctor.Enabled = True
        dtpDate.Enabled = True
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text gives 0. Any other text goes through CDbl, which throws on
    ''' non-numeric input such as "abc".
    ''' </summary>
    Private Function AmountValue(ByVal text As String) As Double
        If Trim(text) = "" Then Return 0
        Return CDbl(text)
    End Function
End Class
