' Runs the main MDI window's startup and routes its menus, toolbar buttons and quick-link pictures
' to child windows. Main_Load works through a chain of queries on the shared cmd and Dr pair. It
' seeds a date setting once, reads the reminder options, raises the birthday and pending-item
' popups, loads the setup row, starts the flashing reminder timer and fills the status bar, which
' ShowDatabaseLocation then copies. Because cmd and Dr serve every query, each reader is closed
' before the next ExecuteReader. SetRights enables each screen's items from the login flags, and
' most click handlers call closeall before showing one form as an MDI child, while Main_MonoLayout
' routes each added child window through SizeGridsAfterBinding.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports PopupNotifier
Imports System.IO
Imports System.Management
Imports System.Security.Cryptography
Imports System.Threading
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query below reuses the shared cmd and Dr, so the order of Close and ExecuteReader
    ''' calls matters: a command whose reader is still open cannot run another statement.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim PType As Integer

        State()

        ' Runs whatever statement the shared Sql field holds when the load starts; this handler
        ' only assigns Sql further down.
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()

        cmd.CommandText = "Select * from Settings where settingId = 6"
        Dr = cmd.ExecuteReader
        ' The loop keeps the value of the last matching row; if setting 6 has no row, PType stays
        ' 0 and the seeding block below runs.
        Do While Dr.Read
            PType = Dr("setting_value")
        Loop
        Dr.Close()
        ' Setting 6 is written as 1 first, so this block runs only on a load that finds it at 0,
        ' and the value of setting 5 is then chosen from the machine's date pattern in
        ' LocalFormat.
        If PType = 0 Then
            Sql = "update settings set setting_value=1 where settingId=6"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Select Case LocalFormat
                ' Numeric and ISO patterns store 0 and month-name patterns store 1; any other
                ' pattern leaves setting 5 as it is. For example "dd-MMM-yy" stores 1, which later
                ' gives DateFormate "dd MMM, yyyy".
                Case "M/d/yyyy", "M/d/yy", "MM/dd/yy", "MM/dd/yyyy", "yy/MM/dd", "yyyy-MM-dd"
                    Sql = "update settings set setting_value=0 where settingid=5"

                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Case "dd-MMM-yy", "dd-MMM-yyyy"

                    Sql = "update settings set setting_value=1 where settingId=5"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
            End Select
        End If
        State()
        Dim Interval As Integer
        Dim SStartup As Byte
        Dim mTimer As Thread
        cmd.CommandText = "select * from reminder"

        Dr = cmd.ExecuteReader
        ' Only the first reminder row is used; its Read result is not tested before the fields are
        ' read.
        Dr.Read()
        Interval = Dr("Intervals")

        poup = Dr("Popup")
        Delay = Dr("Delay")
        ' Intervals is in minutes and Timer1 wants milliseconds, so an interval of 5 gives 60000 *
        ' 5 = 300000 ms between calls to Timer.
        Timer1.Interval = CInt(60000 * Interval)

        SStartup = Dr("StartUp")

        mTimer = New Thread(AddressOf Timer)
        ' The birthday check needs popups on (Popup = 1) and birth still True, and birth is
        ' cleared at the end, so a later load in the same session skips it while birth stays
        ' False.
        If poup = 1 Then
            If birth = True Then
                Dim day As Integer = DateTime.Today.Day
                Dim month As Integer = DateTime.Today.Month
                ' Matches day and month only, so the year of birth never matters; All_Doctors is
                ' pasted into the IN list and limits the result to those providers.
                cmd.CommandText = "SELECT PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS PName, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_email FROM PATIENT_DETAILS " & " where day(patient_dob)= " & day & _
                       " and month(patient_dob)=" & month & " and patient_doctor in (" & All_Doctors & ") " & _
                       " ORDER BY PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname"

                ' The reminder reader is still open at this point and must be closed before the
                ' birthday query can run.
                If Dr.IsClosed = False Then Dr.Close()

                Dr = cmd.ExecuteReader
                ' A single matching row is enough to show the birthday list and raise the popup;
                ' the rows are not counted.
                If Dr.Read Then

                    FrmReminder.Birth.Select()
                    FrmReminder.Birth.Show()
                    PN.TitleText = "Patient's Birthday"

                    PN.Popup()
                End If
                birth = False
            End If
        End If
        ' StartUp chooses between two ways of reminding: 0 gives this one summary popup, while 1
        ' starts the flashing Reminder timer further down.
        If SStartup = 0 And poup = 1 Then
            Dim PopTitle As String
            ' Each query below adds its heading only when it returns at least one row, whether
            ' tested by Read or by HasRows. With follow-ups and events due today the title reads
            ' "Pending Reminders :", " Follow Up Calls ", " Events ", " click here to show
            ' Reminders" on separate lines.
            PopTitle = "Pending Reminders :" & vbCrLf

            State()
            If Dr.IsClosed = False Then Dr.Close()
            ' Today is written as MM/dd/yyyy with the invariant culture inside # marks, the Access
            ' date literal, so the filter does not depend on the machine's regional date format.
            cmd.CommandText = "SELECT followup_call.follow_id,PATIENT_DETAILS.patient_firstname +' ' + PATIENT_DETAILS.patient_mi +' ' + PATIENT_DETAILS.patient_lastname as name, EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as provider, followup_call.follow_date, followup_call.follow_time,PATIENT_DETAILS.patient_mobile,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_email,followup_call.follow_notes FROM (followup_call  INNER JOIN PATIENT_DETAILS  ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid where follow_doctorid in (" & All_Doctors & ") and follow_date=# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                PopTitle = PopTitle & " Follow Up Calls " & vbCrLf
            End If

            If Dr.IsClosed = False Then Dr.Close()

            ' Counts products whose Quantity is at or below their Limit; the LEFT JOIN keeps
            ' products that have no supplier.
            cmd.CommandText = "SELECT Pharmacy_CATEGORY.Exp_Name AS Category, Products.Item_Name+' '+Form.Form_Name+' '+Products.Item_stregnth+' x '+Products.Item_size+' ('+Products.Generic+')' AS Product, Products.Quantity, Products.Limit AS [Reorder Limit], Suppliers.Sup_name AS Supplier, Products.Product_Id, Products.Sup_Id FROM ((Products INNER JOIN Form ON Products.Form_Id = Form.Form_Id) INNER JOIN Pharmacy_CATEGORY ON Products.Cat_Id = Pharmacy_CATEGORY.CatId) LEFT JOIN Suppliers ON Products.Sup_Id = Suppliers.SupId WHERE(((Products.Quantity) <= [Products].[Limit]))"

            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                PopTitle = PopTitle & " Re-order Products " & vbCrLf

            End If

            If Dr.IsClosed = False Then Dr.Close()

            cmd.CommandText = "select ev_name,ev_alarm_date,ev_alarm_time,ev_notes from events where ev_alarm_date= #" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and empId in (" & All_Doctors & ")"

            Dr = cmd.ExecuteReader
            If Dr.Read Then
                PopTitle = PopTitle & " Events " & vbCrLf

            End If

            If Dr.IsClosed = False Then Dr.Close()
            cmd.CommandText = "Select * from r_Inv_View"
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                PopTitle = PopTitle & " Invoices Due " & vbCrLf

            End If
            Dr.Close()
            ' Counts expenses whose status is neither 1 nor 4, with categories, status names and
            ' suppliers joined as optional so no expense drops out for a missing link.
            cmd.CommandText = "SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,expenses.exp_balance as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier )where (expenses.exp_status <> 1 and expenses.exp_status <> 4) "
            Dr = cmd.ExecuteReader


            If Dr.HasRows Then
                PopTitle = PopTitle & " Unpaid Expenses " & vbCrLf
            End If

            Dr.Close()
            PN.CloseButton = False
            PopTitle = PopTitle & " click here to show Reminders"
            PN.TitleText = PopTitle
            ' Delay is read in seconds and ShowDelay takes milliseconds, so a Delay of 4 gives
            ' 4000.
            PN.ShowDelay = Delay * 1000

            PN.TitleColor = Color.Black

            PN.Popup()
        End If
        FrmActivation.Close()
        frmDataSelect.Close()

        ' Uses Gd_DateFormat as it stands before the setup row below is read; only values 0 to 4
        ' write the label, and when setting 5 holds 0 or 1 the label is written again further
        ' down.
        If Gd_DateFormat = 0 Then
            ToolStripStatusLabel2.Text = Now.ToString("dd-MMM-yyyy  hh:mm  tt")
        ElseIf Gd_DateFormat = 1 Then
            ToolStripStatusLabel2.Text = Now.ToString("MMM dd, yyyy  hh:mm  tt")
        ElseIf Gd_DateFormat = 2 Then
            ToolStripStatusLabel2.Text = Now.ToString("MMMM dd, yyyy  hh:mm  tt")
        ElseIf Gd_DateFormat = 3 Then
            ToolStripStatusLabel2.Text = Now.ToString("dd/MM/yyyy  hh:mm  tt")
        ElseIf Gd_DateFormat = 4 Then
            ToolStripStatusLabel2.Text = Now.ToString("MM/dd/yyyy  hh:mm  tt")

        End If


        State()
        Sql = "select * from setup"
        cmd.CommandText = Sql

        Dr = cmd.ExecuteReader
        Dr.Read()
        ' HasRows reports whether the query found a setup row at all; without one, the defaults in
        ' the Else branch apply, with no file-number scheme, empty prefixes and date format 2.
        If Dr.HasRows Then
            Gd_Patient_File_No = Dr("setup_patient_file_no")
            Gs_Patient_File_Prefix = Dr("setup_patient_file_prefix")
            Gd_Invoice_File_No = Dr("setup_invoice_file_no")
            Gs_Invoice_File_Prefix = Dr("setup_invoice_file_prefix")
            Text = ClinicTitelAD & Dr("setup_clinic")
            Gd_DateFormat = Dr("setup_Dateformat")

            ' Null tax fields become 0, so the shared tax values are always numeric.
            Doctors_Ava.PublicTax1 = IIf(IsDBNull(Dr("Setup_Tax1")), 0, Dr("Setup_Tax1"))
            Doctors_Ava.PublicTax2 = IIf(IsDBNull(Dr("Setup_Tax2")), 0, Dr("Setup_Tax2"))
            Doctors_Ava.PublicTaxType = IIf(IsDBNull(Dr("Setup_Tax_Type")), 0, Dr("Setup_Tax_Type"))
        Else
            Text = ClinicTitelAD
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""
            Gd_Invoice_File_No = FileNoType.FileNoNone
            Gs_Invoice_File_Prefix = ""
            Gd_DateFormat = 2
        End If
        Dr.Close()

        ' Only a user whose reminder right is nonzero gets the flashing reminder, and Flash, the
        ' number of show and hide cycles, is read only on this path.
        If User_Reminder <> 0 Then
            Sql = "select * from reminder"
            cmd.CommandText = Sql

            Dr = cmd.ExecuteReader
            Dr.Read()
            If Dr.HasRows Then
                Gi_ShowReminder = Dr("StartUp")

                Flash = Dr("flash")
            Else
                Gi_ShowReminder = 0

            End If
            Dr.Close()
            ' Starting Reminder hands control to Reminder_Tick, which shows and closes FrmReminder
            ' in turn until Flash cycles are done.
            If Gi_ShowReminder = 1 Then
                Reminder.Start()
            End If
        End If
        State()
        ' Makes sure no reader is left open before setting 5 is read, whichever branch above was
        ' taken.
        If Not Dr.IsClosed Then Dr.Close()

        Dim LByte As Integer
        cmd.CommandText = "Select * from Settings where settingId = 5"
        Dr = cmd.ExecuteReader
        ' As with setting 6, the last row wins, and a missing row leaves LByte at 0, which picks
        ' the month-first format.
        Do While Dr.Read
            LByte = Dr("setting_value")
        Loop
        Dr.Close()
        ' Setting 5 chooses day-first (1) or month-first (0) order for the status bar and for
        ' DateFormate; five M's print the full month name, and any other value leaves both
        ' unchanged.
        Select Case LByte
            Case 1
                ToolStripStatusLabel2.Text = Now.ToString("dd MMMMM-yyyy  hh:mm  tt")
                DateFormate = "dd MMM, yyyy"
            Case 0
                ToolStripStatusLabel2.Text = Now.ToString("MMMMM dd-yyyy  hh:mm  tt")
                DateFormate = "MMM dd, yyyy"
        End Select

        ' Must come after the label text is final, because ShowDatabaseLocation copies
        ' ToolStripStatusLabel2.Text into its own status item at the moment it is called.
        ShowDatabaseLocation()


        Me.BackColor = Color.Lavender


        ' An Advanced licence hides the registration item and its separator; the Trial check below
        ' is separate, so both may apply.
        If MyVersion = Version_Type.Advanced Then
            RegisterProductToolStripMenuItem.Visible = False
            ToolStripSeparator9.Visible = False
        End If
        ' Trial copies keep Timer2 stopped and hide the update item; every other version runs
        ' Timer2 once a second.
        If MyVersion = Version_Type.Trial Then
            Timer2.Enabled = False
            CheckForUpdateToolStripMenuItem.Visible = False
        Else
            Timer2.Enabled = True
            Timer2.Interval = 1000
            CheckForUpdateToolStripMenuItem.Visible = True
        End If
    End Sub


    ''' <summary>
    ''' Names the database in the status bar; Main_Load and each login call it.
    ''' </summary>
    Friend Sub ShowDatabaseLocation()
        ' An exact string comparison against the bundled database path under the program's base
        ' directory: only that exact text counts as Local, and any other appPath is reported as
        ' Server.
        If appPath <> System.AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb" Then
            ' The date part is a copy of the label taken at call time, so it does not change when
            ' the label changes later.
            StatusStrip.Items("DatabaseLocation").Text = "Date:" & ToolStripStatusLabel2.Text & Space(10) & "DataBase Location:Server"
            StatusStrip.Items("DatabaseLocation").ToolTipText = "DataBase Path Is:" & appPath
            ToolTip.SetToolTip(StatusStrip, "DataBase Path Is:" & appPath)
        Else
            StatusStrip.Items("DatabaseLocation").Text = "Date:" & ToolStripStatusLabel2.Text & Space(10) & "DataBase Location:Local"
            StatusStrip.Items("DatabaseLocation").ToolTipText = "DataBase Path Is:" & appPath
            ToolTip.SetToolTip(StatusStrip, "DataBase Path Is:" & appPath)
        End If
    End Sub

    ''' <summary>
    ''' Enables each item that opens a screen (both menu copies, toolbar buttons, quick links) from
    ''' the login's User_* flag for that screen; frmLogin calls it after it sets the flags.
    ''' </summary>
    Friend Sub SetRights()
        SetRight(User_ClinicData, ClinicDataToolStripMenuItem, ClinicDataToolStripMenuItem1)
        SetRight(User_Treatment, TrearmentsToolStripMenuItem, TreatmentsToolStripMenuItem)
        SetRight(User_Staff, DoctorsStuffToolStripMenuItem, DoctorStaffToolStripMenuItem)
        SetRight(User_Insurance, InsurancesToolStripMenuItem, InsurancesToolStripMenuItem1)
        SetRight(User_Groups, InsurancesPriceToolStripMenuItem, ProvidersToolStripMenuItem)
        SetRight(User_Pro_Cat, PharmacyCategoryToolStripMenuItem, ProductCategoryToolStripMenuItem)
        SetRight(User_Products, ProductsToolStripMenuItem, ProductsToolStripMenuItem1)
        SetRight(User_ExpCategory, ExpencesCategoryToolStripMenuItem, ExpenseCategoryToolStripMenuItem)
        SetRight(User_Diseases, DiseaseToolStripMenuItem, DiseasesToolStripMenuItem)
        SetRight(User_Specialiest, SpecilityToolStripMenuItem, SpecialitiesToolStripMenuItem)
        SetRight(User_Referral, ReferralToolStripMenuItem, ReferralsToolStripMenuItem)
        SetRight(User_Supplier, SupplierToolStripMenuItem, SuppliersToolStripMenuItem)
        SetRight(User_AccessRight, AccessRightsToolStripMenuItem, AccessRightsToolStripMenuItem1)
        SetRight(User_PatFile, PatientFileToolStripMenuItem, PatientFileToolStripMenuItem1, ToolStripButton1, PicPat)
        SetRight(User_Prescription, PatientPrescriptionToolStripMenuItem, PatientPrescriptionToolStripMenuItem1, ToolStripButton7, PicPres)
        SetRight(User_PatPhoto, PatientsToolStripMenuItem1, PhotoRecordsXrayToolStripMenuItem, ToolStripButton8, PicPhoto)
        SetRight(User_Appointment, DailyAppointmentsToolStripMenuItem, DailyAppointmentsToolStripMenuItem1, ToolStripButton2, PicApp)
        SetRight(User_Follow, FollowUpCallsToolStripMenuItem, FollowUpCallsToolStripMenuItem1, ToolStripButton9, PicFollow)
        SetRight(User_Invoices, InvoicesToolStripMenuItem1, InvoicesToolStripMenuItem2, ToolStripButton3, PicInvoice)
        SetRight(User_Expenses, ExpensesToolStripMenuItem1, ExpensesToolStripMenuItem3, ToolStripButton4, PicExpenses)
        SetRight(User_ProfitLoss, ProfitLossToolStripMenuItem, ProfitLossToolStripMenuItem1, ToolStripButton14, PicProfit)
        SetRight(User_Purchase, PurchaseToolStripMenuItem, PurchaseToolStripMenuItem1, ToolStripButton11, PicPur)
        SetRight(User_Returns, ReturnsToolStripMenuItem, ReturnsToolStripMenuItem1, ToolStripButton13, PicRet)
        SetRight(User_Genitic, GeniticToolStripMenuItem, GeniticsToolStripMenuItem)
        SetRight(User_Reminder, ReminderToolStripMenuItem, ReminderToolStripMenuItem1, ToolStripButton5, PicReminder)
        SetRight(User_Events, EventsToolStripMenuItem, EventsToolStripMenuItem1, ToolStripButton10, PicEvent)
    End Sub

    ''' <summary>
    ''' Flag and Items are late-bound Objects, so one call can set Enabled on menu items, toolbar
    ''' buttons and picture boxes alike; any nonzero flag enables every item passed, and 0 disables
    ''' them all.
    ''' </summary>
    Private Sub SetRight(ByVal Flag As Object, ByVal ParamArray Items() As Object)
        For Each Item As Object In Items
            Item.Enabled = (Flag <> 0)
        Next
    End Sub

    Private Sub LogOffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogOffToolStripMenuItem.Click, LogOffToolStripMenuItem1.Click
        ' closeall runs before the question, so the child windows are closed even when the user
        ' answers No.
        closeall()
        If MsgBox("Would you like to Logof now !!?", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            ' On Yes, appPath goes back to the base directory and the data-selection window is
            ' shown again; Main is hidden rather than closed because closing it exits the program
            ' through Main_FormClosed.
            appPath = System.AppDomain.CurrentDomain.BaseDirectory
            frmDataSelect.Show()
            Me.Hide()
            frmLogin.txtPassword.Text = ""

        Else
            Exit Sub
        End If
    End Sub

    Private Sub TimeDateToolStripMenuItem_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Any failure to launch the Date and Time control panel is ignored, and no message is
        ' shown.
        On Error Resume Next
        Shell("rundll32.exe shell32.dll,Control_RunDLL timedate.cpl", vbMaximizedFocus)

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Runs Timer on each tick, at the interval Main_Load set from the reminder Intervals
        ' value.
        Timer()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    Private Sub OptionToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionToolStripMenuItem.Click, OptionToolStripMenuItem1.Click
        closeall()
        frmOption.MdiParent = Me
        frmOption.Show()

    End Sub

    Private Sub ClinicDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClinicDataToolStripMenuItem.Click, ClinicDataToolStripMenuItem1.Click
        closeall()
        ' Like the screen handlers below, it closes the open child windows first, then makes the
        ' form an MDI child of this window and shows it.
        frmClinicData.MdiParent = CType(Me, Form)
        frmClinicData.Show()

    End Sub

    Private Sub TrearmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrearmentsToolStripMenuItem.Click, TreatmentsToolStripMenuItem.Click
        closeall()
        frmTreatment.MdiParent = CType(Me, Form)
        frmTreatment.Show()

    End Sub

    Private Sub DoctorsStuffToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DoctorsStuffToolStripMenuItem.Click, DoctorStaffToolStripMenuItem.Click
        closeall()
        frmDoctorStuff.MdiParent = CType(Me, Form)
        frmDoctorStuff.Show()

    End Sub

    Private Sub InsurancesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsurancesToolStripMenuItem.Click, InsurancesToolStripMenuItem1.Click
        closeall()
        frmInsurance.MdiParent = CType(Me, Form)
        frmInsurance.Show()

    End Sub

    Private Sub InsurancesPriceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsurancesPriceToolStripMenuItem.Click, ProvidersToolStripMenuItem.Click
        closeall()
        frmGroups.MdiParent = CType(Me, Form)
        frmGroups.Show()

    End Sub

    Private Sub ExpencesCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpencesCategoryToolStripMenuItem.Click, ExpenseCategoryToolStripMenuItem.Click
        closeall()
        frmExpensesCat.MdiParent = CType(Me, Form)
        frmExpensesCat.Show()

    End Sub

    Private Sub DiseaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiseaseToolStripMenuItem.Click, DiseasesToolStripMenuItem.Click
        closeall()
        frmReferrall.MdiParent = CType(Me, Form)
        frmReferrall.Show()

    End Sub

    Private Sub SpecilityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpecilityToolStripMenuItem.Click, SpecialitiesToolStripMenuItem.Click
        closeall()
        frmSpecialities.MdiParent = CType(Me, Form)
        frmSpecialities.Show()

    End Sub

    Private Sub ReferralToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReferralToolStripMenuItem.Click, ReferralsToolStripMenuItem.Click
        closeall()
        frmReferral.MdiParent = CType(Me, Form)
        frmReferral.Show()

    End Sub

    Private Sub SupplierToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupplierToolStripMenuItem.Click, SuppliersToolStripMenuItem.Click
        closeall()
        frmSupplier.MdiParent = CType(Me, Form)
        frmSupplier.Show()

    End Sub

    Private Sub AccessRightsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccessRightsToolStripMenuItem.Click, AccessRightsToolStripMenuItem1.Click
        closeall()
        frmAccessRights.MdiParent = CType(Me, Form)
        frmAccessRights.Show()

    End Sub

    ''' <summary>
    ''' The same handler serves both menu copies and the quick-link picture, which are the same
    ''' items SetRights enables from User_PatFile.
    ''' </summary>
    Private Sub PatientFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientFileToolStripMenuItem.Click, PatientFileToolStripMenuItem1.Click, PicPat.Click
        closeall()
        frmPatFile.MdiParent = CType(Me, Form)
        frmPatFile.Show()
        Hidepanel()

    End Sub

    Private Sub PatientMedicalRecordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientMedicalRecordToolStripMenuItem.Click, PatientMedicalRecordToolStripMenuItem1.Click, ToolStripButton6.Click, PicMid.Click
        closeall()
        Hidepanel()

    End Sub

    Private Sub PatientsToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientsToolStripMenuItem1.Click, PhotoRecordsXrayToolStripMenuItem.Click, ToolStripButton8.Click, PicPhoto.Click
        closeall()
        frmnewPatPhoto.MdiParent = CType(Me, Form)
        frmnewPatPhoto.Show()
        Hidepanel()

    End Sub

    Private Sub DailyAppointmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DailyAppointmentsToolStripMenuItem.Click, DailyAppointmentsToolStripMenuItem1.Click, PicApp.Click
        closeall()
        frmApp.MdiParent = CType(Me, Form)
        frmApp.Show()
        Hidepanel()

    End Sub

    Private Sub InvoicesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvoicesToolStripMenuItem1.Click, InvoicesToolStripMenuItem2.Click, PicInvoice.Click
        closeall()
        frmInvoice.MdiParent = CType(Me, Form)
        frmInvoice.Show()
        Hidepanel()
    End Sub

    Private Sub PatientPrescriptionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PatientPrescriptionToolStripMenuItem.Click, PatientPrescriptionToolStripMenuItem1.Click, ToolStripButton7.Click, PicPres.Click
        closeall()
        PatientPrescription.MdiParent = CType(Me, Form)
        PatientPrescription.Show()
        Hidepanel()

    End Sub

    Private Sub Reminder_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Reminder.Disposed
        ' Dispose in Reminder_Tick raises Disposed, and this stops the timer so no further tick
        ' arrives.
        Reminder.Stop()

    End Sub

    Private Sub Reminder_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Reminder.Tick
        FirstLoad = False
        ' Showme flips on each tick, so the reminder window is shown on one tick and closed on the
        ' next.
        If Showme = True Then
            Showme = False
        Else
            Showme = True
        End If
        If Showme = True Then
            If I = Flash * 2 - 1 Then FirstLoad = True
            FrmReminder.MdiParent = CType(Me, Form)
            FrmReminder.Show()
        Else
            FrmReminder.Close()
        End If
        I += 1

        If I = Flash * 2 Then
            Reminder.Dispose()

        End If
    End Sub

    Private Sub ReminderToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReminderToolStripMenuItem.Click, ReminderToolStripMenuItem1.Click, PicReminder.Click
        closeall()
        ' Opening from the menu sets FirstLoad to True before the show, the same value the
        ' flashing timer sets only on its final tick.
        FirstLoad = True
        FrmReminder.MdiParent = CType(Me, Form)
        FrmReminder.Show()
        Hidepanel()

    End Sub


    Private Sub ExpensesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpensesToolStripMenuItem1.Click, ExpensesToolStripMenuItem3.Click, PicExpenses.Click
        closeall()
        Hidepanel()
        frmExpenses.MdiParent = CType(Me, Form)
        frmExpenses.Show()

    End Sub

    Private Sub FollowUpCallsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FollowUpCallsToolStripMenuItem.Click, FollowUpCallsToolStripMenuItem1.Click, ToolStripButton9.Click, PicFollow.Click
        closeall()
        frmfollowupcall.MdiParent = CType(Me, Form)
        frmfollowupcall.Show()
        Hidepanel()

    End Sub

    Private Sub ProfitLossToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        closeall()
        FrmProfit.MdiParent = CType(Me, Form)
        FrmProfit.Show()

    End Sub

    Private Sub ExpensesToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PharmacyCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductCategoryToolStripMenuItem.Click, PharmacyCategoryToolStripMenuItem.Click
        closeall()
        frmPharmacyCat.MdiParent = CType(Me, Form)
        frmPharmacyCat.Show()

    End Sub

    Private Sub PurchaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PurchaseToolStripMenuItem1.Click, ToolStripButton11.Click, PurchaseToolStripMenuItem.Click, PicPur.Click
        closeall()
        frmPurchases.MdiParent = CType(Me, Form)
        frmPurchases.Show()
        Hidepanel()

    End Sub

    Private Sub DispenseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DispenseToolStripMenuItem1.Click, ToolStripButton12.Click, DispenseToolStripMenuItem.Click
        frmDispense.MdiParent = CType(Me, Form)
        frmDispense.Show()
        Hidepanel()

    End Sub

    Private Sub BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackUpDataBaseToolStripMenuItem.Click, BToolStripMenuItem.Click
        closeall()
        frmBackup.MdiParent = CType(Me, Form)
        frmBackup.Show()

    End Sub

    Private Sub RestoreDataBaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreDataBaseToolStripMenuItem1.Click, RestoreDataBaseToolStripMenuItem.Click
        closeall()
        frmRestore.MdiParent = CType(Me, Form)
        frmRestore.Show()

    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        closeall()

    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    ''' <summary>
    ''' Both copies are CheckOnClick: the clicked one gives the new state and its namesake follows.
    ''' </summary>
    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click, ToolbarToolStripMenuItem1.Click
        ' The clicked copy has already toggled its own Checked state, which becomes the toolbar's
        ' visibility; both copies then copy it so they always agree.
        ToolStrip.Visible = sender.Checked
        ToolBarToolStripMenuItem.Checked = ToolStrip.Visible
        ToolbarToolStripMenuItem1.Checked = ToolStrip.Visible
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click, StatusBarToolStripMenuItem1.Click
        ' Same pairing as for the toolbar: the clicked copy gives the new state and both copies
        ' follow the status bar's visibility.
        StatusStrip.Visible = sender.Checked
        StatusBarToolStripMenuItem.Checked = StatusStrip.Visible
        StatusBarToolStripMenuItem1.Checked = StatusStrip.Visible
    End Sub

    Private Sub CalculaterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalculaterToolStripMenuItem.Click, CalculaterToolStripMenuItem1.Click
        Try
            ' Process.Start throws when the program cannot be started, and the catch turns that
            ' into a message instead of an unhandled error.
            System.Diagnostics.Process.Start("calc.exe")
        Catch ex As Exception
            MsgBox("Your system doesn't support The Calculator!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    Private Sub NotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotepadToolStripMenuItem.Click, NotepadToolStripMenuItem1.Click
        Try
            ' Same guard as for the calculator: a failed start only shows a message.
            System.Diagnostics.Process.Start("notepad.exe")
        Catch ex As Exception
            MsgBox("Your system doesn't support The Notepad!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click, ExitToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The login window of the start stays open, hidden, for Log Off, so closing Main ends the
    ''' whole program.
    ''' </summary>
    Private Sub Main_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Mono lays out no docked control of an AutoSize form, which leaves the MDI client area at one
    ''' pixel and hides every child window; the main window is maximized and needs no auto size.
    ''' Mono's DataGridView throws while it binds a grid whose columns size to their cells (AllCells,
    ''' DisplayedCells, ...), because the new-record row has no cells yet. The grids of every child
    ''' window therefore keep fixed columns, sized to their cells whenever such a mode is asked for
    ''' and after each binding.
    ''' </summary>
    Private Sub Main_MonoLayout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.AutoSize = False
        For Each Ctl As Control In Me.Controls
            ' Only the MDI client is hooked, and each child window added to it later has its grids
            ' prepared as soon as it is attached.
            If TypeOf Ctl Is MdiClient Then AddHandler Ctl.ControlAdded, Sub(s As Object, c As ControlEventArgs) SizeGridsAfterBinding(c.Control)
        Next
    End Sub

    ''' <summary>
    ''' Walks the whole control tree under Parent; each grid found gets its own Mode and Busy
    ''' variables, kept in closures by the handlers attached below.
    ''' </summary>
    Friend Shared Sub SizeGridsAfterBinding(ByVal Parent As Control)
        For Each Ctl As Control In Parent.Controls
            Dim Grid As DataGridView = TryCast(Ctl, DataGridView)
            If Grid IsNot Nothing Then
                Dim Mode As DataGridViewAutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                Dim Busy As Boolean = False
                ' Hold moves any cell-based column sizing mode into Mode, sets the grid back to
                ' None and sizes the columns once by hand. For example, a grid set to AllCells
                ' ends with AutoSizeColumnsMode None, Mode AllCells and columns sized to their
                ' current cells.
                Dim Hold As Action = Sub()
                                         ' Setting the mode to None inside Hold invalidates the
                                         ' grid and calls Hold again through the Invalidated
                                         ' handler; Busy makes that nested call return at once.
                                         If Busy Then Exit Sub
                                         Select Case Grid.AutoSizeColumnsMode
                                             ' These three modes do not size columns to their
                                             ' cells, so Mode is cleared and later bindings leave
                                             ' the widths alone.
                                             Case DataGridViewAutoSizeColumnsMode.None, DataGridViewAutoSizeColumnsMode.ColumnHeader, DataGridViewAutoSizeColumnsMode.Fill
                                                 Mode = DataGridViewAutoSizeColumnsMode.None
                                             Case Else
                                                 Mode = Grid.AutoSizeColumnsMode
                                                 Busy = True
                                                 Grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
                                                 Busy = False
                                                 Grid.AutoResizeColumns(Mode)
                                         End Select
                                     End Sub
                ' Applies Hold once for whatever mode the grid already has when the child window
                ' is attached.
                Hold()
                ' Mono's setter raises no AutoSizeColumnsModeChanged, but it invalidates the grid; a new
                ' binding first removes the old columns.
                AddHandler Grid.Invalidated, Sub() If Grid.AutoSizeColumnsMode <> DataGridViewAutoSizeColumnsMode.None Then Hold()
                AddHandler Grid.ColumnRemoved, Sub() If Grid.AutoSizeColumnsMode <> DataGridViewAutoSizeColumnsMode.None Then Hold()
                ' Sizing is left out where Mono cannot measure a cell (a tree node's Font that is Nothing).
                AddHandler Grid.DataBindingComplete, Sub()
                                                         Try
                                                             ' Sizes the new rows by the remembered mode after
                                                             ' each binding completes; when Mode is None nothing
                                                             ' is resized.
                                                             If Mode <> DataGridViewAutoSizeColumnsMode.None Then Grid.AutoResizeColumns(Mode)
                                                         Catch ex As NullReferenceException
                                                         End Try
                                                     End Sub
            End If
            ' Recurses into every control, grids included, so grids inside panels, tabs or group
            ' boxes are reached at any depth.
            SizeGridsAfterBinding(Ctl)
        Next
    End Sub

    Private Sub ProductsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductsToolStripMenuItem1.Click, ProductsToolStripMenuItem.Click
        closeall()
        frmProducts.MdiParent = CType(Me, Form)
        frmProducts.Show()

    End Sub

    Private Sub ProfitLossToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        closeall()
        FrmProfit.MdiParent = CType(Me, Form)
        FrmProfit.Show()

    End Sub

    Private Sub SexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Gd_Report is set before Show, so it already holds GRSex when frmReport is shown.
        Gd_Report = ReportsType.GRSex
        frmReport.MdiParent = CType(Me, Form)
        frmReport.Show()

    End Sub
End Class
