' Prints expense reports and builds monthly expense graphs by rewriting database views and tables
' that the shared report form then reads. Each report handler drops and recreates a view or table
' (reminder_expenses, Exp_Print, exp_PerM, exp_cat_M), sets Gd_Report and Gs_SelectionFormula, and
' only then calls frmReport.Show. The graph handlers first zero the Exp_Month rows through
' gr_frist, then total expenses month by month between the chosen From and To months of the chosen
' year. Leave handlers pass text boxes through upper, and the price handler derives a payment
' status from the total and paid boxes.
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    Private Sub cmdclose_Click( _
      ByVal sender As System.Object, _
      ByVal e As System.EventArgs) _
Handles cmdprintbal.Click
        ReportState()
        ' Gs_SelectionFormula is cleared so that a filter from an earlier report does not carry
        ' over into this one.
        Gs_SelectionFormula = ""
        ' Dropping fails when the view does not exist yet, and the empty Catch lets the create
        ' below still run on first use.
        Try
            State()
            cmd.CommandText = "Drop View reminder_expenses"
            cmd.ExecuteNonQuery()
        Catch r As Exception
        End Try
        State()
        ' The left outer joins keep expenses that have no matching category, status or supplier
        ' row, with those columns left null; the WHERE clause leaves out rows whose exp_status is
        ' 1 or 4.
        cmd.CommandText = "create view reminder_expenses as SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,expenses.exp_balance as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax, expenses.percentage FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier )where (expenses.exp_status <> 1 and expenses.exp_status <> 4) "
        cmd.ExecuteNonQuery()
        ' A nonzero seExpId narrows the report to one expense, so seExpId 42 gives the formula
        ' {reminder_expenses.expId}=42; zero prints every row of the view.
        If seExpId = 0 Then
            Gs_SelectionFormula = ""
        Else
            Gs_SelectionFormula = ""
            Gs_SelectionFormula = "{reminder_expenses.expId}=" & seExpId
        End If
        Gd_Report = ReportsType.remind_unpaidexpenses
        frmReport.Show()
        ' Resetting to 0 after showing means the next click prints all rows of the view unless an
        ' expense is chosen again.
        seExpId = 0
    End Sub

    Private Sub cmdPrint_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles cmdPrint.Click
        ReportState()
        State()
        ' subExpGridView runs before the view is built because the view below is made from
        ' SqlQuery, which is read only after that call.
        subExpGridView()
        Gs_SelectionFormula = ""
        ' A failed drop, as when Exp_Print does not exist yet, is ignored so that the create still
        ' runs with the current query.
        Try
            Sql1 = "Drop view Exp_Print "
            cmd.CommandText = Sql1
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Sql1 = "create view Exp_Print as " & SqlQuery
        cmd.CommandText = Sql1
        cmd.ExecuteNonQuery()
        ' Index 0 leaves Employee empty; any other choice prefixes the combo text, so an entry A
        ' gives "Employee: A".
        If CmbseDoctor.SelectedIndex <> 0 Then
            Employee = "Employee: " & CmbseDoctor.Text
        Else
            Employee = ""
        End If
        ' The wait cursor covers only the call to frmReport.Show and is put back straight after
        ' it.
        Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.Expenses
        frmReport.Show()
        Cursor = Cursors.Default
    End Sub

    Private Sub Label25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label25.Click
        ' The last stored value is kept as a Double, so a total such as 12.5 is compared with
        ' txtTotal.Text without rounding.
        Dim total As Double = allValues(allValues.Length - 1)
        ' The Double is compared with the text by implicit conversion, so non-numeric text in
        ' txtTotal throws here, and an empty allValues array makes the index above -1 and throws
        ' as well.
        If total = txtTotal.Text Then
            ' Both branches hide the same panel, grid, labels and radio buttons and reset
            ' CountClick to 0.
            panExp.Visible = False
            gridEmpExpenses.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            Label14.Visible = False
            Label15.Visible = False
            rbA.Visible = False
            rbP.Visible = False
            CountClick = 0
        Else
            panExp.Visible = False
            gridEmpExpenses.Visible = False
            Label12.Visible = False
            Label13.Visible = False
            Label14.Visible = False
            Label15.Visible = False
            rbA.Visible = False
            rbP.Visible = False
            CountClick = 0
            ' Only a mismatch between the stored total and txtTotal also sets EditG.
            EditG = True

        End If
    End Sub

    Private Sub frmExpenses_MaximumSizeChanged( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles Me.MaximumSizeChanged, Me.MinimumSizeChanged
        ' This handles both MaximumSizeChanged and MinimumSizeChanged, so a change to either size
        ' limit reloads cmbSupplier from Suppliers with its -Select- and -Add New- entries.
        LoadComboAdd(cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-", 0)
    End Sub

    ''' <summary>
    ''' This has no Handles clause; when it runs, it reloads cmbPMode from PAYMENT_MODES, clears
    ''' errProviderCat and hides Panel2, so the panel shows no error marks when it is next shown.
    ''' </summary>
    Private Sub lClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        LoadComboAdd(cmbPMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES", "-Select-", "-Add New-", 0)
        errProviderCat.Clear()
        Panel2.Visible = False

    End Sub
    '============================leave================================
    Private Sub txtDescription_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDescription.Leave
        ' This runs when focus leaves the box, so the text is passed through upper however it was
        ' typed or pasted.
        txtDescription.Text = upper(txtDescription.Text)
    End Sub

    Private Sub cmbStatus_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStatus.Leave
        cmbStatus.Text = upper(cmbStatus.Text)
    End Sub

    Private Sub frmExpenses_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub

    Private Sub txtPrice_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrice.Leave
        ' The checks run in order and each later match overwrites the status. With total "0" and
        ' paid "0", the first check gives Unpaid and the second gives Paid, and no later check
        ' matches, so Paid stays.
        If txtTotal.Text = "0" Then
            seCmbStatus.SelectedText = "Unpaid"
        End If
        ' The values are compared as text here, so "100" and "100.0" do not count as equal.
        If txtTotal.Text = txtPaid.Text Then
            seCmbStatus.SelectedText = "Paid"
        End If
        ' CInt throws on empty or non-numeric text, and the empty Catch skips just that check,
        ' keeping the status already set. CInt also rounds, so 99.6 counts as 100.
        Try
            If CInt(txtTotal.Text) < CInt(txtPaid.Text) And Not txtTotal.Text = "0" Then
                seCmbStatus.SelectedText = "Partially Paid"
            End If
        Catch ex As Exception

        End Try
        Try
            ' With total 100 and paid 40, the test 100 > 40 leaves Advance Payment as the final
            ' status; with total 40 and paid 100, Partially Paid is set instead.
            If CInt(txtTotal.Text) > CInt(txtPaid.Text) Then
                seCmbStatus.SelectedText = "Advance Payment"
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This repeats the txtPrice_Leave checks without Try blocks, so non-numeric text in either box
    ''' makes CInt throw out of the handler; it has no Handles clause.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If txtTotal.Text = "0" Then
            seCmbStatus.SelectedText = "Unpaid"
        End If
        If txtTotal.Text = txtPaid.Text Then
            seCmbStatus.SelectedText = "Paid"
        End If
        If CInt(txtTotal.Text) < CInt(txtPaid.Text) And Not txtTotal.Text = "0" Then
            seCmbStatus.SelectedText = "Partially Paid"
        End If
        If CInt(txtTotal.Text) > CInt(txtPaid.Text) Then
            seCmbStatus.SelectedText = "Advance Payment"
        End If
    End Sub

    Private Sub cmdGraph_Click( _
   ByVal sender As System.Object, _
   ByVal e As System.EventArgs) _
Handles cmdGraph.Click
        ReportState()
        ' gr_frist zeroes all twelve Exp_Month totals first, so months outside the range, or
        ' months with no expenses, show 0 in the graph.
        gr_frist()
        Gs_SelectionFormula = ""
        Dim montfrom As Integer
        Dim Monthto As Integer
        Dim monthtp As Integer
        Dim Yea As Integer
        Dim tot As Double = 0
        Dim monrec As New ArrayList
        If cmbMonthTo.Text.Equals("") Then
            Err.SetError(cmbMonthTo, "Cannot leave this Field blank")
        Else
            Err.Clear()
            ' Selected indexes are compared, so a To month listed before the From month is
            ' rejected, and equal indexes give a one-month range.
            If cmbMonthTo.SelectedIndex < cmbMonth.SelectedIndex Then
                Err.SetError(cmbMonthTo, "MonthTo must be after MontheFrom")
            Else
                Err.Clear()
                ' Index 0 maps to month 1, and monthtp keeps the start month because the loop
                ' advances montfrom.
                montfrom = cmbMonth.SelectedIndex + 1
                monthtp = montfrom
                Monthto = cmbMonthTo.SelectedIndex + 1
                ' cmbYear.Text converts implicitly to Integer, so a non-numeric year throws here.
                Yea = cmbYear.Text
                State()
                While montfrom <= Monthto
                    ' The last day is chosen by month length, so month 4 gives #4/1/Yea# to
                    ' #4/30/Yea#. February uses Date.DaysInMonth, which gives 29 in a leap year
                    ' and 28 otherwise.
                    Select Case montfrom
                        Case 1, 3, 5, 7, 8, 10, 12
                            Sql = "Select Sum(exp_quantity*exp_price) from expenses where exp_date_modified Between #" & montfrom & "/1/" & Yea & "# and #" & montfrom & "/31/" & Yea & "# "

                        Case 4, 6, 9, 11
                            Sql = "Select Sum(exp_quantity*exp_price) from expenses where exp_date_modified Between #" & montfrom & "/1/" & Yea & "# and #" & montfrom & "/30/" & Yea & "# "

                        Case 2
                            Try
                                Sql = "Select Sum(exp_quantity*exp_price) from expenses where exp_date_modified Between #" & montfrom & "/1/" & Yea & "# and #" & montfrom & "/" & Date.DaysInMonth(Yea, montfrom) & "/" & Yea & "# "

                            Catch ex As Exception

                            End Try
                    End Select
                    cmd.CommandText = Sql
                    ' A month with no rows sums to DBNull and is recorded as 0 without updating
                    ' Exp_Month, which leaves the zero from gr_frist; otherwise the query is run a
                    ' second time to read the total.
                    If IsDBNull(cmd.ExecuteScalar()) Then
                        montfrom += 1
                        monrec.Add(0)
                    Else
                        tot = cmd.ExecuteScalar()
                        If Not Dr.IsClosed Then Dr.Close()
                        monrec.Add(tot)
                        ' Str writes the total with a period as the decimal separator whatever the
                        ' culture, so the number stays valid inside the SQL text.
                        Sql = "Update Exp_Month set TotalExp = " & Str(tot) & " where MonthId = " & montfrom
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        montfrom += 1
                    End If
                End While
                ' If dropping exp_PerM fails, as when it does not exist, the Catch creates the
                ' view and shows the report the same way.
                Try
                    Sql = "drop view exp_PerM "
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' The view keeps only the Exp_Month rows of the chosen range, so From March
                    ' and To May gives MonthId 3 to 5.
                    Sql = "create view exp_PerM as Select * from Exp_Month where MonthId >= " & monthtp & " and MonthId <= " & Monthto

                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Gd_Report = ReportsType.GRExp
                    frmReport.rptViewer.ShowGotoPageButton = False
                    frmReport.Show()
                Catch ex As Exception
                    Sql = "create view exp_PerM as Select * from Exp_Month where MonthId >= " & monthtp & " and MonthId <= " & Monthto
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Gd_Report = ReportsType.GRExp
                    frmReport.rptViewer.ShowGotoPageButton = False
                    frmReport.Show()
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' This sets TotalExp to 0 for MonthId 1 to 12, one UPDATE per month, so totals from an earlier
    ''' graph do not carry into the next one.
    ''' </summary>
    Private Sub gr_frist()
        State()
        For i As Integer = 1 To 12
            Sql = "Update Exp_Month set TotalExp = 0 where MonthId = " & i

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next
    End Sub

    Private Sub Button2_Click_1( _
   ByVal sender As System.Object, _
   ByVal e As System.EventArgs) _
Handles Button2.Click
        ReportState()
        Gs_SelectionFormula = ""
        gr_frist()
        Dim montfrom As Integer
        Dim Monthto As Integer
        Dim monthtp As Integer
        Dim Yea As Integer
        ' The four lists are parallel: index j in each holds one category's name, id, total and
        ' month, and the insert loop below reads them by that shared index.
        Dim Catrec As New ArrayList
        Dim IdArrayCat As New ArrayList
        Dim TotArrayCat As New ArrayList
        Dim MonamentIdArr As New ArrayList

        If cmbMonthTo.Text.Equals("") Then
            Err.SetError(cmbMonthTo, "Cannot leave this Field blank")
        Else
            Err.Clear()
            If cmbMonthTo.SelectedIndex < cmbMonth.SelectedIndex Then
                Err.SetError(cmbMonthTo, "MonthTo must be after MontheFrom")
            Else
                Err.Clear()
                montfrom = cmbMonth.SelectedIndex + 1
                monthtp = montfrom
                Monthto = cmbMonthTo.SelectedIndex + 1
                Yea = cmbYear.Text
                While montfrom <= Monthto
                    State()
                    Select Case montfrom
                        Case 1, 3, 5, 7, 8, 10, 12
                            ' The INNER JOIN drops expenses with no matching Cat_test row, and the
                            ' grouping gives one row per category that has spending in the month.
                            Sql = "SELECT Cat_test.Exp_Name as ExpN,Cat_test.CatId as Cat, Sum(exp_quantity*exp_price) as catTot FROM expenses INNER JOIN Cat_test ON expenses.exp_category = Cat_test.CatId"
                            Sql &= " WHERE (((expenses.exp_date_modified) Between #" & montfrom & "/1/" & Yea & "# and #" & montfrom & "/31/" & Yea & "#  ))"
                            Sql &= " GROUP BY Cat_test.Exp_Name,Cat_test.CatId"
                        Case 4, 6, 9, 11
                            Sql = "SELECT Cat_test.Exp_Name as ExpN,Cat_test.CatId as Cat, Sum(exp_quantity*exp_price) as catTot FROM expenses INNER JOIN Cat_test ON expenses.exp_category = Cat_test.CatId"
                            Sql &= " WHERE (((expenses.exp_date_modified) Between #" & montfrom & "/1/" & Yea & "# and #" & montfrom & "/30/" & Yea & "#  ))"
                            Sql &= " GROUP BY Cat_test.Exp_Name,Cat_test.CatId"
                        Case 2
                            Try
                                Sql = "SELECT Cat_test.Exp_Name as ExpN,Cat_test.CatId as Cat, Sum(exp_quantity*exp_price) as catTot FROM expenses INNER JOIN Cat_test ON expenses.exp_category = Cat_test.CatId"
                                Sql &= " WHERE (((expenses.exp_date_modified) Between #" & montfrom & "/1/" & Yea & "# and #" & montfrom & "/" & Date.DaysInMonth(Yea, montfrom) & "/" & Yea & "#  ))"
                                Sql &= " GROUP BY Cat_test.Exp_Name,Cat_test.CatId"
                            Catch ex As Exception

                            End Try
                    End Select
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    ' A month with no category rows adds nothing to the lists, so it gets no rows
                    ' in exp_cat_M.
                    If Not Dr.HasRows Then
                        montfrom += 1
                    Else
                        While Dr.Read
                            Catrec.Add(CStr(Dr("ExpN")))
                            IdArrayCat.Add(CInt(Dr("Cat")))
                            TotArrayCat.Add(CDbl(Dr("catTot")))
                            MonamentIdArr.Add(montfrom)
                        End While
                        If Not Dr.IsClosed Then Dr.Close()
                        montfrom += 1
                    End If

                End While
                ' After the loop, montfrom is one past Monthto, so neither branch below runs and
                ' only the chosen months are gathered.
                If montfrom <= Monthto Then
                    State()
                    Sql = "SELECT Cat_test.Exp_Name as ExpN,Cat_test.CatId as Cat, Sum(exp_quantity*exp_price) as catTot FROM expenses INNER JOIN Cat_test ON expenses.exp_category = Cat_test.CatId"
                    Sql &= " WHERE (((expenses.exp_date_modified) Between #" & montfrom & "/1/" & Yea & "# and #" & (montfrom + 1) & "/1/" & Yea & "#  ))"
                    Sql &= " GROUP BY Cat_test.Exp_Name,Cat_test.CatId"
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Not Dr.HasRows Then
                    Else
                        While Dr.Read
                            Catrec.Add(CStr(Dr("ExpN")))
                            IdArrayCat.Add(CInt(Dr("Cat")))
                            TotArrayCat.Add(CDbl(Dr("catTot")))
                            MonamentIdArr.Add(montfrom)
                        End While
                    End If
                    If Not Dr.IsClosed Then Dr.Close()
                ElseIf montfrom <= Monthto Then
                    State()
                    Sql = "SELECT Cat_test.Exp_Name as ExpN,Cat_test.CatId as Cat, Sum(exp_quantity*exp_price) as catTot FROM expenses INNER JOIN Cat_test ON expenses.exp_category = Cat_test.CatId"
                    Sql &= " WHERE (((expenses.exp_date_modified) Between #" & montfrom & "/1/" & Yea & "# and #" & (montfrom + 1) & "/1/" & Yea & "#  ))"
                    Sql &= " GROUP BY Cat_test.Exp_Name,Cat_test.CatId"
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Not Dr.HasRows Then
                    Else
                        While Dr.Read
                            Catrec.Add(CStr(Dr("ExpN")))
                            IdArrayCat.Add(CInt(Dr("Cat")))
                            TotArrayCat.Add(CDbl(Dr("catTot")))
                            MonamentIdArr.Add(montfrom)
                        End While
                    End If
                    If Not Dr.IsClosed Then Dr.Close()
                End If

                ' exp_cat_M is dropped and recreated empty on each run, so only this run's rows
                ' reach the report; if the drop fails, the Catch only creates the table.
                Try
                    Sql = "drop table exp_cat_M "
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Sql = "create table exp_cat_M (id Counter Primary Key,exp_cat_catid Number,exp_cat_category nvarChar(50),exp_cat_Total Double,exp_cat_month_id Number)"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Sql = "create table exp_cat_M (id Counter Primary Key,exp_cat_catid Number,exp_cat_category nvarChar(50),exp_cat_Total Double,exp_cat_month_id Number)"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End Try
                For j As Integer = 0 To MonamentIdArr.Count - 1
                    ' Single quotes in category names are doubled so a name such as Staff's Tea
                    ' stays one string literal, and Str keeps a period in the total, so 12.5
                    ' becomes " 12.5".
                    Sql = "insert into exp_cat_M(exp_cat_catid,exp_cat_category,exp_cat_Total,exp_cat_month_id) Values(" & CInt(IdArrayCat(j)) & ",'" & Replace(CStr(Catrec(j)), "'", "''") & "'," & Str(CDbl(TotArrayCat(j))) & "," & CInt(MonamentIdArr(j)) & ")"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next
                ' The report type is set before Show so that frmReport opens the category-by-month
                ' graph.
                Gd_Report = ReportsType.GRExpcateg_month
                frmReport.rptViewer.ShowGotoPageButton = False
                frmReport.Show()
            End If
        End If
    End Sub

    Private Sub cmbMonthTo_SelectedIndexChanged( _
   ByVal sender As System.Object, _
   ByVal e As System.EventArgs) _
Handles cmbMonthTo.SelectedIndexChanged
        ' Any error left by an earlier graph attempt is cleared as soon as a different To month is
        ' chosen.
        Err.Clear()
    End Sub
End Class
