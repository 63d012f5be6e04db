' Works out an invoice's payment status from the balance text and fills the invoice search grid.
' gridView builds a grouped SQL SELECT, adds WHERE conditions from the search combos and date
' pickers, and fills the "SEinvoices" table of the shared dataset ds into gridViewInv. It then
' drops and recreates the database view Cl_Inv_View from the same query without ordering. Finally
' it labels and hides grid columns by position and colors rows by invoice type. Both methods use
' form-level fields (ds, cmd, ad, Dr, Sql), and gridView calls State() before each
' ExecuteNonQuery.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the balance to a status text plus a numeric Tag: 1 Paid, 2 Partially Paid, 3 Unpaid, 4
    ''' Advance Paid. The branch order matters because each test assumes the earlier ones failed.
    ''' </summary>
    Private Sub CalInvoices()

        If Val(txtBalance.Text) = 0 Then
            txtStatus.Text = "Paid"
            txtStatus.Tag = 1
        ElseIf Val(txtBalance.Text) <= 0 Then
            txtStatus.Text = "Advance Paid"
            txtStatus.Tag = 4
        ElseIf Val(Replace(txtBalance.Text, ",", "")) = Val(Replace(txtNetFees.Text, ",", "")) Then
            txtStatus.Text = "Unpaid"
            txtStatus.Tag = 3
        Else
            txtStatus.Text = "Partially Paid"
            txtStatus.Tag = 2
        End If

    End Sub

    ''' <summary>
    ''' Builds and runs the filtered invoice query, binds it to the grid, mirrors it into the
    ''' Cl_Inv_View view, then formats and colors the grid.
    ''' </summary>
    Private Sub gridView()
        Dim str As String
        Dim i As Object
        If ds.Tables.Contains("invoices") Then ds.Tables.Remove("invoices")

        ' The LEFT JOIN keeps invoices that have no payments, and Sum totals patient and insurer
        ' payments per invoice. The INNER JOINs drop invoices lacking a matching doctor, patient
        ' or amount row. The IIf shows the full name when Pet_Owner_SP is 0 and the first name
        ' otherwise. The order of the select list fixes the grid column indexes used below.
        Sql = "SELECT invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS DocName," & _
                "IIf([PATIENT_DETAILS].[Pet_Owner_SP]=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname])," & _
                "IIf([PATIENT_DETAILS].[Pet_Owner_SP]=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname]) AS PatName, inv_amounts.inv_amount," & _
                " invoices.inv_discount, invoices.Inv_NetTotal AS NetFees, Sum(inv_payments.inv_pay_pat) AS SumOfinv_pay_pat, Sum(inv_payments.inv_pay_ins) AS SumOfinv_pay_ins," & _
                " invoices.inv_id, invoices.Inv_Balance AS Balance, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, " & _
                "invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS empname," & _
                " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, invoices.inv_status, invoices.inv_gropid, invoices.Inv_Balance, invoices.Inv_NetTotal, invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App FROM (((invoices LEFT JOIN inv_payments ON " & _
                "invoices.inv_id = inv_payments.inv_id) INNER JOIN EMPLOYEES " & _
                "ON invoices.inv_doctorid = EMPLOYEES.empId) INNER JOIN PATIENT_DETAILS " & _
                "ON invoices.inv_patientid = PATIENT_DETAILS.patientId) INNER JOIN inv_amounts " & _
                "ON invoices.inv_id = inv_amounts.inv_id"

        ' Every non-aggregated select expression must appear here because of the Sum columns, so
        ' adding a select column means adding it to GROUP BY too.
        Dim GroupBy As String = " GROUP BY invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname],IIf([PATIENT_DETAILS].[Pet_Owner_SP]=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname]), inv_amounts.inv_amount," & _
                " invoices.inv_discount, invoices.Inv_NetTotal, " & _
                "invoices.inv_id, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, " & _
                "invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname]," & _
                " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, invoices.inv_status, invoices.inv_gropid, invoices.Inv_Balance, invoices.Inv_NetTotal, invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App"

        ' str collects the WHERE clause: the first filter opens it with " where " and each later
        ' one appends " AND ". Filter values are concatenated straight into the SQL text.
        If Sepatientid <> Nothing Then
            If str = "" Then
                str = " where inv_patientid=" & Sepatientid
            Else
                str = str & " AND inv_patientid=" & Sepatientid
            End If
        End If
        ' Index 0 means "no filter" in every search combo. For the doctor combo, index 0 still
        ' restricts to the ids in Doctors_Ava.allEmp, so an empid condition is always present.
        If cmbSeDoctor.SelectedIndex <> 0 Then
            If str = "" Then
                str = " where empid=" & GetItemData(cmbSeDoctor)
            Else
                str = str & " AND empid=" & GetItemData(cmbSeDoctor)
            End If
        Else
            If str = "" Then
                str = " where empid In (" & Doctors_Ava.allEmp & ")"
            Else
                str = str & " AND empid In(" & Doctors_Ava.allEmp & ")"
            End If
        End If
        ' A treatment filter swaps in a query that also joins inv_treatments and selects
        ' inv_treatid where the base query has inv_status, keeping the same column count and
        ' positions. Conditions already in str still apply because they are kept separately from
        ' Sql.
        If cmbSearTreatment.SelectedIndex <> 0 Then
            Sql = "SELECT invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS DocName," & _
                " IIf([PATIENT_DETAILS].[Pet_Owner_SP]=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname]) AS Expr1," & _
                " [PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname] AS PatName, inv_amounts.inv_amount," & _
                " invoices.inv_discount, invoices.Inv_NetTotal AS NetFees, Sum(inv_payments.inv_pay_pat) AS SumOfinv_pay_pat, Sum(inv_payments.inv_pay_ins) AS SumOfinv_pay_ins," & _
                " invoices.inv_id, invoices.Inv_Balance AS Balance, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, " & _
                "invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname] AS empname," & _
                " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, inv_treatments.inv_treatid,invoices.inv_gropid, invoices.Inv_Balance, invoices.Inv_NetTotal, invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App FROM ((((invoices LEFT JOIN inv_payments ON " & _
                "invoices.inv_id = inv_payments.inv_id) INNER JOIN EMPLOYEES " & _
                "ON invoices.inv_doctorid = EMPLOYEES.empId) INNER JOIN PATIENT_DETAILS " & _
                "ON invoices.inv_patientid = PATIENT_DETAILS.patientId) INNER JOIN inv_amounts " & _
                "ON invoices.inv_id = inv_amounts.inv_id) INNER JOIN inv_treatments ON invoices.inv_id = inv_treatments.inv_id"

            ' Must list every non-aggregated expression of the replacement SELECT. Grouping also
            ' by inv_treatid, with only one treatment id allowed by the filter, keeps one row per
            ' invoice.
            GroupBy = " GROUP BY invoices.inv_number, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname], [PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname]," & _
                " inv_amounts.inv_amount, invoices.inv_discount," & _
                " ([inv_amounts].[inv_amount]-(([inv_amounts].[inv_amount]*[invoices].[inv_discount])/100)), " & _
                "invoices.inv_id, invoices.inv_date, invoices.inv_notes, invoices.inv_modeid, " & _
                "invoices.inv_madeby, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname]," & _
                " invoices.inv_insid, invoices.Inv_Inv, EMPLOYEES.empId, PATIENT_DETAILS.patientId, inv_treatments.inv_treatid,invoices.inv_gropid, invoices.Inv_Balance, invoices.Inv_NetTotal, invoices.Inv_Tax1Val, invoices.Inv_Tax2Val, invoices.Inv_Paid_App," & _
                " IIf([PATIENT_DETAILS].[Pet_Owner_SP]=0,[PATIENT_DETAILS].[patient_firstname]+' '+[PATIENT_DETAILS].[patient_lastname],[PATIENT_DETAILS].[patient_firstname])"

            If str = "" Then
                str = " where inv_treatid=" & GetItemData(cmbSearTreatment)
            Else
                str = str & " AND inv_treatid=" & GetItemData(cmbSearTreatment)
            End If
        End If

        ' Insurance, mode, made-by and status use the same pattern: a nonzero index adds an
        ' equality on the item data of the selected entry.
        If cmbSearInsurance.SelectedIndex <> 0 Then
            If str = "" Then
                str = " where inv_insid=" & GetItemData(cmbSearInsurance)
            Else
                str = str & " AND inv_insid=" & GetItemData(cmbSearInsurance)
            End If
        End If
        If cmbSeMode.SelectedIndex <> 0 Then
            If str = "" Then
                str = " where inv_modeid=" & GetItemData(cmbSeMode)
            Else
                str = str & " AND inv_modeid=" & GetItemData(cmbSeMode)
            End If
        End If

        If cmbSeMade.SelectedIndex <> 0 Then
            If str = "" Then
                str = " where inv_madeby=" & GetItemData(cmbSeMade)
            Else
                str = str & " AND inv_madeby=" & GetItemData(cmbSeMade)
            End If
        End If


        If cmbSeStatus.SelectedIndex <> 0 Then
            If str = "" Then
                str = " where inv_status=" & GetItemData(cmbSeStatus)
            Else
                str = str & " AND inv_status=" & GetItemData(cmbSeStatus)
            End If
        End If

        ' The type combo maps index 1, 2 or 3 to inv_inv 0, 1 or 2. For example, index 2 filters
        ' on inv_inv=1. i is later reused as a loop counter.
        If cmbSeType.SelectedIndex <> 0 Then


            Select Case cmbSeType.SelectedIndex
                Case 1
                    i = 0
                Case 2
                    i = 1
                Case 3
                    i = 2
            End Select
            If str = "" Then
                str = " where inv_inv=" & i
            Else
                str = str & " AND " & "inv_inv=" & i
            End If
        End If

        ' Date literals use the #MM/dd/yyyy# form with the invariant culture, so the month/day
        ' order does not follow the user's locale. The range runs from midnight of the From date
        ' to 23:59:59 of the To date, so picking 5 March for both covers that whole day.
        Dim from As String = "#" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 00:00:00" & "#"
        Dim de As String = "#" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " 23:59:59 # "

        ' The date range is applied only when LoadOthers is nonzero; otherwise every date matches.
        If LoadOthers <> 0 Then
            If str = "" Then
                str = " where inv_date between " & from & " And " & de
            Else
                str = str & " AND inv_date between " & from & " And " & de
            End If
        End If

        Dim order As String = " order by invoices.inv_id desc"
        Dim cmdStr As String
        ' Clause order must be SELECT, WHERE, GROUP BY, ORDER BY, with newest invoice ids first.
        cmdStr = Sql & str & GroupBy & order
        If ds.Tables.Contains("SEinvoices") Then ds.Tables.Remove("SEinvoices")
        cmd.CommandText = cmdStr
        ad.SelectCommand = cmd
        ' Closes the shared reader if open before the adapter runs cmd.
        If Dr.IsClosed = False Then Dr.Close()
        ad.Fill(ds, "SEinvoices")
        gridViewInv.DataSource = ds.Tables("SEinvoices")

        State()
        ' The view is rebuilt from the same SELECT, filters and grouping as the grid but without
        ' ORDER BY, so Cl_Inv_View reflects the current search.
        cmd.CommandText = "Drop View Cl_Inv_View "
        cmd.ExecuteNonQuery()

        State()
        cmd.CommandText = "Create View Cl_Inv_View as " & Sql & str & GroupBy
        cmd.ExecuteNonQuery()

        ' Columns follow the select list: 0 number, 1 provider, 2 customer, 3 PatName, 4 amount, 5
        ' discount, 6 net fees, 7 patient paid, 8 insurer paid, 9 id, 10 balance, 11 date, and 17
        ' Inv_Inv. Everything after 11 is hidden, 27 columns in all.
        With gridViewInv
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells

            .Columns(0).HeaderText = "Invoice#"
            .Columns(0).Width = 80
            .Columns(1).HeaderText = "Provider"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(2).HeaderText = "Customer"
            .Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            .Columns(4).HeaderText = "Fees"
            ' "####.##" shows up to two decimals with no thousands separator.
            .Columns(4).DefaultCellStyle.Format = "####.##"
            .Columns(4).Width = 50
            .Columns(5).HeaderText = "Discount%"
            .Columns(5).Width = 80
            .Columns(6).HeaderText = "Net Fees"
            .Columns(6).DefaultCellStyle.Format = "####.##"
            .Columns(6).Width = 60
            .Columns(7).HeaderText = "Paid"
            .Columns(7).DefaultCellStyle.Format = "####.##"
            .Columns(7).Width = 50
            .Columns(8).HeaderText = "Other Paid"
            .Columns(8).DefaultCellStyle.Format = "####.##"
            .Columns(8).Width = 60
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).HeaderText = "Balance"
            .Columns(10).DefaultCellStyle.Format = "####.##"
            .Columns(10).Width = 60
            .Columns(11).HeaderText = "Date"
            .Columns(11).DefaultCellStyle.Format = DateFormate
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False
            .Columns(18).Visible = False
            .Columns(19).Visible = False
            .Columns(20).Visible = False
            .Columns(21).Visible = False
            .Columns(22).Visible = False
            .Columns(23).Visible = False
            .Columns(24).Visible = False
            .Columns(25).Visible = False
            .Columns(26).Visible = False
            .Columns(3).Visible = False
        End With

        ' Colors each row by its Inv_Inv value in column 17: 0 white, 1 cyan, and 2 pale turquoise
        ' with black text. Other values leave the row unchanged. Any exception, such as comparing
        ' a null cell, silently ends the loop and leaves later rows uncolored.
        Try
            Dim Column As Integer
            Dim Row As Integer
            Dim RowNo As Integer
            For RowNo = 0 To gridViewInv.RowCount - 1
                Dim Exist As Object = gridViewInv.Item(17, RowNo).Value
                If Exist = 0 Then
                    gridViewInv.Item(17, RowNo).Style.BackColor = Color.White
                    Column = gridViewInv.Item(17, RowNo).ColumnIndex
                    Row = gridViewInv.Item(17, RowNo).RowIndex
                    ' i is the Object declared earlier, reused here to paint every cell of the
                    ' row.
                    For i = 0 To gridViewInv.ColumnCount - 1
                        gridViewInv.Item(i, Row).Style.BackColor = Color.White
                    Next
                ElseIf Exist = 1 Then
                    gridViewInv.Item(17, RowNo).Style.BackColor = Color.Cyan
                    Column = gridViewInv.Item(17, RowNo).ColumnIndex
                    Row = gridViewInv.Item(17, RowNo).RowIndex
                    For i = 0 To gridViewInv.ColumnCount - 1
                        gridViewInv.Item(i, Row).Style.BackColor = Color.Cyan
                    Next
                ElseIf Exist = 2 Then
                    gridViewInv.Item(17, RowNo).Style.BackColor = Color.PaleTurquoise
                    gridViewInv.Item(17, RowNo).Style.ForeColor = Color.Black
                    Column = gridViewInv.Item(17, RowNo).ColumnIndex
                    Row = gridViewInv.Item(17, RowNo).RowIndex
                    For i = 0 To gridViewInv.ColumnCount - 1
                        gridViewInv.Item(i, Row).Style.BackColor = Color.PaleTurquoise
                        gridViewInv.Item(i, Row).Style.ForeColor = Color.Black
                    Next
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

End Class
