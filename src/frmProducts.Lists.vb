' Handles the product form's side tasks: printing a product report, adding and deleting Form and
' Manufacturer lookup rows, upper-casing and number-checking text boxes, and filling autocomplete
' lists. Every database step goes through the shared cmd and Dr after a call to State(), and an
' open reader is always closed before cmd runs another statement. After an insert or delete, the
' lookup combo boxes are reloaded with LoadCombo or LoadComboAdd. Deletes also call clearMe() and
' SubProduct(). Deleting a Form or Manufacturer that products still use first asks the user, then
' removes those Products rows before the lookup row.
Partial Public Class frmProducts
    Inherits System.Windows.Forms.Form

    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        ' The wait cursor covers SubProduct() and the opening of the report, and is set back to
        ' the default at the end of the handler.
        Me.Cursor = Cursors.WaitCursor
        SubProduct()
        ' groupType chooses the report kind set in Gd_Report before frmReport.Show(): 0 Product, 1
        ' ProdCat, 2 ProdPrice, 3 ProdRetailPrice, 4 Prodsupp; for example groupType = 3 gives
        ' ProdRetailPrice, while a value such as 5 opens no report at all.
        If groupType = 0 Then
            Gd_Report = ReportsType.Product
            frmReport.Show()
        ElseIf groupType = 1 Then
            Gd_Report = ReportsType.ProdCat
            frmReport.Show()
        ElseIf groupType = 2 Then
            Gd_Report = ReportsType.ProdPrice
            frmReport.Show()
        ElseIf groupType = 3 Then
            Gd_Report = ReportsType.ProdRetailPrice
            frmReport.Show()
        ElseIf groupType = 4 Then
            Gd_Report = ReportsType.Prodsupp
            frmReport.Show()
        End If
        ' Cond and clickS are reset after every print request, whichever branch ran, so the next
        ' request starts from these values.
        Cond = ""
        clickS = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows Panel1 with txtaddform emptied, ready for Button1_Click to insert a new Form name;
    ''' PictureBox3_Click does the same.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Panel1.Visible = True
        txtaddform.Text = ""

    End Sub

    ''' <summary>
    ''' Hides Panel1 without saving what was typed.
    ''' </summary>
    Private Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label20.Click
        Panel1.Visible = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Trim makes a name made only of spaces count as blank, so the error is set on txtaddform
        ' and nothing is inserted.
        If Trim(txtaddform.Text).Equals("") Then
            errProviderCat.SetError(txtaddform, "Cannot leave Currancy Blank !")
            Exit Sub
        End If
        Err.Clear()
        State()
        ' Single quotes are doubled so a name such as MEN'S becomes MEN''S inside the SQL literal
        ' instead of ending it early.
        Sql = "insert into Form (Form_Name) Values ('" & Replace(txtaddform.Text, "'", "''") & "')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        ' The combo is cleared and then refilled from the Form table, so it lists the row just
        ' inserted.
        CmbForm.Items.Clear()
        LoadCombo(CmbForm, "Form", "select Form_Id as code,Form_Name as name from Form", "-Select-", 0)
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Deletes the Form selected in CmbForm after confirmation; index 0 counts as no selection.
    ''' When Products rows still use that Form_Id, a second prompt decides whether those products go
    ''' too, and cancelling it leaves both tables unchanged. PictureBox2_Click follows the same
    ''' path.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If CmbForm.SelectedIndex = 0 Then
            MsgBox("Select Form First", MsgBoxStyle.Information, Clinic)
        ElseIf MsgBox("Are You Sure ! You want to delete this Form?!", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            State()
            Sql = "Select * from Products where Form_Id=" & GetItemData(CmbForm, -1)
            cmd.CommandText = Sql
            ' HasRows only answers whether any product uses this Form; no row is read from the
            ' reader.
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                ' The reader is closed before cmd runs another statement, because an ADO.NET
                ' connection with an open reader cannot execute a further command.
                Dr.Close()
                If MsgBox("This Form linked with Product(s) do you want to proceed deleting?!", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Company) = MsgBoxResult.Ok Then
                    ' Products are removed before the Form row, so no product is left pointing at
                    ' a Form_Id that no longer exists.
                    Sql = "Delete * from Products where Form_Id = " & GetItemData(CmbForm, -1)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Sql = "Delete * from Form where Form_Id = " & GetItemData(CmbForm, -1)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    MsgBox("Form Deleted Successfuly", MsgBoxStyle.Information, Clinic)
                    CmbForm.Items.Clear()
                    LoadCombo(CmbForm, "Form", "select Form_Id as code,Form_Name as name from Form", "-Select-", 0)
                    ' The refill, clearMe() and SubProduct() calls are the same in both delete
                    ' branches, so the screen ends in the same state either way.
                    clearMe()
                    SubProduct()
                End If
            Else
                Dr.Close()
                Sql = "Delete * from Form where Form_Id = ?"
                cmd.CommandText = Sql
                ' cmd is shared across the form, so its parameters are cleared before this
                ' statement and again after it; no ? value then stays attached for the
                ' concatenated statements run later on the same command.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", GetItemData(CmbForm, -1))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
                MsgBox("Form Deleted Successfuly", MsgBoxStyle.Information, Clinic)
                CmbForm.Items.Clear()
                LoadCombo(CmbForm, "Form", "select Form_Id as code,Form_Name as name from Form", "-Select-", 0)
                clearMe()
                SubProduct()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each of these Leave handlers passes its box's text through upper and writes the result back
    ''' when focus leaves; txtaddform and TxtGeneric do the same.
    ''' </summary>
    Private Sub txtProduct_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProduct.Leave
        txtProduct.Text = upper(txtProduct.Text)
    End Sub

    Private Sub txtaddform_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaddform.Leave
        txtaddform.Text = upper(txtaddform.Text)

    End Sub

    Private Sub TxtGeneric_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtGeneric.Leave
        TxtGeneric.Text = upper(TxtGeneric.Text)
    End Sub
    ''' <summary>
    ''' Rebuilds the autocomplete lists from every Products row: Col collects Generic values for
    ''' both generic boxes, and ColPro collects Item_Name values for txtProduct. Both collections
    ''' are cleared first, so calling this again does not add the same values twice.
    ''' </summary>
    Private Sub AutoCompleteGeneric()
        Col.Clear()
        ColPro.Clear()
        State()
        ' Dr is shared, so a reader left open by earlier code is closed before cmd runs this
        ' query.
        If Not Dr.IsClosed Then
            Dr.Close()
        End If
        cmd.CommandText = "Select * from Products"
        Dr = cmd.ExecuteReader
        While Dr.Read
            ' A row whose value cannot be added is skipped by the empty Catch. If Generic fails,
            ' that row's Item_Name is skipped too, because ColPro.Add comes after it inside the
            ' same Try.
            Try
                Col.Add((Dr("Generic")))
                ColPro.Add((Dr("Item_Name")))
            Catch ex As Exception

            End Try
        End While
        Dr.Close()
        TxtSeGeneric.AutoCompleteMode = AutoCompleteMode.Suggest
        TxtSeGeneric.AutoCompleteSource = AutoCompleteSource.CustomSource
        ' TxtSeGeneric and TxtGeneric get the same Col collection, so both suggest the same
        ' generic names.
        TxtSeGeneric.AutoCompleteCustomSource = Col
        TxtGeneric.AutoCompleteMode = AutoCompleteMode.Suggest
        TxtGeneric.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtGeneric.AutoCompleteCustomSource = Col
        txtProduct.AutoCompleteMode = AutoCompleteMode.Suggest
        txtProduct.AutoCompleteSource = AutoCompleteSource.CustomSource
        txtProduct.AutoCompleteCustomSource = ColPro
    End Sub

    Private Sub TxtGeneric_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtGeneric.TextChanged
    End Sub

    ''' <summary>
    ''' Deletes the Manufacturer selected in CmbManufacturer. Indices 0 and 1 are excluded, the
    ''' positions of the two strings -Select- and -Add New- given to LoadComboAdd, so with either of
    ''' them selected the click does nothing. PicDelete_Click takes the same steps.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        If Not CmbManufacturer.SelectedIndex = 0 And Not CmbManufacturer.SelectedIndex = 1 Then
            If MsgBox("are You Sure You Want To Delete This Manufacturer", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Clinic) = MsgBoxResult.Yes Then
                State()
                Sql = "Select * from Products where Manufacturer_Id=" & GetItemData(CmbManufacturer, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    Dr.Close()
                    If MsgBox("This Manufacturer linked with Product(s) do you want to proceed deleting?!", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Clinic) = MsgBoxResult.Ok Then
                        ' Linked products are deleted before the Manufacturer row, so none keeps a
                        ' Manufacturer_Id that is gone.
                        Sql = "Delete * from Products where Manufacturer_Id = " & GetItemData(CmbManufacturer, -1)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        Sql = "Delete from Manufacturer where Manufacturer_Id=" & GetItemData(CmbManufacturer, -1)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        MsgBox("Manufacturer Deleted Successfuly", MsgBoxStyle.Information, Company)
                        ' Both manufacturer combos are refilled: CmbManufacturer with its -Add
                        ' New- entry, and CmbSeManufacturer with only -Select-.
                        LoadComboAdd(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", "-Add New-", 0)
                        LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", 0)
                        clearMe()
                        SubProduct()
                    End If
                Else
                    Dr.Close()
                    Sql = "Delete from Manufacturer where Manufacturer_Id=?"
                    cmd.CommandText = Sql
                    ' Parameters are cleared around this statement for the same reason as in the
                    ' Form delete, since cmd is reused.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("?", GetItemData(CmbManufacturer, -1))
                    cmd.ExecuteNonQuery()
                    cmd.Parameters.Clear()
                    MsgBox("Manufacturer Deleted Successfuly", MsgBoxStyle.Information, Company)
                    LoadComboAdd(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", "-Add New-", 0)
                    LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", 0)
                    clearMe()
                    SubProduct()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Inserts the name typed in txtpnmanuf as a new Manufacturer and refreshes both manufacturer
    ''' combos. It then hides Panel2 and empties the box for the next entry. Button2_Click does the
    ''' same after first running TextValidation(Me).
    ''' </summary>
    Private Sub PicSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSave.Click
        If Trim(txtpnmanuf.Text).Equals("") Then
            errProviderCat.SetError(txtpnmanuf, "Cannot leave Manufacturer Blank !")
            Exit Sub
        End If
        Err.Clear()
        State()
        Sql = "insert into Manufacturer (Manufacturer) Values ('" & Replace(txtpnmanuf.Text, "'", "''") & "')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        CmbManufacturer.Items.Clear()
        LoadComboAdd(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", "-Add New-", 0)
        LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", 0)
        Panel2.Visible = False
        txtpnmanuf.Text = ""

    End Sub

    ''' <summary>
    ''' Hides Panel2 without saving.
    ''' </summary>
    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Hides pPoss and gridResult together with lbexit itself, so the label disappears along with
    ''' what it closes.
    ''' </summary>
    Private Sub lbexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbexit.Click
        pPoss.Visible = False
        gridResult.Visible = False
        lbexit.Visible = False
    End Sub
    ''' <summary>
    ''' IsNumber runs on every text change of txtPrice; txtRetail and txtlimit are handled the same
    ''' way.
    ''' </summary>
    Private Sub txtPrice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrice.TextChanged
        IsNumber(txtPrice)
    End Sub

    Private Sub txtRetail_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRetail.TextChanged
        IsNumber(txtRetail)
    End Sub

    Private Sub tvExpenses_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvExpenses.AfterSelect

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlimit.TextChanged
        IsNumber(txtlimit)
    End Sub

    ''' <summary>
    ''' Same checks and steps as PictureBox1_Click. In the branch without linked products, the id is
    ''' joined into the SQL text rather than passed as a parameter.
    ''' </summary>
    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click

        If Not CmbManufacturer.SelectedIndex = 0 And Not CmbManufacturer.SelectedIndex = 1 Then
            If MsgBox("are You Sure You Want To Delete This Manufacturer", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Clinic) = MsgBoxResult.Yes Then
                State()
                Sql = "Select * from Products where Manufacturer_Id=" & GetItemData(CmbManufacturer, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    Dr.Close()
                    If MsgBox("This Manufacturer linked with Product(s) do you want to proceed deleting?!", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Clinic) = MsgBoxResult.Ok Then
                        Sql = "Delete * from Products where Manufacturer_Id = " & GetItemData(CmbManufacturer, -1)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        Sql = "Delete from Manufacturer where Manufacturer_Id=" & GetItemData(CmbManufacturer, -1)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                        MsgBox("Manufacturer Deleted Successfuly", MsgBoxStyle.Information, Company)
                        LoadComboAdd(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", "-Add New-", 0)
                        LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", 0)
                        clearMe()
                        SubProduct()
                    End If
                Else
                    Dr.Close()
                    Sql = "Delete from Manufacturer where Manufacturer_Id=" & GetItemData(CmbManufacturer, -1)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    MsgBox("Manufacturer Deleted Successfuly", MsgBoxStyle.Information, Company)
                    LoadComboAdd(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", "-Add New-", 0)
                    LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", 0)
                    clearMe()
                    SubProduct()
                End If
            End If
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim isValid As Boolean = True
        ' TextValidation(Me) runs first, and a False result stops the save before the blank check
        ' on txtpnmanuf is reached.
        isValid = TextValidation(Me)
        If isValid = False Then
            Exit Sub
        End If
        If Trim(txtpnmanuf.Text).Equals("") Then
            errProviderCat.SetError(txtpnmanuf, "Cannot leave Manufacturer Blank !")
            Exit Sub
        End If
        Err.Clear()
        State()
        Sql = "insert into Manufacturer (Manufacturer) Values ('" & Replace(txtpnmanuf.Text, "'", "''") & "')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        CmbManufacturer.Items.Clear()
        LoadComboAdd(CmbManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", "-Add New-", 0)
        LoadCombo(CmbSeManufacturer, "Manufacturer", "select Manufacturer_Id as code,Manufacturer as name from Manufacturer Order by Manufacturer", "-Select-", 0)
        Panel2.Visible = False
        txtpnmanuf.Text = ""

    End Sub

    ''' <summary>
    ''' Same as LinkLabel1_LinkClicked: shows Panel1 with an empty txtaddform.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Panel1.Visible = True
        txtaddform.Text = ""

    End Sub

    ''' <summary>
    ''' Same path as LinkLabel2_LinkClicked, except that some messages use Company instead of Clinic
    ''' as their title, and the no-products branch joins the id into the SQL text.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        If CmbForm.SelectedIndex = 0 Then
            MsgBox("Select Form First", MsgBoxStyle.Information, Company)
        ElseIf MsgBox("Are You Sure ! You want to delete this Form?!", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            State()
            Sql = "Select * from Products where Form_Id=" & GetItemData(CmbForm, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Close()
                If MsgBox("This Form linked with Product(s) do you want to proceed deleting?!", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, Clinic) = MsgBoxResult.Ok Then
                    Sql = "Delete * from Products where Form_Id = " & GetItemData(CmbForm, -1)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Sql = "Delete * from Form where Form_Id = " & GetItemData(CmbForm, -1)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    MsgBox("Form Deleted Successfuly", MsgBoxStyle.Information, Clinic)
                    CmbForm.Items.Clear()
                    LoadCombo(CmbForm, "Form", "select Form_Id as code,Form_Name as name from Form", "-Select-", 0)
                    clearMe()
                    SubProduct()
                End If
            Else
                Dr.Close()
                Sql = "Delete * from Form where Form_Id = " & GetItemData(CmbForm, -1)
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                MsgBox("Form Deleted Successfuly", MsgBoxStyle.Information, Company)
                CmbForm.Items.Clear()
                LoadCombo(CmbForm, "Form", "select Form_Id as code,Form_Name as name from Form", "-Select-", 0)
                clearMe()
                SubProduct()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens Panel2 with an empty txtpnmanuf, for PicSave_Click or Button2_Click to insert from.
    ''' </summary>
    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        Panel2.Visible = True
        txtpnmanuf.Text = ""

    End Sub

    ''' <summary>
    ''' Choosing index 1 in cmbSupplier opens frmSupplier. Frm_Enum is set to FormName.Product first
    ''' and then passed to closeallButNotThis with this form. Other indices do nothing here.
    ''' </summary>
    Private Sub cmbSupplier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSupplier.SelectedIndexChanged
        If cmbSupplier.SelectedIndex = 1 Then
            Frm_Enum = FormName.Product
            closeallButNotThis(Me, Frm_Enum, True)
            frmSupplier.Show()
        End If
    End Sub
End Class
