' Manages employee records on this form: it inserts a new employee, loads a clicked grid row back
' into the fields, and updates that row. Save and Edit run the same validation chain in the same
' order, and each stops at the first failing field. Both build the shared DayOff string from the
' checked days before building their SQL. A grid click sets empID, enables Edit and Delete and
' disables Save, so Edit only works on a row chosen first. A successful insert also appends the
' new id to the Rights row's All_Doctors list and to Doctors_Ava.allEmp.
Partial Public Class frmDoctorStuff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the checked day-off indices joined by "|". For example, checking items 1 and 5 gives
    ''' "1|5". It is rebuilt on each save or edit.
    ''' </summary>
    Dim DayOff As String

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim a As Integer ' for get data from mssql server 
        Dim validinput As Boolean = True
        ' TextValidation(Me) runs before any field check, and if it fails nothing else is
        ' examined.
        validinput = TextValidation(Me)
        If Not validinput Then Return ' input is not valid

        ' Index 0 is treated as the empty choice. After each passing check, Err.Clear removes the
        ' marker set for an earlier field, so at most one error marker shows.
        If cmbTitle.SelectedIndex = 0 Then Err.SetError(cmbTitle, "Cannot leave this Field blank") : Exit Sub Else Err.Clear()
        If txtFirstname.Text = "" Then Err.SetError(txtFirstname, "Cannot leave this Field blank") : Exit Sub Else Err.Clear()
        If txtLastName.Text = "" Then Err.SetError(txtLastName, "Cannot leave this Field blank") : Exit Sub Else Err.Clear()
        If cmbDesignation.SelectedIndex = 0 Then Err.SetError(cmbDesignation, "Cannot leave this Field blank") : Exit Sub Else Err.Clear()
        ' Speciality is required only when the designation text is exactly "Doctor".
        If cmbDesignation.Text = "Doctor" Then
            If cmbSpeciality.SelectedIndex = 0 Then Err.SetError(cmbSpeciality, "Cannot leave this Field blank") : Exit Sub Else Err.Clear()
        End If

        If Not ChkValidEmail(TXTEmail.Text) Then Err.SetError(TXTEmail, "You have enterd Invalid Email !") : TXTEmail.Focus() : TXTEmail.SelectAll() : Exit Sub Else Err.Clear()

        If CmbFrom.Text = "-Select-" Then Err.SetError(CmbFrom, "Must select break time") : Exit Sub Else Err.Clear()
        If CmbTo.Text = "-Select-" Then Err.SetError(CmbTo, "Must select break time") : Exit Sub Else Err.Clear()
        ' The break combo texts are converted to Date for comparison. For example, From "13:00"
        ' and To "12:30" is rejected, while equal times pass.
        Dim dFrom, dTo As Date
        dTo = CmbTo.Text
        dFrom = CmbFrom.Text
        If dFrom > dTo Then
            MsgBox("Select valid break period!", MsgBoxStyle.Critical, Clinic)
            CmbFrom.Focus()
            Exit Sub
        End If

        ' The start day is stored as SelectedIndex - 1, so list index 1 is saved as 0.
        If CmbWSDay.SelectedIndex = 0 Then Err.SetError(CmbWSDay, "Must select Week Start Day") : Exit Sub Else Err.Clear()
        Dim ic As Short
        Dim ichk As MsgBoxResult
        ' DayOff is reset so that days from an earlier save are not written when nothing is
        ' checked.
        DayOff = ""
        ic = clbWeekdayOff.CheckedItems.Count
        ' With no day checked the user must confirm, and DayOff stays empty. A count of 7 is
        ' rejected as every day being off.
        If ic = 0 Then
            ichk = MsgBox("you have not select any day off,do you want to save anywhere?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic)
            If ichk = MsgBoxResult.No Then Exit Sub
        Else
            If ic = 7 Then
                MsgBox("Error Ocurred:All Days Is Day Off", MsgBoxStyle.Critical, Clinic)
                Exit Sub
            End If
            Dim lsc As Short
            Dim i2 As Short
            Dim Ccheck As CheckedListBox.CheckedIndexCollection = clbWeekdayOff.CheckedIndices
            Dim sv As Integer
            lsc = Ccheck.Count
            DayOff = ""
            ' Joins the checked indices, with no separator after the last one. For example,
            ' indices 0 and 3 give "0|3".
            For i2 = 0 To Ccheck.Count - 1
                sv = Ccheck.Item(i2)
                If i2 = Ccheck.Count - 1 Then
                    DayOff = DayOff + sv.ToString
                Else
                    DayOff = DayOff + sv.ToString + "|"
                End If
            Next i2
        End If
        ' The shared reader Dr is closed before cmd runs new commands on the same connection.
        If Not Dr.IsClosed Then Dr.Close()
        State()
        ' Title, designation and speciality are written as item data from GetItemData. Names,
        ' degree, break times, SSN and email go in as parameters. Times, the appointment index,
        ' DayOff, start day and the LocalFormat joining date are concatenated in as quoted text.
        Sql = "insert into EMPLOYEES" & _
        "(emp_title,emp_firstname,emp_lastname,emp_designation,emp_dept,emp_degree,emp_starttime,emp_closetime,emp_appointment,emp_dayoff,emp_Break_from,emp_Break_to,Emp_StartDay,SSN,Joining_Date,Emp_email)" & _
        "values(" & GetItemData(cmbTitle) & _
        ",@FirstName" & _
        ",@LastName" & _
        "," & GetItemData(cmbDesignation) & _
        "," & GetItemData(cmbSpeciality) & _
        ",@Degree" & _
        ",'" & dtpStartTime.Value & _
        "','" & dtpClosingTime.Value & _
        "','" & cmbAppontment.SelectedIndex & _
        "','" & DayOff & _
        "',@BreakFrom" & _
        ",@BreakTo" & _
        ",'" & CmbWSDay.SelectedIndex - 1 & _
        "',@SSN" & _
        ",'" & Format(DateTimePicker1.Value, LocalFormat) & _
        "',@Email" & _
        ")"
        ' cmd is shared, so its parameters are cleared before this insert and again after it, so
        ' the identity query and later commands run without leftovers.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@FirstName", txtFirstname.Text)
        cmd.Parameters.AddWithValue("@LastName", txtLastName.Text)
        cmd.Parameters.AddWithValue("@Degree", txtDegree.Text)
        cmd.Parameters.AddWithValue("@BreakFrom", CmbFrom.Text)
        cmd.Parameters.AddWithValue("@BreakTo", CmbTo.Text)
        cmd.Parameters.AddWithValue("@SSN", TextBox1.Text)
        cmd.Parameters.AddWithValue("@Email", Trim(TXTEmail.Text))
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        ' The identity generated on this connection is taken as the id of the row just inserted.
        Sql = "select @@IDENTITY as Emp_Id"
        cmd.CommandText = Sql
        ' a receives the id of the new employee, which is appended to the rights lists below.
        a = cmd.ExecuteScalar
        ' Reads the first Rights row to get its comma-separated All_Doctors list. For example,
        ' "3,7" with new id 9 becomes "3,7,9".
        Sql = "Select * from Rights"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dr.Read()

        All_Doctors = Dr("All_Doctors")
        All_Doctors = All_Doctors & "," & a
        ' The same id is appended to the in-memory Doctors_Ava.allEmp list, matching the stored
        ' list.
        Doctors_Ava.allEmp = Doctors_Ava.allEmp & "," & a
        Dr.Close()
        ' The extended list is written back only to the row with rightsId 1.
        Sql = "update Rights set All_Doctors='" & All_Doctors & "' where rightsId = 1"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        ' After success the form is cleared and the grid reloaded, so the new row appears.
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        clearMe()
        subGridView()
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the fields by fixed column positions. Column 0 is the id and 4
    ''' the degree, 6 and 7 are the names, and 8 and 9 the times. Columns 10 to 20 hold appointment,
    ''' day off, the title, designation and speciality codes, break from and to, start day, SSN,
    ''' joining date and email. These positions must match the grid's column order.
    ''' </summary>
    Private Sub gridDoctorStuff_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDoctorStuff.CellClick

        Dim bFlag As Boolean = True
        ' Any error while loading is reported. The fields may stay partly filled, so Edit is
        ' disabled and the buttons below do not switch.
        Try
            With gridDoctorStuff
                Dim RW As Short
                RW = .CurrentCell.RowIndex
                empID = .Rows(RW).Cells(0).Value.ToString
                txtFirstname.Text = .Rows(RW).Cells(6).Value.ToString
                txtLastName.Text = .Rows(RW).Cells(7).Value.ToString
                txtDegree.Text = .Rows(RW).Cells(4).Value.ToString
                ' DBNull codes become 0 before Val and SelectCombo, so an empty code selects by
                ' value 0.
                SelectCombo(cmbDesignation, Val(IIf(IsDBNull(.Rows(RW).Cells(13).Value), 0, .Rows(RW).Cells(13).Value)), "")
                SelectCombo(cmbSpeciality, Val(IIf(IsDBNull(.Rows(RW).Cells(14).Value), 0, .Rows(RW).Cells(14).Value)), "")
                SelectCombo(cmbTitle, Val(IIf(IsDBNull(.Rows(RW).Cells(12).Value), 0, .Rows(RW).Cells(12).Value)), "")
                dtpStartTime.Value = .Rows(RW).Cells(8).Value.ToString
                dtpClosingTime.Value = .Rows(RW).Cells(9).Value.ToString
                cmbAppontment.SelectedIndex = .Rows(RW).Cells(10).Value.ToString
                TextBox1.Text = .Rows(RW).Cells(18).Value.ToString
                DateTimePicker1.Value = .Rows(RW).Cells(19).Value.ToString
                ' LoadTime() runs before the break combos receive their text.
                LoadTime()
                ' Break values are formatted as "HH:mm", for example 13:30, the same text form the
                ' save checks convert back to Date.
                CmbFrom.Text = Format(.Rows(RW).Cells(15).Value, "HH:mm")
                CmbTo.Text = Format(.Rows(RW).Cells(16).Value, "HH:mm")
                ' This reverses the save's SelectedIndex - 1, so stored 0 selects index 1.
                CmbWSDay.SelectedIndex = .Rows(RW).Cells(17).Value + 1
                Dim strDayOff, strArray
                Dim intCount As Integer

                strDayOff = IIf(IsDBNull(.Rows(RW).Cells(11).Value), "", .Rows(RW).Cells(11).Value)
                ' Splitting "1|5" gives {"1","5"}. An empty value gives one empty element, which
                ' the loop below skips. All items are unchecked first, so the previous row's days
                ' do not remain checked.
                strArray = Split(strDayOff, "|", -1)
                bFlag = False
                For intCount = 0 To clbWeekdayOff.Items.Count - 1
                    clbWeekdayOff.SetItemChecked(intCount, bFlag)
                Next
                For intCount = 0 To strArray.Length - 1
                    If strArray(intCount) = "" Then
                    Else
                        ' The index text is converted to an integer item position to re-check the
                        ' saved day.
                        clbWeekdayOff.SetItemChecked(strArray(intCount), True)
                    End If
                Next
                TXTEmail.Text = IIf(IsDBNull(.Rows(RW).Cells(20).Value.ToString), "", .Rows(RW).Cells(20).Value.ToString)

            End With
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
            cmdEdit.Enabled = False
            Exit Sub
        End Try


        ' With a row loaded, Save is disabled, so the record can be updated or deleted but not
        ' inserted again.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Repeats Save's checks, but the first field checks do not clear earlier error markers. The
    ''' update targets the row whose id a grid click stored in empID.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click

        Dim validinput As Boolean = True
        validinput = TextValidation(Me)
        If Not validinput Then Return ' input is not valid
        ' With no row chosen, empID is Nothing and the method exits without a message.
        If empID = Nothing Then Exit Sub
        If cmbTitle.SelectedIndex = 0 Then Err.SetError(cmbTitle, "Cannot leave this Field blank") : Exit Sub
        If txtFirstname.Text = "" Then Err.SetError(txtFirstname, "Cannot leave this Field blank") : Exit Sub
        If txtLastName.Text = "" Then Err.SetError(txtLastName, "Cannot leave this Field blank") : Exit Sub
        If cmbDesignation.SelectedIndex = 0 Then Err.SetError(cmbDesignation, "Cannot leave this Field blank") : Exit Sub
        If cmbDesignation.Text = "Doctor" Then
            If cmbSpeciality.SelectedIndex = 0 Then Err.SetError(cmbSpeciality, "Cannot leave this Field blank") : Exit Sub
        End If

        If Not ChkValidEmail(TXTEmail.Text) Then Err.SetError(TXTEmail, "You have enterd Invalid Email !") : TXTEmail.Focus() : TXTEmail.SelectAll() : Exit Sub Else Err.Clear()

        If CmbFrom.Text = "-Select-" Then Err.SetError(CmbFrom, "Must select break time") : Exit Sub Else Err.Clear()
        If CmbTo.Text = "-Select-" Then Err.SetError(CmbTo, "Must select break time") : Exit Sub Else Err.Clear()
        Dim dFrom, dTo As Date
        dTo = CmbTo.Text
        dFrom = CmbFrom.Text
        If dFrom > dTo Then
            MsgBox("Select valid break period!", MsgBoxStyle.Critical, Clinic)
            CmbFrom.Focus()
            Exit Sub
        End If

        If CmbWSDay.SelectedIndex = 0 Then Err.SetError(CmbWSDay, "Must select Week Start Day") : Exit Sub Else Err.Clear()
        Dim ic As Short
        Dim ichk As MsgBoxResult
        ic = clbWeekdayOff.CheckedItems.Count
        ' In this branch DayOff is emptied only after the user confirms. The Else branch rebuilds
        ' it from scratch.
        If ic = 0 Then
            ichk = MsgBox("you have not select any day off,do you want to save anywhere?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic)
            If ichk = MsgBoxResult.No Then Exit Sub
            DayOff = ""
        Else

            If ic = 7 Then
                MsgBox("Error Ocurred:All Days Is Day Off", MsgBoxStyle.Critical, Clinic)
                Exit Sub
            End If
            Dim lsc As Short
            Dim i2 As Short
            Dim sv As Integer
            Dim Ccheck As CheckedListBox.CheckedIndexCollection = clbWeekdayOff.CheckedIndices
            lsc = Ccheck.Count
            DayOff = ""
            For i2 = 0 To Ccheck.Count - 1
                sv = Ccheck.Item(i2)
                If i2 = Ccheck.Count - 1 Then
                    DayOff = DayOff + sv.ToString
                Else
                    DayOff = DayOff + sv.ToString + "|"
                End If
            Next i2
        End If
        State()
        ' Unlike the insert, the codes here are quoted text and Emp_StartDay is unquoted. Only the
        ' row whose empId equals empID is changed.
        Sql = "update EMPLOYEES set emp_title='" & GetItemData(cmbTitle) & _
        "',emp_firstname=@FirstName" & _
        ",emp_lastname=@LastName" & _
        ",emp_designation ='" & GetItemData(cmbDesignation) & _
        "',emp_dept ='" & GetItemData(cmbSpeciality) & _
        "',emp_degree =@Degree" & _
        ",emp_starttime ='" & dtpStartTime.Value & _
        "',emp_closetime ='" & dtpClosingTime.Value & _
        "',emp_appointment ='" & cmbAppontment.SelectedIndex & _
        "',emp_dayoff ='" & DayOff & _
        "',emp_Break_from=@BreakFrom" & _
        ",emp_Break_to=@BreakTo" & _
        ",Emp_StartDay = " & CmbWSDay.SelectedIndex - 1 & _
        ",SSN=@SSN" & _
        ",Joining_Date='" & Format(DateTimePicker1.Value, LocalFormat) & _
        "',Emp_email=@Email" & _
        " where empId=" & empID
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@FirstName", txtFirstname.Text)
        cmd.Parameters.AddWithValue("@LastName", txtLastName.Text)
        cmd.Parameters.AddWithValue("@Degree", txtDegree.Text)
        cmd.Parameters.AddWithValue("@BreakFrom", CmbFrom.Text)
        cmd.Parameters.AddWithValue("@BreakTo", CmbTo.Text)
        cmd.Parameters.AddWithValue("@SSN", TextBox1.Text)
        cmd.Parameters.AddWithValue("@Email", Trim(TXTEmail.Text))
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        ' The form is cleared and the grid reloaded, so the edited values show and empID must be
        ' set again by a click before the next edit.
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
        clearMe()
        subGridView()
    End Sub
End Class
