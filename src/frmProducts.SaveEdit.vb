' Handles saving, editing and clearing a product, and the two category tree pickers. Save and Edit
' share the same opening sequence: TextValidation, a licence gate on Access_Products, then field
' checks that stop at the first gap and mark it on errProviderCat. After that, Save inserts a
' Products row and, when CheckBox1 is ticked, a Treatments row with a generated code plus a
' Treate_Spec row keyed on that treatment. Edit updates the row for Product_Id and may add a
' charge row or reprice the existing ones. Every statement runs on the shared cmd, with parameters
' cleared around each one. The search tree's node click sets Exp_Code, which Save later uses to
' find CatId.
Partial Public Class frmProducts
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in this order and any failure exits before a single write: TextValidation,
    ''' the licence gate, the trial cap, then the required fields. Only after all of them pass does
    ''' it write to Products, and then to Treatments and Treate_Spec if CheckBox1 is ticked.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Holds 1 or 0 from CheckBox1. The value is joined straight into the insert as IsCharge.
        Dim CheckIsCharge As Byte

        Dim TextValid As Boolean = True
        TextValid = TextValidation(Me)
        If Not TextValid Then Exit Sub
        ' Without Access_Products the handler exits whichever button is chosen. Yes only opens the
        ' purchase page in the default browser first, and any exception from that is shown as a
        ' connection error.
        If Not Access_Products Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-shop.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                End Try
            Else
                Exit Sub
            End If
            Exit Sub
        End If
        ' In trial mode the count covers every row in Products. Once 10 exist, no save proceeds.
        ' With 9 rows the save goes ahead and makes the 10th.
        If ISTrial Then
            State()
            cmd.CommandText = "Select Count(Product_Id) from Products"
            Dim cnt As Integer = cmd.ExecuteScalar
            If cnt >= 10 Then
                If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                    Try
                        System.Diagnostics.Process.Start("http://www.software-shop.example/pelnotro/Purchase_Orders_Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                    End Try
                End If
                Exit Sub
            End If
        End If

        ' A missing category flags the picker button cmdCat but moves focus to catName.
        If Trim(catName.Text) = "" Then
            errProviderCat.SetError(cmdCat, "Select Any Category")
            catName.Focus()
            Exit Sub
        End If
        If Trim(txtProduct.Text) = "" Then
            errProviderCat.SetError(txtProduct, "Enter the Product")
            txtProduct.Focus()
            Exit Sub
        End If
        ' Index 0 of CmbForm, and later of cmbSupplier, counts as nothing selected. The first list
        ' entry is treated as a placeholder.
        If CmbForm.SelectedIndex = 0 Then
            errProviderCat.SetError(CmbForm, "Select Form")
            CmbForm.Focus()
            Exit Sub
        End If

        If Trim(txtPrice.Text) = "" Then
            errProviderCat.SetError(txtPrice, "Enter the Unite Price")
            txtPrice.Focus()
            Exit Sub
        End If

        If Trim(txtRetail.Text) = "" Then
            errProviderCat.SetError(txtRetail, "Enter the Retail Price")
            txtRetail.Focus()
            Exit Sub
        End If
        If cmbSupplier.SelectedIndex = 0 Then
            errProviderCat.SetError(cmbSupplier, "Select Supplier")
            cmbSupplier.Focus()
            Exit Sub
        End If
        ' An empty limit becomes "0" so that @Limit always carries a value. This test does not
        ' trim, so a limit of spaces alone passes through unchanged.
        If txtlimit.Text = "" Then txtlimit.Text = 0

        State()
        ' The category id comes from Exp_Code, not from the text in catName. If no
        ' Pharmacy_CATEGORY row matches, catId becomes 0 and the product is saved under category
        ' 0.
        Sql = "Select CatId from Pharmacy_CATEGORY where Exp_Code = @ExpCode"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ExpCode", Exp_Code & "")
        Dr = cmd.ExecuteReader()
        cmd.Parameters.Clear()

        If Dr.HasRows Then
            Dr.Read()
            catId = Dr("CatId")
        Else
            catId = 0
        End If
        Dr.Close()

        If CheckBox1.Checked = True Then
            CheckIsCharge = 1
        Else
            CheckIsCharge = 0
        End If

        ' Typed text goes in as parameters. catId, CheckIsCharge and the GetItemData results for
        ' the form, supplier and manufacturer combos are joined into the SQL. For example, catId
        ' 3, form 2, supplier 7, manufacturer 4 and charge 1 give
        ' "values(3,@ItemName,2,@Strength,@Size,@Price,@Retail,@DateCreated,@Dosage,7,4,@Generic,@Limit,1)".
        Sql = "Insert Into Products (Cat_Id,Item_Name,Form_Id,Item_stregnth,Item_Size,"
        Sql += "Item_Price,Retail_Price,Date_Created,Item_Dosage,Sup_Id,Manufacturer_Id,Generic,Limit,IsCharge) values("

        Sql = Sql & catId & ",@ItemName," & GetItemData(CmbForm) & ",@Strength,@Size,"
        Sql = Sql & "@Price,@Retail"
        Sql += ",@DateCreated"
        Sql += ",@Dosage," & GetItemData(cmbSupplier) & "," & GetItemData(CmbManufacturer)
        Sql += ",@Generic,@Limit," & CheckIsCharge & ")"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ItemName", Trim(txtProduct.Text))
        cmd.Parameters.AddWithValue("@Strength", Trim(txtStrength.Text))
        cmd.Parameters.AddWithValue("@Size", Trim(txtSize.Text))
        cmd.Parameters.AddWithValue("@Price", Trim(txtPrice.Text))
        cmd.Parameters.AddWithValue("@Retail", txtRetail.Text)
        ' Date_Created is sent as text formatted with LocalFormat from DtpManu, not as a date
        ' value.
        cmd.Parameters.AddWithValue("@DateCreated", Format(DtpManu.Value, LocalFormat))
        cmd.Parameters.AddWithValue("@Dosage", Trim(txtdosage.Text))
        cmd.Parameters.AddWithValue("@Generic", TxtGeneric.Text)
        cmd.Parameters.AddWithValue("@Limit", txtlimit.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' If converting the identity result throws InvalidCastException, for example when
        ' ExecuteScalar returns DBNull, idw falls back to 1.
        Dim idw As Integer
        Try
            ' The identity made by the Products insert on this connection is the new
            ' product's id, so this runs straight after that insert.
            cmd.CommandText = "Select @@IDENTITY"
            idw = cmd.ExecuteScalar
        Catch ex As InvalidCastException
            idw = 1
        End Try

        ' A ticked CheckBox1 makes the product chargeable. The numbering type and prefix are read
        ' from the setup table, then a Treatments row is linked to idw.
        If CheckBox1.Checked = True Then
            State()
            cmd.CommandText = "select * from setup"
            Dr = cmd.ExecuteReader
            ' Read runs before HasRows is tested. With an empty setup table, numbering falls back
            ' to FileNoType.FileNoNone and an empty prefix.
            Dr.Read()
            If Dr.HasRows Then
                Gd_Charge_File_No = Dr("setup_charge_file_no")
                Gs_Charge_File_Prefix = Dr("setup_charge_file_prefix")
            Else
                Gd_Charge_File_No = FileNoType.FileNoNone
                Gs_Charge_File_Prefix = ""
            End If

            ' Gfn_GenerateFileNo gets the Treatments table, its Code column and the setup values.
            ' Its result is quoted into the insert below.
            Dim Code As String = Gfn_GenerateFileNo("Treatments", "Code", Gd_Charge_File_No, Gs_Charge_File_Prefix)
            State()
            ' The setup reader is closed, if still open, before cmd runs the Treatments insert.
            If Not Dr.IsClosed Then Dr.Close()

            ' Every Treatments row made here has T_S_Id '5' and Charge_Id 1, and its price is the
            ' trimmed retail price text.
            Sql = "insert into Treatments(treat_price,T_S_Id,Charge_Id,Product_Id,Code)values(@TreatPrice,'5', 1 ," & idw & ",'" & Code & "')"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@TreatPrice", Trim(txtRetail.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Dim id As Integer
            Try
                cmd.CommandText = "Select @@IDENTITY"
                ' The identity made on this connection by the Treatments insert just above is
                ' taken. The Treate_Spec row depends on it.
                id = cmd.ExecuteScalar
            Catch ex As InvalidCastException
                id = 1

            End Try

            ' Spec_Id is fixed at 5. Treate_Id is the treatment identity, or 1 when that lookup
            ' threw.
            Sql = "Insert into Treate_Spec(Treate_Id,Spec_Id) values(" & id & ",5 )"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If

        ' Yes blanks most fields for another entry but, unlike clearMe, keeps catName, txtProduct,
        ' CmbForm, txtlimit and CheckBox1 as they are, and skips FormValidate. No runs clearMe
        ' instead. SubProduct runs in either case.
        If MsgBox(msgSuccess & "Do You want to add more records for that Product?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Company) = MsgBoxResult.Yes Then
            secatN.Text = ""
            txtseProduct.Text = ""
            cmbSupplier.SelectedIndex = 0
            CmbManufacturer.SelectedIndex = 0
            CmbSeManufacturer.SelectedIndex = 0
            TxtGeneric.Text = ""
            TxtSeGeneric.Text = ""
            txtStrength.Text = ""
            txtSize.Text = ""
            txtPrice.Text = ""
            txtRetail.Text = ""

            DtpManu.Value = Today
            cmbGroupBy.SelectedIndex = 0
            txtdosage.Text = ""
            ' allValues is cut back to a single element that holds 0.
            ReDim Preserve allValues(0)
            allValues(0) = 0
            errProviderCat.Clear()
            cmdEdit.Enabled = False
            cmdSave.Enabled = True
            cmdDelete.Enabled = False
            Product_Id = 0
            Cond = ""
            clickS = False
            txtseProduct.Text = ""
            pPoss.Visible = False
            gridResult.Visible = False
            secatN.Text = ""
            dtpTo.Value = Today
            fload5 = 0
            AutoCompleteGeneric()
        Else
            clearMe()
        End If
        SubProduct()

    End Sub

    ''' <summary>
    ''' Toggles the category tree tvExpenses. When the tree is hidden, the shared node arrays are
    ''' emptied and Fill_TreeView refills it before it is shown on top. When the tree is visible, it
    ''' is hidden.
    ''' </summary>
    Private Sub cmdCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCat.Click
        nodesCount = -1
        Dim nodesNo
        If tvExpenses.Visible = False Then

            ' With nodesCount at -1, ReDim Preserve to an upper bound of -1 leaves nodesID,
            ' nodesParentID, nodesText and nodesCode with no elements.
            ReDim Preserve nodesID(nodesCount)
            ReDim Preserve nodesParentID(nodesCount)
            ReDim Preserve nodesText(nodesCount)
            ReDim Preserve nodesCode(nodesCount)
            ReDim Preserve nodesNo(nodesCount)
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
    ''' Applies the form to the Products row whose id is Product_Id. Unlike Save, it skips the trial
    ''' cap and the CmbForm check. It also finds the category by the catName text through Exp_Name
    ''' rather than by Exp_Code. The field checks here move focus only for retail price and
    ''' supplier.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        ' Declared without a type, so this is an Object holding the integer 1 or 0, joined into
        ' the update as IsCharge.
        Dim CheckIsCharge

        Dim TextValid As Boolean = True
        TextValid = TextValidation(Me)
        If Not TextValid Then Exit Sub
        If Not Access_Products Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.software-shop.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            Else
                Exit Sub
            End If
            Exit Sub
        End If
        If Trim(catName.Text) = "" Then
            errProviderCat.SetError(cmdCat, "Select Any Category")
            Exit Sub
        End If
        If Trim(txtProduct.Text) = "" Then
            errProviderCat.SetError(txtProduct, "Enter the Product")
            Exit Sub
        End If

        If Trim(txtPrice.Text) = "" Then
            errProviderCat.SetError(txtPrice, "Enter the Unite Price")
            Exit Sub
        End If

        If Trim(txtRetail.Text) = "" Then
            errProviderCat.SetError(txtRetail, "Enter the Retail Price")
            txtRetail.Focus()
            Exit Sub
        End If
        If cmbSupplier.SelectedIndex = 0 Then
            errProviderCat.SetError(cmbSupplier, "Select Supplier")
            cmbSupplier.Focus()
            Exit Sub
        End If

        State()
        Sql = "Select CatId from Pharmacy_CATEGORY where Exp_Name = @ExpName"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ExpName", catName.Text)
        Dr = cmd.ExecuteReader()
        cmd.Parameters.Clear()

        If Dr.HasRows Then
            Dr.Read()
            catId = Dr("CatId")
        Else
            catId = 0
        End If
        Dr.Close()

        If CheckBox1.Checked = True Then
            CheckIsCharge = 1
        Else
            CheckIsCharge = 0
        End If

        ' Sets the same columns that Save inserts, with the same split between parameters and
        ' joined values. The where clause uses Product_Id.
        Sql = "Update Products set cat_id = " & catId & ",Item_Name= @ItemName,"
        Sql = Sql & "Form_Id=" & GetItemData(CmbForm) & ",Item_stregnth = @Strength,"
        Sql = Sql & "Item_Size = @Size,Item_Price = @Price,Retail_Price=@Retail,"
        Sql = Sql & "Date_Created=@DateCreated,"
        Sql = Sql & "Item_Dosage = @Dosage" & ",Sup_Id=" & GetItemData(cmbSupplier) & ",Manufacturer_Id=" & GetItemData(CmbManufacturer) & ",Generic = @Generic,Limit=@Limit,IsCharge=" & CheckIsCharge & "  where Product_Id = " & Product_Id
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ItemName", Trim(txtProduct.Text))
        cmd.Parameters.AddWithValue("@Strength", Trim(txtStrength.Text))
        cmd.Parameters.AddWithValue("@Size", Trim(txtSize.Text))
        cmd.Parameters.AddWithValue("@Price", Trim(txtPrice.Text))
        cmd.Parameters.AddWithValue("@Retail", txtRetail.Text)
        cmd.Parameters.AddWithValue("@DateCreated", Format(DtpManu.Value, LocalFormat))
        cmd.Parameters.AddWithValue("@Dosage", Trim(txtdosage.Text))
        cmd.Parameters.AddWithValue("@Generic", TxtGeneric.Text)
        cmd.Parameters.AddWithValue("@Limit", txtlimit.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        ' A new charge row is added only when CheckBox1 is both ticked and enabled. A ticked but
        ' disabled box adds nothing here.
        If CheckBox1.Checked = True Then
            If CheckBox1.Enabled = True Then

                State()
                cmd.CommandText = "select * from setup"
                Dr = cmd.ExecuteReader
                Dr.Read()
                If Dr.HasRows Then
                    Gd_Charge_File_No = Dr("setup_charge_file_no")
                    Gs_Charge_File_Prefix = Dr("setup_charge_file_prefix")
                Else
                    Gd_Charge_File_No = FileNoType.FileNoNone
                    Gs_Charge_File_Prefix = ""
                End If

                Dim Code As String = Gfn_GenerateFileNo("Treatments", "Code", Gd_Charge_File_No, Gs_Charge_File_Prefix)

                State()
                If Not Dr.IsClosed Then Dr.Close()
                ' Edit already knows the product id, so there is no id lookup here as there
                ' is on save.
                Dim idw As Integer = Product_Id
                Sql = "insert into Treatments(treat_price,T_S_Id,Charge_Id,Product_Id,Code)values(@TreatPrice,'5', 1 ," & idw & ",'" & Code & "')"
                cmd.CommandText = Sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@TreatPrice", Trim(txtRetail.Text))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()

                Dim id As Integer
                Try
                    ' As on save, an InvalidCastException from the identity lookup makes the
                    ' Treate_Spec row use Treate_Id 1.
                    cmd.CommandText = "Select @@IDENTITY"
                    id = cmd.ExecuteScalar
                Catch ex As InvalidCastException
                    id = 1
                End Try

                Sql = "Insert into Treate_Spec(Treate_Id,Spec_Id) values(" & id & ",5 )"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

            End If

        End If
        ' The prompt appears only when IsChargeP is true, the box is ticked, and the retail price
        ' differs from OLDPRICE. For example, OLDPRICE 12.5 with retail "13" gives CDbl 13, which
        ' differs, so the user is asked. Yes reprices every Treatments row with this Product_Id.
        If IsChargeP = True Then
            If CheckBox1.Checked = True Then
                If Not CDbl(txtRetail.Text) = OLDPRICE Then
                    If MsgBox("The Charges Price is diffrent for the new price for the product , do you want to update the charge price with the new price", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        ' Any open reader is closed before cmd runs the update.
                        If Not Dr.IsClosed Then Dr.Close()
                        Sql = "Update Treatments Set treat_price=@TreatPrice Where Product_Id=" & Product_Id
                        cmd.CommandText = Sql
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@TreatPrice", Trim(txtRetail.Text))
                        cmd.ExecuteNonQuery()
                        cmd.Parameters.Clear()
                    End If
                End If
            End If
        End If
        ' After an edit the form goes back to new-product mode through clearMe, and SubProduct
        ' runs.
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
        SubProduct()


    End Sub
    ''' <summary>
    ''' Resets inputs, search fields and selection state, sets Product_Id to 0, enables Save and
    ''' disables Edit and Delete. FormValidate and ApplyFormat run after the fields and date pickers
    ''' are reset.
    ''' </summary>
    Private Sub clearMe()
        CheckBox1.Checked = True
        CheckBox1.Enabled = True
        txtlimit.Text = ""
        catName.Text = ""
        secatN.Text = ""
        txtProduct.Text = ""
        txtseProduct.Text = ""
        ' The Catch here is empty, so a failure setting CmbForm does not stop the rest of the
        ' reset.
        Try
            CmbForm.SelectedIndex = 0
        Catch ex As Exception

        End Try
        CheckBox1.Checked = True
        cmbSupplier.SelectedIndex = 0
        CmbManufacturer.SelectedIndex = 0
        CmbSeManufacturer.SelectedIndex = 0
        TxtGeneric.Text = ""
        TxtSeGeneric.Text = ""
        txtStrength.Text = ""
        txtSize.Text = ""
        txtPrice.Text = ""
        txtRetail.Text = ""
        DtpManu.Value = Today

        cmbGroupBy.SelectedIndex = 0
        dtpFrom.Value = Today
        dtpTo.Value = Today
        txtdosage.Text = ""
        ReDim Preserve allValues(0)
        allValues(0) = 0
        errProviderCat.Clear()


        Product_Id = 0
        Cond = ""
        clickS = False
        txtseProduct.Text = ""
        pPoss.Visible = False
        gridResult.Visible = False
        secatN.Text = ""
        dtpTo.Value = Today
        fload5 = 0

        cmdSave.Enabled = True
        Dim Form As Form = Me
        FormValidate(Form)

        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        AutoCompleteGeneric()
        seCmbSupplier.SelectedIndex = 0
        txtseretail.Text = ""
        lbexit.Visible = False
        ApplyFormat(dtpFrom)
        ApplyFormat(DtpManu)
        ApplyFormat(dtpTo)
    End Sub

    ''' <summary>
    ''' clearMe already enables cmdSave; it is set again here after SubProduct has run.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
        SubProduct()
        cmdSave.Enabled = True

    End Sub

    ''' <summary>
    ''' Works the same way as cmdCat_Click but for the search tree setvExp. It also sets fload to 0
    ''' and, when opening the tree, calls clearMe, which wipes the whole form.
    ''' </summary>
    Private Sub SearchCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles secmdCat.Click
        fload = 0
        nodesCount = -1
        Dim nodesNo
        If setvExp.Visible = False Then
            ReDim Preserve nodesID(nodesCount)
            ReDim Preserve nodesParentID(nodesCount)
            ReDim Preserve nodesText(nodesCount)
            ReDim Preserve nodesCode(nodesCount)
            ReDim Preserve nodesNo(nodesCount)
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
    ''' Shows the node's full path in secatN and stores the code from getAllParentsCode in Exp_Code,
    ''' which Save's category lookup reads. It then hides the tree and gathers the subcategories for
    ''' that code.
    ''' </summary>
    Private Sub setvExp_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles setvExp.NodeMouseClick
        secatN.Text = e.Node.FullPath
        Exp_Code = getAllParentsCode(e.Node)
        errProviderCat.Clear()
        setvExp.Visible = False
        getAllSubcat(Exp_Code)

    End Sub

    ''' <summary>
    ''' Looks up the CatId for the given code. When a row is found, catIds becomes a one-element
    ''' array holding that id, the reader is closed, and getAllIds continues from the code. With no
    ''' match, catIds stays as it was and getAllIds is not called.
    ''' </summary>
    Private Sub getAllSubcat(ByVal chExp As String)
        State()
        Sql = "select CatId from Pharmacy_CATEGORY where Exp_Code =@ExpCode"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@ExpCode", chExp & "")
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        If Dr.HasRows = True Then

            ' Only the first matching row is read.
            Dr.Read()

            Dim c As Integer
            c = Dr("catId")
            ReDim Preserve catIds(0)
            catIds(0) = c
            Dr.Close()
            getAllIds(chExp)

        End If

    End Sub

End Class
