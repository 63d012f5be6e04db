Imports System.IO
Imports System.Reflection
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' The start chain: activation (trial), the database choice, the login.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' Runs act, typing the answers in turn into each input box it asks and answering OK to each
    ''' message box; returns the input boxes' prompts and the messages' texts in order.
    ''' </summary>
    Private Shared Function Typing(ByVal answers As String(), ByVal act As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim typed As Integer = 0
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If seen.Contains(f) OrElse Not f.Visible Then Continue For
                                   If f.GetType().Name = "MessageBoxForm" Then
                                       shown.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                   ElseIf f.GetType() Is GetType(Form) Then
                                       shown.Add(f.Controls.OfType(Of Label)().First().Text)
                                       f.Controls.OfType(Of TextBox)().First().Text = answers(typed)
                                       typed += 1
                                   Else
                                       Continue For
                                   End If
                                   seen.Add(f)
                                   f.DialogResult = DialogResult.OK
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return shown
    End Function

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

    <Fact>
    Public Sub Forget_Password_question_is_set_at_login_and_then_shows_the_password_for_its_answer()
        Dim db = TestDb.UseCopy()
        Sql(db, "update SRight set ActiveForget=1 where Right_id=1")
        Dim login = MyProject.Forms.frmLogin
        Dim forgot As Action = Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(login.lnkForget, {New LinkLabelLinkClickedEventArgs(login.lnkForget.Links(0))})
        login.Show()
        login.txtLoginName.Text = "admin"
        login.txtPassword.Text = "admin"
        Try
            Dim asked = Typing({"2", "Rex"}, Sub() login.cmdLogin.PerformClick())
            Assert.Equal(2, asked.Count)
            Assert.Contains("2. What is the name of your first pet?", asked(0))
            Assert.Equal("What is the name of your first pet?", asked(1))
            Assert.Equal("1|1|Rex", Sql(db, "select Q_Active || '|' || FQ || '|' || FA from SRight where Right_id=1"))
            Assert.True(MyProject.Forms.Main.Visible)
            MyProject.Forms.Main.Hide()

            login.Show()
            Assert.Equal({"What is the name of your first pet?", "Wrong Answer"}, Typing({"Fido"}, forgot))
            Assert.Equal({"What is the name of your first pet?", "Your Password is : admin"}, Typing({"rex"}, forgot))
            ' The question is asked once: the next login goes straight to Main.
            Assert.Empty(Typing({}, Sub() login.cmdLogin.PerformClick()))
            Assert.True(MyProject.Forms.Main.Visible)
        Finally
            MyProject.Forms.Main.Hide()
        End Try
    End Sub
End Class
