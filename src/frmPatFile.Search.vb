' Builds customer searches from the search combos and text boxes into the shared SCond field,
' which is appended to SelectQ both to query and to feed results onward. DO_Search either records
' the matching patient ids in PatientRelation under a code kept in NameS, or rebuilds the PatDet
' view, and gridView then fills gridPatient from the same text. As the user types, SearchCustomers
' lists quick matches in gridResult, and each search input handler re-enables cmdPriList while
' disabling cmdPriPatient. cmdPriPatient_Click reads the photo of the customer in patientId and
' passes it to a Crystal subreport, while closing the form reloads patient combos on the form
' named by Frm_Enum.
Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared

Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends each filter to SCond as "where …" for the first and " and …" after, so callers must
    ''' clear SCond first. For example, index 1 with text O'Neil and no doctor gives "where
    ''' patient_firstname like 'O''Neil%' and patient_doctor in (" &amp; allEmp &amp; ")", and NameS
    ''' becomes 1.
    ''' </summary>
    Private Sub DO_Search()
        Gs_SelectionFormula = ""
        Dim CusNo As Integer
        Dim CusName As String
        Dim PatientLastName As String
        Dim IsCustomer As Boolean
        Dim IsName As Boolean
        Dim IsFirstName As Boolean
        Dim IsAnyName As Boolean
        Dim IsDoctor As Boolean
        Dim IsCountry As Boolean
        Dim IsSex As Boolean
        Dim IsGroup As Boolean
        Dim IsInsurance As Boolean
        Dim ItemData As Integer

        ' Index 0 needs first and last name both, matched exactly; 1 is a first-name prefix, 2 a
        ' last-name LIKE, and 3 a prefix on either name.
        If cmbSePatient.SelectedIndex = 0 Then

            If Trim(txtSePatient.Text) = "" Or Trim(PatLastName.Text) = "" Then
                IsName = False
            Else
                ' Single quotes are doubled so a name like O'Neil stays inside its SQL string
                ' literal.
                CusName = Replace(Trim(txtSePatient.Text), "'", "''")
                PatientLastName = Replace(Trim(PatLastName.Text), "'", "''")
                IsName = True
            End If
            If IsName = True Then
                If SCond = "" Then
                    SCond = "where patient_firstname = '" & CusName & "' and patient_lastname = '" & PatientLastName & "' "
                Else
                    SCond = SCond & " and patient_firstname = '" & CusName & "' and patient_lastname = '" & PatientLastName & "' "
                End If
            End If

        ElseIf cmbSePatient.SelectedIndex = 1 Then
            If Trim(txtSePatient.Text) = "" Then
                IsFirstName = False
            Else
                If SCond = "" Then
                    SCond = "where patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                Else
                    SCond = SCond & " and patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%'"
                End If
                IsFirstName = True
            End If
        ElseIf cmbSePatient.SelectedIndex = 2 Then
            If Trim(txtSePatient.Text) = "" Then
                IsCustomer = False
            Else
                If SCond = "" Then
                    ' No % is appended here, so the last name is matched as typed, with only the
                    ' wildcards the user enters.
                    SCond = "where patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "' "
                Else
                    SCond = SCond & " and patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "' "
                End If
                IsCustomer = True
            End If
        ElseIf cmbSePatient.SelectedIndex = 3 Then
            If Trim(txtSePatient.Text) = "" Then
                IsAnyName = False
            Else
                If SCond = "" Then
                    ' The OR pair is wrapped in parentheses so the later AND filters apply to both
                    ' name tests, not only the second.
                    SCond = "where (patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "' or patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "')"
                Else
                    SCond = SCond & " and (patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "' or patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "')"
                End If
                IsAnyName = True
            End If
        End If

        ' One branch or the other always appends a doctor test, so SCond is never empty once this
        ' block has run; it is empty after DO_Search only when a failure path clears it.
        If cmbSeDoctor.SelectedIndex > 0 Then
            IsDoctor = True
            ItemData = GetItemData(cmbSeDoctor)
            If IsDoctor = True Then
                If SCond = "" Then
                    SCond = "where Patient_doctor = " & ItemData
                Else
                    SCond = SCond & " and patient_doctor = " & ItemData
                End If
            End If
        Else
            IsDoctor = False
            If SCond = "" Then
                SCond = "where patient_doctor in (" & allEmp & ")"
            Else
                SCond = SCond & " and patient_doctor in (" & allEmp & ")"
            End If
        End If

        If cmbSeCountry.SelectedIndex > 0 Then
            IsCountry = True
            ItemData = GetItemData(cmbSeCountry)
            If IsCountry = True Then
                If SCond = "" Then
                    SCond = "where patient_country = " & ItemData
                Else
                    SCond = SCond & " and patient_country = " & ItemData
                End If
            End If
        Else
            IsCountry = False
        End If

        ' Index 0 counts as no grouping, so groupType is reset rather than left from an earlier
        ' search.
        If cmbGroupBy.SelectedIndex > 0 Then
            groupType = cmbGroupBy.SelectedIndex
        Else
            groupType = Nothing
        End If
        ' NameS records which name filter ran (1 first name, 2 last name, 3 any name) and is
        ' written as RelID into PatientRelation below.
        If IsFirstName = True Then
            NameS = 1
        ElseIf IsCustomer = True Then
            NameS = 2
        ElseIf IsAnyName = True Then
            NameS = 3


        ElseIf IsName = False And IsFirstName = False And IsCustomer = False And IsAnyName = False And IsDoctor = False And IsSex = False And IsGroup = False And IsInsurance = False And IsCountry = False Then
            ' IsSex, IsGroup and IsInsurance are never set True in this method, so NameS is 4 when
            ' there is no name filter, no chosen doctor and no chosen country: the list limited
            ' only to allEmp doctors.
            NameS = 4

        Else

            ' Reached for an exact first and last name pair, or for a doctor or country filter
            ' without a name pattern; NameS is not assigned here and keeps its earlier value.
            NoName = 1
            Sql = SelectQ & SCond

            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader

            If Dr.HasRows = True Then
                If Dr.IsClosed = False Then
                    Dr.Close()
                End If
                ' PatDet is dropped first so the CREATE VIEW that follows can reuse the same name
                ' with the new condition.
                Sql = "Drop view PatDet"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                SelectQ1 = "create view PatDet as " & SelectQ & SCond
                cmd.CommandText = SelectQ1
                cmd.ExecuteNonQuery()
            Else
                ' On no match SCond is cleared, which gridView reads as a failed search and
                ' answers by emptying the grid.
                MsgBox("Sorry, Your Search was Failed. Try Again Later  .... ", MsgBoxStyle.Information, Clinic)
                txtSePatient.Focus()
                Dr.Close()
                SCond = ""
                Gs_SelectionFormula = ""
                Exit Sub
            End If
            Exit Sub
        End If
        ' Only the NameS 1 to 4 paths reach here; NoName tells them apart from the view path,
        ' which set it to 1.
        NoName = 0

        'Patient_2-1 - Available
        Dim myArr As New ArrayList

        Sql = SelectQ & SCond
        cmd.CommandText = Sql

        Dr = cmd.ExecuteReader

        ' Every id is read into myArr before the reader closes, because the same cmd then runs the
        ' deletes and inserts.
        If Dr.HasRows = True Then
            While Dr.Read
                CusNo = Dr("patientId")
                myArr.Add(CusNo)
            End While
            Dr.Close()
            ' Rows for RelIds 0 to 4 are cleared, so PatientRelation afterwards holds only this
            ' search's ids under the current NameS.
            Sql = "Delete * from PatientRelation where RelId = 0"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Sql = "Delete * from PatientRelation where RelId = 1"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = 2"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = 3"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Sql = "Delete * from PatientRelation where RelId = 4"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            For e As Integer = 0 To myArr.Count - 1
                Sql = "insert into PatientRelation(RelID,patientId) values (" & NameS & "," & myArr(e) & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next
        Else
            ' NameS 4 is the unfiltered list: no customers yet is not a failed search.
            If NameS <> 4 Then MsgBox("Sorry, Your Search was Failed. Try Again Later  .... ", MsgBoxStyle.Information, Clinic)
            ' Every flag, NameS and the selection formula are reset, so a failed search leaves no
            ' filter state for the next call.
            txtSePatient.Focus()
            Dr.Close()
            SCond = ""
            IsName = False
            IsFirstName = False
            IsCustomer = False
            IsAnyName = False
            IsDoctor = False
            IsSex = False
            IsGroup = False
            IsInsurance = False
            IsCountry = False
            NameS = Nothing
            Gs_SelectionFormula = ""
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Runs DO_Search on the search boxes and lists the customers it finds in gridPatient, with
    ''' every Patient_Details column in the order gridPatient_CellClick reads them. A search that
    ''' found nothing leaves the list empty.
    ''' </summary>
    Friend Sub gridView()
        ' DO_Search only appends to SCond, so each search starts from an empty condition.
        SCond = ""
        ' State is called before DO_Search and again before the grid query, since DO_Search runs
        ' its own commands on cmd in between.
        State()
        DO_Search()
        ' An empty SCond here can come only from a DO_Search failure path, so the grid is cleared
        ' instead of listing every row.
        If SCond = "" Then
            gridPatient.DataSource = Nothing
            Exit Sub
        End If
        State()
        Dim dtPatients As New DataTable
        ' The same SelectQ & SCond text DO_Search checked is used again, so the grid shows the
        ' rows that search matched.
        cmd.CommandText = SelectQ & SCond
        ad.SelectCommand = cmd
        ad.Fill(dtPatients)
        gridPatient.DataSource = dtPatients
    End Sub

    ''' <summary>
    ''' Prints the file of the customer in patientId: the photo goes in through a DataSet, and the
    ''' main report tables through logon info.
    ''' </summary>
    Private Sub cmdPriPatient_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPriPatient.Click
        ReportState()
        Gs_SelectionFormula = ""
        State()
        Me.Cursor = Cursors.WaitCursor
        ' Dr is shared across the form, and a reader left open by an earlier query is closed
        ' before cmd runs another.
        If Dr.IsClosed = False Then Dr.Close()
        Sql = "select PATIENT_DETAILS.patient_image from PATIENT_DETAILS where patientId=" & patientId & ""
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Dim st As String = ""
        ' If several rows come back the last value wins; with no rows st stays empty and falls to
        ' null.jpg below.
        While Dr.Read
            st = Dr.Item(0).ToString
        End While
        If st = "0" Or st = "" Then
            st = AppDomain.CurrentDomain.BaseDirectory & "/Images/null.jpg"
        End If
        'add base dircotry to image file in data base
        If st = "Images\PatPhoto\man.jpg" Or st = "Images\PatPhoto\female photo.jpg" Then
            ' Only these two stored default photos are relative paths, so only they get the
            ' application base directory put in front.
            st = AppDomain.CurrentDomain.BaseDirectory & st
        End If
        Dim fs As FileStream
        Try
            fs = New FileStream(st, FileMode.Open, FileAccess.Read)
        Catch ex As Exception
            ' Any path that cannot be opened, missing or invalid alike, is replaced by the
            ' null.jpg placeholder so the report still has an image.
            fs = New FileStream(AppDomain.CurrentDomain.BaseDirectory & "/Images/null.jpg", FileMode.Open, FileAccess.Read)
        End Try

        'Begin reading the image with a BinaryReader
        Dim br As BinaryReader = New BinaryReader(fs)

        'Read the image into bytes for the report data source
        Dim imgbyte() As Byte
        ' The whole file is read in one call, so the single byte array holds the full image.
        imgbyte = br.ReadBytes(fs.Length)

        Dim dt As DataTable = New DataTable
        dt.TableName = "phototo"
        ' The column holds a byte array, the type Crystal binds to an image field; the table has
        ' one row holding only this photo.
        dt.Columns.Add("pho", Type.GetType("System.Byte[]"))
        Dim r As DataRow = dt.NewRow()
        r(0) = imgbyte
        dt.Rows.Add(r)
        br = Nothing
        fs.Close()
        fs = Nothing
        Dim ds As New DataSet
        ds.Tables.Add(dt)
        ' The schema of this one-table DataSet is written to Database/DSphoto.xsd each time before
        ' the subreport is bound.
        ds.WriteXmlSchema(AppDomain.CurrentDomain.BaseDirectory & "/Database/DSphoto.xsd")
        Me.Cursor = Cursors.WaitCursor
        Dim rpt As Object = New crptPatientInfo()
        ' The photo DataSet goes only to the crpttest.rpt subreport, and the main report tables
        ' get the connection info below.
        rpt.OpenSubreport("crpttest.rpt").SetDataSource(ds)

        Dim myConnection As New CrystalDecisions.Shared.ConnectionInfo
        Dim mySubTableLogOnInfos As New CrystalDecisions.Shared.TableLogOnInfos
        Dim mySubTableLogOnInfo As New CrystalDecisions.Shared.TableLogOnInfo
        myConnection.DatabaseName = "PelnoTro08.mdb"
        Dim mySubtables As CrystalDecisions.CrystalReports.Engine.Tables
        mySubtables = rpt.Database.Tables
        ' Each main report table gets a ConnectionInfo naming the database file, then the loop
        ' below points its Location at appPath.
        For Each mySubtable As Table In mySubtables
            mySubTableLogOnInfo = mySubtable.LogOnInfo
            mySubTableLogOnInfo.ConnectionInfo = myConnection
            mySubtable.ApplyLogOnInfo(mySubTableLogOnInfo)
        Next
        For Each item As Object In rpt.Database.Tables
            item.Location = appPath

        Next

        ' The formula restricts the report to one customer, e.g. {PATIENT_DETAILS.patientId}=42
        ' when patientId is 42.
        Gs_SelectionFormula = "{" & "PATIENT_DETAILS.patientId" & "}" & "=" & patientId
        frmphotoreport.Text = "Customer File"
        frmphotoreport.CrystalReportViewer1.ReportSource = rpt
        frmphotoreport.Show()
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Any change of search type re-enables cmdPriList and disables cmdPriPatient; firstLoad1 only
    ''' stops txtSePatient being enabled on the first call.
    ''' </summary>
    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSePatient.SelectedIndexChanged
        'Patient_4-2 - Enable Search Command Button

        If firstLoad1 = 0 Then
            firstLoad1 = 1
            If cmbSePatient.SelectedIndex = 0 Then
                ' With the Customer label, exact search shows the last-name box and narrows
                ' txtSePatient to 95 so both fit in the 191 width.
                If Label32.Text = "Customer" Then
                    PatLastName.Visible = True
                    txtSePatient.Width = "95"
                Else
                    PatLastName.Visible = False
                    txtSePatient.Width = "191"
                End If
            Else
                clickS = False
                PatLastName.Visible = False
                txtSePatient.Width = "191"
                ' The last name is cleared when leaving exact search, because only index 0 reads
                ' it in DO_Search.
                PatLastName.Text = ""
            End If
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        Else
            If cmbSePatient.SelectedIndex = 0 Then
                If Label32.Text = "Customer" Then
                    PatLastName.Visible = True
                    txtSePatient.Width = "95"
                Else
                    PatLastName.Visible = False
                    txtSePatient.Width = "191"
                End If
                txtSePatient.Enabled = True
            Else
                clickS = False
                PatLastName.Visible = False
                txtSePatient.Width = "191"
                PatLastName.Text = ""
            End If
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' The first call only sets firstLoad2, so the buttons change only from the second selection
    ''' change onward.
    ''' </summary>
    Private Sub cmbSeDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSeDoctor.SelectedIndexChanged
        'Patient_4-2 - Enable Search Command Button

        If firstLoad2 = 0 Then
            firstLoad2 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Same first-call guard as the doctor combo, using its own flag firstLoad3.
    ''' </summary>
    Private Sub cmbSeGroup_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        'Patient_4-2 - Enable Search Command Button

        If firstLoad3 = 0 Then
            firstLoad3 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If

    End Sub

    Private Sub cmbSeInsuCo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        'Patient_4-2 - Enable Search Command Button

        If firstLoad4 = 0 Then
            firstLoad4 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If

    End Sub

    Private Sub cmbSeSex_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        'Patient_4-2 - Enable Search Command Button

        If firstLoad5 = 0 Then
            firstLoad5 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Same first-call guard, with firstLoad6; the country filter itself is read by DO_Search.
    ''' </summary>
    Private Sub cmbSeCountry_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSeCountry.SelectedIndexChanged

        'Patient_4-2 - Enable Search Command Button

        If firstLoad6 = 0 Then
            firstLoad6 = 1
        Else
            cmdPriList.Enabled = True
            cmdPriPatient.Enabled = False
        End If

    End Sub


    ''' <summary>
    ''' Entering the box unconditionally puts the buttons into search mode, with no first-call
    ''' guard.
    ''' </summary>
    Private Sub txtSePatient_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSePatient.Enter
        'Patient_4-2 - Enable Search Command Button
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
    End Sub

    ''' <summary>
    ''' frmOpen is set when another form opened this one; on close the combos of that form, chosen
    ''' by Frm_Enum, are reloaded from PATIENT_DETAILS limited to allEmp doctors.
    ''' </summary>
    Private Sub frmPatFile_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen = True Then
            ' PatientMedical gets no refresh, but frmOpen is still reset below.
            If Frm_Enum = FormName.PatientMedical Then
            ElseIf Frm_Enum = FormName.Prescription Then

                PatientPrescription.WindowState = FormWindowState.Normal
                PatientPrescription.cmbPatient.Items.Clear()
                PatientPrescription.cmbSePat.Items.Clear()
                PatientPrescription.cmbSeDoctor.Items.Clear()

                ' Lists are cleared before reloading so entries are not doubled; the patient combo
                ' also gets the -Add New- entry.
                LoadComboAdd(PatientPrescription.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", "-Add New-", CLng(0))
                LoadCombo(PatientPrescription.cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", CLng(0))
                LoadCombo(PatientPrescription.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", CLng(0))
                ' The prescription grids are refreshed along with the combos.
                PatientPrescription.gridView()
                PatientPrescription.gridViewDia()
            Else
                If Frm_Enum = FormName.newpatphoto Then
                    frmnewPatPhoto.WindowState = FormWindowState.Normal
                    frmnewPatPhoto.cmbPatient.Items.Clear()
                    LoadComboAdd(frmnewPatPhoto.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", CLng(0))
                ElseIf Frm_Enum = FormName.Invoice Then
                    frmInvoice.WindowState = FormWindowState.Normal
                    frmInvoice.cmbPatient.Items.Clear()
                    LoadComboAdd(frmInvoice.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", CLng(0))

                End If
            End If
            ' Reset so the refresh runs once per opening of this form.
            frmOpen = False
        End If
    End Sub


    Private Sub txtSePatient_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtSePatient.TextChanged
        SearchCustomers()
    End Sub
    ''' <summary>
    ''' Runs on every keystroke; PatientSearch gets whether the trimmed text is numeric plus the
    ''' cmbpn and cmbrec indices.
    ''' </summary>
    Private Sub SearchCustomers()
        Dim a As Object
        Dim m As Boolean = False
        Try
            ' Empty text resets patientId to 0 and exits before the result grid and its labels are
            ' shown.
            If Trim(txtSePatient.Text) = "" Then
                patientId = 0
                a = patientId
                Exit Sub
            Else
                m = IsNumeric(Trim(txtSePatient.Text))
                gridResult.DataSource = PatientSearch(m, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(txtSePatient.Text))

                ' Only columns 1 and 4 stay visible, headed Customer and Mobile; this layout
                ' matches the columns PatientSearch returns.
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
            End If
        Catch ex As Exception
        End Try

        ' Errors from the search or the column setup are discarded, and the grid and its panel are
        ' still shown, possibly with the previous results.
        gridResult.Visible = True
        pPoss.Visible = True
        Label29.Visible = True
    End Sub

    ''' <summary>
    ''' Fills gridResult from PATIENT_DETAILS and filters only when search type 3 is chosen and text
    ''' is present; otherwise every customer is listed.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim sourceString As String = ""
        ' The passed value is overwritten at once, so nothing the caller passes affects the
        ' result.
        N = False
        If Trim(txtSePatient.Text) <> "" Then
            If cmbSePatient.SelectedIndex = 3 Then
                If sourceString = "" Then
                    ' sourceString starts empty, so this first form is the one built, with the
                    ' name test and the allEmp doctor limit.
                    sourceString = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "' or patient_Details.patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    sourceString = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "' or patient_Details.patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%" & "') and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
            End If
        End If
        State()
        ' Tables are cleared so Fill creates a fresh PATIENT_DETAILS table instead of adding rows
        ' to the old one.
        ds.Tables.Clear()
        ' Owner is first plus last name when Pet_Owner_SP is 0 and the first name alone otherwise,
        ' and Owner Type reads Person or Company on the same test.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If sourceString <> "" Then
            ' GROUP BY lists every selected column, so its only effect is to merge identical rows.
            Sql = Sql & " where (" & sourceString & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd

        ad.Fill(ds, "PATIENT_DETAILS")
        gridResult.DataSource = ds.Tables("PATIENT_DETAILS")
        ' Only Owner and Mobile stay visible, as in SearchCustomers, so both searches look the
        ' same in gridResult.
        With gridResult
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub


End Class
