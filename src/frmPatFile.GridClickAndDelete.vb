' Drives the customer/patient record screen: clicking a grid row copies that row's cells into
' either the person or the company fields. The click also sets shared form state (patientId,
' OwnerType, OwnerDoctor, imageCell, ImagePath, Gs_SelectionFormula) that later handlers read.
' Delete, for example, does nothing while patientId is 0, and it uses imageCell to remove the
' photo file, so a row click must come first. Upload works out where a chosen photo belongs from
' appPath. Clear resets every field and search setting and puts the form back into new-record
' mode. The list-print button maps the group-by choice to a report type before opening the report
' form.
Imports System.Data.OleDb
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the clicked row by fixed column positions (0 id, 1 file number, 3 owner type, 10 to 12
    ''' names, 25 photo, 31 doctor, 35 disease list, 36 entry date). An OwnerType of 0 fills the
    ''' person panel, and any other value fills the company panel. The other radio button is
    ''' disabled so the record type can't be switched while editing.
    ''' </summary>
    Private Sub gridPatient_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatient.CellClick
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = True
        Try
            With gridPatient
                Dim Row As Int16
                Row = .CurrentCell.RowIndex
                ' Any exception from here on skips the remaining assignments, but the Catch still
                ' builds the report filter, and the button and format steps after End Try still
                ' run.
                patientId = CInt(.Rows(Row).Cells(0).Value.ToString)
                txtFile.Text = .Rows(Row).Cells(1).Value.ToString
                OwnerType = .Rows(Row).Cells(3).Value
                If OwnerType = 0 Then
                    RDPerson.Checked = True
                    RDCompany.Checked = False
                    txtFirstname.Text = .Rows(Row).Cells(10).Value.ToString
                    txtMI.Text = .Rows(Row).Cells(11).Value.ToString
                    txtLastName.Text = .Rows(Row).Cells(12).Value.ToString
                    txtMobile.Text = .Rows(Row).Cells(5).Value.ToString
                    txtPhone.Text = .Rows(Row).Cells(6).Value.ToString
                    txtFax.Text = .Rows(Row).Cells(7).Value.ToString
                    txtAddress1.Text = .Rows(Row).Cells(14).Value.ToString
                    txtZip.Text = .Rows(Row).Cells(15).Value.ToString
                    txtCity.Text = .Rows(Row).Cells(9).Value.ToString
                    txtState.Text = .Rows(Row).Cells(21).Value.ToString
                    txtEmail.Text = .Rows(Row).Cells(8).Value.ToString
                    ' A DBNull id becomes 0 before Val, so the combo is asked for id 0 instead of
                    ' failing.
                    SelectCombo(cmbCountry, Val(IIf(IsDBNull(.Rows(Row).Cells(17).Value), 0, .Rows(Row).Cells(17).Value)), "")
                    SelectCombo(cmbSex, Val(IIf(IsDBNull(.Rows(Row).Cells(16).Value), 0, .Rows(Row).Cells(16).Value)), "")
                    SelectCombo(cmbTitle, Val(IIf(IsDBNull(.Rows(Row).Cells(18).Value), 0, .Rows(Row).Cells(18).Value)), "")
                    RDPerson.Enabled = True
                    RDCompany.Enabled = False
                Else
                    RDCompany.Checked = True
                    RDPerson.Checked = False
                    txtCompanyName.Text = .Rows(Row).Cells(10).Value.ToString
                    TxtComoanyPhone.Text = .Rows(Row).Cells(6).Value.ToString
                    txtCompanyFax.Text = .Rows(Row).Cells(7).Value.ToString
                    txtAddress.Text = .Rows(Row).Cells(14).Value.ToString
                    TxtCompanyZipCode.Text = .Rows(Row).Cells(15).Value.ToString
                    txtCompanyCity.Text = .Rows(Row).Cells(9).Value.ToString
                    txtCompanyState.Text = .Rows(Row).Cells(21).Value.ToString
                    txtCompanyEmail.Text = .Rows(Row).Cells(8).Value.ToString
                    SelectCombo(CmbCoCountry, Val(IIf(IsDBNull(.Rows(Row).Cells(17).Value), 0, .Rows(Row).Cells(17).Value)), "")
                    ' The company contact fields show "0" when the column is DBNull, not an empty
                    ' box.
                    txtName.Text = IIf(IsDBNull(.Rows(Row).Cells(29).Value), 0, .Rows(Row).Cells(29).Value)
                    TxtContactMob.Text = IIf(IsDBNull(.Rows(Row).Cells(5).Value), 0, .Rows(Row).Cells(5).Value)
                    txtcontactmail.Text = IIf(IsDBNull(.Rows(Row).Cells(30).Value), 0, .Rows(Row).Cells(30).Value)
                    RDPerson.Enabled = False
                    RDCompany.Enabled = True
                End If
                SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(Row).Cells(31).Value), 0, .Rows(Row).Cells(31).Value)), "")
                SelectCombo(cmbReferral, Val(IIf(IsDBNull(.Rows(Row).Cells(24).Value), 0, .Rows(Row).Cells(24).Value)), "")
                txtMedication.Text = .Rows(Row).Cells(23).Value.ToString
                txtNotes.Text = .Rows(Row).Cells(26).Value.ToString
                ' Holds the same doctor id that was just selected in cmbDoctor from column 31.
                OwnerDoctor = Val(IIf(IsDBNull(.Rows(Row).Cells(31).Value), 0, .Rows(Row).Cells(31).Value))
                imageCell = .Rows(Row).Cells(25).Value.ToString
                ' The two default placeholder photos are stored relative to the program folder.
                ' Here they become absolute with forward slashes; for example
                ' "Images\PatPhoto\man.jpg" becomes BaseDirectory & "/Images/PatPhoto/man.jpg".
                ' The delete handler relies on that forward-slash form to spare them.
                If imageCell = "Images\PatPhoto\man.jpg" Or imageCell = "Images\PatPhoto\female photo.jpg" Then
                    imageCell = AppDomain.CurrentDomain.BaseDirectory & "/" & imageCell.Replace("\", "/")
                End If
                pbPatient.ImageLocation = ""
                If imageCell = "0" Then pbPatient.ImageLocation = ""
                ImagePath = imageCell
                Gs_SelectionFormula = ""
                ' This Crystal Reports record-selection formula limits a report to the selected
                ' record, for example "{PATIENT_DETAILS.patientId}  = 42".
                Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}  = " & patientId

                txtMedication.Enabled = True
                cmbReferral.Enabled = True
                gridPatient.Visible = True
                GroupBox2.Enabled = True

                GroupBox3.Text = "Customer Photo"
                ' A stored value of "0" means there is no photo, so the picture box is left empty.
                If imageCell <> "0" Then pbPatient.ImageLocation = imageCell
                OwnerImage = imageCell
                ImagePath = imageCell

                SelectCombo(cmbDesignation, Val(IIf(IsDBNull(.Rows(Row).Cells(32).Value), 0, .Rows(Row).Cells(32).Value)), "")
                SelectCombo(cmbSpeciality, Val(IIf(IsDBNull(.Rows(Row).Cells(33).Value), 0, .Rows(Row).Cells(33).Value)), "")
                SelectCombo(CmbClass, Val(IIf(IsDBNull(.Rows(Row).Cells(34).Value), 0, .Rows(Row).Cells(34).Value)), "")
                ' CDate throws if column 36 holds no date, which sends control to the Catch.
                dtpEntry.Value = CDate(.Rows(Row).Cells(36).Value)
                Dim x As Object
                ' Column 35 holds comma-separated disease ids. If the first id is 0, every item is
                ' checked first; otherwise every item is cleared first. Then each listed id is
                ' passed to CheckItem with True. For example, "3,5" clears all items and then
                ' hands over 3 and 5.
                x = Split(.Rows(Row).Cells(35).Value, ",")
                Dim yy As Boolean
                Dim i As Object
                yy = True
                If x(0) = 0 Then
                    yy = True
                Else
                    yy = False
                End If
                For i = 0 To clbDisease.Items.Count - 1
                    clbDisease.SetItemChecked(i, yy)
                Next
                For i = 0 To UBound(x)
                    CheckItem(clbDisease, True, CInt(x(i)), "")
                Next
            End With
        Catch ex As Exception
            Gs_SelectionFormula = ""
            Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}  = " & patientId
        End Try
        ' After a row loads, Edit is enabled and Save is disabled, so the loaded record can't be
        ' saved as a new one until Clear is pressed.
        cmdEdit.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
        ApplyFormat(dtpEntry)
    End Sub

    ''' <summary>
    ''' Each of these numeric fields passes itself to IsNumber on every text change.
    ''' </summary>
    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        IsNumber(txtPhone)
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        IsNumber(txtFax)
    End Sub
    Private Sub txtMobile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobile.TextChanged
        IsNumber(txtMobile)
    End Sub

    Private Sub txtZip_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtZip.TextChanged
        ' Setting Text moves the caret to the start, so its position is restored after the
        ' uppercased text.
        Dim pos As Integer = txtZip.SelectionStart
        txtZip.Text = UCase(txtZip.Text)
        txtZip.SelectionStart = pos
    End Sub

    ''' <summary>
    ''' Despite the button's name, this opens the default mail program through a mailto: URI. It
    ''' uses the company email when the company option is checked and the person email otherwise.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If RDCompany.Checked = False Then
            If txtEmail.Text <> "" Then
                System.Diagnostics.Process.Start("mailto:" + txtEmail.Text)
            Else
                MsgBox("This Customer has no Email", MsgBoxStyle.Information, msgTitle)
            End If
        Else
            If txtCompanyEmail.Text <> "" Then
                System.Diagnostics.Process.Start("mailto:" + txtCompanyEmail.Text)
            Else
                MsgBox("That Company has no Email", MsgBoxStyle.Information, msgTitle)
            End If
        End If
    End Sub

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click

        ClearI = 0
        ' The file name is reset so a cancelled dialog leaves it empty and the handler exits
        ' without changing ImagePath.
        ofdPatientPhoto.FileName = ""
        ofdPatientPhoto.ShowDialog()
        Try
            If ofdPatientPhoto.FileName = "" Then Exit Sub

            Path = ""
            ImagePath = ofdPatientPhoto.FileName
            imgname = ImagePath.Substring(ImagePath.LastIndexOfAny("\/".ToCharArray))
            ' The preview shows the file where it was picked. This handler only computes ImagePath
            ' and copies nothing.
            pbPatient.ImageLocation = ofdPatientPhoto.FileName
            Dim SubPath As Object

            ' When the database is not in its default place under the application folder, images
            ' are placed two levels above the .mdb file. For example,
            ' "D:\Data\database\PelnoTro08.mdb" gives "D:\Data\Images\PatPhoto\<photo>".
            If appPath <> AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb" Then
                SubPath = appPath.Split("\/".ToCharArray)
                ' Stopping at Length - 3 drops the last two segments, the database folder and the
                ' .mdb file name.
                For i As Integer = 0 To SubPath.Length - 3

                    ' Empty segments, such as those from a leading "\\" network path, are kept as
                    ' bare slashes so the path shape survives.
                    If SubPath(i) = "" Then
                        Path += "/"
                    Else
                        Path = Path & SubPath(i) & "/"
                    End If

                Next
                SubPath = ImagePath.Split("\/".ToCharArray)
                ImagePath = ""
                Dim photoName As String
                photoName = SubPath(SubPath.Length - 1)


                Path += "Images"
                ImagePath = Path & "/PatPhoto/" & photoName
            Else
                ImagePath = patpath & "Images/PatPhoto" & imgname
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearME()
    End Sub

    ''' <summary>
    ''' Puts the form back into new-record mode. Combos go to index 0 (the patient search combo to
    ''' 1), the search query returns to all of Patient_Details, and loadClinicData is called.
    ''' Setting patientId to 0 also makes Delete a no-op until another row is clicked.
    ''' </summary>
    Private Sub clearME()
        CmbClass.SelectedIndex = 0
        Dim i As Object
        For i = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(i, False)
        Next
        cmbDesignation.SelectedIndex = 0
        cmbSpeciality.SelectedIndex = 0

        txtMedication.Enabled = True
        cmbReferral.Enabled = True
        gridPatient.Visible = True
        GroupBox2.Enabled = True
        OwnerType = 0


        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        cmbTitle.SelectedIndex = 0
        txtFirstname.Text = ""
        txtMI.Text = ""
        txtLastName.Text = ""
        txtFile.Text = ""
        txtemployeer.Text = ""
        txtoccupation.Text = ""
        cmbSex.SelectedIndex = 0
        dtpEntry.Value = Now
        cmbDoctor.SelectedIndex = 0
        txtPhone.Text = ""
        txtFax.Text = ""
        txtMedication.Text = ""
        txtMobile.Text = ""
        txtEmail.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtCity.Text = ""
        txtState.Text = ""
        txtZip.Text = ""
        cmbCountry.SelectedIndex = 0
        cmbReferral.SelectedIndex = 0
        pbPatient.ImageLocation = 0
        pbPatient.ImageLocation = ""
        ImagePath = 0
        imgname = ""
        txtNotes.Text = ""
        txtSePatient.Text = ""
        txtSePatient.Width = 191
        PatLastName.Text = ""
        cmbSePatient.SelectedIndex = 1
        cmbSeCountry.SelectedIndex = 0
        cmbGroupBy.SelectedIndex = 0
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        gridResult.Visible = False
        pPoss.Visible = False

        SCond = ""
        NameS = 0

        Gs_SelectionFormula = ""
        SCond = ""
        SelectQ = "Select * from Patient_Details "
        txtSePatient.Text = ""
        PatLastName.Text = ""
        cmbSePatient.SelectedIndex = 1
        cmbSeCountry.SelectedIndex = 0
        cmbGroupBy.SelectedIndex = 0
        groupType = 0
        NoName = 0
        loadClinicData()
        Err.Clear()
        Cmbgraph.SelectedIndex = 0
        Dtfrom.Value = Date.Today
        Dtto.Value = Date.Today
        cmdSave.Enabled = True

        FormValidate(Me)
        ' Delete and Edit stay disabled until a grid row is clicked again.
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        patientId = 0
        TxtComoanyPhone.Text = ""
        txtCompanyCity.Text = ""
        txtCompanyEmail.Text = ""
        txtCompanyFax.Text = ""
        txtCompanyName.Text = ""
        txtCompanyState.Text = ""
        TxtCompanyZipCode.Text = ""
        txtAddress.Text = ""
        txtName.Text = ""
        txtcontactmail.Text = ""
        TxtContactMob.Text = ""
        CmbCoCountry.SelectedIndex = 0
        RDPerson.Enabled = True
        RDCompany.Enabled = True

        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        ApplyFormat(dtpEntry)
    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Index 1 of the doctor list acts as a command, not a doctor. It hands this form to
        ' closeallButNotThis and then opens frmDoctorStuff.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub

    ''' <summary>
    ''' Removes dependent rows before the Patient_Details row: appointments, diseases, Rx, Rx
    ''' photos, dispensing, then each invoice's amounts, payments and treatments before the invoice
    ''' itself. State() is called before each block of statements.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If patientId = 0 Then
            Exit Sub
        End If
        Dim MsgStr As String
        MsgStr = "Are you sure Of deleting Selected Customer with all data that linked with?"
        If MsgBox(MsgStr, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            Sql = "delete * from appointments where app_patientId =" & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            State()
            Sql = "delete * from patient_diseases where patientid =" & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            State()
            Sql = "delete * from Rx where rx_patient =" & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            State()
            Sql = "delete from RXPhotos where patientId=" & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            State()
            Sql = "delete * from dispense where Patient_Id=" & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            ' Invoice ids are collected and the reader is closed before any delete runs, because
            ' an OleDb connection can't run other commands while a DataReader on it is open.
            Dim InvArray As New ArrayList, i As Integer = 0
            State()
            Sql = "Select inv_id from invoices where inv_patientId = " & patientId
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Do While Dr.Read
                    InvArray.Add(CInt((Dr("inv_id"))))
                Loop
            End If
            Dr.Close()
            For i = 0 To InvArray.Count - 1
                cmd.CommandText = "Delete * from Inv_amounts where inv_id = " & InvArray(i)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete * from inv_payments where inv_id = " & InvArray(i)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete * from inv_treatments where inv_id = " & InvArray(i)
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete * from invoices where inv_id = ?"
                ' Parameters are cleared both before and after, so the concatenated statements on
                ' the next pass carry no stray "?" value.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("?", InvArray(i))
                cmd.ExecuteNonQuery()
                cmd.Parameters.Clear()
            Next
            State()
            Sql = "delete from Patient_Details where patientId=" & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' The photo file is removed only when it exists and isn't one of the shared
            ' placeholder images. imageCell comes from the last row click, so it matches the
            ' record just deleted.
            If File.Exists(imageCell) = True AndAlso Not imageCell.EndsWith("Images/PatPhoto/man.jpg") AndAlso Not imageCell.EndsWith("Images/PatPhoto/female photo.jpg") Then
                File.Delete(imageCell)
            End If
            MsgBox("Data Was Deleted Successfuly", MsgBoxStyle.OkOnly, msgTitle)
            ' clearME resets the form, and gridView then reloads the grid without the deleted
            ' record.
            clearME()
            gridView()
        Else
            Exit Sub
        End If
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        ' The search reloads the grid and disables per-record printing until a row is clicked.
        gridView()
        clickS = False
    End Sub

    Private Sub cmdPriList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriList.Click
        ReportState()
        ' An empty formula means the report is not limited to one record, unlike the filter set by
        ' a row click.
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        ' Group-by index 0 to 7 maps in order to PatientFile, Patient_DoctorView, Patient_City,
        ' Sales_Leads, Customer_Type, Customer_Designation, Customer_Department and
        ' Customer_Grade. Any other index leaves Gd_Report at its previous value.
        If cmbGroupBy.SelectedIndex = 0 Then
            Gd_Report = ReportsType.PatientFile
        ElseIf cmbGroupBy.SelectedIndex = 1 Then
            Gd_Report = ReportsType.Patient_DoctorView
        End If
        If cmbGroupBy.SelectedIndex = 2 Then
            Gd_Report = ReportsType.Patient_City
        End If
        If cmbGroupBy.SelectedIndex = 3 Then
            Gd_Report = ReportsType.Sales_Leads
        End If
        If cmbGroupBy.SelectedIndex = 4 Then
            Gd_Report = ReportsType.Customer_Type
        End If
        If cmbGroupBy.SelectedIndex = 5 Then
            Gd_Report = ReportsType.Customer_Designation
        End If
        If cmbGroupBy.SelectedIndex = 6 Then
            Gd_Report = ReportsType.Customer_Department
        End If
        If cmbGroupBy.SelectedIndex = 7 Then
            Gd_Report = ReportsType.Customer_Grade
        End If

        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

End Class
