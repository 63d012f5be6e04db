Imports System.Reflection

''' <summary>
''' Expenses (frmExpenses): an expense entered in the form's own controls, shared among the
''' employees in its grid and saved with its Save button, lands in expenses and expenses_details.
''' </summary>
Public Class ExpensesTests

    ' Message boxes are modal; this closes each one as it opens and keeps its text.
    Private ReadOnly Shown As New List(Of String)
    Private WithEvents Closer As New Timer With {.Interval = 150}

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms
            If f.GetType().Name = "MessageBoxForm" Then
                Dim t = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
                f.Close()
                Exit For
            End If
        Next
    End Sub

    Private Shared Function Scalar(ByVal sql As String) As Object
        DordaNix.MainModule.State()
        DordaNix.MainModule.cmd.CommandText = sql
        Return DordaNix.MainModule.cmd.ExecuteScalar()
    End Function

    ' The rows a user makes first with the Supplier and Expense Category screens.
    Private Shared Function NewExpensesForm() As frmExpenses
        TestDb.UseCopy()
        DordaNix.MoSch.Access_Expenses = True
        DordaNix.MRights.emp_All = True
        DordaNix.MRights.emp_Search = True
        DordaNix.MRights.emp_delete = True
        DordaNix.Doctors_Ava.allEmp = "1"
        Scalar("insert into Suppliers(Sup_name) values('Paper Mill')")
        Scalar("insert into Cat_Test(exp_parentId,exp_code,exp_name) values(0,'0|0','Stationery')")
        Dim f As New frmExpenses
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    Private Shared Sub EditCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal value As String)
        grid.CurrentCell = grid.Rows(0).Cells(col)
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SavedExpenseLandsInExpensesWithItsEmployeeShare()
        Closer.Start()
        Dim f = NewExpensesForm()
        Try
            ' Category from the form's tree.
            f.cmdCat.PerformClick()
            Dim node = f.tvExpenses.Nodes(0)
            GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(f.tvExpenses, New Object() {New TreeNodeMouseClickEventArgs(node, MouseButtons.Left, 1, 0, 0)})
            f.txtDescription.Text = "A4 paper"
            f.txtUnits.Text = "4"
            f.txtPrice.Text = "25"
            f.txtPaid.Text = "60"
            f.cmbPMode.SelectedIndex = 1
            f.cmbSupplier.SelectedIndex = 2
            Assert.Equal("100", f.txtTotal.Text)
            Assert.Equal("40", f.txtBalance.Text)
            Assert.Equal("Partially Paid", f.cmbStatus.Text)

            ' The whole expense and all of its paid part go to the one employee.
            f.cmdAccount.PerformClick()
            Assert.True(f.panExp.Visible)
            EditCell(f.gridEmpExpenses, 3, "100")
            EditCell(f.gridEmpExpenses, 5, "60")
            f.cmdSave.PerformClick()
            Application.DoEvents()

            Assert.Contains("Data Saved Successfuly ", Shown)
            Assert.Equal(1L, CLng(Scalar("select count(*) from expenses")))
            Assert.Equal("A4 PAPER", CStr(Scalar("select exp_details from expenses")).ToUpper())
            Assert.Equal(100.0, CDbl(Scalar("select exp_quantity*exp_price from expenses")))
            Assert.Equal(40.0, CDbl(Scalar("select exp_balance from expenses")))
            Assert.Equal(2L, CLng(Scalar("select exp_status from expenses")))
            Assert.Equal(CLng(Scalar("select catId from Cat_Test")), CLng(Scalar("select exp_category from expenses")))
            Assert.Equal(60.0, CDbl(Scalar("select Expenses_Paid_Amount from expenses_details where employee_id=1")))
            ' The list below the search shows the new expense.
            Assert.Equal(1, f.expGridView.Rows.Count)
        Finally
            Closer.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExpenseNotSharedAmongEmployeesIsNotSaved()
        Closer.Start()
        Dim f = NewExpensesForm()
        Try
            f.cmdCat.PerformClick()
            GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(f.tvExpenses, New Object() {New TreeNodeMouseClickEventArgs(f.tvExpenses.Nodes(0), MouseButtons.Left, 1, 0, 0)})
            f.txtUnits.Text = "1"
            f.txtPrice.Text = "30"
            f.txtPaid.Text = "30"
            f.cmbPMode.SelectedIndex = 1
            f.cmbSupplier.SelectedIndex = 2
            f.cmdSave.PerformClick()
            Application.DoEvents()

            Assert.Equal("Fill employees expenses with Total Expenses", f.errProviderCat.GetError(f.cmdAccount))
            Assert.Equal(0L, CLng(Scalar("select count(*) from expenses")))
        Finally
            Closer.Stop()
            f.Close()
        End Try
    End Sub

End Class
