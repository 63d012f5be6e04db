' Keeps an invoice's draft service lines in the TeMP_Treate table, then refreshes the grid and
' fees box from it. The handlers share one command object, a reader (Dr), the Sql string, inv_ID,
' Temp_ID and the AProduct list. Adding checks the service's linked product stock and then either
' merges into an existing draft line or inserts a new one. A grid click loads a line into the
' inputs and sets Temp_ID, which both removal paths need. Each handler ends by reloading the grid,
' clearing the inputs and putting the sum of all draft Amounts into txtFees.
Imports System.Windows.Forms
Imports System.Data.SqlClient
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Invoice Item"
    Private Sub LBLAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLAdd.Click
        TxtPrice_Leave(sender, e)
        If Not CmbTreat.Enabled Then Exit Sub
        ' Index 0 is refused along with -1, so the first combo entry can't be added as a service.
        If CmbTreat.SelectedIndex = 0 Or CmbTreat.SelectedIndex = -1 Then
            MsgBox("Please Select Service First!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
        Else
            State()
            Dim TAmount As Double
            Dim TID As Integer
            Dim Isnew As Boolean
            Dim IsExist As Boolean
            Dim pid As Integer
            Dim TTreas As Integer
            Dim pQty As Integer
            ' Val returns 0 for text that isn't numeric, so such text is refused here too.
            If Val(TxtAmount.Text) = 0 Then
                MsgBox("Please enter valid quantity", MsgBoxStyle.Critical, Clinic)
                TxtAmount.Focus()
            Else

                ' Dr shares the single command, so any open reader must be closed before the
                ' command runs again.
                If Not Dr.IsClosed Then Dr.Close()
                Sql = "Select * from Treatments where treatId = " & GetItemData(CmbTreat, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' A pid of 0 means the service has no linked product, so the stock check and
                ' AProduct tracking are skipped.
                If Dr.Read Then pid = IIf(IsDBNull(Dr("Product_Id")), 0, Dr("Product_Id"))
                Dr.Close()
                IsExist = False
                If Not pid = 0 Then
                    Sql = "Select * from Products where Product_Id = " & pid
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then pQty = IIf(IsDBNull(Dr("Quantity")), 0, Dr("Quantity"))
                    ' The service's lines already on the draft count against the stock too, less
                    ' what an edited record took from it when it was saved.
                    For Each dg As DataGridViewRow In GRDT.Rows
                        ' Grid column 3 holds the service id and column 5 holds its quantity.
                        If dg.Cells(3).Value = GetItemData(CmbTreat, -1) Then pQty -= dg.Cells(5).Value
                    Next
                    If cmdEdit.Enabled Then
                        For Each Rwo In MyTempDt.Rows
                            If Rwo(3) = GetItemData(CmbTreat, -1) Then pQty += Rwo(5)
                        Next
                    End If
                    ' When stock is short, the quantity box is lowered to what is left of it and
                    ' nothing is written, so the user must press Add again.
                    If pQty < Val(TxtAmount.Text) Then
                        ' Example: stock 10, 3 already on the grid and 2 in the record being
                        ' edited leaves 10 - 3 + 2 = 9. A request for 12 shows 9 and puts 9 in the
                        ' box.
                        MsgBox("Sorry the available quantity is only (" & pQty & ")", MsgBoxStyle.Critical, Clinic)
                        TxtAmount.Text = pQty.ToString
                        Dr.Close()
                        Exit Sub
                    End If
                    IsExist = True
                End If
                Dr.Close()
                Sql = "Select * from TeMP_Treate where inv_treatid=" & GetItemData(CmbTreat, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' Each service gets at most one draft line, so a repeat Add adds to the existing
                ' line's quantity.
                If Not Dr.HasRows Then
                    Isnew = True
                Else
                    Dr.Read()
                    TID = Dr.Item("id")
                    TTreas = Dr.Item("inv_qty")
                    TTreas += Val(TxtAmount.Text)
                    TAmount = Dr.Item("Amount")
                    ' The stored Amount is replaced by the new total quantity times the current
                    ' price box. For example, 2 already on the line plus 3 at price 5 gives
                    ' quantity 5 and Amount 25.
                    TAmount = TTreas * Val(TxtPrice.Text)
                    Isnew = False
                    inv_ID = Dr.Item("inv_id")
                End If
                Dr.Close()
                If Isnew Then

                    Try
                        If cmdEdit.Enabled Then
                            ' While a saved invoice is being edited, inv_ID keeps that invoice's
                            ' number.
                            inv_ID = inv_ID
                        Else
                            Sql = "Select max(inv_id) from invoices"
                            cmd.CommandText = Sql
                            inv_ID = cmd.ExecuteScalar
                        End If
                    Catch ex As InvalidCastException
                        CreateInv()
                        inv_ID = 0
                        inv_ID += 1
                    End Try
                    ' Quantity, price and total go in as quoted text, with each apostrophe
                    ' doubled.
                    Sql = "Insert Into TeMP_Treate(inv_id,inv_treatid,inv_qty,inv_price,Amount) values(" & inv_ID & "," & GetItemData(CmbTreat, -1) & ",'" & Replace(TxtAmount.Text, "'", "''") & "','" & Replace(TxtPrice.Text, "'", "''") & "','" & Replace(TxtTotal.Text, "'", "''") & "')"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' AProduct gets the product id only when a new draft line is created, not when
                    ' an existing line is merged.
                    If IsExist Then AProduct.Add(pid)

                Else
                    Sql = "Update TeMP_Treate set inv_qty=" & TTreas & ",inv_price='" & Replace(TxtPrice.Text, "'", "''") & "',Amount= " & TAmount & " where Id=" & TID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If
                If txtFees.Text = "" Then txtFees.Text = "0"
                txtFees.Text = Val(txtFees.Text) + Val(TxtTotal.Text)
                LoadGredT()
                TxtAmount.Text = "1"
                TxtPrice.Text = "0"
                TxtTotal.Text = "0"
                CmbTreat.SelectedIndex = 0
                State()
                ' txtFees ends up as the sum over the whole draft table, which replaces the
                ' running addition above.
                Sql = "Select Sum(Amount) from TeMP_Treate"
                cmd.CommandText = Sql
                txtFees.Text = cmd.ExecuteScalar
            End If
        End If
    End Sub
    ''' <summary>
    ''' Every check ends by leaving the method and no statement follows them, so a call changes
    ''' nothing on the form.
    ''' </summary>
    Private Sub TxtPrice_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPrice.Leave
        If CmbTreat.SelectedIndex < 0 Then Exit Sub
        If TxtPrice.Text = ATPrice.Item(CmbTreat.SelectedIndex) Then Exit Sub
        If lblatprice.Text = TxtPrice.Text Then Exit Sub

    End Sub
    Private Sub TxtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrice.TextChanged
        ' A blank quantity is set to "0" before use. For example, price 12.5 and quantity 4 give a
        ' total of 50.
        TxtPrice.Text = checkDouble(TxtPrice.Text)
        If TxtAmount.Text = "" Then TxtAmount.Text = "0"
        TxtTotal.Text = Val(TxtPrice.Text) * Val(TxtAmount.Text)
    End Sub
    ''' <summary>
    ''' Deletes every draft row in the table, not just one invoice's rows.
    ''' </summary>
    Private Sub DropTemp()
        State()
        cmd.CommandText = "delete from Temp_Treate"
        cmd.ExecuteNonQuery()
    End Sub
    Private Sub LBLQTY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLQTY.Click
        ' A combo holding exactly two entries is reported as having nothing to pick.
        If CmbTreat.Items.Count = 2 Then
            MsgBox("No Items Found!!!", MsgBoxStyle.Information, Clinic)
            CmbTreat.Focus()
        ElseIf Temp_ID = 0 Then
            MsgBox("Please Select Treatment To Remove!!", MsgBoxStyle.Information, Clinic)
            GRDT.Focus()
        Else
            ' Each click toggles the quantity panel on or off.
            If PnlQty.Visible Then
                PnlQty.Visible = False
            Else
                PnlQty.Visible = True
                TxtQTY.Focus()
            End If
        End If
    End Sub
    Private Sub TxtQTY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtQTY.TextChanged
        IsNumber(TxtQTY)
    End Sub
    Private Sub GRDT_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRDT.CellClick
        With GRDT
            ' Columns used: 7 is the draft row Id, 4 the service name, 6 the price, 5 the quantity
            ' and 8 the total.
            Dim Rowindex As Short = .CurrentCell.RowIndex
            Temp_ID = CInt(.Rows(Rowindex).Cells(7).Value.ToString)
            CmbTreat.Text = .Rows(Rowindex).Cells(4).Value.ToString
            TxtPrice.Text = .Rows(Rowindex).Cells(6).Value.ToString
            TxtAmount.Text = .Rows(Rowindex).Cells(5).Value.ToString
            If Not cmdSave.Enabled Then
                If Val(.Rows(Rowindex).Cells(5).Value.ToString) < 0 Then
                    Label70.Visible = False
                Else
                    Label70.Visible = True
                End If

            End If
            TxtTotal.Text = .Rows(Rowindex).Cells(8).Value.ToString
        End With
        ' Whichever branch ran above, Label70 ends up visible.
        Label70.Visible = True
    End Sub
    ''' <summary>
    ''' Removes the quantity in TxtAmount from the selected draft line, or the whole line, and works
    ''' only after a grid click has set Temp_ID.
    ''' </summary>
    Private Sub LBLRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLRemove.Click
        If Not CmbTreat.Enabled Then Exit Sub

        If Temp_ID = 0 Then
            MsgBox("Please select Service to Delete.", MsgBoxStyle.Information, Clinic)
            GRDT.Focus()
        Else
            State()
            Dim pid As Integer
            Sql = "Select * from Temp_Treate where Id=" & Temp_ID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            Dr.Read()
            pid = 0
            Dim TTreas As Integer = Dr.Item("inv_qty")
            Dim TPrice As Double = Dr.Item("inv_price")
            Dr.Close()
            ' A request equal to or above the line's quantity removes the whole line once
            ' confirmed. Answering No puts the line's quantity back into the box.
            If Val(TxtAmount.Text) >= TTreas Then
                Dim Sure As MsgBoxResult
                If Val(TxtAmount.Text) > TTreas Then
                    Sure = MsgBox("The Quantity You Requested Is More than the Quantity InUse!, Do You Wante To Remove the Service?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic)
                Else
                    Sure = MsgBox("The Quantity You Requested Is the Max Quantity !, Do You Wante Remove the Service?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic)
                End If
                If Sure = MsgBoxResult.No Then
                    TxtAmount.Text = TTreas
                    TxtAmount.Focus()
                Else
                    State()
                    If Not Dr.IsClosed Then Dr.Close()
                    Sql = "Select * from Treatments where treatId = " & GetItemData(CmbTreat, -1)
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then pid = IIf(IsDBNull(Dr("Product_Id")), 0, Dr("Product_Id"))
                    Dr.Close()
                    ' The product id is found from the service now selected in the combo, which
                    ' the grid click set to that line's service.
                    If Not pid = 0 Then AProduct.Remove(pid)

                    Dim T As Double = TTreas * TPrice
                    txtFees.Text = Val(txtFees.Text) - T
                    Sql = "Delete from Temp_Treate where Id = " & Temp_ID
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                End If
            Else
                ' Example: a line of 5 at price 10, minus 2, is updated to quantity 3 with Amount
                ' 30.
                TTreas -= Val(TxtAmount.Text)
                Dim T As Double = TTreas * TPrice
                ' The subtraction works on two strings through Visual Basic's implicit numeric
                ' conversion. The value is replaced by the table sum further down.
                txtFees.Text = txtFees.Text - CStr(T)
                Sql = "Update TeMP_Treate set inv_qty=" & TTreas & ",Amount= " & T & " where Id=" & Temp_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
            LoadGredT()
            TxtAmount.Text = "1"
            TxtPrice.Text = "0"
            TxtTotal.Text = "0"
            CmbTreat.SelectedIndex = 0
            Temp_ID = 0
            PnlQty.Visible = False
            TxtQTY.Text = ""

            Try
                State()
                Sql = "Select Sum(Amount) from TeMP_Treate"
                cmd.CommandText = Sql
                ' Once the last draft line is gone the sum is NULL, which can't become text. The
                ' catch then shows 0.
                txtFees.Text = cmd.ExecuteScalar
            Catch ex As Exception
                txtFees.Text = 0
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Works like LBLRemove_Click but takes the quantity from the panel's TxtQTY box.
    ''' </summary>
    Private Sub Label31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label31.Click
        State()
        Sql = "Select * from Temp_Treate where Id=" & Temp_ID
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dr.Read()
        Dim TPrice As Double
        Dim TTreas As Integer = Dr.Item("inv_qty")
        TPrice = Dr.Item("inv_price")
        Dr.Close()
        If Val(TxtQTY.Text) >= TTreas Then
            Dim Sure As MsgBoxResult
            If Val(TxtQTY.Text) > TTreas Then
                Sure = MsgBox("The Quantity You Requested Is More than the Quantity InUse!, Do You Wante To Remove the Service?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic)
            Else
                Sure = MsgBox("The Quantity You Requested Is the Max Quantity !, Do You Wante Remove the Service?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic)
            End If
            If Sure = MsgBoxResult.No Then
                TxtQTY.Text = TTreas
                TxtQTY.Focus()
            Else
                cmd.CommandText = "Select Product_Id from Treatments where treatId = ?"
                ' The parameter list is cleared before and after the query because the shared
                ' command runs the string-built statements that follow without parameters.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", GetItemData(CmbTreat, -1))
                Dim pid As Object = cmd.ExecuteScalar
                cmd.Parameters.Clear()
                If Not IsDBNull(pid) AndAlso pid IsNot Nothing Then AProduct.Remove(CInt(pid))
                Dim T As Double = TTreas * TPrice
                txtFees.Text = Val(txtFees.Text) - T
                Sql = "Delete from Temp_Treate where Id=" & Temp_ID
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If
        Else
            TTreas -= Val(TxtQTY.Text)
            ' Here txtFees drops by the removed part only. For example, taking 2 from 5 at price
            ' 10 subtracts 20 and leaves Amount at 30.
            Dim T As Double = Val(TxtQTY.Text) * TPrice
            txtFees.Text = txtFees.Text - CStr(T)
            Sql = "Update TeMP_Treate set inv_qty=" & TTreas & ",Amount= " & TTreas * TPrice & " where Id=" & Temp_ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If
        LoadGredT()
        TxtAmount.Text = "1"
        TxtPrice.Text = "0"
        TxtTotal.Text = "0"
        CmbTreat.SelectedIndex = 0
        Temp_ID = 0
        PnlQty.Visible = False
        TxtQTY.Text = ""
        State()
        Sql = "Select Sum(Amount) from TeMP_Treate"
        cmd.CommandText = Sql
        ' Sum over an empty table returns NULL, so the box shows 0 once the last line is gone.
        Dim Fees As Object = cmd.ExecuteScalar
        txtFees.Text = IIf(IsDBNull(Fees), 0, Fees)
    End Sub
#End Region

End Class
