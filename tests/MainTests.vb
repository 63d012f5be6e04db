Imports System.IO
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' Main's menu items, toolbar toggles and window arrangements, as Main joins them.
''' </summary>
Public Class MainTests

    Private Shared Function LoggedInMain() As DordaNix.Main
        TestDb.UseCopy()
        TestDb.LogIn()
        Dim main = MyProject.Forms.Main
        TestDb.Answered(Sub() main.ToolStripMenuItem4.PerformClick())
        Return main
    End Function

    Private Shared Sub LogInAs(ByVal user As String)
        Dim login = MyProject.Forms.frmLogin
        login.Show()
        login.txtLoginName.Text = user
        login.txtPassword.Text = "admin"
        TestDb.Answered(Sub() login.cmdLogin.PerformClick())
    End Sub

    <Fact>
    Public Sub View_items_hide_and_show_the_toolbar_and_status_bar_and_keep_both_copies_in_step()
        Dim main = LoggedInMain()
        Try
            main.ToolBarToolStripMenuItem.PerformClick()
            Assert.False(main.ToolStrip.Visible)
            Assert.False(main.ToolbarToolStripMenuItem1.Checked)
            main.ToolbarToolStripMenuItem1.PerformClick()
            Assert.True(main.ToolStrip.Visible)
            Assert.True(main.ToolBarToolStripMenuItem.Checked)
            main.StatusBarToolStripMenuItem1.PerformClick()
            Assert.False(main.StatusStrip.Visible)
            Assert.False(main.StatusBarToolStripMenuItem.Checked)
            main.StatusBarToolStripMenuItem.PerformClick()
            Assert.True(main.StatusStrip.Visible)
        Finally
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Each_menu_shortcut_key_runs_one_item_only()
        Dim main = MyProject.Forms.Main
        Dim used As New List(Of Keys)
        Dim walk As Action(Of ToolStripItemCollection) = Nothing
        walk = Sub(items)
                   For Each item In items.OfType(Of ToolStripMenuItem)()
                       If item.ShortcutKeys <> Keys.None Then used.Add(item.ShortcutKeys)
                       walk(item.DropDownItems)
                   Next
               End Sub
        walk(main.MenuStrip.Items)
        walk(main.ContextMenuStrip1.Items)
        Assert.Empty(used.GroupBy(Function(k) k).Where(Function(g) g.Count() > 1).Select(Function(g) g.Key.ToString()))
    End Sub

    <Fact>
    Public Sub Windows_menu_tiles_the_open_windows_and_Close_All_closes_them()
        Dim main = LoggedInMain()
        Try
            TestDb.Answered(Sub() main.PatientFileToolStripMenuItem.PerformClick())
            TestDb.Answered(Sub() main.ToolStripButton5.PerformClick())
            Assert.Equal(2, main.MdiChildren.Length)
            main.TileVerticalToolStripMenuItem.PerformClick()
            Dim a = main.MdiChildren(0), b = main.MdiChildren(1)
            Assert.Equal(a.Top, b.Top)
            Assert.NotEqual(a.Left, b.Left)
            main.TileHorizontalToolStripMenuItem.PerformClick()
            Assert.Equal(a.Left, b.Left)
            Assert.NotEqual(a.Top, b.Top)
            main.ToolStripMenuItem4.PerformClick()
            Assert.Empty(main.MdiChildren)
        Finally
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Main_menu_copies_open_their_screens_inside_Main()
        Dim main = LoggedInMain()
        Dim items As New Dictionary(Of ToolStripMenuItem, String) From {
            {main.PharmacyCategoryToolStripMenuItem, "frmPharmacyCat"}, {main.PurchaseToolStripMenuItem, "frmPurchases"},
            {main.ProductsToolStripMenuItem, "frmProducts"}, {main.ReturnsToolStripMenuItem, "FrmReturns"},
            {main.ProfitLossToolStripMenuItem, "FrmProfit"}, {main.EventsToolStripMenuItem, "FrmEvents"},
            {main.BToolStripMenuItem, "frmBackup"}, {main.RestoreDataBaseToolStripMenuItem, "frmRestore"},
            {main.GeniticToolStripMenuItem, "frmGenetic"}}
        Try
            For Each item In items
                TestDb.Answered(Sub() item.Key.PerformClick())
                Assert.Contains(main.MdiChildren, Function(f) f.Name = item.Value AndAlso f.Visible)
            Next
        Finally
            TestDb.Answered(Sub() main.ToolStripMenuItem4.PerformClick())
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Options_opens_inside_Main_and_its_save_tells_Local_from_Server_and_keeps_the_re_select_answer()
        Dim main = LoggedInMain()
        Try
            TestDb.Answered(Sub() main.OptionToolStripMenuItem.PerformClick())
            Dim options = MyProject.Forms.frmOption
            Assert.True(options.Visible)
            Assert.Same(main, options.MdiParent)
            options.rbyes.Checked = True
            TestDb.Answered(Sub() options.cmdSave.PerformClick())
            Assert.EndsWith("DataBase Location:Server", main.StatusStrip.Items("DatabaseLocation").Text)
            Assert.Equal("1", CStr(TestDb.Scalar("select setting_value from settings where settingId=4")))

            ' The shipped database beside the program counts as Local.
            Dim local = AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb"
            If Not File.Exists(local) Then
                Directory.CreateDirectory(Path.GetDirectoryName(local))
                File.Copy(DordaNix.RMadule.appPath, local)
            End If
            DordaNix.RMadule.appPath = local
            TestDb.Answered(Sub() main.OptionToolStripMenuItem.PerformClick())
            TestDb.Answered(Sub() MyProject.Forms.frmOption.cmdSave.PerformClick())
            Assert.EndsWith("DataBase Location:Local", main.StatusStrip.Items("DatabaseLocation").Text)
        Finally
            TestDb.Answered(Sub() main.ToolStripMenuItem4.PerformClick())
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub A_login_opens_only_the_screens_its_rights_allow_and_the_next_login_its_own()
        Dim db = TestDb.UseCopy()
        ' A second login with the administrator's password and no per-screen right but Reminder.
        Sql(db, "insert into Rights (empId, emp_login, emp_password, All_Doctors, emp_Reminder) select empId, 'clerk', emp_password, All_Doctors, 1 from Rights where rightsId=1")
        Dim main = MyProject.Forms.Main
        Try
            LogInAs("clerk")
            TestDb.Answered(Sub() main.ToolStripMenuItem4.PerformClick())
            TestDb.Answered(Sub() main.DoctorStaffToolStripMenuItem.PerformClick())
            TestDb.Answered(Sub() main.PatientFileToolStripMenuItem1.PerformClick())
            Assert.Empty(main.MdiChildren)
            Assert.False(main.DoctorsStuffToolStripMenuItem.Enabled)
            Assert.False(main.ToolStripButton1.Enabled)
            Assert.False(main.PicPat.Enabled)
            Assert.True(main.ReminderToolStripMenuItem.Enabled)
            main.Hide()

            LogInAs("admin")
            Assert.True(main.ToolStripButton1.Enabled)
            Assert.True(main.PicPat.Enabled)
            TestDb.Answered(Sub() main.DoctorStaffToolStripMenuItem.PerformClick())
            Assert.Contains(main.MdiChildren, Function(f) f.Name = "frmDoctorStuff" AndAlso f.Visible)
        Finally
            TestDb.Answered(Sub() main.ToolStripMenuItem4.PerformClick())
            main.Hide()
        End Try
    End Sub

    <Fact>
    Public Sub Status_bar_names_the_database_of_each_login()
        ' The shipped database beside the program counts as Local.
        Dim local = AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb"
        If Not File.Exists(local) Then
            Directory.CreateDirectory(Path.GetDirectoryName(local))
            File.Copy(TestDb.UseCopy(), local)
        End If
        Dim server = TestDb.UseCopy()
        Dim main = MyProject.Forms.Main
        Try
            LogInAs("admin")
            Assert.EndsWith("DataBase Location:Server", main.StatusStrip.Items("DatabaseLocation").Text)
            TestDb.Answered(Sub() main.LogOffToolStripMenuItem.PerformClick())
            Dim data = MyProject.Forms.frmDataSelect
            data.rbLocal.Checked = True
            TestDb.Answered(Sub() data.cmdOK.PerformClick())
            LogInAs("admin")
            Assert.EndsWith("DataBase Location:Local", main.StatusStrip.Items("DatabaseLocation").Text)
            TestDb.Answered(Sub() main.LogOffToolStripMenuItem.PerformClick())
            data = MyProject.Forms.frmDataSelect
            data.rbServer.Checked = True
            data.txtServerPath.Text = server
            TestDb.Answered(Sub() data.cmdOK.PerformClick())
            LogInAs("admin")
            Assert.Equal(server, DordaNix.RMadule.appPath)
            Assert.EndsWith("DataBase Location:Server", main.StatusStrip.Items("DatabaseLocation").Text)
        Finally
            TestDb.Answered(Sub() main.ToolStripMenuItem4.PerformClick())
            main.Hide()
        End Try
    End Sub
End Class
