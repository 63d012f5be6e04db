' Stages the line items of a purchase order in the Temp_Purchase table before the order is saved.
' Choosing a product in cmbProduct sets the shared Product_Id and fills in its stock and prices.
' LBLAdd then inserts or merges a line in "Add" mode, or overwrites the grid row chosen in
' GRDT_CellClick in "Apply" mode. LBLRemove uses the original quantity and price that
' GRDT_CellClick saved to delete or shrink that row. Each change recomputes the order total and
' redraws the grid through TempGrid. The handlers share Product_Id, Temp_Id, Status, Sql and cmd,
' so the order of clicks decides which row a change reaches.
Partial Public Class frmPurchases
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs the checks, then writes the entered line to Temp_Purchase. In "Add" mode it merges into
    ''' a row with the same product and price, or inserts a new row. In "Apply" mode it overwrites
    ''' the row chosen in the grid by Temp_Id. Afterwards it clears the entry fields and reloads the
    ''' order total.
    ''' </summary>
    Private Sub LBLAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLAdd.Click
        Dim Net As Double
        Dim temp_units As Integer
        Dim temp_price As Double
        Dim temp_total As Double
        Dim applyAmount As Object
        Dim Temp_Stat As Byte
        Dim Validated As Boolean = True
        Validated = TextValidation(Me)
        If Validated = False Then Exit Sub

        Err.Clear()
        ' Index 0 is the no-product entry and index 1 opens the product form (see
        ' cmbProduct_SelectedIndexChanged), so nothing is added.
        If cmbProduct.SelectedIndex = 0 Then Exit Sub
        ' The button caption is the mode flag: GRDT_CellClick sets "Apply" when a staged row is
        ' picked, and "Add" is the caption for a fresh entry.
        If LBLAdd.Text = "Add" Then
            applyAmount = True
        Else
            applyAmount = False
        End If
        If cmbSupplier.SelectedIndex = 0 Then
            Err.SetError(cmbSupplier, "Plesae Select Supplier")
            cmbSupplier.Focus()
            Exit Sub
        End If
        ' Only the exact text "0" or an empty box is rejected here, so for example "0.0" passes
        ' this check.
        If txtuprice.Text = "0" Or txtuprice.Text = "" Then
            Err.SetError(txtuprice, "Plesae Enter The Unit Price")
            txtuprice.Focus()
            Exit Sub
        End If
        If TxtAmount.Text = "0" Or TxtAmount.Text = "" Then
            Err.SetError(TxtAmount, "Plesae Enter The Quantity")
            TxtAmount.Focus()
            Exit Sub
        End If
        If TxtretailPrice.Text = "0" Or TxtretailPrice.Text = "" Then
            Err.SetError(TxtretailPrice, "Plesae Enter The Retail  Price")
            TxtretailPrice.Focus()
            Exit Sub
        End If
        ' The date checks run only for received lines; lines on order are saved with whatever
        ' dates are shown.
        If RBRecieved.Checked Then
            ' A received date later than today, or earlier than the purchase date in dtpDate, is
            ' refused.
            If DtpRecieved.Value.ToShortDateString > DateTime.Today Then
                Err.SetError(DtpRecieved, "Plesae Select a valid Recieved Date Date!")
                DtpRecieved.Focus()
                Exit Sub
            End If
            If DtpRecieved.Value.ToShortDateString < dtpDate.Value Then
                Err.SetError(DtpRecieved, "Plesae Select a valid Recieved Date Date!")
                DtpRecieved.Focus()
                Exit Sub
            End If
            ' The expiry date must be after today; today itself is refused.
            If dtpExpire.Value <= DateTime.Today Then
                Err.SetError(dtpExpire, "Plesae Select a valid Expire Date!")
                dtpExpire.Focus()
                Exit Sub
            End If
        End If
        State()
        ' EditPro collects, over the order's editing, each product whose loaded non-zero status
        ' differs from the new one. It is cleared when an order is picked and in Clearme.
        Temp_Stat = Status
        If RBOrder.Checked Then Status = 1
        If RBRecieved.Checked Then Status = 2

        ' A line already received cannot go back to on order, so the radio is reset and nothing is
        ' written.
        If Temp_Stat = 2 And Status = 1 Then
            MsgBox("Cannot return the product to [On Order] Status", MsgBoxStyle.Critical, Clinic)
            RBRecieved.Checked = True
            Exit Sub
        End If

        Sql = "Select Max(Purchase_Id) from Purchase"
        cmd.CommandText = Sql
        ' For a new order (cmdEdit disabled) the staged lines get the next id, one more than the
        ' largest Purchase_Id. If that query throws, the Catch recreates Purchase and
        ' Purchase_Category as empty tables and numbering starts at 1.
        If cmdEdit.Enabled = False Then
            Try
                Purchase_Id = cmd.ExecuteScalar() + 1
            Catch ex As Exception
                If Dr.IsClosed = False Then Dr.Close()
                cmd.CommandText = "drop table Purchase_Category"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Create table Purchase_Category (Purchase_Cat_Id Counter Primary Key,Product_Id Integer,Product text(50),Price Double,Quantity Integer,Total Double,Purchase_Id Integer,Retail Double,Expire Date,Manu Date,Status Byte,Recieved Date)"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "drop table Purchase"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Create table Purchase (Purchase_Id Counter Primary Key,Purchase_Number text(50),Total Double,MadeBy Integer,Date_Created Date,Sup_Id Integer,Discount Double,Tax Double,Net Double,Paid Double,Doc_Id Integer)"
                cmd.ExecuteNonQuery()
                Purchase_Id = 1
            End Try
        End If
        If Dr.IsClosed = False Then Dr.Close()
        If applyAmount = True Then
            Sql = "Select * from Temp_Purchase where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            ' A row for this product exists. If its price matches the entered unit price, the new
            ' amounts are added to it. Example: 5 units staged with Total 50, plus 3 entered with
            ' 30 in TxtTotal, gives Quantity 8 and Total 80.
            If Dr.Read Then
                temp_units = Dr("Quantity")
                temp_price = Dr("price")
                temp_total = Dr("total")
                Dr.Close()
                If temp_price = Val(txtuprice.Text) Then
                    Sql = "Update Temp_Purchase set Price=" & Val(txtuprice.Text) & ",Quantity=" & Val(TxtAmount.Text) + temp_units & ",Total=" & Val(TxtTotal.Text) + temp_total & ",Retail=" & Val(TxtretailPrice.Text) & ",Expire='" & Format(dtpExpire.Value, LocalFormat) & "',Manu='" & Format(DtpManu.Value, LocalFormat) & "', Status=" & Status & ",Recieved='" & Format(DtpRecieved.Value, LocalFormat) & "' where Product_Id=" & Product_Id & "  and Price =" & temp_price
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    If Temp_Stat <> 0 Then
                        If Temp_Stat <> Status Then EditPro.Add(Product_Id)
                    End If
                Else
                    ' The first row read had a different price, so a row for the same product at
                    ' the entered price is looked for and merged the same way. Only when none is
                    ' found is a new row inserted, so one product can hold several rows that
                    ' differ by price.
                    Sql = "Select * from Temp_Purchase where Product_Id = " & Product_Id & " and Price =" & Val(txtuprice.Text)
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then
                        temp_units = Dr("Quantity")
                        temp_price = Dr("price")
                        temp_total = Dr("total")
                        Dr.Close()
                        Sql = "Update Temp_Purchase set Price=" & Val(txtuprice.Text) & ",Quantity=" & Val(TxtAmount.Text) + temp_units & ",Total=" & Val(TxtTotal.Text) + temp_total & ",Retail=" & Val(TxtretailPrice.Text) & ",Expire='" & Format(dtpExpire.Value, LocalFormat) & "',Manu='" & Format(DtpManu.Value, LocalFormat) & "', Status=" & Status & ",Recieved='" & Format(DtpRecieved.Value, LocalFormat) & "' where Product_Id=" & Product_Id & " and Price =" & Val(txtuprice.Text)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        If Temp_Stat <> 0 Then
                            If Temp_Stat <> Status Then EditPro.Add(Product_Id)
                        End If
                    Else
                        Dr.Close()
                        Sql = "Insert Into Temp_Purchase(Product_Id,Product,Price,Quantity,Total,Purchase_Id,Retail,Expire,Manu,Status,Recieved) values("
                        ' Single quotes in the product name are doubled so the SQL text literal
                        ' stays whole.
                        Sql = Sql & Product_Id & ",'" & Replace(cmbProduct.Text, "'", "''") & "'," & Val(txtuprice.Text) & ","
                        Sql = Sql & Val(TxtAmount.Text) & "," & Val(TxtTotal.Text) & "," & Purchase_Id & "," & Val(TxtretailPrice.Text) & ",'" & Format(dtpExpire.Value, LocalFormat) & "','" & Format(DtpManu.Value, LocalFormat) & "'," & Status & ",'" & Format(DtpRecieved.Value, LocalFormat) & "')"
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Else
                ' No staged row has this product yet, so a new row is inserted under the order's
                ' Purchase_Id.
                Dr.Close()
                Sql = "Insert Into Temp_Purchase(Product_Id,Product,Price,Quantity,Total,Purchase_Id,Retail,Expire,Manu,Status,Recieved) values("
                Sql = Sql & Product_Id & ",'" & Replace(cmbProduct.Text, "'", "''") & "'," & Val(txtuprice.Text) & ","
                Sql = Sql & Val(TxtAmount.Text) & "," & Val(TxtTotal.Text) & "," & Purchase_Id & "," & Val(TxtretailPrice.Text) & ",'" & Format(dtpExpire.Value, LocalFormat) & "','" & Format(DtpManu.Value, LocalFormat) & "'," & Status & ",'" & Format(DtpRecieved.Value, LocalFormat) & "')"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
        Else
            ' Apply mode replaces the chosen row's values instead of adding to them, so Quantity
            ' becomes exactly the entered amount.
            Sql = "Update Temp_Purchase set Price=" & Val(txtuprice.Text) & ",Quantity=" & Val(TxtAmount.Text)
            Sql = Sql & ",Total=" & Val(TxtTotal.Text) & ",Retail=" & Val(TxtretailPrice.Text) & ",Expire='" & Format(dtpExpire.Value, LocalFormat) & "',Manu='" & Format(DtpManu.Value, LocalFormat) & "' , Status=" & Status & ",Recieved='" & Format(DtpRecieved.Value, LocalFormat) & "' where Temp_Id=" & Temp_Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            If Temp_Stat <> 0 Then
                If Temp_Stat <> Status Then EditPro.Add(Product_Id)
            End If
        End If
        ' Resets the entry fields for the next line. Disabling cmbSupplier keeps every later line
        ' of this order under the same supplier until cmdClear turns it back on.
        cmbProduct.SelectedIndex = 0
        cmbSupplier.Enabled = False
        txtavailable.Text = "0"
        txtuprice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        TxtretailPrice.Text = "0"
        RBOrder.Checked = True
        Err.Clear()
        If Dr.IsClosed = False Then
            Dr.Close()
        End If
        ' An empty list sums to Null and falls to 0 in the Catch.
        Sql = "Select sum(Total) as T from Temp_Purchase "
        cmd.CommandText = Sql
        Try
            Net = cmd.ExecuteScalar()
        Catch ex As Exception
            Net = 0
        End Try
        ' The total shown is always re-read from the table rather than adjusted, so merges,
        ' inserts and overwrites are all reflected the same way.
        txtTempTotal.Text = Net
        PnlAmount.Visible = False
        cmbProduct.Enabled = True
        dtpExpire.Value = DateTime.Today
        DtpManu.Value = DateTime.Today
        TempGrid()
    End Sub
    Private Sub cmbProduct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProduct.SelectedIndexChanged
        ' Index 1 is not a product: it sends the user to the product form.
        Product_Id = GetItemData(Me.cmbProduct, -1)
        If cmbProduct.SelectedIndex = 1 Then
            Frm_Enum = FormName.Purchase
            closeallButNotThis(Me, Frm_Enum, True)
            frmProducts.Show()
        Else
            ' The Nothing comparison tests Product_Id against its type's default, meaning no item
            ' data was found; the fields then return to their empty state in "Add" mode.
            If Product_Id = Nothing Then
                LBLAdd.Text = "Add"
                cmbProduct.SelectedIndex = 0
                txtavailable.Text = "0"
                txtuprice.Text = "0"
                TxtretailPrice.Text = "0"
                TxtAmount.Text = "0"
                TxtTotal.Text = "0"
                Err.Clear()
            Else
                State()
                If Dr.IsClosed = False Then Dr.Close()
                ' Fills the available quantity, unit cost and retail price from the first matching
                ' Products row, as defaults the user can change.
                Sql = "SELECT Products.Product_Id, Products.Cat_Id, Products.Item_Name, Products.Date_Created, Products.Item_Dosage, Products.Quantity, Products.Item_Price, Products.Item_Dosage,Products.retail_price FROM Products "
                Cond = " where products.Product_Id= " & Product_Id
                Groupby = " GROUP BY Products.Product_Id, Products.Cat_Id, Products.Item_Name, Products.Date_Created, Products.Item_Dosage, Products.Quantity, Products.Item_Price, Products.Item_Dosage,Products.retail_price"
                Sql = Sql & Cond & Groupby
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    txtavailable.Text = Dr("Quantity")
                    txtuprice.Text = Dr("Item_Price")
                    TxtretailPrice.Text = Dr("Retail_Price")
                End If
                Dr.Close()
                ' Cond is a shared field, so it is emptied after use.
                Cond = ""
            End If
        End If
    End Sub
    ''' <summary>
    ''' Puts the form back into new-order state. It calls Clearme and DropTemp, then zeroes the
    ''' total and turns back on the inputs that adding lines or picking a received row had disabled.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        RBRecieved.Enabled = False
        Clearme()
        DropTemp()
        TempGrid()
        txtTempTotal.Text = "0"
        dtpDate.Enabled = True
        cmbSupplier.Enabled = True
        cmbProduct.Enabled = True
        GRDT.ReadOnly = False
        TxtAmount.Enabled = True
        txtuprice.Enabled = True
        LBLAdd.Enabled = True
        LBLRemove.Enabled = True
        LblClear.Enabled = True
        TxtretailPrice.Enabled = True
        PnlAmount.Visible = False
        cmbgroup.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Builds the stock report's selection formula for the dates from dtpFrom to dtpTo, for example
    ''' {Stock.Stock_Date} &gt;= #d1# And {Stock.Stock_Date} &lt;= #d2#. When cmdSave is disabled
    ''' and a product is selected, it adds " and {Stock.Product_Id}=7" for product 7. The dates come
    ''' from ToShortDateString, so they follow the current culture.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintStock.Click
        ReportState()
        Gs_SelectionFormula = ""
        Gs_SelectionFormula = "{Stock.Stock_Date} >= #" & dtpFrom.Value.ToShortDateString & "# And {Stock.Stock_Date} <= #" & dtpTo.Value.ToShortDateString & "#"
        If cmdSave.Enabled = False And Product_Id <> Nothing Then
            Gs_SelectionFormula = Gs_SelectionFormula & " and {Stock.Product_Id}=" & Product_Id
        End If
        Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.Stock
        frmReport.Show()
        Cursor = Cursors.Default
    End Sub
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        PnlAmount.Visible = False
    End Sub
    ''' <summary>
    ''' Loads the clicked row into the entry fields by column position: 0 Temp_Id, 1 product, 3
    ''' price, 4 quantity, 5 total, 7 retail, 8 expiry, 9 manufacture, 10 status. The grid's columns
    ''' must keep this order. It also saves the original values in Temp_UPrice, Temp_Units,
    ''' TotalTemp and Temp_Retail, which LBLRemove uses, and switches LBLAdd to "Apply".
    ''' </summary>
    Private Sub GRDT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRDT.CellClick
        Dim Net As Integer
        ' A line can be marked received only while an existing order is being edited, that is,
        ' while cmdEdit is enabled.
        If cmdEdit.Enabled = False Then RBRecieved.Enabled = False Else RBRecieved.Enabled = True
        Dim applyAmount As Object = False
        With GRDT
            Dim rowIndex As Short = .CurrentCell.RowIndex
            Temp_Id = .Rows(rowIndex).Cells(0).Value.ToString
            SelectCombo(cmbProduct, .Rows(rowIndex).Cells(1).Value.ToString, "")
            txtuprice.Text = .Rows(rowIndex).Cells(3).Value.ToString
            Temp_UPrice = txtuprice.Text
            TxtAmount.Text = .Rows(rowIndex).Cells(4).Value.ToString
            Temp_Units = TxtAmount.Text
            TxtTotal.Text = .Rows(rowIndex).Cells(5).Value.ToString
            TotalTemp = TxtTotal.Text
            TxtretailPrice.Text = .Rows(rowIndex).Cells(7).Value.ToString
            Temp_Retail = TxtretailPrice.Text
            Status = CByte(.Rows(rowIndex).Cells(10).Value)
            dtpExpire.Value = .Rows(rowIndex).Cells(8).Value
            DtpManu.Value = .Rows(rowIndex).Cells(9).Value
            Err.Clear()
            LBLAdd.Text = "Apply"
            cmbProduct.Enabled = False
        End With
        ' Received lines lock quantity and price; only lines on order can change them.
        Select Case Status

            Case 1

                RBOrder.Checked = True
                TxtAmount.Enabled = True
                txtuprice.Enabled = True
            Case 2

                RBRecieved.Checked = True
                TxtAmount.Enabled = False
                txtuprice.Enabled = False
        End Select
        Dr.Close()
        ' Sums the staged quantity over every row of this product, whatever its price.
        Sql = "Select sum(Quantity) as Qty from Temp_Purchase where Product_Id = " & Product_Id
        cmd.CommandText = Sql
        Try
            Net = cmd.ExecuteScalar
        Catch ex As Exception
            Net = 0
        End Try
        ' On order, the staged amount adds to stock: 40 available and 10 staged show a total of
        ' 50. Received, the staged amount is taken as already in stock: 50 available and 10 staged
        ' show inventory 40.
        If RBOrder.Checked = True Then
            lblpur.Text = Net.ToString
            lbltot.Text = Val(txtavailable.Text) + Net
            lblinve.Text = txtavailable.Text
        Else
            lblpur.Text = Net.ToString
            lbltot.Text = txtavailable.Text
            lblinve.Text = Val(lbltot.Text) - Net
        End If

        PnlAmount.Visible = True
    End Sub
    ''' <summary>
    ''' Works only on a grid-picked row in "Apply" mode. If the entered amount is at least the row's
    ''' original quantity, the row is deleted. Otherwise the amount is subtracted and the total is
    ''' recomputed at the original unit price: 10 units at 2.5 less 4 leaves Quantity 6 and Total
    ''' 15.
    ''' </summary>
    Private Sub LBLRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBLRemove.Click
        Dim Net As Double
        Dim applyAmount As Object
        Dim price_UPDATE As Double
        Dim total_update As Double
        Dim qty_update As Integer
        If LBLAdd.Text = "Add" Then
            applyAmount = True
        Else
            applyAmount = False
        End If
        ' Temp_Id still at its default means no grid row has been picked.
        If Temp_Id = Nothing Then Exit Sub
        If applyAmount = True Then Exit Sub

        If Dr.IsClosed = False Then Dr.Close()
        If Temp_Units <= Val(TxtAmount.Text) Then
            Sql = "Delete From Temp_Purchase where temp_Id=" & Temp_Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            qty_update = Temp_Units - Val(TxtAmount.Text)
            price_UPDATE = Temp_UPrice
            total_update = qty_update * price_UPDATE
            Sql = "Update Temp_Purchase set Quantity=" & qty_update & ",Price=" & price_UPDATE & ",Total= " & total_update & " where temp_Id=" & Temp_Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If
        cmbProduct.SelectedIndex = 0
        txtavailable.Text = "0"
        txtuprice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        Err.Clear()
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Select sum(Total) as T from Temp_Purchase "
        cmd.CommandText = Sql
        Try
            Net = cmd.ExecuteScalar()
        Catch ex As Exception
            Net = 0
        End Try
        txtTempTotal.Text = Net
        PnlAmount.Visible = False
        cmbProduct.Enabled = True
        ' Unlike LBLAdd, removing a line also resets the purchase date to today.
        dtpDate.Value = DateTime.Today
        dtpExpire.Value = DateTime.Today
        DtpManu.Value = DateTime.Today
        TempGrid()
    End Sub
End Class
