' Holds the dispensing form's line-entry and sale-listing logic, working through the scratch table
' Temp_Dispense, which collects a sale's product lines before they are stored. SubDispense builds
' a filter from the date pickers, the selected patient and the selected doctor, then fills
' DispenseGrid with recent sales showing their net and balance. Picking a product in cmbProduct
' loads its stock and price, and subtracts quantities already queued in Temp_Dispense.
' LBLAdd_Click checks the inputs, then merges, inserts or updates a row in Temp_Dispense, resets
' the inputs and refreshes the running total and GRDT through TempGrid. The fields Product_Id,
' Temp_Id, Temp_Units, Dispense_Id and Insert carry state between these handlers.
Imports System.Data.dataSet
Imports Transactions
Partial Public Class frmDispense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows validation messages beside the offending control; cleared once a line is added or the
    ''' product is reset.
    ''' </summary>
    Friend WithEvents Err As System.Windows.Forms.ErrorProvider
    Friend WithEvents DispenseGrid As System.Windows.Forms.DataGridView
    Friend WithEvents dtpTo As DateTimePicker
    Friend WithEvents dtpFrom As DateTimePicker
    Friend WithEvents GRDT As System.Windows.Forms.DataGridView
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents LBLAdd As System.Windows.Forms.Label
    Friend WithEvents TxtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds the sum of Total over every Temp_Dispense row, refreshed after each add or edit.
    ''' </summary>
    Friend WithEvents txtTempTotal As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Stock of the selected product minus the quantity already queued for it in Temp_Dispense.
    ''' </summary>
    Friend WithEvents txtavailable As System.Windows.Forms.TextBox
    Friend WithEvents cmbProduct As System.Windows.Forms.ComboBox

    Dim Total, Discount As Double
    ''' <summary>
    ''' Product_Id follows cmbProduct; Temp_Id names the Temp_Dispense row being edited and
    ''' Temp_Units is read as the quantity that row already reserves; Dispense_Id is stamped on each
    ''' queued line.
    ''' </summary>
    Dim Product_Id, Dispense_Id, Temp_Id, Temp_Units, Patient_Id As Integer
    ''' <summary>
    ''' True when the LBLAdd caption is "Add", which selects merge-or-insert; false selects
    ''' overwriting row Temp_Id.
    ''' </summary>
    Dim Insert As Boolean
    Dim Orderby As String
    Dim Groupby As String
    ''' <summary>
    ''' Filter clause rebuilt by SubDispense and emptied at its end, so filters do not pile up
    ''' across refreshes.
    ''' </summary>
    Dim Cond As String
    ''' <summary>
    ''' Parallel with PTempId: entry i of PAfter holds the latest quantity for the Temp_Id at entry
    ''' i of PTempId.
    ''' </summary>
    Dim PAfter As ArrayList
    Dim PTempId As ArrayList
    ''' <summary>
    ''' patientid must be nonzero before a line can be added; a Sepatientid of 0 means no patient
    ''' filter in SubDispense.
    ''' </summary>
    Dim patientid, Sepatientid As Integer
    ''' <summary>
    ''' Builds two filters in step: the SQL clause in Cond and the {Table.Field} selection formula
    ''' in Gs_SelectionFormula. It then runs the sales query and binds the result to DispenseGrid.
    ''' </summary>
    Private Sub SubDispense()
        If ds.Tables.Contains("Dispense") Then ds.Tables.Remove("Dispense")
        Gs_SelectionFormula = ""
        ' Month-first invariant formatting inside # delimiters keeps the date literal the same
        ' whatever the user's regional settings.
        If Cond <> "" Then Cond = Cond & " and Dispense.Date_Created between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# " Else Cond = " where Dispense.Date_Created between #" & dtpFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & dtpTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "

        If Gs_SelectionFormula = "" Or Gs_SelectionFormula Is Nothing Then
            ' The formula side uses ToShortDateString, so its dates follow the current culture,
            ' unlike the SQL clause.
            Gs_SelectionFormula = "{Dispense.Date_Created} >= #" & dtpFrom.Value.ToShortDateString() _
            & "# And {Dispense.Date_Created} <= #" & dtpTo.Value.ToShortDateString() & "#"
        Else
            Gs_SelectionFormula = Gs_SelectionFormula & " And {Dispense.Date_Created} >= #" & dtpFrom.Value.ToShortDateString() _
            & "# And {Dispense.Date_Created} <= #" & dtpTo.Value.ToShortDateString() & "#"
        End If

        If Sepatientid <> 0 Then
            If Cond = "" Then
                Cond = " where Dispense.Patient_Id=" & Sepatientid
            Else
                Cond = Cond & " And Dispense.Patient_Id=" & Sepatientid
            End If
            If Gs_SelectionFormula = "" Or Gs_SelectionFormula Is Nothing Then
                Gs_SelectionFormula = "{Dispense.Patient_Id}=" & Sepatientid
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Dispense.Patient_Id}=" & Sepatientid
            End If
        End If
        ' Index 0 is taken as "any doctor"; any other choice adds the Emp_Id returned by
        ' GetItemData.
        If cmbseDoctor.SelectedIndex <> 0 Then
            If Cond = "" Then
                Cond = " where Dispense.Emp_Id=" & GetItemData(cmbseDoctor, -1)
            Else
                Cond = Cond & " and Dispense.Emp_Id=" & GetItemData(cmbseDoctor, -1)
            End If
            If Gs_SelectionFormula = "" Or Gs_SelectionFormula Is Nothing Then
                Gs_SelectionFormula = "{Dispense.Emp_Id}=" & GetItemData(cmbseDoctor, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Dispense.Emp_Id}=" & GetItemData(cmbseDoctor, -1)
            End If
        End If

        ' Net = Total − Total×Discount/100 + Total×Tax/100; for example, 200 with Discount 10 and
        ' Tax 5 gives 200 − 20 + 10 = 190, and payments of 150 leave a Balance of 40. The inner
        ' join to Dispense_Payment lists only sales with at least one payment row. Customer is the
        ' full name when Pet_Owner_SP is 0, otherwise the first name alone.
        Sql = "SELECT Top 10 Dispense.Dispense_Id, Dispense.Dispense_Number, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Customer, PATIENT_DETAILS.patientId, Dispense.Total, Dispense.Discount, Dispense.Tax, (Dispense.Total-(( Dispense.Total* Dispense.Discount)/100) + (( Dispense.Total* Dispense.Tax)/100)) as Net , Sum(Dispense_Payment.Paid) AS SumOfPaid, Net-Sum(Dispense_Payment.Paid) AS Balance, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Employee, Dispense.Emp_Id, Dispense.Date_Created FROM ((Dispense_Payment INNER JOIN Dispense ON Dispense_Payment.Dispense_Id = Dispense.Dispense_Id) INNER JOIN EMPLOYEES ON Dispense.Emp_Id = EMPLOYEES.empId) Left JOIN PATIENT_DETAILS ON Dispense.Patient_Id = PATIENT_DETAILS.patientId "
        ' Every non-aggregated select column, including the IIf expression, must appear here for
        ' Sum(Paid) to be accepted.
        Groupby = " GROUP BY Dispense.Dispense_Id, Dispense.Dispense_Number, PATIENT_DETAILS.patientId, Dispense.Total, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, Dispense.Emp_Id, Dispense.Discount, Dispense.Tax,  Dispense.Date_Created"
        Orderby = " order by Dispense.Dispense_Id desc"
        Sql = Sql & Cond & Groupby & Orderby
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        If Dr.IsClosed = False Then Dr.Close()
        ad.Fill(ds, "Dispense")
        ' Column indexes follow the SELECT order: 0 Dispense_Id, 3 patientId, 5 Discount, 6 Tax, 8
        ' SumOfPaid, 11 Emp_Id, 12 Date_Created, so reordering the query shifts these settings.
        With DispenseGrid
            .DataSource = ds.Tables("Dispense")
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            .Columns(0).Visible = False
            .Columns(3).Visible = False
            .Columns(5).HeaderText = "Discount(%)"
            .Columns(6).HeaderText = "Tax(%)"
            .Columns(11).Visible = False
            .Columns(1).HeaderText = "Code#"
            .Columns(0).Width = 80
            .Columns(8).HeaderText = "Paid"
            .Columns(12).HeaderText = "Date"
            .Columns(12).DefaultCellStyle.Format = DateFormate
        End With
        Cond = ""
    End Sub
    ''' <summary>
    ''' Empties the scratch table by dropping and recreating it, which also restarts the Temp_Id
    ''' counter. Temp_Dispense must already exist, because the drop runs unguarded.
    ''' </summary>
    Private Sub DropTemp()
        State()
        cmd.CommandText = "drop table Temp_Dispense"
        cmd.ExecuteNonQuery()
        ' The column order here fixes the indexes TempGrid hides and labels.
        cmd.CommandText = "Create table Temp_Dispense (Temp_Id Counter,Product_Id Integer,Product text(150),Price Double,Quantity Integer,Total Double,Dispense_Id Integer)"
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Reloads Temp_Dispense into GRDT, hiding Temp_Id, Product_Id and Dispense_Id (columns 0, 1
    ''' and 6).
    ''' </summary>
    Private Sub TempGrid()
        State()
        If ds.Tables.Contains("Temp_Dispense") Then ds.Tables.Remove("Temp_Dispense")
        Sql = "Select * From Temp_Dispense"
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Temp_Dispense")
        With GRDT
            .DataSource = ds.Tables("Temp_Dispense")
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderCell.Value = "Product"
            .Columns(3).HeaderCell.Value = "Price"
            .Columns(4).HeaderCell.Value = "Quantity"
            .Columns(5).HeaderCell.Value = "Total"
            .Columns(6).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Index 1 is a menu entry rather than a product: it opens frmProducts after setting Frm_Enum
    ''' to FormName.Dispense.
    ''' </summary>
    Private Sub cmbProduct_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbProduct.SelectedIndexChanged
        Dim k As Integer
        Product_Id = GetItemData(cmbProduct, -1)
        If cmbProduct.SelectedIndex = 1 Then
            Frm_Enum = FormName.Dispense
            closeallButNotThis(Me, Frm_Enum, True)
            frmProducts.Show()
        Else
            ' An id of 0 means no real product, so all amount fields return to "0" and any error
            ' marks are cleared.
            If Product_Id = 0 Then
                LBLAdd.Text = "Add"
                cmbProduct.SelectedIndex = 0
                txtavailable.Text = "0"
                TxtPrice.Text = "0"
                TxtAmount.Text = "0"
                TxtTotal.Text = "0"
                Err.Clear()
                Exit Sub
            End If
            State()
            If Dr.IsClosed = False Then Dr.Close()
            Sql = "Select * from Products where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                txtavailable.Text = Dr.Item("Quantity")
            End If
            Dr.Close()
            ' Ordering by Date_Created descending takes the retail price from the newest row when
            ' several share the id.
            Sql = "Select * from Products where Product_Id = " & Product_Id & " order by Date_Created desc"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                TxtPrice.Text = Dr.Item("Retail_Price")
            End If
            Dr.Close()
            ' The sum is Null when nothing is queued for the product; converting it to Integer
            ' throws, and the Catch turns that into 0.
            Sql = "Select sum(Quantity) as Qty from Temp_Dispense where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            Try
                k = cmd.ExecuteScalar
            Catch ex As Exception
                k = 0
            End Try
            ' Example: a stock of 20 with 5 already queued shows 15 available.
            txtavailable.Text = Val(txtavailable.Text) - k
        End If
    End Sub
    ''' <summary>
    ''' Validates the inputs, then writes one line to Temp_Dispense, either merged by product and
    ''' price, inserted, or overwriting row Temp_Id. It then clears the inputs and refreshes the
    ''' running total and the grid.
    ''' </summary>
    Private Sub LBLAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBLAdd.Click
        Dim sumtot As Double
        Dim blnError As Boolean = True 'Simulate no error.
        Dim i As Object
        ' TextValidation returns False when a check fails, which stops the add.
        blnError = TextValidation(Me)
        If Not blnError Then
            Exit Sub
        End If
        If LBLAdd.Text = "Add" Then
            Insert = True
        Else
            Insert = False
        End If
        If patientid = 0 Then
            Err.SetError(TextBox1, "Please Select Customer!")
            TextBox1.Focus()
            Exit Sub
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Please Select Employee!")
            cmbDoctor.Focus()
            Exit Sub
        End If
        If cmbProduct.SelectedIndex = 0 Then
            Err.SetError(cmbProduct, "Please Select Product!")
            cmbProduct.Focus()
            Exit Sub
        End If
        ' In edit mode the line's own earlier quantity was already deducted from txtavailable, so
        ' it is added back: with 15 available and 5 on the line, up to 20 is allowed.
        If Insert = True Then
            If Val(TxtAmount.Text) > Val(txtavailable.Text) Then
                Err.SetError(TxtAmount, "Quantity must be in the range of Inventory")
                TxtAmount.Focus()
                Exit Sub
            End If
        Else
            If Val(TxtAmount.Text) > Temp_Units + Val(txtavailable.Text) Then
                Err.SetError(TxtAmount, "Quantity must be in the range available")
                TxtAmount.Focus()
                Exit Sub
            End If
        End If
        ' These are text comparisons, so only an exact "0" or an empty box counts as missing.
        If TxtPrice.Text = "0" Or TxtPrice.Text = "" Then
            Err.SetError(TxtPrice, "Plesae Enter The Price")
            TxtPrice.Focus()
            Exit Sub
        End If
        If TxtAmount.Text = "0" Or TxtAmount.Text = "" Then
            Err.SetError(TxtAmount, "Plesae Enter The Quantity")
            TxtAmount.Focus()
            Exit Sub
        End If

        State()
        ' A new Dispense_Id of Max + 1 is taken only when the caption is "Add" and cmdEdit is
        ' disabled; otherwise the earlier value is kept.
        Sql = "Select Max(Dispense_Id) from Dispense"
        cmd.CommandText = Sql
        Try
            If LBLAdd.Text = "Add" Then
                If cmdEdit.Enabled = False Then
                    Dispense_Id = cmd.ExecuteScalar + 1
                End If
            End If
            ' Max over an empty Dispense is Null, and Null + 1 fails with InvalidCastException:
            ' only then, on the first sale, are both tables started afresh. Other errors are not
            ' caught here, so stored sales are never dropped.
        Catch ex As InvalidCastException
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = "drop table Dispense_Category"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Create table Dispense_Category (Dispense_Cat_Id Counter Primary Key,Product_Id Integer,Product text(50),Price Double,Quantity Integer,Total Double,Dispense_Id Integer)"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "drop table Dispense"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "Create table Dispense (Dispense_Id Counter Primary Key,Dispense_Number text(50),Patient_Id Integer,Emp_Id Integer,Total Double,Discount Double,Date_Created Date,Tax Double)"
            cmd.ExecuteNonQuery()
            Dispense_Id = 1
        End Try
        If Dr.IsClosed = False Then Dr.Close()

        ' Temp_Dispense rows are kept unique per product and price: a matching row gets the
        ' quantity and total added to it, and otherwise a new row is inserted.
        If Insert = True Then
            Sql = "Select * from Temp_Dispense where Product_Id = " & Product_Id
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                Dim qt As Integer
                Dim totp As Double
                Dim Pr As Double
                qt = Dr.Item("Quantity")
                Pr = Dr.Item("price")
                totp = Dr.Item("total")
                Dr.Close()
                ' Example: a row of 3 at 10 (total 30), plus 2 at 10, becomes 5 with a total of
                ' 50.
                If Pr = Val(TxtPrice.Text) Then
                    Sql = "Update Temp_Dispense set Price=" & Val(TxtPrice.Text) & ",Quantity=" & Val(TxtAmount.Text) + qt
                    Sql = Sql & ",Total=" & Val(TxtTotal.Text) + totp & " where Product_Id=" & Product_Id & " and Price =" & Pr
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Else
                    ' The first row read may carry another price, so a second lookup searches for
                    ' a row with the entered price.
                    Sql = "Select * from Temp_Dispense where Product_Id = " & Product_Id & " and Price =" & Val(TxtPrice.Text)
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then
                        Dim qt1 As Integer
                        Dim totp1 As Double
                        Dim Pr1 As Double
                        qt1 = Dr.Item("Quantity")
                        Pr1 = Dr.Item("price")
                        totp1 = Dr.Item("total")
                        Dr.Close()
                        Sql = "Update Temp_Dispense set Price=" & Val(TxtPrice.Text) & ",Quantity=" & Val(TxtAmount.Text) + qt1
                        Sql = Sql & ",Total=" & Val(TxtTotal.Text) + totp1 & " where Product_Id=" & Product_Id & " and Price =" & Val(TxtPrice.Text)
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    Else

                        Dr.Close()
                        Sql = "Insert Into Temp_Dispense(Product_Id,Product,Price,Quantity,Total,Dispense_Id) values("
                        ' Doubling single quotes keeps a product name containing an apostrophe
                        ' inside its string literal.
                        Sql = Sql & Product_Id & ",'" & Replace(cmbProduct.Text, "'", "''") & "'," & Val(TxtPrice.Text) & ","
                        Sql = Sql & Val(TxtAmount.Text) & "," & Val(TxtTotal.Text) & "," & Dispense_Id & ")"
                        cmd.CommandText = Sql
                        cmd.ExecuteNonQuery()
                    End If
                End If
            Else
                Dr.Close()
                Sql = "Insert Into Temp_Dispense(Product_Id,Product,Price,Quantity,Total,Dispense_Id) values("
                Sql = Sql & Product_Id & ",'" & Replace(cmbProduct.Text, "'", "''") & "'," & Val(TxtPrice.Text) & ","
                Sql = Sql & Val(TxtAmount.Text) & "," & Val(TxtTotal.Text) & "," & Dispense_Id & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            End If

        Else
            ' Editing replaces the row's quantity and total outright rather than adding to them.
            Sql = "Update Temp_Dispense set Price=" & Val(TxtPrice.Text) & ",Quantity=" & Val(TxtAmount.Text)
            Sql = Sql & ",Total=" & Val(TxtTotal.Text) & " where Temp_Id=" & Temp_Id
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' Keeps PAfter in step with the edited row's new quantity.
            For i = 0 To PAfter.Count - 1
                If PTempId(i) = Temp_Id Then PAfter(i) = TxtAmount.Text
            Next
        End If
        ' Setting index 0 raises cmbProduct_SelectedIndexChanged again; the fields are reset here
        ' either way.
        cmbProduct.SelectedIndex = 0
        txtavailable.Text = "0"
        TxtPrice.Text = "0"
        TxtAmount.Text = "0"
        TxtTotal.Text = "0"
        Err.Clear()
        If Dr.IsClosed = False Then Dr.Close()
        ' The sum is Null when the table is empty, and the Catch then shows 0.
        Sql = "Select sum(Total) as T from Temp_Dispense "
        cmd.CommandText = Sql
        Try
            sumtot = cmd.ExecuteScalar
        Catch ex As Exception
            sumtot = 0
        End Try
        txtTempTotal.Text = sumtot
        TempGrid()
    End Sub
    ''' <summary>
    ''' Blank boxes become "0" so that Val yields 0; the total is price × quantity, so 12.5 × 4
    ''' gives 50.
    ''' </summary>
    Private Sub TxtPrice_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtPrice.TextChanged
        TxtPrice.Text = checkDouble(TxtPrice.Text)
        If TxtPrice.Text = "" Then
            TxtPrice.Text = "0"
        End If
        If TxtAmount.Text = "" Then
            TxtAmount.Text = "0"
        End If
        TxtTotal.Text = Val(TxtPrice.Text) * Val(TxtAmount.Text)
    End Sub
    ''' <summary>
    ''' Mirrors the price handler, so TxtTotal stays correct whichever box changes last.
    ''' </summary>
    Private Sub TxtAmount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAmount.TextChanged
        Call IsNumber(TxtAmount)
        If TxtPrice.Text = "" Then
            TxtPrice.Text = "0"
        End If
        If TxtAmount.Text = "" Then
            TxtAmount.Text = "0"
        End If
        TxtTotal.Text = Val(TxtPrice.Text) * Val(TxtAmount.Text)
    End Sub

End Class
