Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Private Sub CmdEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim Dt1, Dt2, dr1, dr2
        Dim Time1, Time2 As TimeSpan
        Dim Expression As String
        Expression = cmbDoctor.Text

        If Expression <> "" Then
            If Not Dr.IsClosed Then Dr.Close()
            State()
            Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname As fullname FROM EMPLOYEES where EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname='" & Replace(Expression, "'", "''") & "'"
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DocID = Dr("empid")
            End If
            Dr.Close()
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Employee")
            ErrProvider.SetError(cmbDoctor, "Please Select Employee")
            cmbDoctor.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If


        If CmbFrom.Text = "-Select-" Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        If txtPatient.Text = "" Then
            Tips.SetToolTip(txtPatient, "Please Select Customer")
            ErrProvider.SetError(txtPatient, "Please Select Customer")
            txtPatient.Focus()
            Exit Sub
        Else : ErrProvider.Clear()

        End If


        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Customer Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Customer Mobile")
            TxtMobile.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        PatId = patientId


        If CmbFrom.Text = CmbTo.Text Then
            Tips.SetToolTip(CmbTo, "Please Select To Time")
            ErrProvider.SetError(CmbTo, "Please Select To Time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        If CmbFrom.SelectedIndex > CmbTo.SelectedIndex Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If

        Time1 = CDate(CmbFrom.Text).TimeOfDay
        Time2 = CDate(CmbTo.Text).TimeOfDay
        If Time2 < Time1 Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else : ErrProvider.Clear()
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Strsql = "Select * from appointments where app_patientId=" & PatId & " and appid <> " & AppID & " and app_date_modified =#" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        Dt1 = CmbFrom.Text
        Dt2 = CmbTo.Text
        Dim Dates(3) As DateTime

        Dates(0) = Dt1
        Dates(3) = Dt2
        If Dr.HasRows Then
            While Dr.Read
                dr1 = Format(Dr("app_time_from"), "t")
                dr2 = Format(Dr("app_time_to"), "t")
                Dates(1) = dr1
                Dates(2) = dr2
                If (Dates(0) < Dates(2)) And (Dates(3) > Dates(1)) Then
                    If ISEDIT = True Then
                        If dr1 <> TXTFORM Then
                            MsgBox("This Customer Has An Appointment with Another Employee,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If
                If ((Dates(1) >= Dates(0)) And (Dates(1) <= Dates(3))) And _
                ((Dates(2) >= Dates(0)) And (Dates(2) <= Dates(3))) Then
                    If ISEDIT = True Then
                        If dr1 <> TXTFORM Then
                            MsgBox("This Customer Has An Appointment with Another Employee,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If
            End While
        End If

        Dr.Close()

        'Check if the selected employee have appointment at the same time
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Strsql = "Select * from appointments where app_doctor=" & GetItemData(cmbDoctor) & " and app_status <> 3 and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and appId <>" & AppID
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        Dt1 = CmbFrom.Text
        Dt2 = CmbTo.Text
        Dates(0) = Dt1
        Dates(3) = Dt2
        If Dr.HasRows Then
            While Dr.Read
                dr1 = Format(Dr("app_time_from"), "t")
                dr2 = Format(Dr("app_time_to"), "t")
                Dates(1) = dr1
                Dates(2) = dr2
                If (Dates(0) = Dates(1)) And (Dates(2) = Dates(3)) Then
                    If ISEDIT = True Then
                        If dr1 <> TXTFORM Then
                            MsgBox("This Employee Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                ElseIf ((Dates(0) >= Dates(1)) And (Dates(0) <= Dates(2))) And _
                ((Dates(3) >= Dates(1)) And (Dates(3) <= Dates(2))) Then
                    If ISEDIT = True Then
                        If dr1 <> TXTFORM Then
                            MsgBox("This Employee Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If
                If ((Dates(1) >= Dates(0)) And (Dates(1) <= Dates(3))) And _
                 ((Dates(2) >= Dates(0)) And (Dates(2) <= Dates(3))) Then
                    If ISEDIT = True Then
                        If dr1 <> TXTFORM Then
                            MsgBox("This Employee Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If

                If Dates(1) < Dates(3) Then
                    If Dates(1) >= Dates(0) Then
                        If ISEDIT = True Then
                            If dr1 <> TXTFORM Then
                                MsgBox("This Employee Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                                Exit Sub
                            End If
                        End If
                    End If
                    If Dates(0) < Dates(2) Then
                        If ISEDIT = True Then
                            If dr1 <> TXTFORM Then
                                MsgBox("This Employee Has An Appointment with Customer,please select another time", MsgBoxStyle.Critical, Clinic)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End While
        End If
        'save data if any appointment
ExitPoint:
        Dr.Close()

        State()
        Strsql = "update appointments set app_patientId=" & PatId & ",app_doctor=" & GetItemData(cmbDoctor) & ","
        Strsql = Strsql & "app_status=" & CmbStatus.SelectedIndex & ",app_date_modified='" & Format(DtPicker.Value, LocalFormat) & "',app_time_from='" & CmbFrom.Text & "',app_time_to='" & CmbTo.Text & "',Notes='" & Replace(TxtNotes.Text, "'", "''") & "'"
        Strsql = Strsql + " where appid = " & AppID
        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()
        MsgBox("Data Edited Successfully!!!", MsgBoxStyle.Information, Clinic)
        cmdEdit.Enabled = False
        Me.Close()
        frmApp.Lsub_Refresh()

    End Sub
    Private Sub CmdFollow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdFollow.Click
        Dim Dt1, Dt2, dr1, dr2
        Dim Expression As String

        If DtPicker.Value < Dt Then
            MsgBox("Con not make follow up for previous date", MsgBoxStyle.Critical, Clinic)
            DtPicker.Value = Date.Today
            Exit Sub
        End If

        If CmbFrom.Text = StrFrom And DtPicker.Value = Dt Then
            MsgBox("This Employee already has an appointment at this time!!,please select another time", MsgBoxStyle.Critical, Clinic)
            CmbFrom.Focus()
            Exit Sub
        End If

        Expression = cmbDoctor.Text
        If Expression <> "" Then
            If Not Dr.IsClosed Then Dr.Close()
            State()
            Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname As fullname FROM EMPLOYEES where EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname='" & Replace(Expression, "'", "''") & "'"
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DocID = Dr("empid")
            End If
            Dr.Close()
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Employee")
            ErrProvider.SetError(cmbDoctor, "Please Select Employee")
            cmbDoctor.Focus()
            Exit Sub
        End If


        If CmbFrom.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        End If

        If txtPatient.Text = "" Then
            Tips.SetToolTip(txtPatient, "Please Select Customer")
            ErrProvider.SetError(txtPatient, "Please Select Customer")
            txtPatient.Focus()
            Exit Sub
        End If


        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Customer Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Customer Mobile")
            TxtMobile.Focus()
            Exit Sub
        End If

        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        End If

        If CmbStatus.SelectedIndex = 3 Then
            Tips.SetToolTip(CmbStatus, "Cannot make Follow for Cancelled Appointment")
            ErrProvider.SetError(CmbStatus, "Cannot make Follow for Cancelled Appointment")
            CmbStatus.Focus()
            Exit Sub
        End If

        PatId = patientId

        State()
        If Not Dr.IsClosed Then Dr.Close()
        Strsql = "Select * from appointments where app_patientId=" & PatId & " and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        Dt1 = CmbFrom.Text
        Dt2 = CmbTo.Text
        Dim Dates(3) As DateTime

        Dates(0) = Dt1
        Dates(3) = Dt2
        If Dr.HasRows Then
            While Dr.Read
                dr1 = Format(Dr("app_time_from"), "t")
                dr2 = Format(Dr("app_time_to"), "t")
                Dates(1) = dr1
                Dates(2) = dr2
                If (Dates(0) < Dates(2)) And (Dates(3) > Dates(1)) Then
                    MsgBox("This Customer Has An Appointment with Another Employee,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub

                End If
                If ((Dates(1) >= Dates(0)) And (Dates(1) <= Dates(3))) And _
                 ((Dates(2) >= Dates(0)) And (Dates(2) <= Dates(3))) Then
                    MsgBox("This Customer Has An Appointment with Another Employee,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End While
        End If
        Dr.Close()

        State()
        Strsql = "insert into appointments(app_patientId,app_doctor,app_status,app_date_created,app_date_modified,app_time_from,app_time_to) "
        Strsql = Strsql & "values(" & PatId & "," & DocID & "," & CmbStatus.SelectedIndex & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(DtPicker.Value, LocalFormat) & "','" & CmbFrom.Text & "','" & CmbTo.Text & "')"
        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()
        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        Clearfrm()
        Me.Close()
        frmApp.Lsub_Refresh()
    End Sub

    Private Sub CmdInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdInvoice.Click
        If cmdSave.Enabled = True Then
            Exit Sub
        End If

        If CmbStatus.Text = "Cancelled" Then
            MsgBox("Cannot make Invoice for Cancelled Appointments!", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If
        frmInvoice.PaidApp = AppID
        frmInvoice.MdiParent = Main
        frmInvoice.Show()
        frmInvoice.TextBox1.Text = txtPatient.Text
        frmInvoice.Panel2.Visible = False
        frmInvoice.TextBox1.Enabled = False
        frmInvoice.cmdAdd.Enabled = False
        frmInvoice.patientid = patientId
        SelectCombo(frmInvoice.cmbDoctor, CInt(DocID), "")
        frmInvoice.cmbDoctor.Enabled = False
    End Sub

    Private Sub CmbFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFrom.SelectedIndexChanged
        CmbTo.SelectedIndex = CmbFrom.SelectedIndex
    End Sub

    Private Sub cmdStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatus.Click
        If StatusColor = Nothing Then
            ErrProvider.SetError(LblColor, "Please Pic a Color")
            Exit Sub
        Else : ErrProvider.Clear()
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Sql = "Update App_Status set Color=" & StatusColor & " where StatusId=" & GetItemData(CmbStatus)
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)


    End Sub

    Private Sub CmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdColor.Click
        CDStatus.ShowDialog()
        StatusColor = CDStatus.Color.ToArgb()
        LblTest.BackColor = System.Drawing.Color.FromArgb(StatusColor)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        PnlStatus.Visible = True
    End Sub

    Private Sub CmbStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbStatus.SelectedIndexChanged
        If CmbStatus.SelectedIndex <> 0 Then
            cmdStatus.Text = "Edit"
            State()
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "SElect * from App_Status where StatusId=" & GetItemData(CmbStatus)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                StatusColor = Dr("color")
                LblTest.BackColor = System.Drawing.Color.FromArgb(StatusColor)
            End If
            Dr.Close()
        Else : cmdStatus.Text = "Save"
        End If
        If CmbStatus.SelectedIndex = 0 Then
            Button1.Enabled = False
        Else : Button1.Enabled = True
        End If
    End Sub

    Private Sub Label28_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label28.Click
        PnlStatus.Visible = False
    End Sub

    Private Sub txtPatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPatient.TextChanged
        SearchCustomers()
    End Sub
    Private Sub SearchCustomers()
        Dim n As Boolean = False
        Try
            If Trim(txtPatient.Text) = "" Then
                patientId = 0
                PatId = patientId
                Exit Sub
            End If
            n = IsNumeric(Trim(txtPatient.Text))
            gridResult.DataSource = PatientSearch(n, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(txtPatient.Text))
            With gridResult
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Customer"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False

            End With
        Catch ex As Exception

        End Try
        gridResult.Visible = True
        pPoss.Visible = True
        Label68.Visible = True
    End Sub

    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        SearchCustomers()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        SearchCustomers()
    End Sub

    ''' <summary>
    ''' Takes the clicked search result as the appointment's customer: cell 0 is the hidden
    ''' patientId, 1 the name and 4 the mobile, as SearchCustomers lays them out.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Dim R As Integer
        Try
            With gridResult
                R = .CurrentCell.RowIndex
                patientId = .Rows(R).Cells(0).Value
                ' The mobile is read first: the name's TextChanged runs SearchCustomers, which refills the grid.
                TxtMobile.Text = .Rows(R).Cells(4).Value.ToString
                txtPatient.Text = .Rows(R).Cells(1).Value.ToString
            End With
            ' After the text assignment, whose TextChanged runs SearchCustomers and shows pPoss again.
            pPoss.Visible = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Label68_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label68.Click
        gridResult.Visible = False
        pPoss.Visible = False
        Label68.Visible = False
    End Sub
End Class
