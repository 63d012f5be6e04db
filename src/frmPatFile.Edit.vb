' Saves edits to an existing patient record from the form when the edit button is clicked. The
' handler first checks the fields and stops at the first one left blank. It then builds the
' disease list and runs one parameterised update, choosing the person or the company column set.
' Last, it rebuilds the patient's disease link rows and resets the form. The shared cmd object
' carries each statement in turn, so its parameter list is cleared between uses, and
' AddTextParameter must be called in the same order as the update's placeholders.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    Private Sub cmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim flg As Boolean = True
        ' TextValidation runs over the whole form before any field check here, and a False result
        ' ends the save with nothing written.
        flg = TextValidation(Me)
        If flg = False Then Exit Sub
        Dim DiseaseIDs As String
        Dim X As Object
        Dim Y As Object

        DiseaseIDs = ""
        ' OwnerType is 0 for a person and 1 otherwise. The same value later picks the update
        ' branch, so the fields checked here are the ones that update writes.
        If Me.RDPerson.Checked = True Then OwnerType = 0 Else OwnerType = 1

        Try
            ' A blank file number is filled by generation, and the text box stays editable only
            ' when numbering is manual. Any failure here is caught and ignored, so the save goes
            ' on with whatever is in txtFile.
            If txtFile.Text = "" Then
                txtFile.Enabled = Gd_Patient_File_No = FileNoType.FileNoManual
                txtFile.Text = Gfn_GenerateFileNo("pet_details", "Pet_File", Gd_Patient_File_No, Gs_Patient_File_Prefix)
            End If
        Catch ex As Exception
        End Try
        ' Each check stops at the first blank field and leaves the mark on that control. Err.Clear
        ' between steps removes the mark from a field that has since been filled. For a person the
        ' order is title, first name, last name, sex, then mobile.
        If OwnerType = 0 Then
            If cmbTitle.SelectedIndex = 0 Then
                Err.SetError(cmbTitle, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
                If txtFirstname.Text = "" Then
                    Err.SetError(txtFirstname, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                    If txtLastName.Text = "" Then
                        Err.SetError(txtLastName, "Cannot leave this Field blank")
                        Exit Sub
                    Else
                        Err.Clear()
                        If cmbSex.SelectedIndex = 0 Then
                            Err.SetError(cmbSex, "Cannot leave this Field blank")
                            Exit Sub
                        Else
                            Err.Clear()
                            If txtMobile.Text = "" Then
                                Err.SetError(txtMobile, "Cannot leave this Field blank")
                                Exit Sub
                            Else
                                Err.Clear()
                            End If
                        End If
                    End If
                End If
            End If
        Else
            If txtCompanyName.Text = "" Then
                Err.SetError(txtCompanyName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
                If TxtContactMob.Text = "" Then
                    Err.SetError(TxtContactMob, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                End If
            End If
        End If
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
        ' This check makes sure DiseaseIDs is never empty later, so trimming its last character
        ' with Mid$ always has a comma to remove.
        If clbDisease.CheckedItems.Count = 0 Then
            Err.SetError(Label23, "Please check one at least")
            Exit Sub
        Else
            Err.Clear()
        End If

        Try
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            ' When the first list item is checked, the stored list is just "0" and any other ticks
            ' are ignored for this column. They still get link rows in the loop further down.
            If (clbDisease.GetItemChecked(0)) = True Then
                DiseaseIDs = "0,"
            Else
                ' Each checked item is looked up by its index in Items to read its stored ID. For
                ' example, ticks whose IDs are 3 and 7 give "3,7,", which the trailing Mid$ turns
                ' into "3,7".
                For X = 0 To clbDisease.CheckedItems.Count - 1
                    DiseaseIDs = DiseaseIDs & GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(X))) & ","
                Next X
            End If

            State()

            ' The parameters are cleared first so that leftovers from an earlier statement cannot
            ' shift the positional placeholders.
            cmd.Parameters.Clear()
            If OwnerType = 0 Then
                Sql = "update patient_details set patient_title=?,patient_firstname=?,patient_lastname=?"
                Sql = Sql & ",patient_phone=?,patient_fax=?,patient_mobile=?,patient_sex=?,patient_doctor=?"
                Sql = Sql & ",patient_address1=?,patient_zip=?"
                Sql = Sql & ",patient_city=?,patient_state=?,patient_country=?"
                Sql = Sql & ",patient_email=?,patient_reference=?"
                Sql = Sql & ",patient_medication=?,patient_image=?,patinet_notes=?"
                ' The designation, department, class and patientId values are joined straight into
                ' the text. Only the question marks take parameters, 20 in this branch, matched
                ' one-for-one by the calls below.
                Sql = Sql & ",patient_status = 1,Designation_Id=" & GetItemData(cmbDesignation) & ",Department_Id =" & GetItemData(cmbSpeciality) & ",Class_Id=" & GetItemData(CmbClass) & ",patient_disease=?,patient_entrydate=? where patientId=" & patientId
                AddTextParameter(CStr(GetItemData(cmbTitle)))
                AddTextParameter(Trim(txtFirstname.Text))
                AddTextParameter(Trim(txtLastName.Text))
                AddTextParameter(Trim(txtPhone.Text))
                AddTextParameter(Trim(txtFax.Text))
                AddTextParameter(Trim(txtMobile.Text))
                AddTextParameter(CStr(GetItemData(cmbSex)))
                AddTextParameter(CStr(GetItemData(cmbDoctor)))
                AddTextParameter(Trim(txtAddress1.Text))
                AddTextParameter(Trim(txtZip.Text))
                AddTextParameter(Trim(txtCity.Text))
                AddTextParameter(Trim(txtState.Text))
                AddTextParameter(CStr(GetItemData(cmbCountry)))
                AddTextParameter(Trim(txtEmail.Text))
                AddTextParameter(CStr(GetItemData(cmbReferral)))
                AddTextParameter(Trim(txtMedication.Text))
                AddTextParameter(ImagePath)
                AddTextParameter(Trim(txtNotes.Text))
                AddTextParameter(Mid$(DiseaseIDs, 1, DiseaseIDs.Length - 1))
                ' The entry date is sent as text in LocalFormat, not as a date value.
                AddTextParameter(Format(dtpEntry.Value, LocalFormat))
            Else
                ' The company branch writes the company name into patient_firstname and leaves the
                ' title, last name and sex columns untouched. It has 19 placeholders, bound in
                ' order below.
                Sql = "update patient_details set patient_firstname=?"
                Sql = Sql & ",patient_phone=?,patient_fax=?,patient_mobile=?,patient_doctor=?"
                Sql = Sql & ",patient_address1=?,patient_zip=?"
                Sql = Sql & ",patient_city=?,patient_state=?,patient_country=?"
                Sql = Sql & ",patient_email=?,patient_reference=?"
                Sql = Sql & ",patient_medication=?,patient_image=?,patinet_notes=?"
                Sql = Sql & ",patient_status = 1,Patient_Contact_name=?,Patient_Contact_Email=? ,Designation_Id=" & GetItemData(cmbDesignation) & ",Department_Id =" & GetItemData(cmbSpeciality) & ",Class_Id=" & GetItemData(CmbClass) & ",patient_disease=?,patient_entrydate=? where patientId=" & patientId
                AddTextParameter(Trim(txtCompanyName.Text))
                AddTextParameter(Trim(TxtComoanyPhone.Text))
                AddTextParameter(Trim(txtCompanyFax.Text))
                AddTextParameter(Trim(TxtContactMob.Text))
                AddTextParameter(CStr(GetItemData(cmbDoctor)))
                AddTextParameter(Trim(txtAddress.Text))
                AddTextParameter(Trim(TxtCompanyZipCode.Text))
                AddTextParameter(Trim(txtCompanyCity.Text))
                AddTextParameter(Trim(txtCompanyState.Text))
                AddTextParameter(CStr(GetItemData(CmbCoCountry)))
                AddTextParameter(Trim(txtCompanyEmail.Text))
                AddTextParameter(CStr(GetItemData(cmbReferral)))
                AddTextParameter(Trim(txtMedication.Text))
                AddTextParameter(ImagePath)
                AddTextParameter(Trim(txtNotes.Text))
                AddTextParameter(Trim(txtName.Text))
                AddTextParameter(Trim(txtcontactmail.Text))
                AddTextParameter(Mid$(DiseaseIDs, 1, DiseaseIDs.Length - 1))
                AddTextParameter(Format(dtpEntry.Value, LocalFormat))

            End If

            cmd.CommandText = Sql
            ' Finally empties the parameter list even when the update throws. The delete and
            ' inserts that follow use no placeholders, so they must run with an empty list.
            Try
                cmd.ExecuteNonQuery()
            Finally
                cmd.Parameters.Clear()
            End Try
            ' The link rows are replaced wholesale: all existing rows for this patient are
            ' removed, then one row is inserted for each item checked now.
            Sql = "Delete * from patient_diseases where patientid = " & patientId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Dim DiseaseIDsingle As Integer
            DiseaseIDsingle = 0
            For Y = 0 To clbDisease.CheckedItems.Count - 1
                ' The index lookup is the same as for DiseaseIDs. CInt turns the stored ID into a
                ' number for the insert text.
                DiseaseIDsingle = CInt(GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(Y))))
                Sql = "insert into patient_diseases (patientid,diseaseid) values(" & patientId & "," & DiseaseIDsingle & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

            Next Y
            ' ImagePath is reset so that the next save does not carry this record's image path.
            ImagePath = ""
            ' This is reached only when the update, the delete and every insert have finished. Any
            ' exception skips to the Catch, which shows the error message to the user.
            MsgBox(msgEdited, vbOKOnly, msgTitle)
            clearME()
            gridView()
        Catch ex As Exception
            MsgBox(ex.Message, vbOKOnly, msgTitle)
        End Try

    End Sub

    ''' <summary>
    ''' The parameter is created from cmd so it matches that command's provider. Every value is
    ''' typed as a string, and the order of calls is the only link to the question-mark positions.
    ''' </summary>
    Private Sub AddTextParameter(ByVal value As String)
        Dim p As System.Data.IDbDataParameter = cmd.CreateParameter()
        p.DbType = System.Data.DbType.String
        ' A Nothing value is sent as an empty string rather than as a null.
        p.Value = If(value Is Nothing, "", value)
        cmd.Parameters.Add(p)
    End Sub

End Class
