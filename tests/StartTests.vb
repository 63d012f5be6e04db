Imports System.IO
Imports DordaNix.My

''' <summary>
''' The start chain: activation (trial), the database choice, the login.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Login_as_admin_sets_the_user_and_opens_Main()
        TestDb.UseCopy()
        Dim login = MyProject.Forms.frmLogin
        login.Show()
        login.txtLoginName.Text = "admin"
        login.txtPassword.Text = "admin"
        TestDb.Answered(Sub() login.cmdLogin.PerformClick())
        Try
            Assert.NotEqual(0, DordaNix.RMadule.EmpId)
            Assert.True(DordaNix.MRights.emp_accesrigts)
            Assert.True(DordaNix.MRights.emp_All)
            Assert.NotEqual("", DordaNix.MRights.All_Doctors)
            Assert.NotEqual("", DordaNix.Doctors_Ava.allEmp)
            Assert.Equal(1, CInt(DordaNix.MainModule.User_Reminder))
            Assert.True(MyProject.Forms.Main.Visible)
            Assert.Equal("admin", MyProject.Forms.Main.tsslLoginName.Text)
            Assert.False(login.Visible)
        Finally
            MyProject.Forms.Main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Login_refuses_a_wrong_password_and_an_empty_user()
        TestDb.UseCopy()
        DordaNix.RMadule.EmpId = 0
        Dim login = MyProject.Forms.frmLogin
        login.Show()
        login.txtLoginName.Text = "admin"
        login.txtPassword.Text = "wrong"
        Assert.Equal(1, TestDb.Answered(Sub() login.cmdLogin.PerformClick()))
        login.txtLoginName.Text = ""
        login.txtPassword.Text = "admin"
        Assert.Equal(1, TestDb.Answered(Sub() login.cmdLogin.PerformClick()))
        Assert.Equal(0, DordaNix.RMadule.EmpId)
        Assert.True(login.Visible)
        login.Hide()
    End Sub

    <Fact>
    Public Sub Local_database_sets_appPath_and_opens_the_login()
        ' Main_Load tells Local from Server with this very expression.
        Dim local = AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb"
        ' Under the test host BaseDirectory lacks its closing "/", so that path names a folder
        ' beside the test's own; the shipped database is put there.
        If Not File.Exists(local) Then
            Directory.CreateDirectory(Path.GetDirectoryName(local))
            File.Copy(TestDb.UseCopy(), local)
        End If
        TestDb.UseCopy()
        Dim data = MyProject.Forms.frmDataSelect
        data.Show()
        data.rbLocal.Checked = True
        Assert.Equal(0, TestDb.Answered(Sub() data.cmdOK.PerformClick()))
        Assert.Equal(local, DordaNix.RMadule.appPath)
        Assert.Equal(DordaNix.RMadule.appPath, DordaNix.RMadule.DataPath)
        Assert.True(MyProject.Forms.frmLogin.Visible)
        Assert.False(data.Visible)
        MyProject.Forms.frmLogin.Hide()
    End Sub

    <Fact>
    Public Sub Server_database_that_does_not_open_is_refused()
        Dim copy = TestDb.UseCopy()
        Dim notDb = Path.GetTempFileName()
        File.WriteAllText(notDb, "not a database")
        Dim data = MyProject.Forms.frmDataSelect
        data.Show()
        data.rbServer.Checked = True
        data.txtServerPath.Text = notDb
        Assert.Equal(1, TestDb.Answered(Sub() data.cmdOK.PerformClick()))
        Assert.Equal(copy, DordaNix.RMadule.appPath)
        Assert.True(data.Visible)
        data.txtServerPath.Text = copy
        Assert.Equal(0, TestDb.Answered(Sub() data.cmdOK.PerformClick()))
        Assert.Equal(copy, DordaNix.RMadule.appPath)
        Assert.False(data.Visible)
        MyProject.Forms.frmLogin.Hide()
    End Sub

    <Fact>
    Public Sub Activation_with_a_serial_is_refused_and_the_copy_stays_Trial()
        Dim act = MyProject.Forms.FrmActivation
        act.Show()
        Assert.Equal(DordaNix.MoSch.Version_Type.Trial, DordaNix.MoSch.MyVersion)
        Assert.True(act.GroupBox3.Visible)
        act.TxtNewSerial.Text = "ABCD-1234-EFGH-5678"
        Assert.Equal(1, TestDb.Answered(Sub() act.Button1.PerformClick()))
        Assert.Equal(DordaNix.MoSch.Version_Type.Trial, DordaNix.MoSch.MyVersion)
        Assert.True(DordaNix.MoSch.ISTrial)
        Assert.True(act.Visible)
        act.Button3.PerformClick()
        Assert.True(MyProject.Forms.frmDataSelect.Visible)
        MyProject.Forms.frmDataSelect.Hide()
    End Sub
End Class
