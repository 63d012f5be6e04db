' Handlers for the patient file form: picking a row in the search grid, upper-casing typed text,
' asking for a patient graph report, and small pop-up panels that add or delete lookup rows
' (designations, classes, countries). Each database action starts with State(), then sets the
' shared cmd.CommandText from a concatenated Sql string and executes it. Any text placed inside a
' SQL literal has its single quotes doubled first. After an insert or delete the affected combo is
' cleared and refilled by LoadCombo from a "select … as code, … as name" query with a placeholder
' first item. GetItemData then reads the code of the chosen item for deletes.
Imports CrystalDecisions.CrystalReports.Engine
Imports DordaNix.RMadule

Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the picked row of gridResult into shared fields and the search box. The column layout
    ''' depends on which search filled the grid, and Label32's text tells them apart. In "Customer"
    ''' mode, cell 0 is patientId, cell 2 is a type value and cells 1, 5 and 7 hold the name parts.
    ''' Otherwise cells 0, 1 and 2 are SEPetId, SEOwnerId and the display text. Any exception, such
    ''' as a Nothing cell value or no current cell, is swallowed, and the closing hide steps are
    ''' then skipped.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Try

            With gridResult
                ' nrow is a Short, so a row index above 32767 would overflow; the Catch absorbs
                ' that and nothing is copied.
                Dim nrow As Short
                If Me.Label32.Text = "Customer" Then
                    nrow = .CurrentCell.RowIndex
                    patientId = .Rows(nrow).Cells(0).Value.ToString()
                    pPoss.Visible = True
                    clickS = True
                    Dim patType As Byte
                    ' Cell 2 is narrowed into a Byte; a value outside 0 to 255 throws and ends the
                    ' handler in the Catch.
                    patType = .Rows(nrow).Cells(2).Value

                    ' A patType of 0 equals False. Such a row fills the search box from cell 5,
                    ' selects search mode 0 and leaves the last name editable. Any non-zero value
                    ' uses cell 1 and mode 1, and locks the last name box.
                    If patType = False Then
                        txtSePatient.Text = .Rows(nrow).Cells(5).Value.ToString
                        cmbSePatient.SelectedIndex = 0
                        PatLastName.Text = IIf(IsDBNull(.Rows(nrow).Cells(7).Value.ToString), "", .Rows(nrow).Cells(7).Value.ToString)
                        PatLastName.Enabled = True
                    Else
                        txtSePatient.Text = .Rows(nrow).Cells(1).Value.ToString
                        cmbSePatient.SelectedIndex = 1
                        PatLastName.Text = IIf(IsDBNull(.Rows(nrow).Cells(7).Value.ToString), "", .Rows(nrow).Cells(7).Value.ToString)
                        PatLastName.Enabled = False
                    End If


                Else

                    ' In the non-customer layout both ids are kept as strings, and clickS is set
                    ' just as in the customer branch.
                    nrow = .CurrentCell.RowIndex
                    SEPetId = .Rows(nrow).Cells(0).Value.ToString
                    SEOwnerId = .Rows(nrow).Cells(1).Value.ToString
                    clickS = True
                    txtSePatient.Text = .Rows(nrow).Cells(2).Value.ToString

                End If
            End With

            ' Hiding the grid and pPoss together closes the result pop-up once a row has been
            ' taken. This runs only if every step above succeeded.
            gridResult.Visible = False
            pPoss.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each Leave handler below replaces its box's text with the result of upper when focus leaves
    ''' the box. The same pattern covers the name, address, city, state, email, medication and notes
    ''' boxes.
    ''' </summary>
    Private Sub txtFirstname_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstname.Leave
        txtFirstname.Text = upper(txtFirstname.Text)
    End Sub
    Private Sub txtMI_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMI.Leave
        txtMI.Text = upper(txtMI.Text)
    End Sub
    Private Sub txtLastName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Leave
        txtLastName.Text = upper(txtLastName.Text)
    End Sub
    Private Sub txtAddress1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.Leave
        txtAddress1.Text = upper(txtAddress1.Text)
    End Sub
    Private Sub txtState_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtState.Leave
        txtState.Text = upper(txtState.Text)
    End Sub
    Private Sub txtCity_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.Text = upper(txtCity.Text)
    End Sub
    Private Sub txtEmail_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        txtEmail.Text = upper(txtEmail.Text)
    End Sub
    Private Sub txtMedication_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMedication.Leave
        txtMedication.Text = upper(txtMedication.Text)
    End Sub
    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        txtNotes.Text = upper(txtNotes.Text)
    End Sub


    ''' <summary>
    ''' Clears the shown photo by emptying ImageLocation. ClearI is set to 1 only after that
    ''' succeeds, so a failure leaves the flag as it was.
    ''' </summary>
    Private Sub cmdClearPh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearPh.Click
        Try
            pbPatient.ImageLocation = ""
            ClearI = 1
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Hides the result pop-up and its grid without taking a row, the same two steps lbexit_Click
    ''' performs.
    ''' </summary>
    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pPoss.Visible = False
        gridResult.Visible = False
    End Sub
    ''' <summary>
    ''' Only index 1 of cmbReferral acts. It records FormName.PatientFile in Frm_Enum, passes that
    ''' and this form to closeallButNotThis, then shows frmReferral. Other indexes do nothing.
    ''' </summary>
    Private Sub cmbReferral_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReferral.SelectedIndexChanged
        If cmbReferral.SelectedIndex = 1 Then

            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)

            frmReferral.Show()
        End If
    End Sub
    ''' <summary>
    ''' Sets the shared Gd_Report and Gs_SelectionFormula and then shows frmReport. ReportState()
    ''' runs first on every click, even when the choice is then rejected.
    ''' </summary>
    Private Sub cmdgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdgr.Click

        ReportState()

        ' The formula is cleared before the choice is checked, so a rejected choice leaves it
        ' empty rather than holding the previous date range.
        Gs_SelectionFormula = ""
        ' Index 0 or the text "-select-" means no graph was chosen. Only an error-provider mark is
        ' set on Cmbgraph, and no report is opened.
        If Cmbgraph.SelectedIndex = 0 Or Cmbgraph.Text = "-select-" Then
            Err.SetError(Cmbgraph, "Select Patient Graph")
        Else
            Me.Cursor = Cursors.WaitCursor
            ' Indexes 1, 2 and 3 map to the disease, customer grade and city graphs. Any higher
            ' index leaves Gd_Report at its earlier value but still opens the report.
            If Cmbgraph.SelectedIndex = 1 Then
                Gd_Report = ReportsType.GRDisease
            ElseIf Cmbgraph.SelectedIndex = 2 Then
                Gd_Report = ReportsType.GrCustomer_Grade
            ElseIf Cmbgraph.SelectedIndex = 3 Then

                Gd_Report = ReportsType.Grpat_City
            End If

            ' Builds a Crystal Reports record selection formula on patient_entrydate with #…# date
            ' literals. Both ends are inclusive (>= and <=). The dates come from
            ' ToShortDateString, so their text follows the current culture's short date pattern.
            Gs_SelectionFormula = "{PATIENT_DETAILS.patient_entrydate} >=#" & Dtfrom.Value.ToShortDateString & "# and {PATIENT_DETAILS.patient_entrydate} <= #" & Dtto.Value.ToShortDateString & "#"

            ' The viewer's group tree button is turned off before the report form is shown.
            frmReport.rptViewer.ShowGroupTreeButton = False
            frmReport.Show()

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the button turning on and the one turning off. The Checked
    ''' test lets only the newly checked button act. It swaps which group box is visible and
    ''' retitles GrpOtherData.
    ''' </summary>
    Private Sub RDPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDPerson.CheckedChanged
        If Me.RDPerson.Checked = True Then
            GrbPerson.Visible = True
            GrbCompany.Visible = False
            GrpOtherData.Text = "Requird Data For The Person"
        End If
    End Sub

    Private Sub RDCompany_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDCompany.CheckedChanged
        If Me.RDCompany.Checked = True Then
            GrbPerson.Visible = False
            GrbCompany.Visible = True
            GrpOtherData.Text = "Requird Data For The Contact Person"
        End If
    End Sub

    ''' <summary>
    ''' Closes the search pop-up without copying anything from the grid.
    ''' </summary>
    Private Sub lbexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbexit.Click
        pPoss.Visible = False
        gridResult.Visible = False
    End Sub

#Region "Designation PANEL CODE"

    ''' <summary>
    ''' pAdd is the pop-up for a new designation; this label closes it without saving.
    ''' </summary>
    Private Sub Label41_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label41.Click
        pAdd.Visible = False
    End Sub

    ''' <summary>
    ''' Opens pAdd with an empty nCurr so a new name can be typed.
    ''' </summary>
    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        pAdd.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the designation whose code GetItemData returns for cmbDesignation. Codes 1, 2 and 3
    ''' are refused with a message naming them Admin, Employee and Nurse, before any confirmation.
    ''' After an Ok confirmation the row is deleted and cmbDesignation alone is refilled.
    ''' </summary>
    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        nCurr.Text = ""
        pAdd.Visible = False
        Dim index As Integer
        index = GetItemData(cmbDesignation)
        Select Case index
            Case 1, 2, 3
                MsgBox("Cannot delete 'Admin,Employee or Nurse' DESIGNATION", MsgBoxStyle.Critical, Clinic)
                Exit Sub

        End Select
        If MsgBox("Are You Sure ! You want to delete this DESIGNATION", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            State()
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Delete * from DESIGNATIONS " & _
                 "where desigId = " & index
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' The combo is emptied before LoadCombo refills it by name order with "-- Select --"
            ' as the placeholder, so the deleted entry no longer appears.
            cmbDesignation.Items.Clear()
            LoadCombo(cmbDesignation, "DESIGNATIONS", _
                      "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        End If
    End Sub

    ''' <summary>
    ''' Adds a designation. TextValidation(Me) must pass first, then the trimmed nCurr must not be
    ''' blank. The insert stores status 1 and today's date, formatted with LocalFormat, as both the
    ''' created and modified date. Both the edit combo and the search combo are then refilled from
    ''' DESIGNATIONS.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim valid As Boolean
        valid = True

        valid = TextValidation(Me)
        If Not valid Then

            Exit Sub
        End If


        If Trim(nCurr.Text).Equals("") Then

            Err.SetError(nCurr, "Cannot leave Currancy Blank !")
            Exit Sub

        End If
        ' Once input passes, earlier error-provider marks are removed before the insert.
        Err.Clear()
        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' Quote doubling keeps the name inside one SQL literal: a typed O'Hara is sent as
        ' 'O''Hara'.
        Sql = "Insert into DESIGNATIONS(desig_name,desig_status,desig_date_created,desig_date_modified)" & _
                    " values('" & Replace(Trim(nCurr.Text), "'", "''") & "',1,'" & Format(Today, LocalFormat) & "','" & Format(Today, LocalFormat) & "')"

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        cmbDesignation.Items.Clear()
        LoadCombo(cmbDesignation, "DESIGNATIONS", _
                  "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        ' cmbseDesignation is refilled with the same query, so a new name is offered in both lists
        ' at once.
        LoadCombo(cmbseDesignation, "DESIGNATIONS", _
                  "select desigId as code,desig_name as name from DESIGNATIONS order by desig_name", "-- Select --", 0)
        nCurr.Text = ""
        pAdd.Visible = False
        MsgBox(msgSuccess, , msgTitle)


    End Sub
#End Region


#Region "Classes PANEL CODE"

    ''' <summary>
    ''' PnlClass is the pop-up for a new class; this label closes it without saving.
    ''' </summary>
    Private Sub Label50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label50.Click
        PnlClass.Visible = False
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        TXTCLASS.Text = ""
        PnlClass.Visible = True
    End Sub

    ''' <summary>
    ''' Deletes the class whose code GetItemData returns for CmbClass after an Ok on msgDeleteCo. No
    ''' codes are protected here, unlike designations. CmbClass is refilled afterwards.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

        TXTCLASS.Text = ""
        PnlClass.Visible = False
        If MsgBox(msgDeleteCo, MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            State()
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Delete * from Classes " & _
                 "where Class_Id = " & GetItemData(CmbClass)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            CmbClass.Items.Clear()
            LoadCombo(CmbClass, "Classes", _
                      "select Class_Id as code,Class_Name as name from Classes order by Class_Name", "-- Select --", 0)
        End If
    End Sub

    ''' <summary>
    ''' Adds a class after TextValidation(Me) passes and the trimmed TXTCLASS is not blank. Only
    ''' Class_Name is inserted, so Class_Id is left for the database to assign. CmbClass is then
    ''' refilled in name order.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim valid As Boolean
        valid = True

        valid = TextValidation(Me)
        If Not valid Then

            Exit Sub
        End If


        If Trim(TXTCLASS.Text).Equals("") Then

            Err.SetError(TXTCLASS, "Cannot leave this field Blank !")
            Exit Sub

        End If
        Err.Clear()
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Sql = "Insert into Classes(Class_Name)" & _
                    " values('" & Replace(Trim(TXTCLASS.Text), "'", "''") & "')"

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        CmbClass.Items.Clear()
        LoadCombo(CmbClass, "Classes", _
                  "select Class_Id as code,Class_Name as name from Classes order by Class_Name", "-- Select --", 0)


        TXTCLASS.Text = ""
        PnlClass.Visible = False
        MsgBox(msgSuccess, , msgTitle)
    End Sub

#End Region

    ''' <summary>
    ''' Item 0 of clbDisease acts as a select-all. When item 0 is the selected item, its checked
    ''' state is copied to every other item. The other items are then counted, and item 0 is checked
    ''' only if all of them are checked. With four diseases, four checks give a counter of 4, equal
    ''' to Count - 1, so item 0 is checked; unchecking one gives 3, so item 0 is cleared. A list
    ''' holding only item 0 gets it checked, since 0 equals 0.
    ''' </summary>
    Private Sub clbDisease_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clbDisease.SelectedIndexChanged
        Try
            If clbDisease.SelectedIndex = 0 And clbDisease.GetItemChecked(0) = True Then
                For i = 1 To clbDisease.Items.Count - 1
                    clbDisease.SetItemChecked(i, True)
                Next
            ElseIf clbDisease.SelectedIndex = 0 And clbDisease.GetItemChecked(0) = False Then
                For i = 1 To clbDisease.Items.Count - 1
                    clbDisease.SetItemChecked(i, False)
                Next

            End If

            Dim counter = 0
            For i = 1 To clbDisease.Items.Count - 1
                If clbDisease.GetItemChecked(i) = True Then counter += 1
            Next
            If clbDisease.Items.Count - 1 = counter Then
                clbDisease.SetItemChecked(0, True)

            Else
                ' On an empty list, Count - 1 is -1, so this branch runs and SetItemChecked(0)
                ' throws; the empty Catch absorbs it.
                clbDisease.SetItemChecked(0, False)
            End If
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The company phone, company fax and contact mobile boxes each pass themselves to IsNumber on
    ''' every text change.
    ''' </summary>
    Private Sub TxtComoanyPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtComoanyPhone.TextChanged
        IsNumber(TxtComoanyPhone)
    End Sub
    Private Sub txtCompanyFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompanyFax.TextChanged
        IsNumber(txtCompanyFax)
    End Sub

    Private Sub TxtContactMob_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtContactMob.TextChanged
        IsNumber(TxtContactMob)
    End Sub

    Private Sub Label46_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label46.Click

    End Sub

    ''' <summary>
    ''' Panel1 is the pop-up for adding a country to cmbCountry; it opens with an empty TextBox2.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Panel1.Visible = True
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Adds a country to PATIENT_NATIONALITY with a key computed here rather than by the database.
    ''' The blank check trims, but the inserted text is not trimmed, so leading and trailing spaces
    ''' are stored as typed. Only cmbCountry is refilled, with "-Select-" as its placeholder.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Trim(TextBox2.Text) = "" Then
            Err.SetError(TextBox2, "Cannot leave this Field blank")
            Exit Sub
        End If

        Err.Clear()
        State()
        Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
        cmd.CommandText = Sql

        ' The next key is the current maximum plus one, so a highest locationId of 12 gives 13. A
        ' Max over no rows returns DBNull, which is taken as 0.
        Dim maxObj As Object = cmd.ExecuteScalar
        Dim maxkey As Integer = If(IsDBNull(maxObj), 0, CInt(maxObj))
        Dim Nextkey As Integer
        Nextkey = maxkey + 1

        ' State() runs again before the insert, as it did before the Max query.
        State()
        Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)" & _
            "Values(" & Nextkey & ",'" & Replace(TextBox2.Text, "'", "''") & "')"

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox("Data was saved successfully")
        cmbCountry.Items.Clear()

        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", _
                          "select locationId as code,location as name from PATIENT_NATIONALITY " & _
                          "order by location", "-Select-", 0)

        TextBox2.Text = ""
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Closes Panel1 and discards the typed country.
    ''' </summary>
    Private Sub Label75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label75.Click
        TextBox2.Text = ""
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Empties the country box but leaves Panel1 open.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Deletes the country chosen in cmbCountry after a Yes answer; No exits without reloading
    ''' anything. Patient ids that use the country are read into garray, and Dr is closed before any
    ''' update runs. The updates then reuse cmd while no reader is open.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        TextBox2.Text = ""
        Panel1.Visible = False
        If MsgBox("Are you sure you want to delete country " & vbCrLf & "and all data related with it?!", MsgBoxStyle.YesNo, msgTitle) = vbYes Then
            State()

            Dim garray As ArrayList
            garray = New ArrayList

            Sql = "Select patientId From PATIENT_DETAILS Where patient_country=" & GetItemData(cmbCountry)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Do While Dr.Read
                    garray.Add(Dr.Item("patientId"))
                Loop
            End If
            Dr.Close()

            ' For Each converts each stored patientId to Integer as it is assigned to val.
            Dim val As Integer = 0
            For Each val In garray
                ' Every patient pointing at this country is reset to country 0 before the
                ' country row is deleted. This keeps any patient from referring to a locationId
                ' that no longer exists.
                Sql = "update patient_Details set patient_country=0 where patientId =" & val
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next

            State()
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(cmbCountry)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data Was Deleted Successfuly", , msgTitle)
            ' After a delete the form is cleared and the grid reloaded, because the shown patient
            ' may have just had its country reset.
            clearME()
            gridView()



        Else
            Exit Sub
        End If

        ' This reload runs only after a delete, because the No branch exits earlier.
        cmbCountry.Items.Clear()

        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", _
                    "select locationId as code,location as name from PATIENT_NATIONALITY " & _
                    "order by location", "-Select-", 0)
    End Sub

    ''' <summary>
    ''' Panel2 mirrors Panel1 for the company country list CmbCoCountry, using TextBox1.
    ''' </summary>
    Private Sub PictureBox6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox6.Click
        Panel2.Visible = True
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Same Max + 1 insert into PATIENT_NATIONALITY as Button5_Click, but only CmbCoCountry is
    ''' refilled. cmbCountry keeps its old items until something else reloads it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trim(TextBox1.Text) = "" Then
            Err.SetError(TextBox1, "Cannot leave this Field blank")
            Exit Sub
        End If

        Err.Clear()
        State()
        Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
        cmd.CommandText = Sql

        Dim maxObj As Object = cmd.ExecuteScalar
        Dim maxkey As Integer = If(IsDBNull(maxObj), 0, CInt(maxObj))
        Dim Nextkey As Integer
        Nextkey = maxkey + 1

        State()
        Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)" & _
            "Values(" & Nextkey & ",'" & Replace(TextBox1.Text, "'", "''") & "')"

        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox("Data was saved successfully")
        CmbCoCountry.Items.Clear()

        LoadCombo(CmbCoCountry, "PATIENT_NATIONALITY", _
                          "select locationId as code,location as name from PATIENT_NATIONALITY " & _
                          "order by location", "-Select-", 0)

        TextBox1.Text = ""
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Closes Panel2 and discards the typed country.
    ''' </summary>
    Private Sub Label77_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label77.Click
        TextBox1.Text = ""
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Empties TextBox1 but leaves Panel2 open.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Same delete as PictureBox3_Click, but keyed on CmbCoCountry. Patients using that country are
    ''' first reset to 0, then the country row is deleted, the form is cleared and the grid
    ''' reloaded. Only CmbCoCountry is refilled at the end.
    ''' </summary>
    Private Sub PictureBox5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        TextBox1.Text = ""
        Panel2.Visible = False
        If MsgBox("Are you sure you want to delete country " & vbCrLf & "and all data related with it?!", MsgBoxStyle.YesNo, msgTitle) = vbYes Then
            State()

            Dim garray As ArrayList
            garray = New ArrayList

            Sql = "Select patientId From PATIENT_DETAILS Where patient_country=" & GetItemData(CmbCoCountry)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Do While Dr.Read
                    garray.Add(Dr.Item("patientId"))
                Loop
            End If
            Dr.Close()

            Dim val As Integer = 0
            For Each val In garray
                Sql = "update patient_Details set patient_country=0 where patientId =" & val
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next

            State()
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(CmbCoCountry)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data Was Deleted Successfuly", , msgTitle)
            clearME()
            gridView()



        Else
            Exit Sub
        End If

        CmbCoCountry.Items.Clear()

        LoadCombo(CmbCoCountry, "PATIENT_NATIONALITY", _
                    "select locationId as code,location as name from PATIENT_NATIONALITY " & _
                    "order by location", "-Select-", 0)
    End Sub

    ''' <summary>
    ''' Both the cmbpn and cmbrec lists run SearchCustomers on every selection change.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        SearchCustomers()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        SearchCustomers()
    End Sub


End Class
