Imports System.IO
Imports DordaNix.My

''' <summary>
''' Backup and restore of the database, and the business fields (Masters > Business Fields).
''' </summary>
Public Class MissingFormsTests

    <Fact>
    Public Sub Backup_then_restore_brings_the_old_data_back()
        TestDb.UseCopy()
        Dim bk = Path.Combine(Path.GetTempPath(), "dordanix-" & Guid.NewGuid().ToString("N") & ".bk")
        Dim backup = MyProject.Forms.frmBackup
        backup.Show()
        backup.TextBox1.Text = bk
        TestDb.Answered(Sub() backup.cmdBackup.PerformClick())
        Assert.True(File.Exists(bk))
        Assert.False(backup.Visible)

        Scalar("delete from DISEASES")
        Assert.Equal(0, CInt(Scalar("select count(*) from DISEASES")))

        Dim restore = MyProject.Forms.frmRestore
        restore.Show()
        restore.TextBox1.Text = bk
        TestDb.Answered(Sub() restore.cmdRestore.PerformClick())
        Assert.Equal("General", Scalar("select disease_name from DISEASES where diseaseId=1"))
        Assert.False(restore.Visible)
    End Sub

    <Fact>
    Public Sub Business_field_is_added_and_deleted_and_leaves_the_customers()
        TestDb.UseCopy()
        DordaNix.MRights.emp_All = True
        DordaNix.MRights.emp_delete = True
        Dim fields = MyProject.Forms.frmReferrall
        fields.Show()
        fields.txtDisease.Text = "Retail"
        TestDb.Answered(Sub() fields.cmdSave.PerformClick())
        Dim id = CInt(Scalar("select diseaseId from DISEASES where disease_name='Retail'"))
        Scalar("insert into patient_diseases(patientid,diseaseid) values(77," & id & ")")

        Dim row = fields.grdDisease.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(1).Value.ToString() = "Retail")
        fields.grdDisease.CurrentCell = row.Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(fields.grdDisease, New Object() {New DataGridViewCellEventArgs(1, row.Index)})
        TestDb.Answered(Sub() fields.cmdDelete.PerformClick())

        Assert.Equal(0, CInt(Scalar("select count(*) from DISEASES where disease_name='Retail'")))
        Assert.Equal(0, CInt(Scalar("select count(*) from patient_diseases where diseaseid=" & id)))
        Assert.Equal(0, fields.grdDisease.Rows.Cast(Of DataGridViewRow)().Count(Function(r) "Retail".Equals(r.Cells(1).Value)))
        fields.Close()
    End Sub
End Class
