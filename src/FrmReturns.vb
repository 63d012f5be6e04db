Imports System.Data.OleDb
Public Class FrmReturns
    Dim OrderId, Temp_Id, Product_Id As Integer
    Dim Cond, Orderby, Groupby As String
    ''' <summary>
    ''' Resets the working table and its grid, then selects the purchase type and locks the type
    ''' combo. Setting the index raises CmbType_SelectedIndexChanged, which fills the order combo
    ''' and the order list. Afterwards only code can change the type, through Clearme and LblClear.
    ''' </summary>
    Private Sub FrmReturns_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormValidate(Me)
        cmdEdit.BackColor = Color.PaleTurquoise
        cmdClear.BackColor = Color.LightGray
        CmbNo.Enabled = False
        Call DropTemp()
        Call TempGrid()
        CmbType.SelectedIndex = 1
        CmbType.Enabled = False

    End Sub
    Private Sub CmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbType.SelectedIndexChanged

        ' Index 0 clears the order list and disables order selection. Index 1 works on purchases.
        ' Any other index works on dispenses.
        If CmbType.SelectedIndex = 0 Then
            PurchaseGrid.DataSource = Nothing
            CmbNo.Enabled = False

        Else
            CmbNo.Enabled = True

            If CmbType.SelectedIndex = 1 Then
                ' Populate Combo with purchase ids 
                LoadCombo(CmbNo, "Purchase", "SELECT Purchase.Purchase_Id AS code, Purchase.Purchase_Number AS name FROM Purchase ", "-Select-", 0)
                Call SubPurchase()
            Else
                ' Populate Combo with dispense ids
                LoadCombo(CmbNo, "Dispense", "select Dispense_Id as code,Dispense_Number as name from Dispense", "-Select-", 0)
                Call SubDispense()
            End If
            Err.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Takes the chosen order's id from the combo's item data and stores it in OrderId. Every later
    ''' step uses OrderId: the copy into the working table, the grid click, Apply and the final
    ''' save. The working table is then rebuilt from that order's lines.
    ''' </summary>
    Private Sub CmbNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbNo.SelectedIndexChanged
        OrderId = GetItemData(CmbNo, -1)
        ' A zero id leaves the edit button as it was. Any other id enables it, so a real order has
        ' to be picked before the save can run.
        If OrderId = 0 Then
        Else
            cmdEdit.Enabled = True
        End If
        ' The table is dropped and recreated first, so the insert below never adds to rows left
        ' from a previously chosen order.
        Call DropTemp()
        If CmbType.SelectedIndex = 1 Then
            ' Only purchase lines with Status=2 are copied. cmdEdit_Click later deletes and
            ' reinserts exactly those lines, so the two filters must stay the same.
            cmd.CommandText = "Insert Into Temp_Purchase(Product,Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Status,Recieved,Purchase_Id) select Product,Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Status,Recieved,Purchase_Id From Purchase_Category where Purchase_Id=" & OrderId & " and Purchase_Category.Status=2"
        Else
            cmd.CommandText = "Insert Into Temp_Dispense(Dispense_Id,Product_Id,Product,Price,Quantity,Total) " & _
            "Select Dispense_Id,Product_Id,Product,Price,Quantity,Total From Dispense_Category where Dispense_Id=" & OrderId
        End If
        cmd.ExecuteNonQuery()
        Call TempGrid()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the working table for the current type as an empty table. Indexes 0 and 1 use
    ''' Temp_Purchase, and other indexes use Temp_Dispense. Returns are staged in this table, and
    ''' the real tables are changed only when cmdEdit_Click copies the rows back.
    ''' </summary>
    Private Sub DropTemp()

        State()
        If CmbType.SelectedIndex = 1 Or CmbType.SelectedIndex = 0 Then
            ' The old table is dropped before CREATE TABLE, because creating a table that already
            ' exists fails.
            cmd.CommandText = "drop table Temp_Purchase"
            cmd.ExecuteNonQuery()
            ' The column order here sets the column indexes that TempGrid hides or labels and that
            ' GRDT_CellClick reads. Index 0 is Temp_Id, 1 is Product_Id, 4 is Quantity and 5 is
            ' Total. Reordering these columns would shift all of them.
            cmd.CommandText = "Create table Temp_Purchase (Temp_Id Counter,Product_Id Integer,Product text(50),Price Double,Quantity Integer,Total Double,Purchase_Id Integer,Retail Double,Expire Date,Manu Date,Status byte,Recieved Date)"
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "drop table Temp_Dispense"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Create table Temp_Dispense (Temp_Id Counter,Product_Id Integer,Product text(50),Price Double,Quantity Integer,Total Double,Dispense_Id Integer)"
            cmd.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the working table into GRDT and shows only product, price, quantity and total. The
    ''' rest stay as hidden columns, which the click handler still reads.
    ''' </summary>
    Private Sub TempGrid()
        State()
        If CmbType.SelectedIndex = 1 Or CmbType.SelectedIndex = 0 Then
            ' The cached copy is removed before Fill. Otherwise Fill would merge the new rows into
            ' the previous load instead of replacing it.
            If ds.Tables.Contains("Temp_Purchase") Then ds.Tables.Remove("Temp_Purchase")
            Sql = "Select * From Temp_Purchase"
            cmd.CommandText = Sql
            ad.SelectCommand = cmd
            ad.Fill(ds, "Temp_Purchase")
            GRDT.DataSource = ds.Tables("Temp_Purchase")
            With GRDT
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).HeaderCell.Value = "Product"
                .Columns(3).HeaderCell.Value = "Price"
                .Columns(4).HeaderCell.Value = "Quantity"
                .Columns(5).HeaderCell.Value = "Total"
                .Columns(6).Visible = False
                .Columns(7).HeaderCell.Value = "Retail"
                .Columns(7).Visible = False
                .Columns(8).Visible = False
                .Columns(9).HeaderCell.Value = "Expire"
                .Columns(9).Visible = False
                .Columns(10).Visible = False
                .Columns(11).Visible = False
            End With

        Else
            If ds.Tables.Contains("Temp_Dispense") Then ds.Tables.Remove("Temp_Dispense")
            Sql = "Select * From Temp_Dispense"
            cmd.CommandText = Sql
            ad.SelectCommand = cmd
            ad.Fill(ds, "Temp_Dispense")
            GRDT.DataSource = ds.Tables("Temp_Dispense")
            With GRDT
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).HeaderCell.Value = "Product"
                .Columns(3).HeaderCell.Value = "Price"
                .Columns(4).HeaderCell.Value = "Quantity"
                .Columns(5).HeaderCell.Value = "Total"
                .Columns(6).Visible = False
            End With
        End If
    End Sub
    ''' <summary>
    ''' Remembers the clicked working row and shows its current quantity in txtquantity. That
    ''' quantity is the upper limit LBLApply_Click checks the return against.
    ''' </summary>
    Private Sub GRDT_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRDT.CellClick
        Dim RowIndex As Int16
        ' If there is no current cell, or a cell value is Nothing, the exception ends the handler
        ' and the values from the earlier click stay in place.
        Try
            With GRDT
                RowIndex = .CurrentCell.RowIndex
                Temp_Id = .Rows(RowIndex).Cells(0).Value.ToString
                txtquantity.Text = .Rows(RowIndex).Cells(4).Value.ToString
                ' Product_Id picks the row, or rows, that LBLApply_Click will update.
                Product_Id = .Rows(RowIndex).Cells(1).Value.ToString

            End With
        Catch ex As Exception

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Loads all purchases into PurchaseGrid, each with the employee who made it. The LEFT JOIN
    ''' keeps purchases whose MadeBy has no matching employee, and those show an empty name.
    ''' </summary>
    Private Sub SubPurchase()

        If ds.Tables.Contains("Purchase") Then ds.Tables.Remove("Purchase")
        Sql = "SELECT Purchase.Purchase_Id, Purchase.Purchase_Number, Purchase.Total, EMPLOYEES.emp_firstname+' ' +EMPLOYEES.emp_lastname As [Made By], Purchase.Date_Created FROM Purchase LEFT JOIN EMPLOYEES ON Purchase.MadeBy = EMPLOYEES.empId "
        Groupby = " GROUP BY Purchase.Purchase_Id, Purchase.Purchase_Number, Purchase.Total, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, Purchase.Date_Created "
        Orderby = " order by Purchase.Purchase_Number desc "
        ' Cond is placed between the FROM/JOIN part and GROUP BY, so any filter it holds must be a
        ' complete WHERE clause. It is reset to "" after the load so the filter applies only once.
        Sql = Sql & Cond & Groupby & Orderby

        ' An open reader on the shared command is closed first, because the fill runs through that
        ' same command.
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Purchase")

        PurchaseGrid.DataSource = ds.Tables("Purchase")
        With PurchaseGrid

            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            ' Column 0 is Purchase_Id. It stays hidden, but PurchaseGrid_CellClick reads it.
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Order No."
            .Columns(0).Width = 80
            .Columns(4).HeaderText = "Date Created"
        End With
        Cond = ""

    End Sub
    ''' <summary>
    ''' Loads dispenses with customer, totals, payments and balance into PurchaseGrid. The inner
    ''' join with Dispense_Payment means a dispense with no payment row is not listed.
    ''' </summary>
    Private Sub SubDispense()

        If ds.Tables.Contains("Dispense") Then ds.Tables.Remove("Dispense")

        ' Net applies Discount as a percentage. For example, Total 200 with Discount 10 gives 200
        ' - (200*10)/100 = 180. If payments add up to 150, Balance is 30. The customer name
        ' includes first name, middle initial and last name when Pet_Owner_SP is 0, and only the
        ' first name otherwise.
        Sql = "SELECT Dispense.Dispense_Id, Dispense.Dispense_Number, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Customer, PATIENT_DETAILS.patientId, Dispense.Total, Dispense.Discount, Dispense.Total-(( Dispense.Total* Dispense.Discount)/100) as Net , Sum(Dispense_Payment.Paid) AS SumOfPaid, Net-Sum(Dispense_Payment.Paid) AS Balance, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, Dispense.Emp_Id " & _
                "FROM ((Dispense_Payment INNER JOIN Dispense ON Dispense_Payment.Dispense_Id = Dispense.Dispense_Id) INNER JOIN EMPLOYEES ON Dispense.Emp_Id = EMPLOYEES.empId) INNER JOIN PATIENT_DETAILS ON Dispense.Patient_Id = PATIENT_DETAILS.patientId "
        Groupby = " GROUP BY Dispense.Dispense_Id, Dispense.Dispense_Number, PATIENT_DETAILS.patientId, Dispense.Total, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, Dispense.Emp_Id, Dispense.Discount"
        Orderby = " order by Dispense.Dispense_Id desc"
        Sql = Sql & Cond & Groupby & Orderby
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        If Not Dr.IsClosed Then Dr.Close()
        ad.Fill(ds, "Dispense")
        PurchaseGrid.DataSource = ds.Tables("Dispense")
        With PurchaseGrid
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            ' Columns 0 (Dispense_Id), 3 (patientId) and 10 (Emp_Id) are hidden, and SumOfPaid in
            ' column 7 is shown as Paid. PurchaseGrid_CellClick reads column 0.
            .Columns(0).Visible = False
            .Columns(3).Visible = False
            .Columns(10).Visible = False
            .Columns(1).HeaderText = "Code#"
            .Columns(0).Width = 80
            .Columns(7).HeaderText = "Paid"
        End With
        Cond = ""

    End Sub
    ''' <summary>
    ''' Clicking an order row works the same as choosing the order in the combo. It sets OrderId
    ''' from hidden column 0, moves the combo to that order and rebuilds the working table from the
    ''' order's lines.
    ''' </summary>
    Private Sub PurchaseGrid_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PurchaseGrid.CellClick
        cmdEdit.Enabled = True
        Dim RowIndex As Int16
        ' If reading the row fails, the exception is swallowed and the rebuild below runs with the
        ' OrderId that was already set.
        Try
            With PurchaseGrid
                RowIndex = .CurrentCell.RowIndex
                OrderId = .Rows(RowIndex).Cells(0).Value.ToString
                SelectCombo(CmbNo, OrderId, "")

            End With
        Catch ex As Exception
        End Try

        Call DropTemp()
        ' These are the same copy statements as in CmbNo_SelectedIndexChanged, including the
        ' Status=2 filter for purchases.
        If CmbType.SelectedIndex = 1 Or CmbType.SelectedIndex = 0 Then
            cmd.CommandText = "Insert Into Temp_Purchase(Product,Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Status,Recieved,Purchase_Id) select Product,Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Status,Recieved,Purchase_Id From Purchase_Category where Purchase_Id=" & OrderId & " and Purchase_Category.Status=2"
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "Insert Into Temp_Dispense(Dispense_Id,Product_Id,Product,Price,Quantity,Total) " & _
            "Select Dispense_Id,Product_Id,Product,Price,Quantity,Total From Dispense_Category where Dispense_Id=" & OrderId
            cmd.ExecuteNonQuery()
        End If
        FormValidate(Me)
        Call TempGrid()

        ' Both boxes are emptied so a quantity from the previous order cannot be applied to the
        ' new one.
        txtquantity.Text = ""
        txtreturn.Text = ""
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Runs IsNumber on each edit of the return amount.
    ''' </summary>
    Private Sub txtreturn_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtreturn.TextChanged
        IsNumber(txtreturn)
    End Sub
    Private Sub LblClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblClear.Click
        Try
            ' Setting the index to the value it already has raises no SelectedIndexChanged event,
            ' so this usually leaves the lists and the working table untouched.
            CmbType.SelectedIndex = 1
            txtquantity.Text = ""
            txtreturn.Text = ""
            Err.Clear()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Clearme()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Writes the staged return back to the real tables. When the Access_Returnus flag is off, the
    ''' user is only offered registration and nothing is saved.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        If MoSch.Access_Returnus = False Then
            Dim choice As Boolean
            ' Choosing Yes opens the registration page in the default browser. Choosing No leaves
            ' the handler. Either way no data is written.
            choice = MsgBox("This Module is allowed only in the Advanced Version!, Would you like to register your version now?!", MsgBoxStyle.Information Or MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes
            If choice = True Then
                Try
                    Process.Start("http://www.vendor.example/register.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
        Else
            Select Case CmbType.SelectedIndex
                Case 1
                    ' The delete removes the order's received lines, the ones copied into
                    ' Temp_Purchase; the insert below restores exactly the rows held there.
                    Sql = "Delete From Purchase_Category where Purchase_Id=" & OrderId & " and Status=2"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                    ' No filter is needed here, because the working table holds only the lines of
                    ' the current order.
                    Sql = "Insert Into Purchase_Category(Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Purchase_Id,Product,Status,Recieved) select Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Purchase_Id,Product,Status,Recieved From Temp_Purchase"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Dim Total As Double
                    ' The order total is recomputed from the line totals just rewritten, so it now
                    ' reflects the returned quantities.
                    Sql = "Select sum(total) from Purchase_Category where Purchase_Id=?"
                    cmd.CommandText = Sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", OrderId)
                    ' SUM over an order with no lines returns Null, so the order must hold at
                    ' least one line for this assignment to a Double to succeed.
                    Total = cmd.ExecuteScalar
                    cmd.Parameters.Clear()
                    Sql = "Update Purchase set Total=" & Total & " where Purchase_Id=" & OrderId
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    If Not Dr.IsClosed Then Dr.Close()
                    Sql = "Select * from Temp_Purchase"
                    cmd.CommandText = Sql
                    ' Product ids, quantities and statuses are first copied into lists and the
                    ' reader is closed. Each loop pass below then runs its own readers on the same
                    ' command.
                    Dr = cmd.ExecuteReader
                    Dim ArrProductId As New ArrayList
                    Dim ArrQty As New ArrayList
                    Dim Arrqty1 As New ArrayList
                    Dim ArrStatus As New ArrayList
                    Dim Counter As Integer = 0
                    While Dr.Read
                        ArrProductId.Add(Dr("Product_Id"))
                        ArrQty.Add(Dr("quantity"))
                        ArrStatus.Add(Dr("Status"))
                    End While
                    Dr.Close()
                    For Counter = 0 To ArrProductId.Count - 1
                        Sql = "Select * from Products Where Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        ' If the product is not found, its current stock is taken as 0.
                        If Not Dr.Read Then
                            Dr.Close()
                            Arrqty1.Add(0)
                        Else
                            Arrqty1.Add(Dr("Quantity"))
                            Dr.Close()
                        End If

                        If Not Dr.IsClosed Then Dr.Close()
                        Sql = "Select * from Stock where Purchase_Id=" & OrderId & " and Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        Dim purchase_qty, Opning_stock, closing_stock, purchase_return As Integer
                        ' When no Stock row matches, these Dim variables without an initializer
                        ' keep the values from the previous pass. On the first pass they are 0.
                        If Dr.Read Then
                            purchase_qty = Dr("Purchase_Qty")
                            Opning_stock = Dr("Opening_Stock")
                            closing_stock = Dr("Closing_Stock")
                            purchase_return = Dr("Purchase_Return")
                        End If
                        Dr.Close()

                        Dim NewQty As Integer
                        Dim New_Return As Object
                        ' Example: purchased 10, and 7 left in the working table after the edits.
                        ' That gives NewQty 3. If 1 was already returned, New_Return is 4, and
                        ' with opening stock 5 the closing stock is 5 + 10 - 4 = 11.
                        New_Return = purchase_qty - ArrQty.Item(Counter)
                        NewQty = New_Return
                        New_Return = New_Return + purchase_return
                        closing_stock = (Opning_stock + purchase_qty) - New_Return
                        Sql = "Update stock Set Purchase_Return=" & New_Return & ",Closing_Stock=" & closing_stock
                        Sql = Sql & " where Purchase_Id=" & OrderId & " and Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()

                        ' For a purchase return, the returned amount is taken off the product's
                        ' stock. With stock 20 and New_Return 4, the quantity becomes 16.
                        Sql = "Update Products Set Quantity = " & Arrqty1.Item(Counter) - New_Return & " where Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()

                        ' One Return_Details row is written for each product line. It records only
                        ' this session's returned amount (NewQty), with today's date formatted
                        ' using LocalFormat.
                        Sql = "Insert Into Return_Details(Purchase_Id,Return_Qty,Date_Created) values(" & OrderId & "," & NewQty & ",'" & Format(Date.Today, LocalFormat) & "')"
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Next

                Case 2
                    Dim Total As Double
                    ' The total is summed from the working table before the real lines are
                    ' replaced. If the working table is empty, SUM returns Null.
                    Sql = "Select sum(total) from temp_Dispense"
                    cmd.CommandText = Sql
                    Total = cmd.ExecuteScalar
                    Sql = "Update Dispense set Total=" & Total & " where Dispense_Id=" & OrderId
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                    ' All lines of the dispense are deleted and then replaced by the edited copies
                    ' from the working table.
                    Sql = "Delete From Dispense_Category where Dispense_Id=" & OrderId
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()

                    Sql = "Insert Into Dispense_Category(Dispense_Id,Product_Id,Product,Price,Quantity,Total) " & _
                    "Select Dispense_Id,Product_Id,Product,Price,Quantity,Total From Temp_Dispense " & _
                    "where Dispense_Id=" & OrderId
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    If Not Dr.IsClosed Then Dr.Close()
                    Sql = "Select * from Temp_Dispense"
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    Dim ArrProductId As New ArrayList
                    Dim ArrQty As New ArrayList
                    Dim Arrqty1 As New ArrayList
                    Dim Counter As Integer = 0
                    While Dr.Read
                        ArrProductId.Add(Dr("Product_Id"))
                        ArrQty.Add(Dr("quantity"))
                    End While
                    Dr.Close()
                    For Counter = 0 To ArrProductId.Count - 1
                        Sql = "Select * from Products Where Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        If Not Dr.Read Then
                            Dr.Close()
                            Arrqty1.Add(0)
                        Else
                            Arrqty1.Add(Dr("Quantity"))
                            Dr.Close()
                        End If

                        If Not Dr.IsClosed Then Dr.Close()
                        Sql = "Select * from Stock where Dispense_Id=" & OrderId & " and Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        Dr = cmd.ExecuteReader
                        Dim Dispense_qty, Opning_stock, closing_stock, Dispense_return As Integer
                        If Dr.Read Then
                            Dispense_qty = Dr("Dispense_Qty")
                            Opning_stock = Dr("Opening_Stock")
                            closing_stock = Dr("Closing_Stock")
                            Dispense_return = Dr("Dispense_Return")
                        End If
                        Dr.Close()
                        Dim NewQty As Integer
                        Dim New_Return As Object
                        ' Example: dispensed 6, and 4 left after the edits. That gives NewQty 2.
                        ' Adding an earlier return of 1 gives New_Return 3, and with opening stock
                        ' 10 the closing stock is 10 + 6 - 3 = 13.
                        New_Return = Dispense_qty - ArrQty.Item(Counter)
                        NewQty = New_Return
                        New_Return = New_Return + Dispense_return
                        closing_stock = (Opning_stock + Dispense_qty) - New_Return
                        Sql = "Update stock Set Dispense_Return=" & New_Return & ",Closing_Stock=" & closing_stock
                        Sql = Sql & " where Dispense_Id=" & OrderId & " and Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()

                        ' For a dispense return, the returned amount is added back to the
                        ' product's stock, the opposite of the purchase case.
                        Sql = "Update Products Set Quantity = " & Arrqty1.Item(Counter) + New_Return & " where Product_Id=" & ArrProductId.Item(Counter)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()

                        Sql = "Insert Into Return_Details(Dispense_Id,Return_Qty,Date_Created) values(" & OrderId & "," & NewQty & ",'" & Format(Date.Today, LocalFormat) & "')"
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Next

            End Select
            ' After the confirmation message, Clearme resets the form. That reset can rebuild the
            ' working table, which throws away the staged rows.
            MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
            Clearme()
        End If
    End Sub

    ''' <summary>
    ''' Takes the return amount off the selected product in the working table only. The real tables
    ''' change later, in cmdEdit_Click.
    ''' </summary>
    Private Sub LBLApply_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBLApply.Click
        ' An empty or zero quantity means no row has been picked, or the row has nothing left to
        ' return.
        If txtquantity.Text = "" Or txtquantity.Text = "0" Then Exit Sub

        If CmbType.SelectedIndex = 0 Or CmbNo.SelectedIndex = 0 Then Exit Sub
        ' Val turns non-numeric text into 0. A return equal to the available quantity is allowed
        ' and brings the line to 0.
        If Val(txtreturn.Text) > Val(txtquantity.Text) Then
            Err.SetError(txtreturn, "The return must be less than the available quantity!")
            txtreturn.Focus()
            txtreturn.SelectAll()
        Else
            If CmbType.SelectedIndex = 1 Then
                Sql = "Select * from Temp_Purchase where Product_Id = " & Product_Id
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' Only the first matching row is read to get the quantity and price.
                If Dr.Read Then
                    Dim qty As Integer = Dr("Quantity")
                    Dim price As Double = Dr("price")
                    Dim Total As Double = Dr("total")
                    Dr.Close()
                    ' Example: quantity 10, price 2.5 and a return of 3 give quantity 7 and total
                    ' 17.5.
                    qty = qty - Val(txtreturn.Text)
                    Total = qty * price
                    ' The update matches on both Product_Id and Price. Every working row with that
                    ' product and price gets the new quantity and total.
                    Sql = "Update Temp_Purchase set Quantity=" & qty
                    Sql = Sql & ",Total=" & Total & " where Product_Id=" & Product_Id
                    Sql = Sql & " and Price =" & price
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If

            Else
                Sql = "Select * from Temp_Dispense where Product_Id = " & Product_Id
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    Dim qty As Integer = Dr("Quantity")
                    Dim price As Double = Dr("price")
                    Dim Total As Double = Dr("total")
                    Dr.Close()
                    qty = qty - Val(txtreturn.Text)
                    Total = qty * price
                    Sql = "Update Temp_Dispense set Quantity=" & qty
                    Sql = Sql & ",Total=" & Total & " where Product_Id=" & Product_Id
                    Sql = Sql & " and Price =" & price
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If

            End If
            ' The grid is reloaded and both boxes are cleared. A further return needs a new row
            ' click, which reads the reduced quantity.
            Call TempGrid()
            txtquantity.Text = ""
            txtreturn.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Resets the type, the text boxes and the edit button, then selects the first order entry. The
    ''' Try swallows any failure, for example an empty order combo.
    ''' </summary>
    Private Sub Clearme()
        Try
            CmbType.SelectedIndex = 1
            txtquantity.Text = ""
            txtreturn.Text = ""
            Err.Clear()
            cmdEdit.Enabled = False
            ' When this changes the selection, CmbNo_SelectedIndexChanged runs and rebuilds the
            ' working table for that entry's id.
            CmbNo.SelectedIndex = 0
        Catch ex As Exception
        End Try
    End Sub
End Class
