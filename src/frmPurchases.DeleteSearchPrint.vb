' Handles the purchase form's delete, grid selection, search, printing, order-mode layout,
' combo-box and totals events. A grid click loads one purchase into the form and copies its item
' lines into Temp_Purchase, which TempGrid then shows. The click also sets the Purchase_Id field,
' which delete and the single-purchase print both use. The totals handler recomputes net, balance
' and payment status whenever the item total, paid, tax or discount box changes, so any code that
' writes txtTempTotal also refreshes those boxes.
Imports DordaNix.MainModule
Imports DordaNix.RMadule
Partial Public Class frmPurchases
    Inherits System.Windows.Forms.Form

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Without purchases access, the handler only offers an upgrade and then exits before
        ' anything is deleted.
        If Not Access_Purchases Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Company) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", 16, Clinic)
                End Try
            Else

            End If
            Exit Sub
        End If
        ' An empty invoice box means no purchase has been loaded from the grid, so Purchase_Id is
        ' not meaningful yet.
        If txtinvoice.Text = "" Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()

            ' The header, its item lines and its stock rows are removed one by one, each by the
            ' Purchase_Id set in PurchaseGrid_CellClick.
            cmd.CommandText = "delete from Purchase where Purchase_Id=" & Purchase_Id
            cmd.ExecuteNonQuery()
            cmd.CommandText = "delete from Purchase_Category where Purchase_Id=" & Purchase_Id
            cmd.ExecuteNonQuery()
            cmd.CommandText = "delete from Stock where Purchase_Id=" & Purchase_Id
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, , msgTitle)
            ' After the delete, the form returns to new-entry mode, undoing what the grid click
            ' locked: save on, edit and delete off, item inputs and the grid editable.
            Clearme()
            DropTemp()
            TempGrid()
            txtTempTotal.Text = "0"
            cmdSave.Enabled = True
            cmdDelete.Enabled = False
            cmdEdit.Enabled = False
            dtpDate.Enabled = True
            cmbSupplier.Enabled = True
            cmbProduct.Enabled = True
            txtuprice.Enabled = True
            GRDT.ReadOnly = False
            TxtAmount.Enabled = True
            TxtretailPrice.Enabled = True
            LBLAdd.Enabled = True
            LBLRemove.Enabled = True
            LblClear.Enabled = True
        End If
    End Sub

    Private Sub PurchaseGrid_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles PurchaseGrid.CellClick

' The form and the EditPro list are cleared first, so no values from the previously selected
' purchase remain.
Clear(Me)
        EditPro.Clear()
        Try

            With PurchaseGrid 'gets the purchase_id of a selected field
                Dim rec As Short
                rec = .CurrentCell.RowIndex 'gets the row number of the selected cell
                ' Fixed column positions are used: 0 is the id, 1 the invoice, 3 to 6 discount,
                ' tax, net and paid, 8 the date, 9 the supplier and 11 the doctor. Any change to
                ' the grid's column order must be matched here.
                Purchase_Id = .Rows(rec).Cells(0).Value.ToString
                txtinvoice.Text = .Rows(rec).Cells(1).Value.ToString
                SelectCombo(cmbSupplier, .Rows(rec).Cells(9).Value, "")
                dtpDate.Value = .Rows(rec).Cells(8).Value
                TxtDiscount.Text = IIf(IsDBNull(.Rows(rec).Cells(3).Value), "", .Rows(rec).Cells(3).Value)
                TxtTax.Text = IIf(IsDBNull(.Rows(rec).Cells(4).Value), "", .Rows(rec).Cells(4).Value)
                TxtNet.Text = IIf(IsDBNull(.Rows(rec).Cells(5).Value), "", .Rows(rec).Cells(5).Value)
                TxtPaid.Text = IIf(IsDBNull(.Rows(rec).Cells(6).Value), "", .Rows(rec).Cells(6).Value)
                ' A null doctor cell becomes 0 before CInt, because CInt cannot convert DBNull.
                SelectCombo(cmbDoctor, CInt(IIf(IsDBNull(.Rows(rec).Cells(11).Value), "0", .Rows(rec).Cells(11).Value)), "")
            End With

            ' Temp_Purchase is emptied and then refilled with this purchase's lines from
            ' Purchase_Category, so the temp grid shows only the selected purchase.
            DropTemp()

            cmd.CommandText = "Insert Into Temp_Purchase(Product,Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Status,Recieved,Purchase_Id) select Product,Product_Id,Price,Quantity,Total,Retail,Expire,Manu,Status,Recieved,Purchase_Id From Purchase_Category where Purchase_Id=" & Purchase_Id
            cmd.ExecuteNonQuery()
            ' Any reader still open from earlier code is closed first, so the scalar sum can run
            ' on the same command.
            If Not Dr.IsClosed Then Dr.Close()
            Dim Total As Double
            Sql = "Select sum(Total) as T from Temp_Purchase "
            cmd.CommandText = Sql
            Try
                ' Over an empty Temp_Purchase the sum is DBNull, the conversion throws and the
                ' catch shows 0.
                Total = cmd.ExecuteScalar
            Catch ex As Exception
                Total = 0
            End Try
            ' Writing the sum here also fires txtTempTotal_TextChanged, which recomputes net,
            ' balance and status from the loaded discount, tax and paid values.
            txtTempTotal.Text = Total
            TempGrid()

            cmdEdit.Enabled = True
            cmdDelete.Enabled = True

            ' A loaded purchase is viewed read-only until edit is chosen.
            GRDT.ReadOnly = True

            FormValidate(Me)
            cmdSave.Enabled = False
        Catch ex As Exception
        End Try
        ' These lines run even when the try block failed, so edit stays enabled and save disabled
        ' either way.
        cmdEdit.Enabled = True

        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        SubPurchase()
    End Sub


    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        Gs_SelectionFormula = ""
        ' The filter is a Crystal date range with # delimiters. ToShortDateString formats the
        ' dates in the current culture.
        Gs_SelectionFormula = "{Purchase.Date_Created} >= #" & dtpFrom.Value.ToShortDateString & "# And {Purchase.Date_Created} <= #" & dtpTo.Value.ToShortDateString & "#"
        Me.Cursor = Cursors.WaitCursor
        ' Indices 0 and 1 share the plain purchase report. Any other index leaves Gd_Report as it
        ' was before the click.
        Select Case cmbgroup.SelectedIndex
            Case 0, 1
                Gd_Report = ReportsType.Purchase
            Case 2
                Gd_Report = ReportsType.Purchase_Product
            Case 3
                Gd_Report = ReportsType.Purchase_supplier
            Case 4
                Gd_Report = ReportsType.Purchase_doctor
        End Select
        ' Gs_SelectionFormula and Gd_Report are shared values, so they are set before the report
        ' form is shown.
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor

        State()
        'getting the logo path from database
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim str As String = ""
        ' When Setup has several rows, the value from the last row read is the one kept.
        While (Dr.Read())
            str = Dr.Item(0).ToString
        End While
        str = ""
        If str = "0" Or str = "" Then
            ' This restricts the report to the purchase currently loaded by the grid click.
            Gs_SelectionFormula = "{Purchase.Purchase_Id}=" & Me.Purchase_Id
            Gd_Report = ReportsType.Purchase_Info_logo

            frmReport.Show()
            Me.Cursor = Cursors.Default
        Else
            Dim tempPhoto() As Byte
            Dim reader As IO.FileStream
            Dim br As IO.BinaryReader
            'begining of converting image to binary
            reader = New IO.FileStream(str, IO.FileMode.Open, IO.FileAccess.Read)
            br = New IO.BinaryReader(reader)
            tempPhoto = br.ReadBytes(reader.Length)
            Dim tbl As New DataTable
            Dim row As DataRow
            tbl.TableName = "phototo"
            tbl.Columns.Add("pho", Type.GetType("System.Byte[]"))
            row = tbl.NewRow
            row(0) = tempPhoto
            tbl.Rows.Add(row)
            br = Nothing
            reader.Close()
            reader = Nothing

            'end of the convert image to binary
            Dim ds As New DataSet
            ds.Tables.Add(tbl)
            ds.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory & "/Database/DSphoto.xsd")
            Dim rpt As New crptPurchase_info
            rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds)
            Dim myConnectionInfo As New CrystalDecisions.Shared.ConnectionInfo
            'setting the reports connection strings
            Dim myTableLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
            Dim myTableLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
            'setting the report database to the application path
            myConnectionInfo.DatabaseName = appPath

            Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables = rpt.Database.Tables
            Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
            'checking the main report
            For Each myTable In myTables
                myTableLogOnInfo = myTable.LogOnInfo
                myTableLogOnInfo.ConnectionInfo = myConnectionInfo
                myTable.ApplyLogOnInfo(myTableLogOnInfo)
            Next
            'checking the subreports
            With rpt
                Dim item
                For Each item In .Database.Tables
                    item.Location = appPath
                Next
                Try
                    'checking the subreport Made
                    Dim c As Object
                    For c = 0 To .OpenSubreport("Made").Database.Tables.Count - 1
                        .OpenSubreport("Made").Database.Tables.Item(c).Location = appPath
                    Next c
                Catch ex As Exception

                End Try
            End With

            Gs_SelectionFormula = "{Purchase.Purchase_Id}=" & Me.Purchase_Id
            Me.Cursor = Cursors.WaitCursor
            frmphotoreport.CrystalReportViewer1.ReportSource = rpt
            frmphotoreport.Text = "Purchases Report"
            frmphotoreport.Show()
            Me.Cursor = Cursors.Default
        End If
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RBOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBOrder.CheckedChanged
        ' Order mode hides the manufacture, expiry and received pickers and their labels. It then
        ' moves the add, remove and clear links to 35 pixels below the radio button. For example,
        ' with RBOrder at (10,100), the links land at (10,135), (54,135) and (126,135).
        If RBOrder.Checked Then
            DtpManu.Visible = False
            dtpExpire.Visible = False
            DtpRecieved.Visible = False
            Label10.Visible = False
            Label11.Visible = False
            Label19.Visible = False
            Dim A As Point
            With RBOrder
                A.X = .Location.X
                A.Y = .Location.Y + 35
            End With
            LBLAdd.Location = A
            A.X = LBLAdd.Location.X + 44
            LBLRemove.Location = A
            A.X = LBLRemove.Location.X + 72
            LblClear.Location = A
            TxtAmount.Enabled = True
        Else
            DtpManu.Visible = True
            dtpExpire.Visible = True
            DtpRecieved.Visible = True
            Label10.Visible = True
            Label11.Visible = True
            Label19.Visible = True
            Dim A As Point
            With dtpExpire
                A.X = .Location.X
                A.Y = .Location.Y + 30
            End With
            LBLAdd.Location = A
            A.X = LBLAdd.Location.X + 44
            LBLRemove.Location = A
            A.X = LBLRemove.Location.X + 72
            LblClear.Location = A
            TxtAmount.Enabled = False
        End If
    End Sub

    Private Sub cmbSupplier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSupplier.SelectedIndexChanged
        ' Indices 0 and 1 are the two entries added before the suppliers, so they load every
        ' product. A real supplier limits the product list to that supplier's sup_id.
        If cmbSupplier.SelectedIndex <= 1 Then LoadComboAdd(cmbProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name AS Name FROM Products ", "-Select-", "-Add New-", 0) Else LoadComboAdd(cmbProduct, "Products", "SELECT Products.Product_Id AS code, Products.Item_Name AS Name FROM Products  where sup_id=" & GetItemData(cmbSupplier, -1), "-Select-", "-Add New-", 0)
        ' Choosing the second entry closes the other forms and opens the supplier form. Frm_Enum
        ' records that the request came from this form.
        If cmbSupplier.SelectedIndex = 1 Then
            Frm_Enum = FormName.Purchase
            closeallButNotThis(Me, Frm_Enum, True)
            frmSupplier.Show()
        End If
    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Works the same way as the supplier combo: the second entry opens the doctor form.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.Purchase
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub

    Private Sub txtTempTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTempTotal.TextChanged, TxtPaid.TextChanged, TxtTax.TextChanged, TxtDiscount.TextChanged
        ' This handler serves four boxes. Whenever writing the checkDouble result back changes a
        ' box's text, the same handler runs again for that box.
        TxtDiscount.Text = checkDouble((TxtDiscount.Text))
        TxtTax.Text = checkDouble((TxtTax.Text))
        TxtPaid.Text = checkDouble((TxtPaid.Text))

        ' A discount over 100 shows a warning, sends a backspace to the focused box, and stops
        ' before any totals are changed.
        If Val(TxtDiscount.Text) > 100 Then
            MsgBox("You are not authorised to give the discount more than 100%", MsgBoxStyle.Critical, Clinic)
            SendKeys.Send("{backspace}")
            TxtDiscount.Focus()
            Exit Sub
        End If

        Dim Temp_Total, Total, Disc, tax, paid As Double
        Dim Balance As Double

        ' Each box is treated as 0 when it is blank. If a conversion throws, the variable keeps
        ' its default of 0.
        If Trim(txtTempTotal.Text) = "" Then
            Temp_Total = 0
        Else
            Try
                Temp_Total = txtTempTotal.Text
            Catch ex As Exception
            End Try
        End If
        If Trim(TxtDiscount.Text) = "" Then
            Disc = 0
        Else
            Try
                Disc = TxtDiscount.Text
            Catch ex As Exception
            End Try
        End If
        If Trim(TxtTax.Text) = "" Then
            tax = 0
        Else
            Try
                tax = TxtTax.Text
            Catch ex As Exception
            End Try
        End If
        If Trim(TxtPaid.Text) = "" Then
            paid = 0
        Else
            Try
                paid = TxtPaid.Text
            Catch ex As Exception
            End Try
        End If
        Dim Status_holder As String
        ' Tax is taken on the item total, and the discount is then taken on total plus tax. For
        ' example, total 200, tax 10 and discount 5 give tax 20, discount 220 × 5% = 11, and net
        ' 209. With 100 paid, the balance is 109.
        tax = Temp_Total * tax / 100
        Disc = (Temp_Total + tax) * Disc / 100
        Total = Temp_Total + tax - Disc
        Balance = Math.Round(Total - paid, 2)
        TxtNet.Text = Total
        TxtBalance.Text = Balance
        ' Paid is compared with the rounded net first. In the example above, 100 is less than 209
        ' and not zero, so the status is "Partially Paid". Zero paid gives "UnPaid", and paying
        ' more than the net gives "Advanced Paid".
        Select Case Math.Round(paid, 2)
            Case Math.Round(Total, 2)
                Status_holder = "Paid"
            Case Is < Total
                If paid = 0 Then Status_holder = "UnPaid" Else Status_holder = "Partially Paid"
            Case Is > Total
                Status_holder = "Advanced Paid"
        End Select
        TxtStatus.Text = Status_holder
    End Sub

    Private Sub txtuprice_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtuprice.TextChanged
        IsNumber(txtuprice)
        ' An empty price is written back as "0", which raises this handler once more. Val then
        ' reads any non-numeric text as 0.
        If txtuprice.Text = "" Then txtuprice.Text = "0"
        If TxtAmount.Text = "" Then TxtAmount.Text = "0"

        ' Only a price change recomputes the line total. Changing the amount alone does not
        ' trigger this handler.
        TxtTotal.Text = Val(txtuprice.Text) * Val(TxtAmount.Text)
    End Sub
End Class
