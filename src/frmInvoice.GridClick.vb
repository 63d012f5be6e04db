' Handles the invoice screen's actions: deleting an invoice, looking up a doctor's speciality and
' discount, and reloading treatments when insurance or speciality changes. It also keeps the paid,
' balance and status boxes in step, loads a clicked invoice row into the editing controls, and
' filters the invoices view by patient and doctor. The handlers share form-level fields (inv_ID,
' patientid, DocId, Discount, Balance, PayEdit) and flags (Loads, LoadOthers, Click, Clear) that
' decide whether a handler runs. Each block of database work calls State() before using cmd and
' Dr. Treatment lines are shown by DropTemp followed by LoadGredT, which rebinds GRDT from
' Temp_Treate.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' Nothing is deleted unless an invoice number is shown and the user answers Yes.
        If txtinvoice.Text = "" Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) <> MsgBoxResult.Yes Then Exit Sub
        State()
        ' The child rows in inv_amounts, inv_payments and inv_treatments go before the invoices
        ' row, all keyed by the inv_ID set by a grid click, so no child row is left pointing at a
        ' missing invoice.
        cmd.CommandText = "delete from inv_amounts where inv_id=" & inv_ID : cmd.ExecuteNonQuery()
        cmd.CommandText = "delete from inv_payments where inv_id=" & inv_ID : cmd.ExecuteNonQuery()
        cmd.CommandText = "delete from inv_treatments where inv_id=" & inv_ID : cmd.ExecuteNonQuery()
        cmd.CommandText = "delete from invoices where inv_id=" & inv_ID : cmd.ExecuteNonQuery()
        MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
        clearMe()

    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Index 1 of cmbDoctor opens frmDoctorStuff instead of choosing a doctor, and nothing else
        ' runs.
        If cmbDoctor.SelectedIndex = 1 Then frmDoctorStuff.Show() : Exit Sub
        ' The first change while Loads is True only resets the flag, so the next selection
        ' performs the lookup.
        If Loads = True Then Loads = False : Exit Sub 'this sub will not excute if the form is loading
        If patientid = 0 Then Exit Sub 'Selected Patient

        DocId = GetItemData(cmbDoctor, -1)
        ' If GetItemData yields Nothing, the handler stops before any query.
        If DocId = Nothing Then Exit Sub

        State()
        Sql = "SELECT EMPLOYEES.empId, DEPARTMENTS.dept_name FROM EMPLOYEES INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId where EMPLOYEES.empId=" & DocId
        cmd.CommandText = Sql
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader()
        Dr.Read()
        ' LoadOthers is cleared here and set to 1 by the speciality and insurance handlers before
        ' they reload treatments.
        LoadOthers = 0
        ' Setting the speciality text fires TxtSpeciality_TextChanged when the text differs, which
        ' reloads treatments and the temp grid.
        TxtSpeciality.Text = Dr.Item("dept_name")
        Dr.Close()
        'Load Price
        PnlPrice.Visible = False
        'Load Discount
        State()
        Sql = "SELECT * from Rights where empId=" & DocId
        cmd.CommandText = Sql
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader()
        ' A doctor with no Rights row gets Discount 0; otherwise emp_discount comes from the first
        ' row read.
        If Not Dr.HasRows Then Discount = 0 : Dr.Close() : Exit Sub
        Dr.Read()
        Discount = Dr.Item("emp_discount")
        Dr.Close()
    End Sub
    Private Sub cmbInsurance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInsurance.SelectedIndexChanged
        ' The handler does nothing without Access_Insurance, and during OnLoading it only forces
        ' the first entry.
        If Access_Insurance = False Then Exit Sub

        If OnLoading = True Then
            cmbInsurance.SelectedIndex = 0
            Exit Sub
        End If
        ' Without a speciality no doctor has been chosen, so there is nothing to reload.
        If Trim(TxtSpeciality.Text) = "" Then Exit Sub
        LoadOthers = 1  'avoid comboclick event when reload combo doctor
        ' The treatment list is reloaded first, then DropTemp and LoadGredT rebind GRDT from
        ' Temp_Treate.
        LoadTreatment()
        DropTemp()
        LoadGredT()
        ' Index 0 or "-None-" means no insurance, so the number box is blanked. Otherwise InsNum
        ' is shown, and cmbGroup returns to its first entry when it has more than two items.
        If cmbInsurance.SelectedIndex = 0 Or cmbInsurance.Text = "-None-" Then
            txtInsurance.Text = ""
        Else
            txtInsurance.Text = InsNum
            If cmbGroup.Items.Count > 2 Then cmbGroup.SelectedIndex = 0
        End If
        PnlPrice.Visible = False 'invisible the sheare Pannal
    End Sub
    Private Sub TxtSpeciality_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtSpeciality.TextChanged
        LoadOthers = 1  'avoid comboclick event when reload doctor combo
        LoadTreatment()
        DropTemp()
        LoadGredT()
        ' Fees are blanked because the treatment lines have just been reloaded.
        txtFees.Text = ""
    End Sub
    Private Sub txtPaid_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaid.TextChanged
        IsNumber(txtPaid)
        If txtPaid.Text = "" Or txtPaid.Text = "0" Then 'viewing balance in text box
            txtBalance.Text = txtNetFees.Text
            ' If the net fees text cannot be converted (for example when empty), Balance becomes
            ' 0. Writing 0 back to an empty txtPaid raises this handler once more, and that call
            ' takes the same branch.
            Try : Balance = txtNetFees.Text : Catch ex As Exception : Balance = 0 : End Try
            txtPaid.Text = 0
        Else
            ' Val reads non-numeric text as 0. Example: net fees 250 and paid 100 give a balance
            ' of 150 in both the box and Balance.
            txtBalance.Text = Val(txtNetFees.Text) - Val(txtPaid.Text)
            Balance = Val(txtNetFees.Text) - Val(txtPaid.Text)
        End If

        'To update the Status TEXT
        Select Case Val(txtPaid.Text)
            ' 0 And anything evaluates to 0, so this case matches whenever paid is 0.
            Case 0 And (txtFees.Text <> "" Or txtFees.Text <> "0")
                txtStatus.Text = "Unpaid"
            ' This case sits before the range cases so an exact match reads "paid". With fees 100:
            ' paid 100 is "paid", 40 is "Partially Paid", 150 is "Advance Paid" (fees here are net fees).
            Case Val(txtNetFees.Text)
                txtStatus.Text = "paid"
            Case Is <= Val(txtNetFees.Text)
                txtStatus.Text = "Partially Paid"
            Case Is >= Val(txtNetFees.Text)
                txtStatus.Text = "Advance Paid"
        End Select
    End Sub

    Private Sub cmdClear_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Clear is True only while clearMe runs.
        PaidApp = 0
        Clear = True
        clearMe()
        Clear = False
        Balance = 0
        TextBox1.Enabled = True
        cmbDoctor.Enabled = True
        dtpDate.Enabled = True
        ' Printing stays off until a row is clicked in gridViewInv, which enables it again.
        cmdPrintInvo.Enabled = False
        DropTemp()
        LoadGredT()
        ' PayEdit holds the paid amount captured by a grid click, so it is reset along with
        ' fload5.
        fload5 = 0
        PayEdit = 0
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
    End Sub
    Private Sub Label5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label5.Click
        ShowBalance()
    End Sub

    Private Sub gridViewInv_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewInv.CellClick
        ' Click is True only while the row is copied into controls, and it is reset on both the
        ' success and the error path.
        Click = True
        Inv = 0
        cmdPrintInvo.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
        Cursor = Cursors.WaitCursor
        Try
            With gridViewInv
                cmdSave.Enabled = False
                Dim ColumnCount = .Columns.Count
                Dim row As Short
                ' Cells are read by fixed position: 0 invoice number, 1 doctor, 2 TextBox1, 4
                ' fees, 5 discount, 7 and 8 payments, 9 inv_ID, 11 date, 12 notes, 13 pay mode, 17
                ' document type, 19 patient id, 22 balance, 23 net fees. Reordering the grid's
                ' columns changes what is loaded.
                row = CType(.CurrentCell.RowIndex, Int16)
                inv_ID = .Rows(row).Cells(9).Value.ToString()
                patientid = .Rows(row).Cells(19).Value
                TextBox1.Text = .Rows(row).Cells(2).Value.ToString()
                Panel2.Visible = False
                cmbDoctor.Text = .Rows(row).Cells(1).Value.ToString()
                Dim DocId As Integer = GetItemData(cmbDoctor, -1)
                txtinvoice.Text = .Rows(row).Cells(0).Value.ToString()
                dtpDate.Value = .Rows(row).Cells(11).Value
                ' A DBNull pay mode is treated as 0.
                SelectCombo(cmbPayMode, Val(IIf(IsDBNull(.Rows(row).Cells(13).Value), 0, .Rows(row).Cells(13).Value)), "")
                txtNotes.Text = .Rows(row).Cells(12).Value.ToString
                txtFees.Text = .Rows(row).Cells(4).Value.ToString
                txtNetFees.Text = .Rows(row).Cells(23).Value.ToString
                txtDiscount.Text = .Rows(row).Cells(5).Value.ToString
                Inv = .Rows(row).Cells(17).Value.ToString

                'total payment
                State()
                ' An open reader from an earlier query is closed before ExecuteScalar reuses cmd.
                If Not Dr.IsClosed Then Dr.Close()
                cmd.CommandText = "Select count(inv_pay_id) from inv_payments where inv_id= " & inv_ID
                Dim Pay As Integer = cmd.ExecuteScalar
                ' The paid box is editable only when the invoice has exactly one payment row; it
                ' is reopened at the end when paid shows 0.
                If Pay = 1 Then
                    txtPaid.Enabled = True
                Else
                    txtPaid.Enabled = False
                End If

                'Change the Type of print from Rowcell(17) value
                cmbScrType.Items.Clear()
                ' Inv values 0, 1 and 2 label the document Invoice, Quotation or Receipt. Inv also
                ' indexes cmbScrType, whose first three items follow that order; a value outside
                ' 0-2 makes the SelectedIndex assignment throw into the outer Catch.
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

                cmbScrType.Items.Add("Invoice")
                cmbScrType.Items.Add("Quotation")
                cmbScrType.Items.Add("Receipt")
                cmdSave.Enabled = False
                cmbScrType.SelectedIndex = Inv
                'txtPaid recieve: rowcells(7).value for the balance paid before + rowcells(8).value paid during this time
                Try
                    ' Example: cell 7 = 50 and cell 8 = 30 give paid 80, and DBNull counts as 0.
                    ' Setting txtPaid raises txtPaid_TextChanged_1, which recomputes balance and
                    ' status before the lines below overwrite them.
                    txtPaid.Text = (Val(IIf(IsDBNull(.Rows(row).Cells(7).Value), 0, .Rows(row).Cells(7).Value)) + Val(IIf(IsDBNull(.Rows(row).Cells(8).Value), 0, .Rows(row).Cells(8).Value))).ToString
                Catch ex As Exception


                End Try


                txtBalance.Text = .Rows(row).Cells(22).Value.ToString()
                txtFees.Text = .Rows(row).Cells(4).Value.ToString
                Try
                    ' Balance comes from cell 22, or 0 if that value cannot be converted.
                    Balance = .Rows(row).Cells(22).Value
                Catch ex As Exception
                    Balance = 0
                End Try
                ' Example: net fees 200 and paid 80 give a balance of 120. Because that is above
                ' 0, "Balance Payment" is added as a fourth type and Edit is enabled.
                If txtPaid.Text = "" Or txtPaid.Text = "0" Then
                    txtBalance.Text = txtNetFees.Text
                    Balance = txtNetFees.Text
                    txtPaid.Text = 0
                Else
                    txtBalance.Text = Val(txtNetFees.Text) - Val(txtPaid.Text)
                End If
                If Val(txtBalance.Text) > 0 Then
                    cmbScrType.Items.Add("Balance Payment")
                    cmdEdit.Enabled = True
                End If

                'To update the Status TEXT
                Select Case Val(txtPaid.Text)
                    ' Paid is compared with net fees here, as in the txtPaid handler.
                    Case 0 And (txtNetFees.Text <> "" Or txtNetFees.Text <> "0")
                        txtStatus.Text = "Unpaid"
                    Case Val(txtNetFees.Text)
                        txtStatus.Text = "paid"
                    Case Is < Val(txtNetFees.Text)
                        txtStatus.Text = "Partially Paid"
                    Case Is > Val(txtNetFees.Text)
                        txtStatus.Text = "Advance Paid"
                End Select
                State()
                DropTemp()
                Sql = "insert into Temp_Treate (inv_transid,inv_id,inv_treatid,inv_qty,inv_price,Amount) "
                ' The invoice's lines are copied into Temp_Treate after DropTemp, with Amount =
                ' qty × price (qty 2 at price 15 gives 30).
                Sql = Sql & "select inv_transid,inv_id,inv_treatid,inv_qty,inv_price,inv_qty*inv_price as amount from inv_treatments where inv_id=" & inv_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                LoadGredT()
                ' MyTempDt refers to the DataTable bound to GRDT.
                MyTempDt = CType(GRDT.DataSource, DataTable) 'Filling in the temp
            End With
        Catch ex As Exception
            ' On any error the message is shown, the form is cleared, and Edit, Delete and Print
            ' are disabled, so none of them acts on a half-loaded invoice.
            Cursor = Cursors.Default
            Click = False
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, msgTitle)
            clearMe()
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
            cmdPrintInvo.Enabled = False
            Exit Sub
        End Try
        Click = False
        Try
            PayEdit = CType(txtPaid.Text, Double)
            'payedit to hold the value of txtpaid to calculate the refund if the payment is changed
        Catch ex As Exception
            Cursor = Cursors.Default
            Click = False
            'TO PREVENT THE MYBALANCECAL AND PACEEDIT FROM CALCULATING THE REFUND IF WE CLICKING ON ROW CELL FROM GRID
        End Try
        ' Edit and Delete are enabled only after a successful load; Save stays disabled for a
        ' loaded invoice.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False

        Cursor = Cursors.Default
        If Me.txtPaid.Text = "0" Then
            txtPaid.Enabled = True
        End If
    End Sub
    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            txtSePatient.Text = ""
            ' Index 0 means all patients, so the filter keeps every row with a non-empty patname.
            ' Quotes are doubled so names containing apostrophes keep the RowFilter valid.
            If cmbSePatient2.SelectedIndex = 0 Then
                ds.Tables("invoices").DefaultView.RowFilter = "patname<>''"
                Exit Sub
            Else
                ds.Tables("invoices").DefaultView.RowFilter = "patname= '" & Replace(cmbSePatient2.Text, "'", "''") & "'"
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtSePatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbSePatient2.SelectedIndex = 0
        ' Typing resets the patient combo and filters by prefix, so "Sm" matches every patname
        ' starting with Sm.
        ds.Tables("invoices").DefaultView.RowFilter = "patname like '" & Replace(txtSePatient.Text, "'", "''") & "%'"
    End Sub
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' With no patient criteria the doctor filters alone. Otherwise the doctor is combined
            ' with the combo's exact name or the typed prefix. Doctor index 0 with patient
            ' criteria shows every row that has a patient name.
            If txtSePatient.Text = "" And cmbSePatient2.SelectedIndex = 0 Then
                If cmbSeDoctor.SelectedIndex <> 0 Then
                    ds.Tables("invoices").DefaultView.RowFilter = "Docname= '" & Replace(cmbSeDoctor.Text, "'", "''") & "'"
                Else
                    ds.Tables("invoices").DefaultView.RowFilter = "Docname<>''"
                End If
            Else
                If cmbSeDoctor.SelectedIndex <> 0 Then
                    If txtSePatient.Text = "" Then
                        ds.Tables("invoices").DefaultView.RowFilter = "Docname= '" & Replace(cmbSeDoctor.Text, "'", "''") & "' And patname= '" & Replace(cmbSePatient2.Text, "'", "''") & "'"
                    Else
                        ds.Tables("invoices").DefaultView.RowFilter = "Docname= '" & Replace(cmbSeDoctor.Text, "'", "''") & "' And patname like '" & Replace(txtSePatient.Text, "'", "''") & "%'"
                    End If
                Else
                    ds.Tables("invoices").DefaultView.RowFilter = "patname<>''"
                End If
            End If

        Catch ex As Exception
        End Try
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAmount.TextChanged

        IsNumber(TxtAmount)
        ' An empty amount becomes 0, and the total is price × amount (12.5 × 4 gives 50).
        If TxtAmount.Text = "" Then TxtAmount.Text = "0"
        TxtTotal.Text = Val(TxtPrice.Text) * Val(TxtAmount.Text)
    End Sub
    ''' <summary>
    ''' Joins Temp_Treate to Treatments and Products; the name column uses the treatment name when
    ''' Charge_Id is 0, otherwise the product's item name.
    ''' </summary>
    Private Sub LoadGredT() ' Temp Treate table on invoice
        State()
        Sql = "SELECT Temp_Treate.Selected, Temp_Treate.inv_transid, Temp_Treate.inv_id, Temp_Treate.inv_treatid, "
        Sql = Sql & " IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name) AS name, Temp_Treate.inv_qty, Temp_Treate.inv_price, Temp_Treate.ID, Temp_Treate.Amount"
        Sql = Sql & " FROM (Temp_Treate LEFT JOIN Treatments ON Temp_Treate.inv_treatid = Treatments.treatId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id"
        cmd.CommandText = Sql
        ' The old table is removed from dbs before ConnectSQL refills it, so GRDT binds to fresh
        ' rows.
        If dbs.Tables.Contains("Temp_Treate") = True Then dbs.Tables.Remove("Temp_Treate")
        ConnectSQL(cmdSQL, adSQL, SQLT, "Temp_Treate", Sql)
        GRDT.DataSource = dbs.Tables("Temp_Treate")
        GRDT.Columns(0).Width = 45
        ' Columns are addressed by position: 0-3 and 7 are hidden, 4-6 and 8 are shown.
        GRDT.Columns(0).Visible = False
        GRDT.Columns(1).Visible = False
        GRDT.Columns(2).Visible = False
        GRDT.Columns(3).Visible = False

        GRDT.Columns(4).HeaderText = "Charge"
        GRDT.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
        GRDT.Columns(5).HeaderText = "Quantity"
        GRDT.Columns(5).Width = 50
        GRDT.Columns(6).HeaderText = "Price"
        GRDT.Columns(6).Width = 60
        GRDT.Columns(7).Visible = False
        GRDT.Columns(7).Width = 70
        GRDT.Columns(8).HeaderText = "Total"
        GRDT.Columns(8).Width = 70
        Try
            ' A negative quantity in column 5 colours every cell of its row red on AliceBlue; for
            ' example, qty -1 marks the whole line. Errors in this loop are ignored.
            For i As Integer = 0 To GRDT.RowCount - 1
                ' Check the value of the integer column
                If GRDT(5, i).Value < 0 Then
                    GRDT(5, i).Style.ForeColor = Color.Red
                    GRDT(5, i).Style.BackColor = Color.AliceBlue
                    Dim c As Object = GRDT(5, i).ColumnIndex, r As Object = GRDT(5, i).RowIndex
                    For w As Object = 0 To GRDT.ColumnCount - 1
                        GRDT.Item(w, r).Style.ForeColor = Color.Red
                        GRDT.Item(w, r).Style.BackColor = Color.AliceBlue
                    Next
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Sub CmbTreat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTreat.SelectedIndexChanged
        Try
            ' ATPrice is indexed by the combo position, so it must follow CmbTreat's item order;
            ' an index it lacks leaves the price empty.
            TxtPrice.Text = ATPrice(CmbTreat.SelectedIndex)
        Catch ex As Exception
            TxtPrice.Text = ""
        End Try
    End Sub

End Class
