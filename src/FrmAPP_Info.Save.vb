' Saves data for the appointment form through a shared OleDb command, `cmd`, and a reader, `Dr`. A
' customer sub-panel inserts or updates a `patient_details` row, and `Button3` hands the same
' values to `frmPatFile`. `CmdSave` validates the appointment fields and refuses a Booked slot
' while the customer is Waiting. It then adds the customer if none is chosen, rejects time clashes
' for the customer and for the employee on the chosen day, inserts the appointment, closes the
' form and refreshes `frmApp`. `patientId`, `PatId`, `DocID` and `Strsql` are fields shared across
' these handlers, so the order of clicks decides which ids they hold. `Clearfrm` resets the
' controls and rebuilds the `TIMINGS` table.
Imports System.Data.OleDb
Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents PnlPatient As System.Windows.Forms.Panel
    Friend WithEvents TXTMob As System.Windows.Forms.TextBox
    Friend WithEvents TXTMed As System.Windows.Forms.TextBox
    Friend WithEvents TXTLast As System.Windows.Forms.TextBox
    Friend WithEvents TXTFirst As System.Windows.Forms.TextBox
    Friend WithEvents TxtMobile As System.Windows.Forms.TextBox
    Friend WithEvents Tips As System.Windows.Forms.ToolTip
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox

    Private status As Integer

    ''' <summary>
    ''' Saves the customer panel. A new `patient_details` row is inserted when `patientId` is 0;
    ''' otherwise that row is updated. The typed name and mobile are then copied into the
    ''' appointment fields and the panel is hidden.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' In trial mode the `patient_details` rows are counted first. At 10 or more the handler
        ' offers the purchase page and leaves without saving anything.
        If MoSch.ISTrial = True Then
            State()
            cmd.CommandText = "Select Count(patientId) from patient_details"
            Dim RecNum As Integer
            RecNum = cmd.ExecuteScalar
            If RecNum >= 10 Then
                Dim response As Boolean
                response = MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", _
                                         MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes
                If response = True Then
                    Try
                        ' A failure to start the browser for the link is reported as a connection
                        ' error, and the handler still exits below.
                        System.Diagnostics.Process.Start("http://www.vendor.example/pelnotro/Purchase_Orders_Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", 16, Clinic)
                    End Try
                End If
                Exit Sub
            End If
        End If

        Dim curPatId As Integer
        ' Index 0 of these combos is the placeholder entry, so it counts as no choice.
        If cmbDoctor.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbDoctor, "Please Select Doctpr for the new Customer!")
            Exit Sub
        End If

        If cmbTitle.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbTitle, "Please Select Customer Title")
            Exit Sub
        End If
        ' `Trim` makes whitespace-only input count as empty. The checks stop at the first failure,
        ' so one click flags only one field.
        If Trim(TXTFirst.Text) = "" Then
            ErrProvider.SetError(TXTFirst, "Please Enter Customer First Name")
            Tips.SetToolTip(TXTFirst, "Please Enter Customer First Name")
            TXTFirst.Focus()
            Exit Sub
        End If

        If Trim(TXTMed.Text) = "" Then
            ErrProvider.SetError(TXTMed, "Please Enter Customer Medium Name")
            Tips.SetToolTip(TXTMed, "Please Enter Customer Medium Name")
            TXTMed.Focus()
            Exit Sub
        End If
        If Trim(TXTLast.Text) = "" Then
            ErrProvider.SetError(TXTLast, "Please Enter Customer last Name")
            Tips.SetToolTip(TXTLast, "Please Enter Customer last Name")
            TXTLast.Focus()
            Exit Sub
        End If
        If Trim(TXTMob.Text) = "" Then
            ErrProvider.SetError(TXTMob, "Please Enter Customer Mobile")
            Tips.SetToolTip(TXTMob, "Please Enter Customer Mobile")
            TXTMob.Focus()
            Exit Sub
        End If


        ' `patientId` is copied before the insert branch can overwrite it, so `curPatId` still
        ' tells insert from update.
        curPatId = patientId
        State()
        If curPatId = 0 Then
            ' Title and doctor are spliced in as quoted text. The four `?` markers are bound by
            ' position, not name, so the `AddWithValue` calls must follow the column order: first,
            ' last, mi (`TXTMed`), mobile.
            cmd.CommandText = "insert into patient_details(patient_title,patient_firstname,patient_lastname,patient_mi,patient_mobile,patient_doctor,Patient_Status)values('" & GetItemData(cmbTitle, -1) & "',?,?,?,?,'" & GetItemData(cmbDoctor, -1) & "',0)"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Trim(TXTFirst.Text))
            cmd.Parameters.AddWithValue("?", Trim(TXTLast.Text))
            cmd.Parameters.AddWithValue("?", Trim(TXTMed.Text))
            cmd.Parameters.AddWithValue("?", Trim(TXTMob.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            ' The new id is taken as the highest `patientId`, which holds only if the newest row
            ' has the largest id.
            cmd.CommandText = "Select Max(patientId) from patient_details"
            patientId = cmd.ExecuteScalar
        Else
            ' The update also resets `Patient_Status` to 0. Its parameters follow the same first,
            ' last, mi, mobile order as the insert.
            cmd.CommandText = "Update patient_details set patient_title='" & GetItemData(cmbTitle, -1) & "',patient_firstname=?,patient_lastname=?,patient_mi=?,patient_mobile=?,patient_doctor='" & GetItemData(cmbDoctor, -1) & "',Patient_Status=0 where patientId=" & curPatId
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Trim(TXTFirst.Text))
            cmd.Parameters.AddWithValue("?", Trim(TXTLast.Text))
            cmd.Parameters.AddWithValue("?", Trim(TXTMed.Text))
            cmd.Parameters.AddWithValue("?", Trim(TXTMob.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        End If

        ' The display name is built in first, middle, last order, with single spaces.
        txtPatient.Text = Trim(TXTFirst.Text) & " " & Trim(TXTMed.Text) & " " & Trim(TXTLast.Text)
        TxtMobile.Text = Trim(TXTMob.Text)
        PnlPatient.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the patient file form prefilled from the panel. The doctor comes from `DocID`, the
    ''' title from `cmbTitle`, and the id from `PatId`, which are the values last set by `CmdSave`.
    ''' Save is disabled and Edit enabled there.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Frm_Enum = FormName.Appointment
        ' `Frm_Enum` is set first because it is passed to `closeallButNotThis`.
        closeallButNotThis(Me, Frm_Enum, True)
        frmPatFile.Show()
        frmPatFile.txtFirstname.Text = TXTFirst.Text
        frmPatFile.txtLastName.Text = TXTLast.Text
        frmPatFile.txtMI.Text = TXTMed.Text
        frmPatFile.txtMobile.Text = TXTMob.Text
        SelectCombo(frmPatFile.cmbDoctor, CInt(DocID), "")
        SelectCombo(frmPatFile.cmbTitle, CInt(GetItemData(cmbTitle, -1)), "")
        frmPatFile.patientId = PatId
        PnlPatient.Visible = False
        frmPatFile.cmdSave.Enabled = False
        frmPatFile.cmdEdit.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates the appointment before any database access. Each passing check calls
    ''' `ErrProvider.Clear()`, which removes every error mark, so only the latest failure stays
    ''' shown.
    ''' </summary>
    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' A new appointment cannot start as Cancelled.
        If CmbStatus.Text = "Cancelled" Then
            MsgBox("Cannot make status " & CmbStatus.Text & " without making it Booked or Waiting!", MsgBoxStyle.Critical, Clinic)
            ErrProvider.SetError(CmbStatus, "Please Select True Status")
            CmbStatus.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        If cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Employee")
            ErrProvider.SetError(cmbDoctor, "Please Select Employee")
            cmbDoctor.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        ' Index -1 is also rejected here, because `Clearfrm` empties the time lists and leaves
        ' nothing selected.
        If CmbFrom.SelectedIndex = 0 Or CmbFrom.SelectedIndex = -1 Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If


        If txtPatient.Text = "" Then
            ErrProvider.SetError(txtPatient, "Please Select Customer")
            txtPatient.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Customer Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Customer Mobile")
            TxtMobile.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If


        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        ' Equal From and To text would make a zero-length slot.
        If CmbFrom.Text = CmbTo.Text Then
            Tips.SetToolTip(CmbTo, "Please Select To Time")
            ErrProvider.SetError(CmbTo, "Please Select To Time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        ' This index test assumes the lists run in ascending time. The parsed check below catches
        ' the same case by value, for example From 10:00 and To 09:30.
        If CmbFrom.SelectedIndex > CmbTo.SelectedIndex Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        Dim varFrom, varTo, VarTimeFrom, VarTimeTo As Object
        Dim varTimeFrom1, varTimefrom2 As Date
        ' Assigning the combo text to `Date` converts it with the current culture. Text that is
        ' not a time raises a conversion error here.
        varTimeFrom1 = CmbFrom.Text
        varTimefrom2 = CmbTo.Text
        If varTimefrom2.TimeOfDay < varTimeFrom1.TimeOfDay Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        ' `PatId` and `DocID` are class fields, kept for `Button3` as well as used below.
        PatId = patientId
        DocID = GetItemData(cmbDoctor, -1)
        State()
        ' An open reader is closed before `cmd` runs another statement.
        If Dr.IsClosed = False Then Dr.Close()
        If CmbStatus.Text = "Booked" Then
            ' This only runs for Booked. It refuses when the same customer has a Waiting (status 1)
            ' row on the chosen day starting at or after the new start time.
            Sql = "Select * from appointments where app_patientId = " & patientId & " and app_status = 1 and app_date_modified =#" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and app_time_from >= #" & CDate(CmbFrom.Text) & "#"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows = True Then
                MsgBox("This Customer is waiting now and cannot make a booked Appointment ,Try again later!", MsgBoxStyle.Information, Clinic)
                Dr.Close()
                Exit Sub
            End If
            Dr.Close()
        End If

        ' `PatId` 0 means the customer was typed in but never saved through the panel, so a row is
        ' created from the untrimmed text. The parameter order is first, mi, last, mobile,
        ' matching this column list.
        If PatId = 0 Then
            Strsql = "insert into PATIENT_DETAILS(patient_firstname,patient_mi,patient_lastname,patient_doctor,patient_mobile,patient_status,patient_title) "
            Me.Strsql = Strsql & "values(?,?,?," & DocID & ",?,0, " & GetItemData(cmbTitle, -1) & ")"
            cmd.CommandText = Strsql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", TXTFirst.Text)
            cmd.Parameters.AddWithValue("?", TXTMed.Text)
            cmd.Parameters.AddWithValue("?", TXTLast.Text)
            cmd.Parameters.AddWithValue("?", TxtMobile.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Try
                Strsql = "Select Max(patientId) from PATIENT_DETAILS"
                cmd.CommandText = Strsql
                ' If reading the new id fails, the code falls back to 1.
                PatId = cmd.ExecuteScalar
            Catch ex As Exception
                PatId = 1
            End Try
        End If

        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' Finds the customer's other appointments on the chosen date, skipping status 3. The date
        ' literal is forced to `MM/dd/yyyy` with the invariant culture inside `#` delimiters.
        Me.Strsql = "Select * from appointments where app_patientId=" & PatId & " and app_status <> 3 and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        varFrom = CmbFrom.Text
        varTo = CmbTo.Text
        ' The times are stored as `Date` values converted from time-only text, so all four share
        ' the same date part and compare by time of day alone.
        Dim mAppTimes(3) As Date
        mAppTimes(0) = varFrom
        mAppTimes(3) = varTo
        If Dr.HasRows = True Then
            While Dr.Read
                ' Format "t" keeps only the short time of the stored value, which drops any date
                ' part it carries.
                VarTimeFrom = Format(Dr!app_time_from, "t")
                VarTimeTo = Format(Dr!app_time_to, "t")
                mAppTimes(1) = VarTimeFrom
                mAppTimes(2) = VarTimeTo
                ' Index 0 is the new start and 3 the new end. 1 and 2 hold the stored slot of the
                ' current row. The first test catches any overlap, for example 10:30–11:30 against
                ' 10:00–11:00; slots that only touch, such as 11:00–11:30, pass. The second catches a
                ' stored slot lying wholly inside the new one, end points included.
                If mAppTimes(0) < mAppTimes(2) And mAppTimes(3) > mAppTimes(1) Then
                    MsgBox("This Customer Has An Appointment with Another Employee,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                ElseIf mAppTimes(1) >= mAppTimes(0) And mAppTimes(1) <= mAppTimes(3) And _
                mAppTimes(2) >= mAppTimes(0) And mAppTimes(2) <= mAppTimes(3) Then
                    MsgBox("This Customer Has An Appointment with Another Employee,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End While
        End If
        Dr.Close()

        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' The same scan, now for every appointment of the chosen employee on that date, again
        ' skipping status 3.
        Me.Strsql = "Select * from appointments where app_doctor=" & GetItemData(cmbDoctor, -1) & " and app_status <> 3 and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        varFrom = CmbFrom.Text
        varTo = CmbTo.Text
        mAppTimes(0) = varFrom
        mAppTimes(3) = varTo
        If Dr.HasRows = True Then
            While Dr.Read
                VarTimeFrom = Format(Dr!app_time_from, "t")
                VarTimeTo = Format(Dr!app_time_to, "t")
                mAppTimes(1) = VarTimeFrom
                mAppTimes(2) = VarTimeTo
                ' Catches a new slot lying wholly inside a stored one, ends included: stored
                ' 10:00–11:00 against new 10:15–10:45.
                If mAppTimes(0) >= mAppTimes(1) And mAppTimes(0) <= mAppTimes(2) And _
              mAppTimes(3) >= mAppTimes(1) And mAppTimes(3) <= mAppTimes(2) Then
                    MsgBox("This Employee Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                ElseIf mAppTimes(1) >= mAppTimes(0) And mAppTimes(1) <= mAppTimes(3) And _
                mAppTimes(2) >= mAppTimes(0) And mAppTimes(2) <= mAppTimes(3) Then
                    MsgBox("This Employee Has An Appointment with Another Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                ElseIf mAppTimes(1) < mAppTimes(3) Then
                    If mAppTimes(1) >= mAppTimes(0) Then
                        MsgBox("This Employee Has An Appointment with Another Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                        Exit Sub
                    ElseIf mAppTimes(0) < mAppTimes(2) Then
                        MsgBox("This Employee Has An Appointment with Another Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                        Exit Sub
                    End If
                End If
            End While
        End If
        Dr.Close()
        ' The creation date is today and the appointment date is the picker value, both formatted
        ' with `LocalFormat` and spliced in as text. From, To and Notes are bound by position in
        ' that order.
        Strsql = "insert into appointments(app_patientId,app_doctor,app_status,app_date_created,app_date_modified,app_time_from,app_time_to,Notes) "
        ' CmbStatus.SelectedIndex is stored as app_status, so reordering the status list changes
        ' the codes written. Rows with status 3 are left out of both overlap checks above. The
        ' Booked check looks only at status 1 (Waiting).
        Me.Strsql = Strsql & "values(" & PatId & "," & DocID & "," & CmbStatus.SelectedIndex & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(DtPicker.Value, LocalFormat) & "',?,?,?)"
        cmd.CommandText = Strsql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", CmbFrom.Text)
        cmd.Parameters.AddWithValue("?", CmbTo.Text)
        cmd.Parameters.AddWithValue("?", TxtNotes.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        ' The form is closed before `frmApp` reloads, so the list is refreshed after the new row
        ' is committed by `ExecuteNonQuery`.
        Me.Close()
        frmApp.Lsub_Refresh()
    End Sub
    Private Sub CmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClear.Click
        Clearfrm()
    End Sub
    ''' <summary>
    ''' Resets the appointment inputs to a blank new entry. Emptying the time lists leaves `CmbFrom`
    ''' at index -1 until they are filled again.
    ''' </summary>
    Private Sub Clearfrm()
        DtPicker.Value = Date.Today
        cmbDoctor.SelectedIndex = 0
        CmbFrom.Text = ""
        CmbTo.Text = ""
        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        txtPatient.Text = ""
        CmbStatus.SelectedIndex = 0
        TxtMobile.Text = ""
        CmdInvoice.Enabled = False
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        CmdFollow.Enabled = False
        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' `TIMINGS` is dropped and recreated empty, with a `Counter` id and two `Time` columns.
        ' Any table of that name cached in `dbs` is then removed so no stale copy of it remains.
        cmd.CommandText = "Drop Table TIMINGS"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
        cmd.ExecuteNonQuery()
        If dbs.Tables.Contains("Timings") Then dbs.Tables.Remove("Timings")
    End Sub
End Class
