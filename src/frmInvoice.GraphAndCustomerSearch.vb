' Supports the invoice form: text fields are upper-cased on leave, payment modes in PAYMENT_MODES
' are added and deleted, net fees, balance and payment status are recomputed, graph reports are
' launched for a date range, and a customer is searched for and picked. Most handlers share form-
' or module-level state: State() runs before the shared command cmd is used, the reader Dr is
' closed before cmd runs again, and Gs_SelectionFormula and Gd_Report are set before
' frmReport.Show(). A customer pick flows from typing in TextBox1, through SearchCustomers filling
' DataGridView1 in Panel2, to DataGridView1_CellClick setting PatId, the doctor and the
' treatments.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        PnlPay.Visible = False
    End Sub

    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        ' The Leave handlers pass each field through upper so stored text keeps one case;
        ' txtStatus_Leave has no Handles clause, so it runs only if attached with AddHandler.
        txtNotes.Text = upper(txtNotes.Text)
    End Sub

    Private Sub txtStatus_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        txtStatus.Text = upper(txtStatus.Text)
    End Sub

    Private Sub TxtSpeciality_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSpeciality.Leave
        TxtSpeciality.Text = upper(TxtSpeciality.Text)
    End Sub

    Private Sub CmbTreat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbTreat.Leave
        CmbTreat.Text = upper(CmbTreat.Text)
    End Sub

    Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Enter

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    ''' <summary>
    ''' Builds a one-row DataSet holding the clinic logo bytes, binds it to the crpttest.rpt
    ''' subreport of the invoice report and shows it filtered to the current invoice number; it has
    ''' no Handles clause.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        State()
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim logo As String = ""
        ' Each row overwrites logo, so the last setup_logo read wins; with no rows logo stays
        ' empty and the default image below is used.
        Do While Dr.Read
            logo = Dr(0).ToString
        Loop
        ' A stored value of "0" or an empty value both select Images/null.jpg under the
        ' application folder.
        If (logo = "0") Or (logo = "") Then
            logo = System.AppDomain.CurrentDomain.BaseDirectory & "/Images/null.jpg"
        End If

        ' FileMode.Open throws if the logo path does not exist, and the whole file is read in one
        ' ReadBytes call sized by the stream length.
        Dim aFileStream As New System.IO.FileStream(logo, IO.FileMode.Open, IO.FileAccess.Read)
        Dim aBinaryReader As New System.IO.BinaryReader(aFileStream)
        Dim aArrayOfByte() As Byte = aBinaryReader.ReadBytes(aFileStream.Length)
        Dim TBLphoto As New DataTable

        TBLphoto.TableName = "phototo"
        ' The column type is Byte[], so the cell holds the raw image bytes that the subreport
        ' reads from column pho of table phototo.
        TBLphoto.Columns.Add("pho", System.Type.GetType("System.Byte[]"))
        Dim TBLphotorow As DataRow
        TBLphotorow = TBLphoto.NewRow
        TBLphotorow(0) = aArrayOfByte
        TBLphoto.Rows.Add(TBLphotorow)
        aBinaryReader = Nothing : aFileStream.Close() : aFileStream = Nothing
        Dim DsPhoto As New DataSet
        DsPhoto.Tables.Add(TBLphoto)
        ' The schema is rewritten to Database/DSphoto.xsd on every run, describing the phototo
        ' table with its single pho column.
        DsPhoto.WriteXmlSchema(System.AppDomain.CurrentDomain.BaseDirectory & "/Database/DSphoto.xsd")

        Dim RptDoc As New CRT_INVOICE_BRITISH()
        RptDoc.OpenSubreport("crpttest.rpt").SetDataSource(DsPhoto)
        frmphotoreport.CrystalReportViewer1.ReportSource = RptDoc

        ' The invoice number is embedded as a quoted string literal in the Crystal selection
        ' formula before the viewer form is shown.
        Gs_SelectionFormula = "{invoices.inv_number}='" + txtinvoice.Text + "'"
        frmphotoreport.Show()

    End Sub



    Private Sub Label47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label47.Click
        pAdd.Visible = False
    End Sub

    ''' <summary>
    ''' Adds a payment mode: form validation must pass and nCurr must be non-blank (the error icon
    ''' is shown on cmbPayMode), then the row is inserted and both payment combos are reloaded so
    ''' the new mode appears in each.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim B As Boolean = True
        B = TextValidation(Me)
        If B = False Then Exit Sub

        If Trim(nCurr.Text).Equals("") Then
            Err.SetError(cmbPayMode, "Cannot leave Payment Blank !")
            Exit Sub
        Else
            Err.Clear()
        End If
        State()
        ' An open reader holds the connection, so cmd cannot run another statement until Dr is
        ' closed.
        If Not Dr.IsClosed Then
            Dr.Close()
        End If
        ' Doubling each apostrophe keeps a name such as O'Neil as one SQL literal instead of
        ' ending the string early.
        Sql = "Insert into PAYMENT_MODES(mode) values('" & Replace(Trim(nCurr.Text), "'", "''") & "')"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        cmbPayMode.Items.Clear()
        LoadCombo(cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        LoadCombo(cmbSeMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        nCurr.Text = ""


    End Sub

    ''' <summary>
    ''' Index 0 is the "-Select-" entry passed to LoadCombo, so choosing it deletes nothing.
    ''' </summary>
    Private Sub cmdDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If cmbPayMode.SelectedIndex = 0 Then Exit Sub
        State()
        If Not Dr.IsClosed Then
            Dr.Close()
        End If
        nCurr.Text = ""
        pAdd.Visible = False


        ' The delete runs only when the user presses OK; Cancel leaves the table and both combos
        ' untouched.
        If MsgBox("Are You Sure ! You want to delete this Payment mode", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            ' The id returned by GetItemData for the selected entry is concatenated as a bare
            ' number into the WHERE clause.
            Sql = "Delete * from PAYMENT_MODES where modeId = " & GetItemData(cmbPayMode, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmbPayMode.Items.Clear()
            LoadCombo(cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
            LoadCombo(cmbSeMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        End If

    End Sub

    Private Sub lAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lAdd.LinkClicked
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub


    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Report launchers set Gd_Report to pick the report, hide the go-to-page button, then show
    ''' frmReport.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Gd_Report = ReportsType.GrInvoice
        frmReport.rptViewer.ShowGotoPageButton = False
        frmReport.Show()
    End Sub

    Private Sub lk2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Gd_Report = ReportsType.GRTreatment
        frmReport.rptViewer.ShowGotoPageButton = False
        frmReport.Show()
    End Sub

    ''' <summary>
    ''' Index 1 to 3 of cmbgraph choose the doctor, speciality or payment graph, each filtered by an
    ''' inclusive dtpFrom to dtpTo range on its view's inv_date. Index 4 rebuilds
    ''' inv_treat_graph_view with the filter inside it. Any other index shows no report but still
    ''' resets cmbgraphspec.
    ''' </summary>
    Private Sub Button1_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprintgraph.Click
        Me.Cursor = Cursors.WaitCursor
        ReportState()
        gridView()
        ' Cleared first so the index 4 path, which never sets a formula, opens its report without
        ' a leftover filter.
        Gs_SelectionFormula = ""
        Dim str As String
        Dim dd, ss As Integer


        If cmbgraph.SelectedIndex = 1 Then
            cmbgraphspec.Visible = False : cmbgraphtreat.Visible = False : Label56.Visible = False : Label57.Visible = False

            ' Dates are formatted with DateFormate and wrapped in # so they are read as date
            ' literals.
            Gs_SelectionFormula = "{Inv_Doc_Graph_View.inv_date} >= #" & Format(dtpFrom.Value, DateFormate) & "# and {Inv_Doc_Graph_View.inv_date} <= #" & Format(dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_Doc_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()
        ElseIf cmbgraph.SelectedIndex = 2 Then
            Gs_SelectionFormula = "{Inv_spec_Graph_View.inv_date} >= #" & Format(dtpFrom.Value, DateFormate) & "# and {Inv_spec_Graph_View.inv_date} <= #" & Format(dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_spec_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()
        ElseIf cmbgraph.SelectedIndex = 3 Then
            Gs_SelectionFormula = "{Inv_Pay_Graph_View.inv_date} >= #" & Format(dtpFrom.Value, DateFormate) & "# and {Inv_Pay_Graph_View.inv_date} <= #" & Format(dtpTo.Value, DateFormate) & "#"
            Gd_Report = ReportsType.Inv_pay_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()
        ElseIf cmbgraph.SelectedIndex = 4 Then
            ' Choice 4 needs both a speciality and a treatment; each missing one shows an error
            ' icon and restores the normal cursor before leaving.
            If cmbgraphspec.SelectedIndex = 0 Then
                Err.SetError(cmbgraphspec, "Please Select One")
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                Err.Clear()
            End If
            If cmbSearTreatment.SelectedIndex = 0 Then
                Err.SetError(cmbSearTreatment, "Please Select One")
                Me.Cursor = Cursors.Default
                Exit Sub
            Else
                Err.Clear()
            End If
            State()
            ' The view must already exist for this drop to succeed, because it is recreated right
            ' after with the new filter.
            Sql = "drop view inv_treat_graph_view "
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            dd = GetItemData(cmbgraphspec, -1)
            ss = GetItemData(cmbSearTreatment, -1)

            ' The speciality id, treatment id and date range are written into the view itself, so
            ' the Inv_treat_Graph report receives no selection formula.
            str = "where DEPARTMENTS.deptId=" & dd & " and inv_treatments.inv_treatid=" & ss & " and Cl_Inv_View.inv_date >= #" & Format(dtpFrom.Value, DateFormate) & "# and Cl_Inv_View.inv_date <= #" & Format(dtpTo.Value, DateFormate) & "#"
            ' Paid adds patient and insurance payments, Ds renders the month and year such as
            ' "3/2024", and rows are grouped per speciality, treatment and invoice date.
            Sql = "create view inv_treat_graph_view as SELECT Sum(Cl_Inv_View.inv_amount) AS TotalAmount,( Sum(Cl_Inv_View.SumOfinv_pay_pat)  + Sum(Cl_Inv_View.SumOfinv_pay_ins) ) AS Paid,DEPARTMENTS.deptId, DEPARTMENTS.dept_name AS Speciality,inv_treatments.inv_treatid,Cl_Inv_View.inv_date,Month(Cl_Inv_View.inv_date)& '/' & year(Cl_Inv_View.inv_date) as Ds,Sum(Cl_Inv_View.Balance) AS Unpaid FROM (((Cl_Inv_View INNER JOIN Invoices ON Cl_Inv_View.inv_id = Invoices.inv_id) INNER JOIN EMPLOYEES ON Invoices.inv_doctorid = EMPLOYEES.empId) INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept=DEPARTMENTS.deptId)INNER JOIN inv_treatments on inv_treatments.inv_id= Invoices.inv_id " & str & " GROUP BY DEPARTMENTS.deptId, DEPARTMENTS.dept_name,inv_treatments.inv_treatid,Cl_Inv_View.inv_date"

            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Gd_Report = ReportsType.Inv_treat_Graph
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()

        End If
        ' cmbgraphspec returns to its placeholder after every run, which also triggers the full
        ' treatment reload in cmbgraphspec_SelectedIndexChanged.
        cmbgraphspec.SelectedIndex = 0

        gridView()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' The speciality picker and its label are shown only for graph choice 4, the only path that
    ''' reads cmbgraphspec.
    ''' </summary>
    Private Sub cmbgraph_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgraph.SelectedIndexChanged
        If cmbgraph.SelectedIndex = 4 Then
            cmbgraphspec.Visible = True : Label56.Visible = True

        Else
            cmbgraphspec.Visible = False : Label56.Visible = False
        End If
    End Sub

    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub

    ''' <summary>
    ''' Same as the link delete, but it reloads only cmbPayMode after the delete.
    ''' </summary>
    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        If cmbPayMode.SelectedIndex = 0 Then Exit Sub
        State()
        If Not Dr.IsClosed Then
            Dr.Close()
        End If
        nCurr.Text = ""
        pAdd.Visible = False


        If MsgBox("Are You Sure ! You want to delete this Payment mode", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            Sql = "Delete * from PAYMENT_MODES where modeId = " & GetItemData(cmbPayMode, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            cmbPayMode.Items.Clear()
            LoadCombo(cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        End If
    End Sub

    ''' <summary>
    ''' Copies the balance into txtBalance and derives a status from it against txtNetFees; Val
    ''' reads the leading number, so non-numeric text counts as 0.
    ''' </summary>
    Private Sub TxtBalanceB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBalanceB.TextChanged
        Try
            txtBalance.Text = TxtBalanceB.Text


            Dim balance As Double = Val(txtBalance.Text)

            ' Order matters: zero is tested before equality, so a zero balance on a zero net reads
            ' Paid, not Unpaid. With net 100, a balance of 100 reads Unpaid, 40 reads Partially
            ' Paid, and -10 reads Advance Paid.
            If balance = 0 Then
                txtStatus.Text = "Paid"
            ElseIf balance = (Val(txtNetFees.Text)) Then
                txtStatus.Text = "Unpaid"
            ElseIf balance < 0 Then
                txtStatus.Text = "Advance Paid"
            ElseIf (balance <= (Val(txtNetFees.Text))) Then
                txtStatus.Text = "Partially Paid"
            ElseIf (balance >= (Val(txtNetFees.Text))) Then
                txtStatus.Text = "Advance Paid"
            End If


        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbSearTreatment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearTreatment.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Skipped while OnLoadMe is True. The placeholder reloads every treatment; a chosen speciality
    ''' loads only treatments linked to it through Treate_Spec.
    ''' </summary>
    Private Sub cmbgraphspec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbgraphspec.SelectedIndexChanged
        If OnLoadMe = True Then Exit Sub
        Err.Clear()
        If cmbgraphspec.SelectedIndex = 0 Then
            ' The name shown is treat_name when Charge_Id is 0, otherwise the linked product's
            ' Item_Name from the LEFT JOIN.
            LoadCombo(cmbSearTreatment, "Treatments", "SELECT Treatments.treatId AS code,  IIF( Treatments.Charge_Id=0,Treatments.treat_name, Products.Item_Name) AS name FROM Treatments LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id ORDER BY Treatments.treat_name", "-Select-", 0)
        Else
            ' GROUP BY keeps one entry per treatment even when Treate_Spec links it to the
            ' speciality more than once.
            LoadCombo(cmbSearTreatment, "Treatments", "SELECT Treatments.treatId AS code, IIF( Treatments.Charge_Id=0,Treatments.treat_name, Products.Item_Name) AS name FROM (Treate_Spec INNER JOIN Treatments ON Treate_Spec.Treate_Id = Treatments.treatId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id where spec_id=" & GetItemData(cmbgraphspec, -1) & " GROUP BY Treatments.treatId,IIF( Treatments.Charge_Id=0,Treatments.treat_name, Products.Item_Name) ORDER BY IIF( Treatments.Charge_Id=0,Treatments.treat_name, Products.Item_Name) ", "-Select-", 0)
        End If

    End Sub


    ''' <summary>
    ''' Recomputes net fees, balance and status whenever fees, discount or paid change. Example:
    ''' fees 200 and discount 10 give 20 off and 180; PublicTax1 5 adds 9 for 189. With PublicTax2
    ''' 2, type 0 taxes 180 for 3.6, net 192.6, while any other type taxes 189 for 3.78.
    ''' </summary>
    Private Sub txtFees_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFees.TextChanged, txtDiscount.TextChanged, txtPaid.TextChanged

        ' A discount over 100 percent shows a message, sends a backspace to remove the last typed
        ' character, and returns focus to the discount box.
        If Val(txtDiscount.Text) > 100 Then
            MsgBox("You are not authorised to give the discount more than 100%", vbCritical, Clinic)
            SendKeys.Send("{backspace}")
            txtDiscount.Focus()
            Exit Sub
        End If
        ' Assigning Text re-raises this handler when checkDouble changes the value, so the
        ' calculation can run again on the normalised text.
        txtDiscount.Text = checkDouble(txtDiscount.Text)
        txtPaid.Text = checkDouble(txtPaid.Text)
        Dim net As Double
        Dim paid As Double
        Dim a1 As Double
        Dim a2 As Double
        Dim Tot As Double
        Dim TaxesTotal As Double
        ' Empty text counts as 0; other text is converted to Double implicitly and throws if it is
        ' not numeric.
        Dim Fees As Double = IIf(txtFees.Text = "", 0, txtFees.Text)
        Dim dis As Double = IIf(txtDiscount.Text = "", 0, txtDiscount.Text)
        dis = Fees * (dis / 100)
        a1 = (Fees - dis)
        a2 = a1 * (PublicTax1 / 100)
        Tot = a1 + a2

        If PublicTaxType = 0 Then
            TaxesTotal = (a1 * (PublicTax2 / 100))
        Else
            TaxesTotal = (Tot * (PublicTax2 / 100))
        End If

        ' The two tax amounts are kept in form-level fields, and net is rounded to two decimals
        ' before display.
        Tax1Val = a2
        Tax2Val = TaxesTotal
        net = System.Math.Round((a1 + a2 + TaxesTotal), 2)
        txtNetFees.Text = net
        paid = IIf(txtPaid.Text = "", 0, txtPaid.Text)
        ' Balance is net minus paid, so paying more than net gives a negative balance.
        txtBalance.Text = (net - paid)
        Balance = txtBalance.Text

        ' The first case expression evaluates to 0, so any zero payment reads Unpaid before the
        ' Paid test. With net 192.6, paying 100 gives Partially Paid and a balance of 92.6.
        Select Case paid
            Case (0 And (net = 0))
                txtStatus.Text = "Unpaid"
            Case (net)
                txtStatus.Text = "Paid"
            Case Is < net
                txtStatus.Text = "Partially Paid"
            Case Is > net
                txtStatus.Text = "Advance Paid"
        End Select


    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Panel2.Visible = False
    End Sub

    Private Sub TextBox1_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        SearchCustomers()


    End Sub
    ''' <summary>
    ''' Blank search text resets patientid and PatId to 0 and leaves the grid as it is. Numeric text
    ''' is treated as a mobile search through the N flag passed to PatientSearch, with the cmbpn and
    ''' cmbrec choices.
    ''' </summary>
    Private Sub SearchCustomers()
        Dim N As Boolean = False
        Try
            If Trim(TextBox1.Text) = "" Then
                patientid = 0
                PatId = patientid
                Exit Sub
            End If
            N = IsNumeric(Trim(TextBox1.Text))


            DataGridView1.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(TextBox1.Text))

            ' The returned table must have at least eight columns; only the name in column 1 and
            ' the mobile in column 4 stay visible.
            With DataGridView1
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        DataGridView1.Visible = True
        Panel2.Visible = True
        PictureBox2.Visible = True
    End Sub

    ''' <summary>
    ''' Builds a prefix filter from TextBox1 (mobile for numeric text, first or last name
    ''' otherwise), limited to patients whose doctor is in allEmp, and binds the result to
    ''' DataGridView1.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim str As String = ""

        If N = True Then
            If Trim(TextBox1.Text) <> "" Then
                If str = "" Then
                    ' For example, "050" becomes patient_mobile like '050%', which matches every
                    ' mobile starting with 050.
                    str = "(patient_Details.patient_mobile like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"

                Else
                    str = " and (patient_Details.patient_mobile like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"

                End If
            End If
        Else
            If Trim(TextBox1.Text) <> "" Then
                If str = "" Then

                    str = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    str = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"

                End If

            End If
        End If
        State()


        ' Clearing all tables in the shared ds lets Fill create PATIENT_DETAILS again without
        ' appending to old rows.
        ds.Tables.Clear()
        ' A person's Owner joins first, middle and last name, while a company (Pet_Owner_SP not 0)
        ' shows only patient_firstname.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"

        If str <> "" Then
            Sql = Sql & " where (" & str & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        DataGridView1.DataSource = ds.Tables("PATIENT_DETAILS")

        With DataGridView1
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With


    End Sub
    ''' <summary>
    ''' Takes the clicked row's id and name, loads the patient's doctor into cmbDoctor, then loads
    ''' treatments; any error, including no matching patient, ends the handler silently.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick


        Try

            With DataGridView1
                Dim r As Integer = .CurrentCell.RowIndex
                patientid = .Rows(r).Cells(0).Value
                ' Setting TextBox1.Text runs SearchCustomers again, which shows Panel2, so Panel2
                ' is hidden only after this assignment.
                TextBox1.Text = .Rows(r).Cells(1).Value.ToString
                cmdSave.Enabled = True

            End With
            Panel2.Visible = False
10:         PatId = patientid
            ' The previous reader must be closed before cmd opens a new one for the doctor lookup.
            If Not Dr.IsClosed Then Dr.Close()



            State()
            Dim str As String = "SELECT PATIENT_DETAILS.patientId, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS DocName, PATIENT_DETAILS.patient_insurance_no, Patient_Insurances.Ins_name, groubs.groub_name+' ('+group_Type.cat_name+')' AS GName, PATIENT_DETAILS.patient_insurance, PATIENT_DETAILS.patient_group" & _
            " FROM (((PATIENT_DETAILS INNER JOIN EMPLOYEES ON PATIENT_DETAILS.patient_doctor = EMPLOYEES.empId) LEFT JOIN Patient_Insurances ON PATIENT_DETAILS.patient_insurance = Patient_Insurances.InsId) LEFT JOIN groubs ON PATIENT_DETAILS.patient_group = groubs.groub_id) LEFT JOIN group_Type ON groubs.groub_categ = group_Type.cat_id where PATIENT_DETAILS.patientId=" & PatId
            cmd.CommandType = CommandType.Text
            cmd.CommandText = str
            Dr = cmd.ExecuteReader
            ' Read is not checked, so when no row matches, reading DocName throws and the Catch
            ' leaves cmbDoctor unchanged.
            Dr.Read()

            Dim doc As String = Dr("DocName")
            cmbDoctor.Text = doc

            LoadOthers = 1
            LoadTreatment()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Panel1.Visible = False

    End Sub

    ''' <summary>
    ''' Each change in TextBox2 reruns the search-group customer search.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        SearchCustomersOfSearchGroup()
    End Sub
End Class
