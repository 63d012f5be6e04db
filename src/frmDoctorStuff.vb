' Maintains doctor records in the EMPLOYEES table and lists them in a grid, with a holidays
' section on the same form. Load fills the lookup combos, resets the fields through clearMe, and
' builds the list through subGridView. clearMe itself ends with subGridView, so every reset also
' reloads the grid. subGridView builds a WHERE clause from the search fields, recreates the
' Doctor_Stuff view with that clause, and then fills the shared Ds data set with ten matching
' rows. The shared command Cmd, adapter Ad and data set Ds are reused for each query.
Imports System.Data.OleDb
Partial Public Class frmDoctorStuff
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents panse_Doc As System.Windows.Forms.Panel
    Friend WithEvents gridse_Doc As System.Windows.Forms.DataGridView
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents PicDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicAddNew As System.Windows.Forms.PictureBox
    Friend WithEvents pAdd As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents nCurr As System.Windows.Forms.TextBox
    Friend WithEvents CmbWSDay As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents TXTEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    ''' <summary>
    ''' Employee id that subGridView filters on whenever the name search box holds text; the text
    ''' itself never enters the query.
    ''' </summary>
    Dim empID As Integer

    Private Sub frmDoctorStuff_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub

    Private Sub frmDoctorStuff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opened from another screen it stands outside Main's MDI area: its grids are held as a child window's are (Mono).
        If MdiParent Is Nothing Then Main.SizeGridsAfterBinding(Me)
        Call FormValidate(Me)
        ' Through Value: Mono's DateTimePicker reads Text only in the picker's own format (HH:mm).
        dtpStartTime.Value = Date.Parse("# 08:00:00 AM #")
        dtpClosingTime.Value = Date.Parse("# 06:00:00 PM #")
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdSearch.BackColor = colors.cmd_search
        cmdPrint.BackColor = colors.cmd_print
        cmdhoclear.BackColor = colors.cmd_clear
        cmdholdel.BackColor = colors.cmd_delete
        cmdholedit.BackColor = colors.cmd_edit
        cmdholsave.BackColor = colors.cmd_save

        ' Each lookup query aliases its key as code and its label as name; the "-- Select --"
        ' entry sits at index 0, which is what clearMe resets to and what subGridView's
        ' SelectedIndex > 0 tests treat as "no filter".
        LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "-- Select --", 0)
        LoadCombo(cmbDesignation, "DESIGNATIONS", "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        LoadCombo(cmbSpeciality, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0)
        ' The search combos load the same tables as the edit combos but are separate controls, so
        ' a search filter never changes the record being edited.
        LoadCombo(cmbDesiSearch, "DESIGNATIONS", "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        LoadCombo(cmbSpeSearch, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0)
        CmbWSDay.SelectedIndex = 0
        ' clearMe already ends by calling subGridView, so the view and grid are built once here
        ' and again on the next line.
        clearMe()


        subGridView()
        Dim i As Object
        ' Unticks every weekday-off item; clearMe repeats the same loop.
        For i = 0 To clbWeekdayOff.Items.Count - 1
            clbWeekdayOff.SetItemChecked(i, False)
        Next
        ' Fills clbDoctors from Doctors_Ava.allEmp with "-All-" first; each later subGridView call
        ' reloads it from All_Doctors instead.
        LoadCombo(clbDoctors, "EMPLOYEES", "select empId as code,EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as name from EMPLOYEES where employees.empId in(" & Doctors_Ava.allEmp & ")  order by EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname", "-All-", 0)
        ApplyFormat(Dtpickerfrom)
        ApplyFormat(Dtpickerto)
        HolidaysGrid()
        ' Delete stays off until a record is picked.
        cmdDelete.Enabled = False
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only when attached with AddHandler.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new-record state: edit fields, search filters and time pickers
    ''' go back to defaults, the search panel is hidden, only Save is enabled, and the grid is
    ''' rebuilt with no search filters.
    ''' </summary>
    Private Sub clearMe()
        cmbTitle.SelectedIndex = 0
        TextBox1.Text = ""
        txtFirstname.Text = ""
        txtLastName.Text = ""
        txtDegree.Text = ""
        TXTEmail.Text = ""
        txtNameSearch.Text = ""
        dtpStartTime.Value = Date.Parse("# 08:00:00 AM #")
        dtpClosingTime.Value = Date.Parse("# 06:00:00 PM #")
        cmbAppontment.SelectedIndex = 1
        ' Moves only the highlight to the first day; the loop below clears the ticks.
        clbWeekdayOff.SelectedIndex = 0
        cmbDesignation.SelectedIndex = 0
        cmbSpeciality.SelectedIndex = 0
        cmbDesiSearch.SelectedIndex = 0
        cmbSpeSearch.SelectedIndex = 0
        Dim i As Object
        For i = 0 To clbWeekdayOff.Items.Count - 1
            clbWeekdayOff.SetItemChecked(CObj(i), False)
        Next
        Dim sValue As Object = ""
        ' Now.Date gives today with a midnight time part.
        DateTimePicker1.Value = Now.Date
        Call ApplyFormat(Dtpickerfrom)
        Call ApplyFormat(Dtpickerto)
        Call ApplyFormat(DateTimePicker1)
        txtNameSearch.Text = ""
        panse_Doc.Visible = False
        gridse_Doc.Visible = False
        picExit.Visible = False
        cmbSpeciality.Enabled = True
        CmbWSDay.SelectedIndex = 0
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        ' With the name box empty and both filter combos at 0, subGridView limits the list only to
        ' All_Doctors.
        subGridView()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        clearMe()
    End Sub
    ''' <summary>
    ''' Builds the filter clause, recreates Doctor_Stuff with it, and shows the ten highest empIds
    ''' that match, with columns 1–4 and 18–20 visible.
    ''' </summary>
    Private Sub subGridView()
        Dim xstring As String
        xstring = ""
        Gs_SelectionFormula = ""
        ' xstring is still empty here, so this block always opens the clause with "where"; the
        ' designation and department filters then append with "and".
        If txtNameSearch.Text <> "" Then
            If xstring = "" Then
                ' Example: empID 7 and All_Doctors "3,7" give " where EMPLOYEES.empid =7 and empId
                ' in (3,7)".
                xstring = " where EMPLOYEES.empid =" & empID & " and empId in (" & All_Doctors & ")"
            Else
                xstring = xstring & " and EMPLOYEES.empid =" & empID & "' and empId in (" & All_Doctors & ")"
            End If
        Else
            If xstring = "" Then
                xstring = " where EMPLOYEES.empId in (" & All_Doctors & ")"
            Else
                xstring = xstring & " and EMPLOYEES.empId in (" & All_Doctors & ")"
            End If
        End If
        ' Example: a designation whose code is 4 appends " and EMPLOYEES.emp_designation=4", using
        ' the code GetItemData returns for the current item.
        If cmbDesiSearch.SelectedIndex > 0 Then
            If xstring = "" Then
                xstring = " where EMPLOYEES.emp_designation=" & GetItemData(cmbDesiSearch, -1)
            Else
                xstring = xstring & " and EMPLOYEES.emp_designation=" & GetItemData(cmbDesiSearch, -1)
            End If
        End If
        If cmbSpeSearch.SelectedIndex > 0 Then
            If xstring = "" Then
                xstring = " where EMPLOYEES.emp_dept=" & GetItemData(cmbSpeSearch, -1)
            Else
                xstring = xstring & " and EMPLOYEES.emp_dept=" & GetItemData(cmbSpeSearch, -1)
            End If
        End If

        State()
        ' The view must already exist; if the drop fails, the exception leaves this method and
        ' neither the view nor the grid is refreshed.
        Cmd.CommandText = "drop view Doctor_Stuff"
        Cmd.ExecuteNonQuery()
        ' The view keeps every matching row, not just ten, and leaves out Emp_StartDay, so its
        ' columns differ from the grid query below.
        Cmd.CommandText = "create view Doctor_Stuff as SELECT EMPLOYEES.empId,TITLES.Title+' '+EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as name, DESIGNATIONS.desig_name, DEPARTMENTS.dept_name, EMPLOYEES.emp_degree,TITLES.Title,EMPLOYEES.emp_firstname,EMPLOYEES.emp_lastname,EMPLOYEES.emp_starttime,EMPLOYEES.emp_closetime,EMPLOYEES.emp_appointment,EMPLOYEES.emp_dayoff,EMPLOYEES.emp_title,EMPLOYEES.emp_designation,EMPLOYEES.emp_dept,EMPLOYEES.emp_Break_from,EMPLOYEES.emp_Break_to,EMPLOYEES.SSN,EMPLOYEES.Joining_Date,Emp_email FROM ((EMPLOYEES Left outer JOIN DESIGNATIONS ON EMPLOYEES.emp_designation = DESIGNATIONS.desigId) Left outer JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId) Left outer JOIN TITLES ON EMPLOYEES.emp_title = TITLES.TitleId " & xstring & ""
        Cmd.ExecuteNonQuery()
        State()
        ' Emptying Ds first makes Fill create a fresh EMPLOYEES table instead of merging rows into
        ' the previous result.
        Ds.Tables.Clear()
        ' Sorting on empId DESC with Top 10 keeps the ten highest ids. The select order fixes the
        ' column indexes used below: 0 empId, 1 name, 17 Emp_StartDay, 18 SSN, 19 Joining_Date, 20
        ' Emp_email.
        Cmd.CommandText = "SELECT Top 10 EMPLOYEES.empId,TITLES.Title+' '+EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as name, DESIGNATIONS.desig_name, DEPARTMENTS.dept_name, EMPLOYEES.emp_degree,TITLES.Title,EMPLOYEES.emp_firstname,EMPLOYEES.emp_lastname,EMPLOYEES.emp_starttime,EMPLOYEES.emp_closetime,EMPLOYEES.emp_appointment,EMPLOYEES.emp_dayoff,EMPLOYEES.emp_title,EMPLOYEES.emp_designation,EMPLOYEES.emp_dept,EMPLOYEES.emp_Break_from,EMPLOYEES.emp_Break_to,EMPLOYEES.Emp_StartDay,EMPLOYEES.SSN,EMPLOYEES.Joining_Date,Emp_email FROM ((EMPLOYEES Left outer JOIN DESIGNATIONS ON EMPLOYEES.emp_designation = DESIGNATIONS.desigId) Left outer JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId) Left outer JOIN TITLES ON EMPLOYEES.emp_title = TITLES.TitleId " & xstring & " Order By EMPLOYEES.empId DESC"
        Ad.SelectCommand = Cmd
        Ad.Fill(Ds, "EMPLOYEES")
        gridDoctorStuff.DataSource = Ds.Tables("EMPLOYEES")
        ' These indexes follow the select list position by position; adding or reordering a
        ' selected column shifts every header and visibility setting after it.
        With Me.gridDoctorStuff
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Name"
            .Columns(2).HeaderCell.Value = "Designation"
            .Columns(3).HeaderCell.Value = "Department"
            .Columns(4).HeaderCell.Value = "Degree"
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).Visible = False
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
            .Columns(13).Visible = False
            .Columns(14).Visible = False
            .Columns(15).Visible = False
            .Columns(16).Visible = False
            .Columns(17).Visible = False
            .Columns(18).HeaderCell.Value = "SSN"
            ' Only the joining date gets the shared DateFormate display format; the hidden time
            ' columns are left unformatted.
            .Columns(19).DefaultCellStyle.Format = DateFormate
            .Columns(19).HeaderCell.Value = "Joining Date"
            .Columns(20).HeaderCell.Value = "E-Mail"
            ' Reloads the doctor list on every refresh, so after any search or clear it holds all
            ' of All_Doctors, regardless of the filters applied to the grid.
            LoadCombo(clbDoctors, "EMPLOYEES", "select empId as code,EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as name from EMPLOYEES where employees.empId in(" & All_Doctors & ") order by EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname", "-All-", 0)
        End With
    End Sub

End Class
