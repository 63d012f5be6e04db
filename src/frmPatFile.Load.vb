' Prepares the patient file form when it opens and runs Normalizeall when it closes.
' frmPatFile_Load colours the command buttons, formats the date pickers, fills the entry and
' search combos from lookup tables, and resets the shared query text and first-load counters. It
' then calls loadClinicData, which reads the setup row on the shared cmd and Dr to choose the
' file-number mode and prefix, fills txtFile, sets the search controls and calls gridView. After
' that call, Load disables cmdEdit again and sets the remaining combos.
Imports System.Data.SqlClient

Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    Private Sub frmPatFile_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FormClosed fires however the form is closed, so Normalizeall runs on every close.
        Normalizeall()
    End Sub


    Private Sub frmPatFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opened from another screen it stands outside Main's MDI area: its grids are held as a child window's are (Mono).
        If MdiParent Is Nothing Then Main.SizeGridsAfterBinding(Me)
        ' Button colours come from the shared colors object, except cmdClose, which is fixed
        ' white.
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = Drawing.Color.White
        cmdSearch.BackColor = colors.cmd_search
        cmdPriList.BackColor = colors.cmd_print
        cmdPriPatient.BackColor = colors.cmd_print
        cmdDelete.BackColor = colors.cmd_delete
        cmdgr.BackColor = colors.cmd_print
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        ' Each query aliases its columns as code and name so LoadCombo can bind every lookup the
        ' same way; the text argument is the first entry offered.
        LoadCombo(cmbSex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        LoadCombo(CmbCoCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        ' Doctors.allEmp is pasted straight into the SQL text, so it must be a comma-separated id
        ' list. LoadComboAdd also takes a second extra entry, "-Add New-".
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")   order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadComboAdd(cmbReferral, "Referral", "select refId as code,ref_name as name from Referral order by ref_name", "-Select-", "-Add New-", 0)
        ' Patients are limited to those whose doctor is in the same id list. The name joins first,
        ' middle and last name with spaces.
        LoadCombo(cmbgrpat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & Doctors_Ava.allEmp & ") order by patient_firstname", "-Select-", 0)
        LoadCombo(cmbSeCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")   order by emp_firstname", "-Select-", 0)
        LoadCombo(CmbSEReferral, "Referral", "select refId as code,ref_name as name from Referral order by ref_name", "-Select-", 0)

        LoadCombo(clbDisease, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "Select All", 0)

        LoadCombo(CmbClass, "Classes", "select Class_Id as code,Class_Name as name from Classes order by Class_Name", "-- Select --", 0)
        LoadCombo(cmbDesignation, "DESIGNATIONS", "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        LoadCombo(cmbSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0)

        LoadCombo(CmbSeField, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "-- Select --", 0)
        LoadCombo(CmbSEClass, "Classes", "select Class_Id as code,Class_Name as name from Classes order by Class_Name", "-- Select --", 0)
        LoadCombo(cmbseDesignation, "DESIGNATIONS", "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        LoadCombo(cmbSeSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0)
        ' Setting SelectedIndex to 0 needs at least one item in the combo, or the ComboBox throws
        ' ArgumentOutOfRangeException.
        cmbSpeciality.SelectedIndex = 0
        cmbSeSpeciality.SelectedIndex = 0
        CmbSeType.SelectedIndex = 0
        ' The search starts from the bare patient query with an empty condition. The first-load
        ' counters and NameS go back to 0 each time the form loads.
        SelectQ = "Select * from Patient_Details "
        SCond = ""
        firstLoad1 = 0
        firstLoad2 = 0
        firstLoad3 = 0
        firstLoad4 = 0
        firstLoad5 = 0
        firstLoad6 = 0
        firstLoad7 = 0
        NameS = 0
        Call loadClinicData()

        Cmbgraph.SelectedIndex = 0
        FormValidate(Me)

        ' These run after loadClinicData, so they win over the button states it sets.
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)

        ApplyFormat(dtpEntry)
        dtpEntry.Enabled = True
        ' Index 1 picks the second item, so cmbpn and cmbrec need at least two entries.
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
    End Sub
    Private Sub loadClinicData()
        ' State() is called before the shared cmd runs its query.
        State()
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader()
        ' Only the first setup row is read. With no row the form falls back to FileNoNone and an
        ' empty prefix.
        Dr.Read()
        If (Dr.HasRows = True) Then
            ' The stored integer is cast to the FileNoType enum.
            Gd_Patient_File_No = CType(CInt(Dr("setup_patient_file_no")), FileNoType)
            Gs_Patient_File_Prefix = CStr(Dr("setup_patient_file_prefix"))
        Else
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""
        End If
        ' The shared reader is closed before any further work uses the command.
        Dr.Close()
        ' txtFile can be edited only in manual mode. In any other mode the number is filled in and
        ' the box stays locked.
        txtFile.Enabled = (Gd_Patient_File_No = FileNoType.FileNoManual)
        txtFile.Text = CStr(Gfn_GenerateFileNo("PATIENT_DETAILS", "patient_regno", Gd_Patient_File_No, Gs_Patient_File_Prefix))
        ApplyFormat(dtpEntry)

        cmbSePatient.SelectedIndex = 1
        cmbGroupBy.SelectedIndex = 0
        ' Only the single search textbox is shown, widened to 191, with the last-name box hidden.
        txtSePatient.Width = 191
        txtSePatient.Visible = True
        PatLastName.Visible = False
        gridView()

        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
    End Sub


End Class
