Imports System.Reflection
Imports DordaNix.My

''' <summary>
''' Expenses (frmExpenses), opened from Main's Expenses menu after logging in as the shipped
''' admin: an expense entered in the form's own controls, shared among the employees in its grid
''' and saved with its Save button, lands in expenses and expenses_details.
''' </summary>
Public Class ExpensesTests

    ' Message boxes are modal; this closes each one as it opens and keeps its text.
    Private ReadOnly Shown As New List(Of String)
    Private WithEvents Closer As New Timer With {.Interval = 50}

    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim t = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Shown.Add(If(t Is Nothing, f.Text, CStr(t.GetValue(f))))
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Logs in, adds the supplier and category a user makes first on their own screens, and opens
    ''' Expenses from the menu with an expense of 4 x 25 of which 60 is paid.
    ''' </summary>
    Private Function OpenWithExpense() As frmExpenses
        Closer.Start()
        TestDb.UseCopy()
        Dim login = MyProject.Forms.frmLogin
        login.Show()
        login.txtLoginName.Text = "admin"
        login.txtPassword.Text = "admin"
        login.cmdLogin.PerformClick()
        DordaNix.MoSch.Access_Expenses = True
        Scalar("insert into Suppliers(Sup_name) values('Paper Mill')")
        Scalar("insert into Cat_Test(exp_parentId,exp_code,exp_name) values(0,'0|0','Stationery')")
        MyProject.Forms.Main.ExpensesToolStripMenuItem1.PerformClick()
        Dim f = MyProject.Forms.frmExpenses
        Application.DoEvents()

        f.cmdCat.PerformClick()
        GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(f.tvExpenses, New Object() {New TreeNodeMouseClickEventArgs(f.tvExpenses.Nodes(0), MouseButtons.Left, 1, 0, 0)})
        f.txtDescription.Text = "A4 paper"
        f.txtUnits.Text = "4"
        f.txtPrice.Text = "25"
        f.txtPaid.Text = "60"
        f.cmbPMode.SelectedIndex = 1
        f.cmbSupplier.SelectedIndex = 2
        Return f
    End Function

    Private Shared Sub EditCell(ByVal grid As DataGridView, ByVal col As Integer, ByVal value As String, Optional ByVal row As Integer = 0)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        grid.EndEdit()
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub SavedExpenseLandsInExpensesWithItsEmployeeShare()
        Dim f = OpenWithExpense()
        Try
            Assert.Equal("100", f.txtTotal.Text)
            Assert.Equal("40", f.txtBalance.Text)
            Assert.Equal("Partially Paid", f.cmbStatus.Text)

            ' The whole expense and all of its paid part go to the one employee.
            f.cmdAccount.PerformClick()
            Assert.True(f.panExp.Visible)
            Assert.Equal(New String() {"Employees Name", "Total", "Paid"},
                         f.gridEmpExpenses.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible).Select(Function(c) c.HeaderText).ToArray())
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
            Assert.Equal(60.0, CDbl(Scalar("select Expenses_Paid_Amount from expenses_details")))
            ' The list below the search shows the new expense.
            Assert.Equal(1, f.expGridView.Rows.Count)
        Finally
            Closer.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExpenseWithCentsSplitAmongTwoEmployeesIsSaved()
        Dim f = OpenWithExpense()
        Try
            ' A second employee, and a total of 68.75 of which 60 is paid.
            Scalar("insert into EMPLOYEES(emp_firstname,emp_lastname) values('Nora','Diaz')")
            f.txtUnits.Text = "1"
            f.txtPrice.Text = "68.75"
            f.cmdAccount.PerformClick()
            EditCell(f.gridEmpExpenses, 3, "40", 0)
            EditCell(f.gridEmpExpenses, 3, "28.75", 1)
            EditCell(f.gridEmpExpenses, 5, "40", 0)
            EditCell(f.gridEmpExpenses, 5, "20", 1)
            f.cmdSave.PerformClick()
            Application.DoEvents()

            Assert.DoesNotContain("The Payment Expenses is more than The required Expenses", Shown)
            Assert.Contains("Data Saved Successfuly ", Shown)
            Assert.Equal(68.75, CDbl(Scalar("select sum(expenses_amount) from expenses_details")))
            Assert.Equal(28.75, CDbl(Scalar("select expenses_amount from expenses_details where Expenses_Paid_Amount = 20")))
        Finally
            Closer.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExpenseWithCentsTypedWithADecimalCommaIsSaved()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Dim f = OpenWithExpense()
        Try
            f.txtUnits.Text = "1"
            f.txtPrice.Text = "2,5"
            f.txtPaid.Text = "2,5"
            f.cmdAccount.PerformClick()
            EditCell(f.gridEmpExpenses, 3, "2,5")
            EditCell(f.gridEmpExpenses, 5, "2,5")
            f.cmdSave.PerformClick()
            Application.DoEvents()

            Assert.Equal(2.5, CDbl(Scalar("select exp_price from expenses")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            Closer.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PercentShareEditedAgainShowsItsPercentages()
        Dim f = OpenWithExpense()
        Try
            f.cmdAccount.PerformClick()
            f.rbP.Checked = True
            EditCell(f.gridEmpExpenses, 4, "10")
            EditCell(f.gridEmpExpenses, 4, "25")

            Assert.Equal("  25", f.Label14.Text)
            Assert.Equal("  75", f.Label15.Text)
        Finally
            Closer.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ExpenseNotSharedAmongEmployeesIsNotSaved()
        Dim f = OpenWithExpense()
        Try
            f.cmdSave.PerformClick()
            Application.DoEvents()

            Assert.Equal("Fill employees expenses with Total Expenses", f.errProviderCat.GetError(f.cmdAccount))
            Assert.Equal(0L, CLng(Scalar("select count(*) from expenses")))
        Finally
            Closer.Stop()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CategoryDeleteKeepsSiblingsWhoseCodesBeginWithItsCode()
        ' Twelve top categories are coded 0|0 to 0|11; C10 has an expense.
        Dim db = TestDb.UseCopy()
        For i = 0 To 11
            Sql(db, "insert into Cat_Test(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(?,?,0,1)", "0|" & i, "C" & i)
        Next
        Sql(db, "insert into expenses(exp_category,exp_details) values((select CatId from Cat_Test where Exp_Name = 'C10'),'Toner')")
        TestDb.LogIn()
        MyProject.Forms.Main.ExpencesCategoryToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmExpensesCat
        Try
            GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(f.tvExpenses, New Object() {New TreeNodeMouseClickEventArgs(f.tvExpenses.Nodes(1), MouseButtons.Left, 1, 0, 0)})
            TestDb.Answered(Sub() f.cmdDelete.PerformClick(), DialogResult.OK)

            ' Only C1 goes; C10 and C11 move up to 0|9 and 0|10 and C10 keeps its expense.
            Assert.Equal(0L, CLng(Sql(db, "select count(*) from Cat_Test where Exp_Name = 'C1'")))
            Assert.Equal(11L, CLng(Sql(db, "select count(*) from Cat_Test")))
            Assert.Equal("0|9", CStr(Sql(db, "select Exp_Code from Cat_Test where Exp_Name = 'C10'")))
            Assert.Equal(1L, CLng(Sql(db, "select count(*) from expenses")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CategoryGraphHoldsOnlyTheChosenMonths()
        Dim db = TestDb.UseCopy()
        Dim y = Date.Today.Year
        Sql(db, "insert into Cat_Test(Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values('0|0','Rent',0,1)")
        Sql(db, "insert into expenses(exp_category,exp_quantity,exp_price,exp_date_modified) values(1,1,300,?)", y & "-10-05 00:00:00")
        Sql(db, "insert into expenses(exp_category,exp_quantity,exp_price,exp_date_modified) values(1,1,500,?)", y & "-11-05 00:00:00")
        TestDb.LogIn()
        DordaNix.MoSch.Access_Expenses = True
        MyProject.Forms.Main.ExpensesToolStripMenuItem1.PerformClick()
        Dim f = MyProject.Forms.frmExpenses
        Try
            ' September to October: the November expense lies after the range.
            f.cmbYear.Text = CStr(y)
            f.cmbMonth.SelectedIndex = 8
            f.cmbMonthTo.SelectedIndex = 9
            TestDb.Click(f.Button2)

            Assert.Equal(1L, CLng(Sql(db, "select count(*) from exp_cat_M")))
            Assert.Equal(10L, CLng(Sql(db, "select exp_cat_month_id from exp_cat_M")))
            Assert.Equal(300.0, CDbl(Sql(db, "select exp_cat_Total from exp_cat_M")))
        Finally
            MyProject.Forms.frmReport.Close()
            f.Close()
        End Try
    End Sub

End Class
