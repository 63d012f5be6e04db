' Prepares the invoice form when it opens and rebuilds its treatment list on demand. The load
' handler colors the buttons, fills the lookup combo boxes from SQL queries, reads the invoice
' numbering mode and prefix from the setup table and resets the combo selections. LoadTreatment
' refills CmbTreat and three parallel price and id lists, filtered by charge type and speciality.
' LoadOthers links the two: the load handler holds it at 0 while it runs and sets it to 1 near its
' end, and only then does LoadTreatment query anything. Both routines share the cmd command and
' the Dr reader.
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub frmInvoice_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every way the form can close, including cmdClose_Click, since Me.Close raises
        ' FormClosed.
        Normalizeall()
    End Sub
    '-------------------------------------------
    Private Sub frmInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = cmd_close
        cmdDelete.BackColor = cmd_delete
        CmdSearch.BackColor = cmd_search
        cmdPriBala.BackColor = cmd_print
        cmdPrintInvo.BackColor = cmd_print
        cmdPrint.BackColor = cmd_print
        cmdprintgraph.BackColor = cmd_print
        cmdPrintInvo.Enabled = False
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        ' With LoadOthers at 0, any LoadTreatment call made while the combos below are being
        ' filled does nothing.
        LoadOthers = 0
        ' A patient whose Pet_Owner_SP is 0 is listed as first name, middle initial and last name;
        ' any other value shows the first name only. The list is limited to patients whose doctor
        ' appears in All_Doctors, which is pasted into the IN clause.
        LoadCombo(cmbSePatient2, "PATIENT_DETAILS", "SELECT PATIENT_DETAILS.patientId as code, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS name FROM PATIENT_DETAILS where patient_doctor in (" & All_Doctors & ") order by patient_firstname", "-Select-", 0)
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
        LoadCombo(cmbSearTreatment, "Treatments", "SELECT Treatments.treatId AS code,  IIF( Treatments.Charge_Id=0,Treatments.treat_name, Products.Item_Name) AS name FROM Treatments LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id ORDER BY Treatments.treat_name", "-Select-", 0)
        LoadComboAdd(cmbMadeBy, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSeMade, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES order by emp_firstname", "-Select-", 0)
        LoadCombo(cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        LoadCombo(cmbSeMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES ", "-Select-", 0)
        LoadCombo(cmbSeStatus, "payment_status", "select payment_statusid as code,payment_status as name from payment_status order by payment_status", "All", 0)
        LoadCombo(cmbgraphspec, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0)
        LoadCombo(cmbgraphtreat, "Treatments", "select treatId as code,treat_name as name from Treatments order by treat_name", "-Select-", 0)
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader()
        Dr.Read()
        ' Read is called before HasRows is checked. If setup has no row, numbering falls back to
        ' FileNoNone with an empty prefix, so the steps below still get values.
        If Dr.HasRows Then
            Gd_Invoice_File_No = Dr.Item("setup_invoice_file_no")
            Gs_Invoice_File_Prefix = Dr.Item("setup_invoice_file_prefix")
        Else
            Gd_Invoice_File_No = FileNoType.FileNoNone
            Gs_Invoice_File_Prefix = ""
        End If
        ' The invoice number box can be edited only in manual numbering mode. In every other mode
        ' it shows the generated number as read-only.
        txtinvoice.Enabled = (Gd_Invoice_File_No = FileNoType.FileNoManual)
        ' The number comes from Gfn_GenerateFileNo, using the invoices table's inv_number column
        ' and the mode and prefix read just above.
        txtinvoice.Text = Gfn_GenerateFileNo("invoices", "inv_number", Gd_Invoice_File_No, Gs_Invoice_File_Prefix)
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        DropTemp()
        cmbSeType.Items.Clear()
        cmbSeType.Items.Add("-Select-")
        cmbSeType.Items.Add("Invoice")
        cmbSeType.Items.Add("Quotation")
        cmbSeType.Items.Add("Reciept")
        cmbSeType.SelectedIndex = 0
        cmbgraph.SelectedIndex = 0

        gridView()
        cmbMadeBy.Text = Employer
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

        cmbScrType.Items.Clear()
        cmbScrType.Items.Add("Invoice")
        cmbScrType.Items.Add("Quotation")
        cmbScrType.Items.Add("Reciept")
        cmbScrType.SelectedIndex = 0
        LoadGredT()
        OnLoadMe = False
        dtpDate.Value = Date.Today
        ApplyFormat(dtpDate)
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        ' From here on LoadTreatment runs its queries, so this line has to come after all the
        ' combo loads above.
        LoadOthers = 1
        CmbCharge.SelectedIndex = 0
        cmbsegroupby.SelectedIndex = 0
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
        ComboBox1.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
    End Sub
    '-------------------------------------------

    Private Sub LoadTreatment()
        ' Any exception ends the method silently, and the price and id lists stay as far as they
        ' had been filled.
        Try
            Dim c As Integer
            ' This does nothing until the form load has finished.
            If LoadOthers <> 0 Then
                State()
                Dim strw As String = ""
                If CmbCharge.SelectedIndex <> 0 Then
                    ' Index 0 means no charge filter. Any other index maps to the Charge_Id one
                    ' lower; for example, index 2 filters on Charge_Id = 1.
                    strw = " where Charge_Id = " & CmbCharge.SelectedIndex - 1
                End If
                If Trim(TxtSpeciality.Text) <> "" Then
                    If strw = "" Then
                        ' Single quotes are doubled before the text goes into the SQL literal, so
                        ' O'Neil becomes O''Neil.
                        strw = " where  DEPARTMENTS.dept_name ='" & Replace(Trim(TxtSpeciality.Text), "'", "''") & "'"
                    Else
                        strw = strw & " and  DEPARTMENTS.dept_name ='" & Replace(Trim(TxtSpeciality.Text), "'", "''") & "'"
                    End If
                    ' A speciality filter needs the Treate_Spec and DEPARTMENTS joins. Because
                    ' they are inner joins, treatments with no speciality link drop out of the
                    ' list.
                    Sql = "SELECT  Treatments.treatId as code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name) AS name, DEPARTMENTS.dept_name, Treatments.treat_price, Treatments.treat_date_created, Treatments.treat_date_modified, Treatments.T_S_Id, Treatments.Charge_Id, Treatments.Product_Id FROM (Treatments INNER JOIN (Treate_Spec INNER JOIN DEPARTMENTS ON Treate_Spec.Spec_Id = DEPARTMENTS.deptid) ON Treatments.treatId = Treate_Spec.Treate_Id) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id " & strw & " ORDER BY IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name)"

                Else
                    ' Without a speciality the department tables are not joined at all, and only
                    ' the charge filter can apply.
                    Sql = "SELECT  Treatments.treatId as code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name) AS name, Treatments.treat_price,Treatments.T_S_Id, Treatments.Charge_Id, Treatments.Product_Id  FROM Treatments LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id " & strw & " ORDER BY IIf(Treatments.Charge_Id=0,Treatments.treat_name,Products.Item_Name)"
                End If
                LoadComboAdd(CmbTreat, "Treatments", Sql, "Select", "", 0)
                ' The shared reader is closed if still open before cmd runs the same query again
                ' to fill the lists.
                If Dr.IsClosed = False Then
                    Dr.Close()
                End If


                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                c = 1
                ' Each list starts with a 0 placeholder, so query row n lands at index n. ATPrice
                ' and APrice receive the same price for each row.
                ATPrice.Clear()
                ATPrice.Add(0)
                APrice.Clear()
                APrice.Add(0)
                ATreatId.Clear()
                ATreatId.Add(0)
                While Dr.Read

                    ATPrice.Add(Dr.Item("treat_price"))
                    APrice.Add(Dr.Item("treat_price"))
                    ATreatId.Add(Dr.Item("code"))
                    c = c + 1
                End While
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closing the form this way also runs the FormClosed handler above.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    '-------------------------------------------

End Class
