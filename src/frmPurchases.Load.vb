' Sets up the purchases screen when it loads. It styles the date pickers and buttons, fills the
' entry and search combos, and reads the purchase numbering settings from the setup table to fill
' the invoice box. It then rebuilds the scratch table Temp_Purchase and binds it to GRDT, and
' lists the latest purchases in PurchaseGrid. The methods share the form's cmd, Dr, ad, ds, Sql,
' Cond, Groupby and Orderby, and State() runs before each database step. DropTemp must run before
' TempGrid, because TempGrid selects from the table DropTemp creates.
Imports System.Data.OleDb

Partial Public Class frmPurchases
    Inherits System.Windows.Forms.Form

#Region " General Variables "
    'All the global variable of the proj ect
    'please do not add variale here
    'used to store some of the variable
    'like name, cond , orderby , groupby

#End Region

    ''' <summary>
    ''' Runs the whole setup in a fixed order, and it finishes by disabling edit and delete.
    ''' </summary>
    Private Sub frmPurchases_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opened from another screen it stands outside Main's MDI area: its grids are held as a child window's are (Mono).
        If MdiParent Is Nothing Then Main.SizeGridsAfterBinding(Me)
        'After form load
        'coloring the form
        'Loading the Comboxes
        'creating the Temp table
        'binding the grid
        'and calling the sub purchase
        FormValidate(Me)
        ApplyFormat(dtpDate)
        ApplyFormat(DtpRecieved)
        ApplyFormat(DtpManu)
        ApplyFormat(dtpExpire)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)

        'coloring
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdPrintStock.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        CmdSearch.BackColor = colors.cmd_search
        cmdPrint.BackColor = colors.cmd_print
        Button2.BackColor = colors.cmd_print
        cmdPrintStock.BackColor = colors.cmd_print

        'loading the Combos
        LoadComboAdd(cmbProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name AS Name FROM Products ", "-Select-", "-Add New-", 0)
        ' The entry combos get an extra "-Add New-" item, while the search combos only get
        ' "-Select-". SubPurchase treats index 0 of a search combo as "no filter".
        LoadCombo(cmbSeProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name AS Name FROM Products ", "-Select-", 0)
        LoadComboAdd(cmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", "-Add New-", 0)
        LoadCombo(seCmbSupplier, "Suppliers", "select SupId as code,Sup_name as name from Suppliers", "-Select-", 0)
        ' The Doctors_Ava.allEmp text is pasted straight into the IN list, and employees with
        ' designation 2 are left out.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbseDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
        cmbgroup.SelectedIndex = 0
        'Creating Temp
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' Only the first setup row is used. If either column read fails, the prefix is cleared,
        ' but the file number keeps whatever value it had before the failed read.
        If Dr.HasRows Then
            Try
                Gd_Purchase_File_No = Dr("setup_Purchase_file_no")
                Gs_Purchase_File_Prefix = Dr("setup_Purchase_file_prefix")
            Catch ex As Exception
                Gs_Purchase_File_Prefix = ""
            End Try

        Else
            Gd_Purchase_File_No = FileNoType.FileNoNone
            Gs_Purchase_File_Prefix = ""
        End If
        ' The invoice number can be typed by hand only when the numbering mode is manual.
        txtinvoice.Enabled = Gd_Purchase_File_No = FileNoType.FileNoManual
        ' The invoice number is built from the numbering mode and prefix read above, or from
        ' FileNoNone and an empty prefix when setup has no row.
        txtinvoice.Text = Gfn_GenerateFileNo("Purchase", "Purchase_number", Gd_Purchase_File_No, Gs_Purchase_File_Prefix)
        ' Each load starts with an empty scratch table, so no lines are left over from an earlier
        ' session.
        DropTemp()
        TempGrid()


        'Sql grip
        ''Viewing purchase 
        SubPurchase()
        ' The receipt fields stay hidden and "received" stays disabled when the form first opens.
        RBRecieved.Enabled = False
        DtpManu.Visible = False
        dtpExpire.Visible = False
        DtpRecieved.Visible = False

        Label10.Visible = False
        Label11.Visible = False
        Label19.Visible = False

        ' Lays out the three link labels as a row under RBOrder. For example, if RBOrder is at
        ' (10,20), LBLAdd goes to (10,55), LBLRemove to (54,55) and LblClear to (126,55).
        Dim t As Point
        t.X = RBOrder.Location.X
        t.Y = RBOrder.Location.Y + 35
        LBLAdd.Location = t
        t.X = LBLAdd.Location.X + 44
        LBLRemove.Location = t
        t.X = LBLRemove.Location.X + 72
        LblClear.Location = t
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
    End Sub

    Private Sub DropTemp()
        State()
        'drop the Temp_Purchase table
        'then create a new one
        cmd.CommandText = "drop table Temp_Purchase"
        cmd.ExecuteNonQuery()
        ' TempGrid styles the grid by column position, so this column order is part of its
        ' contract. Temp_Id is 0, Product_Id 1, Purchase_Id 6, Retail 7, Expire 8, Manu 9, Status
        ' 10 and Recieved 11. Counter makes Temp_Id an autonumber.
        cmd.CommandText = "Create table Temp_Purchase (Temp_Id Counter,Product_Id Integer,Product text(150),Price Double,Quantity Integer,Total Double,Purchase_Id Integer,Retail Double,Expire Date,Manu Date,Status byte,Recieved Date)"
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub TempGrid()
        State()
        'View the Temp_Purchase table into the Grid
        If ds.Tables.Contains("Temp_Purchase") Then
            ds.Tables.Remove("Temp_Purchase")
        End If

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
            ' The Expire column is shown only while saving is disabled, and hidden otherwise.
            If cmdSave.Enabled = False Then
                .Columns(8).HeaderCell.Value = "Expire"

            Else
                .Columns(8).Visible = False
            End If
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
        End With
    End Sub
    
    ''' <summary>
    ''' Builds the search conditions in Cond, runs the query and binds the result to PurchaseGrid.
    ''' Cond may already hold a condition from the caller, and it is cleared at the end.
    ''' </summary>
    Private Sub SubPurchase()

        '''''viewing purchase
        If ds.Tables.Contains("Purchase") Then
            ds.Tables.Remove("Purchase")
        End If

        If Cond <> "" Then
            ' Dates are written month-first with the invariant culture inside # marks, which is
            ' the Access date literal form. This keeps the query the same on any machine culture.
            ' The date range is always added, so Cond is never empty after this step and the later
            ' filters join with " and ".
            Cond = Cond & " and Purchase.Date_Created between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "
        Else
            Cond = " where Purchase.Date_Created between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "
        End If

        ''search by product
        If cmbSeProduct.SelectedIndex <> 0 Then
            If Cond = "" Then
                Cond = " where Purchase_Category.Product_Id=" & GetItemData(cmbSeProduct, -1)
            Else
                Cond = Cond & " and Purchase_Category.Product_Id=" & GetItemData(cmbSeProduct, -1)
            End If

        End If

        ''search by supplier
        If seCmbSupplier.SelectedIndex <> 0 Then
            If Cond = "" Then
                Cond = " where Purchase.Sup_Id=" & GetItemData(seCmbSupplier, -1)
            Else
                Cond = Cond & " and Purchase.Sup_Id=" & GetItemData(seCmbSupplier, -1)
            End If
        End If
        ''search by doctor
        If cmbseDoctor.SelectedIndex <> 0 Then
            If Cond = "" Then
                Cond = " where Purchase.Doc_Id=" & GetItemData(cmbseDoctor, -1)
            Else
                Cond = Cond & " and Purchase.Doc_Id=" & GetItemData(cmbseDoctor, -1)
            End If
        End If
        ' Joining Purchase_Category gives one row per line item. The GROUP BY folds these back to
        ' one row per purchase, and Top 10 with the descending order keeps the ten highest
        ' Purchase_Ids.
        Sql = "SELECT Top 10 Purchase.Purchase_Id, Purchase.Purchase_Number, Purchase.Total, Purchase.Discount, Purchase.Tax, Purchase.Net, Purchase.Paid, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS [Made By], Purchase.Date_Created, Purchase.Sup_Id, Suppliers.Sup_name,Purchase.Doc_Id FROM ((Purchase LEFT JOIN EMPLOYEES ON Purchase.MadeBy = EMPLOYEES.empId) INNER JOIN Purchase_Category ON Purchase.Purchase_Id = Purchase_Category.Purchase_Id) INNER JOIN Suppliers ON Purchase.Sup_Id = Suppliers.SupId"
        Groupby = " GROUP BY Purchase.Purchase_Id, Purchase.Purchase_Number, Purchase.Total, Purchase.Date_Created, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, Purchase.Sup_Id, Suppliers.Sup_name, Purchase.Discount, Purchase.Tax, Purchase.Net, Purchase.Paid,Purchase.Doc_Id"
        Orderby = " ORDER BY Purchase.Purchase_Id DESC"
        Sql = Sql & Cond & Groupby & Orderby
        ' The reader left open by an earlier query is closed before Fill runs the command again.
        If Dr.IsClosed = False Then Dr.Close()
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Purchase")
        PurchaseGrid.DataSource = ds.Tables("Purchase")
        'setting headers name
        With PurchaseGrid
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            ' The column positions follow the SELECT list: 0 is Purchase_Id, 9 is Sup_Id and 11 is
            ' Doc_Id, and all three are hidden.
            .Columns(0).Visible = False
            .Columns(1).HeaderText = "Order No."
            .Columns(0).Width = 80
            .Columns(3).HeaderText = "Discount(%)"
            .Columns(4).HeaderText = "Tax(%)"
            .Columns(8).HeaderText = "Date Created"
            .Columns(8).DefaultCellStyle.Format = DateFormate
            .Columns(9).Visible = False
            .Columns(10).HeaderText = "Supplier"
            .Columns(11).Visible = False

        End With
        ' Clears the filter so the next search starts with no leftover conditions.
        Cond = ""

    End Sub
   
    ''' <summary>
    ''' The picture box only closes the info panel.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Pnlinfo.Visible = False
    End Sub

    ''' <summary>
    ''' Button1 toggles the info panel open or closed.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        If Pnlinfo.Visible = False Then
            Pnlinfo.Visible = True

        Else
            Pnlinfo.Visible = False
        End If
    End Sub


End Class
