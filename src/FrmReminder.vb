' Builds a reminders dashboard and manages its settings. Load runs once, while FirstLoad is True.
' It reads the single Reminder settings row, may play a sound, then fills seven grids and their
' totals: today's birthdays, open invoice balances, unpaid and advance expenses, today's follow-up
' calls, products to reorder and events due today. Every query runs through the shared cmd, ad, Dr
' and ds objects, so each step reassigns cmd.CommandText and closes or removes what the previous
' step left behind. The Button handlers set Gd_Report and Gs_SelectionFormula, sometimes
' rebuilding a database view first, and then show frmReport. CmdSvaeOpt writes the settings back
' and restarts Main.Timer1.
Imports System.Data.OleDb
Imports System.Drawing.Printing

Public Class FrmReminder

    ''' <summary>
    ''' Start, S_On and Pop hold the startup, sound_on and popup flags read from the Reminder row;
    ''' the value 1 means the matching CheckBox is ticked.
    ''' </summary>
    Dim Start As Byte
    Dim S_On As Byte
    Dim Pop As Byte
    Dim alarm_option As Byte
    Dim ev_id As Integer
    Dim InsId As Integer
    ''' <summary>
    ''' Recipient list built in Load from today's birthday rows. Each address is followed by a
    ''' comma, so two addresses A and B give "A,B,".
    ''' </summary>
    Dim EMails As String
    Dim RProduct_Id As Integer
    ''' <summary>
    ''' Hidden Product_Id and Sup_Id of the last clicked reorder row. CmdReorder_Click uses them,
    ''' and both stay 0 until a row is clicked.
    ''' </summary>
    Dim RSupplier_Id As Integer

    Private Sub FrmReminder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub FrmReminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Resets shared module-level values so that a report opened from this form starts with an
        ' empty selection formula.
        MdiParent = Main
        rec = Nothing
        frec = Nothing
        r = 0
        Gs_SelectionFormula = ""

        Button1.BackColor = cmd_print
        Button2.BackColor = cmd_print
        Button3.BackColor = cmd_print
        Button4.BackColor = cmd_print
        Button6.BackColor = cmd_print
        Button7.BackColor = cmd_print
        Button8.BackColor = cmd_print


        CmdSvaeOpt.BackColor = cmd_save
        ' The whole dashboard loads only when FirstLoad is True; otherwise the form opens with its
        ' designer defaults.
        If FirstLoad = True Then


            State()
            cmd.CommandText = "Select * from Reminder"
            Dr = cmd.ExecuteReader
            ' Only the first row of Reminder is read. CmdSvaeOpt later updates the row with id=1.
            If Dr.HasRows = True Then
                Dr.Read()
                S_On = Dr("sound_on")
                Start = Dr("startup")
                ' Setting Checked raises the CheckedChanged handlers when the value changes, and
                ' they enable or disable the related inputs.
                If Start = 1 Then CheckBox1.Checked = True Else CheckBox1.Checked = False
                Dim sndPath As String = Dr("Sound")
                If S_On = 1 Then
                    CheckBox2.Checked = True

                    Try

                        ' A stored value of Default, or that one fixed stored path, is replaced by
                        ' type.wav in the application's base directory.
                        If sndPath = "Default" Or sndPath = "E:\ClinicGate.Net\ClinicGate\bin\Debug\type.wav" Then sndPath = AppDomain.CurrentDomain.BaseDirectory + "type.wav"
                        My.Computer.Audio.Play(sndPath, AudioPlayMode.Background)
                    Catch ex As Exception
                        ' If playback throws, the path falls back to the bundled type.wav, so
                        ' TxtPath shows a playable default.
                        sndPath = AppDomain.CurrentDomain.BaseDirectory + "type.wav"

                    End Try
                Else : CheckBox2.Checked = False

                End If

                ' Assigning TextBox3 raises TextBox3_TextChanged, which turns an empty or "0"
                ' flash count into "1".
                TextBox3.Text = Dr("Flash")
                TxtPath.Text = sndPath
                Pop = Dr("popup")
                If Pop = 1 Then CheckBox3.Checked = True Else CheckBox3.Checked = False

                txtpopup.Text = Dr("Intervals")
                txtdelay.Text = Dr("Delay")
            End If
            Dr.Close()

            ' Fill would add rows to an existing table of the same name, so the old ReBirth table
            ' is dropped before the refill.
            If ds.Tables.Contains("ReBirth") Then ds.Tables.Remove("ReBirth")
            State()
            Dim d As Integer = Date.Today.Day
            Dim m As Integer = Date.Today.Month
            ' Matches patients whose birth day and month equal today's, limited to the doctors in
            ' allEmp. The year is ignored, so any birth year matches.
            cmd.CommandText = "SELECT PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS PName, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_email FROM PATIENT_DETAILS  where day(patient_dob)= " & d & " and month(patient_dob)=" & m & " and patient_doctor in (" & allEmp & ")  ORDER BY PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname"
            ad.SelectCommand = cmd
            ad.Fill(ds, "ReBirth")
            GrdBirth.DataSource = ds.Tables("ReBirth")
            With GrdBirth
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer Name"
                .Columns(2).HeaderCell.Value = "Birth Date"
                .Columns(2).DefaultCellStyle.Format = DateFormate
                .Columns(3).HeaderCell.Value = "E-Mail"
            End With
            ' cmd still holds the birthday query, so this reader walks the same rows that fill the
            ' grid and collects their e-mail addresses.
            If Dr.IsClosed = False Then Dr.Close()
            Dr = cmd.ExecuteReader
            While Dr.Read = True
                EMails = EMails & Dr("patient_email") + ","
                ' Resets the list when the first address read is empty and the result is just a
                ' lone comma.
                If EMails = "," Then EMails = ""
            End While
            txtmailTo.Text = ""
            txtmailTo.Text = EMails


            ' GrdInvoice
            Sql = "SELECT invoices.inv_number,  invoices.inv_date, inv_amounts.inv_amount, invoices.inv_id, ([inv_amounts].[inv_amount]-(([inv_amounts].[inv_amount]*[invoices].[inv_discount])/100))-IIf(IsNull(Sum([inv_payments].[inv_pay_pat]+[inv_payments].[inv_pay_ins])),0,Sum([inv_payments].[inv_pay_pat]+[inv_payments].[inv_pay_ins])) AS Balance," & _
                "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS PatName, invoices.inv_notes, invoices.Inv_Inv, PATIENT_DETAILS.patientId,PATIENT_DETAILS.patient_email,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_mobile FROM (((invoices LEFT JOIN inv_payments ON invoices.inv_id = inv_payments.inv_id)" & _
                " INNER JOIN EMPLOYEES ON invoices.inv_doctorid = EMPLOYEES.empId) INNER JOIN PATIENT_DETAILS ON invoices.inv_patientid = PATIENT_DETAILS.patientId) INNER JOIN inv_amounts ON invoices.inv_id = inv_amounts.inv_id "
            Dim F, G
            ' The GROUP BY repeats every non-aggregated expression in the select list, as the Sum
            ' over inv_payments requires.
            G = " GROUP BY invoices.inv_number, invoices.inv_date, inv_amounts.inv_amount,([inv_amounts].[inv_amount]-(([inv_amounts].[inv_amount]*[invoices].[inv_discount])/100)), invoices.inv_id, [EMPLOYEES].[emp_firstname]+' '+[EMPLOYEES].[emp_lastname], IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), invoices.inv_notes,invoices.Inv_Inv, PATIENT_DETAILS.patientId,PATIENT_DETAILS.patient_email,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_mobile"
            F = " where invoices.inv_inv = 0 "
            State()
            ' The view is dropped and recreated on each load, so it always uses filter F (inv_inv
            ' = 0) and grouping G. Unlike the Button handlers, this drop is not wrapped in Try.
            cmd.CommandText = "Drop View r_Inv_View "
            cmd.ExecuteNonQuery()
            State()
            cmd.CommandText = "Create View r_Inv_View as " & Sql & F & G
            cmd.ExecuteNonQuery()

            State()
            If ds.Tables.Contains("ReInvoice") Then ds.Tables.Remove("ReInvoice")
            ' The grid shows only invoices whose balance is not zero.
            Sql = "select * from r_Inv_View where r_Inv_View.Balance <> 0 "
            cmd.CommandText = Sql
            ad.SelectCommand = cmd
            ad.Fill(ds, "ReInvoice")
            GrdInvoice.DataSource = ds.Tables("ReInvoice")
            ' Column indexes follow the view's select order: 0 is inv_number, 4 is Balance, 5 is
            ' PatName, 9 is email and 11 is mobile. The rest are hidden.
            With GrdInvoice
                .Columns(5).HeaderCell.Value = "Customer Name"
                .Columns(1).HeaderCell.Value = "Invoice Date"
                .Columns(1).DefaultCellStyle.Format = DateFormate
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).HeaderCell.Value = "Balance"
                .Columns(0).HeaderCell.Value = "Invoice#"
                .Columns(6).Visible = False
                .Columns(7).Visible = False
                .Columns(8).Visible = False
                .Columns(9).HeaderCell.Value = "Email"
                .Columns(10).Visible = False
                .Columns(11).HeaderCell.Value = "Mobile"

            End With

            Try
                ' Sums Balance over the whole view. Zero-balance rows add nothing, so the total
                ' matches the grid.
                cmd.CommandText = "select sum(Balance) from r_Inv_View "
                TextBox1.Text = cmd.ExecuteScalar
            Catch ex As Exception
                ' When the sum is null, as happens with no rows, converting it to Text throws, and
                ' the box shows 0 instead.
                TextBox1.Text = "0"

            End Try
            'expenses
            If ds.Tables.Contains("expenses") Then ds.Tables.Remove("expenses")
            State()
            ' Unpaid expenses are rows whose exp_status is neither 1 nor 4. The outer joins keep
            ' an expense even when its category, status or supplier is missing.
            cmd.CommandText = "SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,expenses.exp_balance as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier )where (expenses.exp_status <> 1 and expenses.exp_status <> 4) "
            ad.SelectCommand = cmd
            ad.Fill(ds, "expenses")
            GrdExpenses.DataSource = ds.Tables("expenses")
            With GrdExpenses
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Expenses"
                .Columns(2).HeaderCell.Value = "Paid"
                .Columns(3).HeaderCell.Value = "Balance"
                .Columns(4).HeaderCell.Value = "Date"
                .Columns(4).DefaultCellStyle.Format = DateFormate
                .Columns(5).HeaderCell.Value = "Payment Status"
                .Columns(6).HeaderCell.Value = "Supplier"
                .Columns(7).HeaderCell.Value = "Supplier Contact Person"
                .Columns(8).HeaderCell.Value = "Phone"
                .Columns(9).HeaderCell.Value = "Mobile"
                .Columns(10).HeaderCell.Value = "Email"
                .Columns(11).HeaderCell.Value = "Fax"
            End With
            ' Removing the table from ds leaves GrdExpenses bound to it. It also lets the next
            ' Fill create a fresh "expenses" table instead of appending the advance rows to the
            ' unpaid ones.
            If ds.Tables.Contains("expenses") Then ds.Tables.Remove("expenses")

            State()
            Dim Bl, ExList As ArrayList
            Bl = New ArrayList()
            ExList = New ArrayList()


            ' Advance expenses are rows with exp_status 4. Their balance is negated, so it shows
            ' as a positive Advance amount.
            cmd.CommandText = "SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,(expenses.exp_balance * -1 ) as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier ) where (expenses.exp_status <> 1 and expenses.exp_status = 4) "
            ad.SelectCommand = cmd
            ad.Fill(ds, "expenses")
            GrdAdvExp.DataSource = ds.Tables("expenses")
            With GrdAdvExp
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Expenses"
                .Columns(2).HeaderCell.Value = "Paid"
                .Columns(3).HeaderCell.Value = "Advance"
                .Columns(4).HeaderCell.Value = "Date"
                .Columns(4).DefaultCellStyle.Format = DateFormate
                .Columns(5).HeaderCell.Value = "Payment Status"
                .Columns(6).HeaderCell.Value = "Supplier"
                .Columns(7).HeaderCell.Value = "Supplier Contact Person"
                .Columns(8).HeaderCell.Value = "Phone"
                .Columns(9).HeaderCell.Value = "Mobile"
                .Columns(10).HeaderCell.Value = "Email"
                .Columns(11).HeaderCell.Value = "Fax"
            End With
            Dim unpaid, advanced As Double
            unpaid = 0
            advanced = 0
            Try
                cmd.CommandText = "SELECT sum(exp_balance)AS Balance FROM expenses where (exp_status <> 1 and exp_status <> 4)"
                txtbalance.Text = cmd.ExecuteScalar
                ' The Text value is converted back to Double. If the sum is null, the Catch leaves
                ' unpaid at 0.
                unpaid = txtbalance.Text
            Catch ex As Exception
                txtbalance.Text = "0"
            End Try
            Try
                cmd.CommandText = "SELECT sum((exp_balance*-1))AS Advanced FROM expenses where (exp_status <> 1 and exp_status = 4)"
                txtAdvance.Text = cmd.ExecuteScalar
                advanced = txtAdvance.Text
            Catch ex As Exception
                txtAdvance.Text = "0"
            End Try

            ' The label shows the absolute difference: red when unpaid exceeds advance, green
            ' otherwise. For example, unpaid 500 and advance 200 show 300 in red, while unpaid 100
            ' and advance 150 show 50 in green.
            If unpaid > advanced Then
                lbResult.BackColor = Color.IndianRed
                lbResult.Text = unpaid - advanced
            ElseIf unpaid <= advanced Then
                lbResult.BackColor = Color.YellowGreen
                lbResult.Text = advanced - unpaid
            End If
            ' followup call 
            State()
            ' Clearing ds frees the table names for the next fills. The grids keep the DataTable
            ' objects they are already bound to.
            ds.Tables.Clear()
            ' The date literal is written month-first with invariant separators, which is how the
            ' database reads a # date literal.
            cmd.CommandText = "SELECT followup_call.follow_id,IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS name, EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as Employee, followup_call.follow_date, followup_call.follow_time,PATIENT_DETAILS.patient_mobile,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_email,followup_call.follow_notes FROM (followup_call  INNER JOIN PATIENT_DETAILS  ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid where follow_doctorid in (" & allEmp & ") and follow_date=# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
            ad.SelectCommand = cmd
            ad.Fill(ds, "followup_call")
            GRDFollow.DataSource = ds.Tables("followup_call")
            With GRDFollow
                ' Format "t" displays the follow_time value as a short time.
                .Columns(4).DefaultCellStyle.Format = "t"
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(2).HeaderCell.Value = "Employee"
                .Columns(3).HeaderCell.Value = "Date"
                .Columns(3).DefaultCellStyle.Format = DateFormate
                .Columns(4).HeaderCell.Value = "Call Time"
                .Columns(5).HeaderCell.Value = "Mobile"
                .Columns(6).HeaderCell.Value = "Phone"
                .Columns(7).HeaderCell.Value = "Mail"
                .Columns(8).HeaderCell.Value = "Notes"
            End With
            ' reorder
            State()
            ds.Tables.Clear()
            ' Lists products whose quantity is at or below their reorder limit. The inner join
            ' drops products without a pharmacy category, and the left join keeps those without a
            ' supplier.
            cmd.CommandText = "SELECT Pharmacy_CATEGORY.Exp_Name AS Category, Products.Item_Name AS Product, Products.Quantity, Products.Limit AS [Reorder Limit], Suppliers.Sup_name AS Supplier, Products.Product_Id, Products.Sup_Id FROM (Products INNER JOIN Pharmacy_CATEGORY ON Products.Cat_Id = Pharmacy_CATEGORY.CatId) LEFT JOIN Suppliers ON Products.Sup_Id = Suppliers.SupId WHERE(((Products.Quantity) <= [Products].[Limit]))"
            ad.SelectCommand = cmd
            ad.Fill(ds, "Reorder")
            GrdReorder.DataSource = ds.Tables("Reorder")
            With GrdReorder
                ' Product_Id and Sup_Id are hidden. GrdReorder_CellClick still reads them by
                ' index.
                .Columns(5).Visible = False
                .Columns(6).Visible = False
            End With
            ' events
            State()
            If Dr.IsClosed = False Then Dr.Close()
            ds.Tables.Clear()
            ' Each alarm option has its own rule. Option 5 matches today exactly, 1 matches an
            ' alarm date on or before today, 2 matches the same day of the month, and 3 matches
            ' the same weekday.
            Sql = "select ev_name,ev_alarm_date,ev_alarm_time,ev_notes from events where (ev_alarm_option=5 and ev_alarm_date= # " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #) or "
            Sql = Sql & "(ev_alarm_option=1 and ev_alarm_date<= # " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#) or"
            Sql = Sql & " (ev_alarm_option=2 and day(ev_alarm_date)= day(# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#) )or "
            Sql = Sql & " (ev_alarm_option=3 and DatePart('w', ev_alarm_date)=DatePart('w',(# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #)))or"
            ' SQL AND binds tighter than OR, so the trailing empId and day conditions attach only
            ' to the option 4 branch, which matches the same day and month in the current or an
            ' earlier year.
            Sql = Sql & " (ev_alarm_option=4 and year(ev_alarm_date)<= year(# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "  #) and day(ev_alarm_date)=day(# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #) and month(ev_alarm_date)=month(# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #)) and "
            Sql = Sql & " empId in (1,4,3,2,9,10,0) and day(ev_alarm_date)=day( # " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#)"

            cmd.CommandText = Sql
            ' ad.SelectCommand is still the same cmd object, so changing CommandText above is
            ' enough for this Fill to run the events query.
            ad.Fill(ds, "events")

            With gridremindevent
                .DataSource = ds.Tables("events")
                ' Columns follow the select order: name, date, time and notes. The time column
                ' uses the short-time format.
                .Columns(2).DefaultCellStyle.Format = "t"
                .Columns(0).HeaderCell.Value = "EventName"
                .Columns(1).HeaderCell.Value = "Alarm Date"
                .Columns(1).DefaultCellStyle.Format = DateFormate
                .Columns(2).HeaderCell.Value = "Alarm Time"
                .Columns(3).HeaderCell.Value = "Notes"
            End With
        End If

    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        ' The chosen file reaches TxtPath through OpenDialog_FileOk, which runs only when the user
        ' confirms the dialog.
        OpenDialog.Filter = "Sound Files (*.wav;*.mp3)|*.wav;*.mp3"
        OpenDialog.ShowDialog()
        OpenDialog.Multiselect = False
    End Sub

    Private Sub OpenDialog_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenDialog.FileOk
        TxtPath.Text = OpenDialog.FileName
    End Sub

    ''' <summary>
    ''' Validates the inputs, updates the Reminder row with id=1, then restarts Main.Timer1 with the
    ''' new popup interval and sets Main.Delay.
    ''' </summary>
    Private Sub CmdSvaeOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSvaeOpt.Click
        Dim popup, soundOn, startUp As Byte
        If CheckBox1.Checked = True Then
            startUp = 1
            ' A flash count is required only when startup is ticked.
            If TextBox3.Text = "0" Or TextBox3.Text = "" Then
                Err.SetError(TextBox3, "Please Enter Flash Times (0-9)")
                TextBox3.Focus()
                Exit Sub
            End If
        Else
            startUp = 0
        End If

        If CheckBox2.Checked = True Then
            soundOn = 1
        Else : soundOn = 0
        End If
        If CheckBox3.Checked = True Then
            popup = 1
            ' When the popup is ticked, an empty or zero interval marks both the interval and
            ' delay boxes and stops the save.
            If txtpopup.Text = "0" Or txtpopup.Text = "" Then
                Err.SetError(txtpopup, "Please Enter Interval)")
                txtpopup.Focus()
                Err.SetError(txtdelay, "Please Enter Show Delay)")
                txtdelay.Focus()
                Exit Sub
            End If
        Else
            popup = 0
        End If
        State()
        If Dr.IsClosed = False Then Dr.Close()
        ' Numeric fields go through Val, so non-numeric text is saved as 0. The sound path is the
        ' only value bound as a parameter.
        Sql = "Update reminder set startup=" & startUp & ", Sound_On=" & soundOn & ",Flash=" & Val(TextBox3.Text) & ",Sound=?, Popup=" & popup & ",Intervals=" & Val(txtpopup.Text) & ",Delay=" & Val(txtdelay.Text) & " where id=1"

        cmd.CommandText = Sql
        ' OleDb binds parameters by position to the ? marker, so the name @Sound is ignored.
        ' Clearing before and after keeps stale parameters off the shared cmd.
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@Sound", TxtPath.Text)
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        Main.Timer1.Dispose()
        ' The interval is entered in minutes and converted to milliseconds. For example, "5" gives
        ' 60000 × 5 = 300000.
        Main.Timer1.Interval = CInt(60000 * txtpopup.Text)
        Main.Timer1.Start()
        Main.Delay = CInt(txtdelay.Text)
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
    End Sub

    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged

        ' After IsNumber runs, an empty or zero flash count is forced to "1".
        IsNumber(TextBox3)
        If TextBox3.Text = "0" Or TextBox3.Text = "" Then TextBox3.Text = "1"

    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            TxtPath.Enabled = True
            Label3.Enabled = True
        Else
            TxtPath.Enabled = False
            Label3.Enabled = False
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The message is informational only, and the e-mail panel opens either way.
        If EMails = "" Then MsgBox("No Recorded E-Mails Found", MsgBoxStyle.Information, Clinic)
        PnlEmail.Visible = True

    End Sub

    Private Sub Label11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label11.Click
        PnlEmail.Visible = False
        ' Closing the panel clears the preloaded recipient list. Only Load fills it again.
        txtmailTo.Text = ""
        txtmailsubject.Text = ""
        txtmailBody.Text = ""
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim check As Boolean
        ' An empty recipient list only shows a message; OpenEmail is still called.
        If Trim(txtmailTo.Text) = "" Then MsgBox("No E-Mails Written", MsgBoxStyle.Information, Clinic)

        ' OpenEmail returns False on failure, and the user is then told to retry.
        check = OpenEmail(Trim(txtmailTo.Text), txtmailsubject.Text, txtmailBody.Text)
        If check = False Then MsgBox("An Error Appear, Please Try Again!", MsgBoxStyle.Critical, Clinic)

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ReportState()
        Gs_SelectionFormula = ""
        Dim Day As Integer = Date.Today.Day
        Dim month As Integer = Date.Today.Month
        Me.Cursor = Cursors.WaitCursor
        ' The report's selection formula uses the same day-and-month match as the birthday grid,
        ' so the birth year is ignored.
        Gs_SelectionFormula = "day({PATIENT_DETAILS.patient_dob})= " & Day & " and month({PATIENT_DETAILS.patient_dob})=" & month
        Gd_Report = ReportsType.PatFileStateName
        frmReport.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        ' The report filters on a non-zero invoice amount, while the grid filters on a non-zero
        ' balance.
        Gs_SelectionFormula = "{inv_amounts.inv_amount}<>0"
        Gd_Report = ReportsType.BALANCES_reminder
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        ' The drop is wrapped in Try, so a missing view does not stop the view from being
        ' recreated for today's date.
        Try
            State()
            cmd.CommandText = "Drop View reminder_follow"
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        State()
        ' Unlike the grid query, this view builds the name from first, middle and last name for
        ' every patient.
        Sql = "create view reminder_follow as SELECT followup_call.follow_id,PATIENT_DETAILS.patient_firstname +' ' + PATIENT_DETAILS.patient_mi +' ' + PATIENT_DETAILS.patient_lastname as name, EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as Employee, followup_call.follow_date, followup_call.follow_time,PATIENT_DETAILS.patient_mobile,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_email,followup_call.follow_notes FROM (followup_call  INNER JOIN PATIENT_DETAILS  ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid where follow_doctorid in (" & allEmp & ") and follow_date=# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.remind_follow
        frmReport.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        ' Date.Today is written here in the current culture's format. The queries above use an
        ' invariant month-first format instead.
        Gs_SelectionFormula = "{events.ev_alarm_date}=#" & Date.Today & "#"
        Gd_Report = ReportsType.remind_event
        Me.Cursor = Cursors.Default
        frmReport.Show()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor
        Try
            State()
            cmd.CommandText = "Drop View reminder_expenses"
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        State()
        ' This view adds expenses.percentage to the unpaid-expense columns used by the grid. It
        ' keeps the same status filter.
        cmd.CommandText = "create view reminder_expenses as SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,expenses.exp_balance as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax, expenses.percentage FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier )where (expenses.exp_status <> 1 and expenses.exp_status <> 4) "
        cmd.ExecuteNonQuery()
        Gs_SelectionFormula = ""

        Gd_Report = ReportsType.remind_unpaidexpenses
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        Try
            State()
            cmd.CommandText = "Drop View reminder_advan_expenses"
            cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        State()
        ' Same status 4 filter and negated balance as GrdAdvExp, rebuilt before the report opens.
        cmd.CommandText = "create view reminder_advan_expenses as SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,(expenses.exp_balance * -1 ) as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier ) where (expenses.exp_status <> 1 and expenses.exp_status = 4) "
        cmd.ExecuteNonQuery()
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.remind_advanexpenses
        frmReport.Show()

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            txtpopup.Enabled = True
            lblinterval.Enabled = True
            Label4.Enabled = True
            Label5.Enabled = True
            Label6.Enabled = True
            txtdelay.Enabled = True
        Else
            txtpopup.Enabled = False
            lblinterval.Enabled = False
            Label4.Enabled = False
            Label5.Enabled = False
            Label6.Enabled = False
            txtdelay.Enabled = False

        End If
    End Sub

    Private Sub txtpopup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpopup.TextChanged
        IsNumber(txtpopup)
    End Sub

    Private Sub GrdReorder_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdReorder.CellClick
        Try
            Dim raw As Short
            With GrdReorder
                ' The row index is held in a Short, and the hidden columns 5 and 6 give the
                ' product and supplier ids.
                raw = .CurrentCell.RowIndex
                RProduct_Id = .Rows(raw).Cells(5).Value.ToString
                RSupplier_Id = .Rows(raw).Cells(6).Value.ToString
            End With
            ' Any failure, such as an empty id cell throwing on ToString, is swallowed and leaves
            ' CmdReorder unchanged.
            CmdReorder.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub CmdReorder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdReorder.Click
        ' Shows the purchases form, then preselects its supplier and product combos with the ids
        ' from the last clicked reorder row.
        frmPurchases.Show()
        SelectCombo(frmPurchases.cmbSupplier, RSupplier_Id, "")
        SelectCombo(frmPurchases.cmbProduct, RProduct_Id, "")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        ReportState()
        Me.Cursor = Cursors.WaitCursor
        Gs_SelectionFormula = ""
        ' The same quantity-at-or-below-limit rule as the reorder grid, written as a report
        ' selection formula.
        Gs_SelectionFormula = "{Products.Quantity}<= {Products.Limit}"
        Gd_Report = ReportsType.remind_reorder
        frmReport.Show()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            TextBox3.Enabled = True
            Label1.Enabled = True
        Else
            TextBox3.Enabled = False
            Label1.Enabled = False
        End If
    End Sub

    Private Sub txtdelay_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdelay.TextChanged
        IsNumber(txtdelay)
    End Sub

End Class
