''' <summary>
''' Builds a database view of appointment counts per doctor, status and modified date, then opens a
''' report over it. On load, the doctor combo is filled. Each button drops and recreates the
''' App_OneDoc view for the chosen date range, sets the shared report type and then shows frmReport.
''' btn1 limits both the view and the report's selection formula to the selected doctor, while
''' Button2 keeps every doctor. Both buttons call State() first and then run their statements
''' through the shared cmd and Sql.
''' </summary>
Public Class frmAppgraph_onedoctor

    Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
        State()
        Try
            ' The existing view is dropped first so that the create statement that follows does
            ' not collide with it. If the drop throws, the Catch block builds the view instead.
            Sql = "drop view App_OneDoc "
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' The dates are written as MM/dd/yyyy with the invariant culture inside # delimiters.
            ' Both bounds are strict, so a modified date exactly equal to midnight of From or To
            ' is left out.
            Sql = "create view App_OneDoc as" & _
            " SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId" & _
" From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId" & _
" WHERE(app.app_date_modified) > #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) < #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and emp.empid = " & GetItemData(cmbdoc) & _
" group by emp.empid,s.Status,app.app_date_modified"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Gs_SelectionFormula = ""
            ' This formula filters the report on the same employee id that the view's WHERE clause
            ' uses, so the report and the view show the same doctor.
            Gs_SelectionFormula = "{EMPLOYEES.empId} = " & GetItemData(cmbdoc)
            ' The report type and the selection formula are shared values, and both are set before
            ' frmReport.Show().
            Gd_Report = ReportsType.GROneDocApp
            frmReport.Show()
        Catch ex As Exception
            ' Sql still begins with "drop view" only if the drop itself failed, because Sql is
            ' reassigned before the create runs. That case retries the create. Any later failure
            ' shows the error and leaves the handler.
            If Not Sql.StartsWith("drop view") Then MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic) : Exit Sub
            Sql = "create view App_OneDoc as" & _
            " SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId" & _
" From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId" & _
" WHERE(app.app_date_modified) > #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) < #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and emp.empid = " & GetItemData(cmbdoc) & _
" group by emp.empid,s.Status,app.app_date_modified"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            Gs_SelectionFormula = ""
            Gs_SelectionFormula = "{EMPLOYEES.empId} = " & GetItemData(cmbdoc)
            Gd_Report = ReportsType.GROneDocApp
            frmReport.Show()
        End Try
    End Sub

    Private Sub Appgraph_onedoctor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btn1.BackColor = cmd_print
        Button2.BackColor = cmd_print
        ' Lists employees whose designation is not 2 and whose id is in allEmp, ordered by first
        ' name, with "-Select-" as the first entry.
        LoadCombo(cmbdoc, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And empId In (" & allEmp & ")   order by emp_firstname", "-Select-", 0)
        FormValidate(Me)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        State()
        Try
            Sql = "drop view App_OneDoc "
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' This is the same view as in btn1 but without the employee filter, so it counts
            ' appointments for every doctor in the range.
            Sql = "create view App_OneDoc as" & _
            " SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId" & _
" From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId" & _
" WHERE(app.app_date_modified) > #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) < #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # group by emp.empid,s.Status,app.app_date_modified"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Gd_Report = ReportsType.GRDoctorApp
            frmReport.Show()
        Catch ex As Exception
            ' The same recovery applies as in btn1. A failed drop leads to a create here, and any
            ' other failure is reported and ends the handler.
            If Not Sql.StartsWith("drop view") Then MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic) : Exit Sub
            Sql = "create view App_OneDoc as" & _
            " SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId" & _
" From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId" & _
" WHERE(app.app_date_modified) > #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (app.app_date_modified) < #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # group by emp.empid,s.Status,app.app_date_modified"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            Gd_Report = ReportsType.GRDoctorApp
            frmReport.Show()
        End Try

    End Sub
End Class
