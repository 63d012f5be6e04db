' Saves an expense entry from the form's fields. cmdSave_Click checks the entry and the
' per-employee split, inserts one expenses row, and then writes one Expenses_Details row for each
' employee share it reads back from Emp_Expenses. cmdAccount_Click shows or hides the split panel
' and sets TotalPaid from txtPaid, which the save compares against the sum of allPaid. In edit
' mode it also writes the allValues and allPaid arrays into Emp_Expenses. cmdCat_Click shows or
' hides the category tree. The handlers share form-level state (AccountOfCheck, allValues,
' allPaid, TotalPaid, expStatus, CountClick), so the split panel has to be filled in before a save
' can pass its checks.
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is written unless every check passes. Each failed check puts its message on the
    ''' related control through errProviderCat and returns, so the user sees one problem at a time,
    ''' in this order: module access, required fields, split totals, then status.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' When Access_Expenses is False, the sub offers an upgrade and then always exits without
        ' saving, whichever button is pressed.
        If Access_Expenses = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes Then
                Try
                    ' Process.Start with a URL opens it in the default handler. Any exception it
                    ' raises is reported as a connection error.
                    Process.Start("http://www.vendor.example/upgrade.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else : Exit Sub
            End If
            Exit Sub
        End If

        Dim catId, pmode, suppId, status As Integer
        Dim I As Object
        Dim J As Integer
        Dim SumPaid As Double
        If Trim(catName.Text) = "" Then
            errProviderCat.SetError(cmdCat, "Select Any Category")
            Exit Sub
        End If
        Err.Clear()
        If Trim(txtUnits.Text) = "" Or Trim(txtUnits.Text) = "0" Then
            errProviderCat.SetError(txtUnits, "Fill How many Unit You want .....")
            Exit Sub
        End If
        Err.Clear()
        If Trim(txtPrice.Text) = "" Or Trim(txtPrice.Text) = "0" Then
            errProviderCat.SetError(txtPrice, "Fill the price of each unit ")
            Exit Sub
        End If
        Err.Clear()
        If Trim(txtBalance.Text) = "" Then
            errProviderCat.SetError(txtBalance, "Fill the price of each unit ")
            Exit Sub
        End If
        Err.Clear()
        ' Index 0 of cmbPMode, and indexes 0 and 1 of cmbSupplier, count as no selection. Further
        ' down, IDs are read only for supplier indexes above 1 and mode indexes above 0.
        If cmbPMode.SelectedIndex = 0 Then
            errProviderCat.SetError(cmbPMode, "Select the payment mode you want to pay with it")
            Exit Sub
        End If
        Err.Clear()
        If cmbSupplier.SelectedIndex = 0 Or cmbSupplier.SelectedIndex = 1 Then
            errProviderCat.SetError(cmbSupplier, "Select the supplier name")
            Exit Sub
        End If
        Err.Clear()
        If AccountOfCheck = False Then
            errProviderCat.SetError(cmdAccount, "Fill employees expenses with Total Expenses")
            Exit Sub
        End If
        Err.Clear()
        ' The last element of allValues is compared with txtTotal after rounding to four places,
        ' and both directions are rejected, so only equality passes. For example, 149.99999 rounds
        ' to 150 and passes when the total is 150.
        If Math.Round(allValues(allValues.Length - 1), 4) > txtTotal.Text Then
            errProviderCat.SetError(txtTotal, "InCorrect Change")
            Exit Sub
        End If
        If Math.Round(allValues(allValues.Length - 1), 4) < txtTotal.Text Then
            errProviderCat.SetError(txtTotal, "InCorrect Change")
            Exit Sub
        End If
        For I = 0 To allPaid.Length - 1
            SumPaid = SumPaid + allPaid(I)
        Next I
        ' expStatus 0 is amount mode: the paid shares must sum exactly to TotalPaid. Any other
        ' value is percentage mode, where the shares must total exactly 100. For example, shares
        ' of 60 and 40 pass, while 60 and 30 give the "less than" error.
        If expStatus = 0 Then
            If SumPaid > TotalPaid Then
                errProviderCat.SetError(cmdAccount, "The Enterd amount more than the paid amoun")
                Exit Sub
            ElseIf SumPaid < TotalPaid Then
                errProviderCat.SetError(cmdAccount, "The Enterd amount less than the paid amoun")
                Exit Sub
            End If
        Else
            If 100 < SumPaid Then
                errProviderCat.SetError(cmdAccount, "The Enterd amount more than the paid amoun")
                Exit Sub
            ElseIf 100 > SumPaid Then
                errProviderCat.SetError(cmdAccount, "The Enterd amount less than the paid amoun")
                Exit Sub
            End If
        End If


        If cmbStatus.SelectedIndex = 0 Then
            errProviderCat.SetError(cmbStatus, "Select the status")
            Exit Sub
        End If

        ' This is called only after every check has passed, and before the expense row is inserted
        ' and the Emp_Expenses rows are read back.
        UpdateEmpEx()

        ' cmbStatus, units and price are also checked above, before UpdateEmpEx runs.
        If AccountOfCheck = True And Trim(catName.Text) <> "" And (Trim(txtUnits.Text) <> "" And Trim(txtUnits.Text) <> "0") And (txtPrice.Text <> "" And txtPrice.Text <> "0") And (cmbPMode.SelectedIndex <> 0 Or cmbPMode.SelectedIndex <> 1) And (cmbSupplier.SelectedIndex <> 0 Or cmbSupplier.SelectedIndex <> 1) And cmbStatus.SelectedIndex <> 0 Then
            ' An ID is read only when its combo has a real selection. Otherwise the Integer stays
            ' 0, and 0 is written into the insert.
            If cmbSupplier.SelectedIndex > 1 Then suppId = GetItemData(cmbSupplier, -1)
            If cmbPMode.SelectedIndex > 0 Then pmode = GetItemData(cmbPMode, -1)
            If cmbStatus.SelectedIndex > 0 Then status = GetItemData(cmbStatus, -1)
            State()
            ' The category ID is looked up by Exp_Code. If no row matches, catId stays 0 and the
            ' reader stays open until the Close after the Max query.
            Sql = "Select CatId from Cat_Test where Exp_Code = '" & Replace(Exp_Code, "'", "''") & "'"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                catId = Dr("CatId")
                Dr.Close()
            End If
            State()
            ' When fromOut is True, the text in txtCode is also stored as expCode, the flag is
            ' reset and expGridView is re-enabled. Otherwise the expCode column is left out of the
            ' insert.
            If fromOut = True Then
                expGridView.Enabled = True
                fromOut = False
                ' Numeric text goes through SqlNumber. The single dtpDate value fills exp_date,
                ' exp_date_created and exp_date_modified, and expStatus is stored in the
                ' percentage column.
                Sql = "insert into expenses(expCode,exp_category,exp_details,exp_quantity,exp_price,exp_paid,exp_balance,exp_mode,exp_date,exp_status,exp_supplier,exp_date_created,exp_date_modified,percentage,exp_Tax) Values('" & Replace(Trim(txtCode.Text), "'", "''") & "'," & catId & ",'" & Replace(txtDescription.Text, "'", "''") & "' , " & SqlNumber(txtUnits.Text) & ", " & SqlNumber(txtPrice.Text) & "," & SqlNumber(txtPaid.Text) & "," & SqlNumber(txtBalance.Text) & "," & pmode & ",'" & Format(dtpDate.Value, LocalFormat) & "'," & status & ", " & suppId & ", '" & Format(dtpDate.Value, LocalFormat) & "', '" & Format(dtpDate.Value, LocalFormat) & "'," & expStatus & "," & SqlNumber(txtTax.Text) & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Else
                Sql = "insert into expenses(exp_category,exp_details,exp_quantity,exp_price,exp_paid,exp_balance,exp_mode,exp_date,exp_status,exp_supplier,exp_date_created,exp_date_modified,percentage,exp_Tax) Values(" & catId & ",'" & Replace(txtDescription.Text, "'", "''") & "' , " & SqlNumber(txtUnits.Text) & ", " & SqlNumber(txtPrice.Text) & "," & SqlNumber(txtPaid.Text) & "," & SqlNumber(txtBalance.Text) & "," & pmode & ",'" & Format(dtpDate.Value, LocalFormat) & "'," & status & ", " & suppId & ", '" & Format(dtpDate.Value, LocalFormat) & "', '" & Format(dtpDate.Value, LocalFormat) & "'," & expStatus & "," & SqlNumber(txtTax.Text) & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
            ' The row just inserted is taken to be the one with the largest ExpId. That value
            ' links every Expenses_Details row written below.
            Sql = "Select Max(ExpId) from expenses"
            cmd.CommandText = Sql
            Dim Barcode As Integer
            ' ExecuteScalar returns an Object, which is converted implicitly to Integer here.
            Barcode = cmd.ExecuteScalar
            ' This closes the category reader in the case where no Cat_Test row was found.
            Dr.Close()
            Dim EmpID As New ArrayList
            Dim Expen As New ArrayList
            Dim Paid As New ArrayList
            ' Amount mode copies only the employees with a nonzero Partial_Expenses. Percentage
            ' mode copies Percentage and Percentage_Paid for every row. The three lists are filled
            ' together, so index J refers to the same employee in each.
            If expStatus = 0 Then
                Sql = "SELECT Emp_Id,Partial_Expenses,Partial_Paid FROM Emp_Expenses WHERE Partial_Expenses is not null and Partial_Expenses <> 0;"
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        EmpID.Add(CInt(Dr("Emp_Id")))
                        Expen.Add(CDbl(Dr("Partial_Expenses")))
                        Paid.Add(CDbl(Dr("Partial_Paid")))
                    End While
                End If
                Dr.Close()
            Else
                Sql = "SELECT Emp_Id,Percentage,Percentage_Paid FROM Emp_Expenses "
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        EmpID.Add(CInt(Dr("Emp_Id")))
                        Expen.Add(CDbl(Dr("Percentage")))
                        Paid.Add(CDbl(Dr("Percentage_Paid")))
                    End While
                End If
                Dr.Close()
            End If
            For J = 0 To EmpID.Count - 1
                ' Str always uses "." as the decimal point and adds a leading space for
                ' non-negative values, so Str(12.5) gives " 12.5", which SQL accepts.
                Sql = "Insert into Expenses_Details (expenses_id,employee_id,expenses_amount,Expenses_Paid_Amount,date_created,date_modified) values(" & Barcode & ", " & EmpID.Item(J) & "," & Str(Expen.Item(J)) & "," & Str(Paid.Item(J)) & ",'" & Format(dtpDate.Value, LocalFormat) & "', '" & Format(dtpDate.Value, LocalFormat) & "')"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
            ' Once the rows are written, the grids are refreshed and the form is cleared before
            ' the confirmation message is shown.
            subExpGridView()
            dropEmp()
            subGridView(0)
            clearMe()
            MsgBox("Data Saved Successfuly ")
        End If
    End Sub

    Private Sub cmdCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCat.Click
        ' Setting nodesCount to -1 makes each ReDim give an array with upper bound -1, which is
        ' empty. The arrays are therefore reset before Fill_TreeView rebuilds the tree, and a
        ' second click only hides it.
        nodesCount = -1
        If tvExpenses.Visible = False Then
            ReDim Preserve nodesID(nodesCount)
            ReDim Preserve nodesParentID(nodesCount)
            ReDim Preserve nodesText(nodesCount)
            ReDim Preserve nodesCode(nodesCount)
            ReDim Preserve UnodesCode(nodesCount)
            tvExpenses.Nodes.Clear()
            Fill_TreeView(tvExpenses)
            tvExpenses.BringToFront()
            tvExpenses.Visible = True
            tvExpenses.Focus()
        Else
            tvExpenses.Visible = False
            tvExpenses.Focus()
        End If
    End Sub

    ''' <summary>
    ''' CountClick switches this button between two states: at 0 it checks the inputs and shows the
    ''' split panel, and at 1 it hides the panel. If txtPaid is not numeric, the conversion throws
    ''' and TotalPaid is set to 0.
    ''' </summary>
    Private Sub cmdAccount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccount.Click
        Dim I As Object
        Try
            TotalPaid = txtPaid.Text()
        Catch ex As Exception
            TotalPaid = 0
        End Try
        If CountClick = 0 Then
            ' Paid and total must both be filled in and nonzero. Otherwise the panel and its
            ' labels stay hidden and AccountOfCheck is cleared, so a save is refused.
            If txtPaid.Text = "" Or txtPaid.Text = "0" Or txtTotal.Text = "" Or txtTotal.Text = "0" Then
                MsgBox("Fill Each Values of amount of Units and the price of each Unit First!!! ")
                panExp.Visible = False
                gridEmpExpenses.Visible = False
                Label12.Visible = False
                Label13.Visible = False
                Label14.Visible = False
                Label15.Visible = False
                rbA.Visible = False
                rbP.Visible = False
                AccountOfCheck = False
                Exit Sub
            End If
            ' For a new entry (EditG False), the labels start with nothing paid and everything
            ' remaining, or 0 and 100% in percentage mode.
            If EditG = False Then
                AccountOfCheck = False
                If expStatus = 0 Then
                    PaidText = "  " & 0
                    RemText = "  " & txtTotal.Text
                    lblpaid.Text = "  " & 0
                    lblRemainpaid.Text = "  " & txtPaid.Text
                Else
                    PaidText = "  " & 0
                    RemText = "  " & 100 & "%"
                    lblpaid.Text = "  " & 0
                    lblRemainpaid.Text = "  " & 100 & "%"
                End If
            Else
                ' Each element of allValues except the last is written to the Emp_Expenses row
                ' whose Emp_ExpID is the index plus one, so index 0 goes to row 1. The last
                ' element holds the allocated total, which the save check and the labels use.
                I = 0
                While I < allValues.Length - 1
                    If expStatus = 0 Then
                        State()
                        Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(I)) & ",Partial_Paid=" & Str(allPaid(I)) & " where Emp_ExpID  = " & I + 1
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Else
                        State()
                        Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(I)) & ",Partial_Paid=" & Str(allPaid(I)) & " where Emp_ExpID  = " & I + 1
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        ' Percentage is the share divided by the total, times 100. For example, 30
                        ' of a 120 total is stored as 25.
                        Sql = "Update Emp_Expenses set Percentage = " & Str(allValues(I) / txtTotal.Text * 100) & ",Percentage_Paid= " & Str(allPaid(I)) & " where Emp_ExpID  = " & I + 1
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                    I = I + 1
                End While
                subGridView(expStatus)
                panExp.Visible = True
                gridEmpExpenses.Visible = True
                Label14.Visible = True
                Label15.Visible = True
                Label12.Visible = True
                Label13.Visible = True
                ' Paid is the last allValues element and the remainder is the total minus it. With
                ' a total of 200 and 150 allocated, amount mode shows 150 and 50, and percentage
                ' mode shows 75% and 25%.
                If AccountOfCheck = True Then
                    If expStatus = 0 Then
                        PaidText = "  " & allValues(allValues.Length - 1)
                        RemText = "  " & txtTotal.Text - allValues(allValues.Length - 1)
                    Else
                        PaidText = "  " & allValues(allValues.Length - 1) / txtTotal.Text * 100 & "%"
                        RemText = "  " & (txtTotal.Text - allValues(allValues.Length - 1)) / txtTotal.Text * 100 & "%"
                    End If
                Else
                    If expStatus = 0 Then
                        PaidText = "  " & allValues(allValues.Length - 1)
                        RemText = "  " & txtTotal.Text - allValues(allValues.Length - 1)
                    Else
                        PaidText = "  " & allValues(allValues.Length - 1) / txtTotal.Text * 100 & "%"
                        RemText = "  " & (txtTotal.Text - allValues(allValues.Length - 1)) / txtTotal.Text * 100 & "%"
                    End If
                End If
            End If
            Label14.Text = PaidText
            Label15.Text = RemText
            panExp.Visible = True
            gridEmpExpenses.Visible = True
            Label12.Visible = True
            Label13.Visible = True
            Label14.Visible = True
            Label15.Visible = True
            rbA.Visible = True
            rbP.Visible = True
            cmdAccount.Enabled = True
            CountClick = 1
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
        End If
    End Sub


    ''' <summary>
    ''' Handling DataError replaces the grid's default error dialog with a short message asking for
    ''' numbers.
    ''' </summary>
    Private Sub gridEmpExpenses_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles gridEmpExpenses.DataError
        MsgBox("Fill With Number only", MsgBoxStyle.Information, Clinic)
    End Sub

    ''' <summary>
    ''' With a comma-decimal culture, for example, "12,5" becomes "12.5". Empty or non-numeric text
    ''' makes CDbl throw, so callers must pass text that converts.
    ''' </summary>
    Private Function SqlNumber(ByVal value As String) As String
        ' The text is read in the current culture, as the form's totals are, and written in the
        ' invariant culture, so the SQL always gets "." as the decimal separator. "R" writes the
        ' value back without losing digits.
        Return CDbl(value).ToString("R", System.Globalization.CultureInfo.InvariantCulture)
    End Function

End Class
