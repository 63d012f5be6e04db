' Deletes an employee together with the rows tied to it, prints and searches the employee list,
' builds appointment time slots, and reloads doctor lists on a calling form when this form closes.
' The delete handler reads each group of dependent IDs into a list through the shared cmd command
' and Dr reader. It closes the reader before deleting on the same command, asks before each
' non-empty group, and removes the employee row last. LoadTime divides the working hours into
' fixed-length slots for the From and To lists. On closing, the frmOpen flag and Frm_Enum decide
' which other form gets its doctor combos reloaded.
Imports System.Data.OleDb

Partial Public Class frmDoctorStuff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ID of the holiday row being read in the delete handler's holiday loop; it is overwritten for
    ''' each row and used to build that row's delete or update statement.
    ''' </summary>
    Private HolidayId As Integer

    ''' <summary>
    ''' Each later prompt that is answered No ends the handler, but any deletes that ran before it
    ''' stay applied, so the order of the groups decides what is removed on a partial run.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' An empID of 0 means no employee is selected, so nothing is asked or deleted.
        If empID = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, vbYesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            ' Dr is shared across the form, and an open reader must be closed before cmd runs
            ' another reader.
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Select * from Employees where empid = " & empID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            While Dr.Read
                ' A designation of 3 blocks the whole delete; the message calls such an employee
                ' admin.
                If Dr("emp_designation") = 3 Then
                    MsgBox("Admin Cannot be deleted", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End While
            Dr.Close()
            Dim arr As New ArrayList
            ' Collects the patients whose doctor is this employee.
            Sql = "Select * from Patient_details where patient_doctor = " & empID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    arr.Add(Dr("patientId"))
                End While
            End If
            Dr.Close()
            ' The extra prompt appears only when at least one patient was found.
            If arr.Count <> 0 Then
                If MsgBox("This Employee is linked whith Patient(s), Do you like to continue deleting?!", vbYesNo, msgTitle) = vbNo Then Exit Sub
            End If
            Dim pId As Integer = 0
            ' pId is declared once and reused as the loop variable for every group below. Each
            ' patient's details, RX rows and photos are removed by patient id.
            For Each pId In arr
                Sql = "delete from Patient_details where patientId=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from RX where rx_patient=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from Rxphotos where patientId=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
            Dim arr2 As New ArrayList
            ' The # delimiters are Access date-literal syntax, read month first. Only appointments
            ' dated today or later are counted for the prompt.
            Sql = "Select * from Appointments where app_doctor = " & empID & " and app_date_modified >=#" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    arr2.Add(Dr("app_patientId"))
                End While
            End If
            Dr.Close()
            ' arr2 only decides whether this prompt appears; its IDs are not used by any delete.
            If arr2.Count <> 0 Then
                If MsgBox("This Employee is linked whith Appointment(s), Do you like to continue deleting?!", vbYesNo, msgTitle) = vbNo Then Exit Sub
            End If
            ' This loop walks arr, the patient IDs from the first step, and the delete has no date
            ' filter, so every appointment of those patients is removed.
            For Each pId In arr
                Sql = "delete from Appointments where app_patientId=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
            Dim arr3 As New ArrayList
            ' The filter compares inv_id with empID, so each collected value equals empID. The
            ' loop below then deletes payment, amount, invoice and treatment rows under that id.
            Sql = "Select inv_id from inv_treatments where inv_id = " & empID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    arr3.Add(Dr("inv_id"))
                End While
            End If
            Dr.Close()
            If arr3.Count <> 0 Then
                If MsgBox("This Employee is linked whith Invoice, Do you like to continue deleting?!", vbYesNo, msgTitle) = vbNo Then Exit Sub
            End If
            For Each pId In arr3
                Sql = "delete from inv_payments where inv_id=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from inv_amounts where inv_id=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from Invoices where inv_id=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                Sql = "delete from inv_treatments where inv_id=" & pId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
            Dim arr5 As New ArrayList
            Dim arr6 As New ArrayList
            ' Purchases made by this employee; each one is removed with its stock, category and
            ' return-detail rows that share its Purchase_Id.
            Sql = "Select * from Purchase where MadeBy = " & empID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    arr5.Add(Dr("Purchase_Id"))
                End While
            End If
            Dr.Close()
            If arr5.Count <> 0 Then
                If MsgBox("This Employee is linked whith Pharmacy Purchases, Do you like to continue deleting?!", vbYesNo, msgTitle) = vbNo Then Exit Sub
            End If
            For Each pId In arr5
                cmd.CommandText = "delete from Purchase where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()

                cmd.CommandText = "delete from Stock where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Purchase_Category where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
            Next
            For Each pId In arr6
                cmd.CommandText = "delete from Purchase where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Stock where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Purchase_Category where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Purchase_Id=" & pId
                cmd.ExecuteNonQuery()
            Next

            Dim arr7 As New ArrayList
            Dim arr8 As New ArrayList
            ' Dispense rows recorded under this employee; each one is removed with its category,
            ' payment and return-detail rows.
            Sql = "Select * from Dispense where Emp_Id = " & empID
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    arr7.Add(Dr("Dispense_Id"))
                End While
            End If
            Dr.Close()
            If arr7.Count <> 0 Then
                If MsgBox("This Employee is linked whith Pharmacy Dispenses, Do you like to continue deleting?!", vbYesNo, msgTitle) = vbNo Then Exit Sub
            End If
            For Each pId In arr7
                cmd.CommandText = "delete from Dispense where Dispense_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Dispense_Category where Dispense_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Dispense_Payment where Dispense_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Return_Details where Dispense_Id=" & pId
                cmd.ExecuteNonQuery()
                cmd.CommandText = "delete from Dispense_Payment where Dispense_Id=" & pId
                cmd.ExecuteNonQuery()
            Next
            ' Remove From Holidays if any

            Dim cmdU As New OleDbCommand
            ' The holiday loop keeps Dr open on cmd while it writes, so updates and deletes go
            ' through this second command on the same connection.
            cmdU.Connection = cn
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "Select * from holidays"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            While Dr.Read
                ' ApplyTo is a comma-separated list of employee IDs. For example, "4,7,9," with
                ' empID 7 splits into "4", "7", "9" and "", and is rebuilt as "4,9,".
                Dim ApplyArr As Object = Split(Dr("ApplyTo"), ",")
                HolidayId = Dr("ID")
                Dim newUpdate As String = ""
                For i As Object = 0 To ApplyArr.Length - 1
                    ' Empty pieces, such as the one after a trailing comma, are skipped.
                    If ApplyArr(i) <> "" Then
                        ' The piece that matches empID adds nothing, which drops this employee
                        ' from the list.
                        If ApplyArr(i) = empID Then
                        ElseIf ApplyArr(i).EndsWith(",") And newUpdate = "" Then
                            newUpdate = newUpdate & ApplyArr(i)
                        Else
                            newUpdate = newUpdate & ApplyArr(i) & ","
                        End If
                    End If
                Next
                ' If no other employee is left, for example "7," with empID 7, the holiday row is
                ' deleted rather than kept with an empty ApplyTo.
                If newUpdate = "" Then
                    Sql = "delete from holidays where id=" & HolidayId
                    cmdU.CommandText = Sql
                    ' cmdU is reused for every holiday row, so parameters from an earlier update
                    ' must be cleared; the delete needs none.
                    cmdU.Parameters.Clear()
                    cmdU.ExecuteNonQuery()
                Else
                    ' OleDb binds ? placeholders by position, not by name, so "@applyto" is only a
                    ' label and the single parameter fills the single placeholder.
                    Sql = "Update holidays set applyto=? where id=" & HolidayId
                    cmdU.CommandText = Sql
                    cmdU.Parameters.Clear()
                    cmdU.Parameters.AddWithValue("@applyto", newUpdate)
                    cmdU.ExecuteNonQuery()
                End If
            End While
            Dr.Close()
            ' The employee row is removed only after every dependent group above has been handled.
            Sql = "delete from EMPLOYEES where empId=" & empID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            clearMe()
            subGridView()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cmbDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDesignation.GotFocus
    End Sub

    Private Sub cmbDesignation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDesignation.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The selection formula is emptied so an earlier filter does not carry into this report.
    ''' Gd_Report is set before frmReport.Show so the report type is in place when the report form
    ''' opens.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        subGridView()
        Gd_Report = ReportsType.DoctorStuff
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        subGridView()
    End Sub

    Private Sub cmbAppontment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAppontment.SelectedIndexChanged
        LoadTime()
    End Sub

    ''' <summary>
    ''' Fills CmbFrom and CmbTo with consecutive slots between the start and closing times. The
    ''' number in cmbAppontment is used as the slot length in minutes.
    ''' </summary>
    Private Sub LoadTime()
        Dim tsh As TimeSpan
        Dim toc As TimeSpan
        Dim tsdif As TimeSpan
        ' Any exception from parsing or conversion is swallowed, and the lists stay as they were
        ' at that point.
        Try
            ' Formatting to HH:mm and converting back to Date drops the date and the seconds. Only
            ' TimeOfDay is used below, so the two pickers are compared by clock time alone.
            Dim ToTime As Date = Format(dtpClosingTime.Value, "HH:mm")
            Dim FromTime As Date = Format(dtpStartTime.Value, "HH:mm")
            ' Non-numeric text throws here, before the lists are cleared, so the catch leaves the
            ' previous slots in place.
            Dim totalAppointments As Integer = cmbAppontment.Text
            toc = ToTime.TimeOfDay()
            tsh = FromTime.TimeOfDay()
            tsdif = toc - tsh
            Dim tmt As Double = tsdif.TotalMinutes()
            ' This is the slot count. For example, 09:00 to 12:00 with 30 gives 180 / 30 = 6, and
            ' the loop runs i = 0 to 5, listing 09:00–09:30 through 11:30–12:00.
            Dim nbrOfApp As Double = tmt / totalAppointments
            CmbFrom.Items.Clear()
            CmbTo.Items.Clear()
            CmbFrom.Items.Add("-Select-")
            CmbTo.Items.Add("-Select-")
            ' A closing time before the start time gives a negative count, so the lists keep only
            ' "-Select-" and no index is set.
            If nbrOfApp < 0 Then Exit Sub
            Dim FT As Date = FromTime
            Dim TT As Date = ToTime
            ' Each pass makes the end of one slot the start of the next.
            For i As Int16 = 0 To nbrOfApp - 1
                TT = FT.AddMinutes(totalAppointments)
                Dim StrFT As String = Format(FT, "HH:mm")
                Dim StrTT As String = Format(TT, "HH:mm")
                FT = TT
                CmbFrom.Items.Add(StrFT)
                CmbTo.Items.Add(StrTT)
            Next
            ' Both lists start on the "-Select-" placeholder.
            CmbFrom.SelectedIndex = 0
            CmbTo.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' When this form was opened from another form (frmOpen), the doctor combos of that form are
    ''' reloaded so that employee changes made here show up there. Frm_Enum picks the form, and the
    ''' PatientMedical branch does nothing.
    ''' </summary>
    Private Sub frmDoctorStuff_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                frmPatFile.cmbDoctor.Items.Clear()
                ' The query lists employees whose designation is not 2 and whose ID is in
                ' Doctors_Ava.allEmp. That value is pasted into the IN list as text, so it must
                ' already be comma-separated IDs. Only the first combo gets the extra "-Add New-"
                ' entry.
                LoadComboAdd(frmPatFile.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
                frmPatFile.cmbSeDoctor.Items.Clear()
                LoadCombo(frmPatFile.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", 0)
                frmPatFile.gridView()
                ' frmOpen is reset only here and in the Prescription branch; the other branches
                ' leave it True.
                frmOpen = False
            ElseIf Frm_Enum = FormName.PatientMedical Then
            ElseIf Frm_Enum = FormName.Prescription Then
                PatientPrescription.cmbDoctor.Items.Clear()
                LoadComboAdd(PatientPrescription.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", "-Add New-", 0)
                PatientPrescription.cmbSeDoctor.Items.Clear()
                LoadCombo(PatientPrescription.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
                PatientPrescription.gridView()
                PatientPrescription.gridViewDia()
                frmOpen = False
            ElseIf Frm_Enum = FormName.invoice_doctor Then
                frmInvoice.WindowState = FormWindowState.Normal
                frmInvoice.cmbDoctor.Items.Clear()
                LoadComboAdd(frmInvoice.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", "-Add New-", 0)
                frmInvoice.cmbSeDoctor.Items.Clear()
                LoadCombo(frmInvoice.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
            ElseIf Frm_Enum = FormName.Appointment Then
                ' The appointment form has three doctor combos refreshed, and only cmbDoctor gets
                ' "-Add New-".
                frmApp.WindowState = FormWindowState.Normal
                frmApp.cmbDoctor.Items.Clear()
                LoadComboAdd(frmApp.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", "-Add New-", 0)
                frmApp.cmbdoc.Items.Clear()
                LoadCombo(frmApp.cmbdoc, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
                frmApp.CmbOptDoctor.Items.Clear()
                LoadCombo(frmApp.CmbOptDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
            ElseIf Frm_Enum = FormName.Purchase Then
                frmPurchases.WindowState = FormWindowState.Normal
                frmPurchases.cmbDoctor.Items.Clear()
                LoadComboAdd(frmPurchases.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", "-Add New-", 0)
                frmPurchases.cmbseDoctor.Items.Clear()
                LoadCombo(frmPurchases.cmbseDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & Doctors_Ava.allEmp & ") order by emp_firstname", "-Select-", 0)
            End If
        End If
    End Sub
End Class
