' Keeps a pending list of dispensed items in Temp_Dispense and commits it as one dispense record.
' A grid click loads a pending row into the edit fields and switches the add label to "Apply". The
' remove handler then deletes that row or lowers its quantity, and recomputes the running total.
' Saving checks the form, licence and doctor, writes the Dispense header, line items and payment,
' lowers product stock, logs stock movements and clears the pending table. Every step shares the
' module-level cmd, Dr and Sql with Temp_Id, Temp_Units and Temp_Price, which the grid click sets.
#Region "Imports"
Imports DordaNix.RMadule
Imports DordaNix.MainModule

#End Region

Partial Public Class frmDispense
    Inherits System.Windows.Forms.Form

#Region "Implements"

#End Region

#Region "Constants"

#End Region

#Region "Declarations"

    ''' <summary>
    ''' Total of the grid row last clicked, taken from its total cell.
    ''' </summary>
    Dim TotalTemp As Double
    ''' <summary>
    ''' Unit price of the clicked pending row, used when remove recomputes the total for a reduced
    ''' quantity.
    ''' </summary>
    Dim Temp_Price As Double
    ''' <summary>
    ''' Written as Emp_Id on the dispense header; zero means no doctor is chosen, and save stops
    ''' there.
    ''' </summary>
    Dim Doctor_Id As Integer

    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtinvoice As System.Windows.Forms.TextBox
    Friend WithEvents txtBalance As System.Windows.Forms.TextBox
    Friend WithEvents txtPaid As System.Windows.Forms.TextBox
    Friend WithEvents txtNetFees As System.Windows.Forms.TextBox
    Friend WithEvents txtDiscount As System.Windows.Forms.TextBox
    Friend WithEvents txtfees As System.Windows.Forms.TextBox
#End Region
    
#Region "Methods"

    ''' <summary>
    ''' Insert mode follows the add label: "Add" means no pending row is loaded, so the handler
    ''' returns; it continues only in "Apply" mode with a nonzero Temp_Id from a grid click.
    ''' </summary>
    Private Sub LBLRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBLRemove.Click
        If LBLAdd.Text = "Add" Then
            Insert = True
        Else
            Insert = False
        End If
        If Temp_Id = 0 Then Exit Sub
        If Insert = True Then Exit Sub
        ' The shared command cannot run another statement on the connection while a reader is
        ' still open on it.
        If Dr.IsClosed = False Then Dr.Close()
        Dim Units As Integer
        Dim Price, Total As Double
        ' If the row holds 5 units, removing 5 or more deletes it; removing 2 keeps 3 units, and
        ' at a price of 4.5 the total becomes 13.5.
        If Temp_Units <= Val(TxtAmount.Text) Then
            Sql = "Delete From Temp_Dispense where temp_Id=" & Temp_Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            Units = Temp_Units - Val(TxtAmount.Text)
            Price = Temp_Price
            Total = Units * Price
            ' Str always writes a period as the decimal separator, whatever the current culture.
            Sql = "Update Temp_Dispense set Quantity=" & Units _
                   & ",Price=" & Str(Price) & ",Total= " & Str(Total) _
                   & " where temp_Id=" & Temp_Id

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If
        ' Resets the editor so the next entry starts from zero.
        cmbProduct.SelectedIndex = 0
        txtavailable.Text = "0"
        TxtPrice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        Err.Clear()
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Select sum(Total) as T from Temp_Dispense "
        cmd.CommandText = Sql
        Dim i As Double
        ' SUM over an empty pending list returns NULL, which fails conversion to Double and is
        ' shown as 0.
        Try
            i = cmd.ExecuteScalar
        Catch ex As Exception
            i = 0
        End Try
        txtTempTotal.Text = i
        ' Reloads the pending grid so it shows the deleted or reduced row.
        TempGrid()
    End Sub

    ''' <summary>
    ''' Expects the grid columns in this order: 0 pending id, 1 product, 3 price, 4 quantity, 5
    ''' total. Loading a row turns on edit mode and locks the product, so only the quantity can
    ''' change.
    ''' </summary>
    Private Sub GRDT_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GRDT.CellClick
        Insert = False
        With GRDT
            Dim i As Short
            i = .CurrentCell.RowIndex


            Temp_Id = .Rows(i).Cells(0).Value.ToString

            SelectCombo(cmbProduct, .Rows(i).Cells(1).Value.ToString, "")

            TxtPrice.Text = .Rows(i).Cells(3).Value.ToString

            Temp_Price = .Rows(i).Cells(3).Value

            TxtAmount.Text = .Rows(i).Cells(4).Value.ToString
            ' The original quantity, which remove compares with the amount entered to choose
            ' between delete and update.
            Temp_Units = TxtAmount.Text
            TxtTotal.Text = .Rows(i).Cells(5).Value.ToString
            TotalTemp = TxtTotal.Text
            Err.Clear()
            LBLAdd.Text = "Apply"
            cmbProduct.Enabled = False
        End With
    End Sub
    ''' <summary>
    ''' Leaves edit mode: restores the "Add" label, unlocks the product and zeroes the editor
    ''' fields.
    ''' </summary>
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
        LBLAdd.Text = "Add"
        cmbProduct.Enabled = True
        TextBox1.Enabled = True
        cmbProduct.SelectedIndex = 0
        txtavailable.Text = "0"
        TxtPrice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        Err.Clear()
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Text As Boolean = True
        Text = TextValidation(Me)
        If Text = False Then Exit Sub

        ' Without dispense access, the user may open the purchase page, but the save ends either
        ' way.
        If MoSch.Access_Dispense = False Then
            If MsgBox _
            ("This Module is allowed only in the Advanced !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then

                Try
                    Process.Start("http://www.softvendor.example/pelnotro/Purchase_Orders_Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                End Try
            Else
                Exit Sub
            End If
            Exit Sub
        End If
        ' A trial allows at most 10 dispense records, so the 11th save is refused.
        If MoSch.ISTrial = True Then
            State()
            Dim i As Integer
            cmd.CommandText = "Select Count(Dispense_Id) from Dispense"
            i = cmd.ExecuteScalar
            If i >= 10 Then
                If MsgBox _
                       ("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                    Try
                        Process.Start("http://www.softvendor.example/pelnotro/Purchase_Orders_Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Company)
                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        ' A pending total of "0" means there is nothing to dispense.
        If txtTempTotal.Text = "0" Then
            Exit Sub
        End If
        If Doctor_Id = 0 Then
            Err.SetError(cmbDoctor, "Select Doctor")
            cmbDoctor.Focus()
            Exit Sub
        End If
        If txtDiscount.Text = "" Then txtDiscount.Text = "0"
        State()
        ' Blank or zero payment needs confirmation; answering No returns focus to the paid field.
        If Trim(txtPaid.Text) = "" Or Trim(txtPaid.Text) = "0" Then
            If MsgBox("No payment, would you like to save without payment?!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Clinic) = _
                       MsgBoxResult.No Then
                txtPaid.Focus()
                Exit Sub
            End If
        End If
        ' Blank numeric fields become 0 so FormatSqlNumber can parse them.
        If TxtTax.Text = "" Then TxtTax.Text = 0
        If txtDiscount.Text = "" Then txtDiscount.Text = 0
        If txtPaid.Text = "" Then txtPaid.Text = 0

        Sql = "Insert Into Dispense(Dispense_Number,Patient_Id,Emp_Id,Date_Created,Discount,Total,Tax) values('"
        Sql = Sql & Replace(txtinvoice.Text, "'", "''") & "'," & Patient_Id & "," & Doctor_Id & ",'" _
        & Format(dtpDate.Value, LocalFormat) _
        & "'," & FormatSqlNumber(txtDiscount.Text) _
        & "," & FormatSqlNumber(txtfees.Text) & "," & FormatSqlNumber(TxtTax.Text) & ")"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        ' Takes the highest Dispense_Id as the id of the header just inserted.
        Sql = "Select Max(Dispense_Id) from Dispense"
        cmd.CommandText = Sql
        Dispense_Id = cmd.ExecuteScalar

        ' Stamps every pending row with the new id, so the copy below links the line items to this
        ' dispense.
        Sql = "Update Temp_Dispense set Dispense_Id=" & Dispense_Id
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        Sql = "Insert Into Dispense_Category(Dispense_Id,Product_Id,Product,Price,Quantity,Total) "
        Sql = Sql & "Select Dispense_Id,Product_Id,Product,Price,Quantity,Total From Temp_Dispense"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        Sql = "Insert Into Dispense_Payment(Dispense_Id,Total,Paid,Balance,Date_Created) Values("
        Sql = Sql & Dispense_Id & "," & FormatSqlNumber(txtNetFees.Text) & "," & FormatSqlNumber(txtPaid.Text) _
        & "," & FormatSqlNumber(txtBalance.Text) & ",'" & Format(dtpDate.Value, LocalFormat) & "')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()


        ' Reads all pending product ids and quantities first, then closes the reader before
        ' sending the updates on the same command.
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Select * from Temp_Dispense"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim Product As New ArrayList
        Dim quantity As New ArrayList
        Dim k As Integer = 0
        Do While Dr.Read
            Product.Add(Dr("Product_Id"))
            quantity.Add(Dr("quantity"))
        Loop
        Dr.Close()
        ' A pending row for product 7 with quantity 3 sends "Quantity = Quantity - 3" for product
        ' 7.
        For k = 0 To Product.Count - 1
            Sql = "Update Products Set Quantity = Quantity - " & quantity(k) _
            & " where Product_Id=" & Product(k)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next


        ' A second pass over the pending rows builds one stock-movement row per item.
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "Select * from Temp_Dispense"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader

        Dim Products As New ArrayList
        Dim Quantities As New ArrayList
        Dim InstockQty As New ArrayList
        k = 0
        Do While Dr.Read
            Products.Add(Dr("Product_Id"))
            Quantities.Add(Dr("quantity"))
        Loop
        Dr.Close()
        For k = 0 To Products.Count - 1
            Sql = "Select * from Products Where Product_Id=" & Product(k)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            ' A product with no Products row is treated as having 0 in stock.
            If Dr.Read = False Then
                Dr.Close()
                InstockQty.Add(0)
            Else
                InstockQty.Add(Dr("Quantity"))
                Dr.Close()
            End If

            Sql = "Insert Into Stock(Stock_Date,Product_Id,Opening_Stock,Purchase_Qty" _
            & ",Dispense_Qty,Purchase_Return,Dispense_Return,Closing_Stock" _
            & ",Purchase_Id,Dispense_Id,Status) values("

            ' Stock was already lowered, so opening stock adds the dispensed quantity back: 12
            ' left after dispensing 3 gives opening 15, dispense 3, closing 12. The purchase and
            ' return columns and Status are all 0.
            Sql = Sql & "'" & Format(Date.Today, LocalFormat) & "'," & Products(k) & "," _
            & InstockQty(k) + Quantities(k) & ","

            Sql = Sql & "0," & Quantities(k) & ",0,0,"
            Sql = Sql & InstockQty(k) & ",0,"
            Sql = Sql & Dispense_Id & ",0)"


            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Next
        ' DropTemp and Clearme empty the pending list and reset the form for the next dispense.
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        DropTemp()
        Clearme()
    End Sub
    ''' <summary>
    ''' Parses with the invariant culture and writes back with the round-trip "R" format, so the SQL
    ''' literal uses a period and keeps full precision; text that is not a number, including an
    ''' empty string, raises an exception.
    ''' </summary>
    Private Shared Function FormatSqlNumber(ByVal value As String) As String
        Dim number As Double = Double.Parse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
        Return number.ToString("R", Globalization.CultureInfo.InvariantCulture)
    End Function
    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged

    End Sub
#End Region
    
End Class
