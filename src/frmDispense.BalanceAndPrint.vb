' Shows a patient's dispense payments and totals in a panel that opens and closes, and builds
' filters for the report forms. ShowBalance and the invoice combo handler both collect the
' patient's Dispense ids into an IN list and refill the shared "Paid" table in ds that backs
' GrdPay. The combo handler also reads summed totals and payments into two labels, and their
' TextChanged handler works out the balance and a status. The print handlers clear
' Gs_SelectionFormula, rebuild helper views, add date and id filters, set Gd_Report and show
' frmReport. The logo handler instead builds a Crystal report and shows it in frmphotoreport.
Partial Public Class frmDispense
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call flips PnlPay: a call while the panel is shown only hides it, and data is reloaded
    ''' only on the call that opens it. Nothing happens while cmdEdit is disabled.
    ''' </summary>
    Private Sub ShowBalance()
        If cmdEdit.Enabled = False Then Exit Sub
        If PnlPay.Visible = True Then
            PnlPay.Visible = False
        Else
            PnlPay.Visible = True
            ' With no patient the panel still opens, and GrdPay keeps whatever it last showed.
            If patientid = 0 Then Exit Sub
            ' Filling a table that already exists would add rows to the old ones, so "Paid" is
            ' dropped first and the grid shows only this patient's payments.
            If ds.Tables.Contains("Paid") = True Then ds.Tables.Remove("Paid")
            State()
            Sql = "Select * from Dispense where Patient_Id=" & patientid & ""
            cmd.CommandText = Sql : Dr = cmd.ExecuteReader : Dim List As New ArrayList
            Do While Dr.Read
                List.Add(Dr("Dispense_Id"))
            Loop
            Dr.Close()
            ' Builds the IN list by hand: ids 4 and 7 give "(4,7," and then "(4,7)". With no ids,
            ' "()" is replaced by "(0)" so the SQL stays valid.
            Dim sValue As String = "("
            Dim x
            For x = 0 To List.Count - 1
                sValue = sValue & List(x) & ","
            Next
            If sValue.EndsWith(",") Then sValue = sValue.Substring(0, sValue.Length - 1)
            sValue = sValue & ")"
            If sValue = "()" Then sValue = "(0)"
            Sql = "SELECT Dispense_Payment.Dispense_Pay_Id, Dispense_Payment.Dispense_Id, Dispense.Dispense_Number, Dispense_Payment.Total, Dispense_Payment.Paid, Dispense_Payment.Balance, Dispense_Payment.Date_Created FROM Dispense_Payment INNER JOIN Dispense ON Dispense_Payment.Dispense_Id = Dispense.Dispense_Id where Dispense.Dispense_Id in " & sValue
            ' Column indexes below follow the SELECT order, so the two id columns at 0 and 1 are
            ' hidden and only the invoice number, amounts and date are shown.
            cmd.CommandText = Sql : ad.SelectCommand = cmd : ad.Fill(ds, "Paid") : GrdPay.DataSource = ds.Tables("Paid") : GrdPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            With GrdPay
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).HeaderText = "Code#"
                .Columns(3).HeaderText = "Total"
                .Columns(4).HeaderText = "Paid"
                .Columns(5).HeaderText = "Balance"
                .Columns(6).HeaderText = "Date"
                .Columns(6).DefaultCellStyle.Format = "D"
            End With
            State()
            ' The combo offers "-All-" plus one entry per dispense of this patient, then tries to
            ' select the current Dispense_Id.
            LoadCombo(cmbpinvoice, "Dispense", "SELECT Dispense_Id AS Code, Dispense_Number AS Name FROM Dispense  where patient_id=" & patientid, "-All-", 0)
            SelectCombo(cmbpinvoice, Dispense_Id, "")
        End If
    End Sub
    ''' <summary>
    ''' Item data of 0 ("-All-" or nothing chosen) lists payments for all of the patient's
    ''' dispenses. Any other value lists payments for that one dispense. This query adds
    ''' Dispense.Discount, so the column indexes differ from ShowBalance by one from index 4 on.
    ''' </summary>
    Private Sub cmbpinvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpinvoice.SelectedIndexChanged
        Dim iValue As Integer
        Dim sValue As String = "(" : Dim List As New ArrayList : lblptype.Text = "" : lblptype.Visible = False
        If ds.Tables.Contains("Paid") = True Then ds.Tables.Remove("Paid")
        ' Dr is shared by all methods, and an open reader has to be closed before cmd runs another
        ' query.
        If Dr.IsClosed = False Then Dr.Close()
        iValue = GetItemData(cmbpinvoice, -1)
        If iValue <> 0 Then
            Sql = "SELECT Dispense_Payment.Dispense_Pay_Id, Dispense_Payment.Dispense_Id, Dispense.Dispense_Number, Dispense_Payment.Total, Dispense.Discount, Dispense_Payment.Paid, Dispense_Payment.Balance, Dispense_Payment.Date_Created FROM Dispense_Payment INNER JOIN Dispense ON Dispense_Payment.Dispense_Id = Dispense.Dispense_Id where Dispense.Dispense_Id = " & iValue
        Else
            State()
            Sql = "Select * from Dispense where Patient_Id=" & patientid & ""
            cmd.CommandText = Sql : Dr = cmd.ExecuteReader : Dim x
            Do While Dr.Read
                List.Add(Dr("dispense_id"))
            Loop
            Dr.Close()
            For x = 0 To List.Count - 1
                sValue = sValue & List(x) & ","
            Next
            If sValue.EndsWith(",") Then sValue = sValue.Substring(0, sValue.Length - 1)
            sValue = sValue & ")"
            If sValue = "()" Then sValue = "(0)"
            Sql = "SELECT Dispense_Payment.Dispense_Pay_Id, Dispense_Payment.Dispense_Id, Dispense.Dispense_Number, Dispense_Payment.Total, Dispense.Discount, Dispense_Payment.Paid, Dispense_Payment.Balance, Dispense_Payment.Date_Created FROM Dispense_Payment INNER JOIN Dispense ON Dispense_Payment.Dispense_Id = Dispense.Dispense_Id where Dispense.Dispense_Id in " & sValue
        End If
        ' Clearing DataSource first makes the grid rebuild its columns for the new table layout
        ' before the headers are set by index.
        cmd.CommandText = Sql : ad.SelectCommand = cmd : ad.Fill(ds, "Paid") : GrdPay.DataSource = Nothing : GrdPay.DataSource = ds.Tables("Paid") : GrdPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        With GrdPay
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).HeaderText = "Code#"
            .Columns(3).HeaderText = "Total"
            .Columns(4).HeaderText = "Discount"
            .Columns(5).HeaderText = "Paid"
            .Columns(6).HeaderText = "Balance"
            .Columns(7).HeaderText = "Date"
            .Columns(7).DefaultCellStyle.Format = "D"
        End With

        ' The amount label sums Dispense.Total, while the paid label sums Dispense_Payment.Paid,
        ' and the same id filter as the grid is used.
        If iValue = 0 Then
            Sql = "SELECT sum(Total) as Totals from Dispense where Dispense_Id in " & sValue
        Else
            Sql = "SELECT sum(Total) as Totals from Dispense where Dispense_Id = " & iValue
        End If
        If Dr.IsClosed = False Then Dr.Close()
        cmd.CommandText = Sql : Dr = cmd.ExecuteReader
        ' A SUM query returns one row even when nothing matches, with a DBNull value. Putting
        ' DBNull into Text throws, and the Catch turns that into "0".
        If Dr.HasRows = False Then
            lblPamount.Text = "0"
        Else
            Dr.Read()
            Try
                lblPamount.Text = Dr("totals")
            Catch ex As Exception : lblPamount.Text = "0"
            End Try
            If iValue = 0 Then
                Sql = "SELECT sum(Paid)  as Total from Dispense_Payment where Dispense_Id in " & sValue
            Else
                Sql = "SELECT sum(Paid)  as Total from Dispense_Payment where Dispense_Id = " & iValue
            End If
            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = Sql : Dr = cmd.ExecuteReader
            If Dr.HasRows = False Then lblPamount.Text = "0" : Exit Sub
            Dr.Read()
            Try
                lblppaid.Text = Dr("total")
            Catch ex As Exception : lblppaid.Text = "0"
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Handles both labels, so it runs after each of the two assignments in the combo handler.
    ''' Example: amount 500 and paid 200 give balance 300 and "Partially Paid". Paid 500 gives
    ''' "paid", paid 600 gives "Advance Paid", and paid 0 gives "Unpaid". Val reads only the leading
    ''' number.
    ''' </summary>
    Private Sub lblppaid_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblppaid.TextChanged, lblPamount.TextChanged
        lblptype.Visible = True
        ' Setting "0" here raises TextChanged again, and the nested call sees non-empty text and
        ' does not recurse further.
        If lblPamount.Text = "" Then lblPamount.Text = "0"
        If lblppaid.Text = "" Then lblppaid.Text = "0"
        lblpBalance.Text = Val(lblPamount.Text) - Val(lblppaid.Text)
        Dim Paid As Double = Val(lblppaid.Text)
        If Paid = 0 Then lblptype.Text = "Unpaid" : Exit Sub
        If Paid = Val(lblPamount.Text) Then lblptype.Text = "paid" : Exit Sub
        ' Equality is tested first, so this line only catches paid strictly below the amount, and
        ' the next line only catches paid above it.
        If Paid <= Val(lblPamount.Text) Then lblptype.Text = "Partially Paid" : Exit Sub
        If Paid >= Val(lblPamount.Text) Then lblptype.Text = "Advance Paid" : Exit Sub
    End Sub
    Private Sub CmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSearch.Click
        SubDispense()
    End Sub

    ''' <summary>
    ''' The dis_total view is dropped and recreated on each print, and errors are swallowed, so a
    ''' missing view on drop does not stop the report. The filter uses Crystal formula syntax with
    ''' #date# literals taken from the two date pickers.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        Gs_SelectionFormula = ""
        Try
            State()
            cmd.CommandText = "drop view dis_total" : cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            State() : Sql = "create view dis_total as select Dispense_Id,Total from Dispense_Payment group by Dispense_Id,Total"
            cmd.CommandText = Sql : cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Each clause checks whether the formula is empty, so the first filter added starts it and
        ' later ones are joined with "and".
        If Gs_SelectionFormula = "" Or Gs_SelectionFormula = Nothing Then Gs_SelectionFormula = "{Dispense.Date_Created} >= #" & dtpFrom.Value.ToShortDateString & "# And {Dispense.Date_Created} <= #" & dtpTo.Value.ToShortDateString & "#" Else Gs_SelectionFormula = Gs_SelectionFormula & " And {Dispense.Date_Created} >= #" & dtpFrom.Value.ToShortDateString & "# And {Dispense.Date_Created} <= #" & dtpTo.Value.ToShortDateString & "#"

        If Sepatientid <> 0 Then
            If Gs_SelectionFormula = "" Or Gs_SelectionFormula = Nothing Then Gs_SelectionFormula = "{Dispense.Patient_Id}=" & Sepatientid Else Gs_SelectionFormula = Gs_SelectionFormula & " and {Dispense.Patient_Id}=" & Sepatientid
        End If

        ' Index 0 is the "-Select-" placeholder that LoadSEDoctor adds, so a doctor filter is
        ' added only when a real doctor is chosen.
        If Not cmbseDoctor.SelectedIndex = 0 Then
            If Gs_SelectionFormula = "" Or Gs_SelectionFormula = Nothing Then
                Gs_SelectionFormula = "{Dispense.Emp_Id}=" & GetItemData(cmbseDoctor, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {Dispense.Emp_Id}=" & GetItemData(cmbseDoctor, -1)
            End If
        End If
        Me.Cursor = Cursors.WaitCursor
        ' The group-by index picks the report type. Any index outside 0 to 3 leaves Gd_Report
        ' unchanged and shows no report.
        If cmbsegroupby.SelectedIndex = 0 Then
            Gd_Report = ReportsType.Dispense
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 1 Then
            Gd_Report = ReportsType.Despense_doctor
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 2 Then
            Gd_Report = ReportsType.Despense_patient
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 3 Then
            Gd_Report = ReportsType.Dis_product
            frmReport.Show()
        End If
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Prints the current dispense. If setup_logo is empty or "0", the standard report is shown.
    ''' Otherwise the value is opened as a file path. With several Setup rows, the last one read
    ''' wins.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReportState()
        Gs_SelectionFormula = ""
        State()
        Dim image_plan As String = ""
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        While Dr.Read
            image_plan = Dr.Item(0).ToString
        End While
        If image_plan = "0" Or image_plan = "" Then
            Gs_SelectionFormula = "{Dispense.Dispense_Id}=" & Dispense_Id
            Gd_Report = ReportsType.Dispense_Info_logo
            frmReport.Show()

        Else
            ' The whole file is read into memory. The length is cast to Integer, so a file of 2 GB
            ' or more fails with an overflow.
            Dim fs As New System.IO.FileStream(image_plan, IO.FileMode.Open, IO.FileAccess.Read)
            Dim br As New System.IO.BinaryReader(fs)
            Dim binData As Byte() = br.ReadBytes(CType(fs.Length, Integer))
            ' A one-row table "phototo" with a byte-array column "pho" holds the image. Its schema
            ' is written to Database/DSphoto.xsd, and the table is passed to the "crpttest.rpt"
            ' subreport. The local ds here hides the form's ds field.
            Dim dt As New Data.DataTable
            dt.TableName = "phototo"
            dt.Columns.Add("pho", System.Type.GetType("System.Byte[]"))
            Dim photoRow As Data.DataRow = dt.NewRow
            photoRow(0) = binData
            dt.Rows.Add(photoRow)
            br = Nothing
            fs.Close()
            fs = Nothing

            Dim ds As New DataSet
            ds.Tables.Add(dt)
            ds.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory() + "/Database/DSphoto.xsd")
            Dim rpt As New crptDespence_info
            rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds)
            Dim Conn As New CrystalDecisions.Shared.ConnectionInfo()
            Dim Tbls As CrystalDecisions.CrystalReports.Engine.Tables
            Dim Tbl As CrystalDecisions.CrystalReports.Engine.Table
            Dim TblLogonInfos As New CrystalDecisions.Shared.TableLogOnInfos()
            Dim TblLogonInfo As New CrystalDecisions.Shared.TableLogOnInfo()


            ' Only DatabaseName is set, and it is given to every main report table through its
            ' logon info.
            With Conn
                .DatabaseName = DataPath
            End With

            ' Assign the connection information to the tables of the report.
            Tbls = rpt.Database.Tables
            For Each Tbl In Tbls
                TblLogonInfo = Tbl.LogOnInfo
                TblLogonInfo.ConnectionInfo = Conn
                Tbl.ApplyLogOnInfo(TblLogonInfo)
            Next
            Dim newObjDoc As Object

            With rpt
                ' Every main table and every "Despensepay" subreport table is pointed at appPath.
                ' Errors from the subreport are swallowed, so a report without it still opens.
                For Each newObjDoc In .Database.Tables
                    newObjDoc.Location = appPath
                Next
                Dim x
                Try
                    For x = 0 To CType(rpt.OpenSubreport("Despensepay").Database.Tables.Count - 1, Integer)
                        rpt.OpenSubreport("Despensepay").Database.Tables.Item(x).Location = appPath
                    Next
                Catch ex As Exception
                End Try
            End With
            Gs_SelectionFormula = "{Dispense.Dispense_Id}=" & Dispense_Id
            Me.Cursor = Cursors.WaitCursor
            frmphotoreport.CrystalReportViewer1.ReportSource = rpt
            frmphotoreport.Text = "Sales Orders Report"
            frmphotoreport.Show()
            Me.Cursor = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds dis_tot_balance with one row per dispense and total. For example, total 500 with
    ''' payments 200 and 100 gives totpaid 300 and ss 200, and bal is the smallest stored Balance.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ReportState()
        Gs_SelectionFormula = ""
        Try
            State()
            cmd.CommandText = "Drop view dis_tot_balance"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            State()
            cmd.CommandText = "create view dis_tot_balance as select Dispense_Id,Dispense_Payment.Total,sum(Dispense_Payment.Paid) as totpaid,min(Balance) as bal,(Dispense_Payment.Total)-Sum (Dispense_Payment.Paid) as ss from Dispense_Payment group by Dispense_Id,Dispense_Payment.Total"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Gs_SelectionFormula = ""
        Gs_SelectionFormula = "{Dispense_Payment.Date_Created} >= #" & dtpFrom.Value.ToShortDateString & "# And {Dispense_Payment.Date_Created} <= #" & dtpTo.Value.ToShortDateString & "#"
        ' When cmdSave is disabled, the balance report is limited to the current Dispense_Id.
        ' Otherwise it covers all payments in the date range.
        If cmdSave.Enabled = False Then Gs_SelectionFormula = Gs_SelectionFormula & " and {Dispense.Dispense_Id}=" & Dispense_Id
        Me.Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.Dispense_Balance
        frmReport.Show()
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub LoadPatient()
    End Sub

    Private Sub loadsepatient()

    End Sub
    ''' <summary>
    ''' Lists employees whose designation is not 2 and whose id is in allEmp, with names built as
    ''' first plus last name. This entry combo also gets a "-Add New-" item, which the search combo
    ''' below lacks.
    ''' </summary>
    Private Sub LoadDoctor()
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
    End Sub

    Private Sub LoadSEDoctor()
        LoadCombo(cmbseDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & allEmp & ") order by emp_firstname", "-Select-", 0)
    End Sub

    ''' <summary>
    ''' The stock report is filtered on Stock_Date. When cmdSave is disabled and Product_Id is not
    ''' 0, it is also limited to that product.
    ''' </summary>
    Private Sub cmdPrintStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintStock.Click
        ReportState()
        Gs_SelectionFormula = ""
        Gs_SelectionFormula = "{Stock.Stock_Date} >= #" & dtpFrom.Value.ToShortDateString & "# And {Stock.Stock_Date} <= #" & dtpTo.Value.ToShortDateString & "#"
        If cmdSave.Enabled = False And Not Product_Id = 0 Then Gs_SelectionFormula = Gs_SelectionFormula & " and {Stock.Product_Id}=" & Product_Id
        Me.Cursor = Cursors.WaitCursor

        Gd_Report = ReportsType.Stock
        frmReport.Show()
        Me.Cursor = Cursors.Arrow
    End Sub

End Class
