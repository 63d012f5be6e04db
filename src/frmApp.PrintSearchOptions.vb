' Drives the appointment form's side panels, which search for a patient, print an appointment
' report, set up a graph and resize the appointment grid. Clicking a menu label shows its panel,
' hides the others and places it at a fixed offset under PnlMenue, while the hover and leave
' handlers toggle each label's highlight. Search text and the cmbpn and cmbrec combos feed
' SearchCustomers, and a click in its result grid sets the form's patientId. CmdPrint_Click then
' combines that id with the cmbdoc doctor to rebuild the Pat_App view and open frmReport. Handlers
' that run SQL through the shared cmd command call State() first.
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

#Region "Graph Print Appointments"

    ''' <summary>
    ''' Picks one of four queries from whether a patient and a doctor are chosen, with zero meaning
    ''' none. Neither adds no extra filter, a patient alone filters on app_patientId, a doctor alone
    ''' on app_doctor, and both together on both. Every branch keeps the app_date_modified range and
    ''' limits app_doctor to All_Doctors. For example, doctor 3 with patient 0 takes the third
    ''' branch and adds "app_doctor=3".
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrint.Click
        Me.Cursor = Cursors.WaitCursor

        Dim AppSql As Object
        ReportState()

        ' patientId is set by gridResult_CellClick and reset to 0 by SearchCustomers when the
        ' search box is blank, so it holds whichever of those ran last.
        Dim PatientID As Integer = Me.patientId
        Dim Doctor As Integer = GetItemData(cmbdoc, -1)

        If PatientID = 0 And Doctor = 0 Then
            ' Dates go in as Access literals between # signs, month first as Jet reads them, without
            ' the pickers' time of day.
            AppSql = "SELECT appointments.app_time,  IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS FullName, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname + ' ' +  EMPLOYEES.emp_lastname as Employee,appointments.Notes FROM ((appointments INNER JOIN PATIENT_DETAILS ON appointments.app_patientId = PATIENT_DETAILS.patientId) INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId where  (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # And app_doctor in (" & All_Doctors & ") "
        ElseIf Doctor = 0 And PatientID <> 0 Then
            AppSql = "SELECT appointments.app_time,  IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS FullName, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname + ' ' +  EMPLOYEES.emp_lastname as Employee,appointments.Notes  FROM ((appointments INNER JOIN PATIENT_DETAILS ON appointments.app_patientId = PATIENT_DETAILS.patientId) INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId where appointments.app_patientId=" & PatientID & "  And (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #  And app_doctor in (" & All_Doctors & ") "
        ElseIf Doctor <> 0 And PatientID = 0 Then

            AppSql = "SELECT appointments.app_time,  IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS FullName, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname + ' ' +  EMPLOYEES.emp_lastname as Employee,appointments.Notes  FROM ((appointments INNER JOIN PATIENT_DETAILS ON appointments.app_patientId = PATIENT_DETAILS.patientId) INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId where appointments.app_doctor=" & Doctor & "  And (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #  And app_doctor in (" & All_Doctors & ") "
        Else

            ' Reached only when both ids are non-zero. The patient condition is appended last,
            ' after the All_Doctors list.
            AppSql = "SELECT appointments.app_time,  IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS FullName, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname + ' ' +  EMPLOYEES.emp_lastname as Employee,appointments.Notes  FROM ((appointments INNER JOIN PATIENT_DETAILS ON appointments.app_patientId = PATIENT_DETAILS.patientId) INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId where appointments.app_doctor=" & Doctor & "  And (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #  And app_doctor in (" & All_Doctors & ") and app_patientId =" & PatientID
        End If


        State()
        ' Pat_App is replaced by dropping it and then creating it from AppSql, so the drop has to
        ' come first. No Try surrounds these calls, so an exception here skips the report and
        ' leaves the cursor as WaitCursor.
        Sql = "drop view Pat_App "
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "create view Pat_App as " & AppSql
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()


        ReportState()
        ' The report choice and the date range reach frmReport through these shared fields rather
        ' than through parameters, so all of them must be set before frmReport.Show() below.
        Gs_SelectionFormula = ""
        ' ChkGroup picks AppointmentAll instead of Appointment. Both report types read the same
        ' Pat_App view.
        If ChkGroup.Checked = True Then
            Gd_Report = ReportsType.AppointmentAll
        Else
            Gd_Report = ReportsType.Appointment
        End If
        CrptDateFrom = DTFrom.Value
        CrptDateTo = DtTo.Value

        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub


#End Region

#Region "Contexed MeNu"
    Private Sub NewAppointmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

#End Region

#Region "Save Post Data"

    ''' <summary>
    ''' Each tick reloads the appointment data through Lsub_Refresh, so the refresh rate is the
    ''' timer's interval.
    ''' </summary>
    Private Sub TMRAPPRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMRAPPRefresh.Tick
        Lsub_Refresh()
    End Sub

#End Region

#Region "Close Panel Print"
    Private Sub CmdClosePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClosePrint.Click
        ' Hiding only this panel leaves the others as they were, but the menu handlers already
        ' keep at most one of them open.
        PnlPrint.Visible = False
    End Sub
#End Region

#Region "Close Panel Graph"
    Private Sub CmdCloseGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCloseGraph.Click
        PnlGraph.Visible = False
    End Sub
#End Region

#Region "Close Panel Search"
    Private Sub PnlCloseSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PnlCloseSearch.Click
        PnlSearch.Visible = False
    End Sub
#End Region

#Region "Location of Panels from Menue Bar"
    ''' <summary>
    ''' The menu-bar panels are exclusive. Each handler shows its own panel, hides the other three
    ''' and places it 24 px below PnlMenue's top at its own X offset: 28 for search, 78 for print,
    ''' 107 for graph. For example, PnlMenue at (10, 50) puts PnlSearch at (38, 74).
    ''' </summary>
    Private Sub TSMSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblSearach.Click
        PnlSearch.Visible = True
        PnlGraph.Visible = False
        PnlPrint.Visible = False
        PnlOptions.Visible = False
        Dim LOC As Point
        LOC.X = PnlMenue.Location.X + 28
        LOC.Y = PnlMenue.Location.Y + 24
        PnlSearch.Location = LOC
    End Sub
    Private Sub TSMPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblPrint.Click
        PnlSearch.Visible = False
        PnlGraph.Visible = False
        PnlPrint.Visible = True
        PnlOptions.Visible = False
        Dim LOC As Point
        LOC.X = PnlMenue.Location.X + 78
        LOC.Y = PnlMenue.Location.Y + 24
        PnlPrint.Location = LOC
    End Sub
    ''' <summary>
    ''' Setting RDPrint.Checked raises RDPrint_CheckedChanged only if the value changes, so btn1 is
    ''' hidden explicitly afterwards either way. cmbdoc is then passed cmbDoctor's item data through
    ''' SelectCombo, so the print filter starts from the doctor chosen elsewhere on the form.
    ''' </summary>
    Private Sub TSMGraph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGraph.Click
        PnlSearch.Visible = False
        PnlGraph.Visible = True
        PnlPrint.Visible = False
        PnlOptions.Visible = False
        Dim LOC As Point
        LOC.X = PnlMenue.Location.X + 107
        LOC.Y = PnlMenue.Location.Y + 24
        PnlGraph.Location = LOC
        RDPrint.Checked = True
        btn1.Visible = False
        SelectCombo(cmbdoc, GetItemData(cmbDoctor, -1), "")

    End Sub
#End Region

#Region "mouse Move over labels "

    ''' <summary>
    ''' Each hover handler pairs with a MouseLeave handler further down. Hover sets Aquamarine with
    ''' a single border, and leave sets Lavender with no border, so a change to one look has to be
    ''' matched in the other.
    ''' </summary>
    Private Sub LblSearach_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblSearach.MouseHover
        LblSearach.BackColor = Color.Aquamarine
        LblSearach.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub LblPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblPrint.MouseHover
        LblPrint.BackColor = Color.Aquamarine
        LblPrint.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub LblGraph_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGraph.MouseHover
        LblGraph.BackColor = Color.Aquamarine
        LblGraph.BorderStyle = BorderStyle.FixedSingle
    End Sub
#End Region

#Region "mouse Move Leave labels "
    Private Sub LblSearach_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblSearach.MouseLeave
        LblSearach.BackColor = Color.Lavender
        LblSearach.BorderStyle = BorderStyle.None
    End Sub
    Private Sub LblPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblPrint.MouseLeave
        LblPrint.BackColor = Color.Lavender
        LblPrint.BorderStyle = BorderStyle.None
    End Sub
    Private Sub LblGraph_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblGraph.MouseLeave
        LblGraph.BackColor = Color.Lavender
        LblGraph.BorderStyle = BorderStyle.None
    End Sub
#End Region

#Region " LBL Options "
    ''' <summary>
    ''' Reads the grid's current sizes from row 1, taking the height from column 0 and the width
    ''' from column 1. This needs at least two rows and two columns, because setting Row or Col past
    ''' the grid's range fails.
    ''' </summary>
    Private Sub LblOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblOptions.Click
        PnlSearch.Visible = False
        PnlGraph.Visible = False
        PnlPrint.Visible = False
        PnlOptions.Visible = True
        Dim LOC As Point
        LOC.X = PnlMenue.Location.X + 164
        LOC.Y = PnlMenue.Location.Y + 24
        PnlSearch.Location = LOC

        With grd_Apps
            .Col = 0
            .Row = 1
            TxtCellHight.Text = .CellHeight
            .Col = 1
            .Row = 1
            TxtCellWidth.Text = .CellWidth
        End With
    End Sub

    ''' <summary>
    ''' Cancel only hides the panel. Any edits to the size boxes stay in the text boxes and are read
    ''' again by the next OK.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptCancel.Click
        PnlOptions.Visible = False
    End Sub

    Private Sub LblOpions_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblOptions.MouseHover
        LblOptions.BackColor = Color.Aquamarine
        LblOptions.BorderStyle = BorderStyle.FixedSingle
    End Sub

    Private Sub LblOpions_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblOptions.MouseLeave
        LblOptions.BackColor = Color.Lavender
        LblOptions.BorderStyle = BorderStyle.None
    End Sub

    ''' <summary>
    ''' Saves the startup doctor and then applies the typed cell sizes. Dr is closed first because
    ''' the shared connection cannot run another command while that reader is open. The UPDATE has
    ''' no WHERE clause, so every Setup row gets the value.
    ''' </summary>
    Private Sub CmdOptOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptOk.Click
        State()

        If Not Dr.IsClosed Then
            Dr.Close()
        End If
        cmd.CommandText = "Update Setup set Setup_StartUp_Doc_App=" & GetItemData(CmbOptDoctor, -1)
        cmd.ExecuteNonQuery()
        Dim NEWH As Integer = 225
        Dim NEWW As Integer = 1665
        Dim H As Integer
        ' A blank box counts as 0. Text that is not numeric throws when it is assigned to the
        ' Integer, and nothing here catches it.
        If Trim(TxtCellHight.Text = "") Then
            H = 0
        Else
            H = TxtCellHight.Text
        End If
        Dim w As Integer
        If Trim(TxtCellWidth.Text = "") Then
            w = 0
        Else
            w = TxtCellWidth.Text
        End If
        ' Sizes of 0/0, or exactly the default 225/1665, only close the panel and leave the grid
        ' alone. Any other pair, such as 300/1665, resizes every row and column from index 1 and
        ' leaves the panel open. Row 0 and column 0 are never resized.
        If h = 0 And w = 0 Then
            PnlOptions.Visible = False
        ElseIf h = NEWH And w = NEWW Then
            PnlOptions.Visible = False
        Else
            With grd_Apps
                Dim R, c As Object
                For R = 1 To .Rows - 1
                    .RowHeight(R) = H
                Next
                For c = 1 To .Cols - 1
                    .ColWidth(c) = w
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' Puts the default height 225 and width 1665 into the boxes, reads them back and applies them
    ''' to every row and column from index 1. Unlike CmdOptOk, it neither saves the startup doctor
    ''' nor closes the panel.
    ''' </summary>
    Private Sub CmdOptDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptDefault.Click
        Dim NEWH As Integer = 225
        Dim NEWW As Integer = 1665
        TxtCellHight.Text = NEWH.ToString
        TxtCellWidth.Text = NEWW.ToString
        Dim H As Integer
        If Trim(TxtCellHight.Text = "") Then
            H = 0
        Else
            H = TxtCellHight.Text
        End If
        Dim w As Integer
        If Trim(TxtCellHight.Text = "") Then
            w = 0
        Else
            w = TxtCellWidth.Text
        End If
        With grd_Apps
            Dim R, c As Object
            For R = 1 To .Rows - 1
                .RowHeight(R) = H
            Next
            For c = 1 To .Cols - 1
                .ColWidth(c) = w
            Next
        End With
    End Sub

    ''' <summary>
    ''' Label3 acts as a second close for the options panel, with the same effect as Cancel.
    ''' </summary>
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        PnlOptions.Visible = False
    End Sub

#End Region

#Region " Graph Setup "
    ''' <summary>
    ''' Switches the panel between print mode and graph mode. Checked shows the date pickers,
    ''' doctor, grouping, patient search and Print controls. Unchecked shows btn1 and the
    ''' doctor-scope radios with RDONEDOC selected, hides the print-only controls and retitles the
    ''' group box.
    ''' </summary>
    Private Sub RDPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDPrint.CheckedChanged
        If RDPrint.Checked = True Then
            btn1.Visible = False
            btn2.Visible = False
            RDONEDOC.Visible = False
            RDALL.Visible = False
            DTFrom.Visible = True
            DtTo.Visible = True
            cmbdoc.Visible = True
            ChkGroup.Visible = True
            CmdPrint.Visible = True
            Label28.Visible = True
            txtPatient.Visible = True
            CmbSePatient.Visible = True
            Label30.Visible = True
            GrbPrint.Text = "Print"
        Else
            btn1.Visible = True
            RDONEDOC.Visible = True
            RDALL.Visible = True
            RDONEDOC.Checked = True
            DTFrom.Visible = True
            DtTo.Visible = True
            cmbdoc.Visible = True
            ChkGroup.Visible = False
            CmdPrint.Visible = False
            Label28.Visible = False
            CmbSePatient.Visible = False
            CmbSePatient.Visible = False
            Label30.Visible = False
            GrbPrint.Text = "Graph Print"
        End If

    End Sub
#End Region

#Region "Searching for record"

    Private Sub grd_Apps_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Apps.Enter
    End Sub

#End Region

#Region "Text"

    ''' <summary>
    ''' Resets patientId when the trimmed text is blank, then sends IsNumeric of the trimmed text to
    ''' subGridResult so that digits search by mobile and anything else by name. Exceptions are
    ''' swallowed, and the result grid and its panel are shown either way.
    ''' </summary>
    Private Sub txtPatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim N As Object
        Dim NI As Boolean = False

        Try
            If Trim(txtPatient.Text) = "" Then
                patientId = 0
                N = patientId
            End If
            NI = IsNumeric(Trim(txtPatient.Text))
            subGridResult(NI)

        Catch ex As Exception

        End Try

        gridResult.Visible = True
        pPoss.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the search filter from txtPatient and loads the matches into gridResult. Numeric text
    ''' matches the start of patient_mobile. Other text matches the start of either "firstname
    ''' lastname" or lastname alone. Both filters are limited to patient_doctor in allEmp, and
    ''' quotes are doubled, so the text O'Neil becomes 'O''Neil%'.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)

        Dim Criteria As String = ""

        If N = True Then

            If Trim(txtPatient.Text) <> "" Then

                If Criteria = "" Then
                    Criteria = "(patient_Details.patient_mobile like '" & Replace(Trim(txtPatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    Criteria = " and (patient_Details.patient_mobile like '" & Replace(Trim(txtPatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If

            End If

        Else
            If Trim(txtPatient.Text) <> "" Then
                If Criteria = "" Then
                    Criteria = "(Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname like '" & Replace(Trim(txtPatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtPatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    Criteria = " and (Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname like '" & Replace(Trim(txtPatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtPatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If

        End If

        State()

        ' Fill adds to a table that already exists, so the tables are cleared first to keep
        ' earlier results out of this search.
        ds.Tables.Clear()

        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"

        ' A filtered search sorts by patient_regno ascending, and an unfiltered one sorts
        ' descending.
        If Criteria <> "" Then
            Sql = Sql + " where (" & Criteria & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patient_regno Desc"
        End If

        cmd.CommandText = Sql

        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")

        gridResult.DataSource = ds.Tables("PATIENT_DETAILS")

        ' Columns are addressed by position in the SELECT order above. Column 0 is patientId and
        ' stays hidden, because gridResult_CellClick reads the id from cell 0, while 1, 3 and 4
        ' are the only visible columns.
        With gridResult
            .Columns(0).Visible = False

            .Columns(1).HeaderCell.Value = "Patient Name"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(3).HeaderCell.Value = "Type#"

            .Columns(2).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With

    End Sub


    Private Sub txtPatient_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPatient.TextChanged
        SearchCustomers()
    End Sub

    ''' <summary>
    ''' Exits early on blank text after resetting patientId, which leaves the result grid as it was.
    ''' Otherwise it asks PatientSearch for rows using the numeric flag, both combo indexes and the
    ''' trimmed text. Any failure, including a result with fewer than eight columns, is swallowed,
    ''' and the result grid, pPoss and Label29 are still shown.
    ''' </summary>
    Private Sub SearchCustomers()
        Dim N As Object
        Dim NI As Boolean = False

        Try
            If Trim(txtPatient.Text) = "" Then
                patientId = 0
                N = patientId
                Exit Sub
            End If
            NI = IsNumeric(Trim(txtPatient.Text))
            gridResult.DataSource = PatientSearch(NI, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(txtPatient.Text))

            ' Only columns 1 and 4 stay visible here, so this grid hides the owner-type column
            ' that subGridResult shows. Column 0 must stay the patient id for
            ' gridResult_CellClick.
            With gridResult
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
        End Try
        gridResult.Visible = True
        pPoss.Visible = True
        Label29.Visible = True
    End Sub

    Private Sub gridResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Dim R As Integer
        Try
            With gridResult
                R = .CurrentCell.RowIndex
                ' Cell 0 is the hidden patientId column and cell 1 the visible name, as laid out
                ' in SearchCustomers. An empty grid or a null id throws, and the Catch leaves the result
                ' panel open.
                patientId = .Rows(R).Cells(0).Value
                txtPatient.Text = .Rows(R).Cells(1).Value.ToString
            End With
            ' This must stay after the text assignment above. That assignment raises TextChanged,
            ' which runs SearchCustomers again and shows pPoss, so hiding it any earlier would be undone.
            pPoss.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Changing either combo reruns the search with the current text, so the grid always reflects
    ''' both combos and the text together.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        SearchCustomers()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        SearchCustomers()
    End Sub

    ''' <summary>
    ''' Label29 closes the result list by hiding the grid, pPoss and itself. The next call to
    ''' SearchCustomers shows all three again.
    ''' </summary>
    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label29.Click
        gridResult.Visible = False
        pPoss.Visible = False

        Label29.Visible = False

    End Sub

#End Region


    ''' <summary>
    ''' The handler does not test Checked, so any change of RDGPrint, whether checking or
    ''' unchecking, hides the patient search controls and shows Label30.
    ''' </summary>
    Private Sub RDGPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDGPrint.CheckedChanged
        Label28.Visible = False
        txtPatient.Visible = False
        CmbSePatient.Visible = False
        Label30.Visible = True
    End Sub
End Class
