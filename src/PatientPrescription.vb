' Maintains prescription records in the RX table and prints reports built from them. Load fills
' the patient and doctor combos and two grids: gridView builds a filter from the date pickers, the
' picked patient, the search doctor and a product prefix and binds the matching RX rows, while
' gridViewDia lists products whose picks append lines to the prescription text. Clicking a row in
' gridPatMed copies its ids into rxId and patientId, which Edit, Delete and the print buttons rely
' on afterwards. The report buttons share the SelectQ query and the SelectPat/SelectDoc flags:
' they rebuild the Doctor_Pat_Visit view from SelectQ before showing a report, then reset both.
Imports System.Data.OleDb
Imports CrystalDecisions
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports System.IO
Public Class PatientPrescription
    ''' <summary>
    ''' Id of the RX row picked in gridPatMed; 0 means no row is picked, and Edit and Delete return
    ''' early on 0. clearME puts it back to 0 after every save, edit or delete.
    ''' </summary>
    Dim rxId As Integer = 0
    ''' <summary>
    ''' patientId is set either by a row click in gridPatMed or by a pick in the patient search
    ''' grid, and gridView filters on it whenever txtsepat holds text. vis receives the clicked
    ''' row's visit count and Product_Id the last product picked in either product grid.
    ''' </summary>
    Dim icd9ID, vis, patientId, Product_Id As Integer
    ''' <summary>
    ''' SelectQ holds the query text that the print buttons wrap into the Doctor_Pat_Visit view;
    ''' gridView and cmdSearch overwrite it, and the report paths put back the unfiltered query once
    ''' they are done.
    ''' </summary>
    Dim PatNameLa, SelectQ, Cond, SelectQ1 As String
    ''' <summary>
    ''' Set by either search combo's change handler; cmdPrintPres uses the search flags only while
    ''' it is True and clears it after a filtered print.
    ''' </summary>
    Dim SearchOpt As Boolean
    ''' <summary>
    ''' Each of these stays False until its search combo raises its first change event; that first
    ''' event only sets the flag and returns, so filling the combo does not count as a selection.
    ''' </summary>
    Dim firstaLoadDoc As Boolean
    Dim firstaLoadPat As Boolean
    ''' <summary>
    ''' True once the user picks a non-zero entry in the search doctor or patient combo; the print
    ''' handlers use them to choose the view filter, with the patient taking precedence.
    ''' </summary>
    Dim SelectDoc As Boolean
    Dim SelectPat As Boolean
    ''' <summary>
    ''' Set to 1 by a row click in gridPatMed; cmdPrint then prints the single-record report using
    ''' the formula built at that click, and resets it to 0.
    ''' </summary>
    Dim count As Integer
    ''' <summary>
    ''' WHERE text that gridView assembles; the other handlers clear it whenever they replace
    ''' SelectQ.
    ''' </summary>
    Dim wCond As String = ""
    ''' <summary>
    ''' Patient image path copied from the hidden column 22 of the clicked row; CreateData reads the
    ''' image bytes from it.
    ''' </summary>
    Dim photopath As String = ""
    Private Sub PatientPrescription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Puts every search flag back to False; with firstaLoadPat and firstaLoadDoc False, the
        ' first change event each search combo raises is ignored rather than counted as a pick.
        count = 0
        SearchOpt = False
        firstaLoadDoc = False
        firstaLoadPat = False
        SelectDoc = False
        SelectPat = False
        '--------------------------------

        cmdClear.BackColor = colors.cmd_clear
        cmdSearch.BackColor = colors.cmd_search
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrintPres.BackColor = colors.cmd_print
        cmdPrint.BackColor = colors.cmd_print
        Button1.BackColor = colors.cmd_print
        cmdprintgr.BackColor = colors.cmd_print

        State()

        ' Both entry combos are limited to ids in allEmp (patients through patient_doctor, doctors
        ' through empId, skipping designation 2); the -Select- and -Add New- entries passed here
        ' are what the handlers below test as index 0 and index 1.
        LoadComboAdd(cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", "-Add New-", 0)
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & allEmp & ")order by emp_firstname", "-Select-", "-Add New-", 0)
        ' The search combos get only the placeholder entry, so in them index 0 means no filter.
        LoadCombo(cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", 0)

        CL_DateFormat(dtpDate)
        ApplyFormat(dtpDate)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        ' gridView runs before gridViewDia and each begins with ds.Tables.Clear, so after load ds
        ' holds only Products, while gridPatMed keeps the RX table object it was bound to.
        gridView()
        ApplyFormat(dtpDate)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        gridViewDia()
        ApplyFormat(dtpDate)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

        ' Unfiltered query. The join starts from MaxVisit and attaches the RX row whose visit date
        ' equals Max_date for the same patient and doctor, so rows come from those matches rather
        ' than from every RX row.
        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
        wCond = ""
        gridViewDiagnosis.Visible = True

        FormValidate(Me)
        ' Edit and Delete stay off until a row in gridPatMed is clicked, since that click is what
        ' sets rxId.
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

        gridseprod.ReadOnly = True
        ApplyFormat(dtpDate)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

    End Sub
    '-------------------------------------------------------
    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged
        ' Index 1 is the add-new entry: Frm_Enum marks this form as the caller, closeallButNotThis
        ' runs with this form, and the patient file form opens.
        If cmbPatient.SelectedIndex = 1 Then
            Frm_Enum = FormName.Prescription
            closeallButNotThis(Me, Frm_Enum, True)
            frmPatFile.Show()
        End If
    End Sub
    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Same add-new path as the patient combo, opening the doctor form instead.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.Prescription
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub
    '*********************************************************************
    Private Sub clearME()
        ' Returns the form to its new-entry state: no row picked, entry and search combos at the
        ' placeholder, date pickers at today, popups hidden, and the grid reloaded under the
        ' emptied filters.
        rxId = 0
        cmbPatient.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0
        txtPrescri.Text = ""
        dtpDate.Value = Now
        SearchOpt = False
        SelectDoc = False
        SelectPat = False
        cmbPatient.Enabled = True
        cmbDoctor.Enabled = True
        dtpDate.Enabled = True
        cmbSePat.SelectedIndex = 0
        cmbSeDoctor.SelectedIndex = 0
        cmbSePat.Enabled = True
        cmbSeDoctor.Enabled = True
        cmdPrint.Enabled = True
        cmdPrintPres.Enabled = True
        ' Unlike the query in Load and gridView, this one stops at Count_visit and leaves out
        ' patient_image, so a view built from SelectQ right after a clear has one column fewer.
        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
        wCond = ""
        txtsepat.Text = ""
        picExit.Visible = False
        gridsepat.Visible = False
        pansepat.Visible = False
        txtseproduct.Text = ""
        ' With both pickers at today, gridView's date filter matches only today's visits until the
        ' range is widened.
        Dtfrom.Value = Date.Today
        Dtto.Value = Date.Today
        gridseprod.Visible = False
        panseprod.Visible = False
        btnex.Visible = False
        txtseproduct.Text = ""

        ApplyFormat(dtpDate)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

        ' Reloads gridPatMed with the emptied search inputs, which means today's visits for
        ' doctors in allEmp.
        gridView()
        ' A fresh state has no picked row, so Save is on while Edit and Delete are off again after
        ' FormValidate.
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        ApplyFormat(dtpDate)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearME()
    End Sub
    '********************************************************
    Public Sub gridView()
        ' wCond is reset here, so each call builds its filter afresh.
        wCond = ""
        ' wCond has just been emptied, so this test goes to the Else branch and the filter always
        ' starts with the date range. Dates are written MM/dd/yyyy with the invariant culture
        ' inside # delimiters so the literal does not depend on regional settings.
        If wCond <> "" Then
            wCond = wCond & " and rx.rx_visited_date >= #" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and rx.rx_visited_date <= #" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "
        Else
            wCond = " rx.rx_visited_date >= #" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and rx.rx_visited_date <= #" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "
        End If
        ' The patient filter checks only that txtsepat is non-empty and then uses patientId, which
        ' a pick in gridsepat or a row click sets; typed text without a pick filters on whatever
        ' patientId last held.
        If txtsepat.Text <> "" Then
            If wCond = "" Then
                wCond = "RX.rx_patient=" & patientId
            Else
                wCond = wCond & " and RX.rx_patient=" & patientId
            End If
        End If
        ' Example: txtsepat holds a pick with patientId 7, no search doctor, and allEmp is 1,2:
        ' wCond becomes the date range followed by and RX.rx_patient=7 and RX.rx_doctor in (1,2).
        ' With a search doctor its id is added and the allEmp limit stays as well.
        If cmbSeDoctor.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1)
            Else
                wCond = wCond & " and RX.rx_doctor=" & GetItemData(cmbSeDoctor, -1) & " and RX.rx_doctor in (" & allEmp & ")"
            End If
        Else

            If wCond = "" Then
                wCond = "RX.rx_doctor in (" & allEmp & ")"
            Else
                wCond = wCond & " and RX.rx_doctor in (" & allEmp & ")"
            End If
        End If
        ' Prefix match on the prescription text; single quotes are doubled, so it's becomes it''s
        ' inside the literal and the SQL string stays closed.
        If txtseproduct.Text <> "" Then
            If wCond = "" Then
                wCond = "rx.rx_pres like '" & Replace(txtseproduct.Text, "'", "''") & "%'"
            Else
                wCond = wCond & " and rx.rx_pres like '" & Replace(txtseproduct.Text, "'", "''") & "%'"
            End If
        End If

        State()
        ' Removes every table from ds, including the Products and PATIENT_DETAILS tables that
        ' other handlers filter, before RX is loaded again.
        ds.Tables.Clear()
        ' wCond holds at least the date range by this point, so the WHERE form of the query is the
        ' one built.
        If wCond <> "" Then
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)where (" & wCond & ")"
            cmd.CommandText = SelectQ
        Else
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
            cmd.CommandText = SelectQ
        End If

        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        gridPatMed.DataSource = ds.Tables("RX")
        ' Column indexes follow the SELECT list: 0 rxId, 1 patient name, 2 doctor, 3 rx_patient, 4
        ' rx_doctor, 5 date, 19 rx_pres, 21 Count_visit, 22 patient_image. Changing the SELECT
        ' list shifts them and breaks this block and gridPatMed_CellClick, which reads cells by
        ' the same numbers.
        With gridPatMed
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Patient"

            .Columns(2).HeaderCell.Value = "Doctor"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).HeaderCell.Value = "Date"
            .Columns(5).ValueType = GetType(Date)
            .Columns(5).DefaultCellStyle.Format = DateFormate
            .Columns(6).HeaderCell.Value = "Weight"
            .Columns(7).HeaderCell.Value = "Height"

            .Columns(8).HeaderCell.Value = "Pulse"

            .Columns(9).HeaderCell.Value = "Respiration"

            .Columns(10).HeaderCell.Value = "Systolic"

            .Columns(11).HeaderCell.Value = "Diastolic"

            .Columns(12).HeaderCell.Value = "Temperature"

            .Columns(13).Visible = False
            .Columns(14).HeaderCell.Value = "Complaints"
            .Columns(15).HeaderCell.Value = "Tests"

            .Columns(16).HeaderCell.Value = "Results"
            .Columns(17).Visible = False
            .Columns(18).HeaderCell.Value = "Diagnosis"

            .Columns(19).HeaderCell.Value = "Prescription"
            .Columns(20).Visible = False
            .Columns(21).HeaderCell.Value = "Visits"
            ' These later lines hide the vital-sign, test, result and visit columns named above,
            ' leaving only Patient, Doctor, Date and Prescription shown.
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(18).Visible = False
            .Columns(21).Visible = False
            .Columns(22).Visible = False

        End With
        ' A reloaded grid has no picked row, so Save is on and Edit off.
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
    End Sub
    Private Sub gridPatMed_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatMed.CellClick
        ' count = 1 tells cmdPrint that a single record is picked. The search combos are reset and
        ' the entry combos and date are locked, so an Edit writes back the clicked row's patient,
        ' doctor and date with only the text open to change.
        count = 1
        SearchOpt = False
        SelectDoc = False
        SelectPat = False

        cmbSePat.SelectedIndex = 0
        cmbSeDoctor.SelectedIndex = 0
        cmdSave.Enabled = False
        cmdEdit.Enabled = True
        cmbPatient.Enabled = False
        cmbDoctor.Enabled = False
        dtpDate.Enabled = False
        Try
            With gridPatMed
                ' Cell values arrive as strings and are converted into the Integer fields; a
                ' DBNull in cell 0 or 3 yields an empty string, the conversion throws, and the
                ' empty Catch leaves the fields after that point as they were.
                Dim x As Short = .CurrentCell.RowIndex
                rxId = .Rows(x).Cells(0).Value.ToString
                patientId = .Rows(x).Cells(3).Value.ToString

                ' IIf maps a DBNull id to 0 before SelectCombo looks it up, so an empty cell lands
                ' on the placeholder instead of throwing.
                SelectCombo(cmbPatient, Val(IIf(IsDBNull(.Rows(x).Cells(3).Value), 0, .Rows(x).Cells(3).Value)), "")
                SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(x).Cells(4).Value), 0, .Rows(x).Cells(4).Value)), "")

                PatNameLa = cmbPatient.Text
                ' The date string is converted back to a Date for the picker, then the picker
                ' format is reapplied.
                dtpDate.Value = .Rows(x).Cells(5).Value.ToString
                CL_DateFormat(dtpDate)
                ApplyFormat(dtpDate)
                txtPrescri.Text = .Rows(x).Cells(19).Value.ToString
                vis = .Rows(x).Cells(21).Value.ToString
                photopath = .Rows(x).Cells(22).Value.ToString
            End With
            Gs_SelectionFormula = ""
            ' Crystal selection formula for the single-record report that cmdPrint shows when
            ' count is 1; with patientId 7 and rxId 42 it reads {PATIENT_DETAILS.patientId}=7 And
            ' {Rx.rxid}=42.
            Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}=" & patientId & " And {Rx.rxid}=" & rxId
            Dim filelen As Double = 0
            filelen = Microsoft.VisualBasic.FileSystem.FileLen(photopath)

        Catch ex As Exception

        End Try
        ' Runs whether or not the Try finished, so Edit and Delete are on even when copying
        ' stopped partway.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True

        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' rxId 0 means no row was clicked since the last clear, so there is nothing to delete and
        ' no prompt appears.
        If rxId = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            ' rxId is an Integer, so it goes into the statement as a bare number without quotes.
            Sql = "delete from rx where rxId =" & rxId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            ' clearME resets rxId and the inputs, so a second Delete click returns early until
            ' another row is picked.
            clearME()
            gridView()
        End If


    End Sub
    '********************************************************************
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        'Check the License
        If Access_Pres = False Then
            ' Without the Access_Pres flag the save is refused; the user may choose to open the
            ' registration page in the default browser, and a failure to start it only shows a
            ' message.
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/register/register.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' Checks run in the order patient, doctor, text; the first empty one gets the error mark
        ' and the save stops. Err.Clear on a passing field wipes marks left by an earlier attempt.
        If cmbPatient.SelectedIndex = 0 Then
            Err.SetError(cmbPatient, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        If txtPrescri.Text = "" Then
            Err.SetError(txtPrescri, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        State()
        ' Ids go in as quoted strings, the date is formatted with LocalFormat, and the text is
        ' trimmed with single quotes doubled. The new rxId is not read back, so the row is seen
        ' again only through gridView.
        cmd.CommandText = "insert into rx(rx_patient,rx_doctor,rx_visited_date,rx_pres)values('" & GetItemData(cmbPatient, -1) & "','" & GetItemData(cmbDoctor, -1) & "','" & Format(dtpDate.Value, LocalFormat) & "','" & Replace(Trim(txtPrescri.Text), "'", "''") & "')"
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        ' clearME empties the inputs before the reload, so the new row shows only if its date
        ' falls in the reset range of today.
        clearME()
        gridView()
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        'Check the License
        If Access_Pres = False Then
            ' Same licence gate as Save, with the same optional registration prompt.
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/register/register.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' Same validation order as Save; after it, rxId 0 stops the update because no row is
        ' picked.
        If cmbPatient.SelectedIndex = 0 Then
            Err.SetError(cmbPatient, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        If txtPrescri.Text = "" Then
            Err.SetError(txtPrescri, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        If rxId = 0 Then Exit Sub
        State()

        ' Updates every column the Save inserts, keyed on rxId; because the entry combos are
        ' locked after a row click, patient, doctor and date normally keep the clicked row's
        ' values.
        Sql = "update rx set rx_patient='" & GetItemData(cmbPatient, -1) & "',rx_doctor='" & GetItemData(cmbDoctor, -1) & "',rx_visited_date='" & Format(dtpDate.Value, LocalFormat) & "',rx_pres='" & Replace(Trim(txtPrescri.Text), "'", "''") & "' where rxId=" & rxId
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        ' Resets the entry controls here; clearME below resets them once more and reloads the
        ' grid.
        cmbPatient.SelectedIndex = 0
        cmbPatient.Enabled = True
        cmbDoctor.SelectedIndex = 0
        cmbDoctor.Enabled = True
        dtpDate.Value = Today
        CL_DateFormat(dtpDate)
        ApplyFormat(dtpDate)
        dtpDate.Enabled = True
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)

        clearME()
        gridView()

    End Sub
    '113**************************************************************************
    Private Sub cmbSePat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSePat.SelectedIndexChanged
        ' SearchOpt is set True on every change, including the ignored first one, so the inner
        ' test always passes.
        SearchOpt = True
        If SearchOpt = True Then
            If firstaLoadPat = False Then
                firstaLoadPat = True
                Exit Sub
            End If
            ' Choosing the placeholder again withdraws the patient filter without touching
            ' SearchOpt.
            If cmbSePat.SelectedIndex = 0 Then
                SelectPat = False
                Exit Sub
            End If
            SelectPat = True
        End If
    End Sub
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        SearchOpt = True
        If SearchOpt = True Then
            If firstaLoadDoc = False Then
                firstaLoadDoc = True
                Exit Sub
            End If
            ' Testing <= 0 also covers index -1, raised when no item is selected.
            If cmbSeDoctor.SelectedIndex <= 0 Then
                SelectDoc = False
                Exit Sub
            End If
            SelectDoc = True
        End If

    End Sub
    Private Sub cmdPrintPres_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintPres.Click
        ' Prints prescriptions for the search doctor or patient. The logo path comes from Setup;
        ' without a usable logo the report goes through frmReport, otherwise a report object is
        ' built here with the logo image fed to its subreport and shown in frmphotoreport.
        ReportState()
        Gs_SelectionFormula = ""
        State()
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim img As Object
        Dim photopathlo As String = ""
        ' If Setup has several rows, the last one's logo wins; no rows leave the path empty.
        While Dr.Read
            photopathlo = Dr(0).ToString
        End While
        ' A path that logo cannot read makes it return Nothing, and the path is blanked so the
        ' plain report is used instead of failing later. Both 0 and empty mean no logo.
        If photopathlo <> "0" AndAlso photopathlo <> "" AndAlso logo(photopathlo) Is Nothing Then photopathlo = ""

        ' A search doctor is required here even when the patient filter is the one applied.
        If cmbSeDoctor.SelectedIndex <> 0 Then
            ' SearchOpt True means a search combo changed since the last filtered print; otherwise
            ' the report is shown without any selection formula.
            If SearchOpt = True Then
                If SelectPat = True Or SelectDoc = True Then

                    State()
                    ' The view is dropped and rebuilt from the current SelectQ so the report reads
                    ' the latest query; the drop has no Try, so the view must already exist or the
                    ' exception ends the handler.
                    Sql = "Drop view Doctor_Pat_Visit"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' SelectQ becomes the view text itself; it is reset to the plain query at the
                    ' end of this branch, so a second print does not prefix it twice.
                    SelectQ = "create view Doctor_Pat_Visit as " & SelectQ
                    cmd.CommandText = SelectQ
                    cmd.ExecuteNonQuery()
                    ' The patient pick wins over the doctor pick. Gs_SelectionFormula was cleared
                    ' at the top, so only the first branch of each inner test runs; patient item 7
                    ' gives {Doctor_Pat_Visit.rx_patient}=7.
                    If SelectPat = True Then
                        If Gs_SelectionFormula = "" Then
                            Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                        Else
                            Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                        End If
                    Else
                        If Gs_SelectionFormula = "" Then
                            Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                        Else
                            Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                        End If
                    End If
                    If photopathlo = "0" Or photopathlo = "" Then

                        Gd_Report = ReportsType.DocPresDiffPatnt_logo
                        frmReport.Show()
                    Else

                        Dim ds1 As New DataSet
                        ds1 = logo(photopathlo)
                        Dim rpt As New DocPresDiffPatnt
                        ' The one-row logo table from logo feeds the subreport named crpttest.rpt;
                        ' the schema logo writes out describes that same table.
                        rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds1)
                        Dim ConInfo = New ConnectionInfo
                        Dim tabs As Tables
                        Dim tab As Table
                        Dim tabInfos As TableLogOnInfos
                        Dim tabInfo As TableLogOnInfo
                        tabInfos = New TableLogOnInfos
                        tabInfo = New TableLogOnInfo
                        ' Every table of the report is pointed at DataPath through its logon info
                        ' before the report is shown.
                        With ConInfo
                            .DatabaseName = DataPath
                        End With
                        tabs = rpt.Database.Tables
                        For Each tab In tabs
                            tabInfo = tab.LogOnInfo
                            tabInfo.ConnectionInfo = ConInfo
                            tab.ApplyLogOnInfo(tabInfo)
                        Next
                        With rpt
                            ' img is declared As Object, so these Location assignments to appPath
                            ' are resolved late at run time.
                            For Each img In .Database.Tables
                                img.Location = appPath
                            Next
                        End With
                        Me.Cursor = Cursors.WaitCursor
                        frmphotoreport.CrystalReportViewer1.ReportSource = rpt
                        frmphotoreport.Text = "Prescriptions' Report"
                        frmphotoreport.Show()
                        Me.Cursor = Cursors.Arrow
                    End If
                    ' Clears the search combos, flags and SelectQ, so the next filtered print
                    ' needs a fresh selection.
                    cmbSePat.Enabled = True
                    cmbSePat.SelectedIndex = 0
                    cmbSeDoctor.Enabled = True
                    cmbSeDoctor.SelectedIndex = 0
                    SelectPat = False
                    SelectDoc = False
                    SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
                    wCond = ""
                Else
                    ' Reached when SearchOpt is True but neither combo holds a counted pick, for
                    ' example when only the ignored first event fired.
                    If SelectDoc = False And SelectPat = False Then
                        MsgBox("Please Select Doctor ,Patient from The Above Boxes ", MsgBoxStyle.Information, Clinic)
                        cmbSePat.Focus()
                        cmbSePat.Enabled = True
                        cmbSePat.SelectedIndex = 0
                        cmbSeDoctor.Enabled = True
                        cmbSeDoctor.SelectedIndex = 0
                        SelectPat = False
                        SelectDoc = False
                        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
                        wCond = ""
                        Exit Sub
                    End If

                End If
                SearchOpt = False
            Else
                ' No search change since the last print: the report has no formula, and crptPres
                ' is used here instead of DocPresDiffPatnt.
                If photopathlo = "0" Or photopathlo = "" Then

                    Gd_Report = ReportsType.DocPresDiffPatnt_logo
                    frmReport.Show()
                Else

                    Dim ds1 As New DataSet
                    ds1 = logo(photopathlo)

                    Dim rpt As New crptPres
                    rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds1)
                    Dim ConInfo = New ConnectionInfo
                    Dim tabs As Tables
                    Dim tab As Table
                    Dim tabInfos As TableLogOnInfos
                    Dim tabInfo As TableLogOnInfo
                    tabInfos = New TableLogOnInfos
                    tabInfo = New TableLogOnInfo
                    With ConInfo
                        .DatabaseName = DataPath
                    End With
                    tabs = rpt.Database.Tables
                    For Each tab In tabs
                        tabInfo = tab.LogOnInfo
                        tabInfo.ConnectionInfo = ConInfo
                        tab.ApplyLogOnInfo(tabInfo)
                    Next
                    With rpt
                        For Each img In .Database.Tables
                            img.Location = appPath
                        Next
                    End With
                    Me.Cursor = Cursors.WaitCursor
                    frmphotoreport.CrystalReportViewer1.ReportSource = rpt
                    frmphotoreport.Text = "Prescriptions' Report"
                    frmphotoreport.Show()
                    Me.Cursor = Cursors.Default
                    ' Ends any single-record state left by an earlier row click.
                    count = 0
                End If
            End If
        Else
            ' Shown when the search doctor combo is still at the placeholder, whatever the patient
            ' combo holds.
            MsgBox("Please Select Doctor and click Search Button", MsgBoxStyle.Information, Clinic)
        End If
    End Sub
    Private Function logo(ByVal ph As String) As DataSet
        ' Reads the whole file at ph into a one-row, one-column byte table named phototo (column
        ' pho), writes that dataset's schema to Database/DSphoto.xsd under the application base
        ' directory, and returns the dataset. Any exception, such as a missing file, is caught and
        ' the function returns Nothing, which both logo callers test in their own way.
        Try


            Dim fileStream As FileStream
            Dim binaryReader As BinaryReader
            Dim image As Byte()
            fileStream = New FileStream(ph, FileMode.Open, FileAccess.Read)
            binaryReader = New BinaryReader(fileStream)
            ' ReadBytes takes an Integer count, so the stream length is narrowed with CInt; a
            ' length over Integer.MaxValue throws, and the Catch turns that into Nothing.
            image = binaryReader.ReadBytes(CInt(fileStream.Length))
            Dim tbl As New DataTable
            tbl.TableName = "phototo"
            tbl.Columns.Add("pho", System.Type.GetType("System.Byte[]"))
            Dim photoRow As DataRow = tbl.NewRow
            photoRow.Item(0) = image
            tbl.Rows.Add(photoRow)
            binaryReader = Nothing
            fileStream.Close()
            fileStream = Nothing
            Dim ds1 As New DataSet
            ds1.Tables.Add(tbl)
            ' The schema is written again on every call; the subreport is fed a table with this
            ' layout.
            ds1.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory & "/Database/DSphoto.xsd")
            Return ds1
        Catch ex As Exception
        End Try
    End Function
    '***************************************************************************114
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' gridView runs first, resetting wCond and rebuilding SelectQ from the current search
        ' inputs, so the view below reflects them.
        gridView()
        ' count 1 means a row was clicked; the PatientMedical report uses the formula set at that
        ' click.
        If count = 1 Then
            Me.Cursor = Cursors.WaitCursor
            Gd_Report = ReportsType.PatientMedical
            frmReport.Show()
            Me.Cursor = Cursors.Default
            count = 0
        Else
            Gs_SelectionFormula = ""
            If SelectPat = True Or SelectDoc = True Then
                ' Unlike cmdPrintPres, no search doctor is required: a counted pick in either
                ' search combo is enough. The drop again needs the view to exist already.
                Sql = "Drop view Doctor_Pat_Visit"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                SelectQ = "create view Doctor_Pat_Visit as " & SelectQ
                cmd.CommandText = SelectQ
                cmd.ExecuteNonQuery()
                ' ElseIf makes the patient pick win when both flags are set; Gs_SelectionFormula
                ' is empty here, so the first inner branch is the one taken.
                If SelectPat = True Then
                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    End If
                ElseIf SelectDoc = True Then
                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                    End If
                End If
                Me.Cursor = Cursors.WaitCursor
                Gd_Report = ReportsType.DoctorPatientMedReport
                frmReport.Show()
                Me.Cursor = Cursors.Default
                ' Clears the search combos, flags and SelectQ after the report is shown, as
                ' cmdPrintPres does.
                cmbSePat.Enabled = True
                cmbSePat.SelectedIndex = 0
                cmbSeDoctor.Enabled = True
                cmbSeDoctor.SelectedIndex = 0
                SelectPat = False
                SelectDoc = False
                SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
                wCond = ""
            Else
                ' Neither search combo holds a counted pick: the user is asked to choose one and
                ' the search state is reset.
                If SelectDoc = False And SelectPat = False Then
                    MsgBox("Please Select Doctor ,Patient from The Above Boxes ", MsgBoxStyle.Information, Clinic)
                    cmbSePat.Focus()
                    cmbSePat.Enabled = True
                    cmbSePat.SelectedIndex = 0
                    cmbSeDoctor.Enabled = True
                    cmbSeDoctor.SelectedIndex = 0
                    SelectPat = False
                    SelectDoc = False
                    SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
                    wCond = ""
                Else
                    Me.Cursor = Cursors.Default
                End If
            End If
        End If
    End Sub
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Reloads the grid with all filters, then keeps only the date range in SelectQ;
        ' cmdPrintPres, which does not call gridView, builds its view from this date-only query,
        ' covering every patient and doctor in the range.
        gridView()

        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit, PATIENT_DETAILS.patient_image FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor) where  rx_visited_date>=#" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and rx_visited_date<=#" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        wCond = ""
    End Sub
    Private Sub txtPrescri_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPrescri.Leave
        txtPrescri.Text = upper(txtPrescri.Text)
    End Sub
    Private Sub txtsepat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsepat.TextChanged
        ' Empty text restores the current patient list through a RowFilter that keeps every
        ' non-zero id, guarded by Contains because ds may have been cleared. Otherwise the text
        ' decides the search column, and the popup is shown either way.
        Dim N As Boolean = False
        If txtsepat.Text = "" Then
            If ds.Tables.Contains("PATIENT_DETAILS") Then ds.Tables("PATIENT_DETAILS").DefaultView.RowFilter = "patientId<>0"
        Else
            ' Example: 0501 is numeric and matches mobiles starting 0501; ann is not, and matches
            ' first or last names starting ann.
            N = IsNumeric(Trim(txtsepat.Text))
            subGridResult(N)
        End If
        gridsepat.Visible = True
        pansepat.Visible = True
        picExit.Visible = True
    End Sub
    Private Sub subGridResult(ByVal N As Boolean)

        ' where always starts empty, so only the first branch of each inner test builds the
        ' condition. Text of only spaces trims to nothing, leaves where empty and lists every
        ' patient by file number descending without the allEmp limit; with a condition the list is
        ' ascending.
        Dim where As String = ""
        If N = True Then
            If Trim(txtsepat.Text) <> "" Then
                If where = "" Then
                    where = "(patient_Details.patient_mobile like '" & Replace(Trim(txtsepat.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    where = " and (patient_Details.patient_mobile like '" & Replace(Trim(txtsepat.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If

        Else
            If Trim(txtsepat.Text) <> "" Then
                If where = "" Then
                    where = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(txtsepat.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtsepat.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    where = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(txtsepat.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtsepat.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If

        End If
        State()
        ' Clearing ds here also drops RX and Products; the grids keep the table objects they were
        ' already bound to.
        ds.Tables.Clear()
        ' Title is joined directly onto the first name with no space in between.
        Sql = "Select Patient_Details.patientId,Titles.Title+Patient_Details.patient_firstname+' '+Patient_Details.patient_mi+' '+Patient_Details.patient_lastname as PatientNameo,Patient_Details.patient_mobile,Patient_Details.patient_regno,Patient_Details.patient_firstname,Patient_Details.patient_lastname from Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId"
        If where <> "" Then
            Sql = Sql & " where (" & where & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patient_regno Desc"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        gridsepat.DataSource = ds.Tables("PATIENT_DETAILS")

        ' Only name and mobile stay visible; the hidden columns still feed gridsepat_CellClick,
        ' which reads the id from column 0 and the name from column 1.
        With gridsepat
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Patient Name"
            .Columns(2).HeaderCell.Value = "Mobile"
            .Columns(3).HeaderCell.Value = "File#"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
        End With

    End Sub

    Private Sub gridsepat_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridsepat.CellClick

        With gridsepat
            Dim x As Integer = .CurrentCell.RowIndex
            ' The hidden id column becomes patientId, which gridView's patient filter uses next
            ' time it runs.
            patientId = .Rows(x).Cells(0).Value
            ' Setting txtsepat.Text raises TextChanged, which reruns the search and shows the
            ' popup again; the lines below hide it afterwards, so this order must stay.
            txtsepat.Text = .Rows(x).Cells(1).Value.ToString
        End With
        picExit.Visible = False
        gridsepat.Visible = False
        pansepat.Visible = False

    End Sub

    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        picExit.Visible = False
        gridsepat.Visible = False
        pansepat.Visible = False
    End Sub
    Public Function ImageTable(ByVal ImageFile As String) As DataTable
        ' use this function to make an image table
        ' create new table for image
        Dim tbl As New DataTable
        ' Loads the image file into a one-row table named Images with an img column, writes the
        ' dataset's schema as Image.xsd in the current directory, and returns the table; a missing
        ' file throws to the caller.
        tbl.TableName = "Images"
        tbl.Columns.Add("img", System.Type.GetType("System.Byte []"))
        ' Load Image through file stream
        Dim fs As New System.IO.FileStream(ImageFile, IO.FileMode.Open, IO.FileAccess.Read)
        Dim Br As New IO.BinaryReader(fs)
        ' Create new table's row
        Dim newRow As DataRow = tbl.NewRow
        ' BaseStream.Length is a Long and ReadBytes takes an Integer, so the length is narrowed
        ' implicitly.
        newRow(0) = Br.ReadBytes(Br.BaseStream.Length)
        ' add row to image table
        tbl.Rows.Add(newRow)
        ' close file stream 
        Br = Nothing
        fs.Close()
        fs = Nothing
        ' use Dataset & write xml_schema for this image table to 
        ' the current folder.
        Dim ds As New DataSet
        ds.Tables.Add(tbl)
        ds.WriteXmlSchema(IO.Directory.GetCurrentDirectory & "/Image.xsd")
        ' load report
        Dim Rp As New crptPres
        Return tbl
    End Function

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Feeds the image data from CreateData to the subreport subimg of a local crptPres, then
        ' shows the pres report through frmReport.
        Dim repo As New crptPres
        repo.OpenSubreport("subimg").SetDataSource((CreateData))
        Gd_Report = ReportsType.pres
        frmReport.Show()


    End Sub

    Public Function CreateData() As DataSet
        ' Builds a newImages table (patid, img), writes its schema as DyImage.xsd in the current
        ' directory before any row exists, then adds one row with the current patientId and the
        ' image at photopath, so a row must have been clicked first.
        Dim ds As New DataSet
        ds.Tables.Add("newImages")
        ds.Tables(0).Columns.Add("patid", System.Type.GetType("System.Int64"))
        ds.Tables(0).Columns.Add("img", System.Type.GetType("System.Byte[]"))
        ds.WriteXmlSchema(IO.Directory.GetCurrentDirectory & "/DyImage.xsd")
        AddImageRow(ds.Tables(0), patientId, photopath)
        Return ds
    End Function
    Public Sub AddImageRow(ByRef tbl As DataTable, ByVal patid As Integer, ByVal filename As String)
        ' Reads the whole file into column 1 of a new row, with patid in column 0; the table must
        ' already have those two columns in that order, and a missing file throws out to the
        ' caller.
        Dim fstr As New IO.FileStream(filename, IO.FileMode.Open)
        Dim br As New IO.BinaryReader(fstr)
        Dim nrow As DataRow = tbl.NewRow
        nrow(0) = patid
        nrow(1) = br.ReadBytes(br.BaseStream.Length)
        tbl.Rows.Add(nrow)
        br = Nothing
        fstr.Close()
        fstr = Nothing
    End Sub

    '********************************************************
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Prints the single prescription rxId. As in cmdPrintPres the logo path comes from Setup;
        ' one particular relative path is turned into an absolute one under the application base
        ' directory.
        ReportState()
        Gs_SelectionFormula = ""
        State()
        Sql = "select Setup.setup_logo from Setup"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim img As Object
        Dim photopathlo As String = ""
        While Dr.Read
            photopathlo = Dr(0).ToString
            If photopathlo = "Images/galderix-logo.jpg" Then photopathlo = AppDomain.CurrentDomain.BaseDirectory & "/" & photopathlo
        End While
        ' No logo: the pres_logo report is shown through frmReport with a formula limited to this
        ' rxId.
        If photopathlo = "0" Or photopathlo = "" Then
            Gs_SelectionFormula = "{Rx.rxid}=" & rxId
            Gd_Report = ReportsType.pres_logo
            frmReport.Show()
            Exit Sub
        End If
        Dim ds1 As New DataSet
        ' If logo could not read the file it returns Nothing, ds1.Tables then throws inside the
        ' Try, and the Catch falls back to the same pres_logo report.
        ds1 = logo(photopathlo)
        Try
            If ds1.Tables.Count = 0 Then
                Gs_SelectionFormula = "{Rx.rxid}=" & rxId
                Gd_Report = ReportsType.pres_logo
                frmReport.Show()
            Else

                Dim rpt As New crptPres
                rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds1)
                Dim ConInfo = New ConnectionInfo
                Dim tabs As Tables
                Dim tab As Table
                Dim tabInfos As TableLogOnInfos
                Dim tabInfo As TableLogOnInfo
                tabInfos = New TableLogOnInfos
                tabInfo = New TableLogOnInfo
                With ConInfo
                    ' Here every report table's logon uses a fixed database file name rather than
                    ' DataPath, unlike the other prints.
                    .DatabaseName = "PelnoTro08.mdb"
                End With
                tabs = rpt.Database.Tables
                For Each tab In tabs
                    tabInfo = tab.LogOnInfo
                    tabInfo.ConnectionInfo = ConInfo
                    tab.ApplyLogOnInfo(tabInfo)
                Next
                With rpt
                    For Each img In .Database.Tables
                        img.Location = appPath
                    Next
                End With
                Gs_SelectionFormula = "{Rx.rxid}=" & rxId
                Me.Cursor = Cursors.WaitCursor
                frmphotoreport.CrystalReportViewer1.ReportSource = rpt
                frmphotoreport.Text = "Prescription Report"
                frmphotoreport.Show()
            End If
        Catch ex As Exception
            Gs_SelectionFormula = "{Rx.rxid}=" & rxId
            Gd_Report = ReportsType.pres_logo
            frmReport.Show()
        End Try

        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub cmbDiagnosis_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDown
        ' Opening the product list shows the product panel even before any text is typed.
        PnlDiag.Visible = True
    End Sub
    Public Sub gridViewDia()
        ' Lists products for two pickers at once: cmbDiagnosis matches a name or generic prefix,
        ' txtseproduct a name prefix, and with both filled they are joined by AND around the
        ' bracketed OR. Example: par and para give (Item_Name like 'par%' or Generic like'par%')
        ' and Item_Name like'para%'.
        Dim Condd As String = ""

        If Trim(cmbDiagnosis.Text) <> "" Then

            Condd = "Products.Item_Name like '" & Replace(Trim(cmbDiagnosis.Text), "'", "''") & "%'"
            Condd = Condd & " or Products.Generic like'" & Replace(Trim(cmbDiagnosis.Text), "'", "''") & "%'"
        End If
        If Trim(txtseproduct.Text) <> "" Then
            If Condd = "" Then
                Condd = "Products.Item_Name like '" & Replace(Trim(txtseproduct.Text), "'", "''") & "%'"
            Else
                Condd = "(" & Condd & ") and Products.Item_Name like'" & Replace(Trim(txtseproduct.Text), "'", "''") & "%'"
            End If

        End If
        ' The INNER JOIN drops products with no matching Form row, and GROUP BY collapses repeated
        ' rows.
        State()
        ds.Tables.Clear()
        If Condd <> "" Then
            cmd.CommandText = "SELECT Products.Product_Id, Products.Item_Name AS Product, Products.Generic, Form.Form_Name AS Form, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage FROM Products INNER JOIN Form ON Products.Form_Id = Form.Form_Id where (" & Condd & ") GROUP BY Products.Product_Id, Products.Generic, Form.Form_Name, Products.Item_Name, Products.Item_stregnth, Products.Item_size, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage"
        Else
            cmd.CommandText = "SELECT Products.Product_Id, Products.Item_Name AS Product, Products.Generic, Form.Form_Name AS Form, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage FROM Products INNER JOIN Form ON Products.Form_Id = Form.Form_Id GROUP BY Products.Product_Id, Products.Generic, Form.Form_Name, Products.Item_Name, Products.Item_stregnth, Products.Item_size, Products.Item_Name, Products.Item_stregnth, Products.Item_size,Products.Item_Dosage"
        End If
        ad.SelectCommand = cmd
        ad.Fill(ds, "Products")
        ' Both grids share the Products table, with columns 0 Product_Id, 1 Product, 2 Generic, 3
        ' Form, 4 Item_Name, 5 strength, 6 size, 7 dosage; the click handlers read cells by these
        ' indexes.
        gridViewDiagnosis.DataSource = ds.Tables("Products")
        gridseprod.DataSource = ds.Tables("Products")
        ' The prescription picker shows Product, Generic and Form, while the search picker below
        ' keeps only Product visible.
        With gridViewDiagnosis
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
        With gridseprod
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            .Columns(0).Visible = False
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With

    End Sub
    Private Sub gridViewDiagnosis_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewDiagnosis.CellClick

        ' Appends the clicked product to the existing prescription text rather than replacing it.
        Try

            Dim ptex, ptex1, proname, form, per, dos As String
            ptex1 = txtPrescri.Text

            With gridViewDiagnosis
                Dim x As Short = .CurrentCell.RowIndex
                Product_Id = .Rows(x).Cells(0).Value.ToString
                ' Example: Item_Name Paracetamol, Form Tablet, strength 500mg, size 10, Generic
                ' acetaminophen and dosage 1 twice daily append Paracetamol Tablet 500mg x 10
                ' (acetaminophen), a line break, 1 twice daily and another line break.
                proname = .Rows(x).Cells(4).Value.ToString & " " & _
                          .Rows(x).Cells(3).Value.ToString & " " & _
                          .Rows(x).Cells(5).Value.ToString & " x " & _
                          .Rows(x).Cells(6).Value.ToString
                form = .Rows(x).Cells(2).Value.ToString
                ' The bracketed value comes from column 2, the generic name; an empty one adds no
                ' brackets.
                If Trim(form) <> "" Then form = "(" & form & ")"

                dos = .Rows(x).Cells(7).Value.ToString

            End With
            txtPrescri.Text = ptex1 & proname & " " & form & vbCrLf & dos & vbCrLf

            PnlDiag.Visible = False
        Catch ex As Exception

        End Try
        ' Clearing the text raises TextChanged, whose empty branch hides the panel.
        cmbDiagnosis.Text = ""
    End Sub

    Private Sub cmbDiagnosis_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.TextChanged
        ' Requeries on every change of text, so each keystroke runs gridViewDia again.
        If cmbDiagnosis.Text <> "" Then
            PnlDiag.Visible = True
            gridViewDia()
        Else
            PnlDiag.Visible = False
        End If
    End Sub

    Private Sub cmbDiagnosis_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDiagnosis.DropDownClosed
        ' Closing the list with no text hides the panel; with text it stays open for a pick.
        If cmbDiagnosis.Text = "" Then PnlDiag.Visible = False
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PnlDiag.Visible = False
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub txtseproduct_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtseproduct.TextChanged
        ' Empty text filters the Products table already in ds instead of requerying; if ds no
        ' longer holds it, the lookup throws and the Catch skips showing the popup.
        Try
            If txtseproduct.Text = "" Then
                ds.Tables("Products").DefaultView.RowFilter = "Product_Id<>0"
            Else
                gridViewDia()
            End If
            gridseprod.Visible = True
            panseprod.Visible = True
            btnex.Visible = True
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills txtseproduct with the composed label of the clicked row; that assignment raises
    ''' TextChanged, which requeries and reopens the popup, so the hiding lines below must come
    ''' after it.
    ''' </summary>
    Private Sub gridseprod_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridseprod.CellContentClick

        Try
            With gridseprod
                Dim x As Short = .CurrentCell.RowIndex
                ' Uses the same label form as the prescription lines: name, form, strength x size;
                ' gridView and the graph then match rx_pres against it.
                Product_Id = .Rows(x).Cells(0).Value.ToString
                txtseproduct.Text = .Rows(x).Cells(4).Value.ToString & " " & _
                        .Rows(x).Cells(3).Value.ToString & " " & _
                        .Rows(x).Cells(5).Value.ToString & " x " & _
                        .Rows(x).Cells(6).Value.ToString
            End With
        Catch ex As Exception

        End Try
        btnex.Visible = False
        gridseprod.Visible = False
        panseprod.Visible = False


    End Sub

    Private Sub btnex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnex.Click
        btnex.Visible = False
        gridseprod.Visible = False
        panseprod.Visible = False


    End Sub

    ''' <summary>
    ''' Builds a monthly count graph for prescriptions containing txtseproduct within the date
    ''' range: the view pres_prod_graph_Insert is rebuilt, the table pres_prod_graph recreated and
    ''' filled from the view, and the graph_pres_prod report shown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprintgr.Click

        ReportState()
        Gs_SelectionFormula = ""
        ' An empty product text would match every prescription, so it is refused with an error
        ' mark.
        If txtseproduct.Text = "" Then
            Err.SetError(txtseproduct, "Cannot leave this field blank")
            Exit Sub
        Else
            Err.Clear()
        End If
        ' Dropping a view that does not exist yet throws; the empty Catch lets the first run
        ' continue.
        Try
            State()
            Sql = "drop View pres_prod_graph_Insert"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        State()
        ' Contains match with % on both sides, unlike gridView's prefix match. Each row counts RX
        ' rows sharing the same prescription text in one month, with Ds holding month/year as
        ' text; three identical prescriptions in the same month give one row with count 3.
        Sql = "create view pres_prod_graph_Insert as select Count(rx.rx_pres),rx.rx_pres,month(rx_visited_date),year(rx_visited_date),month(rx_visited_date)& '/' & year(rx_visited_date) as Ds from rx where rx.rx_pres like '%" & Replace(txtseproduct.Text, "'", "''") & "%' and rx_visited_date >= #" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and rx_visited_date <=#" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# group by rx.rx_pres,month(rx_visited_date),year(rx_visited_date)"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        State()
        Try
            ' The table is dropped and created again so no rows from an earlier graph remain.
            Sql = "drop table pres_prod_graph"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            ' The five columns match the view's five output columns in order, because the insert
            ' below uses select *; rx_pres holds up to 100 characters and Ds up to 20.
            cmd.CommandText = "Create table pres_prod_graph(expr1000 Integer,rx_pres text(100),Expr1002 integer,Expr1003 integer,Ds text(20))"
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        ' A reader left open by an earlier call would block the insert on the shared command, so
        ' it is closed first.
        If Not Dr.IsClosed Then
            Dr.Close()
        End If
        cmd.CommandText = "Insert into pres_prod_graph select * from pres_prod_graph_Insert"
        cmd.ExecuteScalar()

        Me.Cursor = Cursors.WaitCursor
        Gd_Report = ReportsType.graph_pres_prod
        Gs_SelectionFormula = ""
        ' The graph report opens with the group tree button hidden.
        frmReport.rptViewer.ShowGroupTreeButton = False
        frmReport.Show()
        Me.Cursor = Cursors.Default
        ' Resets the product text, dates and product popup so the next graph starts from today.
        txtseproduct.Text = ""
        Dtfrom.Value = Date.Today
        Dtto.Value = Date.Today
        panseprod.Visible = False
        btnex.Visible = False
        gridseprod.Visible = False


    End Sub

    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        ' Same caller setup as the add-new combo entries, opening the products form.
        Frm_Enum = FormName.Prescription
        closeallButNotThis(Me, Frm_Enum, True)
        frmProducts.Show()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Shows the Patient_Doctor report through frmReport with whatever selection formula is
        ' currently set.
        Gd_Report = ReportsType.Patient_Doctor
        frmReport.Show()
    End Sub


End Class
