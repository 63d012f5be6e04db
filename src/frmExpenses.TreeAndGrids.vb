' Builds the expense-category tree from Cat_Test, runs the filtered expense query for expGridView,
' loads per-employee expense shares into gridEmpExpenses with two summary labels, and keeps the
' total and balance boxes in step with units, price and tax. Fill_TreeView reads rows into
' parallel arrays indexed by nodesCount, and RecurTree then walks those arrays to create nodes;
' cmbCat_Click resets nodesCount and the arrays before each refill. subExpGridView appends clauses
' to the shared SCond string and clears it after use, so each call starts from an empty condition.
' Clicking a tree node stores its level|index path in Exp_Code through getAllParentsCode.
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class frmExpenses
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads every Cat_Test row, ordered by catId, into nodesID, nodesParentID, nodesText,
    ''' UnodesCode and nodesCode at the same index, then rebuilds the tree starting from parent id
    ''' 0.
    ''' </summary>
    Private Sub Fill_TreeView(ByVal tree As TreeView)
        State()
        Dim strCat, SubCat, NCode As String
        Dim arrCat(), arrCon() As String
        cmd.CommandText = "SELECT catId, exp_parentId,exp_code ,[exp_name] FROM Cat_Test ORDER BY catId"
        Dr = cmd.ExecuteReader
        ' With no rows the method returns before the tree is rebuilt, so the tree is not
        ' repopulated from the arrays.
        If Dr.HasRows = False Then Exit Sub
        Do While Dr.Read
            ' nodesCount is raised before each write, so rows fill indices 1 onward and index 0
            ' keeps whatever the caller's reset left there; RecurTree still scans index 0.
            nodesCount = nodesCount + 1

            ReDim Preserve nodesID(nodesCount)
            nodesID(nodesCount) = Dr("catId")

            ReDim Preserve nodesParentID(nodesCount)
            nodesParentID(nodesCount) = Dr("exp_parentId")

            ReDim Preserve nodesText(nodesCount)
            nodesText(nodesCount) = Dr("exp_name")

            strCat = ""
            SubCat = ""
            strCat = Dr("exp_code").ToString
            ' exp_code is split on spaces into segments, and each segment is split on "|"; the
            ' pieces are joined with the pipes dropped, and a space follows each segment when
            ' there is more than one. For example, "0|2 1|0" becomes "02 10 " with a trailing
            ' space, while "0|3" becomes "03".
            arrCat = strCat.Split(" ")
            NCode = ""

            For Each valstrCat As String In arrCat
                NCode = ""
                arrCon = valstrCat.Split("|")

                For Each v As String In arrCon
                    SubCat = SubCat & v
                Next

                If (arrCat.Length = 1) Then
                Else
                    SubCat = SubCat + " "
                End If
            Next
            ReDim Preserve UnodesCode(nodesCount)
            ' UnodesCode keeps the raw code and nodesCode the pipe-free form, both at the same
            ' index as nodesID.
            UnodesCode(nodesCount) = strCat
            ReDim Preserve nodesCode(nodesCount)
            nodesCode(nodesCount) = SubCat
        Loop
        ' From here on the tree is built only from the arrays, not from the reader.
        cn.Dispose()

        ' BeginUpdate and EndUpdate suspend repainting while the whole tree is added, and
        ' ExpandAll then opens every level.
        tree.BeginUpdate()
        tree.Nodes.Clear()
        ' Passing Nothing with parent id 0 makes rows whose exp_parentId is 0 the root nodes.
        RecurTree(tree, Nothing, 0)
        tree.EndUpdate()
        tree.ExpandAll()
    End Sub


    ''' <summary>
    ''' For each array index whose parent id equals parentID, the method creates a node, recursively
    ''' fills it with the rows that point at its catId, and then adds it under parentNode or at the
    ''' root. Every call scans all entries from 0 to nodesCount, so parent ids must form a tree for
    ''' the recursion to end.
    ''' </summary>
    Private Sub RecurTree(ByVal tree As TreeView, ByVal parentNode As TreeNode, ByVal parentID As Integer)
        Dim t As Integer
        For t = 0 To nodesCount
            If nodesParentID(t) = parentID Then
                Dim child As New TreeNode(nodesText(t))
                RecurTree(tree, child, nodesID(t))
                ' Children are attached before the node itself is added, and siblings appear in
                ' array order, which is ascending catId.
                If parentNode Is Nothing Then tree.Nodes.Add(child) Else parentNode.Nodes.Add(child)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds SCond from the search controls (categories, payment mode, status, supplier and date
    ''' range), fills the "Expenses" table and sets up the grid columns. Each optional filter sets
    ''' its fload flag to 1 when used and 0 otherwise; the first clause opens with " where " and
    ''' later ones join with " and ".
    ''' </summary>
    Public Sub subExpGridView()
        State()
        ' Removing the old table means Fill creates fresh rows instead of adding them to the
        ' previous results.
        If ds.Tables.Contains("expenses") = True Then ds.Tables.Remove("expenses")
        '------------------------------------
        If Trim(secatN.Text) <> "" Then
            fload = 1
            If SCond = "" Then
                Dim j As Integer = 0
                ' All ids in catIds are ORed inside one parenthesised group; for example, {4,7}
                ' gives " where ( expenses.exp_category = 4 or expenses.exp_category= 7 ) ".
                ' catIds needs at least one element whenever secatN has text.
                SCond = " where ( expenses.exp_category = " & catIds(j)
                j = j + 1
                If catIds.Length = 1 Then
                    SCond = SCond & " ) "
                Else
                    While j < catIds.Length
                        SCond = SCond & " or expenses.exp_category= " & catIds(j)
                        j = j + 1
                    End While
                    ' The loop only ends when j reaches catIds.Length, so the closing parenthesis
                    ' is always added.
                    If j = catIds.Length Then
                        SCond = SCond & " ) "
                    End If
                End If
            Else
                Dim j As Integer = 0
                SCond = SCond & " and ( expenses.exp_category = " & catIds(j)
                j = j + 1
                If catIds.Length = 1 Then
                    SCond = SCond & " ) "
                Else
                    While j < catIds.Length
                        SCond = SCond & " or expenses.exp_category= " & catIds(j)
                        j = j + 1
                    End While
                    If j = catIds.Length Then
                        SCond = SCond & " ) "
                    End If

                End If
            End If
        Else
            fload = 0
        End If
        '---------------------------------
        If secmbPMode.SelectedIndex > 0 Then
            fload1 = 1
            If SCond = "" Then
                ' Index 0 of each combo box means no filter; any other selection adds the value
                ' that GetItemData returns for the chosen item.
                SCond = " where expenses.exp_mode = " & GetItemData(secmbPMode)
            Else
                SCond = SCond & " and expenses.exp_mode = " & GetItemData(secmbPMode)
            End If
        Else
            fload1 = 0
        End If
        '---------------------------------
        If seCmbStatus.SelectedIndex > 0 Then
            fload2 = 1
            If SCond = "" Then
                SCond = " where expenses.exp_status = " & GetItemData(seCmbStatus)
            Else
                SCond = SCond & " and expenses.exp_status = " & GetItemData(seCmbStatus)
            End If
        Else
            fload2 = 0
        End If
        '-------------------------------
        If seCmbSupplier.SelectedIndex > 0 Then
            fload3 = 1
            If SCond = "" Then
                SCond = " where expenses.exp_supplier = " & GetItemData(seCmbSupplier)
            Else
                SCond = SCond & " and expenses.exp_supplier = " & GetItemData(seCmbSupplier)
            End If
        Else
            fload3 = 0
        End If
        '------------------------------------
        Dim dt As String
        ' fload5 is 0 only before the first run and is then set to 1; in every branch the same
        ' exp_date_modified Between clause is added from dtpFrom and dtpTo.
        If fload5 = 0 Then
            fload5 = 1
            Dim dtt As Date = dtpTo.Value.ToShortDateString
            Dim dd, mm, yy, xD, xM, xY As Integer
            dd = dtt.Day
            mm = dtt.Month
            yy = dtt.Year
            xD = 0
            xM = 0
            xY = 0
            If mm = 1 Then
                xY = yy - 1
                xM = 12
                xD = dd
            Else
                xY = yy
                xM = mm - 1

                If mm = 3 And dd > 28 Then
                    xD = 28
                ElseIf mm = 3 And dd <= 28 Then
                    xD = dd
                ElseIf (mm = 5 Or mm = 7 Or mm = 12 Or mm = 10) And dd >= 31 Then
                    xD = 30
                ElseIf (mm = 5 Or mm = 7 Or mm = 12 Or mm = 10) And dd < 31 Then
                    xD = dd
                ElseIf (mm = 4 Or mm = 6 Or mm = 9 Or mm = 11) Then
                    xD = dd
                ElseIf (mm = 8 Or mm = 2) Then
                    xD = dd
                End If
            End If
            dt = xM & "/" & xD & "/" & xY
            dt = dtpFrom.Value.ToShortDateString
            If SCond = "" Then
                ' Dates are formatted MM/dd/yyyy with the invariant culture and wrapped in #, so
                ' the literal does not depend on regional settings; the fifth of March gives 03/05
                ' followed by the year.
                SCond = " where expenses.exp_date_modified Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            Else
                SCond = SCond & " and expenses.exp_date_modified Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            End If
            dtpFrom.Value = dt

        Else
            If fload = 0 And fload1 = 0 And fload2 = 0 And fload3 = 0 Then
                If SCond = "" Then
                    SCond = " where expenses.exp_date_modified Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
                Else
                    SCond = SCond & " and expenses.exp_date_modified Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
                End If
            Else
                If SCond = "" Then
                    SCond = " where expenses.exp_date_modified Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
                Else
                    SCond = SCond & " and expenses.exp_date_modified Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
                End If
            End If
        End If
        ' Together with the ORDER BY added below, Top 10 returns the ten highest expIds that match
        ' SCond. The left joins keep expenses that have no matching category, mode, status or
        ' supplier. The grid setup further down addresses these columns by position, from 0 to 18.
        Sql = "Select Top 10 expenses.expId,Cat_Test.Exp_Name,expenses.exp_details,expenses.exp_quantity,expenses.exp_price,expenses.exp_paid As Paid,expenses.exp_balance As Balance, PAYMENT_MODES.mode,expenses.exp_date,PAYMENT_STATUS.payment_status as Status,expenses.exp_date_created,expenses.exp_date_modified,Suppliers.Sup_name, PAYMENT_MODES.modeId, PAYMENT_STATUS.payment_statusId, Suppliers.SupId,Cat_Test.CatId,expenses.percentage,expenses.exp_Tax"
        Sql = Sql & " from(((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId"
        Sql = Sql & ")left outer join PAYMENT_MODES on expenses.exp_mode = PAYMENT_MODES.modeId"
        Sql = Sql & ")left outer join PAYMENT_STATUS on expenses.exp_status = PAYMENT_STATUS.payment_statusId"
        Sql = Sql & ")left outer join Suppliers on expenses.exp_supplier = Suppliers.SupId " & SCond
        ' Choosing an employee replaces the query: it has no Top limit, and the inner join to
        ' expenses_details keeps only expenses with a detail row for that employee. paid is
        ' Expenses_Paid_Amount when percentage is 0 and otherwise
        ' Expenses_Paid_Amount*exp_paid/100. For example, an amount of 200, a paid amount of 100
        ' and exp_paid 50 give paid 50, Balance 150 and "Partially Paid".
        If CmbseDoctor.SelectedIndex <> 0 Then
            Sql = "SELECT expenses.expId, Cat_Test.Exp_Name, expenses.exp_details, expenses.exp_quantity, expenses.exp_price, IIf(expenses.percentage=0,Expenses_Paid_Amount,Expenses_Paid_Amount*exp_paid/100) AS paid, Expenses_Amount - paid As Balance, PAYMENT_MODES.mode, expenses.exp_date, IIF(Balance=0,'Paid',IIf(balance>0,'Partially Paid',IIF(Balance<0,'Advanced Paid','None'))) As Status, expenses.exp_date_created, expenses.exp_date_modified, Suppliers.Sup_name, PAYMENT_MODES.modeId, PAYMENT_STATUS.payment_statusId, Suppliers.SupId, Cat_Test.CatId, expenses.percentage,expenses.exp_Tax FROM expenses_details INNER JOIN ((((expenses LEFT JOIN Cat_Test ON expenses.exp_category = Cat_Test.CatId) LEFT JOIN PAYMENT_MODES ON expenses.exp_mode = PAYMENT_MODES.modeId) LEFT JOIN PAYMENT_STATUS ON expenses.exp_status = PAYMENT_STATUS.payment_statusId) LEFT JOIN Suppliers ON expenses.exp_supplier = Suppliers.SupId) ON expenses_details.expenses_id = expenses.expId"
            ' " and " is appended directly, which works because the date clause guarantees SCond
            ' already starts with " where ".
            Sql = Sql & SCond & "  and expenses_details.employee_id=" & GetItemData(CmbseDoctor)
        End If
        cmd.CommandText = Sql & " Order By expenses.expId DESC"
        ' SCond is cleared for the next call, and SqlQuery keeps the query without its ORDER BY.
        SCond = ""
        SqlQuery = Sql

        ad.SelectCommand = cmd
        ad.Fill(ds, "Expenses")

        ' Setting DataSource to Nothing first makes the grid regenerate its columns for the new
        ' table.
        expGridView.DataSource = Nothing
        expGridView.DataSource = ds.Tables("Expenses")
        ' Positions follow the SELECT list. 0 (expId) and 8 (exp_date) are hidden, and 11
        ' (exp_date_modified) is shown as "Date" using DateFormate. 13 to 18 are the ids,
        ' percentage and tax.
        With expGridView
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Category"
            .Columns(2).HeaderCell.Value = "Description"
            .Columns(3).HeaderCell.Value = "Quantity"
            .Columns(4).HeaderCell.Value = "Price"
            .Columns(7).HeaderCell.Value = "Mode"
            .Columns(5).HeaderCell.Value = "Paid"
            .Columns(6).HeaderCell.Value = "Balance"
            .Columns(8).Visible = False
            .Columns(9).HeaderCell.Value = "Status"
            .Columns(10).Visible = False
            .Columns(11).HeaderCell.Value = "Date"
            .Columns(11).DefaultCellStyle.Format = DateFormate
            .Columns(12).HeaderCell.Value = "Supplier"
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False
            .Columns(18).Visible = False
            .Columns(18).HeaderCell.Value = "Tax"
        End With

    End Sub


    ''' <summary>
    ''' Loads all Emp_Expenses rows into gridEmpExpenses and sets Label14 and Label15. When prc is
    ''' 0, the amount columns Partial_Expenses and Partial_Paid are shown; any other value shows the
    ''' percentage columns instead.
    ''' </summary>
    Private Sub subGridView(Optional ByVal prc As Byte = 0)
        State()
        If ds.Tables.Contains("Emp_Expenses") = True Then ds.Tables.Remove("Emp_Expenses")
        cmd.CommandText = "SELECT Emp_ExpID,Emp_ID,Emp_firstname+' '+Emp_lastname as Name,Partial_Expenses,Percentage,Partial_Paid,Percentage_Paid FROM Emp_Expenses"

        ad.SelectCommand = cmd
        ad.Fill(ds, "Emp_Expenses")
        ' cmdb is given the same adapter that filled this table.
        cmdb.DataAdapter = ad
        gridEmpExpenses.DataSource = Nothing
        gridEmpExpenses.DataSource = ds.Tables("Emp_Expenses")
        With gridEmpExpenses
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderCell.Value = "Employees Name"
            .Columns(2).ReadOnly = True
            If prc = 0 Then
                .Columns(3).HeaderCell.Value = "Total"
                .Columns(3).Visible = True
                .Columns(4).Visible = False
                .Columns(5).HeaderCell.Value = "Paid"
                .Columns(5).Visible = True
                .Columns(6).Visible = False
            Else
                .Columns(4).HeaderCell.Value = "Total(%)"
                .Columns(4).Visible = True
                .Columns(3).Visible = False
                .Columns(6).HeaderCell.Value = "Paid(%)"
                .Columns(6).Visible = True
                .Columns(5).Visible = False
            End If
        End With
        Dim EmpPa As Double
        Dim ExpTotal As Double
        Dim Ln As Integer

        ' In amount mode, Label14 gets the sum of Partial_Expenses and Label15 gets txtTotal minus
        ' that sum; a total of 500 with a sum of 120 shows 120 and 380. If the sum is null (no
        ' rows) or txtTotal does not parse, the conversion throws and the Catch path runs instead.
        If prc = 0 Then
            cmd.CommandText = "SELECT Sum(Partial_Expenses) FROM Emp_Expenses"
            EmpPa = 0
            ExpTotal = 0
            Try
                EmpPa = cmd.ExecuteScalar
                ExpTotal = CDbl(txtTotal.Text) - EmpPa
            Catch ex As Exception
                EmpPa = 0
                ' The empty branch leaves ExpTotal at 0 when txtPaid is blank.
                If txtPaid.Text.Equals("") Then
                ElseIf txtTotal.Text <> "" Then
                    ExpTotal = CDbl(txtTotal.Text)
                End If

                State()
                cmd.CommandText = "SELECT Count(Emp_ExpID) FROM Emp_Expenses"
                Ln = cmd.ExecuteScalar
                ' With Ln = 3, checkedCellEdit gets indices 0 to 2, while allValues and allPaid
                ' get 0 to 3, all zeroed. When Ln is 0, the first loop does not run and
                ' checkedCellEdit keeps its previous size.
                For i As Integer = 0 To Ln - 1
                    ReDim Preserve checkedCellEdit(i)
                    checkedCellEdit(i) = 0
                Next
                For i As Integer = 0 To Ln
                    ReDim Preserve allValues(i)
                    allValues(i) = 0
                    ReDim Preserve allPaid(i)
                    allPaid(i) = 0
                Next
            End Try
            Label14.Text = EmpPa
            Label15.Text = ExpTotal
        Else
            ' In percentage mode, the stored percentage sum is rescaled against quantity*price of
            ' expense seExpId. With a percentage sum of 50, an expense sum of 80 and Total 200,
            ' Perce becomes (50*80/100)/200*100 = 20 and Exp becomes (200-80)/200*100 = 60, so the
            ' labels show "20%" and "60%".
            cmd.CommandText = "SELECT Sum(Percentage) as Perce,Sum(Partial_Expenses) as Exp  FROM Emp_Expenses"

            Dim Perce, Exp, Total As Double
            Perce = 0
            Exp = 0
            Total = 0
            Try
                Dr = cmd.ExecuteReader
                Dr.Read()
                Perce = Dr("Perce")
                Exp = Dr("Exp")

                State()
                cmd.CommandText = "SELECT (exp_quantity*exp_price) as Total FROM Expenses where expId =" & seExpId

                Total = cmd.ExecuteScalar
                ' A Total of 0 does not throw here, because Double division yields Infinity or
                ' NaN, and that value reaches the labels.
                Perce = (Perce * Exp / 100) / Total * 100
                Exp = ((Total - Exp) / Total) * 100

            Catch ex As Exception
                ' Any failure, such as null sums or no matching expense, shows 0% and 100%. Only
                ' checkedCellEdit and allValues are reset here; allPaid is not touched.
                Perce = 0
                Exp = 100

                State()
                cmd.CommandText = "SELECT Count(Emp_ExpID) FROM Emp_Expenses"
                Ln = cmd.ExecuteScalar
                For i As Integer = 0 To Ln - 1
                    ReDim Preserve checkedCellEdit(i)
                    checkedCellEdit(i) = 0
                Next
                For i As Integer = 0 To Ln
                    ReDim Preserve allValues(i)
                    allValues(i) = 0
                Next
            End Try

            Label14.Text = "" & Perce & "%"
            Label15.Text = "" & Exp & "%"
        End If

    End Sub

    ''' <summary>
    ''' Toggles the category tree. When the tree is hidden, nodesCount is reset to 0 and the arrays
    ''' are shrunk to one element before Fill_TreeView refills them; then the tree is shown and
    ''' focused. When it is visible, it is hidden.
    ''' </summary>
    Private Sub cmbCat_Click(ByVal sender As System.Object, _
                      ByVal e As System.EventArgs)

        nodesCount = 0
        If Not tvExpenses.Visible Then
            ReDim Preserve nodesID(nodesCount)
            ReDim Preserve nodesParentID(nodesCount)
            ReDim Preserve nodesText(nodesCount)
            ReDim Preserve nodesCode(nodesCount)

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
    ''' One handler serves units, price and tax. A blank or "0" units or price box is written back
    ''' as "0", which zeroes txtPaid and copies txtTotal into txtBalance; writing "0" into an empty
    ''' box raises this event again. Total is units*price*(1+tax/100), so 3 units at 10 with 5 tax
    ''' give 31.5.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged, txtUnits.TextChanged, txtTax.TextChanged
        Dim xTax As Double
        Dim Total As Double
        Try
            If txtUnits.Text = "" Or txtUnits.Text = "0" Then
                txtUnits.Text = "0"
                txtPaid.Text = "0"
                txtBalance.Text = txtTotal.Text
            End If

            If txtPrice.Text = "" Or txtPrice.Text = "0" Then
                txtPrice.Text = "0"
                txtPaid.Text = "0"
                txtBalance.Text = txtTotal.Text
            End If
            If txtTax.Text = "" Or txtTax.Text = "0" Then
                txtTax.Text = "0"
            End If

            ' When expStatus is 0, Label15 shows the untaxed total; otherwise it shows 100%.
            ' Label14 is reset to 0 either way.
            If expStatus = 0 Then
                txtTotal.Text = (CDbl(txtUnits.Text) * CDbl(txtPrice.Text))
                Label15.Text = txtTotal.Text
                Label14.Text = "0"
            Else
                txtTotal.Text = CDbl(txtUnits.Text) * CDbl(txtPrice.Text)
                Label15.Text = " " & " 100%"
                Label14.Text = "0"
            End If

            errProviderCat.Clear()

            Dim xU, xP As Double

            xU = CDbl(txtUnits.Text)
            xP = CDbl(txtPrice.Text)
            xTax = CDbl(txtTax.Text) / 100
            Total = xU * xP
            Total = Total * (1 + xTax)
        Catch ex As Exception
            ' Numeric units and price mean the tax parse failed, so tax is reset and Total is
            ' taken from txtTotal, which already holds units*price.
            If IsNumeric(txtUnits.Text) And IsNumeric(txtPrice.Text) Then
                txtTax.Text = "0"
                Total = CDbl(txtTotal.Text)
            Else
                txtUnits.Text = "0"
                txtPrice.Text = "0"
            End If
        End Try
        ' After a units or price parse failure Total is still 0.
        txtTotal.Text = CDbl(Total)
        If txtPaid.Text = "" Then
            txtBalance.Text = txtTotal.Text
        Else
            ' This subtraction converts both strings to numbers, and it runs outside the Try.
            txtBalance.Text = txtTotal.Text - txtPaid.Text
        End If
    End Sub

    ''' <summary>
    ''' Walks from the node up to its root, prefixing "level|index" for each node; entries below the
    ''' root get a leading space. A node at index 2 under root index 1 gives "0|1 1|2", which is the
    ''' same space-and-pipe layout that Fill_TreeView parses from exp_code.
    ''' </summary>
    Private Function getAllParentsCode(ByVal SelecNode As TreeNode) As String
        Dim parentsCode As String = ""

        Dim rootID As String = ""
        While SelecNode.Level >= 0

            If SelecNode.Level = 0 Then
                parentsCode = SelecNode.Level & "|" & SelecNode.Index & "" & parentsCode
                Exit While
            Else
                parentsCode = " " & SelecNode.Level & "|" & SelecNode.Index & "" & parentsCode
            End If
            SelecNode = SelecNode.Parent
            ' TreeNode.Level is never negative, so the loop ends only through Exit While at the
            ' root.
            If SelecNode.Level = 0 Then Continue While
        End While
        Return parentsCode
    End Function

    ''' <summary>
    ''' Copies the clicked node's text to catName, stores its path code in Exp_Code, clears the
    ''' category error and hides the tree.
    ''' </summary>
    Private Sub tvExpenses_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvExpenses.NodeMouseClick
        catName.Text = e.Node.Text
        Exp_Code = getAllParentsCode(e.Node)
        errProviderCat.Clear()
        tvExpenses.Visible = False
    End Sub
End Class
