Imports System.IO
Imports System.Reflection
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' Customer File (frmPatFile) and the customer names Patient Prescription shows, on a fresh copy
''' of the shipped database, logged in as the shipped admin.
''' </summary>
Public Class CustomersTests

    <Fact>
    Public Sub A_clicked_customer_fills_every_field_and_Edit_keeps_them()
        Dim db = TestDb.UseCopy()
        ' A customer as an older database holds it: one of the default photos, stored relative to the program.
        Dim pat = CInt(Sql(db, "insert into PATIENT_DETAILS (patient_regno, Pet_Owner_SP, patient_title, patient_firstname, patient_lastname, patient_sex, " &
            "patient_mobile, patient_email, patient_doctor, patient_status, patient_image, Designation_Id, Department_Id, Class_Id, patient_disease, patient_entrydate) " &
            "values ('00001', 0, 3, 'Hanna', 'Berg', 2, '5550101', 'hanna@example.com', 1, 1, 'Images\PatPhoto\female photo.jpg', 2, 3, 2, '1', '2026-12-01 00:00:00'); select last_insert_rowid()"))
        ' The program's forms run under the WinForms synchronization context that Application.Run sets.
        Dim previous = Threading.SynchronizationContext.Current
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        TestDb.LogIn()
        MyProject.Forms.Main.PatientFileToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPatFile
        Try
            ClickCell(f.gridPatient, 0)
            Assert.Equal({"Hanna", "Berg", "Ms.", "Female", "Nurse", "Services", "VIP"},
                         {f.txtFirstname.Text, f.txtLastName.Text, f.cmbTitle.Text, f.cmbSex.Text, f.cmbDesignation.Text, f.cmbSpeciality.Text, f.CmbClass.Text})
            Dim photo = f.pbPatient.ImageLocation
            Assert.True(File.Exists(photo))
            Assert.Equal(1, TestDb.Answered(Sub() f.cmdEdit.PerformClick()))
            Assert.Equal("2 3 2 1 " & photo, CStr(Sql(db, "select Designation_Id || ' ' || Department_Id || ' ' || Class_Id || ' ' || patient_disease || ' ' || patient_image from PATIENT_DETAILS where patientId=?", pat)))
        Finally
            f.Close()
            Threading.SynchronizationContext.SetSynchronizationContext(previous)
        End Try
    End Sub

    <Fact>
    Public Sub A_customer_saved_without_a_middle_initial_shows_by_name_in_Patient_Prescription()
        TestDb.UseCopy()
        TestDb.LogIn()
        Dim main = MyProject.Forms.Main
        main.PatientFileToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPatFile
        f.RDPerson.Checked = True
        f.cmbTitle.SelectedIndex = 1
        f.txtFirstname.Text = "Hanna"
        f.txtLastName.Text = "Berg"
        f.cmbSex.SelectedIndex = 1
        f.txtMobile.Text = "5550101"
        f.txtEmail.Text = "hanna@example.com"
        f.cmbDesignation.SelectedIndex = 1
        f.cmbSpeciality.SelectedIndex = 1
        f.clbDisease.SetItemChecked(1, True)
        f.cmbDoctor.SelectedIndex = 2
        Assert.Equal(1, TestDb.Answered(Sub() f.cmdSave.PerformClick()))

        main.PatientPrescriptionToolStripMenuItem.PerformClick()
        Dim p = MyProject.Forms.PatientPrescription
        Try
            Assert.Contains("Hanna  Berg", p.cmbPatient.Items.Cast(Of Object).Select(Function(i) p.cmbPatient.GetItemText(i)))
        Finally
            p.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Deleting_a_country_resets_its_customers_country()
        Dim db = TestDb.UseCopy()
        Dim canada = CInt(Sql(db, "select locationId from PATIENT_NATIONALITY where location='Canada'"))
        Dim pat = CInt(Sql(db, "insert into PATIENT_DETAILS (patient_regno, Pet_Owner_SP, patient_firstname, patient_lastname, patient_doctor, patient_status, patient_country) " &
            "values ('00001', 0, 'Hanna', 'Berg', 1, 1, ?); select last_insert_rowid()", canada))
        TestDb.LogIn()
        MyProject.Forms.Main.PatientFileToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPatFile
        Try
            SelectCombo(f.cmbCountry, canada, "")
            Assert.Equal(2, TestDb.Answered(Sub() GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.PictureBox3, {EventArgs.Empty})))
            Assert.Equal(0L, Sql(db, "select patient_country from PATIENT_DETAILS where patientId=?", pat))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Deleting_a_customer_also_deletes_the_customers_invoices()
        Dim db = TestDb.UseCopy()
        Dim pat = CInt(Sql(db, "insert into PATIENT_DETAILS (patient_regno, Pet_Owner_SP, patient_firstname, patient_lastname, patient_doctor, patient_status, patient_disease, patient_entrydate) " &
            "values ('00001', 0, 'Hanna', 'Berg', 1, 1, '1', '2026-12-01 00:00:00'); select last_insert_rowid()"))
        Sql(db, "insert into invoices (inv_number, inv_patientid, inv_doctorid, inv_date) values ('00001', ?, 1, '2026-12-01 00:00:00')", pat)
        TestDb.LogIn()
        MyProject.Forms.Main.PatientFileToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPatFile
        Try
            ClickCell(f.gridPatient, 0)
            Assert.Equal(2, TestDb.Answered(Sub() f.cmdDelete.PerformClick()))
            Assert.Equal(0L, Sql(db, "select count(*) from invoices"))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Patient_Prescription_Clear_after_searching_by_a_customer_empties_the_search()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into PATIENT_DETAILS (patient_regno, Pet_Owner_SP, patient_title, patient_firstname, patient_lastname, patient_mobile, patient_doctor, patient_status) " &
            "values ('00001', 0, 3, 'Nora', 'Vance', '5550102', 1, 1)")
        TestDb.LogIn()
        MyProject.Forms.Main.PatientPrescriptionToolStripMenuItem.PerformClick()
        Dim p = MyProject.Forms.PatientPrescription
        Try
            p.txtsepat.Text = "Van"
            ClickCell(p.gridsepat, 0)
            p.cmdSearch.PerformClick()
            p.cmdClear.PerformClick()
            Assert.Equal("", p.txtsepat.Text)
        Finally
            p.Close()
        End Try
    End Sub
End Class
