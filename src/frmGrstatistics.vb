''' <summary>
''' Loads a patient list on open, and on button click hands the chosen patient's id and report type
''' to the report form through shared variables.
''' </summary>
Public Class frmGrstatistics

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim patient As Integer = CInt(RMadule.GetItemData(cmbpatient, -1))
        ' The formula and report type must be set before the report form is shown.
        gs_SelectionFormula = "{rx.rx_patient} = " & patient
        gd_Report = ReportsType.GRWeight
        frmReport.Show()
    End Sub

    Private Sub frmGrstatistics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button1.BackColor = cmd_print
        ' Null middle or last names become empty strings, and only patients of doctors listed in
        ' allEmp appear.
        RMadule.LoadCombo(Me.cmbpatient, "PATIENT_DETAILS", _
                          "select patientId as code" _
                          & ",patient_firstname+' '+IIF(isnull(patient_mi), '',patient_mi)" _
                         & "+' '+IIF(isnull(patient_lastname),'',patient_lastname)  as name" _
                         & " from PATIENT_DETAILS where patient_doctor in (" _
                         & allEmp & ") order by patient_firstname", "-Select-", 0)
    End Sub
End Class
