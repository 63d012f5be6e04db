' Loads a clicked expense row into the edit controls, rebuilds each employee's share of it in
' Emp_Expenses, and keeps the status combo in step with the total, paid and balance boxes. The
' grid click reads Cat_Test, expenses and expenses_details, writes Partial_Expenses and
' Partial_Paid rows through the shared cmd and Dr, then fills allValues, allPaid and
' checkedCellEdit by Emp_ExpID before calling subGridView. AccountOfCheck, set by that click,
' gates deletion. A category tree search resolves a node to its Exp_Code and collects into catIds
' the CatId of that code and of each shorter space-separated prefix.
Imports System.Data.OleDb

Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first click only sets num_grid_click, so cmdAccount is enabled from the second click
    ''' onward. Any exception in the steps below, such as a non-numeric cell or a missing expenses
    ''' row, lands in the Catch, which closes Dr, clears the form and leaves EditG False.
    ''' </summary>
    Private Sub expGridView_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles expGridView.CellClick

        PaidText = " "
        RemText = ""
        Try
            If num_grid_click = 1 Then
                cmdAccount.Enabled = True
            Else
                num_grid_click = 1
            End If
            With (expGridView)
                Dim r As Short = .CurrentCell.RowIndex
                EditG = True
                seExpId = .Rows(r).Cells(0).Value.ToString
                catName.Text = .Rows(r).Cells(1).Value.ToString
                ' Cell 16 is converted implicitly to Integer, so non-numeric text throws here and
                ' the Catch resets the form.
                Dim seCatId As Integer = .Rows(r).Cells(16).Value.ToString
                State()
                Sql = "Select Exp_Code from Cat_Test where CatId = " & seCatId
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    Dr.Read()
                    Exp_Code = Dr("Exp_Code")
                End If
                Dr.Close()

                txtDescription.Text = .Rows(r).Cells(2).Value.ToString
                SelectCombo(cmbPMode, Val(IIf(IsDBNull(.Rows(r).Cells(13).Value), 0, .Rows(r).Cells(13).Value)), "")
                SelectCombo(cmbStatus, Val(IIf(IsDBNull(.Rows(r).Cells(14).Value), 0, .Rows(r).Cells(14).Value)), "")
                SelectCombo(cmbSupplier, Val(IIf(IsDBNull(.Rows(r).Cells(15).Value), 0, .Rows(r).Cells(15).Value)), "")
                dtpDate.Value = (.Rows(r).Cells(11).Value.ToString)
                txtUnits.Text = .Rows(r).Cells(3).Value.ToString
                txtPrice.Text = .Rows(r).Cells(4).Value.ToString
                ' Both texts are converted implicitly before multiplying: units "3" and price
                ' "2.5" give "7.5".
                txtTotal.Text = (txtUnits.Text) * (txtPrice.Text)
                txtPaid.Text = .Rows(r).Cells(5).Value.ToString
                txtTax.Text = IIf(IsDBNull(.Rows(r).Cells(18).Value), 0, .Rows(r).Cells(18).Value.ToString)
                seCat = .Rows(r).Cells(16).Value.ToString
                Dim j As Integer = 0
                Sql = "Select Count(Emp_Id) from Emp_Expenses"
                cmd.CommandText = Sql
                Dim intCount As Integer
                ' intCount is used again as the index that receives the grand total after the
                ' per-employee slots in allValues.
                intCount = cmd.ExecuteScalar()
                Sql = "Select percentage,exp_quantity,exp_price,exp_paid,exp_quantity*exp_price AS Total from expenses where expId = " & seExpId
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader()
                ' Read is not guarded by HasRows, so an expId with no row makes the field reads
                ' below throw into the Catch.
                Dr.Read()
                ' A stored percentage of 1 marks an expense whose detail amounts are percentages
                ' rather than money.
                Dim percent As Byte = 0
                If IsDBNull(Dr("percentage")) Then
                Else
                    percent = Dr("percentage")
                End If
                Dim totalp As Double = Dr("Total")
                Dim totalaPaid As Double = Dr("exp_paid")
                Dr.Close()
                j = 0
                ' ReDim to -1 leaves zero-length arrays, so the ReDim Preserve calls below grow
                ' them from index 0.
                ReDim allValues(-1)
                ReDim allPaid(-1)
                ReDim Pall(-1)
                ReDim PallPaid(-1)
                ReDim empIds(-1)
                Sql = "Select expenses_details.employee_id,expenses_details.expenses_amount,expenses_details.expenses_Paid_amount from expenses_details where expenses_details.Expenses_id = " & seExpId
                cmd.CommandText = Sql

                Dr = cmd.ExecuteReader()
                If Dr.HasRows Then
                    While (Dr.Read())
                        If percent = 1 Then
                            ReDim Preserve allValues(j)
                            ' In percentage mode the stored figure is scaled to money: 25 on a
                            ' total of 200 gives 50, while Pall keeps the raw 25.
                            allValues(j) = CDbl(Dr("expenses_amount")) * totalp / 100
                            ReDim Preserve Pall(j)
                            Pall(j) = (Dr("expenses_amount"))
                            ReDim Preserve allPaid(j)
                            allPaid(j) = CDbl(Dr("Expenses_Paid_Amount")) * totalaPaid / 100
                            ReDim Preserve PallPaid(j)
                            PallPaid(j) = Dr("Expenses_Paid_Amount")
                            ReDim Preserve empIds(j)
                            empIds(j) = Dr("employee_id")
                            j = j + 1
                            ' expStatus takes the mode of the rows read; with no detail rows it
                            ' keeps whatever value it had before.
                            expStatus = 1
                        Else
                            ReDim Preserve allValues(j)
                            allValues(j) = (Dr("expenses_amount"))
                            ReDim Preserve allPaid(j)
                            allPaid(j) = Dr("Expenses_Paid_Amount")
                            ReDim Preserve empIds(j)
                            empIds(j) = Dr("employee_id")
                            j = j + 1
                            expStatus = 0

                        End If
                    End While

                End If
                Dr.Close()
                dropEmp()
                ' Each detail employee gets its money share and paid share written by Emp_ID;
                ' percentage mode also stores the raw percentages so they can be shown again.
                For j = 0 To allValues.Length - 1
                    If expStatus = 0 Then
                        Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(j)) & ",Partial_Paid=" & Str(allPaid(j)) & " where Emp_ID  = " & empIds(j)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Else
                        Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(j)) & ",Partial_Paid=" & Str(allPaid(j)) & " where Emp_ID  = " & empIds(j)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        Sql = "Update Emp_Expenses set Percentage = " & Str(Pall(j)) & ",Percentage_Paid=" & Str(PallPaid(j)) & " where Emp_ID  = " & empIds(j)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                Next
                j = 0
                ' The radio buttons are locked to the loaded expense's mode, so its shares cannot
                ' be re-entered in the other mode.
                If expStatus = 0 Then
                    rbA.Checked = True
                    rbA.Enabled = True
                    rbP.Enabled = False
                Else
                    rbP.Checked = True
                    rbA.Enabled = False
                    rbP.Enabled = True
                End If
                subGridView(expStatus)
                cmd.CommandText = "SELECT Count(Emp_ExpID) FROM Emp_Expenses"
                Dim intCountExp As Integer = cmd.ExecuteScalar()
                Dim i As Integer

                ' One edit flag per Emp_Expenses row, all cleared before the flags are set from
                ' Partial_Expenses below.
                For j = 0 To intCountExp - 1
                    ReDim Preserve checkedCellEdit(j)
                    checkedCellEdit(j) = 0
                Next
                ' The loop runs to intCountExp inclusive, giving allValues one extra slot. Reading
                ' allPaid(i) past its end throws and the Catch grows it with a zero, so existing
                ' entries survive: with 2 detail rows and intCountExp 5, slots 0 and 1 keep their
                ' values and 2 to 5 become 0.
                For i = 0 To intCountExp
                    ReDim Preserve allValues(i)
                    allValues(i) = 0
                    Try
                        If allPaid(i) Then
                        End If
                    Catch ex As Exception
                        ReDim Preserve allPaid(i)
                        allPaid(i) = 0
                    End Try
                Next
                ' allPaid was filled above in expenses_details order; the grid's rows give each
                ' paid part its slot Emp_ExpID - 1, as allValues gets below.
                For Each row As DataRow In ds.Tables("Emp_Expenses").Rows
                    allPaid(CInt(row("Emp_ExpID")) - 1) = IIf(IsDBNull(row("Partial_Paid")), 0, row("Partial_Paid"))
                Next
                Sql = "SELECT Emp_ExpID,Emp_Id,Partial_Expenses FROM Emp_Expenses "
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' allValues and checkedCellEdit are indexed by Emp_ExpID - 1; a null or zero
                ' Partial_Expenses leaves the value 0 and the edit flag 0, any other amount sets
                ' the flag to 1.
                If Dr.HasRows Then
                    While (Dr.Read())
                        If IsDBNull(Dr("Partial_Expenses")) Then
                            allValues(CInt(Dr("Emp_ExpID")) - 1) = 0
                            checkedCellEdit(CInt(Dr("Emp_ExpID")) - 1) = 0

                        Else
                            If CDbl(Dr("Partial_Expenses")) = 0 Then
                                allValues(CInt(Dr("Emp_ExpID")) - 1) = 0
                                checkedCellEdit(CInt(Dr("Emp_ExpID")) - 1) = 0
                            Else
                                allValues(CInt(Dr("Emp_ExpID")) - 1) = Dr("Partial_Expenses")
                                checkedCellEdit(CInt(Dr("Emp_ExpID")) - 1) = 1
                            End If
                        End If
                    End While
                    Dr.Close()

                    Sql = "Select Sum(Partial_Expenses) from Emp_Expenses"
                    cmd.CommandText = Sql
                    Dim checkSum As Double
                    checkSum = cmd.ExecuteScalar
                    ' The sum of all partial shares goes into the slot after the employee entries.
                    allValues(intCount) = checkSum
                    If expStatus = 0 Then
                        ' Amount mode shows the allocated sum and total minus paid. Percentage
                        ' mode shows shares as percent of the total: total 200 and allocated 50
                        ' give "  25" paid and "  75" remaining.
                        PaidText = "  " & checkSum
                        RemText = "  " & txtTotal.Text - txtPaid.Text

                    Else
                        PaidText = "  " & (checkSum / txtTotal.Text * 100)
                        RemText = "  " & ((txtTotal.Text - checkSum) / txtTotal.Text * 100)
                    End If

                    ' Only set when Emp_Expenses has rows; cmdDelete requires it.
                    AccountOfCheck = True
                End If
                ' Closes the reader on the no-rows path, where the Close above is skipped.
                Dr.Close()
                Dim total1 As Double
                ' total1 adds every allPaid slot after the grid-row overwrite, and the remaining
                ' label is the entered paid amount minus that sum.
                For i = 0 To allPaid.Length - 1
                    total1 += allPaid(i)

                Next
                lblpaid.Text = total1
                lblRemainpaid.Text = txtPaid.Text - lblpaid.Text
                TotalPaid = txtPaid.Text
            End With
        Catch ex As Exception

            Dr.Close()
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
            clearMe()
            EditG = False
            Exit Sub
        End Try


        ' Reached only on success: editing is offered and Save stays off until the form is
        ' changed.
        cmdEdit.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    Private Sub panExp_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panExp.Paint

    End Sub

    ''' <summary>
    ''' Runs when txtTotal changes; both branches rebuild the employee grid in the current mode, and
    ''' a blank or zero total also zeroes Label15 and Label14 first.
    ''' </summary>
    Private Sub txtPaid_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTotal.TextChanged

        If txtTotal.Text = "" Or txtTotal.Text = "0" Then
            Label15.Text = "0"
            Label14.Text = "0"
            dropEmp()
            subGridView(expStatus)
        Else
            dropEmp()
            subGridView(expStatus)
        End If

    End Sub

    ''' <summary>
    ''' Status indices follow the balance. The equality check runs first but the later branches can
    ''' overwrite it: total 100 and paid 40 give balance 60 and index 2, a balance of 0 gives 1, a
    ''' negative balance gives 4. Non-numeric text resets balance to "0" and status to 0; writing
    ''' that text runs this handler again.
    ''' </summary>
    Private Sub txtBalance_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBalance.TextChanged

        Try

            If txtTotal.Text = "0" Or txtTotal.Text = "" Then Exit Sub
            errProviderCat.Clear()
            If CDbl(txtBalance.Text) = CDbl(txtTotal.Text) Then
                cmbStatus.SelectedIndex = 3
            End If
            If txtBalance.Text < 0 Then
                cmbStatus.SelectedIndex = 4
            ElseIf (txtBalance.Text) > 0 And txtPaid.Text <> 0 Then
                cmbStatus.SelectedIndex = 2
            ElseIf (txtBalance.Text) > 0 And txtPaid.Text = 0 Then
                cmbStatus.SelectedIndex = 3
            ElseIf (txtBalance.Text) = 0 Then
                cmbStatus.SelectedIndex = 1
            End If
        Catch ex As Exception
            txtBalance.Text = "0"
            cmbStatus.SelectedIndex = 0

        End Try
    End Sub

    ''' <summary>
    ''' Deletion proceeds only after a grid click set AccountOfCheck, with a non-blank catName and a
    ''' status index other than 0.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If AccountOfCheck = True And Trim(catName.Text) <> "" And (Trim(txtUnits.Text) <> "" Or Trim(txtUnits.Text) <> "0") And (txtPrice.Text <> "" Or txtPrice.Text <> "0") And (cmbPMode.SelectedIndex <> 0 Or cmbPMode.SelectedIndex <> 1) And (cmbSupplier.SelectedIndex <> 0 Or cmbSupplier.SelectedIndex <> 1) And cmbStatus.SelectedIndex <> 0 Then

            ' Detail rows are deleted before their parent expenses row; both use the seExpId
            ' captured by the last grid click.
            If MsgBox(msgDeleteCo & "of this expenses will be deleted", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                Dim SName, SMode, SStatus As Integer
                If cmbSupplier.SelectedIndex > 1 Then SName = GetItemData(cmbSupplier, -1)
                If cmbPMode.SelectedIndex > 1 Then SMode = GetItemData(cmbPMode, -1)
                If cmbStatus.SelectedIndex > 0 Then SStatus = GetItemData(cmbStatus, -1)
                State()
                Sql = "Delete * from Expenses_Details where expenses_id = " & seExpId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "Delete * from expenses where  expId = " & seExpId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
            ' The form is cleared and both grids reloaded whether or not the user confirmed, and
            ' the employee grid returns to amount mode.
            clearMe()
            dropEmp()
            subGridView(0)
            subExpGridView()
            EditG = False
            cmdCat.Enabled = True

        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
        cmdCat.Enabled = True
    End Sub

    ''' <summary>
    ''' Toggles the category tree. Opening resets the node arrays to zero length through nodesCount
    ''' -1 before Fill_TreeView rebuilds them.
    ''' </summary>
    Private Sub SearchCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles secmdCat.Click

        fload = 0
        nodesCount = -1
        If setvExp.Visible = False Then
            ReDim Preserve nodesID(nodesCount)
            ReDim Preserve nodesParentID(nodesCount)
            ReDim Preserve nodesText(nodesCount)
            ReDim Preserve nodesCode(nodesCount)
            ReDim Preserve UnodesCode(nodesCount)
            setvExp.Nodes.Clear()
            Fill_TreeView(setvExp)
            setvExp.BringToFront()
            setvExp.Visible = True
            setvExp.Focus()
            clearMe()
        Else
            setvExp.Visible = False
            setvExp.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The chosen node's full path is shown and its code, built from its parents by
    ''' getAllParentsCode, drives the CatId lookup.
    ''' </summary>
    Private Sub setvExp_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles setvExp.NodeMouseClick
        secatN.Text = e.Node.FullPath
        Exp_Code = getAllParentsCode(e.Node)
        errProviderCat.Clear()
        setvExp.Visible = False
        getAllSubcat(Exp_Code)

    End Sub
    ''' <summary>
    ''' Puts the CatId whose Exp_Code matches exactly into catIds(0), then adds the prefix ids
    ''' through getAllIds. With no match catIds is left as it was and getAllIds is not called.
    ''' </summary>
    Private Sub getAllSubcat(ByVal chExp As String)

        State()
        Sql = "select CatId from Cat_Test where Exp_Code = ?"
        cmd.CommandText = Sql
        ' Parameters are cleared before and after each query because cmd is shared with code that
        ' sets CommandText alone.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Exp_Code", chExp)
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()

        If Dr.HasRows Then
            Dr.Read()
            Dim catId As Integer = Dr("catId")
            ReDim Preserve catIds(0)
            catIds(0) = catId
            Dr.Close()
            getAllIds(chExp)
        End If

    End Sub

    ''' <summary>
    ''' Splits the code on spaces and queries each shorter prefix, longest first: "1 2 3" looks up
    ''' "1 2" and then "1". Each prefix with a Cat_Test row is appended from catIds(1) on; prefixes
    ''' without one are skipped without leaving a gap.
    ''' </summary>
    Private Sub getAllIds(ByVal chExp As String)
        Dim i As Integer = 1

        Dim j As Integer = 0
        Dim sdchExp As String = ""

        Dim chEx() As String
        Dim len As Integer
        sdchExp = ""
        chEx = chExp.Split(" ")
        len = chEx.Length
        While (len > 1)
            While (j < len - 1)
                sdchExp = sdchExp & chEx(j) & " "
                j = j + 1
            End While
            ' Drops the trailing space added after the last joined token.
            sdchExp = sdchExp.Substring(0, sdchExp.Length - 1)
            Sql = "select CatId from Cat_Test where Exp_Code = ?"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@Exp_Code", sdchExp)
            Dr = cmd.ExecuteReader
            cmd.Parameters.Clear()

            If Dr.HasRows Then
                Dr.Read()
                Dim catId2 As Integer = Dr("catId")

                ReDim Preserve catIds(i)
                catIds(i) = catId2

                i = i + 1
            End If
            Dr.Close()
            sdchExp = ""
            len = len - 1
            j = 0
        End While

    End Sub


    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        subExpGridView()
        SCond = ""
    End Sub


    ''' <summary>
    ''' Runs when txtPaid changes. Writing txtBalance also fires txtBalance_TextChanged, after which
    ''' the checks here set the status again from paid against total: total 100 with paid 100 gives
    ''' 1, 40 gives 2, 120 gives 4, 0 gives 3.
    ''' </summary>
    Private Sub txtTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPaid.TextChanged
        Try
            txtBalance.Text = txtTotal.Text - txtPaid.Text
            errProviderCat.Clear()
            If txtTotal.Text = "0" Or txtTotal.Text = "" Then
                ' With a blank or zero total, balance and paid are set to the total text followed
                ' by "0". Writing txtPaid runs this handler again, and the Exit Sub skips the
                ' status checks.
                txtBalance.Text = txtTotal.Text + "0"
                txtPaid.Text = txtTotal.Text + "0"
                Exit Sub
            End If
            If Trim(txtPaid.Text) <= 0 Then
                cmbStatus.SelectedIndex = 3

            ElseIf CDbl(txtPaid.Text) < CDbl(txtTotal.Text) Then
                cmbStatus.SelectedIndex = 2
            ElseIf CDbl(txtPaid.Text) > CDbl(txtTotal.Text) Then
                cmbStatus.SelectedIndex = 4
            Else
                cmbStatus.SelectedIndex = 1
            End If
            panExp.Visible = False
            CountClick = 0
        Catch ex As Exception
            txtPaid.Text = "0"
            cmbStatus.SelectedIndex = 0
        End Try

    End Sub

End Class
