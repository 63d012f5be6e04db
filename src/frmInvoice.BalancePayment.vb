' Drives the invoice form's line-item entry, document-type switching and payment summaries against
' a shared database command. AddAll_Click writes every listed treatment into TeMP_Treate, then
' reloads the grid and takes the fee total from that table. The two screen-type combos hand
' control back and forth: cmbScrType checks the allowed conversions using Inv, inv_ID and
' cmdSave.Enabled and may open the balance-payment group, while cmbScrTypeB restores the normal
' view and resets cmbScrType. The handlers share Sql, cmd, Dr, ds and ad, so each reader must be
' closed before the command is reused.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub AddAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddAll.Click
        ' A count of 2 is treated the same as an empty list, because position 0 of the combo is
        ' skipped in the loop below and holds no treatment.
        If CmbTreat.Items.Count = 2 Or CmbTreat.Items.Count = 0 Then
            MsgBox("No Items Found!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
            Exit Sub
        End If
        State()
        ' The text is compared exactly, so only the literal "0" is refused here.
        If TxtAmount.Text = "0" Then
            MsgBox("Please Enter the Amount First!!!", MsgBoxStyle.Information, Clinic)
            TxtAmount.Focus()
            Exit Sub
        End If
        If txtFees.Text = "" Then
            txtFees.Text = "0"
        End If
        ' ATreatId, APrice and ATPrice are read by the same index j, so they must stay aligned
        ' with the combo's item positions.
        For j As Integer = 0 To CmbTreat.Items.Count - 1
            If j = 0 Then
                Continue For
            End If
            Dim Amount As Double = 0
            Dim q As Integer = 0
            Dim id As Integer = 0
            Dim n As Boolean
            Sql = "Select * from TeMP_Treate where inv_treatid=" & ATreatId(j)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            ' A missing row means the treatment is new to the temp table, and n marks an insert.
            ' An existing row is merged instead. For example, a row with qty 3 and Amount 100,
            ' with TxtAmount "2" and a price of 50, becomes qty 5 and Amount 200.
            If Dr.HasRows = False Then
                n = True
                Amount = Val(TxtAmount.Text) * APrice.Item(j)
            Else
                Dr.Read()
                id = Dr("id")
                q = Dr("inv_qty")
                q += Val(TxtAmount.Text)
                Amount = Dr("Amount")
                ' The Click flag chooses the price list for the whole pass, with ATPrice when set
                ' and APrice otherwise. The same choice is repeated in the insert and update
                ' branches below.
                If Click = True Then
                    Amount += Val(TxtAmount.Text) * ATPrice.Item(j)
                Else
                    Amount += Val(TxtAmount.Text) * APrice.Item(j)
                End If
                n = False
                inv_ID = Dr("inv_id")
            End If
            ' The reader is closed here because the same command runs the scalar query and the
            ' insert or update that follow.
            Dr.Close()
            If Click = True Then
                If n = True Then
                    Try
                        Sql = "Select max(inv_id) from invoices"
                        cmd.CommandText = Sql
                        ' A new line takes the next number after the highest inv_id in invoices.
                        ' If the scalar cannot be converted, CreateInv rebuilds the table, and
                        ' numbering starts again at 0 + 1 = 1.
                        inv_ID = cmd.ExecuteScalar
                    Catch ex2 As InvalidCastException
                        CreateInv()
                        inv_ID = 0
                    End Try
                    inv_ID = inv_ID + 1
                    ' The quantity goes in as a quoted literal with its single quotes doubled. The
                    ' amount is quantity times price, worked out in code.
                    Sql = "Insert Into TeMP_Treate(inv_id,inv_treatid,inv_qty,inv_price,Amount) values(" & inv_ID & "," & ATreatId(j) & ",'" & Replace(TxtAmount.Text, "'", "''") & "'," & ATPrice.Item(j) & "," & Val(TxtAmount.Text) * ATPrice.Item(j) & ")"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Else
                    ' Updates are keyed by the row's own Id, which was read above, not by the
                    ' treatment id.
                    Sql = "Update TeMP_Treate set inv_qty=" & q & ",inv_price=" & ATPrice.Item(j) & ",Amount= " & Amount & " where Id=" & id
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If
            Else
                If n = True Then
                    Try
                        Sql = "Select max(inv_id) from invoices"
                        cmd.CommandText = Sql
                        inv_ID = cmd.ExecuteScalar
                    Catch ex2 As InvalidCastException
                        CreateInv()
                        inv_ID = 0
                    End Try
                    inv_ID = inv_ID + 1
                    Sql = "Insert Into TeMP_Treate(inv_id,inv_treatid,inv_qty,inv_price,Amount) values(" & inv_ID & "," & ATreatId(j) & ",'" & Replace(TxtAmount.Text, "'", "''") & "'," & APrice.Item(j) & "," & Val(TxtAmount.Text) * APrice.Item(j) & ")"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Else
                    Sql = "Update TeMP_Treate set inv_qty=" & q & ",inv_price=" & APrice.Item(j) & ",Amount= " & Amount & " where Id=" & id
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If
            End If
            If txtFees.Text = "" Then
                txtFees.Text = "0"
            End If
            ' The running fee always uses ATPrice whatever Click holds, but the total set after
            ' the loop replaces this value.
            txtFees.Text = Val(txtFees.Text) + Val(TxtAmount.Text) * ATPrice.Item(j)
        Next
        LoadGredT()
        ' The entry fields are reset to a quantity of 1 and zero price and total, ready for the
        ' next entry.
        TxtAmount.Text = "1"
        TxtPrice.Text = "0"
        TxtTotal.Text = "0"
        State()
        Sql = "Select Sum(Amount) from TeMP_Treate"
        cmd.CommandText = Sql
        ' The displayed fee ends up as the sum of every Amount in TeMP_Treate, not only the rows
        ' added in this pass.
        txtFees.Text = cmd.ExecuteScalar
    End Sub

    ''' <summary>
    ''' Drops the Invoices table and creates it again with an Identity primary key and the full
    ''' column set. This leaves the table empty, so the next max(inv_id) query starts from nothing.
    ''' </summary>
    Private Sub CreateInv()
        State()
        Sql = "Drop Table Invoices"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "Create Table Invoices(inv_id Identity PRIMARY KEY, inv_number varchar(50), inv_patientid integer,inv_doctorid integer, inv_gropid integer, inv_insid integer, inv_date date, inv_modeid integer, inv_madeby integer, inv_discount double, inv_paid double, inv_ins_paid integer, inv_notes varchar(255), inv_status integer, inv_datecreated date,inv_datemodified date,Inv_Inv byte,Inv_Paid_App integer,Inv_Balance Double,Inv_NetTotal Double,Inv_Tax1Val Double,Inv_Tax2Val Double)"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
    End Sub


    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The From date must be strictly earlier than the To date; equal dates are refused.
        If dtpFrom.Value >= dtpTo.Value Then
            MsgBox("Please select Date From Less Than Date To!", MsgBoxStyle.Exclamation, Clinic)
            dtpFrom.Focus()
        Else
            Dim gg As String
            gg = "SELECT invoices.inv_number, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS " & _
                 "DocName, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+" & _
                 "PATIENT_DETAILS.patient_lastname AS PatName, inv_amounts.inv_amount, " & _
                 "invoices.inv_discount, (inv_amounts.inv_amount-((inv_amounts.inv_amount*invoices.inv_discount)/100)) " & _
                 "AS NetFees, inv_payments.inv_pay_pat, inv_payments.inv_pay_ins, invoices.inv_id," & _
                 "(NetFees -( inv_payments.inv_pay_pat+ inv_payments.inv_pay_ins)) as Balance," & _
                 "invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, invoices.inv_madeby, " & _
                 "EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as empname, invoices.inv_insid " & _
                 "FROM (((invoices LEFT JOIN EMPLOYEES ON invoices.inv_doctorid = EMPLOYEES.empId)" & _
                 " LEFT JOIN PATIENT_DETAILS ON invoices.inv_patientid = PATIENT_DETAILS.patientId)" & _
                 " LEFT JOIN inv_amounts ON invoices.inv_id = inv_amounts.inv_id)" & _
                 " LEFT JOIN inv_payments ON invoices.inv_id = inv_payments.inv_id where "
            If cmbSePatient2.SelectedIndex <> 0 Then
                gg += ""
            Else

            End If
        End If
    End Sub

    Private Sub cmbScrType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScrType.SelectedIndexChanged
        ' Indices match the items Invoice, Quotation, Receipt and Balance Payment. While cmdSave
        ' is enabled, Receipt and Balance Payment are refused and the combo goes back to Invoice.
        If cmbScrType.SelectedIndex = 2 And cmdSave.Enabled Then
            MsgBox("You cannot make a new Reciept without making it's Invoice!", MsgBoxStyle.Information, Clinic)
            ' Setting SelectedIndex inside this handler raises SelectedIndexChanged again, so the
            ' handler runs once more for index 0.
            cmbScrType.SelectedIndex = 0
            Exit Sub
        ElseIf cmbScrType.SelectedIndex = 3 And cmdSave.Enabled Then
            MsgBox("Please Select The Record You want to pay for!", MsgBoxStyle.Information, Clinic)
            cmbScrType.SelectedIndex = 0
            Exit Sub
        End If
        ' Balance payment is refused for a quotation (Inv 1), for a receipt (Inv 2), and when the
        ' shown balance is exactly "0". In each case the combo moves back to the record's own
        ' type.
        If cmbScrType.SelectedIndex = 3 Then
            If Inv = 1 Then
                cmbScrType.SelectedIndex = 1
                Exit Sub
            ElseIf Inv = 2 Then
                MsgBox("Balance now is (0), No payment needed", MsgBoxStyle.Information, Clinic)
                cmbScrType.SelectedIndex = Inv
                Exit Sub
            ElseIf txtBalance.Text = "0" Then
                MsgBox("Balance now is (0), No payment needed", MsgBoxStyle.Information, Clinic)
                cmbScrType.SelectedIndex = Inv
                Exit Sub
            End If
            ' The balance group takes GroupBox4's place on screen by copying its location.
            GrpBalance.Visible = True
            GroupBox4.Visible = False
            Dim p As Point
            p.Y = GroupBox4.Location.Y
            p.X = GroupBox4.Location.X
            GrpBalance.Location = p
            cmbScrTypeB.Items.Clear()
            Select Case Inv
                Case 0
                    Label7.Text = "Invoice"
                    cmdPrintInvo.Text = "Print Invoice"
                Case 1
                    Label7.Text = "Qoutation"
                    cmdPrintInvo.Text = "Print Qoutation"
                Case 2
                    Label7.Text = "Receipt"
                    cmdPrintInvo.Text = "Print Receipt"
            End Select
            ' The list is rebuilt after Clear, so index 3 is always "Balance Payment" here.
            cmbScrTypeB.Items.Add("Invoice")
            cmbScrTypeB.Items.Add("Quotation")
            cmbScrTypeB.Items.Add("Receipt")
            cmbScrTypeB.Items.Add("Balance Payment")
            ' Type is set to 3 before the combo is changed. The cmbScrTypeB handler then sees Type
            ' 3 with "Balance Payment" selected and leaves the view alone.
            Type = 3
            cmbScrTypeB.SelectedIndex = 3
            TxtInv.Text = txtBalance.Text
            ' TxtInv ends up holding Balance, and its TextChanged handler works out the balance
            ' fields from it.
            TxtInv.Text = Balance
            TxtBalanceB.Text = txtBalance.Text
            PnlPay.Visible = False
        Else
            ' A receipt can be made from a saved invoice only when Balance is not above zero.
            ' Otherwise the combo goes back to Invoice.
            If Inv = 0 And cmdSave.Enabled = False And cmbScrType.SelectedIndex = 2 Then
                If Balance > 0 Then
                    MsgBox("Balnance is " & txtStatus.Text & ", System cannot make Reciept", MsgBoxStyle.Critical, Clinic)
                    cmbScrType.SelectedIndex = 0
                End If
            End If
            Select Case cmbScrType.SelectedIndex
                Case 0
                    Label7.Text = "Invoice"
                    cmdPrintInvo.Text = "Print Invoice"
                Case 1
                    Label7.Text = "Qoutation"
                    cmdPrintInvo.Text = "Print Qoutation"
                Case 2
                    Label7.Text = "Receipt"
                    cmdPrintInvo.Text = "Print Receipt"
            End Select
            ' A saved invoice (Inv 0) cannot become a quotation, and a saved quotation (Inv 1,
            ' with a nonzero inv_ID) cannot become a receipt. Turning a saved quotation into an
            ' invoice enables txtPaid.
            If Inv = 0 And cmdSave.Enabled = False Then
                If cmbScrType.SelectedIndex = 1 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    cmbScrType.SelectedIndex = 0
                    Exit Sub
                End If
            End If
            GrpBalance.Visible = False
            GroupBox4.Visible = True
            If Inv = 0 And inv_ID <> 0 And cmdSave.Enabled = False Then
                If cmbScrType.SelectedIndex = 1 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    cmbScrType.SelectedIndex = 0
                    Exit Sub
                End If
            ElseIf Inv = 1 And inv_ID <> 0 And cmdSave.Enabled = False Then
                If cmbScrType.SelectedIndex = 2 Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    cmbScrType.SelectedIndex = 1
                    Exit Sub
                ElseIf cmbScrType.SelectedIndex = 0 Then
                    txtPaid.Enabled = True
                End If
            End If
        End If
        ' A quotation hides the paid and balance fields, and every other type shows them again.
        If cmbScrType.SelectedIndex = 1 Then
            txtPaid.Visible = False
            Label5.Visible = False
            txtBalance.Visible = False
            Label21.Visible = False
            Label22.Visible = False
        Else
            txtPaid.Visible = True
            Label5.Visible = True
            txtBalance.Visible = True
            Label21.Visible = True
            Label22.Visible = True
        End If
        If cmdSave.Enabled = False Then
            ' For a saved invoice or quotation shown as a receipt, paid and discount are locked.
            If (Inv = 0 Or Inv = 1) And cmbScrType.SelectedIndex = 2 Then
                txtPaid.Enabled = False
                txtDiscount.Enabled = False
            ElseIf Inv = 1 And inv_ID <> 0 And cmdSave.Enabled = False Then
                If cmbScrType.SelectedIndex = 0 Then
                    txtPaid.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub PriceInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceInfo.Click
        ' Each click flips the price panel between shown and hidden.
        If PnlPrice.Visible = True Then
            PnlPrice.Visible = False
        Else
            PnlPrice.Visible = True
        End If
    End Sub

    Private Sub cmbScrTypeB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbScrTypeB.SelectedIndexChanged
        ' This runs whenever the selection leaves Balance Payment or Type is not 3. It restores
        ' the normal group, refuses conversions of saved receipts and quotations, and finally sets
        ' cmbScrType to Inv, which raises that combo's handler.
        If Type <> 3 Or cmbScrTypeB.SelectedItem <> "Balance Payment" Then
            GrpBalance.Visible = False
            GroupBox4.Visible = True
            If Inv = 2 Then
                If (cmbScrType.SelectedIndex = 0 Or cmbScrType.SelectedIndex = 1) And cmdSave.Enabled = False Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    cmbScrType.SelectedIndex = 2
                    Exit Sub
                End If
            ElseIf Inv = 1 Then
                If cmbScrType.SelectedIndex = 0 And inv_ID <> 0 And cmdSave.Enabled = False Then
                    MsgBox("Invalid Conversion!", MsgBoxStyle.Critical, Clinic)
                    cmbScrType.SelectedIndex = 1
                    Exit Sub
                End If
            End If
            cmbScrType.SelectedIndex = Inv
        End If
    End Sub

    Private Sub TxtInsPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInsPaid.TextChanged
        ' The balance is invoice minus insurance paid minus patient paid, with non-numeric text
        ' read as 0 by Val. For example, 500 - 200 - 100 gives 200, and that value is copied to
        ' the main balance box.
        TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtInsPaid.Text) - Val(TxtPpaid.Text)
        txtBalance.Text = TxtBalanceB.Text
    End Sub

    Private Sub TxtPpaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPpaid.TextChanged
        ' Same calculation as the insurance handler, so an edit to any of the three inputs updates
        ' both balance boxes.
        TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtInsPaid.Text) - Val(TxtPpaid.Text)
        txtBalance.Text = TxtBalanceB.Text
    End Sub

    Private Sub TxtInv_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtInv.TextChanged
        ' Also runs when cmbScrType loads Balance into TxtInv, which starts the balance boxes from
        ' the current balance.
        TxtBalanceB.Text = Val(TxtInv.Text) - Val(TxtInsPaid.Text) - Val(TxtPpaid.Text)
        txtBalance.Text = TxtBalanceB.Text
    End Sub

    Private Sub CmdSearch_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        ' The search button hands the work to gridView.
        gridView()
    End Sub

    Private Sub cmbpinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpinvoice.SelectedIndexChanged
        lblptype.Text = ""
        lblptype.Visible = False
        Dim invId As Integer
        Dim paidamount As Double
        Dim invoices As ArrayList
        Dim p1 As String = "("
        ' The "Paid" table is removed before Fill so rows from the last selection do not pile up
        ' in the dataset.
        If ds.Tables.Contains("Paid") = True Then
            ds.Tables.Remove("Paid")
        End If
        If Dr.IsClosed = False Then
            Dr.Close()
        End If
        ' An id of 0 means no single invoice is chosen, so payments are gathered for all of the
        ' patient's invoices.
        invId = GetItemData(cmbpinvoice, -1)
        If invId <> 0 Then
            Sql = "SELECT * from inv_payments where inv_id = " & invId
        Else
            State()
            Sql = "Select * from Invoices where inv_patientid=" & patientid
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            invoices = New ArrayList
            While Dr.Read
                invoices.Add(Dr("inv_id"))
            End While
            Dr.Close()
            ' The ids are joined into an IN list. For example, ids 4 and 7 give "(4,7)" once the
            ' trailing comma is cut. With no invoices, "(0)" stands in for "()", which would not
            ' be valid SQL.
            For i As Object = 0 To invoices.Count - 1
                p1 = p1 & invoices(i) & ","
            Next
            If p1.EndsWith(",") Then
                p1 = p1.Substring(0, p1.Length - 1)
            End If
            p1 += ")"
            If p1 = "()" Then
                p1 = "(0)"
            End If

            Sql = "SELECT * from inv_payments where inv_id in " & p1
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Paid")
        GrdPay.DataSource = Nothing
        GrdPay.DataSource = ds.Tables("Paid")
        GrdPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Columns are set up by position, so the grid relies on inv_payments keeping at least ten
        ' columns in this order, with date, notes and paid in positions 2 to 4.
        With GrdPay
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderText = "Date"
            .Columns(2).DefaultCellStyle.Format = "D"
            .Columns(3).HeaderText = "Notes"
            .Columns(4).HeaderText = "Paid"
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
        End With
        ' The total due is the sum of Inv_NetTotal over the same invoice set used for the payments
        ' grid.
        If invId = 0 Then
            Sql = "SELECT sum(Inv_NetTotal) as Total from invoices where inv_id in " & p1

        Else
            Sql = "SELECT sum(Inv_NetTotal) as Total from invoices where inv_id = " & invId

        End If
        State()
        If Dr.IsClosed = False Then
            Dr.Close()
        End If
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.HasRows = False Then
            lblPamount.Text = "0"
            Exit Sub
        End If
        Dr.Read()

        ' When the sum is null and cannot be put into the label, the catch shows "0" instead.
        Try
            lblPamount.Text = Dr("total")

        Catch ex As Exception
            lblPamount.Text = "0"
        End Try

        ' The amount paid adds the patient and insurance sums over the same invoice set.
        If invId = 0 Then
            Sql = "SELECT sum(inv_pay_pat) + sum(inv_pay_ins) as Total from inv_payments where inv_id in " & p1
        Else
            Sql = "SELECT sum(inv_pay_pat) + sum(inv_pay_ins) as Total from inv_payments where inv_id = " & invId
        End If
        State()
        If Dr.IsClosed = False Then
            Dr.Close()
        End If
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        If Dr.HasRows = False Then
            lblPamount.Text = "0"
            Exit Sub
        End If
        Dr.Read()
        Try
            lblppaid.Text = Dr("total")
        Catch ex As Exception
            lblppaid.Text = "0"
        End Try
    End Sub

    ''' <summary>
    ''' Handles changes to either label. Putting "0" into an empty label raises this event again,
    ''' and the second pass then works with numbers.
    ''' </summary>
    Private Sub lblppaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblppaid.TextChanged, lblPamount.TextChanged
        lblptype.Visible = True
        If lblPamount.Text = "" Then
            lblPamount.Text = "0"
        End If
        If lblppaid.Text = "" Then
            lblppaid.Text = "0"
        End If
        ' The balance is the amount due minus the amount paid. Status is checked in order: 0 paid
        ' is "Unpaid" even when nothing is due. Otherwise, with 300 due, 300 gives "paid", 100
        ' gives "Partially Paid" and 400 gives "Advance Paid".
        lblpBalance.Text = Val(lblPamount.Text) - Val(lblppaid.Text)
        Dim ff As Double = Val(lblppaid.Text)
        If ff = 0 Then
            lblptype.Text = "Unpaid"
        ElseIf ff = Val(lblPamount.Text) Then
            lblptype.Text = "paid"
        ElseIf ff <= Val(lblPamount.Text) Then
            lblptype.Text = "Partially Paid"
        ElseIf ff >= Val(lblPamount.Text) Then
            lblptype.Text = "Advance Paid"
        End If
    End Sub

End Class
