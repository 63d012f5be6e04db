' Saves a new invoice from the form's fields and then resets the form. cmdSave_Click runs the form
' validation, the module-access check, the trial record cap and a chain of required-field checks.
' It then inserts the invoices row and reads its inv_id back by invoice number. That id keys a
' payment row, an amounts row, the treatment lines copied from Temp_Treate and the per-treatment
' stock changes. Every query shares the form-level cmd and Dr, so each reader is closed before the
' next command runs, and clearMe then restores defaults and the next invoice number.
Imports Microsoft.VisualBasic
Imports System
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Diagnostics

Partial Public Class frmInvoice

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim Validated As Boolean = True, Type As Byte  'Saving invoice details
        ' Validated is overwritten by TextValidation, and a False result ends the save before
        ' anything is written.
        Validated = TextValidation(Me)
        If Validated = False Then Exit Sub

        ' Without invoice module access the save always stops; answering Yes only tries to open
        ' the purchase page in the default browser, and a failure there just shows a message.
        If MoSch.Access_Invoices = False Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-vendor.example/Purchase_Orders_Software.asp")

                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)

                End Try
            Else

            End If
            Exit Sub
        End If

        Dim TrNo As Integer

        ' In trial mode all Invoices rows are counted first; at 10 or more the save stops
        ' whichever button is chosen.
        If MoSch.ISTrial = True Then
            State()
            cmd.CommandText = "Select Count(inv_id) from Invoices"
            TrNo = cmd.ExecuteScalar
            If TrNo >= 10 Then
                If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                    Try
                        System.Diagnostics.Process.Start("http://www.software-vendor.example/Purchase_Orders_Software.asp")

                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)

                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If

            End If


        End If


        ' The checks form one ElseIf chain, so each click flags only the first empty field, and
        ' the insert runs only in the final Else. Index 0 of each combo counts as no selection.
        ' Example: with both doctor and fees empty, only cmbDoctor gets the error marker.
        Out = False
        If patientid = 0 Then
            Err.SetError(TextBox1, "Cannot leave this Field blank")
            Out = True

        ElseIf cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Out = True

        ElseIf txtinvoice.Text = "" Then
            Err.SetError(txtinvoice, "Cannot leave this Field blank")
            Out = True

        ElseIf cmbMadeBy.SelectedIndex = 0 Then
            Err.SetError(cmbMadeBy, "Cannot leave this Field blank")
            Out = True

        ElseIf cmbPayMode.SelectedIndex = 0 Then
            Err.SetError(cmbPayMode, "Cannot leave this Field blank")
            Out = True

        ElseIf txtFees.Text = "" Then
            Err.SetError(txtFees, "Cannot leave this Field blank")

        ElseIf txtNetFees.Text = "" Then
            Err.SetError(txtNetFees, "Cannot leave this Field blank")
            Out = True

        ElseIf txtBalance.Text = "" Then
            Err.SetError(txtBalance, "Cannot leave this Field blank")
            Out = True

        ElseIf Out = True Then
            Out = False

        Else

            ' An empty discount is written back to the textbox as "0" before the insert.
            If txtDiscount.Text = "" Then
                txtDiscount.Text = "0"

            End If
            Type = 0

            ' The checks run in order, as CalInvoices sets the status: a zero balance is Paid (1), a
            ' negative one Advance Paid (4), one equal to the net fees Unpaid (3), any other
            ' Partially Paid (2).
            If Val(txtBalance.Text) = 0 Then
                Type = 1
            ElseIf Val(txtBalance.Text) < 0 Then
                Type = 4
            ElseIf Val(Replace(txtBalance.Text, ",", "")) = Val(Replace(txtNetFees.Text, ",", "")) Then
                Type = 3
            Else
                Type = 2
            End If

            ' Text values are concatenated with single quotes doubled, and four ? placeholders
            ' take the money fields. OleDb binds placeholders by position, so the AddWithValue
            ' calls must keep the order discount, paid, balance, net total. inv_insid and
            ' inv_gropid are written as 0, inv_inv takes the cmbScrType index, and both the
            ' created and modified dates are today.
            cmd.CommandText = "insert into invoices(inv_number,inv_patientid,inv_doctorid,inv_insid,inv_gropid,inv_date,inv_modeid,inv_madeby," & _
            "inv_discount,inv_paid,inv_notes,inv_status,inv_datecreated,inv_datemodified,inv_inv,Inv_Paid_App,Inv_Balance,Inv_NetTotal,Inv_Tax1Val,Inv_Tax2Val) values('" & _
            Replace(txtinvoice.Text, "'", "''") & "'," & patientid & "," & GetItemData(cmbDoctor, -1) & _
            ",0,0,'" & Format(dtpDate.Value, LocalFormat) & "'," & GetItemData(cmbPayMode, -1) & "," & GetItemData(cmbMadeBy, -1) & "," & _
            "?,?,'" & Replace(txtNotes.Text, "'", "''") & "'" & "," & Type & "," _
            & "'" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "'," & cmbScrType.SelectedIndex & "," & PaidApp & ",?" & _
                                                  ",?," & Tax1Val & "," & Tax2Val & ")"
            ' Clearing first drops any parameters left on the shared cmd by an earlier command.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@inv_discount", NumericValue(txtDiscount.Text))
            cmd.Parameters.AddWithValue("@inv_paid", NumericValue(txtPaid.Text))
            cmd.Parameters.AddWithValue("@Inv_Balance", NumericValue(txtBalance.Text))
            cmd.Parameters.AddWithValue("@Inv_NetTotal", NumericValue(txtNetFees.Text))

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            State()
            If Not Dr.IsClosed Then Dr.Close()
            ' The new row's id is found again by its invoice number, and the first row read is
            ' taken, so this relies on the number matching a single invoice.
            cmd.CommandText = "select inv_id from invoices where inv_number='" & Replace(txtinvoice.Text, "'", "''") & "'"
            Dr = cmd.ExecuteReader
            Dr.Read()
            inv_ID = Dr("inv_id")
            If Not Dr.IsClosed Then Dr.Close()

            ' Index 1 is "Quotation" in the list clearMe builds, so quotations get no payment row.
            ' Every other type records txtPaid as the patient payment, with 0 for the insurance
            ' part.
            If cmbScrType.SelectedIndex <> 1 Then
                cmd.CommandText = "insert into inv_payments(inv_id,inv_pay_date,inv_pay_notes,inv_pay_pat,inv_pay_ins,inv_pay_modeid,inv_pay_madebyid,inv_pay_date_created,inv_pay_date_modified)" & _
                " values(" & inv_ID & ",'" & Format(dtpDate.Value, LocalFormat) & "','" & Replace(txtNotes.Text, "'", "''") & "',?,0" & "," & GetItemData(cmbPayMode, -1) & ",'" & _
                GetItemData(cmbMadeBy, -1) & "'" & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(Date.Today, LocalFormat) & "')"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@inv_pay_pat", NumericValue(txtPaid.Text))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                If Not Dr.IsClosed Then Dr.Close()
            End If


            ' The fees text is stored as a quoted string, not parsed.
            cmd.CommandText = "insert into inv_amounts(inv_id,inv_amount) values(" & inv_ID & ",'" & Replace(txtFees.Text, "'", "''") & "')"
            cmd.ExecuteNonQuery()
            If Not Dr.IsClosed Then Dr.Close()


            ' Every Temp_Treate row is stamped with the new id, with no filter, and the whole
            ' table is then copied into inv_treatments. The temp table must therefore hold only
            ' this invoice's lines.
            cmd.CommandText = "Update Temp_Treate set inv_id=" & inv_ID
            cmd.ExecuteNonQuery()

            cmd.CommandText = "insert into inv_treatments(inv_id,inv_treatid,inv_qty,inv_price) select inv_id,inv_treatid,inv_qty,inv_price from Temp_Treate"
            cmd.ExecuteNonQuery()

            If Not Dr.IsClosed Then Dr.Close()

            ' One pass runs per distinct treatment id in grid column 3. DoneIds skips repeats
            ' because the quantity is already summed over all Temp_Treate rows for that treatment.
            ' Example: two rows for treatment 7 with quantities 2 and 3 give TreqQty 5, handled
            ' once.
            Dim StrqRow As DataGridViewRow
            Dim DoneIds As New System.Collections.Generic.List(Of String)
            For Each StrqRow In GRDT.Rows
                Dim S_Id As Object, TreqQty As Integer
                S_Id = StrqRow.Cells(3).Value
                If DoneIds.Contains(Convert.ToString(S_Id)) Then Continue For
                DoneIds.Add(Convert.ToString(S_Id))
                cmd.CommandText = "Select * from Temp_Treate where inv_treatid=" & S_Id
                Dr = cmd.ExecuteReader
                TreqQty = 0

                While Dr.Read()
                    ' A null quantity counts as 0 in the sum.
                    TreqQty = TreqQty + IIf(IsDBNull(Dr("inv_qty")), 0, Dr("inv_qty"))

                End While
                Dr.Close()

                Dim Treq, TreqId, pqty, reqId As Integer
                Dim tot As Object
                Treq = 0
                ' TreqId keeps the same total and is written below as Dispense_Qty.
                TreqId = TreqQty

                Dim DQuery As Boolean = True

                reqId = 0

                ' The treatment's Product_Id decides whether stock moves at all. A missing
                ' treatment row, a null Product_Id or a 0 leaves reqId at 0, and no stock change
                ' is made.
                Sql = "Select * from Treatments where treatId = " & S_Id
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    reqId = IIf(IsDBNull(Dr("Product_Id")), 0, Dr("Product_Id"))
                End If
                Dr.Close()

                If reqId = 0 Then DQuery = False

                If DQuery = True Then
                    Sql = "Select * From Products Where Product_Id=" & reqId
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then
                        pqty = IIf(IsDBNull(Dr("Quantity")), 0, Dr("Quantity"))
                    End If
                    Dr.Close()

                    ' The product's quantity is lowered by the total used. Example: 20 on hand and
                    ' 5 dispensed leaves 15.
                    Sql = "Update Products Set Quantity =  " & pqty - TreqQty & " where Product_Id=" & reqId
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' tot is computed from the existing stock row for this invoice and product:
                    ' opening plus purchased plus dispense returns, minus dispensed and purchase
                    ' returns. When several rows match, the last one read sets it.
                    Sql = " Select * from stock where Dispense_Id=" & inv_ID & " and Product_Id=" & reqId
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    While Dr.Read()
                        Dim op, pu, dis, pur, dir
                        op = Dr("Opening_Stock")
                        pu = Dr("Purchase_Qty")
                        dis = Dr("Dispense_Qty")
                        pur = Dr("Purchase_Return")
                        dir = Dr("Dispense_Return")
                        tot = op + pu + dir - dis - pur

                    End While
                    Dr.Close()

                    If Not Dr.IsClosed Then Dr.Close()
                    cmd.CommandText = "Select * from Stock  where Dispense_Id=" & inv_ID & " and Product_Id=" & reqId
                    Dr = cmd.ExecuteReader
                    ' An existing row for this invoice and product gets its Dispense_Qty and
                    ' Closing_Stock updated. Otherwise a new row is added with opening pqty (read
                    ' before the Products update), closing pqty minus TreqId, and Purchase_Id and
                    ' Status 0. Example: pqty 20 and TreqId 5 give opening 20 and closing 15.
                    If Dr.HasRows Then
                        Dr.Close()
                        Sql = "Update stock Set Dispense_Qty=" & TreqId & ",Closing_Stock="
                        Sql = Sql & tot & " where Dispense_Id=" & inv_ID & " and Product_Id=" & reqId
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()

                    Else
                        Dr.Close()
                        Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty"
                        Sql = Sql & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock"
                        Sql = Sql & ",Purchase_Id,Dispense_Id,Status) values("
                        Sql = Sql & "'" & Format(Date.Today, LocalFormat) & "'," & reqId & "," & pqty & ","
                        Sql = Sql & "0," & TreqId & ",0" & ",0,"
                        Sql = Sql & pqty - TreqId & ",0," & inv_ID & ",0)"

                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If

                End If
            Next
            ' The grid is reloaded and the form cleared. clearMe re-enables cmdSave, so the lines
            ' below leave Save and Edit turned off after a successful save.
            MsgBox(msgSuccess, MsgBoxStyle.Information, msgTitle)
            gridView()
            Err.Clear()
            clearMe()
            TextBox1.Enabled = True
            cmbDoctor.Enabled = True

            dtpDate.Enabled = True

            cmdSave.Enabled = False
            cmdEdit.Enabled = False

            frmApp.Lsub_Refresh()

        End If


    End Sub
    ''' <summary>
    ''' Resets every entry, search and graph control and reloads invoice numbering from setup. It
    ''' rebuilds the cmbScrType items, reruns FormValidate and gridView, and shows the wait cursor
    ''' throughout.
    ''' </summary>
    Private Sub clearMe()
        Me.Cursor = Cursors.WaitCursor
        AProduct.Clear()
        ATempID.Clear()

        Label70.Visible = False
        ' PaidApp and inv_ID are zeroed so the next save starts with no carried-over payment or
        ' invoice id.
        PaidApp = 0
        inv_ID = 0
        TxtPpaid.Enabled = True
        patientid = 0
        Click = True
        TextBox1.Text = ""
        Click = False

        Panel2.Visible = False
        cmbDoctor.SelectedIndex = 0
        dtpDate.Value = Now()
        txtinvoice.Text = ""
        cmbMadeBy.Text = Employer
        txtNotes.Text = ""
        cmbPayMode.SelectedIndex = 0
        cmbScrType.SelectedIndex = 0
        txtFees.Text = ""
        txtDiscount.Text = ""
        txtNetFees.Text = ""
        txtPaid.Text = ""
        txtBalance.Text = ""
        txtStatus.Text = ""
        txtStatus.Tag = ""

        txtSePatient.Text = ""
        TxtSpeciality.Text = ""
        cmbSePatient2.Text = ""
        cmbSeDoctor.SelectedIndex = 0
        cmbSearTreatment.SelectedIndex = 0
        cmbSeMode.SelectedIndex = 0
        cmbSeMade.SelectedIndex = 0
        cmbSeStatus.SelectedIndex = 0

        dtpFrom.Value = Now()
        dtpTo.Value = Now()
        cmbScrType.SelectedIndex = 0
        TxtInsPaid.Text = ""
        TxtPpaid.Text = ""
        TxtBalanceB.Text = ""
        TxtInv.Text = ""
        TxtAmount.Text = "1"
        cmbsegroupby.SelectedIndex = 0

        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' If setup has no row, numbering falls back to FileNoNone with an empty prefix. txtinvoice
        ' is editable only in manual mode and is prefilled by Gfn_GenerateFileNo from
        ' invoices.inv_number.
        If Dr.HasRows Then
            Gd_Invoice_File_No = Dr("setup_invoice_file_no")
            Gs_Invoice_File_Prefix = Dr("setup_invoice_file_prefix")
        Else
            Gd_Invoice_File_No = FileNoType.FileNoNone
            Gs_Invoice_File_Prefix = ""
        End If
        txtinvoice.Enabled = (Gd_Invoice_File_No = FileNoType.FileNoManual)
        txtinvoice.Text = Gfn_GenerateFileNo("invoices", "inv_number", Gd_Invoice_File_No, Gs_Invoice_File_Prefix)
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)

        Err.Clear()
        PnlPrice.Visible = False
        PnlPay.Visible = False
        txtPaid.Enabled = True
        CmbTreat.Enabled = True
        cmdPrintInvo.Enabled = False

        ' The items are rebuilt so the indexes stay fixed: 0 Invoice, 1 Quotation, 2 Reciept, 3
        ' Balance Payment. cmdSave_Click tests index 1 and stores the index in inv_inv.
        cmbScrType.Items.Clear()
        cmbScrType.Items.Add("Invoice")
        cmbScrType.Items.Add("Quotation")
        cmbScrType.Items.Add("Reciept")
        cmbScrType.Items.Add("Balance Payment")
        cmbScrType.SelectedIndex = 0
        Inv = 0
        Sepatientid = 0
        TextBox2.Text = ""
        Panel1.Visible = False

        cmbgraph.SelectedIndex = 0
        cmbgraphspec.SelectedIndex = 0
        cmbgraphtreat.SelectedIndex = 0
        dtf.Value = Date.Today
        dtt.Value = Date.Today
        cmbSeStatus.SelectedIndex = 0

        ' Save is enabled here before FormValidate runs, while Edit and Delete are turned off
        ' until a saved invoice is loaded.
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

        cmbSeType.SelectedIndex = 0
        txtDiscount.Enabled = True


        gridView()

        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clearMe() 'Clear controls
    End Sub

    ''' <summary>
    ''' Blank or all-space text gives 0. Otherwise the text is parsed with the invariant culture and
    ''' NumberStyles.Float, which allows surrounding spaces, a leading sign, a dot decimal point and
    ''' an exponent but no group separators. Example: "12.5" gives 12.5, while "1,200" or "abc"
    ''' throws FormatException.
    ''' </summary>
    Private Function NumericValue(ByVal text As String) As Decimal
        If Trim(text) = "" Then Return 0
        Return Decimal.Parse(Trim(text), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Each of these handlers passes its textbox to IsNumber on every text change.
    ''' </summary>
    Private Sub txtFees_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtFees)
    End Sub

    Private Sub txtDiscount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtDiscount)
    End Sub

    Private Sub txtNetFees_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtNetFees)
    End Sub

    Private Sub txtPaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtPaid)
    End Sub

    Private Sub txtBalance_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        IsNumber(txtBalance)
    End Sub

End Class
