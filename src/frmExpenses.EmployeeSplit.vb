' Checks edits in the employee expense grid, which splits an expense total across rows either as
' amounts or, when expStatus is 1, as percentages of txtTotal. In column 3 (amount mode) or column
' 4 (percent mode), the edited value is checked against a running sum kept in the last slot of
' allValues. checkedCellEdit decides whether the row is entered for the first time or adjusted by
' a difference. Labels show the allocated and remaining parts, and only a split that reaches the
' total exactly is written to Emp_Expenses and sets AccountOfCheck to True. Edits to any other
' column go into allPaid instead, capped by TotalPaid or by 100, and every edit that does not exit
' early ends by summing allPaid into lblpaid and lblRemainpaid.
#Region " Imports "

Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
#End Region

Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

#Region " Form Events "

    ''' <summary>
    ''' Runs when a grid cell edit is committed. The column index c and expStatus together choose
    ''' between the split path and the paid-share path.
    ''' </summary>
    Private Sub gridEmpExpenses_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridEmpExpenses.CellEndEdit
        Dim c As Integer
        c = gridEmpExpenses.CurrentCell.ColumnIndex
        ' In percent mode the remaining paid share starts again from a full 100 and is recomputed
        ' at the end of this handler.
        If expStatus = 1 Then
            lblRemainpaid.Text = "100"
        End If
        ' VB's And binds tighter than Or, so this reads (column 3 in amount mode) or (column 4 in
        ' percent mode). Both sides are always evaluated because these are not AndAlso/OrElse.
        If c = 3 And expStatus = 0 Or c = 4 And expStatus = 1 Then
            State()
            ' Once a split value is entered, the mode buttons are locked: only rbA is enabled in
            ' amount mode and only rbP in percent mode.
            If expStatus = 0 Then
                rbP.Enabled = False
                rbA.Enabled = True
            Else
                rbA.Enabled = False
                rbP.Enabled = True
            End If
            Dim currT As Double = 0
            Tot = 0
            ' With no total there is nothing to split, so the cell is zeroed and the handler
            ' leaves without refreshing the paid labels. The units and price messages show only
            ' when those boxes are empty, but the paid-amount message always follows.
            If txtTotal.Text.Equals("") Or txtTotal.Text.Equals("0") Then
                If txtUnits.Text.Equals("") Or txtUnits.Text.Equals("0") Then
                    MsgBox("Fill The Amount if Units you nead ", MsgBoxStyle.Information, Clinic)

                    gridEmpExpenses.CurrentCell.Value = 0
                End If
                If txtPrice.Text.Equals("") Or txtPrice.Text.Equals("0") Then
                    MsgBox("Fill The Price of Each Unit ", MsgBoxStyle.Information, Clinic)
                    gridEmpExpenses.CurrentCell.Value = 0
                End If
                MsgBox("Fill The Paid Amount", MsgBoxStyle.Information, Clinic)
                gridEmpExpenses.CurrentCell.Value = 0
                Exit Sub
            End If

            Dim rowno As Integer
            rowno = gridEmpExpenses.CurrentCell.RowIndex()
            Tot = 0
            ' Joining the cell value to "" turns a Nothing or DBNull cell into an empty string,
            ' which is treated as 0.
            If Trim("" & gridEmpExpenses.CurrentCell.Value) = "" Then
                currT = 0
            Else
                currT = Trim("" & gridEmpExpenses.CurrentCell.Value)
                ' In percent mode the cell holds a percentage, which is converted here to an
                ' amount of the total. For example, 25 with a txtTotal of 200 gives 25 * 200 / 100
                ' = 50, so allValues stores amounts in both modes.
                If expStatus = 1 Then
                    Dim currT1 As Double = 0
                    currT1 = currT
                    currT = currT1 * txtTotal.Text / 100
                Else
                    Dim curncy As Double = 0
                    curncy = currT
                End If
            End If

            ' A checkedCellEdit value of 0 marks a row that has never been entered, so its whole
            ' value is tested against the sum. Later edits to the row go through the else branch
            ' and apply only the difference from the stored value.
            If checkedCellEdit(rowno) = 0 Then

                ' Sums are rounded to cents before being compared with txtTotal, so
                ' floating-point drift does not block a full split. For example, 33.33 + 33.33 +
                ' 33.34 against 100 rounds to 100.00 and counts as complete, and 40 + 28.75
                ' against 68.75 is complete too.
                If Math.Round(allValues(allValues.Length - 1) + currT, 2) < txtTotal.Text Then
                    ' The sum in the last slot is rebuilt by looping over every row slot rather
                    ' than by adding currT, so this row's value is counted exactly once.
                    allValues(rowno) = currT
                    For l = 0 To allValues.Length - 2
                        Tot += allValues(l)
                    Next
                    allValues(allValues.Length - 1) = Tot
                    If expStatus = 0 Then
                        Label14.Text = "  " & Tot
                        Label15.Text = "  " & txtTotal.Text - Tot
                    Else
                        ' In percent mode the labels show parts of the total. For example, Tot 50
                        ' of a total of 200 gives Math.Round(0.25, 4) * 100 = 25 allocated and 75
                        ' remaining.
                        Label14.Text = "  " & Math.Round(Tot / txtTotal.Text, 4) * 100
                        Label15.Text = "  " & Math.Round(((txtTotal.Text - Tot) / txtTotal.Text), 2) * 100
                    End If
                    AccountOfCheck = False
                ElseIf Math.Round(allValues(allValues.Length - 1) + currT, 2) = txtTotal.Text Then
                    allValues(rowno) = currT
                    For l = 0 To allValues.Length - 2
                        Tot += allValues(l)
                    Next
                    allValues(allValues.Length - 1) = Tot
                    If expStatus = 0 Then
                        Label14.Text = "  " & Tot
                        Label15.Text = "  " & txtTotal.Text - Tot
                    Else
                        Label14.Text = "  " & Math.Round(Tot / txtTotal.Text, 4) * 100
                        Label15.Text = "  " & ((txtTotal.Text - Tot) / txtTotal.Text) * 100
                    End If

                    ' Grid row n is written to the Emp_Expenses row with Emp_ExpID n + 1, so the
                    ' grid order must follow those IDs. Str formats with a period as the decimal
                    ' mark whatever the culture, and Percentage is the row amount over txtTotal
                    ' times 100. The shared cmd needs an open connection, or ExecuteNonQuery
                    ' throws.
                    For n = 0 To allValues.Length - 2
                        Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(n)) & " where Emp_ExpID = " & n + 1
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        Sql = "Update Emp_Expenses set Percentage = " & Str(allValues(n) / txtTotal.Text * 100) & " where Emp_ExpID = " & n + 1
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Next

                    errProviderCat.Clear()
                    ' Every branch that completes the split sets these same three flags.
                    AccountOfCheck = True
                    EditG = True
                    CountClick = 0
                Else
                    ' On overflow the entered value is discarded. AccountOfCheck then records
                    ' whether the rows already stored make up the total exactly.
                    If Math.Round(allValues(allValues.Length - 1), 2) = txtTotal.Text Then
                        AccountOfCheck = True
                    Else
                        AccountOfCheck = False
                    End If
                    If expStatus = 0 Then
                        gridEmpExpenses.CurrentCell.Value = 0
                    Else
                        gridEmpExpenses.CurrentCell.Value = 0
                    End If

                    MsgBox("The Payment Expenses is more than The required Expenses", MsgBoxStyle.Information, Clinic)
                    currT = 0
                    checkedCellEdit(rowno) = 0
                End If
                ' After any of the three outcomes the row is marked as entered, so its next edit
                ' takes the difference path. After an overflow, allValues(rowno) still holds its
                ' earlier value.
                checkedCellEdit(rowno) = 1
            Else
                ' For a row edited before, only diff = currT - allValues(rowno) is added to the
                ' running sum. For example, stored 30, new 45 and sum 80 of a total of 100 give
                ' diff 15 and a new sum of 95.
                If currT > allValues(rowno) Then
                    Dim diff As Double = currT - allValues(rowno)
                    If Math.Round(allValues(allValues.Length - 1) + diff, 2) < txtTotal.Text Then
                        allValues(rowno) = currT
                        allValues(allValues.Length - 1) = (allValues(allValues.Length - 1) + diff)
                        Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        If expStatus = 0 Then
                            Label14.Text = "  " & allValues(allValues.Length() - 1)
                            Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        Else
                            Label14.Text = "  " & Math.Round(allValues(allValues.Length() - 1) / txtTotal.Text, 4) * 100
                            Label15.Text = "  " & Math.Round((txtTotal.Text - allValues(allValues.Length() - 1)) / txtTotal.Text, 4) * 100
                        End If

                        AccountOfCheck = False
                    ElseIf Math.Round(allValues(allValues.Length - 1) + diff, 2) = txtTotal.Text Then
                        allValues(rowno) = currT
                        allValues(allValues.Length - 1) = (allValues(allValues.Length - 1) + diff)
                        If expStatus = 0 Then
                            Label14.Text = "  " & allValues(allValues.Length() - 1)
                            Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        Else
                            Label14.Text = "  " & Math.Round(allValues(allValues.Length() - 1) / txtTotal.Text, 4) * 100
                            Label15.Text = "  " & Math.Round((txtTotal.Text - allValues(allValues.Length() - 1)) / txtTotal.Text, 4) * 100
                        End If

                        For n = 0 To allValues.Length - 2
                            Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(n)) & " where Emp_ExpID = " & n + 1
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            Sql = "Update Emp_Expenses set Percentage = " & Str(allValues(n) / txtTotal.Text * 100) & " where Emp_ExpID = " & n + 1
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                        Next

                        errProviderCat.Clear()
                        AccountOfCheck = True
                        EditG = True
                        CountClick = 0
                    ElseIf Math.Round(allValues(allValues.Length - 1) + diff, 2) > txtTotal.Text Then
                        If expStatus = 0 Then
                            gridEmpExpenses.CurrentCell.Value = allValues(rowno)
                        Else
                            gridEmpExpenses.CurrentCell.Value = allValues(rowno) * 100 / txtTotal.Text
                        End If

                        MsgBox("The Payment Expenses is more than The required Expenses", MsgBoxStyle.Information, Clinic)
                        If Math.Round(allValues(allValues.Length - 1), 2) = txtTotal.Text Then
                            AccountOfCheck = True
                        Else
                            AccountOfCheck = False
                        End If
                    End If
                ElseIf currT < allValues(rowno) Then
                    ' A decrease takes diff off the sum. For example, stored 45 and new 20 give
                    ' diff 25, and the sum drops by 25.
                    Dim diff As Double
                    diff = allValues(rowno) - currT
                    If Math.Round(allValues(allValues.Length - 1) - diff, 2) < txtTotal.Text Then
                        allValues(rowno) = currT
                        allValues(allValues.Length - 1) = (allValues(allValues.Length - 1) - diff)
                        If expStatus = 0 Then
                            Label14.Text = "  " & allValues(allValues.Length() - 1)
                            Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        Else
                            Label14.Text = "  " & Math.Round(allValues(allValues.Length() - 1) / txtTotal.Text, 4) * 100
                            Label15.Text = "  " & Math.Round((txtTotal.Text - allValues(allValues.Length() - 1)) / txtTotal.Text, 4) * 100
                        End If

                        AccountOfCheck = False
                    ElseIf Math.Round(allValues(allValues.Length - 1) - diff, 2) = txtTotal.Text Then
                        allValues(rowno) = currT
                        allValues(allValues.Length - 1) = (allValues(allValues.Length - 1) - diff)

                        If expStatus = 0 Then
                            Label14.Text = "  " & allValues(allValues.Length() - 1)
                            Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        Else
                            Label14.Text = "  " & Math.Round(allValues(allValues.Length() - 1) / txtTotal.Text, 4) * 100
                            Label15.Text = "  " & Math.Round((txtTotal.Text - allValues(allValues.Length() - 1)) / txtTotal.Text, 4) * 100
                        End If

                        For n = 0 To allValues.Length - 2
                            Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(n)) & " where Emp_ExpID = " & n + 1
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            Sql = "Update Emp_Expenses set Percentage = " & Str(allValues(n) / txtTotal.Text * 100) & " where Emp_ExpID = " & n + 1
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                        Next

                        errProviderCat.Clear()
                        AccountOfCheck = True
                        EditG = True
                        CountClick = 0
                    ElseIf Math.Round(allValues(allValues.Length - 1) - diff, 2) > txtTotal.Text Then
                        If Math.Round(allValues(allValues.Length - 1), 2) = txtTotal.Text Then
                            AccountOfCheck = True
                        Else
                            AccountOfCheck = False
                        End If
                        If expStatus = 0 Then
                            gridEmpExpenses.CurrentCell.Value = allValues(rowno)
                        Else
                            gridEmpExpenses.CurrentCell.Value = allValues(rowno) * 100 / txtTotal.Text
                        End If

                        MsgBox("The Payment Expenses is more than The required Expenses", MsgBoxStyle.Information, Clinic)
                    End If
                Else
                    ' Here the new value equals the stored one, so diff is 0 and the sum does not
                    ' change. Entering the same value again in a split that is already complete
                    ' therefore saves all rows again.
                    Dim diff As Double
                    diff = currT - allValues(rowno)
                    If Math.Round(allValues(allValues.Length - 1) + diff, 2) < txtTotal.Text Then
                        allValues(rowno) = currT
                        allValues(allValues.Length - 1) = (allValues(allValues.Length - 1) + diff)
                        Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        If expStatus = 0 Then
                            Label14.Text = "  " & allValues(allValues.Length() - 1)
                            Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        Else
                            Label14.Text = "  " & Math.Round(allValues(allValues.Length() - 1) / txtTotal.Text, 4) * 100
                            Label15.Text = "  " & Math.Round((txtTotal.Text - allValues(allValues.Length() - 1)) / txtTotal.Text, 4) * 100
                        End If

                        AccountOfCheck = False
                    ElseIf Math.Round(allValues(allValues.Length - 1) + diff, 2) = txtTotal.Text Then
                        allValues(rowno) = currT
                        allValues(allValues.Length - 1) = (allValues(allValues.Length - 1) + diff)
                        If expStatus = 0 Then
                            Label14.Text = "  " & allValues(allValues.Length() - 1)
                            Label15.Text = "  " & txtTotal.Text - allValues(allValues.Length() - 1)
                        Else
                            Label14.Text = "  " & Math.Round(allValues(allValues.Length() - 1) / txtTotal.Text, 4) * 100
                            Label15.Text = "  " & Math.Round((txtTotal.Text - allValues(allValues.Length() - 1)) / txtTotal.Text, 4) * 100
                        End If
                        For n = 0 To allValues.Length - 2
                            Sql = "Update Emp_Expenses set Partial_Expenses = " & Str(allValues(n)) & " where Emp_ExpID = " & n + 1
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                            Sql = "Update Emp_Expenses set Percentage = " & Str(allValues(n) / txtTotal.Text * 100) & " where Emp_ExpID = " & n + 1
                            cmd.CommandText = Sql
                            cmd.ExecuteNonQuery()
                        Next

                        errProviderCat.Clear()
                        AccountOfCheck = True
                        EditG = True
                        CountClick = 0
                    ElseIf Math.Round(allValues(allValues.Length - 1) + diff, 2) > txtTotal.Text Then
                        If expStatus = 0 Then
                            gridEmpExpenses.CurrentCell.Value = Math.Round(allValues(rowno), 1)
                        Else
                            gridEmpExpenses.CurrentCell.Value = Math.Round(allValues(rowno) / 100, 1) * txtTotal.Text
                        End If

                        MsgBox("The Payment Expenses is more than The required Expenses", MsgBoxStyle.Information, Clinic)
                        If Math.Round(allValues(allValues.Length - 1), 2) = txtTotal.Text Then
                            AccountOfCheck = True
                        Else
                            AccountOfCheck = False
                        End If
                    End If
                End If
            End If
        Else
            ' Any other column records the row's share of the paid amount in allPaid, and an empty
            ' DBNull cell counts as 0.
            Dim rowno As Integer
            rowno = gridEmpExpenses.CurrentCell.RowIndex()
            Dim curr As Double
            If IsDBNull(gridEmpExpenses.CurrentCell.Value) Then
                curr = 0
            Else
                ' A non-numeric entry fails the implicit conversion to Double and throws.
                curr = gridEmpExpenses.CurrentCell.Value
            End If
            allPaid(rowno) = curr
            Dim total As Double
            Dim i As Object
            ' allPaid is summed after the new value is stored, so total already includes this row.
            For i = 0 To allPaid.Length - 1

                total += allPaid(i)
            Next
            Dim rowndex As Object = gridEmpExpenses.CurrentCell.RowIndex()
            If expStatus = 0 Then
                ' Amount mode caps the sum at TotalPaid. For example, other rows 70 plus a new 40
                ' against a TotalPaid of 100 give 110, so the cell is reset, lblpaid shows 110 -
                ' 40 = 70 and the row's share is cleared.
                If total > TotalPaid Then
                    gridEmpExpenses.Rows(rowndex).Cells(c).Value = "0"
                    lblpaid.Text = total - curr
                    lblRemainpaid.Text = txtPaid.Text - lblpaid.Text
                    allPaid(rowno) = 0
                    MsgBox("The Enterd amount more than the paid amount", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            Else
                ' Percent mode caps the paid shares at 100 percent instead of at TotalPaid.
                If total > 100 Then
                    gridEmpExpenses.Rows(rowndex).Cells(c).Value = "0"
                    lblpaid.Text = total - curr
                    lblRemainpaid.Text = 100 - lblpaid.Text
                    allPaid(rowno) = 0
                    MsgBox("The Enterd amount more than the paid amount", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End If
            If expStatus = 0 Then
                lblpaid.Text = total
                lblRemainpaid.Text = txtPaid.Text - lblpaid.Text
            Else
                lblpaid.Text = total
                lblRemainpaid.Text = 100 - lblpaid.Text
            End If

        End If
        ' The paid sum is rebuilt from allPaid after either path, so the paid labels also stay
        ' current after a split-column edit that did not exit early.
        Dim pds As Double
        Dim y As Object
        For y = 0 To allPaid.Length - 1

            pds += allPaid(y)
        Next

        If expStatus = 0 Then
            lblpaid.Text = pds
            ' The remaining amount is worked out from label and text-box strings, which relies on
            ' VB's implicit conversion of both to numbers.
            lblRemainpaid.Text = txtPaid.Text - lblpaid.Text
        Else
            lblpaid.Text = pds
            lblRemainpaid.Text = 100 - lblpaid.Text
        End If

    End Sub

#End Region


End Class
