' Edits an existing expense record and keeps its per-employee split in step with it. dropEmp
' rebuilds the Emp_Expenses working table from Employees, giving one row per employee with empty
' amount columns. cmdEdit_Click runs a chain of input checks, then rewrites the selected expenses
' row one column at a time. It then copies each employee's nonzero share from Emp_Expenses into
' Expenses_Details. The radio buttons set expStatus, which chooses amount or percentage columns
' and refreshes the grid, and clearMe resets controls and shared totals before rebuilding the
' working table. All database work shares the form-level cmd, Dr and Sql, so each reader is closed
' before the next command runs.
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    Private Sub dropEmp()
        ' The three lists run in parallel: the employee id, first name and last name at the same
        ' index belong to one employee.
        Dim y, x, z As New ArrayList
        Dim i As Integer
        Call State()

        Sql = "Select * from Employees "
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ' If Employees is empty, the lists stay empty and the rebuilt table has no rows.
        If Dr.HasRows Then
            While Dr.Read = True
                y.Add(CInt(Dr("empId")))
                x.Add(Dr("emp_firstname"))
                z.Add(Dr("emp_lastname"))
            End While
        End If
        ' The reader is closed first so the shared command can run the Drop on the same
        ' connection.
        Dr.Close()
        Call State()
        ' Dropping and recreating the table discards every partial and percentage value entered
        ' before. Counter gives Emp_ExpID an autonumber key.
        Sql = "Drop Table Emp_Expenses"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        ' The four Double columns start out null. The edit later reads only rows where the chosen
        ' column is not null and not zero.
        Sql = "Create Table Emp_Expenses(Emp_ExpID Counter Primary Key,Emp_ID Number,Emp_firstname nvarChar(50),Emp_lastname nvarChar(50),Partial_Expenses Double,Percentage Double,Partial_Paid Double,Percentage_Paid Double)"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        For i = 0 To y.Count - 1
            ' The id is joined into the text as an integer that came from CInt. The names go
            ' through ? markers, which are filled in the order the parameters are added, so first
            ' name must be added before last name.
            Sql = "Insert into Emp_Expenses(Emp_ID,Emp_firstname,Emp_lastname) Values(" & y(i) & " , ? , ?)"
            cmd.CommandText = Sql
            ' Parameters are cleared before and after each insert. Later commands that set only
            ' CommandText then carry no leftover values.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@FirstName", x(i))
            cmd.Parameters.AddWithValue("@LastName", z(i))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        Next
    End Sub

    Private Sub rbP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbP.CheckedChanged
        ' Percentage mode is 1. cmdEdit_Click reads the Percentage columns whenever expStatus is
        ' not 0.
        expStatus = 1
        subGridView(expStatus)
    End Sub

    Private Sub rbA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbA.CheckedChanged
        ' While loads is True, the first change only resets the flag and skips the refresh. Every
        ' later change switches to amount mode (0) and reloads the grid.
        If loads = True Then
            loads = False
        Else
            expStatus = 0
            subGridView(expStatus)
        End If
    End Sub

    Private Sub txtDescription_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDescription.TextChanged
        ' Clears every marker on the provider, not only the one on the description.
        errProviderCat.Clear()
    End Sub

    Private Sub cmbSupplier_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSupplier.SelectedIndexChanged
        ' Entries 0 and 1 are not suppliers; cmdEdit_Click rejects both. Choosing a later entry
        ' clears the error markers.
        If cmbSupplier.SelectedIndex > 1 Then
            errProviderCat.Clear()
        End If
        ' Entry 1 opens the supplier form as a child of Main, after closeallButNotThis is given
        ' this form and its FormName value.
        If cmbSupplier.SelectedIndex = 1 Then
            Frm_Enum = FormName.Expenses
            closeallButNotThis(Me, Frm_Enum, True)
            frmSupplier.MdiParent = Main
            frmSupplier.Show()
        End If
    End Sub

    Private Sub cmbStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbStatus.SelectedIndexChanged
        Label24.Text = cmbStatus.Text
        ' The placeholder entry is shown as "None" rather than as its own text.
        If cmbStatus.Text = "-Select-" Then
            Label24.Text = "None"
        End If
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' When Access_Expenses is False, no edit happens. A Yes answer opens the upgrade page
        ' through the shell, and any failure to start it shows a connection message.
        If MoSch.Access_Expenses = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vendor.example/upgrade/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else
            ' Each check puts a marker on the first control that fails and goes no further.
            ' Err.Clear resets the VB Err object before the next check.
            If Trim(catName.Text) = "" Then
                errProviderCat.SetError(cmdCat, "Select Any Category")
            Else
                Err.Clear()
                If Trim(txtUnits.Text) = "" Then
                    errProviderCat.SetError(txtUnits, "Fill How many Unit You want .....")
                Else
                    Err.Clear()
                    If Trim(txtPrice.Text) = "" Then
                        errProviderCat.SetError(txtPrice, "Fill the price of each unit ")
                    Else
                        Err.Clear()
                        If Trim(txtBalance.Text) = "" Then
                            errProviderCat.SetError(txtBalance, "Fill the price of each unit ")
                        Else
                            Err.Clear()
                            ' Index 0 is the placeholder entry in both the payment-mode and status
                            ' lists.
                            If cmbPMode.SelectedIndex = 0 Then
                                errProviderCat.SetError(cmbPMode, "Select the payment mode you want to pay with it")
                            Else
                                Err.Clear()
                                If cmbStatus.SelectedIndex = 0 Then
                                    errProviderCat.SetError(cmbStatus, "Select the way you wish to pay with it")
                                Else
                                    Err.Clear()
                                    ' Entries 0 and 1 are the placeholder and the entry that opens
                                    ' the supplier form, so neither counts as a supplier.
                                    If cmbSupplier.SelectedIndex = 0 Or cmbSupplier.SelectedIndex = 1 Then
                                        errProviderCat.SetError(cmbSupplier, "Select the supplier name")
                                    Else
                                        Err.Clear()
                                        ' AccountOfCheck must already be True. It is set outside
                                        ' this method and gates the employee split check.
                                        If AccountOfCheck = False Then
                                            errProviderCat.SetError(cmdAccount, "fill employees expenses ok")
                                        Else
                                            Err.Clear()

                                            ' The last element of allValues, rounded to 4 places,
                                            ' must equal txtTotal once its text is converted to a
                                            ' number. For example, 12.34567 rounds to 12.3457 and
                                            ' passes against "12.3457" but fails against "12.35".
                                            If Math.Round(allValues(allValues.Length - 1), 4) > txtTotal.Text Then
                                                errProviderCat.SetError(txtTotal, "InCorrect Change")

                                            ElseIf Math.Round(allValues(allValues.Length - 1), 4) < txtTotal.Text Then
                                                errProviderCat.SetError(txtTotal, "InCorrect Change")

                                            Else

                                                Dim idx As Object
                                                Dim sumAllpaid As Double = 0
                                                ' Adds up every entry of allPaid to get the total
                                                ' paid across all shares.
                                                For idx = 0 To allPaid.Length - 1
                                                    sumAllpaid = sumAllpaid + allPaid(idx)
                                                Next

                                                ' For example, with TotalPaid 100, a txtPaid of 120
                                                ' fails here. Shares of 60 and 30 sum to 90 and fail
                                                ' the next check, while 60 and 40 pass.
                                                If Val(txtPaid.Text) > TotalPaid Then
                                                    errProviderCat.SetError(cmdAccount, "The Enterd amount more than the paid amoun")
                                                Else
                                                    If sumAllpaid < TotalPaid Then
                                                        errProviderCat.SetError(cmdAccount, "The Enterd amount less than the paid amoun")
                                                    Else
                                                        Call UpdateEmpEx()
                                                        ' A final combined check repeats the earlier ones
                                                        ' and also rejects units or a price entered as "0".
                                                        If AccountOfCheck = True And _
                                                        catName.Text <> "" And _
                                                        (txtUnits.Text <> "" And _
                                                         txtUnits.Text <> "0") _
                                                        And (txtPrice.Text <> "" And _
                                                             txtPrice.Text <> "0") And _
                                                        (cmbPMode.SelectedIndex <> 0 Or cmbPMode.SelectedIndex <> 1) And (cmbSupplier.SelectedIndex <> 0 _
                                                             Or cmbSupplier.SelectedIndex <> 1) And cmbStatus.SelectedIndex <> 0 _
                                                             Then
                                                            Dim i As Integer
                                                            Dim catid As Integer
                                                            Dim Supid, PayMode, Exp_status As Integer

                                                            ' An unset seExpId means no saved expense is
                                                            ' selected, so there is no row to update.
                                                            If seExpId = Nothing Then
                                                                MsgBox("Save it First")
                                                                Exit Sub
                                                            End If
                                                            '///////////////////////////////////////////////////////////////////
                                                            If cmbSupplier.SelectedIndex > 1 Then
                                                                Supid = GetItemData(cmbSupplier, -1)
                                                            End If
                                                            If cmbPMode.SelectedIndex > 1 Then
                                                                PayMode = GetItemData(cmbPMode, -1)
                                                            End If
                                                            If cmbStatus.SelectedIndex > 0 Then
                                                                Exp_status = GetItemData(cmbStatus, -1)
                                                            End If

                                                            Call State()
                                                            ' Single quotes in Exp_Code are doubled so they
                                                            ' cannot end the string literal. If no row matches,
                                                            ' catid stays 0.
                                                            Sql = "Select CatId from Cat_Test where Exp_Code = '" & Replace(Exp_Code, "'", "''") & "'"
                                                            cmd.CommandText = Sql
                                                            Dr = cmd.ExecuteReader
                                                            If Dr.HasRows Then
                                                                Dr.Read()
                                                                catid = Dr("CatId")
                                                            End If
                                                            Dr.Close()

                                                            Call State()
                                                            Call UpdateEmpEx()
                                                            cmd.ExecuteNonQuery()
                                                            ' Each column is set by its own statement keyed on
                                                            ' seExpId. Val reads the leading number of a text,
                                                            ' so "12abc" gives 12 and an empty text gives 0.
                                                            Sql = "Update expenses set exp_details = ? where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.Parameters.Clear()
                                                            cmd.Parameters.AddWithValue("@Details", txtDescription.Text)
                                                            cmd.ExecuteNonQuery()
                                                            cmd.Parameters.Clear()
                                                            Sql = "Update expenses set exp_quantity = ? where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.Parameters.AddWithValue("@Quantity", Val(txtUnits.Text))
                                                            cmd.ExecuteNonQuery()
                                                            cmd.Parameters.Clear()
                                                            Sql = "Update expenses set exp_price = ? where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.Parameters.AddWithValue("@Price", Val(txtPrice.Text))
                                                            cmd.ExecuteNonQuery()
                                                            cmd.Parameters.Clear()
                                                            Sql = "Update expenses set exp_paid = ? where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.Parameters.AddWithValue("@Paid", Val(txtPaid.Text))
                                                            cmd.ExecuteNonQuery()
                                                            cmd.Parameters.Clear()
                                                            Sql = "Update expenses set exp_balance = ? where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.Parameters.AddWithValue("@Balance", Val(txtBalance.Text))
                                                            cmd.ExecuteNonQuery()
                                                            cmd.Parameters.Clear()
                                                            ' PayMode is taken from the current selection again
                                                            ' here, even for entries the earlier check skipped.
                                                            PayMode = GetItemData(cmbPMode, -1)
                                                            Sql = "Update expenses set exp_mode =" & PayMode & " where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            ' The date goes in as a quoted literal formatted by
                                                            ' LocalFormat. The modified date below also comes
                                                            ' from the picker, not the clock.
                                                            Sql = "Update expenses set exp_date = '" & Format(dtpDate.Value, LocalFormat) & "' where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            Sql = "Update expenses set exp_status = " & Exp_status & " where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            Sql = "Update expenses set exp_supplier = " & Supid & " where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            Sql = "Update expenses set exp_date_modified = '" & Format(dtpDate.Value, LocalFormat) & "' where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            ' The Percentage column stores the mode flag: 0 for
                                                            ' amounts, 1 for percentages.
                                                            Sql = "Update expenses set Percentage = '" & expStatus & "' where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            Sql = "Update expenses set exp_category = '" & catid & "' where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()
                                                            Sql = "Update expenses set exp_tax = ? where expId = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.Parameters.AddWithValue("@Tax", Val(txtTax.Text))
                                                            cmd.ExecuteNonQuery()
                                                            cmd.Parameters.Clear()

                                                            ' Parallel lists: employee id, share, and paid part
                                                            ' of that share.
                                                            Dim Y, x, z As ArrayList
                                                            Y = New ArrayList
                                                            x = New ArrayList
                                                            z = New ArrayList
                                                            ' expStatus chooses the amount or percentage
                                                            ' columns. Rows with a null or zero share are
                                                            ' skipped, so only employees who take part get
                                                            ' detail rows.
                                                            If expStatus = 0 Then
                                                                Sql = "SELECT Emp_Id,Partial_Expenses,Partial_Paid FROM Emp_Expenses WHERE Partial_Expenses Is Not Null and Partial_Expenses <> 0;"
                                                                cmd.CommandText = Sql
                                                                Dr = cmd.ExecuteReader
                                                                If Dr.HasRows Then
                                                                    While Dr.Read = True
                                                                        Y.Add(CInt(Dr("Emp_Id")))
                                                                        x.Add(CDbl(Dr("Partial_Expenses")))
                                                                        z.Add(CDbl(Dr("Partial_Paid")))
                                                                    End While
                                                                End If
                                                                Dr.Close()
                                                            Else
                                                                Sql = "SELECT Emp_Id,Percentage,Percentage_Paid FROM Emp_Expenses WHERE Percentage Is Not Null and Percentage <> 0;"
                                                                cmd.CommandText = Sql
                                                                Dr = cmd.ExecuteReader
                                                                If Dr.HasRows Then
                                                                    While Dr.Read = True
                                                                        Y.Add(CInt(Dr("Emp_Id")))
                                                                        x.Add(CDbl(Dr("Percentage")))
                                                                        z.Add(CDbl(Dr("Percentage_Paid")))
                                                                    End While
                                                                End If
                                                                Dr.Close()
                                                            End If
                                                            ' The record's old detail rows are removed first, so
                                                            ' editing the same record twice does not duplicate
                                                            ' them.
                                                            Sql = "Delete * from Expenses_Details where expenses_id = " & seExpId
                                                            cmd.CommandText = Sql
                                                            cmd.ExecuteNonQuery()


                                                            For i = 0 To Y.Count - 1
                                                                ' Str writes numbers with a period decimal separator
                                                                ' whatever the culture, plus a leading space for
                                                                ' positive values. For example, Str(12.5) gives "
                                                                ' 12.5", which the SQL literal accepts.
                                                                Sql = "Insert into Expenses_Details (expenses_id,employee_id,expenses_amount,Expenses_Paid_Amount,date_created,date_modified) values(" & seExpId & ", " & Y(i) & "," & Str(x(i)) & "," & Str(z(i)) & ",'" & Format(dtpDate.Value, LocalFormat) & "', '" & Format(dtpDate.Value, LocalFormat) & "')"
                                                                cmd.CommandText = Sql
                                                                cmd.ExecuteNonQuery()
                                                            Next
                                                            ' clearMe already rebuilds the working table and
                                                            ' reloads both grids. The calls after it do the same
                                                            ' again and leave the grid in amount mode.
                                                            MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
                                                            Call clearMe()
                                                            Call dropEmp()
                                                            subGridView(0)
                                                            Call subExpGridView()
                                                            EditG = False
                                                            cmdCat.Enabled = True

                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the entry fields, the search filters and the shared totals, then rebuilds
    ''' Emp_Expenses. Any split that has not been saved is lost.
    ''' </summary>
    Private Sub clearMe()
        txtTax.Text = ""
        ' TotalPaid goes back to 0, so the paid checks in cmdEdit_Click start again from nothing.
        TotalPaid = 0
        txtUnits.Text = ""
        txtPrice.Text = ""
        txtTotal.Text = ""
        txtBalance.Text = ""
        txtPaid.Text = ""
        txtDescription.Text = ""
        Label14.Text = "0"
        Label15.Text = "0"

        dtpDate.Enabled = True
        EditG = False
        secatN.Text = ""
        seCmbStatus.SelectedIndex = 0
        seCmbSupplier.SelectedIndex = 0
        secmbPMode.SelectedIndex = 0
        ' Setting the pickers from a short date string drops the time of day.
        dtpFrom.Value = System.DateTime.Now.ToShortDateString
        dtpTo.Value = System.DateTime.Now.ToShortDateString
        cmdAccount.Enabled = True

        catName.Text = ""
        ' Index 0 is the placeholder entry, which the edit validation rejects until a real choice
        ' is made.
        cmbPMode.SelectedIndex = 0
        cmbStatus.SelectedIndex = 0
        cmbSupplier.SelectedIndex = 0
        dtpDate.Value = DateTime.Today

        ' The employee split panel and grid are hidden until they are opened again.
        panExp.Visible = False
        gridEmpExpenses.Visible = False
        Label14.Visible = False
        Label15.Visible = False
        Label12.Visible = False
        Label13.Visible = False
        SCond = ""
        rbP.Enabled = True
        rbA.Enabled = True
        fload5 = 0

        Call ApplyFormat(dtpDate)
        Call ApplyFormat(dtpFrom)
        Call ApplyFormat(dtpTo)


        ' Runs after the fields are reset. It rebuilds the working table and reloads the employee
        ' grid in amount mode (0).
        Call dropEmp()
        Call subGridView(0)
        Call subExpGridView()

        ' allValues shrinks to one element set to 0. The total check in cmdEdit_Click then
        ' compares against 0 until new values are computed.
        ReDim Preserve allValues(0)
        allValues(0) = 0
        errProviderCat.Clear()
        Call FormValidate(Me)
        ' Edit stays disabled until it is enabled again elsewhere.
        cmdEdit.Enabled = False

        ' The year and month lists go to their first entry. The Text of the two year lists is then
        ' replaced with the current year.
        cmbYear.SelectedIndex = 0
        cmbYearFrom.SelectedIndex = 0
        cmbYearTo.SelectedIndex = 0
        cmbMonth.SelectedIndex = 0
        cmbMonthTo.SelectedIndex = 0

        cmbYearFrom.Text = ""
        cmbYearFrom.Text = Date.Today.Year.ToString()

        cmbYear.Text = ""
        cmbYear.Text = Date.Today.Year.ToString()

        ' The date formats are applied again after the pickers' values have changed above.
        Call ApplyFormat(dtpDate)
        Call ApplyFormat(dtpFrom)
        Call ApplyFormat(dtpTo)
    End Sub

End Class
