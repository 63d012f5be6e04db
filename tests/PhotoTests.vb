Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' Photo Records (frmnewPatPhoto) with the database in a folder of its own, as a Server database is:
''' the photos go to the images folder beside that Database folder.
''' </summary>
Public Class PhotoTests

    ''' <summary>
    ''' Puts a copy of the shipped database in a folder of its own (root/Database), as a Server database
    ''' is, points the program at it and adds the customer Nora Vance of the admin; returns her id.
    ''' </summary>
    Private Shared Function ServerCustomer(ByRef root As String, ByRef db As String, ByRef emp As Integer) As Integer
        root = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        db = Path.Combine(root, "Database", "PelnoTro08.mdb")
        Directory.CreateDirectory(Path.GetDirectoryName(db))
        File.Copy(TestDb.UseCopy(), db)
        DordaNix.MainModule.cn.Close()
        DordaNix.RMadule.appPath = db
        DordaNix.RMadule.DataPath = db
        emp = CInt(Sql(db, "select empId from Rights where rightsId=1"))
        Return CInt(Sql(db, "insert into PATIENT_DETAILS (Pet_Owner_SP, patient_firstname, patient_lastname, patient_doctor, patient_status) " &
            "values (0, 'Nora', 'Vance', ?, 1); select last_insert_rowid()", emp))
    End Function

    <Fact>
    Public Sub Saved_photos_land_beside_the_server_database_and_are_found_again()
        Dim root As String = Nothing, db As String = Nothing, emp As Integer
        Dim pat As Integer = ServerCustomer(root, db, emp)
        Dim picked = {"a.png", "b.png"}.Select(Function(n) Path.Combine(root, n)).ToArray()
        For Each p In picked
            Using b As New Bitmap(2, 2)
                b.Save(p, Imaging.ImageFormat.Png)
            End Using
        Next
        TestDb.LogIn()
        Dim main = MyProject.Forms.Main
        Try
            main.PhotoRecordsXrayToolStripMenuItem.PerformClick()
            Dim f = MyProject.Forms.frmnewPatPhoto
            ' What Import does with the files picked in its dialog.
            GetType(frmnewPatPhoto).GetField("allPathPhot", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, String.Join(",", picked))
            f.Display(picked)
            Assert.Equal(2, f.lvImgs.Items.Count)
            f.TextBox1.Text = "Van"
            ClickCell(f.DataGridView1, 0)
            SelectCombo(f.cmbdoctor, emp, "")
            Assert.Equal(1, TestDb.Answered(Sub() f.cmdSave.PerformClick()))

            Dim folder = Path.Combine(root, "images", "CGPhoto", "'" & emp & "'", "Nora Vance")
            Assert.Equal(picked.Select(Function(p) Path.GetFileName(p)), Directory.GetFiles(folder).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
            Assert.Equal(root & "/images/CGphoto/" & emp & "/Nora Vance", Sql(db, "select photopath from Rxphotos where patientId=? and doctorid=?", pat, emp))

            ' The customer chosen again in the search lists the record, and Slide Show shows its photos.
            f.txtsepat.Text = "Van"
            ClickCell(f.gridsepat, 0)
            f.Button2.PerformClick()
            Assert.Equal(pat, CInt(Assert.Single(f.gridPatPhoto.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow)).Cells(0).Value))
            ClickCell(f.gridPatPhoto, 0)
            Assert.Equal(0, TestDb.Answered(Sub() f.cmdSlide.PerformClick()))
            Assert.Equal(Directory.GetFiles(folder).OrderBy(Function(p) p), MyProject.Forms.frmSlide.Photos.OrderBy(Function(p) p))
            Assert.StartsWith("1 / 2", MyProject.Forms.frmSlide.lblPhoto.Text)
        Finally
            main.ToolStripMenuItem4.PerformClick() ' Close All: the photo screen and the slide show
            main.Hide()
            TestDb.UseCopy()
            Directory.Delete(root, True)
        End Try
    End Sub

    <Fact>
    Public Sub A_photo_imported_again_replaces_the_one_in_the_record_folder()
        Dim root As String = Nothing, db As String = Nothing, emp As Integer
        Dim pat As Integer = ServerCustomer(root, db, emp)
        Sql(db, "insert into Rxphotos (patientId, Photo_dt, Notes, photopath, doctorid) values (?, '2026-12-01 00:00:00', '', '', ?)", pat, emp)
        ' The record's folder holds a photo a.png; a new a.png is picked from elsewhere.
        Dim folder = Path.Combine(root, "images", "CGPhoto", "'" & emp & "'", "Nora Vance")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "a.png"), "old")
        Dim picked = Path.Combine(root, "a.png")
        Using b As New Bitmap(3, 3)
            b.Save(picked, Imaging.ImageFormat.Png)
        End Using
        TestDb.LogIn()
        Dim main = MyProject.Forms.Main
        Try
            main.PhotoRecordsXrayToolStripMenuItem.PerformClick()
            Dim f = MyProject.Forms.frmnewPatPhoto
            ClickCell(f.gridPatPhoto, 0)
            ' What Import does with the file picked in its dialog.
            GetType(frmnewPatPhoto).GetField("allPathPhot", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(f, picked)
            f.Display({picked})
            Assert.Equal(1, TestDb.Answered(Sub() f.cmdedit2.PerformClick()))
            Assert.Equal(File.ReadAllBytes(picked), File.ReadAllBytes(Path.Combine(folder, "a.png")))
        Finally
            main.ToolStripMenuItem4.PerformClick() ' Close All
            main.Hide()
            TestDb.UseCopy()
            Directory.Delete(root, True)
        End Try
    End Sub
End Class
