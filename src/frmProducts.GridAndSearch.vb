' Runs the product search and results grids of the products form. SubProduct builds a WHERE clause
' in the shared Cond field from the category path, name, supplier, manufacturer, generic name,
' retail price and date pickers. It then recreates the Product_Res view from that query and fills
' ProductGridView with up to ten rows. Typing in txtseProduct shows name-prefix suggestions in
' gridResult; picking one loads the name, category path and dates ready for a search. Clicking a
' product row copies it into the edit controls, and deleting removes linked purchase and dispense
' rows first. Both grids fill the "Products" table of the shared ds through the shared cmd, Dr and
' ad.
Partial Public Class frmProducts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up category ids by Exp_Code and appends each one found to catIds. The code it looks up
    ''' is chExp with its last space-separated word dropped, and the lookup runs once for each word
    ''' after the first.
    ''' </summary>
    Private Sub getAllIds(ByVal chExp As String)
        Dim input, len As Integer
        Dim expS() As String
        Dim expr As String, I As Integer
        Dim catIdTemp As Integer
        len = 1
        input = 0
        expr = ""
        ' For example, "A B C" splits into three parts, so the outer loop runs twice and the inner
        ' loop builds "A B " from the first two parts.
        expS = chExp.Split(" ")
        I = expS.Length
        While I > 1
            While input < expS.Length - 1
                expr = expr + expS(input) + " "
                input = input + 1
            End While
            ' Drops the trailing space left by the inner loop, giving "A B" in the example above.
            expr = expr.Substring(0, expr.Length - 1)
            ' Single quotes are doubled so a code containing an apostrophe still forms a valid
            ' string literal.
            Sql = "select CatId from Pharmacy_CATEGORY where Exp_Code = '" & expr.Replace("'", "''") & "'"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                catIdTemp = CType(Dr("catId"), Integer)
                ' The first id found goes to index 1, because len starts at 1; this method never
                ' writes catIds(0).
                ReDim Preserve catIds(len)
                catIds(len) = catIdTemp
                Dr.Close()
                len = len + 1
            End If
            expr = ""
            I = I - 1
            input = 0
        End While

    End Sub

    ''' <summary>
    ''' Cond and clickS are reset after the search, so the next search starts with no filter and the
    ''' next edit of txtseProduct shows suggestions again.
    ''' </summary>
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        SubProduct()
        Cond = ""
        clickS = False
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub

    Private Sub SubProduct()

        Dim count, count1 As Integer
        Dim den As String


        ' The old "Products" table is removed so that Fill creates it afresh with this query's
        ' columns rather than merging into the suggestion grid's columns.
        If ds.Tables.Contains("Products") Then ds.Tables.Remove("Products")
        State()
        Sql = ""

        ' The category filter applies only when secatN holds a path, and it matches every id in
        ' catIds, starting at index 0.
        If Trim(secatN.Text) <> "" Then
            fload = 1
            If Cond = "" Then
                count = 0
                ' With catIds = {5, 7}, this produces " where ( Products.Cat_Id = 5 or
                ' Products.Cat_Id= 7 ) ".
                Cond = " where ( Products.Cat_Id = " & catIds(count)
                count = 1
                If catIds.Length = 1 Then
                    Cond = Cond & " ) "
                Else
                    While count < catIds.Length
                        Cond = Cond & " or Products.Cat_Id= " & catIds(count)
                        count = count + 1
                    End While
                    If count = catIds.Length Then
                        Cond = Cond & " ) "
                    End If
                End If
            Else
                ' If Cond already holds a clause on entry, the category group is joined to it with
                ' "and" instead of starting a new "where".
                count1 = 0
                Cond = Cond & " and ( Products.Cat_Id = " & catIds(count1)
                count1 = 1
                If catIds.Length = 1 Then
                    Cond = Cond & " ) "
                Else
                    While count1 < catIds.Length
                        Cond = Cond & " or Products.Cat_Id= " & catIds(count1)
                        count1 = count1 + 1
                    End While
                    If count1 = catIds.Length Then
                        Cond = Cond & " ) "
                    End If
                End If
            End If
        Else
            fload = 0
        End If

        ' The name filter is an exact match on the trimmed text, unlike the prefix match used for
        ' suggestions.
        If txtseProduct.Text <> "" Then
            If Cond <> "" Then
                Cond = Cond & " and Item_Name = '" & Trim(txtseProduct.Text).Replace("'", "''") & "' "
            Else
                Cond = " where Item_Name = '" & Trim(txtseProduct.Text).Replace("'", "''") & "' "

            End If
        End If
        ' Index 0 in the supplier and manufacturer combos adds no filter; any other selection
        ' filters on the id that GetItemData returns.
        If seCmbSupplier.SelectedIndex <> 0 Then
            If Cond <> "" Then
                Cond = Cond & " and Products.Sup_Id = " & GetItemData(seCmbSupplier, -1) & " "
            Else
                Cond = " where Products.Sup_Id = " & GetItemData(seCmbSupplier, -1) & " "
            End If
        End If
        If CmbSeManufacturer.SelectedIndex <> 0 Then
            If Cond <> "" Then
                Cond = Cond & " and Products.Manufacturer_Id = " & GetItemData(CmbSeManufacturer, -1) & " "
            Else
                Cond = " where Products.Manufacturer_Id = " & GetItemData(CmbSeManufacturer, -1) & " "
            End If
        End If

        If TxtSeGeneric.Text <> "" Then
            If Cond <> "" Then
                Cond = Cond & " and Products.Generic = '" & Trim(TxtSeGeneric.Text).Replace("'", "''") & "' "
            Else
                Cond = " where Products.Generic = '" & Trim(TxtSeGeneric.Text).Replace("'", "''") & "' "
            End If
        End If

        ' Val reads the leading number and Str writes it with a point decimal and a leading space;
        ' "12.5abc" becomes " 12.5", and text with no number becomes " 0".
        If txtseretail.Text <> "" Then
            If Cond <> "" Then
                Cond = Cond & " and Products.Retail_Price = " & Str(Val(txtseretail.Text))
            Else
                Cond = " where Products.Retail_Price = " & Str(Val(txtseretail.Text))
            End If
        End If
        ' A date range is always added. The first search also rewrites dtpFrom after building the
        ' clause.
        If fload5 = 0 Then
            fload5 = 1

            ' The ToShortDateString round trip below sets dtpFrom back to the same day with its
            ' time portion dropped.
            den = dtpFrom.Value.ToShortDateString

            If Cond = "" Then
                ' The # delimiters mark date literals, written month-first with invariant separators,
                ' which is how the database reads them.
                Cond = " where Products.Date_Created Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            Else

                Cond = Cond & " and Products.Date_Created Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and # " & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"

            End If

            dtpFrom.Value = CType(den, Date)
        Else
            If Cond = "" Then
                Cond = " where Products.Date_Created Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            Else
                Cond = Cond & " and Products.Date_Created Between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            End If
        End If
        ' The grid setup below and ProductGridView_CellClick both address these columns by
        ' position, so the SELECT order must stay in step with them. The inner join leaves out
        ' products whose Cat_Id has no category row, while the left joins keep products that have
        ' no supplier or manufacturer.
        Sql = _
       "SELECT Top 10 Products.Product_Id, Pharmacy_CATEGORY.Exp_Name, Products.Item_Name, Products.Item_Name AS Product, " & _
             "Products.Item_stregnth, Products.Item_size, Products.Item_Price, Products.Retail_Price, Products.Item_Dosage, Products.Date_Created, " & _
             "Products.Quantity, Products.Sup_Id, Suppliers.Sup_name, " & _
             "Products.Manufacturer_Id, Manufacturer.Manufacturer, Products.Generic, Products.Limit,Products.IsCharge FROM ((Products INNER JOIN Pharmacy_CATEGORY ON Products.Cat_Id = Pharmacy_CATEGORY.CatId) LEFT JOIN Suppliers ON Products.Sup_Id = Suppliers.SupId) LEFT JOIN Manufacturer ON Products.Manufacturer_Id = Manufacturer.Manufacturer_Id"

        ' The view Product_Res is dropped and then recreated from the same query; the drop has to
        ' come first because creating a view under an existing name fails.
        If Cond = "" Then
            Sql = Sql + Groupby

            Dim SqlDrop As String
            SqlDrop = "drop view Product_Res"
            cmd.CommandText = SqlDrop
            cmd.ExecuteNonQuery()

            SqlDrop = "create view Product_Res as " & Sql
            cmd.CommandText = SqlDrop
            cmd.ExecuteNonQuery()
            ' With no filter, groupType changes only when a grouping is chosen; otherwise it keeps
            ' its earlier value.
            If cmbGroupBy.SelectedIndex > 0 Then
                groupType = cmbGroupBy.SelectedIndex

            End If

        Else
            Sql = Sql & Cond & Groupby

            Dim SqlDrop As String = ""
            SqlDrop = "drop view Product_Res"
            cmd.CommandText = SqlDrop
            cmd.ExecuteNonQuery()

            SqlDrop = "create view Product_Res as " & Sql
            cmd.CommandText = SqlDrop
            cmd.ExecuteNonQuery()

            If cmbGroupBy.SelectedIndex > 0 Then
                groupType = cmbGroupBy.SelectedIndex
            Else
                groupType = 0
            End If
        End If

        ' The descending sort is added only to the grid query, not to the view.
        cmd.CommandText = Sql + " Order By Products.Product_Id DESC"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Products")
        ' Positions 2 and 3 both hold Item_Name, and only the aliased copy at 3 is shown.
        With ProductGridView
            .DataSource = ds.Tables("Products")
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Category"
            .Columns(2).Visible = False
            .Columns(3).HeaderCell.Value = "Product"
            .Columns(3).Width = 200
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).HeaderCell.Value = "Price"
            .Columns(7).HeaderCell.Value = "Retail Price"
            .Columns(8).HeaderCell.Value = "Dosage"
            .Columns(8).Visible = False
            .Columns(9).HeaderCell.Value = "Date"
            .Columns(9).DefaultCellStyle.Format = DateFormate
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).HeaderCell.Value = "Supplier"
            .Columns(13).Visible = False
            .Columns(14).HeaderCell.Value = "Manufacturer"
            .Columns(15).Visible = False
            .Columns(16).HeaderCell.Value = "Reorder Limit"
            .Columns(17).Visible = False
        End With
        ' Cond is cleared so that no filter carries over into a later call.
        Cond = ""
    End Sub


    ''' <summary>
    ''' Loads the clicked result row into the edit controls, reading cells by the column positions
    ''' set in SubProduct.
    ''' </summary>
    Private Sub ProductGridView_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles ProductGridView.CellClick
        Dim minutes As Byte
        Try

            With ProductGridView
                Dim min As Short
                min = .CurrentCell.RowIndex
                Product_Id = .Rows(min).Cells(0).Value.ToString
                catName.Text = .Rows(min).Cells(1).Value.ToString
                txtProduct.Text = .Rows(min).Cells(2).Value.ToString
                txtPrice.Text = .Rows(min).Cells(6).Value.ToString
                txtRetail.Text = .Rows(min).Cells(7).Value.ToString
                ' The displayed retail price is kept in OLDPRICE at the time the row is selected.
                OLDPRICE = CDbl(txtRetail.Text)
                DtpManu.Value = CDate(.Rows(min).Cells(9).Value)
                SelectCombo(cmbSupplier, CInt(.Rows(min).Cells(11).Value.ToString), "")
                SelectCombo(CmbManufacturer, CInt(.Rows(min).Cells(13).Value.ToString), "")
                txtlimit.Text = .Rows(min).Cells(16).Value.ToString
                ' IsCharge is read as a byte; any non-zero value counts as charged.
                minutes = CByte(.Rows(min).Cells(17).Value)


                ' A charged product shows a checked box that cannot be unchecked; an uncharged one
                ' can be ticked, and IsChargeP mirrors the state.
                If minutes = 0 Then
                    Me.CheckBox1.Checked = False
                    Me.CheckBox1.Enabled = True
                    IsChargeP = False
                Else
                    Me.CheckBox1.Checked = True
                    Me.CheckBox1.Enabled = False
                    IsChargeP = True
                End If
            End With
        Catch ex As Exception

        End Try
        ' These button changes run even when reading the row threw, because the exception is
        ' caught above.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        ' Save is disabled after FormValidate runs, so it ends up disabled whatever FormValidate
        ' set.
        cmdSave.Enabled = False
    End Sub


    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Nothing happens until a product has been picked from the grid.
        If Product_Id = Nothing Then
            Exit Sub
        End If
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            Dim purc, disp As ArrayList, p, d As Object

            purc = New ArrayList()
            ' Any reader still open is closed first, since the shared command cannot open another
            ' reader while one is open on its connection.
            If Not Dr.IsClosed Then
                Dr.Close()
            End If
            Sql = "Select * from Purchase_Category where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read()
                    purc.Add(Dr("Purchase_Id"))
                End While
            End If
            Dr.Close()
            ' The user is asked only when the product has purchases, and answering No leaves
            ' everything in place.
            If purc.Count() <> 0 Then
                If MsgBox("This Product is linked whith Pharmacy Purchases, Do you like to continue deleting?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            p = 0
            ' Rows are deleted by Purchase_Id, so each linked purchase is removed whole, including
            ' its lines for other products, its stock and its return rows.
            For Each p In purc
                cmd.CommandText = "delete from Purchase where Purchase_Id=" & p
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Stock where Purchase_Id=" & p
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Purchase_Category where Purchase_Id=" & p
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Purchase_Id=" & p
                cmd.ExecuteNonQuery()
            Next
            disp = New ArrayList()
            Sql = "Select * from Dispense_Category where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read()
                    disp.Add(Dr("Dispense_Id"))
                End While
            End If
            Dr.Close()
            ' Answering No here keeps the product and its dispenses, but the purchase rows deleted
            ' above stay deleted.
            If disp.Count() <> 0 Then
                If MsgBox("This Product is linked whith Pharmacy Dispense, Do you like to continue deleting?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            d = 0
            ' Each linked dispense is removed whole by Dispense_Id, along with its payments,
            ' stock, category lines and return rows.
            For Each d In disp
                cmd.CommandText = "delete from Dispense where Dispense_Id=" & d
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Dispense_Payment where Dispense_Id=" & d
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Stock where Dispense_Id=" & d
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Dispense_Category where Dispense_Id=" & d
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Dispense_Id=" & d
                cmd.ExecuteNonQuery()
            Next
            ' The product row itself goes last, after the rows that refer to it.
            Sql = "delete from Products where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            clearMe()
            ' Rerunning the search removes the deleted product from the grid.
            SubProduct()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub txtseProduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtseProduct.TextChanged
        Dim numeric As Boolean
        Try
            numeric = False
            ' Clearing the box re-enables suggestions and filters the current table with
            ' "Product_Id <> 0".
            If txtseProduct.Text.Equals("") Then
                clickS = False
                pPoss.Visible = True
                gridResult.Visible = True
                lbexit.Visible = True
                ds.Tables("Products").DefaultView.RowFilter = "Product_Id <> 0"
            End If
            ' clickS is True only while gridResult_CellClick writes the picked name, so that write
            ' does not trigger a new suggestion query.
            If clickS = False Then
                numeric = IsNumeric(Trim(txtseProduct.Text))
                pPoss.Visible = True
                gridResult.Visible = True
                subGridResult(numeric)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills gridResult with products whose name starts with the trimmed text in txtseProduct, or
    ''' with every product when the box is empty.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim upCon As String = ""
        If N Then
            If Trim(txtseProduct.Text) <> "" Then
                If upCon = "" Then
                    ' Typing "asp" produces "Products.Item_Name like 'asp%'", with quotes doubled
                    ' as in the other filters.
                    upCon = "Products.Item_Name like '" & Trim(txtseProduct.Text).Replace("'", "''") & "%'"
                Else
                    upCon = " and Products.Item_Name like '" & Trim(txtseProduct.Text).Replace("'", "''") & "%'"
                End If
            End If
        Else
            If Trim(txtseProduct.Text) <> "" Then
                If upCon = "" Then
                    upCon = "Products.Item_Name like '" & Trim(txtseProduct.Text).Replace("'", "''") & "%'"
                Else
                    upCon = " and Products.Item_Name like '" & Trim(txtseProduct.Text).Replace("'", "''") & "%'"
                End If
            End If

        End If
        State()
        ' Clearing all tables replaces the "Products" table with this query's nine columns, which
        ' is why SubProduct removes it before its own fill.
        ds.Tables.Clear()
        ' gridResult_CellClick reads Product_Id, Item_Name, Exp_Code and Date_Created from
        ' positions 0, 2, 7 and 8 of this column list.
        Sql = "Select Products.Product_Id,Products.Cat_Id,Products.Item_Name,Pharmacy_CATEGORY.Exp_Name,Products.Item_stregnth,Products.Item_size,Products.Item_Price,Pharmacy_CATEGORY.Exp_Code,Products.Date_Created from Products inner Join Pharmacy_CATEGORY on Products.Cat_Id = Pharmacy_CATEGORY.CatId"
        If upCon <> "" Then
            Sql = Sql & " where (" & upCon & ") ORDER BY Products.Product_Id"
        Else
            Sql = Sql & " ORDER BY Products.Product_Id"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Products")
        gridResult.DataSource = ds.Tables("Products")
        ' After all the settings below, only Product (2) and Category (3) remain visible.
        With gridResult
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderCell.Value = "Product"
            .Columns(3).HeaderCell.Value = "Category"
            .Columns(4).HeaderCell.Value = "Form"
            .Columns(5).HeaderCell.Value = "Item Strength"
            .Columns(6).HeaderCell.Value = "Item Size"
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(6).HeaderCell.Value = "Item Price"
            .Columns(8).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Turns a picked suggestion into search inputs: the product name, its category path in secatN,
    ''' and its creation date in both pickers.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Dim count As Integer, catPath As String
        Dim cat As DataGridView
        Try
            cat = gridResult
            Dim Index As Short
            Index = cat.CurrentCell.RowIndex
            Dim pCatId As Object
            pCatId = cat.Rows(Index).Cells(0).Value.ToString
            ' clickS is set before the text is written so that txtseProduct_TextChanged skips the
            ' suggestion query.
            clickS = True
            txtseProduct.Text = cat.Rows(Index).Cells(2).Value.ToString
            catPath = ""
            ' getAllSubcat is called with the row's Exp_Code; the loop below then reads whatever
            ' catIds holds.
            getAllSubcat(cat.Rows(Index).Cells(7).Value.ToString)
            count = 0
            count = catIds.Length - 1
            ' catIds is walked from its last index down to 0, so with catIds = {3, 9} named "X"
            ' and "Y", the path built is "Y/X/".
            While (count >= 0)
                Sql = "Select Exp_Name from Pharmacy_CATEGORY where CatId = " & catIds(count)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read()
                        catPath = catPath & CType(Dr("Exp_Name"), String) & "/"
                    End While
                End If
                Dr.Close()
                count = count - 1
            End While

            ' The trailing slash is removed. If no names were found, catPath is empty and
            ' Substring throws, so the catch skips the remaining steps.
            secatN.Text = catPath.Substring(0, catPath.Length - 1)
            ' Both pickers get the product's creation date, so the next search's range is that
            ' single date.
            dtpFrom.Value = CType(cat.Rows(Index).Cells(8).Value.ToString, Date)
            dtpTo.Value = CType(cat.Rows(Index).Cells(8).Value.ToString, Date)
            ' The suggestion panel is hidden once a product is picked.
            gridResult.Visible = False
            pPoss.Visible = False
        Catch ex As Exception

        End Try
    End Sub
End Class
