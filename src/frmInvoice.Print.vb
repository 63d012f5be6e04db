' Prints invoice data through Crystal Reports in three ways: a grouped listing chosen by a combo
' index, a single invoice, receipt or quotation, and a balance report filtered by the search
' controls. Each print path sets the shared values Gs_SelectionFormula and, where used, Gd_Report
' before showing frmReport. The single-document path first reads the logo setting from Setup and,
' when a logo file is configured, embeds its bytes into a dataset for the report's logo subreport
' and shows the result in frmphotoreport. ShowBalance toggles a payments panel and fills it with
' every payment recorded against the current patient's invoices.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the grouping combo's index to a report type; indexes 0 through 8 each choose one type,
    ''' and any other index, including -1 when nothing is selected, shows no report but still
    ''' restores the cursor.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Me.Cursor = Cursors.WaitCursor
        ReportState()
        'Setformula

        Gs_SelectionFormula = Nothing
        If cmbsegroupby.SelectedIndex = 0 Then
            Gd_Report = ReportsType.Invoices
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 1 Then
            Gd_Report = ReportsType.invoices_patient
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 2 Then
            Gd_Report = ReportsType.invoice_dtreatment
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 3 Then
            Gd_Report = ReportsType.invoice_doctor
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 4 Then
            Gd_Report = ReportsType.invoices_pay
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 5 Then
            Gd_Report = ReportsType.invoices_type
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 6 Then
            Gd_Report = ReportsType.invoices_status
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 7 Then
            Gd_Report = ReportsType.invoice_insurance
            frmReport.Show()
        ElseIf cmbsegroupby.SelectedIndex = 8 Then
            Gd_Report = ReportsType.invoice_provider
            frmReport.Show()
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The button's caption decides the document type: "Print Invoice" filters inv_inv to 0, "Print
    ''' Quotation" filters to 1, and "Print Receipt" to 2. A caption matching none of these sets no
    ''' formula.
    ''' </summary>
    Private Sub cmdPrintInvo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintInvo.Click
        Me.Cursor = Cursors.WaitCursor
        ReportState()
        Gs_SelectionFormula = "'"
        State()
        ' Each row overwrites logo, so with several Setup rows the last one read wins; with no
        ' rows logo stays empty and the plain logo report is used.
        sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = sql
        Dr = cmd.ExecuteReader
        Dim i As Object, logo As String = ""
        While Dr.Read
            logo = Dr(0).ToString
            ' Only this one stored relative path is made absolute against the application base
            ' directory; any other value is opened exactly as stored.
            If logo = "Images/GaldeRix Logo small.jpg" Then
                logo = System.AppDomain.CurrentDomain.BaseDirectory & "/" & logo
            End If
        End While

        ' A stored "0" or an empty value means no logo file, so the report is shown through
        ' frmReport without building the image dataset.
        If logo = "0" Or logo = "" Then
            Select Case Me.cmdPrintInvo.Text
                Case "Print Invoice"
                    Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=0"
                    Gd_Report = ReportsType.INVOICE_BRITISH_logo
                    frmReport.Show()
                Case "Print Receipt"
                    Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=02"
                    Gd_Report = ReportsType.INVOICE_BRITISH_logo
                    frmReport.Show()
                Case "Print Qoutation"
                    Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=1"
                    Gd_Report = ReportsType.Qoutation_BRITISH_logo
                    frmReport.Show()
            End Select
        Else
            ' Any failure in this block, such as a missing logo file or an error while preparing
            ' the report, falls through to the catch below, which warns and prints without the
            ' embedded image.
            Try
                Dim stream As System.IO.FileStream = _
                New System.IO.FileStream(logo, IO.FileMode.Open, _
              IO.FileAccess.Read)
                Dim reader As System.IO.BinaryReader = _
                   New System.IO.BinaryReader(stream)
                ' Reads the whole file at once; the Integer conversion throws for files of 2 GB or
                ' more, which also sends control to the fallback.
                Dim photo As Byte() = reader.ReadBytes( _
                   CType(stream.Length, Integer))

                ' A one-row, one-column table holding the image bytes, in the shape the logo
                ' subreport is bound to below.
                Dim dt As New DataTable
                With dt
                    .TableName = "phototo"
                    .Columns.Add("pho", System.Type.GetType("System.Byte[]"))
                End With
                Dim row As DataRow
                row = dt.NewRow
                row(0) = photo

                dt.Rows.Add(row)

                'Close the reader and stream.
                reader = Nothing
                stream.Close()
                stream = Nothing
                Dim ds As New DataSet

                ds.Tables.Add(dt)

                ' Writes the dataset's schema to the Database folder under the application
                ' directory; this throws if that folder is missing, which also triggers the
                ' fallback.
                ds.WriteXmlSchema(System.AppDomain.CurrentDomain.BaseDirectory & "/Database/" & "DSphoto.xsd")
                Select Case Me.cmdPrintInvo.Text
                    Case "Print Invoice"
                        Dim CRT_INVOICE_BRITISH As New CRT_INVOICE_BRITISH
                        ' Binds the image dataset to the logo subreport before the main tables are
                        ' pointed at the database.
                        CRT_INVOICE_BRITISH.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                        Dim myConnectionInfo As New ConnectionInfo()
                        Dim myTableLogonInfos As New TableLogOnInfos
                        Dim myTableLogonInfo As New TableLogOnInfo
                        ' Only DatabaseName is set, to DataPath; each table keeps the rest of its
                        ' existing logon info, because the loop below copies it and swaps in this
                        ' connection.
                        With myConnectionInfo
                            .DatabaseName = DataPath
                        End With
                        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables = CRT_INVOICE_BRITISH.Database.Tables
                        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
                        For Each myTable In myTables
                            myTableLogonInfo = myTable.LogOnInfo
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next
                        With CRT_INVOICE_BRITISH
                            ' Points every main-report table at appPath after applying the logon
                            ' info.
                            For Each i In .Database.Tables
                                i.Location = appPath
                            Next
                            ' Errors here are swallowed, so a report whose payment subreport
                            ' cannot be opened or relocated still prints.
                            Try
                                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count - 1
                                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                                Next
                            Catch ex As Exception

                            End Try
                        End With
                        ' Set after the report object is prepared; this invoice case uses inv_inv
                        ' 0.
                        Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=0"
                        Me.Cursor = Cursors.WaitCursor
                        frmphotoreport.CrystalReportViewer1.ReportSource = CRT_INVOICE_BRITISH
                        frmphotoreport.Text = "Invoice Report"
                    ' Same preparation as the invoice case; only the inv_inv value 2 and the
                    ' window title differ.
                    Case "Print Receipt"

                        Dim CRT_INVOICE_BRITISH As New CRT_INVOICE_BRITISH
                        CRT_INVOICE_BRITISH.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                        Dim myConnectionInfo As New ConnectionInfo()
                        Dim myTableLogonInfos As New TableLogOnInfos
                        Dim myTableLogonInfo As New TableLogOnInfo
                        With myConnectionInfo
                            .DatabaseName = DataPath
                        End With
                        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables = CRT_INVOICE_BRITISH.Database.Tables
                        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
                        For Each myTable In myTables
                            myTableLogonInfo = myTable.LogOnInfo
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next
                        With CRT_INVOICE_BRITISH
                            For Each i In .Database.Tables
                                i.Location = appPath
                            Next
                            Try
                                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count - 1
                                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                                Next
                            Catch ex As Exception

                            End Try
                        End With
                        Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=2"
                        Me.Cursor = Cursors.WaitCursor
                        frmphotoreport.CrystalReportViewer1.ReportSource = CRT_INVOICE_BRITISH
                        frmphotoreport.Text = "Reciept Report"
                    ' Uses the quotation report class instead, with inv_inv 1; the table setup is
                    ' the same.
                    Case "Print Qoutation"
                        Dim CRT_Qoutation_BRITISH As New CRT_Qoutation_BRITISH
                        CRT_Qoutation_BRITISH.OpenSubreport("crpttest.rpt").SetDataSource(ds)
                        Dim myConnectionInfo As New ConnectionInfo()
                        Dim myTableLogonInfos As New TableLogOnInfos
                        Dim myTableLogonInfo As New TableLogOnInfo
                        With myConnectionInfo
                            .DatabaseName = DataPath
                        End With
                        Dim myTables As CrystalDecisions.CrystalReports.Engine.Tables = CRT_Qoutation_BRITISH.Database.Tables
                        Dim myTable As CrystalDecisions.CrystalReports.Engine.Table
                        For Each myTable In myTables
                            myTableLogonInfo = myTable.LogOnInfo
                            myTableLogonInfo.ConnectionInfo = myConnectionInfo
                            myTable.ApplyLogOnInfo(myTableLogonInfo)
                        Next
                        With CRT_Qoutation_BRITISH
                            For Each i In .Database.Tables
                                i.Location = appPath
                            Next
                            Try
                                For i = 0 To .OpenSubreport("ctr_payment").Database.Tables.Count - 1
                                    .OpenSubreport("ctr_payment").Database.Tables.Item(i).Location = appPath
                                Next
                            Catch ex As Exception

                            End Try
                        End With
                        Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=1"
                        Me.Cursor = Cursors.WaitCursor
                        frmphotoreport.CrystalReportViewer1.ReportSource = CRT_Qoutation_BRITISH
                        frmphotoreport.Text = "Quatation Report"
                End Select
                ' Called after the Select Case even if the caption matched no case, in which case
                ' the viewer keeps whatever source it had before.
                frmphotoreport.Show()
            Catch ex As Exception
                ' The fallback repeats the no-logo branch above, choosing the report type and
                ' inv_inv value from the same caption mapping.
                MsgBox("Logo not found in the path!", MsgBoxStyle.Critical, Clinic)
                Select Case Me.cmdPrintInvo.Text
                    Case "Print Invoice"
                        Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=0"
                        Gd_Report = ReportsType.INVOICE_BRITISH_logo
                        frmReport.Show()
                    Case "Print Receipt"
                        Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=2"
                        Gd_Report = ReportsType.INVOICE_BRITISH_logo
                        frmReport.Show()
                    Case "Print Qoutation"
                        Gs_SelectionFormula = "{invoices.inv_number}='" + FormulaString(Me.txtinvoice.Text) + "' and {invoices.inv_inv}=1"
                        Gd_Report = ReportsType.Qoutation_BRITISH_logo
                        frmReport.Show()
                End Select

            End Try
            Me.Cursor = Cursors.Default
        End If

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds a Crystal selection formula from the search controls: a date range, then one " and
    ''' ..." clause for each active filter, and shows the balance report with it.
    ''' </summary>
    Private Sub cmdPriBala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriBala.Click
        Me.Cursor = Cursors.WaitCursor

        ReportState()
        'Setformula
        Gs_SelectionFormula = ""
        Dim Selection_Formula As Object
        ' Starts as Nothing, which VB concatenation treats as an empty string, so the first
        ' appended clause needs no special case.
        Dim NoneSelected As String
        ' Selection_Formula is never assigned, so it compares equal to "" and the patient clause
        ' is appended to NoneSelected.
        If Sepatientid <> Nothing Then
            If Selection_Formula = "" Then
                NoneSelected = NoneSelected + " and {invoices.inv_patientid}=" & Sepatientid
            Else
                Selection_Formula = Selection_Formula & " AND " & "inv_patientid=" & Sepatientid
            End If
        End If

        ' Each search combo adds a filter only when its index is above 0; index 0 or no selection
        ' adds nothing. GetItemData supplies the numeric id used in the clause.
        If cmbSeDoctor.SelectedIndex > 0 Then
            NoneSelected = NoneSelected + " and {invoices.inv_doctorid}=" & GetItemData(cmbSeDoctor, -1)
        End If
        If cmbSearTreatment.SelectedIndex > 0 Then
            NoneSelected = NoneSelected + " and {inv_treatments.inv_treatid}=" & GetItemData(cmbSearTreatment, -1)
        End If
        If cmbSearInsurance.SelectedIndex > 0 Then
            NoneSelected = NoneSelected + " and {invoices.inv_insid}=" & GetItemData(cmbSearInsurance, -1)
        End If
        If cmbSeMode.SelectedIndex > 0 Then
            NoneSelected = NoneSelected + " and {invoices.inv_modeid}=" & GetItemData(cmbSeMode, -1)
        End If
        If cmbSeStatus.SelectedIndex > 0 Then
            NoneSelected = NoneSelected + " and {invoices.inv_status}=" & GetItemData(cmbSeStatus, -1)
        End If
        If cmbSeMade.SelectedIndex > 0 Then
            NoneSelected = NoneSelected + " and {invoices.inv_madeby}=" & GetItemData(cmbSeMade, -1)
        End If
        ' With Save disabled, the report is limited to the invoice number in the text box, quoted
        ' through FormulaString.
        If Me.cmdSave.Enabled = False Then
            NoneSelected = NoneSelected + " and {invoices.inv_number}='" + FormulaString(txtinvoice.Text) + "'"
        End If


        ' The document-type filter applies only while Edit is enabled; cmbScrType index 0, 1 and 2
        ' map to inv_inv 0, 1 and 2, and any other index adds no type clause.
        If Me.cmdEdit.Enabled = True Then
            Select Case Me.cmbScrType.SelectedIndex
                Case 0
                    NoneSelected = NoneSelected + " and {invoices.inv_inv}=0"

                Case 1
                    NoneSelected = NoneSelected + " and {invoices.inv_inv}=1"

                Case 2
                    NoneSelected = NoneSelected + " and {invoices.inv_inv}=2"

            End Select
        End If

        ' Dates go into Crystal date literals as day/month/year. Example: a doctor with id 3 and
        ' no other filters gives "{invoices.inv_date}>=#from# and {invoices.inv_date}<=#to# and
        ' {invoices.inv_doctorid}=3".
        Gs_SelectionFormula = "{invoices.inv_date}>=#" + Format$(dtpFrom.Value, "dd/MM/yyy") + "# and {invoices.inv_date}<=#" + Format$(dtpTo.Value, "dd/MM/yyy") + "# " + NoneSelected
        Gd_Report = ReportsType.PBalance
        frmReport.Show()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a quoted formula literal; "A'12" becomes
    ''' "A''12", and Nothing becomes "".
    ''' </summary>
    Private Shared Function FormulaString(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Works as a toggle: a visible panel is hidden and the method returns. A hidden panel is
    ''' placed beside GroupBox2, shown, and refilled with the patient's payments.
    ''' </summary>
    Private Sub ShowBalance()
        If patientid = Nothing Then
            Exit Sub
        End If
        If PnlPay.Visible = True Then
            PnlPay.Visible = False
            Exit Sub
        End If
        Dim p As System.Drawing.Point, s As String, i As Object
        ' Places the panel 28 pixels to the right of GroupBox2's left edge, at the same height.
        p.X = GroupBox2.Location.X + 28
        p.Y = GroupBox2.Location.Y
        PnlPay.Location = p
        PnlPay.Visible = True

        If patientid = Nothing Then
            Exit Sub
        End If
        ' Drops the previous "Paid" table so that Fill creates it fresh instead of adding rows to
        ' the last patient's data.
        If ds.Tables.Contains("Paid") Then
            ds.Tables.Remove("Paid")
        End If
        State()
        ' Collects the ids of every invoice for this patient; the reader is closed before the
        ' command is used again.
        sql = "Select * from Invoices where inv_patientid=" & patientid & ""
        cmd.CommandText = sql
        Dr = cmd.ExecuteReader
        Dim lstargs As New ArrayList
        While Dr.Read
            lstargs.Add(Dr.Item("inv_id"))
        End While
        Dr.Close()
        ' Builds an IN list from the ids: ids 5 and 9 give "(5,9)", with the trailing comma
        ' trimmed.
        s = "("
        For i = 0 To lstargs.Count - 1
            s = s & lstargs(i) & ","
        Next i
        If s.EndsWith(",") Then s = s.Substring(0, s.Length - 1)
        s = s + ")"
        ' A patient with no invoices would give "()", which is not valid SQL; "(0)" keeps the
        ' query valid.
        If s = "()" Then s = "(0)"
        sql = "SELECT * from inv_payments where inv_id in " + s
        cmd.CommandText = sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "Paid")
        GrdPay.DataSource = ds.Tables("Paid")
        GrdPay.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        ' Columns are addressed by position, so this layout depends on the column order of
        ' inv_payments: 2 to 4 show date, notes and paid amount, and the rest stay hidden.
        With GrdPay
            .Columns.Item(0).Visible = False
            .Columns.Item(1).Visible = False
            .Columns.Item(2).HeaderText = "Date"
            .Columns.Item(2).DefaultCellStyle.Format = "D"
            .Columns.Item(3).HeaderText = "Notes"
            .Columns.Item(4).HeaderText = "Paid"
            .Columns.Item(5).HeaderText = "Ins Paid"
            .Columns.Item(5).Visible = False
            .Columns.Item(6).Visible = False
            .Columns.Item(7).Visible = False
            .Columns.Item(8).Visible = False
            .Columns.Item(9).Visible = False
        End With

        State()
        ' Refills the invoice combo with this patient's invoices plus an "-All-" entry, then
        ' selects the entry matching inv_ID.
        LoadCombo(cmbpinvoice, "Invoices", "SELECT Invoices.inv_id AS Code, Invoices.inv_number AS Name FROM Invoices  where inv_patientid=" & patientid, "-All-", 0)
        SelectCombo(Me.cmbpinvoice, inv_ID, "")
    End Sub

    End Class
