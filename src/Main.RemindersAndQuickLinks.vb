' Builds a periodic reminder prompt and drives the main window's quick-link panels and picture
' shortcuts. Timer runs only when poup is 1. It runs a series of queries through the shared cmd,
' closing the previous result before each new one, and adds a heading for every category that
' returns at least one row. It then shows the assembled text and, on every call, refreshes the
' status-bar clock. The other handlers open child forms, toggle three sub-panels placed relative
' to PnlMain, add and remove a hover highlight on the pictures, and set up FrmActivation according
' to MyVersion.
Imports System.Data.OleDb
Imports DordaNix.MainModule
Imports PopupNotifier
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The reminder checks run only when poup equals 1, while the clock update at the end runs on
    ''' every call. No query reads past its first row, so only whether a category is empty or not
    ''' changes the text.
    ''' </summary>
    Private Sub Timer()
        If poup = 1 Then
            Dim str As String
            ' str gets one heading line for each non-empty category after this title, and the
            ' click prompt is added last. With only follow-ups and events due, the text reads:
            ' title, Follow Up Calls, Events, prompt.
            str = "Waiting Reminders :" & vbNewLine
            State()
            ' A result left open by an earlier query would stop ExecuteReader on the same
            ' connection, so each query first closes the previous one if it is still open.
            If Not Dr.IsClosed Then Dr.Close()
            ' Follow-ups are limited to today and to the doctor ids in All_Doctors, which is
            ' spliced into IN (...). Today is formatted with the invariant culture as MM/dd/yyyy
            ' because #...# date literals in this SQL dialect are read month first; day 5 of month
            ' 3 becomes #03/05/...#.
            cmd.CommandText = "SELECT followup_call.follow_id,PATIENT_DETAILS.patient_firstname +' ' + PATIENT_DETAILS.patient_mi +' ' + PATIENT_DETAILS.patient_lastname as name, EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as provider, followup_call.follow_date, followup_call.follow_time,PATIENT_DETAILS.patient_mobile,PATIENT_DETAILS.patient_phone,PATIENT_DETAILS.patient_email,followup_call.follow_notes FROM (followup_call  INNER JOIN PATIENT_DETAILS  ON PATIENT_DETAILS.patientId = followup_call.follow_patientid) INNER JOIN EMPLOYEES ON EMPLOYEES.empId = followup_call.follow_doctorid where follow_doctorid in (" & All_Doctors & ") and follow_date=# " & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #"

            Dr = cmd.ExecuteReader
            ' Read returns True when at least one row exists. The row's values are not used.
            If Dr.Read Then
                str += " Follow Up Calls " & vbNewLine
            End If

            If Not Dr.IsClosed Then Dr.Close()
            ' Matches products whose Quantity is at or below their Limit. The LEFT JOIN keeps
            ' products with no matching supplier, while the INNER JOINs drop products with no
            ' matching form or category.
            cmd.CommandText = "SELECT Pharmacy_CATEGORY.Exp_Name AS Category, Products.Item_Name+' '+Form.Form_Name+' '+Products.Item_stregnth+' x '+Products.Item_size+' ('+Products.Generic+')' AS Product, Products.Quantity, Products.Limit AS [Reorder Limit], Suppliers.Sup_name AS Supplier, Products.Product_Id, Products.Sup_Id FROM ((Products INNER JOIN Form ON Products.Form_Id = Form.Form_Id) INNER JOIN Pharmacy_CATEGORY ON Products.Cat_Id = Pharmacy_CATEGORY.CatId) LEFT JOIN Suppliers ON Products.Sup_Id = Suppliers.SupId WHERE(((Products.Quantity) <= [Products].[Limit]))"
            Dr = cmd.ExecuteReader
            ' HasRows and Read both only test for a first row here, so using one or the other does
            ' not change the text.
            If Dr.HasRows Then
                str += " Reorder Products " & vbNewLine
            End If

            If Not Dr.IsClosed Then Dr.Close()
            ' Events match when their alarm date is today and their empId is in All_Doctors, using
            ' the same month-first date format as the follow-up query.
            cmd.CommandText = "select ev_name,ev_alarm_date,ev_alarm_time,ev_notes from events where ev_alarm_date= #" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and empId in (" & All_Doctors & ")"
            Dr = cmd.ExecuteReader
            If Dr.Read Then
                str += " Events " & vbNewLine
            End If

            ' The birthday check runs once. birth is cleared at the end of this block, so later
            ' calls skip it while birth stays False.
            If birth = True Then
                Dim D As Integer = Date.Today.Day
                Dim M As Integer = Date.Today.Month

                If Not Dr.IsClosed Then Dr.Close()
                ' Matches on day and month only, so a patient born on day 5 of month 3 in any year
                ' matches when today is day 5 of month 3. D and M are concatenated as plain
                ' integers.
                cmd.CommandText = "SELECT PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname AS PName, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_email FROM PATIENT_DETAILS  where day(patient_dob)= " & D & " and month(patient_dob)=" & M & " and patient_doctor in (" & All_Doctors & ")  ORDER BY PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname"
                Dr = cmd.ExecuteReader
                If Dr.Read Then
                    str += " Patients' Birth Date" & vbNewLine
                End If
                birth = False
            End If
            ' Closes whichever result is still open, from the events query or, when it ran, the
            ' birthday query.
            If Not Dr.IsClosed Then Dr.Close()

            ' There is no WHERE clause, so any row returned by r_Inv_View adds the invoices
            ' heading.
            cmd.CommandText = "Select * from r_Inv_View"
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                str += " Invoices Due " & vbNewLine
            End If
            Dr.Close()

            ' Matches expenses whose exp_status is neither 1 nor 4. The outer joins keep expenses
            ' that have no matching category, status or supplier, so those still count.
            cmd.CommandText = "SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,expenses.exp_balance as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier )where (expenses.exp_status <> 1 and expenses.exp_status <> 4) "
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                str += " Unpaid Expenses " & vbNewLine
            End If
            Dr.Close()

            ' Only status 4 rows match, because exp_status = 4 already excludes 1. Together with
            ' the previous query, this splits all statuses other than 1 between the two headings.
            ' The negated balance is selected but not read.
            cmd.CommandText = "SELECT expenses.expId,Cat_Test.Exp_Name,expenses.exp_paid,(expenses.exp_balance * -1 ) as Balance,expenses.exp_date_modified,PAYMENT_STATUS.payment_status,Suppliers.Sup_name,suppliers.Sup_contact_person,Suppliers.Sup_phoneno,Suppliers.Sup_mobileno,Suppliers.Sup_email,Suppliers.Sup_fax FROM (((expenses left outer join Cat_Test on expenses.exp_category = Cat_Test.CatId) left outer join PAYMENT_STATUS on expenses.exp_status=PAYMENT_STATUS.payment_statusId)left outer join Suppliers on Suppliers.SupId=expenses.exp_supplier ) where (expenses.exp_status <> 1 and expenses.exp_status = 4) "
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                str += " Advanced Payments Expenses " & vbNewLine
            End If
            Dr.Close()

            PN.CloseButton = False
            ' The prompt goes after every heading, and the assembled string becomes the title
            ' text.
            str += " click here to show Reminders"
            PN.TitleText = str
            PN.ShowDelay = Delay * 1000
            PN.TitleColor = Color.Black
            PN.Popup()
        End If

        ' This runs whether or not the reminder block ran. Values 0 to 4 pick a pattern, and any
        ' other value leaves the label unchanged. Times use hyphens and a 12-hour clock, so
        ' 2:07:09 PM shows as 02-07-09 PM.
        If Gd_DateFormat = 0 Then
            ToolStripStatusLabel1.Text = Now.ToString("dd-MMM-yyyy  hh-mm-ss tt")
        ElseIf Gd_DateFormat = 1 Then
            ToolStripStatusLabel1.Text = Now.ToString("MMM dd, yyyy  hh-mm-ss tt")
        ElseIf Gd_DateFormat = 2 Then
            ToolStripStatusLabel1.Text = Now.ToString("MMMM dd, yyyy  hh-mm-ss tt")
        ElseIf Gd_DateFormat = 3 Then
            ToolStripStatusLabel1.Text = Now.ToString("dd/MM/yyyy  hh-mm-ss tt")
        ElseIf Gd_DateFormat = 4 Then
            ToolStripStatusLabel1.Text = Now.ToString("MM/dd/yyyy  hh-mm-ss tt")
        End If
    End Sub
    ''' <summary>
    ''' Clicking the prompt built in Timer shows FrmReminder as a child of this window.
    ''' </summary>
    Private Sub PN_Click() Handles PN.Click
        FrmReminder.MdiParent = Me
        FrmReminder.Show()
    End Sub
    ''' <summary>
    ''' One handler serves a toolbar button, two menu items and a picture shortcut. closeall runs
    ''' before the form is shown, and Hidepanel runs afterwards to collapse any open sub-panel.
    ''' </summary>
    Private Sub ProfitLossToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click, ProfitLossToolStripMenuItem1.Click, PicProfit.Click, ProfitLossToolStripMenuItem.Click
        closeall()
        FrmProfit.MdiParent = Me
        FrmProfit.Show()
        Hidepanel()
    End Sub
    ''' <summary>
    ''' Follows the same order as the profit handler: closeall, then show FrmEvents as a child, then
    ''' Hidepanel.
    ''' </summary>
    Private Sub EventsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click, EventsToolStripMenuItem1.Click, EventsToolStripMenuItem.Click, PicEvent.Click
        closeall()
        FrmEvents.MdiParent = Me
        FrmEvents.Show()
        Hidepanel()
    End Sub
    ''' <summary>
    ''' Any exception from starting osk.exe is reported as the keyboard being unsupported, whatever
    ''' its cause.
    ''' </summary>
    Private Sub OnScreenKeyBaordToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnScreenKeyBaordToolStripMenuItem.Click, OnScreenKeybaordToolStripMenuItem1.Click
        Try
            System.Diagnostics.Process.Start("osk.exe")
        Catch ex As Exception
            MsgBox("Your system doesn't support The On-Screen Keyboard!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub
    ''' <summary>
    ''' Opens a web address through Process.Start. Any exception is reported as a connection error,
    ''' whatever its cause.
    ''' </summary>
    Private Sub RegisterNowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterNowToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://www.clinicvendor.example/manual/cog/")
        Catch ex As Exception
            MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    Private Sub VersionsComparisonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VersionsComparisonToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("http://www.clinicvendor.example/Support")
        Catch ex As Exception
            MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub
    ''' <summary>
    ''' Hides the whole quick-link area, including PnlMain, and unchecks both menu items that mirror
    ''' PnlMain's visibility.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        HidePan()
        ToolStripMenuItem24.Checked = False
        ToolStripMenuItem25.Checked = False
    End Sub
    ''' <summary>
    ''' HidePan first hides everything, then PnlMain is shown again if this item is checked. Item 25
    ''' is set to the same checked state, so both items stay in step.
    ''' </summary>
    Private Sub ToolStripMenuItem24_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem24.Click
        HidePan()
        PnlMain.Visible = ToolStripMenuItem24.Checked
        ToolStripMenuItem25.Checked = ToolStripMenuItem24.Checked
    End Sub
    ''' <summary>
    ''' Mirror of the item 24 handler, with the two menu items swapped.
    ''' </summary>
    Private Sub ToolStripMenuItem25_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem25.Click
        HidePan()
        PnlMain.Visible = ToolStripMenuItem25.Checked
        ToolStripMenuItem24.Checked = ToolStripMenuItem25.Checked
    End Sub

    ''' <summary>
    ''' Each MouseMove and MouseLeave pair below highlights one named picture on hover and restores
    ''' it on leave.
    ''' </summary>
    Private Sub PictureBox2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicInvoice.MouseLeave
        UnhighlightPicture(PicInvoice)
    End Sub
    Private Sub PictureBox2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicInvoice.MouseMove
        HighlightPicture(PicInvoice)
    End Sub
    Private Sub PictureBox5_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicExpenses.MouseLeave
        UnhighlightPicture(PicExpenses)
    End Sub
    Private Sub PictureBox5_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicExpenses.MouseMove
        HighlightPicture(PicExpenses)
    End Sub
    Private Sub PictureBox6_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicProfit.MouseLeave
        UnhighlightPicture(PicProfit)
    End Sub
    Private Sub PictureBox6_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicProfit.MouseMove
        HighlightPicture(PicProfit)
    End Sub
    ''' <summary>
    ''' Toggles PnlPat. Before opening it, the other sub-panels are hidden so only one shows at a
    ''' time. With PnlMain at (900, 100), PnlPat lands at (760, 118).
    ''' </summary>
    Private Sub PicPatMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPatMain.Click
        Dim M As Point
        If PnlPat.Visible = False Then
            Hidepanel()
            M.X = PnlMain.Location.X - 140
            M.Y = PnlMain.Location.Y + 18
            PnlPat.Location = M
            PnlPat.Visible = True
        Else
            PnlPat.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same toggle as the patient panel, with its own offset. With PnlMain at (900, 100), PnlApp
    ''' lands at (692, 188).
    ''' </summary>
    Private Sub PicAppMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAppMain.Click
        Dim M As Point
        If PnlApp.Visible = False Then
            Hidepanel()
            M.X = PnlMain.Location.X - 208
            M.Y = PnlMain.Location.Y + 88
            PnlApp.Location = M
            PnlApp.Visible = True
        Else
            PnlApp.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Same toggle again. With PnlMain at (900, 100), PnlPharmacy lands at (762, 391).
    ''' </summary>
    Private Sub PicPharmMain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPharmMain.Click
        Dim M As Point
        If PnlPharmacy.Visible = False Then
            Hidepanel()
            M.X = PnlMain.Location.X - 138
            M.Y = PnlMain.Location.Y + 291
            PnlPharmacy.Location = M
            PnlPharmacy.Visible = True
        Else
            PnlPharmacy.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Hover highlight. It is undone by UnhighlightPicture.
    ''' </summary>
    Private Sub HighlightPicture(ByRef Pic As PictureBox)
        Pic.BorderStyle = BorderStyle.FixedSingle
        Pic.BackColor = Color.AliceBlue
    End Sub
    ''' <summary>
    ''' Takes PnlMain's current BackColor rather than a fixed colour, so the restored look follows
    ''' any change to PnlMain.
    ''' </summary>
    Private Sub UnhighlightPicture(ByRef Pic As PictureBox)
        Pic.BorderStyle = BorderStyle.None
        Pic.BackColor = PnlMain.BackColor
    End Sub
    Private Sub PictureBox15_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPres.MouseLeave
        UnhighlightPicture(PicPres)
    End Sub
    Private Sub PictureBox15_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPres.MouseMove
        HighlightPicture(PicPres)
    End Sub
    Private Sub PictureBox16_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicMid.MouseLeave
        UnhighlightPicture(PicMid)
    End Sub
    Private Sub PictureBox16_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicMid.MouseMove
        HighlightPicture(PicMid)
    End Sub

    Private Sub PictureBox14_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPat.MouseLeave
        UnhighlightPicture(PicPat)
    End Sub
    Private Sub PictureBox14_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPat.MouseMove
        HighlightPicture(PicPat)
    End Sub
    Private Sub PictureBox9_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicApp.MouseLeave
        UnhighlightPicture(PicApp)
    End Sub
    Private Sub PictureBox9_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicApp.MouseMove
        HighlightPicture(PicApp)
    End Sub
    Private Sub PictureBox10_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicEvent.MouseLeave
        UnhighlightPicture(PicEvent)
    End Sub
    Private Sub PictureBox10_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicEvent.MouseMove
        HighlightPicture(PicEvent)
    End Sub

    Private Sub PictureBox13_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicFollow.MouseLeave
        UnhighlightPicture(PicFollow)
    End Sub

    Private Sub PictureBox13_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicFollow.MouseMove
        HighlightPicture(PicFollow)
    End Sub
    Private Sub PictureBox11_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicRet.MouseLeave
        UnhighlightPicture(PicRet)
    End Sub
    Private Sub PictureBox11_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicRet.MouseMove
        HighlightPicture(PicRet)
    End Sub
    Private Sub PictureBox8_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPur.MouseLeave
        UnhighlightPicture(PicPur)
    End Sub
    Private Sub PictureBox8_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPur.MouseMove
        HighlightPicture(PicPur)
    End Sub
    Private Sub PictureBox12_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is passed straight to UnhighlightPicture, so the handler only works when sender is a PictureBox.
        UnhighlightPicture(sender)
    End Sub
    Private Sub PictureBox12_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        HighlightPicture(sender)
    End Sub
    Private Sub PictureBox1_MouseLeave_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPhoto.MouseLeave
        UnhighlightPicture(PicPhoto)
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPhoto.MouseMove
        HighlightPicture(PicPhoto)
    End Sub
    Private Sub PictureBox3_MouseLeave_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicReminder.MouseLeave
        UnhighlightPicture(PicReminder)
    End Sub
    Private Sub PictureBox3_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicReminder.MouseMove
        HighlightPicture(PicReminder)
    End Sub

    ''' <summary>
    ''' Unlike Hidepanel, this also hides PnlMain itself.
    ''' </summary>
    Private Sub HidePan()
        PnlMain.Visible = False
        PnlPat.Visible = False
        PnlApp.Visible = False
        PnlPharmacy.Visible = False
    End Sub
    ''' <summary>
    ''' Collapses only the three sub-panels and leaves PnlMain as it is.
    ''' </summary>
    Private Sub Hidepanel()
        PnlPat.Visible = False
        PnlApp.Visible = False
        PnlPharmacy.Visible = False
    End Sub

    Private Sub PicPharmMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPharmMain.MouseMove
        HighlightPicture(PicPharmMain)
    End Sub
    Private Sub PicPharmMain_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPharmMain.MouseLeave
        UnhighlightPicture(PicPharmMain)
    End Sub
    Private Sub PicPatMain_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicPatMain.MouseLeave
        UnhighlightPicture(PicPatMain)
    End Sub
    Private Sub PicPatMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicPatMain.MouseMove
        HighlightPicture(PicPatMain)
    End Sub
    Private Sub PicAppMain_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAppMain.MouseLeave
        UnhighlightPicture(PicAppMain)
    End Sub
    Private Sub PicAppMain_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PicAppMain.MouseMove
        HighlightPicture(PicAppMain)
    End Sub
    ''' <summary>
    ''' A click on the form's own surface collapses any open sub-panel.
    ''' </summary>
    Private Sub Main_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseClick

        Hidepanel()
    End Sub
    ''' <summary>
    ''' The sub-panels also collapse when PnlMain loses focus.
    ''' </summary>
    Private Sub PnlMain_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PnlMain.Leave
        Hidepanel()
    End Sub
    Private Sub ClearStyle()

        ' Looks only one level deep. Pictures placed directly in a panel that sits directly on the
        ' form are reset; pictures nested deeper or outside any panel keep their highlight.
        For Each CTL As Object In Me.Controls
            If TypeOf CTL Is Panel Then
                For Each SubCTL As Object In CTL.Controls
                    If TypeOf SubCTL Is PictureBox Then
                        UnhighlightPicture(SubCTL)
                    End If
                Next
            End If
        Next
        Hidepanel()

    End Sub

    ''' <summary>
    ''' MdiParent is set before the version check. If MyVersion is none of Trial, Basic or Standard,
    ''' FrmActivation is not shown.
    ''' </summary>
    Private Sub RegisterProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegisterProductToolStripMenuItem.Click
        ClickLink = True
        Minimizeall()

        FrmActivation.MdiParent = Me

        ' Trial shows GroupBox3 at the taller 462x334 size. Basic and Standard hide it and use
        ' 462x258.
        If MyVersion = Version_Type.Trial Then
            FrmActivation.GroupBox3.Visible = True
            FrmActivation.GroupBox3.Enabled = True
            FrmActivation.Size = New Size(462, 334)
            FrmActivation.Show()
        ElseIf MyVersion = Version_Type.Basic Then
            FrmActivation.GroupBox3.Visible = False
            FrmActivation.GroupBox3.Enabled = False
            FrmActivation.Size = New Size(462, 258)
            ' Basic disables RDBasic only, while Standard below disables both RDBasic and
            ' RDStandard.
            FrmActivation.RDBasic.Enabled = False
            FrmActivation.Show()

            ' TxtNewSerial is cleared after Show, and Button1 is moved to (335, 28) only in the
            ' Basic layout.
            FrmActivation.TxtNewSerial.Text = ""
            Dim M As Point
            M.X = 335
            M.Y = 28
            FrmActivation.Button1.Location = M

        ElseIf MyVersion = Version_Type.Standard Then
            FrmActivation.GroupBox3.Visible = False
            FrmActivation.GroupBox3.Enabled = False
            FrmActivation.Size = New Size(462, 258)
            FrmActivation.RDBasic.Enabled = False
            FrmActivation.RDStandard.Enabled = False
            FrmActivation.Show()
            FrmActivation.TxtNewSerial.Text = ""
            Exit Sub


        End If


    End Sub
End Class
