' Saves a new patient record from the form when Save is clicked. The handler works in stages:
' general form validation, a row cap in trial mode, and field checks that differ for a person
' owner and a company owner. It then checks the file number for duplicates, copies the chosen
' photo, and runs an INSERT into patient_details, followed by one patient_diseases row per checked
' disease. All queries share the cmd command and the Dr reader, with State() called before
' database work and Dr closed before a new reader opens. Every failed check exits before any file
' or row is written.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form


    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim i As Object
        Dim Status As Boolean = True
        ' TextValidation runs over the whole form first, and a False result stops the save before
        ' any database access.
        Status = TextValidation(Me)
        If Status = False Then
            Exit Sub
        End If
        ' In trial mode the patient table is capped: once it holds 10 or more rows, saving is
        ' refused whatever the user answers.
        If MoSch.ISTrial = True Then
            State()
            cmd.CommandText = "Select Count(patientId) from patient_details"
            Dim CountRecord As Integer = cmd.ExecuteScalar
            If CountRecord >= 10 Then
                ' Yes tries to open the purchase page in the default browser, and either answer
                ' ends the handler without saving.
                Dim MSG As Boolean = MsgBox("Only 10 Records  allowed in the ttrial version!, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes
                If MSG = True Then
                    Try
                        Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                    End Try

                    Exit Sub
                Else
                    Exit Sub
                End If
            End If

        End If
        If Dr.IsClosed = False Then ' مهم نقفل datareader
            Dr.Close()
        End If

        Dim AllChecked As String = ""
        Dim ChkData As String = ""
        ' OwnerType picks which set of fields is checked and which INSERT is built: 0 for a person
        ' and 1 for a company. The matching INSERT writes the same 0 or 1 to Pet_Owner_SP.
        If RDPerson.Checked = True Then OwnerType = 0 Else OwnerType = 1
        Try
            ' Checks run one field at a time. The first failure sets its error mark and exits, and
            ' each check that passes clears all marks, so at most one field is flagged after a
            ' click.
            If txtFile.Text = "" Then
                Err.SetError(txtFile, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
        Catch ex As Exception

        End Try
        If OwnerType = 0 Then
            ' define required fields for application
            If cmbTitle.SelectedIndex = 0 Then
                Err.SetError(cmbTitle, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If


            If txtFirstname.Text = "" Then
                Err.SetError(txtFirstname, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If txtLastName.Text = "" Then
                Err.SetError(txtLastName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If cmbSex.SelectedIndex = 0 Then
                Err.SetError(cmbSex, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If txtMobile.Text = "" Then
                Err.SetError(txtMobile, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            ' The owner email must pass ChkValidEmail. Focus and selection move to the box so the
            ' user can retype it at once.
            If ChkValidEmail(txtEmail.Text) = False Then
                Err.SetError(txtEmail, "You have enterd Invalid Email !")
                txtEmail.Focus()
                txtEmail.SelectAll()
                Exit Sub
            Else
                Err.Clear()
            End If
        Else

            ' define required fields for application
            If txtCompanyName.Text = "" Then
                Err.SetError(txtCompanyName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            If TxtContactMob.Text = "" Then
                Err.SetError(TxtContactMob, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            If ChkValidEmail(txtcontactmail.Text) = False Then
                Err.SetError(txtcontactmail, "You have enterd Invalid Email !")
                txtcontactmail.Focus()
                txtcontactmail.SelectAll()
                Exit Sub
            Else
                Err.Clear()
            End If

        ' Despite its indentation, this check sits inside the company branch, so the company email
        ' is checked only for company owners.
        If ChkValidEmail(txtCompanyEmail.Text) = False Then
            Err.SetError(txtCompanyEmail, "You have enterd Invalid Email !")
            txtCompanyEmail.Focus()
            txtCompanyEmail.SelectAll()
            Exit Sub
        Else
            Err.Clear()
        End If
        End If

        ' Designation, speciality and at least one disease are required for both owner types.
        If cmbDesignation.SelectedIndex = 0 Then
            Err.SetError(cmbDesignation, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        If cmbSpeciality.SelectedIndex = 0 Then
            Err.SetError(cmbSpeciality, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
        End If

        ' Requiring a checked disease also keeps ChkData non-empty later, which the Mid call that
        ' trims its last comma depends on.
        If clbDisease.CheckedItems.Count = 0 Then
            Err.SetError(Label23, "Please check one at least")
            Exit Sub
        Else
            Err.Clear()
        End If


        Try

            State()

            ' The earlier reader must be closed before cmd can open another reader on the same
            ' OleDb connection.
            Dr.Close()
            ' Single quotes in the file number are doubled so they stay inside the SQL literal.
            ' Any returned row means this patient_regno is already used.
            cmd.CommandText = "select patient_regno from PATIENT_DETAILS where patient_regno='" & Replace(txtFile.Text, "'", "''") & "'"
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                MsgBox("The Pet File # already exists", MsgBoxStyle.Information, msgTitle)
                txtFile.Focus()
                Exit Sub
            End If

            Err.Clear()

            ' The doctor is checked only after the duplicate test, so a duplicate number is
            ' reported even when no doctor is chosen.
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            Try
                ' With Path empty, the photo folder is Images/PatPhoto under patpath; otherwise it
                ' is PatPhoto under Path. The Exists test skips creating a folder that is already
                ' there.
                If Path = "" Then
                    If Not System.IO.Directory.Exists(patpath & "Images/PatPhoto") Then
                        System.IO.Directory.CreateDirectory(patpath & "Images/PatPhoto")
                    End If
                Else


                    If System.IO.Directory.Exists(Path & "/PatPhoto") = False Then
                        System.IO.Directory.CreateDirectory(Path & "/PatPhoto")
                    End If
                End If
                ' The chosen photo is copied to ImagePath, overwriting any file already there. Any
                ' exception in this block is caught and the save carries on.
                System.IO.File.Copy(ofdPatientPhoto.FileName, ImagePath, True)
            Catch ex As Exception

            End Try

            ' If the first list item is checked, the disease column stores just 0. Otherwise each
            ' checked item's data is joined with trailing commas: items with data 4 and 7 give
            ' "4,7,", which is stored as "4,7".
            If clbDisease.GetItemChecked(0) = True Then
                ChkData = "0,"
            Else
                For i = 0 To clbDisease.CheckedItems.Count - 1
                    ChkData = ChkData & GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(i))) & ","
                Next i
            End If

            State()
            ' Both INSERTs set patient_status to 1. The person form fills title, last name and
            ' sex, while the company form puts the company name in patient_firstname and adds the
            ' contact name and email.
            If OwnerType = 0 Then
                cmd.CommandText = "insert into patient_details" & _
                                "(patient_regno,patient_title,patient_firstname,patient_lastname,patient_phone,patient_fax,patient_mobile,patient_sex," & _
                               "patient_doctor,patient_entrydate,patient_address1,patient_zip,patient_city,patient_state,patient_country,patient_email," & _
                                "patient_reference,patient_medication,patient_image,patinet_notes,patient_status,Pet_Owner_SP,Designation_Id,Department_Id,Class_Id,patient_disease)" & _
                                "values('" & Replace(txtFile.Text, "'", "''") & "','" & _
                             GetItemData(cmbTitle, -1) & "','" & Replace(Trim(txtFirstname.Text), "'", "''") & "','" & Replace(Trim(txtLastName.Text), "'", "''") & "','" & Replace(Trim(txtPhone.Text), "'", "''") & "','" & Replace(Trim(txtFax.Text), "'", "''") & "','" & _
                             Replace(Trim(txtMobile.Text), "'", "''") & "','" & GetItemData(cmbSex, -1) & "','" & GetItemData(cmbDoctor, -1) & "','" & Format(dtpEntry.Value, LocalFormat) & "','" & Replace(Trim(txtAddress1.Text), "'", "''") & "','" & _
                             Replace(Trim(txtZip.Text), "'", "''") & "','" & Replace(Trim(txtCity.Text), "'", "''") & "','" & Replace(Trim(txtState.Text), "'", "''") & "','" & GetItemData(cmbCountry, -1) & "','" & Replace(Trim(txtEmail.Text), "'", "''") & "','" & _
                             GetItemData(cmbReferral, -1) & "','" & Replace(Trim(txtMedication.Text), "'", "''") & "','" & Replace(ImagePath, "'", "''") & "','" & Replace(Trim(txtNotes.Text), "'", "''") & "',1,0," & GetItemData(cmbDesignation, -1) & "," & _
                             GetItemData(cmbSpeciality, -1) & "," & GetItemData(CmbClass, -1) & ",'" & Mid(ChkData, 1, ChkData.Length - 1) & "')"
            Else
                cmd.CommandText = "insert into patient_details" & _
                               "(patient_regno,patient_firstname,patient_phone,patient_fax,patient_mobile," & _
                              "patient_doctor,patient_entrydate,patient_address1,patient_zip,patient_city,patient_state,patient_country,patient_email," & _
                               "patient_reference,patient_medication,patient_image,patinet_notes,patient_status,Patient_Contact_name,Patient_Contact_Email,Pet_Owner_SP,Designation_Id,Department_Id,Class_Id,patient_disease)" & _
                               "values('" & Replace(txtFile.Text, "'", "''") & "','" & Replace(Trim(txtCompanyName.Text), "'", "''") & "','" & Replace(Trim(TxtComoanyPhone.Text), "'", "''") & "','" & Replace(Trim(txtCompanyFax.Text), "'", "''") & "','" & _
                            Replace(Trim(TxtContactMob.Text), "'", "''") & "','" & GetItemData(cmbDoctor, -1) & "','" & Format(dtpEntry.Value, LocalFormat) & "','" & Replace(Trim(txtAddress.Text), "'", "''") & "','" & _
                            Replace(Trim(TxtCompanyZipCode.Text), "'", "''") & "','" & Replace(Trim(txtCompanyCity.Text), "'", "''") & "','" & Replace(Trim(txtCompanyState.Text), "'", "''") & "','" & GetItemData(CmbCoCountry, -1) & "','" & Replace(Trim(txtCompanyEmail.Text), "'", "''") & "','" & _
                            GetItemData(cmbReferral, -1) & "','" & Replace(Trim(txtMedication.Text), "'", "''") & "','" & Replace(ImagePath, "'", "''") & "','" & Replace(Trim(txtNotes.Text), "'", "''") & "',1,'" & Replace(txtName.Text, "'", "''") & "','" & Replace(txtcontactmail.Text, "'", "''") & "',1," & GetItemData(cmbDesignation, -1) & "," & _
                            GetItemData(cmbSpeciality, -1) & "," & GetItemData(CmbClass, -1) & ",'" & Mid(ChkData, 1, ChkData.Length - 1) & "')"
            End If

            cmd.ExecuteNonQuery()

            ' The new row's key is taken as the highest patientId, so this relies on the
            ' just-inserted row having the largest id.
            Sql = "Select Max(patientId) from patient_details"
            cmd.CommandText = Sql
            Dim MaxId As Integer = cmd.ExecuteScalar
            Dim DiseaseId As Integer = 0
            ' One patient_diseases row is added for each checked item, including item 0, even when
            ' the disease column above holds only 0.
            For i = 0 To clbDisease.CheckedItems.Count - 1
                DiseaseId = GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(i)))

                Sql = "insert into patient_diseases (patientid,diseaseid) values(" & MaxId & "," & DiseaseId & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next i

            ' ImagePath is cleared so a later save does not carry this record's photo path.
            ImagePath = ""
            MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
        End Try

    End Sub

End Class
