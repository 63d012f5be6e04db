' Handles the expenses form's yearly expense graph and its payment-mode list. The graph button
' reads the financial start month from setup, sums quantity times price in expenses for each year
' in the chosen range, and rebuilds the ExpYear table from those sums before opening frmReport
' with the GRExpYear report. The payment-mode handlers add a mode through Panel2 or delete the
' selected one, and each change reloads cmbPMode. All database work goes through the shared cmd,
' Sql and Dr members, and State() is called before them.
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    Private Sub cmdGRYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGRYear.Click
        ReportState()
        Gs_SelectionFormula = ""
        gr_frist()
        cmdGRYear.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim DayMonth As Integer
        Dim YearTo, CurrMon, CurrYear As Integer
        Dim ToCurrMon As Object
        Dim ToCurrYear As Object
        Dim HolderYear As Integer
        Dim HolderMonth As Integer
        Dim Total As Double = 0
        Dim Value As New ArrayList
        Dim Months As New ArrayList
        Dim X As Integer
        ' The year boxes must be filled, and the end year may not come before the start year, or
        ' the handler exits before touching the database.
        If cmbYearTo.Text.Equals("") Then
            Err.SetError(cmbYearTo, "Cannot leave this Field blank") : Exit Sub
        ElseIf cmbYearFrom.Text.Equals("") Then
            Err.SetError(cmbYearFrom, "Cannot leave this Field blank") : Exit Sub
        ElseIf cmbYearTo.SelectedItem < cmbYearFrom.SelectedItem Then
            Err.SetError(cmbYearTo, "YearTo must be after YearFrom") : Exit Sub
        End If

        State()
        ' setup_financial is read as a month number from the one row read here. The period starts
        ' in the month after it and ends in that month itself, with 0 meaning January to December.
        Sql = "Select setup_financial from setup "
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dr.Read()

        If Not IsDBNull(Dr("setup_financial")) Then
            ToCurrMon = CInt(Dr("setup_financial")) + 1
            If CInt(Dr("setup_financial")) = 0 Then
                ToCurrYear = 12
            Else
                ToCurrYear = ToCurrMon - 1
            End If
        End If
        Dr.Close()

        ' CurrYear and CurrMon both hold the period's start month, and HolderYear holds its end
        ' month. X walks through the selected years.
        CurrYear = CInt(ToCurrMon)
        CurrMon = CInt(ToCurrMon)
        HolderYear = CInt(ToCurrYear)
        HolderMonth = CInt(cmbYearFrom.Text)
        X = HolderMonth
        YearTo = CInt(cmbYearTo.Text)

        DayMonth = 0

        ' A January start means each period is one calendar year, so the query runs from 1/1/X to
        ' 12/31/X.
        If CurrMon = 1 Then
            State()
            Do While X <= YearTo
                Sql = "Select Sum(exp_quantity*exp_price) from expenses where exp_date_created Between #" & CurrYear & "/1/" & X & "# and #" & HolderYear & "/31/" & X & "# "
                cmd.CommandText = Sql
                ' A year with no expense rows gives a null sum, which is stored as 0 so the graph
                ' still has a bar for that year.
                If IsDBNull(cmd.ExecuteScalar) Then Value.Add(0) : Months.Add(X) : X += 1 : Continue Do
                Total = cmd.ExecuteScalar
                If Not Dr.IsClosed Then Dr.Close()
                Value.Add(Total) : Months.Add(X) : X += 1
            Loop
        Else
            ' This picks the last day of the end month; month 2 gets 28 here and is set per year in the loop.
            If HolderYear = 4 Or HolderYear = 6 Or HolderYear = 9 Or HolderYear = 11 Then
                ' Example: with setup_financial = 3 the period runs from month 4 to month 3, so
                ' DayMonth is 31 and year 2010 is summed from #4/1/2010# to #3/31/2011#.
                DayMonth = 30
            ElseIf HolderYear = 1 Or HolderYear = 3 Or HolderYear = 5 Or HolderYear = 7 Or HolderYear = 8 Or HolderYear = 10 Or HolderYear = 12 Then
                DayMonth = 31
            Else
                DayMonth = 28
            End If
            State()
            Do While X <= YearTo
                ' When the period ends in February, its length is taken from the following year.
                ' For X = 2011 this gives DaysInMonth(2012, 2) = 29.
                If HolderYear = 2 Then DayMonth = DateTime.DaysInMonth(X + 1, 2)
                ' The date literals are built as month/day/year, and the end date falls in year X
                ' + 1 because the period crosses the year boundary.
                Sql = "Select Sum(exp_quantity*exp_price) from expenses where exp_date_created Between #" & CurrYear & "/1/" & X & "# and #" & HolderYear & "/" & DayMonth & "/" & X + 1 & "# "
                cmd.CommandText = Sql
                If IsDBNull(cmd.ExecuteScalar) Then Value.Add(0) : Months.Add(X) : X += 1 : Continue Do
                Total = cmd.ExecuteScalar
                If Not Dr.IsClosed Then Dr.Close()
                Value.Add(Total) : Months.Add(X) : X += 1
            Loop
        End If

        'Delete the table if it already exists
        Try
            ' The drop fails when ExpYear does not yet exist, and the Catch then only creates it,
            ' so every run starts from an empty table.
            Sql = "Drop Table ExpYear"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Create Table ExpYear(ExpYearID Counter Primary Key,Year_ID integer,TotalPrice Double)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Sql = "Create Table ExpYear(ExpYearID Counter Primary Key,Year_ID integer,TotalPrice Double)"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End Try

        For z As Integer = 0 To Value.Count - 1
            ' Months and Value are filled in step, so index z pairs each year with its sum. Str
            ' writes the number with a period as the decimal separator whatever the culture
            ' settings are.
            Sql = "Insert into ExpYear(Year_ID,TotalPrice) Values(" & Months(z) & " , " & Str(Value(z)) & ")"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next
        ' Gd_Report tells frmReport which report to show over the rebuilt ExpYear table.
        Gd_Report = ReportsType.GRExpYear
        frmReport.rptViewer.ShowGotoPageButton = False
        frmReport.Show()

    End Sub

    ''' <summary>
    ''' The end-year list holds the 19 years after the start year and defaults to the next one. For
    ''' example, 2010 gives 2011 to 2029, with 2011 selected.
    ''' </summary>
    Private Sub cmbYearFrom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbYearFrom.SelectedIndexChanged
        cmbYearTo.Items.Clear()
        For i As Integer = 1 To 19 Step 1
            cmbYearTo.Items.Add(CInt(cmbYearFrom.Text) + i)
        Next
        cmbYearTo.Text = CInt(cmbYearFrom.Text) + 1
    End Sub

    Private Sub lAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lAdd.LinkClicked
        nCurr.Text = ""
        Panel2.Visible = True
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Index 0 is the "-Select-" entry that LoadCombo adds, so there is no mode to delete.
        If cmbPMode.SelectedIndex = 0 Then Exit Sub
        State()
        If Not Dr.IsClosed Then Dr.Close()
        nCurr.Text = ""
        Panel2.Visible = False
        If MsgBox("Are You Sure ! You want to delete this Payment mode", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            ' The row is deleted only after the user confirms with OK. The list is then cleared
            ' and reloaded so the deleted mode disappears.
            Sql = "Delete * from PAYMENT_MODES where modeId = " & GetItemData(cmbPMode, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmbPMode.Items.Clear()
            LoadCombo(cmbPMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        End If
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If Trim(nCurr.Text).Equals("") Then _
        Err.SetError(cmbPMode, "Cannot leave Payment Blank !") : Exit Sub

        Err.Clear()

        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' The mode name is passed as a positional ? parameter rather than joined into the SQL
        ' text.
        Sql = "Insert into PAYMENT_MODES(mode) values(?)"
        cmd.CommandText = Sql
        ' Parameters are cleared before and after the insert so that this value does not carry
        ' over to later queries on the shared cmd.
        cmd.Parameters.Clear()
        Dim modeParam = cmd.CreateParameter()
        modeParam.Value = Trim(nCurr.Text)
        cmd.Parameters.Add(modeParam)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox("Payment Mode Seved Successfuly!", MsgBoxStyle.Information, Clinic)
        cmbPMode.Focus()
        cmbPMode.Items.Clear()
        LoadCombo(cmbPMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        nCurr.Text = ""
        Panel2.Visible = False

    End Sub

    Private Sub Label47_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label47.Click
        Panel2.Visible = False
    End Sub

    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        Panel2.Visible = True
    End Sub

    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        If cmbPMode.SelectedIndex = 0 Then Exit Sub
        State()
        If Not Dr.IsClosed Then Dr.Close()
        nCurr.Text = ""
        Panel2.Visible = False
        If MsgBox("Are You Sure ! You want to delete this Payment mode", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            ' This does the same as LinkLabel1_LinkClicked, so the picture button and the link
            ' delete in the same way.
            Sql = "Delete * from PAYMENT_MODES where modeId = " & GetItemData(cmbPMode, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmbPMode.Items.Clear()
            LoadCombo(cmbPMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        End If
    End Sub

    ''' <summary>
    ''' Writes allValues and allPaid back to Emp_Expenses, with index Z updating the row whose
    ''' Emp_ExpID is Z + 1.
    ''' </summary>
    Private Sub UpdateEmpEx()
        Dim Z As Integer
        ' The condition Z < Length - 1 covers indexes 0 to Length - 2.
        Do While Z < allValues.Length - 1
            If expStatus = 0 Then
                State()
                Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(Z)) & ",Partial_Paid=" & Str(allPaid(Z)) & " where Emp_ExpID  = " & Z + 1
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Else
                State()
                Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(Z)) & ",Partial_Paid=" & Str(allPaid(Z)) & " where Emp_ExpID  = " & Z + 1
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                ' When expStatus is not 0, the share of the total is also stored. For example, 250
                ' against a txtTotal of 1000 gives a Percentage of 25.
                Sql = "Update Emp_Expenses set Percentage = " & Str(allValues(Z) / CDbl(txtTotal.Text) * 100) & ",Percentage_Paid= " & Str(allPaid(Z)) & " where Emp_ExpID  = " & Z + 1
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
            Z += 1
        Loop
    End Sub
End Class
