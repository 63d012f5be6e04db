Imports System.Drawing
Imports System.Reflection
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' Appointments > Daily Appointments (frmApp and its grid), Follow-up calls, and the pending-reminders pop-up of Main.
''' </summary>
Public Class AppointmentTests

    ''' <summary>
    ''' The admin works 09:00-12:00 in 30-minute slots with a break at 10:00, his week starts today and
    ''' tomorrow is his day off; Ann Lee is booked today 11:00-12:00. Returns the appointment's id.
    ''' </summary>
    Private Shared Function BookedDay(ByVal db As String, ByRef statusColor As Integer) As Integer
        Dim today As Date = Date.Today
        Dim emp As Integer = CInt(Sql(db, "select empId from Rights where rightsId=1"))
        Dim startDay As Integer = (CInt(today.DayOfWeek) + 6) Mod 7
        Dim dayOff As Integer = (CInt(today.AddDays(1).DayOfWeek) + 1) Mod 7
        Sql(db, "update EMPLOYEES set emp_starttime='1899-12-30 09:00:00', emp_closetime='1899-12-30 12:00:00', emp_appointment=3, " &
            "emp_Break_from='1899-12-30 10:00:00', emp_Break_to='1899-12-30 10:30:00', emp_dayoff=?, Emp_StartDay=? where empId=?", CStr(dayOff), startDay, emp)
        Sql(db, "update setup set Setup_StartUp_Doc_App=?", emp)
        Dim pat As Integer = CInt(Sql(db, "insert into PATIENT_DETAILS (Pet_Owner_SP, patient_firstname, patient_lastname, patient_mobile, patient_doctor, patient_status) " &
            "values (0, 'Ann', 'Lee', '0555', ?, 1); select last_insert_rowid()", emp))
        statusColor = CInt(Sql(db, "select Color from App_Status where StatusId=2"))
        Return CInt(Sql(db, "insert into appointments (app_patientId, app_doctor, app_status, app_date_created, app_date_modified, app_time_from, app_time_to) " &
            "values (?, ?, 2, ?, ?, '1899-12-30 11:00:00', '1899-12-30 12:00:00'); select last_insert_rowid()",
            pat, emp, today.ToString("yyyy-MM-dd 00:00:00"), today.ToString("yyyy-MM-dd 00:00:00")))
    End Function

    Private Shared Function OpenDailyAppointments() As frmApp
        TestDb.LogIn()
        Assert.Equal(0, TestDb.Answered(Sub() MyProject.Forms.Main.DailyAppointmentsToolStripMenuItem.PerformClick()))
        Return MyProject.Forms.frmApp
    End Function

    ''' <summary>Moves the mouse onto cell (row, col) of the grid and clicks it with the left button.</summary>
    Private Shared Function ClickCell(ByVal grid As AxMSFlexGridLib.AxMSFlexGrid, ByVal row As Integer, ByVal col As Integer) As Integer
        Dim x As Integer = grid.ColWidth(col) \ 2
        For c As Integer = 0 To col - 1
            x += grid.ColWidth(c)
        Next
        Dim y As Integer = grid.RowHeight(row) \ 2
        For r As Integer = 0 To row - 1
            y += grid.RowHeight(r)
        Next
        Dim p As New Point(x \ 15, y \ 15)
        Dim raise = Sub(name As String, b As MouseButtons)
                        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(MouseEventArgs)}, Nothing) _
                            .Invoke(grid, {New MouseEventArgs(b, If(b = MouseButtons.None, 0, 1), p.X, p.Y, 0)})
                    End Sub
        Return TestDb.Answered(Sub()
                            raise("OnMouseMove", MouseButtons.None)
                            raise("OnMouseDown", MouseButtons.Left)
                            raise("OnMouseUp", MouseButtons.Left)
                        End Sub)
    End Function

    <Fact>
    Public Sub Daily_appointments_show_the_employees_slots_break_day_off_and_bookings()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        BookedDay(db, color)
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal(8, grid.Rows)
            Assert.Equal({"09:00", "09:30", "10:00", "10:30", "11:00", "11:30", "12:00"},
                         Enumerable.Range(1, 7).Select(Function(r) grid.TextMatrix(r, 0)).ToArray())
            Assert.StartsWith(Date.Today.DayOfWeek.ToString() & vbCr & "[", grid.TextMatrix(0, 1))
            Assert.Equal("Break", grid.TextMatrix(3, 1))
            Assert.Equal("", grid.TextMatrix(2, 1))
            Assert.Equal("Ann Lee" & vbCr & "Mobile:0555" & vbCr & " ", grid.TextMatrix(5, 1))
            Assert.Equal(grid.TextMatrix(5, 1), grid.TextMatrix(6, 1))
            grid.Row = 5
            grid.Col = 1
            Assert.Equal(System.Drawing.Color.FromArgb(color).ToArgb(), grid.CellBackColor.ToArgb())
            Assert.Equal("Weekend", grid.TextMatrix(5, 2))
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Clicking_a_booked_slot_opens_that_appointment()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        Dim appId = BookedDay(db, color)
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal(0, ClickCell(grid, 6, 1))
            Dim info = MyProject.Forms.FrmAPP_Info
            Assert.True(info.Visible)
            Assert.Equal(appId, info.AppID)
            Assert.True(info.ISEDIT)
            Assert.Equal("Ann Lee", info.txtPatient.Text)
            Assert.Equal("11:00", info.TXTFORM)
            Assert.Equal("12:00", info.TXTTO)

            ' A follow-up is refused before the booked day and in the booked slot itself.
            info.DtPicker.Value = Date.Today.AddDays(-1)
            Assert.Equal(1, TestDb.Answered(Sub() info.CmdFollow.PerformClick()))
            info.CmbFrom.Text = "11:00"
            Assert.Equal(1, TestDb.Answered(Sub() info.CmdFollow.PerformClick()))
            Assert.Equal(1, CInt(Sql(db, "select count(*) from appointments")))
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Clicking_a_free_slot_opens_a_new_appointment_at_that_time()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        BookedDay(db, color)
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal(0, ClickCell(grid, 2, 1))
            Dim info = MyProject.Forms.FrmAPP_Info
            Assert.True(info.Visible)
            Assert.False(info.ISEDIT)
            Assert.Equal(Date.Today, info.DtPicker.Value.Date)
            Assert.Equal("09:30", info.CmbFrom.Text)
            Assert.Equal("10:00", info.CmbTo.Text)
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_one_day_holiday_shows_on_the_grid_and_its_slot_is_refused()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        BookedDay(db, color)
        Dim emp As Integer = CInt(Sql(db, "select empId from Rights where rightsId=1"))
        Sql(db, "insert into Holidays (Holidays, DateFrom, DateTo, ApplyTo, Options) values ('Feast', ?, ?, ?, 1)",
            Date.Today.ToString("yyyy-MM-dd 00:00:00"), Date.Today.ToString("yyyy-MM-dd 00:00:00"), emp & ",")
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal("Holiday", grid.TextMatrix(2, 1))
            Assert.Equal("", grid.TextMatrix(2, 3))
            Assert.Equal(1, ClickCell(grid, 2, 1))
            Assert.Equal(0, MyProject.Forms.FrmAPP_Info.cmbDoctor.SelectedIndex)
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_quick_new_customer_is_saved_once_and_booked()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        BookedDay(db, color)
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal(0, ClickCell(grid, 2, 1))
            Dim info = MyProject.Forms.FrmAPP_Info
            info.cmbTitle.SelectedIndex = 1
            info.TXTFirst.Text = "Nora"
            info.TXTMed.Text = "J"
            info.TXTLast.Text = "Quick"
            info.TXTMob.Text = "0777"
            Assert.Equal(0, TestDb.Answered(Sub() info.Button4.PerformClick()))
            info.CmbStatus.SelectedIndex = 2
            Assert.Equal(1, TestDb.Answered(Sub() info.cmdSave.PerformClick()))
            Assert.Equal(1L, Sql(db, "select count(*) from PATIENT_DETAILS where patient_lastname='Quick'"))
            Assert.Equal(Sql(db, "select patientId from PATIENT_DETAILS where patient_lastname='Quick'"),
                         Sql(db, "select app_patientId from appointments where app_time_from='1899-12-30 09:30:00'"))
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub The_slot_right_after_the_break_books()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        BookedDay(db, color)
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal("10:30", grid.TextMatrix(4, 0))
            Assert.Equal(0, ClickCell(grid, 4, 1))
            Dim info = MyProject.Forms.FrmAPP_Info
            info.txtPatient.Text = "Lee"
            TestDb.ClickCell(info.gridResult, 0)
            info.CmbStatus.SelectedIndex = 2
            Assert.Equal(1, TestDb.Answered(Sub() info.cmdSave.PerformClick()))
            Assert.Equal(1L, Sql(db, "select count(*) from appointments where app_time_from='1899-12-30 10:30:00' and app_time_to='1899-12-30 11:00:00'"))
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_booking_or_edit_over_the_end_of_the_employees_appointment_is_refused()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        Dim appId = BookedDay(db, color)
        Sql(db, "update appointments set app_time_from='1899-12-30 10:30:00', app_time_to='1899-12-30 11:30:00'")
        Sql(db, "insert into PATIENT_DETAILS (Pet_Owner_SP, patient_firstname, patient_lastname, patient_mobile, patient_doctor, patient_status) values (0, 'Bob', 'Ray', '0666', 1, 1)")
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal(0, ClickCell(grid, 2, 1))
            Dim info = MyProject.Forms.FrmAPP_Info
            info.txtPatient.Text = "Ray"
            TestDb.ClickCell(info.gridResult, 0)
            info.CmbStatus.SelectedIndex = 2
            info.CmbFrom.Text = "11:00"
            info.CmbTo.Text = "12:00"
            Assert.Equal(1, TestDb.Answered(Sub() info.cmdSave.PerformClick()))
            info.CmbFrom.Text = "09:30"
            Assert.Equal(1, TestDb.Answered(Sub() info.cmdSave.PerformClick()))
            ' Bob's 09:30 booking moved to 11:00-12:00 is refused as well.
            Assert.Equal(0, ClickCell(grid, 2, 1))
            info = MyProject.Forms.FrmAPP_Info
            info.CmbFrom.Text = "11:00"
            info.CmbTo.Text = "12:00"
            Assert.Equal(1, TestDb.Answered(Sub() info.cmdEdit.PerformClick()))
            Assert.Equal("1899-12-30 09:30:00", Sql(db, "select group_concat(app_time_from) from appointments where appId<>?", appId))
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_follow_up_partly_overlapping_the_customers_booking_is_refused()
        Dim db = TestDb.UseCopy()
        Dim color As Integer
        BookedDay(db, color)
        Dim grid = OpenDailyAppointments().grd_Apps
        Try
            Assert.Equal(0, ClickCell(grid, 5, 1))
            Dim info = MyProject.Forms.FrmAPP_Info
            info.CmbFrom.Text = "10:30"
            info.CmbTo.Text = "11:30"
            Assert.Equal(1, TestDb.Answered(Sub() info.CmdFollow.PerformClick()))
            Assert.Equal(1, CInt(Sql(db, "select count(*) from appointments")))
        Finally
            MyProject.Forms.frmApp.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Follow_up_calls_list_the_picked_day_under_a_day_first_date_format()
        Dim db = TestDb.UseCopy()
        Dim emp As Integer = CInt(Sql(db, "select empId from Rights where rightsId=1"))
        Dim pat As Integer = CInt(Sql(db, "insert into PATIENT_DETAILS (Pet_Owner_SP, patient_firstname, patient_lastname, patient_doctor, patient_status) " &
            "values (0, 'Ann', 'Lee', ?, 1); select last_insert_rowid()", emp))
        For Each day In {"2026-03-05", "2026-05-03"}
            Sql(db, "insert into followup_call (follow_patientid, follow_doctorid, follow_date, follow_time, follow_Notes) values (?, ?, ?, '1899-12-30 09:30:00', ?)",
                pat, emp, day & " 00:00:00", day)
        Next
        TestDb.LogIn()
        MyProject.Forms.Main.FollowUpCallsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmfollowupcall
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
            f.Dtdate.Value = New Date(2026, 3, 5)
            Assert.Equal({"2026-03-05"}, f.gridfollowup.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).Select(Function(r) CStr(r.Cells(7).Value)).ToArray())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub A_follow_up_needs_a_customer_picked_from_the_list_and_an_employee()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into PATIENT_DETAILS (Pet_Owner_SP, patient_firstname, patient_lastname, patient_doctor, patient_status) values (0, 'Ann', 'Lee', 1, 1)")
        TestDb.LogIn()
        MyProject.Forms.Main.FollowUpCallsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmfollowupcall
        Try
            f.TextBox1.Text = "Lee"
            TestDb.ClickCell(f.DataGridView1, 0)
            f.TextBox1.Text = "Ray"
            f.cmbdoctor.SelectedIndex = 1
            f.Dtdate.Value = Date.Today.AddDays(1)
            Assert.Equal(1, TestDb.Answered(Sub() f.cmdsave.PerformClick()))
            f.TextBox1.Text = "Lee"
            TestDb.ClickCell(f.DataGridView1, 0)
            f.cmbdoctor.SelectedIndex = 0
            Assert.Equal(1, TestDb.Answered(Sub() f.cmdsave.PerformClick()))
            Assert.Equal(0L, Sql(db, "select count(*) from followup_call"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Events_a_clicked_row_fills_the_fields_with_that_event_and_the_blank_row_none()
        Dim db = TestDb.UseCopy()
        Dim emp As Integer = CInt(Sql(db, "select empId from Rights where rightsId=1"))
        For Each name In {"ALPHA", "BETA", "GAMMA"}
            Sql(db, "insert into events (ev_name, ev_alarm_date, ev_alarm_time, ev_alarm_option, ev_notes, empid) values (?, ?, '1899-12-30 09:30:00', 5, ?, ?)",
                name, Date.Today.ToString("yyyy-MM-dd 00:00:00"), "notes of " & name, emp)
        Next
        TestDb.LogIn()
        MyProject.Forms.Main.EventsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.FrmEvents
        Try
            TestDb.ClickCell(f.gridevent, 2)
            Assert.Equal("notes of GAMMA", f.TxtNotes.Text)
            ' The blank new row loads nothing, so Edit and Delete stay off after Clear.
            f.cmdClear.PerformClick()
            TestDb.ClickCell(f.gridevent, 3)
            Assert.False(f.CmdDelete.Enabled)
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Start_pops_up_pending_reminders_and_a_click_opens_Reminders()
        Dim db = TestDb.UseCopy()
        Dim emp As Integer = CInt(Sql(db, "select empId from Rights where rightsId=1"))
        Sql(db, "update reminder set Popup=1, StartUp=0")
        Dim pat As Integer = CInt(Sql(db, "insert into PATIENT_DETAILS (Pet_Owner_SP, patient_firstname, patient_lastname, patient_doctor, patient_status) " &
            "values (0, 'Ann', 'Lee', ?, 1); select last_insert_rowid()", emp))
        Sql(db, "insert into followup_call (follow_patientid, follow_doctorid, follow_date, follow_time) values (?, ?, ?, '1899-12-30 09:30:00')",
            pat, emp, Date.Today.ToString("yyyy-MM-dd 00:00:00"))
        ' Main's Load builds the pop-up: a fresh Main loads again.
        If MyProject.Forms.Main.IsHandleCreated Then MyProject.Forms.Main.Dispose()
        TestDb.LogIn()
        Dim main = MyProject.Forms.Main
        Try
            Assert.Contains(" Follow Up Calls ", main.PN.TitleText)
            Assert.EndsWith(" click here to show Reminders", main.PN.TitleText)
            Dim popup = Application.OpenForms.Cast(Of Form)().Last(Function(f) f.GetType().DeclaringType Is GetType(PopupNotifier) AndAlso f.Visible)
            TestDb.Answered(Sub() GetType(Control).GetMethod("OnMouseUp", BindingFlags.Instance Or BindingFlags.NonPublic) _
                         .Invoke(popup, {New MouseEventArgs(MouseButtons.Left, 1, popup.Width \ 2, popup.Height \ 2, 0)}))
            Assert.True(MyProject.Forms.FrmReminder.Visible)
            Assert.Same(main, MyProject.Forms.FrmReminder.MdiParent)
        Finally
            main.Hide()
        End Try
    End Sub
End Class
