' Builds a profit-and-loss report for a date range, covering either every employee or the one
' picked in the combo. On print, once the Access_Profit flag passes, it can rebuild four Access
' views when ChkActual is ticked: invoice income, expenses, pharmacy purchases and pharmacy
' dispenses, each summing one table over the range. It then puts the range, the doctor label and
' the report type into shared globals and opens frmReport. All database work goes through the
' shared command cmd and reader Dr, which this form uses but does not declare. Combo index 0 means
' all employees everywhere the filter is applied.
Imports System.Data.OleDb
Public Class FrmProfit
    ''' <summary>
    ''' The combo lists employees whose designation is not 2 and whose id is in the allEmp list,
    ''' ordered by first name. The "All" and 0 arguments supply the first entry, which the rest of
    ''' the form reads as no filter by its index, 0.
    ''' </summary>
    Private Sub FrmProfit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdPrint.BackColor = colors.cmd_print
        LoadCombo(CmbDoctors, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2  And empId In (" & allEmp & ") order by emp_firstname", "All", 0)
        ApplyFormat(dtpFrom)
        ApplyFormat(DtpTo)
    End Sub
    ''' <summary>
    ''' Puts the filter back to its starting state: all employees, with both pickers on today.
    ''' ApplyFormat runs again so the pickers are formatted the same way as after Load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        CmbDoctors.SelectedIndex = 0
        dtpFrom.Value = Date.Today
        DtpTo.Value = Date.Today
        ApplyFormat(dtpFrom)
        ApplyFormat(DtpTo)
    End Sub
    ''' <summary>
    ''' Print runs in a fixed order. It checks the flag, prepares shared state, rebuilds the views
    ''' when asked, and only then sets the report globals and shows frmReport.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' When Access_Profit is false, nothing else runs and the view and report globals keep
        ' their previous values, whichever button the user picks.
        If Not Access_Profit Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    ' If the browser cannot be launched, the error is caught and shown as a
                    ' message box instead of leaving the handler.
                    System.Diagnostics.Process.Start("http://www.vendor.example/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else

            End If
            Exit Sub
        End If

        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        State()
        ' An open reader on the shared connection would stop cmd from running the Drop and Create
        ' statements below, so it is closed first.
        If Not Dr.IsClosed Then Dr.Close()
        ' When ChkActual is unchecked, no view is rebuilt. The views in the database keep whatever
        ' range and employee the last checked run gave them.
        If ChkActual.Checked Then
            Try
                ' Each of the four blocks drops its view and then creates it again. If the drop
                ' throws, for example because the view does not exist yet, the Catch runs the same
                ' Create. So the view exists after the block either way, but an error raised
                ' inside the Catch leaves the handler with the wait cursor still showing.
                cmd.CommandText = "Drop View Profit_Actual_Invoices"
                cmd.ExecuteNonQuery()
                ' The invoice view sums inv_amounts rows only for invoices whose Inv_Inv is 0.
                ' With one employee selected it also requires inv_doctorid to equal that
                ' employee's item data.
                If Not CmbDoctors.SelectedIndex = 0 Then
                    ' The dates are written as # literals, month first as Jet reads them, whatever the
                    ' regional format. Between includes both end dates.
                    cmd.CommandText = "Create View Profit_Actual_Invoices as SELECT Sum(inv_amounts.inv_amount) AS Invoices FROM inv_amounts INNER JOIN Invoices ON inv_amounts.inv_id = Invoices.inv_id WHERE (((Invoices.Inv_Inv)=0)) and Invoices.inv_date between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and Invoices.inv_doctorid=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Invoices as SELECT Sum(inv_amounts.inv_amount) AS Invoices FROM inv_amounts INNER JOIN Invoices ON inv_amounts.inv_id = Invoices.inv_id WHERE (((Invoices.Inv_Inv)=0)) and Invoices.inv_date between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                ' This repeats the Try branch's Create so the view is still built on a run where
                ' the drop failed.
                If Not CmbDoctors.SelectedIndex = 0 Then
                    cmd.CommandText = "Create View Profit_Actual_Invoices as SELECT Sum(inv_amounts.inv_amount) AS Invoices FROM inv_amounts INNER JOIN Invoices ON inv_amounts.inv_id = Invoices.inv_id WHERE (((Invoices.Inv_Inv)=0)) and Invoices.inv_date between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and Invoices.inv_doctorid=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Invoices as SELECT Sum(inv_amounts.inv_amount) AS Invoices FROM inv_amounts INNER JOIN Invoices ON inv_amounts.inv_id = Invoices.inv_id WHERE (((Invoices.Inv_Inv)=0)) and Invoices.inv_date between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()
                End If
            End Try
            Try
                cmd.CommandText = "Drop View Profit_Actual_Expenses"
                cmd.ExecuteNonQuery()
                If Not CmbDoctors.SelectedIndex = 0 Then

                    ' Expenses are the sum of expenses_amount with date_created in the range. For
                    ' one employee the filter column is employee_id, not a doctor column.
                    cmd.CommandText = "Create View Profit_Actual_Expenses as SELECT Sum([expenses_amount]) AS Expenses FROM expenses_details where  expenses_details.date_created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and expenses_details.employee_id=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Expenses as SELECT Sum([expenses_amount]) AS Expenses FROM expenses_details where  expenses_details.date_created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()

                End If
            Catch ex As Exception
                ' This is the same fallback as for invoices: the expense view is created even when
                ' the drop found nothing to remove.
                If Not CmbDoctors.SelectedIndex = 0 Then
                    cmd.CommandText = "Create View Profit_Actual_Expenses as SELECT Sum([expenses_amount]) AS Expenses FROM expenses_details where  expenses_details.date_created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and expenses_details.employee_id=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Expenses as SELECT Sum([expenses_amount]) AS Expenses FROM expenses_details where  expenses_details.date_created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()

                End If
            End Try
            Try
                cmd.CommandText = "Drop View Profit_Actual_Purchases"
                cmd.ExecuteNonQuery()
                If Not CmbDoctors.SelectedIndex = 0 Then
                    ' Tax is added to Total first, and the discount is then taken off the taxed
                    ' amount. For example, Total 200 and Tax 10 give 220, and Discount 5 then
                    ' removes 11, leaving 209. For one employee the filter column is Doc_Id.
                    cmd.CommandText = "Create View Profit_Actual_Purchases as SELECT Sum ((Purchase.Total +  ((Purchase.Total  * Purchase.Tax)/100)-((Purchase.Total + ((Purchase.Total  * Purchase.Tax)/100)) * Purchase.Discount/100))) AS [Pharmacy Purchases] FROM(Purchase) where  Purchase.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and  Purchase.Doc_Id=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Purchases as SELECT Sum ((Purchase.Total +  ((Purchase.Total  * Purchase.Tax)/100)-((Purchase.Total + ((Purchase.Total  * Purchase.Tax)/100)) * Purchase.Discount/100))) * Purchase.Tax/100))) AS [Pharmacy Purchases] FROM(Purchase) where  Purchase.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                ' This fallback Create for purchases uses the same after-tax discount formula and
                ' the same Doc_Id filter as the Try branch.
                If Not CmbDoctors.SelectedIndex = 0 Then
                    cmd.CommandText = "Create View Profit_Actual_Purchases as SELECT Sum ((Purchase.Total +  ((Purchase.Total  * Purchase.Tax)/100)-((Purchase.Total + ((Purchase.Total  * Purchase.Tax)/100)) * Purchase.Discount/100))) AS [Pharmacy Purchases] FROM(Purchase) where  Purchase.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and  Purchase.Doc_Id=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Purchases as SELECT Sum ((Purchase.Total +  ((Purchase.Total  * Purchase.Tax)/100)-((Purchase.Total + ((Purchase.Total  * Purchase.Tax)/100)) * Purchase.Discount/100))) AS [Pharmacy Purchases] FROM(Purchase) where  Purchase.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()
                End If
            End Try
            Try
                cmd.CommandText = "Drop View Profit_Actual_Dispense"
                cmd.ExecuteNonQuery()
                If Not CmbDoctors.SelectedIndex = 0 Then
                    ' Dispenses use the same formula as purchases: 200 with 10 percent tax and 5
                    ' percent discount gives 209. The employee filter column is Emp_Id.
                    cmd.CommandText = "Create View Profit_Actual_Dispense as SELECT sum (((Dispense.Total +   ((Dispense.Total  * Dispense.Tax)/100)-((Dispense.Total + ((Dispense.Total  * Dispense.Tax)/100)) * Dispense.Discount/100)))) AS [Pharmacy Dispenses] FROM Dispense  where  Dispense.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and Dispense.Emp_Id=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Dispense as SELECT sum (((Dispense.Total +   ((Dispense.Total  * Dispense.Tax)/100)-((Dispense.Total + ((Dispense.Total  * Dispense.Tax)/100)) * Dispense.Discount/100)))) AS [Pharmacy Dispenses] FROM Dispense  where  Dispense.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                ' This fallback Create for dispenses filters on Emp_Id, as in the Try branch.
                If Not CmbDoctors.SelectedIndex = 0 Then
                    cmd.CommandText = "Create View Profit_Actual_Dispense as SELECT sum (((Dispense.Total +   ((Dispense.Total  * Dispense.Tax)/100)-((Dispense.Total + ((Dispense.Total  * Dispense.Tax)/100)) * Dispense.Discount/100)))) AS [Pharmacy Dispenses] FROM Dispense  where  Dispense.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and Dispense.Emp_Id=" & GetItemData(CmbDoctors)
                    cmd.ExecuteNonQuery()
                Else
                    cmd.CommandText = "Create View Profit_Actual_Dispense as SELECT sum (((Dispense.Total +   ((Dispense.Total  * Dispense.Tax)/100)-((Dispense.Total + ((Dispense.Total  * Dispense.Tax)/100)) * Dispense.Discount/100)))) AS [Pharmacy Dispenses] FROM Dispense  where  Dispense.Date_Created between #" & _
                    dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & _
                    DtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                    cmd.ExecuteNonQuery()
                End If
            End Try

        Else

        End If


        Gs_SelectionFormula = ""
        ' Only the date parts of the pickers are passed to the report, so any time of day on them
        ' is dropped.
        CrptDateFrom = dtpFrom.Value.Date
        CrptDateTo = DtpTo.Value.Date
        ' The doctor label is the combo text, or the word All at index 0, to match the unfiltered
        ' views.
        If CmbDoctors.SelectedIndex = 0 Then CrptDoctor = "All" Else CrptDoctor = CmbDoctors.Text
        ' PROFIT_LOSS tells frmReport which report to build from the globals set above. Those
        ' globals must therefore be filled before Show is called.
        Gd_Report = ReportsType.PROFIT_LOSS
        frmReport.Show()
        ' The cursor is put back only when every statement above has finished without an exception
        ' escaping.
        Me.Cursor = Cursors.Default
    End Sub
End Class
