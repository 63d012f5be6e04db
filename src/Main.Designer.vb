Partial Class Main
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogOffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MastersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClinicDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TrearmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoctorsStuffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsurancesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsurancesPriceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SupplierToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferralToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpencesCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.PharmacyCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiseaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpecilityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeniticToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.AccessRightsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientMedicalRecordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientPrescriptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppontementsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailyAppointmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FollowUpCallsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvocesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpensesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpensesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PharmacyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DispenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReturnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfitLossToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReminderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnScreenKeyBaordToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculaterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotepadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.RegisterProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegisterNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersionsComparisonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.tsslLoginName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.DatabaseLocation = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.PicPatMain = New System.Windows.Forms.PictureBox()
        Me.PicAppMain = New System.Windows.Forms.PictureBox()
        Me.PicInvoice = New System.Windows.Forms.PictureBox()
        Me.PicExpenses = New System.Windows.Forms.PictureBox()
        Me.PicProfit = New System.Windows.Forms.PictureBox()
        Me.PicPharmMain = New System.Windows.Forms.PictureBox()
        Me.PicPur = New System.Windows.Forms.PictureBox()
        Me.PicRet = New System.Windows.Forms.PictureBox()
        Me.PicApp = New System.Windows.Forms.PictureBox()
        Me.PicEvent = New System.Windows.Forms.PictureBox()
        Me.PicFollow = New System.Windows.Forms.PictureBox()
        Me.PicPat = New System.Windows.Forms.PictureBox()
        Me.PicPres = New System.Windows.Forms.PictureBox()
        Me.PicMid = New System.Windows.Forms.PictureBox()
        Me.PicPhoto = New System.Windows.Forms.PictureBox()
        Me.PicReminder = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.CutToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CopyToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PasteToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.NewToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PrintToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Reminder = New System.Windows.Forms.Timer(Me.components)
        Me.PN = New PopupNotifier()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SystemTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogOffToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.MastersToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClinicDataToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TreatmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DoctorStaffToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsurancesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProvidersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SuppliersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReferralsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExpenseCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProductCategoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.DiseasesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpecialitiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeniticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.AccessRightsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientsToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientMedicalRecordToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PatientPrescriptionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PhotoRecordsXrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AppointmentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DailyAppointmentsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FollowUpCallsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.EventsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoicesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpensesToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpensesToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PharmacyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PurchaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DispenseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReturnsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProfitLossToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReminderToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.BackUpDataBaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDataBaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnScreenKeybaordToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CalculaterToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NotepadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.RefreshToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolbarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PnlPharmacy = New System.Windows.Forms.Panel()
        Me.PnlApp = New System.Windows.Forms.Panel()
        Me.PnlPat = New System.Windows.Forms.Panel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Lfree = New System.Windows.Forms.Label()
        Me.CheckForUpdateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MySerialToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        CType(Me.PicPatMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicAppMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicInvoice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicExpenses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPharmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicRet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicApp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicEvent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicFollow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPres, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicMid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicPhoto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicReminder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlPharmacy.SuspendLayout()
        Me.PnlApp.SuspendLayout()
        Me.PnlPat.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.MastersToolStripMenuItem, Me.PatientsToolStripMenuItem, Me.AppontementsToolStripMenuItem, Me.InvocesToolStripMenuItem, Me.ExpensesToolStripMenuItem, Me.PharmacyToolStripMenuItem, Me.ProfitLossToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolsToolStripMenuItem, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1026, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogOffToolStripMenuItem, Me.ToolStripSeparator10, Me.ViewMenu, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(79, 20)
        Me.FileMenu.Text = "&System Task"
        '
        'LogOffToolStripMenuItem
        '
        Me.LogOffToolStripMenuItem.Name = "LogOffToolStripMenuItem"
        Me.LogOffToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.LogOffToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.LogOffToolStripMenuItem.Text = "LogOff"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(141, 6)
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.ToolStripMenuItem25})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(144, 22)
        Me.ViewMenu.Text = "&View"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Checked = True
        Me.ToolStripMenuItem25.CheckOnClick = True
        Me.ToolStripMenuItem25.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(162, 22)
        Me.ToolStripMenuItem25.Text = "&Quik Links"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(141, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'MastersToolStripMenuItem
        '
        Me.MastersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClinicDataToolStripMenuItem, Me.ToolStripMenuItem9, Me.TrearmentsToolStripMenuItem, Me.DoctorsStuffToolStripMenuItem, Me.ToolStripMenuItem10, Me.InsurancesToolStripMenuItem, Me.InsurancesPriceToolStripMenuItem, Me.SupplierToolStripMenuItem, Me.ReferralToolStripMenuItem, Me.ToolStripMenuItem11, Me.ExpencesCategoryToolStripMenuItem, Me.ToolStripMenuItem12, Me.PharmacyCategoryToolStripMenuItem, Me.ProductsToolStripMenuItem, Me.ToolStripMenuItem13, Me.DiseaseToolStripMenuItem, Me.SpecilityToolStripMenuItem, Me.GeniticToolStripMenuItem, Me.ToolStripMenuItem15, Me.AccessRightsToolStripMenuItem})
        Me.MastersToolStripMenuItem.Name = "MastersToolStripMenuItem"
        Me.MastersToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.MastersToolStripMenuItem.Text = "&Masters"
        '
        'ClinicDataToolStripMenuItem
        '
        Me.ClinicDataToolStripMenuItem.Name = "ClinicDataToolStripMenuItem"
        Me.ClinicDataToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.ClinicDataToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ClinicDataToolStripMenuItem.Text = "&Company Data"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(200, 6)
        '
        'TrearmentsToolStripMenuItem
        '
        Me.TrearmentsToolStripMenuItem.Name = "TrearmentsToolStripMenuItem"
        Me.TrearmentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.TrearmentsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.TrearmentsToolStripMenuItem.Text = "Cha&rges"
        '
        'DoctorsStuffToolStripMenuItem
        '
        Me.DoctorsStuffToolStripMenuItem.Name = "DoctorsStuffToolStripMenuItem"
        Me.DoctorsStuffToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.DoctorsStuffToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DoctorsStuffToolStripMenuItem.Text = "&Employees && Staff"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(200, 6)
        '
        'InsurancesToolStripMenuItem
        '
        Me.InsurancesToolStripMenuItem.Name = "InsurancesToolStripMenuItem"
        Me.InsurancesToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.InsurancesToolStripMenuItem.Text = "&Insurances"
        Me.InsurancesToolStripMenuItem.Visible = False
        '
        'InsurancesPriceToolStripMenuItem
        '
        Me.InsurancesPriceToolStripMenuItem.Name = "InsurancesPriceToolStripMenuItem"
        Me.InsurancesPriceToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.InsurancesPriceToolStripMenuItem.Text = "Pro&viders"
        Me.InsurancesPriceToolStripMenuItem.Visible = False
        '
        'SupplierToolStripMenuItem
        '
        Me.SupplierToolStripMenuItem.Name = "SupplierToolStripMenuItem"
        Me.SupplierToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.SupplierToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.SupplierToolStripMenuItem.Text = "Su&ppliers"
        '
        'ReferralToolStripMenuItem
        '
        Me.ReferralToolStripMenuItem.Name = "ReferralToolStripMenuItem"
        Me.ReferralToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.ReferralToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ReferralToolStripMenuItem.Text = "Sales Leads"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(200, 6)
        '
        'ExpencesCategoryToolStripMenuItem
        '
        Me.ExpencesCategoryToolStripMenuItem.Name = "ExpencesCategoryToolStripMenuItem"
        Me.ExpencesCategoryToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ExpencesCategoryToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ExpencesCategoryToolStripMenuItem.Text = "&Expense Category"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(200, 6)
        '
        'PharmacyCategoryToolStripMenuItem
        '
        Me.PharmacyCategoryToolStripMenuItem.Name = "PharmacyCategoryToolStripMenuItem"
        Me.PharmacyCategoryToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.PharmacyCategoryToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.PharmacyCategoryToolStripMenuItem.Text = "Prod&uct Category"
        '
        'ProductsToolStripMenuItem
        '
        Me.ProductsToolStripMenuItem.Name = "ProductsToolStripMenuItem"
        Me.ProductsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ProductsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.ProductsToolStripMenuItem.Text = "&Products"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(200, 6)
        '
        'DiseaseToolStripMenuItem
        '
        Me.DiseaseToolStripMenuItem.Name = "DiseaseToolStripMenuItem"
        Me.DiseaseToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.DiseaseToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.DiseaseToolStripMenuItem.Text = "&Business Fields"
        '
        'SpecilityToolStripMenuItem
        '
        Me.SpecilityToolStripMenuItem.Name = "SpecilityToolStripMenuItem"
        Me.SpecilityToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SpecilityToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.SpecilityToolStripMenuItem.Text = "Departments"
        '
        'GeniticToolStripMenuItem
        '
        Me.GeniticToolStripMenuItem.Name = "GeniticToolStripMenuItem"
        Me.GeniticToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.GeniticToolStripMenuItem.Text = "Ethnic"
        Me.GeniticToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(200, 6)
        '
        'AccessRightsToolStripMenuItem
        '
        Me.AccessRightsToolStripMenuItem.Name = "AccessRightsToolStripMenuItem"
        Me.AccessRightsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.AccessRightsToolStripMenuItem.Size = New System.Drawing.Size(203, 22)
        Me.AccessRightsToolStripMenuItem.Text = "Access Rig&hts"
        '
        'PatientsToolStripMenuItem
        '
        Me.PatientsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PatientFileToolStripMenuItem, Me.PatientMedicalRecordToolStripMenuItem, Me.PatientPrescriptionToolStripMenuItem, Me.PatientsToolStripMenuItem1})
        Me.PatientsToolStripMenuItem.Name = "PatientsToolStripMenuItem"
        Me.PatientsToolStripMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.PatientsToolStripMenuItem.Text = "&Customers"
        '
        'PatientFileToolStripMenuItem
        '
        Me.PatientFileToolStripMenuItem.Name = "PatientFileToolStripMenuItem"
        Me.PatientFileToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.PatientFileToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PatientFileToolStripMenuItem.Text = "Customer &File"
        '
        'PatientMedicalRecordToolStripMenuItem
        '
        Me.PatientMedicalRecordToolStripMenuItem.Name = "PatientMedicalRecordToolStripMenuItem"
        Me.PatientMedicalRecordToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PatientMedicalRecordToolStripMenuItem.Text = "Patient &Medical Record"
        Me.PatientMedicalRecordToolStripMenuItem.Visible = False
        '
        'PatientPrescriptionToolStripMenuItem
        '
        Me.PatientPrescriptionToolStripMenuItem.Name = "PatientPrescriptionToolStripMenuItem"
        Me.PatientPrescriptionToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PatientPrescriptionToolStripMenuItem.Text = "Patient &Prescription"
        Me.PatientPrescriptionToolStripMenuItem.Visible = False
        '
        'PatientsToolStripMenuItem1
        '
        Me.PatientsToolStripMenuItem1.Name = "PatientsToolStripMenuItem1"
        Me.PatientsToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.PatientsToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.PatientsToolStripMenuItem1.Text = "Photo &Records"
        '
        'AppontementsToolStripMenuItem
        '
        Me.AppontementsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DailyAppointmentsToolStripMenuItem, Me.FollowUpCallsToolStripMenuItem, Me.EventsToolStripMenuItem})
        Me.AppontementsToolStripMenuItem.Name = "AppontementsToolStripMenuItem"
        Me.AppontementsToolStripMenuItem.Size = New System.Drawing.Size(85, 20)
        Me.AppontementsToolStripMenuItem.Text = "&Appointments"
        '
        'DailyAppointmentsToolStripMenuItem
        '
        Me.DailyAppointmentsToolStripMenuItem.Name = "DailyAppointmentsToolStripMenuItem"
        Me.DailyAppointmentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.DailyAppointmentsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.DailyAppointmentsToolStripMenuItem.Text = "Daily &Appointments"
        '
        'FollowUpCallsToolStripMenuItem
        '
        Me.FollowUpCallsToolStripMenuItem.Name = "FollowUpCallsToolStripMenuItem"
        Me.FollowUpCallsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.FollowUpCallsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.FollowUpCallsToolStripMenuItem.Text = "&Follow up Calls"
        '
        'EventsToolStripMenuItem
        '
        Me.EventsToolStripMenuItem.Name = "EventsToolStripMenuItem"
        Me.EventsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.EventsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.EventsToolStripMenuItem.Text = "E&vents"
        '
        'InvocesToolStripMenuItem
        '
        Me.InvocesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvoicesToolStripMenuItem1})
        Me.InvocesToolStripMenuItem.Name = "InvocesToolStripMenuItem"
        Me.InvocesToolStripMenuItem.Size = New System.Drawing.Size(59, 20)
        Me.InvocesToolStripMenuItem.Text = "&Invoices"
        '
        'InvoicesToolStripMenuItem1
        '
        Me.InvoicesToolStripMenuItem1.Name = "InvoicesToolStripMenuItem1"
        Me.InvoicesToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.InvoicesToolStripMenuItem1.Size = New System.Drawing.Size(133, 22)
        Me.InvoicesToolStripMenuItem1.Text = "&Invoices"
        '
        'ExpensesToolStripMenuItem
        '
        Me.ExpensesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpensesToolStripMenuItem1})
        Me.ExpensesToolStripMenuItem.Name = "ExpensesToolStripMenuItem"
        Me.ExpensesToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ExpensesToolStripMenuItem.Text = "&Expenses"
        '
        'ExpensesToolStripMenuItem1
        '
        Me.ExpensesToolStripMenuItem1.Name = "ExpensesToolStripMenuItem1"
        Me.ExpensesToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.ExpensesToolStripMenuItem1.Size = New System.Drawing.Size(139, 22)
        Me.ExpensesToolStripMenuItem1.Text = "&Expenses"
        '
        'PharmacyToolStripMenuItem
        '
        Me.PharmacyToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseToolStripMenuItem, Me.DispenseToolStripMenuItem, Me.ToolStripMenuItem8, Me.ReturnsToolStripMenuItem})
        Me.PharmacyToolStripMenuItem.Name = "PharmacyToolStripMenuItem"
        Me.PharmacyToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.PharmacyToolStripMenuItem.Text = "&Inventory"
        '
        'PurchaseToolStripMenuItem
        '
        Me.PurchaseToolStripMenuItem.Name = "PurchaseToolStripMenuItem"
        Me.PurchaseToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.PurchaseToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PurchaseToolStripMenuItem.Text = "&Purchase Orders"
        '
        'DispenseToolStripMenuItem
        '
        Me.DispenseToolStripMenuItem.Name = "DispenseToolStripMenuItem"
        Me.DispenseToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DispenseToolStripMenuItem.Text = "&Sales Orders"
        Me.DispenseToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(176, 6)
        '
        'ReturnsToolStripMenuItem
        '
        Me.ReturnsToolStripMenuItem.Name = "ReturnsToolStripMenuItem"
        Me.ReturnsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.ReturnsToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ReturnsToolStripMenuItem.Text = "&Returns"
        '
        'ProfitLossToolStripMenuItem
        '
        Me.ProfitLossToolStripMenuItem.Name = "ProfitLossToolStripMenuItem"
        Me.ProfitLossToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.ProfitLossToolStripMenuItem.Text = "Profit && Loss"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(62, 20)
        Me.ToolStripMenuItem3.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem4.Text = "C&lose All"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReminderToolStripMenuItem, Me.OptionToolStripMenuItem, Me.ToolStripSeparator1, Me.BToolStripMenuItem, Me.RestoreDataBaseToolStripMenuItem, Me.ToolStripMenuItem2, Me.OnScreenKeyBaordToolStripMenuItem, Me.CalculaterToolStripMenuItem, Me.NotepadToolStripMenuItem, Me.RefreshToolStripMenuItem, Me.ToolStripSeparator9, Me.RegisterProductToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'ReminderToolStripMenuItem
        '
        Me.ReminderToolStripMenuItem.Name = "ReminderToolStripMenuItem"
        Me.ReminderToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ReminderToolStripMenuItem.Text = "Reminders"
        '
        'OptionToolStripMenuItem
        '
        Me.OptionToolStripMenuItem.Name = "OptionToolStripMenuItem"
        Me.OptionToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.OptionToolStripMenuItem.Text = "Options"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(171, 6)
        '
        'BToolStripMenuItem
        '
        Me.BToolStripMenuItem.Name = "BToolStripMenuItem"
        Me.BToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.BToolStripMenuItem.Text = "BackUp DataBase"
        '
        'RestoreDataBaseToolStripMenuItem
        '
        Me.RestoreDataBaseToolStripMenuItem.Name = "RestoreDataBaseToolStripMenuItem"
        Me.RestoreDataBaseToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.RestoreDataBaseToolStripMenuItem.Text = "Restore DataBase"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 6)
        '
        'OnScreenKeyBaordToolStripMenuItem
        '
        Me.OnScreenKeyBaordToolStripMenuItem.Name = "OnScreenKeyBaordToolStripMenuItem"
        Me.OnScreenKeyBaordToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.OnScreenKeyBaordToolStripMenuItem.Text = "On-Screen Keybaord"
        '
        'CalculaterToolStripMenuItem
        '
        Me.CalculaterToolStripMenuItem.Name = "CalculaterToolStripMenuItem"
        Me.CalculaterToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CalculaterToolStripMenuItem.Text = "Calculater"
        '
        'NotepadToolStripMenuItem
        '
        Me.NotepadToolStripMenuItem.Name = "NotepadToolStripMenuItem"
        Me.NotepadToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NotepadToolStripMenuItem.Text = "Notepad"
        '
        'RefreshToolStripMenuItem
        '
        Me.RefreshToolStripMenuItem.Name = "RefreshToolStripMenuItem"
        Me.RefreshToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.RefreshToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.RefreshToolStripMenuItem.Text = "&Refresh"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(171, 6)
        '
        'RegisterProductToolStripMenuItem
        '
        Me.RegisterProductToolStripMenuItem.Name = "RegisterProductToolStripMenuItem"
        Me.RegisterProductToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.RegisterProductToolStripMenuItem.Text = "Register Product"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.HelpToolStripMenuItem, Me.RegisterNowToolStripMenuItem, Me.VersionsComparisonToolStripMenuItem, Me.CheckForUpdateToolStripMenuItem, Me.MySerialToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(40, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'RegisterNowToolStripMenuItem
        '
        Me.RegisterNowToolStripMenuItem.Name = "RegisterNowToolStripMenuItem"
        Me.RegisterNowToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.RegisterNowToolStripMenuItem.Text = "Online Help "
        '
        'VersionsComparisonToolStripMenuItem
        '
        Me.VersionsComparisonToolStripMenuItem.Name = "VersionsComparisonToolStripMenuItem"
        Me.VersionsComparisonToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.VersionsComparisonToolStripMenuItem.Text = "Support"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslLoginName, Me.DatabaseLocation, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel1})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 722)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Padding = New System.Windows.Forms.Padding(1, 0, 3, 0)
        Me.StatusStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip.Size = New System.Drawing.Size(1026, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'tsslLoginName
        '
        Me.tsslLoginName.Name = "tsslLoginName"
        Me.tsslLoginName.Size = New System.Drawing.Size(59, 17)
        Me.tsslLoginName.Text = "LoginName"
        Me.tsslLoginName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DatabaseLocation
        '
        Me.DatabaseLocation.Name = "DatabaseLocation"
        Me.DatabaseLocation.Size = New System.Drawing.Size(96, 17)
        Me.DatabaseLocation.Text = "Database Location"
        Me.DatabaseLocation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(30, 17)
        Me.ToolStripStatusLabel2.Text = "Date"
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel2.Visible = False
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.DarkGreen
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel1.Text = "Now"
        Me.ToolStripStatusLabel1.Visible = False
        '
        'PicPatMain
        '
        Me.PicPatMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPatMain.Image = My.Resources.Resources._21
        Me.PicPatMain.Location = New System.Drawing.Point(2, 20)
        Me.PicPatMain.Margin = New System.Windows.Forms.Padding(2)
        Me.PicPatMain.Name = "PicPatMain"
        Me.PicPatMain.Size = New System.Drawing.Size(64, 64)
        Me.PicPatMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicPatMain.TabIndex = 9
        Me.PicPatMain.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicPatMain, "Customers")
        '
        'PicAppMain
        '
        Me.PicAppMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicAppMain.Image = My.Resources.Resources._25
        Me.PicAppMain.Location = New System.Drawing.Point(2, 89)
        Me.PicAppMain.Margin = New System.Windows.Forms.Padding(2)
        Me.PicAppMain.Name = "PicAppMain"
        Me.PicAppMain.Size = New System.Drawing.Size(64, 64)
        Me.PicAppMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicAppMain.TabIndex = 14
        Me.PicAppMain.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicAppMain, "Appointments")
        '
        'PicInvoice
        '
        Me.PicInvoice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicInvoice.Image = My.Resources.Resources._28
        Me.PicInvoice.Location = New System.Drawing.Point(2, 159)
        Me.PicInvoice.Margin = New System.Windows.Forms.Padding(2)
        Me.PicInvoice.Name = "PicInvoice"
        Me.PicInvoice.Size = New System.Drawing.Size(64, 64)
        Me.PicInvoice.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicInvoice.TabIndex = 16
        Me.PicInvoice.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicInvoice, "Invoices")
        '
        'PicExpenses
        '
        Me.PicExpenses.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicExpenses.Image = My.Resources.Resources._29
        Me.PicExpenses.Location = New System.Drawing.Point(2, 227)
        Me.PicExpenses.Margin = New System.Windows.Forms.Padding(2)
        Me.PicExpenses.Name = "PicExpenses"
        Me.PicExpenses.Size = New System.Drawing.Size(64, 64)
        Me.PicExpenses.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicExpenses.TabIndex = 17
        Me.PicExpenses.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicExpenses, "Expense")
        '
        'PicProfit
        '
        Me.PicProfit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicProfit.Image = My.Resources.Resources._24
        Me.PicProfit.Location = New System.Drawing.Point(2, 363)
        Me.PicProfit.Margin = New System.Windows.Forms.Padding(2)
        Me.PicProfit.Name = "PicProfit"
        Me.PicProfit.Size = New System.Drawing.Size(64, 64)
        Me.PicProfit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicProfit.TabIndex = 18
        Me.PicProfit.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicProfit, "Profit & Loss")
        '
        'PicPharmMain
        '
        Me.PicPharmMain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPharmMain.Image = My.Resources.Resources.Inventory
        Me.PicPharmMain.Location = New System.Drawing.Point(2, 295)
        Me.PicPharmMain.Margin = New System.Windows.Forms.Padding(2)
        Me.PicPharmMain.Name = "PicPharmMain"
        Me.PicPharmMain.Size = New System.Drawing.Size(64, 64)
        Me.PicPharmMain.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicPharmMain.TabIndex = 19
        Me.PicPharmMain.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicPharmMain, "Inventory")
        '
        'PicPur
        '
        Me.PicPur.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPur.Image = My.Resources.Resources._30
        Me.PicPur.Location = New System.Drawing.Point(69, 3)
        Me.PicPur.Margin = New System.Windows.Forms.Padding(2)
        Me.PicPur.Name = "PicPur"
        Me.PicPur.Size = New System.Drawing.Size(64, 64)
        Me.PicPur.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicPur.TabIndex = 19
        Me.PicPur.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicPur, "Purchase Orders")
        '
        'PicRet
        '
        Me.PicRet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicRet.Image = My.Resources.Resources._321
        Me.PicRet.Location = New System.Drawing.Point(2, 3)
        Me.PicRet.Margin = New System.Windows.Forms.Padding(2)
        Me.PicRet.Name = "PicRet"
        Me.PicRet.Size = New System.Drawing.Size(64, 64)
        Me.PicRet.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicRet.TabIndex = 16
        Me.PicRet.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicRet, "Returns")
        '
        'PicApp
        '
        Me.PicApp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicApp.Image = My.Resources.Resources._25
        Me.PicApp.Location = New System.Drawing.Point(138, 2)
        Me.PicApp.Margin = New System.Windows.Forms.Padding(2)
        Me.PicApp.Name = "PicApp"
        Me.PicApp.Size = New System.Drawing.Size(64, 64)
        Me.PicApp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicApp.TabIndex = 19
        Me.PicApp.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicApp, "Daily Appointments")
        '
        'PicEvent
        '
        Me.PicEvent.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicEvent.Image = My.Resources.Resources._27
        Me.PicEvent.Location = New System.Drawing.Point(3, 2)
        Me.PicEvent.Margin = New System.Windows.Forms.Padding(2)
        Me.PicEvent.Name = "PicEvent"
        Me.PicEvent.Size = New System.Drawing.Size(64, 64)
        Me.PicEvent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicEvent.TabIndex = 16
        Me.PicEvent.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicEvent, "Events")
        '
        'PicFollow
        '
        Me.PicFollow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicFollow.Image = My.Resources.Resources._26
        Me.PicFollow.Location = New System.Drawing.Point(70, 2)
        Me.PicFollow.Margin = New System.Windows.Forms.Padding(2)
        Me.PicFollow.Name = "PicFollow"
        Me.PicFollow.Size = New System.Drawing.Size(64, 64)
        Me.PicFollow.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicFollow.TabIndex = 14
        Me.PicFollow.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicFollow, "Follow Up Calls")
        '
        'PicPat
        '
        Me.PicPat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPat.Image = My.Resources.Resources._21
        Me.PicPat.Location = New System.Drawing.Point(70, 2)
        Me.PicPat.Margin = New System.Windows.Forms.Padding(2)
        Me.PicPat.Name = "PicPat"
        Me.PicPat.Size = New System.Drawing.Size(64, 64)
        Me.PicPat.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicPat.TabIndex = 19
        Me.PicPat.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicPat, "Customer File")
        '
        'PicPres
        '
        Me.PicPres.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPres.Image = My.Resources.Resources._23
        Me.PicPres.Location = New System.Drawing.Point(72, 2)
        Me.PicPres.Margin = New System.Windows.Forms.Padding(2)
        Me.PicPres.Name = "PicPres"
        Me.PicPres.Size = New System.Drawing.Size(64, 64)
        Me.PicPres.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicPres.TabIndex = 16
        Me.PicPres.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicPres, "Patient Prescription")
        Me.PicPres.Visible = False
        '
        'PicMid
        '
        Me.PicMid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicMid.Image = My.Resources.Resources._22
        Me.PicMid.Location = New System.Drawing.Point(140, 2)
        Me.PicMid.Margin = New System.Windows.Forms.Padding(2)
        Me.PicMid.Name = "PicMid"
        Me.PicMid.Size = New System.Drawing.Size(64, 64)
        Me.PicMid.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicMid.TabIndex = 14
        Me.PicMid.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicMid, "Patient Medical Record")
        Me.PicMid.Visible = False
        '
        'PicPhoto
        '
        Me.PicPhoto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicPhoto.Image = My.Resources.Resources._34
        Me.PicPhoto.Location = New System.Drawing.Point(3, 2)
        Me.PicPhoto.Margin = New System.Windows.Forms.Padding(2)
        Me.PicPhoto.Name = "PicPhoto"
        Me.PicPhoto.Size = New System.Drawing.Size(64, 64)
        Me.PicPhoto.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicPhoto.TabIndex = 20
        Me.PicPhoto.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicPhoto, "Photo Records ")
        '
        'PicReminder
        '
        Me.PicReminder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicReminder.Image = My.Resources.Resources._43
        Me.PicReminder.Location = New System.Drawing.Point(2, 431)
        Me.PicReminder.Margin = New System.Windows.Forms.Padding(2)
        Me.PicReminder.Name = "PicReminder"
        Me.PicReminder.Size = New System.Drawing.Size(64, 64)
        Me.PicReminder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicReminder.TabIndex = 20
        Me.PicReminder.TabStop = False
        Me.ToolTip.SetToolTip(Me.PicReminder, "Reminder")
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2000
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripSeparator5, Me.ToolStripButton2, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripSeparator6, Me.ToolStripButton4, Me.ToolStripSeparator4, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripSeparator7, Me.HelpToolStripButton, Me.ToolStripButton14, Me.toolStripSeparator, Me.SaveToolStripButton, Me.ToolStripSeparator8, Me.OpenToolStripButton, Me.ToolStripButton5, Me.CutToolStripButton, Me.CopyToolStripButton, Me.PasteToolStripButton, Me.toolStripSeparator3, Me.NewToolStripButton, Me.PrintToolStripButton})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1026, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources._1
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Horizontal
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "Customer File"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = My.Resources.Resources._2
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "ToolStripButton6"
        Me.ToolStripButton6.ToolTipText = "Patient Medical Record "
        Me.ToolStripButton6.Visible = False
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = My.Resources.Resources._3
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "Patient Prescription"
        Me.ToolStripButton7.Visible = False
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = My.Resources.Resources._4
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "ToolStripButton8"
        Me.ToolStripButton8.ToolTipText = "Photo Records"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources._5
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton2.ToolTipText = "Appointments"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = My.Resources.Resources._6
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "ToolStripButton9"
        Me.ToolStripButton9.ToolTipText = "Follow Up Calls"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = My.Resources.Resources._7
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "ToolStripButton10"
        Me.ToolStripButton10.ToolTipText = "Events"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources._28
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.ToolTipText = "Invoices"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = My.Resources.Resources._9
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        Me.ToolStripButton4.ToolTipText = "Expenses"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = My.Resources.Resources._10
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton11.Text = "ToolStripButton11"
        Me.ToolStripButton11.ToolTipText = "Purchase Orders"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = My.Resources.Resources.SalesOrders
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Text = "ToolStripButton12"
        Me.ToolStripButton12.ToolTipText = "Sales Orders"
        Me.ToolStripButton12.Visible = False
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = My.Resources.Resources._12
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "ToolStripButton13"
        Me.ToolStripButton13.ToolTipText = "Returns"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'HelpToolStripButton
        '
        Me.HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.HelpToolStripButton.Image = CType(resources.GetObject("HelpToolStripButton.Image"), System.Drawing.Image)
        Me.HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.HelpToolStripButton.Name = "HelpToolStripButton"
        Me.HelpToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.HelpToolStripButton.Text = "He&lp"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = My.Resources.Resources._14
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Text = "ToolStripButton14"
        Me.ToolStripButton14.ToolTipText = "Profit & Loss"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'SaveToolStripButton
        '
        Me.SaveToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.SaveToolStripButton.Image = My.Resources.Resources._15
        Me.SaveToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripButton.Name = "SaveToolStripButton"
        Me.SaveToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.SaveToolStripButton.Text = "&Save"
        Me.SaveToolStripButton.ToolTipText = "BackUp DataBase"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'OpenToolStripButton
        '
        Me.OpenToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.OpenToolStripButton.Image = My.Resources.Resources._active__about
        Me.OpenToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripButton.Name = "OpenToolStripButton"
        Me.OpenToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.OpenToolStripButton.Text = "&Open"
        Me.OpenToolStripButton.ToolTipText = "Restore DataBase"
        Me.OpenToolStripButton.Visible = False
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources._13
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        Me.ToolStripButton5.ToolTipText = "Reminder"
        Me.ToolStripButton5.Visible = False
        '
        'CutToolStripButton
        '
        Me.CutToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CutToolStripButton.Image = CType(resources.GetObject("CutToolStripButton.Image"), System.Drawing.Image)
        Me.CutToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripButton.Name = "CutToolStripButton"
        Me.CutToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CutToolStripButton.Text = "C&ut"
        Me.CutToolStripButton.Visible = False
        '
        'CopyToolStripButton
        '
        Me.CopyToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CopyToolStripButton.Image = CType(resources.GetObject("CopyToolStripButton.Image"), System.Drawing.Image)
        Me.CopyToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripButton.Name = "CopyToolStripButton"
        Me.CopyToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.CopyToolStripButton.Text = "&Copy"
        Me.CopyToolStripButton.Visible = False
        '
        'PasteToolStripButton
        '
        Me.PasteToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PasteToolStripButton.Image = CType(resources.GetObject("PasteToolStripButton.Image"), System.Drawing.Image)
        Me.PasteToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripButton.Name = "PasteToolStripButton"
        Me.PasteToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PasteToolStripButton.Text = "&Paste"
        Me.PasteToolStripButton.Visible = False
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        Me.toolStripSeparator3.Visible = False
        '
        'NewToolStripButton
        '
        Me.NewToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.NewToolStripButton.Image = CType(resources.GetObject("NewToolStripButton.Image"), System.Drawing.Image)
        Me.NewToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripButton.Name = "NewToolStripButton"
        Me.NewToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.NewToolStripButton.Text = "&New"
        Me.NewToolStripButton.Visible = False
        '
        'PrintToolStripButton
        '
        Me.PrintToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PrintToolStripButton.Image = CType(resources.GetObject("PrintToolStripButton.Image"), System.Drawing.Image)
        Me.PrintToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripButton.Name = "PrintToolStripButton"
        Me.PrintToolStripButton.Size = New System.Drawing.Size(23, 22)
        Me.PrintToolStripButton.Text = "&Print"
        Me.PrintToolStripButton.Visible = False
        '
        'Reminder
        '
        Me.Reminder.Interval = 300
        '
        'PN
        '
        Me.PN.ContentFont = New System.Drawing.Font("Tahoma", 8.0!)
        Me.PN.ContentText = Nothing
        Me.PN.Image = Nothing
        Me.PN.ImagePosition = New System.Drawing.Point(12, 21)
        Me.PN.ImageSize = New System.Drawing.Size(32, 32)
        Me.PN.OptionsMenu = Nothing
        Me.PN.Size = New System.Drawing.Size(400, 100)
        Me.PN.TextPadding = New System.Windows.Forms.Padding(0)
        Me.PN.TitleFont = New System.Drawing.Font("Trebuchet MS", 9.6!, System.Drawing.FontStyle.Bold)
        Me.PN.TitleText = Nothing
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SystemTaskToolStripMenuItem, Me.ToolStripMenuItem22, Me.MastersToolStripMenuItem1, Me.PatientsToolStripMenuItem2, Me.AppointmentsToolStripMenuItem, Me.InvoicesToolStripMenuItem, Me.ExpensesToolStripMenuItem2, Me.PharmacyToolStripMenuItem1, Me.ProfitLossToolStripMenuItem1, Me.ToolStripMenuItem20, Me.ToolsToolStripMenuItem1, Me.ToolStripMenuItem21, Me.RefreshToolStripMenuItem1, Me.ViewToolStripMenuItem, Me.ExitToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(141, 286)
        '
        'SystemTaskToolStripMenuItem
        '
        Me.SystemTaskToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogOffToolStripMenuItem1})
        Me.SystemTaskToolStripMenuItem.Name = "SystemTaskToolStripMenuItem"
        Me.SystemTaskToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.SystemTaskToolStripMenuItem.Text = "&System Task"
        '
        'LogOffToolStripMenuItem1
        '
        Me.LogOffToolStripMenuItem1.Name = "LogOffToolStripMenuItem1"
        Me.LogOffToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.LogOffToolStripMenuItem1.Text = "LogOff"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(137, 6)
        '
        'MastersToolStripMenuItem1
        '
        Me.MastersToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ClinicDataToolStripMenuItem1, Me.ToolStripMenuItem5, Me.TreatmentsToolStripMenuItem, Me.DoctorStaffToolStripMenuItem, Me.ToolStripMenuItem6, Me.InsurancesToolStripMenuItem1, Me.ProvidersToolStripMenuItem, Me.SuppliersToolStripMenuItem, Me.ReferralsToolStripMenuItem, Me.ToolStripMenuItem7, Me.ExpenseCategoryToolStripMenuItem, Me.ToolStripMenuItem14, Me.ProductCategoryToolStripMenuItem, Me.ProductsToolStripMenuItem1, Me.ToolStripMenuItem16, Me.DiseasesToolStripMenuItem, Me.SpecialitiesToolStripMenuItem, Me.GeniticsToolStripMenuItem, Me.ToolStripMenuItem17, Me.AccessRightsToolStripMenuItem1})
        Me.MastersToolStripMenuItem1.Name = "MastersToolStripMenuItem1"
        Me.MastersToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.MastersToolStripMenuItem1.Text = "&Masters"
        '
        'ClinicDataToolStripMenuItem1
        '
        Me.ClinicDataToolStripMenuItem1.Name = "ClinicDataToolStripMenuItem1"
        Me.ClinicDataToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.ClinicDataToolStripMenuItem1.Text = "&Company Data"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(160, 6)
        '
        'TreatmentsToolStripMenuItem
        '
        Me.TreatmentsToolStripMenuItem.Name = "TreatmentsToolStripMenuItem"
        Me.TreatmentsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TreatmentsToolStripMenuItem.Text = "&Charges"
        '
        'DoctorStaffToolStripMenuItem
        '
        Me.DoctorStaffToolStripMenuItem.Name = "DoctorStaffToolStripMenuItem"
        Me.DoctorStaffToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DoctorStaffToolStripMenuItem.Text = "&Employees && Staff"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(160, 6)
        '
        'InsurancesToolStripMenuItem1
        '
        Me.InsurancesToolStripMenuItem1.Name = "InsurancesToolStripMenuItem1"
        Me.InsurancesToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.InsurancesToolStripMenuItem1.Text = "&Insurances"
        Me.InsurancesToolStripMenuItem1.Visible = False
        '
        'ProvidersToolStripMenuItem
        '
        Me.ProvidersToolStripMenuItem.Name = "ProvidersToolStripMenuItem"
        Me.ProvidersToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ProvidersToolStripMenuItem.Text = "Pro&viders"
        Me.ProvidersToolStripMenuItem.Visible = False
        '
        'SuppliersToolStripMenuItem
        '
        Me.SuppliersToolStripMenuItem.Name = "SuppliersToolStripMenuItem"
        Me.SuppliersToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SuppliersToolStripMenuItem.Text = "Su&ppliers"
        '
        'ReferralsToolStripMenuItem
        '
        Me.ReferralsToolStripMenuItem.Name = "ReferralsToolStripMenuItem"
        Me.ReferralsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ReferralsToolStripMenuItem.Text = "Sales Leads"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(160, 6)
        '
        'ExpenseCategoryToolStripMenuItem
        '
        Me.ExpenseCategoryToolStripMenuItem.Name = "ExpenseCategoryToolStripMenuItem"
        Me.ExpenseCategoryToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ExpenseCategoryToolStripMenuItem.Text = "&Expense Category"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(160, 6)
        '
        'ProductCategoryToolStripMenuItem
        '
        Me.ProductCategoryToolStripMenuItem.Name = "ProductCategoryToolStripMenuItem"
        Me.ProductCategoryToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.ProductCategoryToolStripMenuItem.Text = "Prod&uct Category"
        '
        'ProductsToolStripMenuItem1
        '
        Me.ProductsToolStripMenuItem1.Name = "ProductsToolStripMenuItem1"
        Me.ProductsToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.ProductsToolStripMenuItem1.Text = "&Products"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(160, 6)
        '
        'DiseasesToolStripMenuItem
        '
        Me.DiseasesToolStripMenuItem.Name = "DiseasesToolStripMenuItem"
        Me.DiseasesToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.DiseasesToolStripMenuItem.Text = "Business Fields"
        '
        'SpecialitiesToolStripMenuItem
        '
        Me.SpecialitiesToolStripMenuItem.Name = "SpecialitiesToolStripMenuItem"
        Me.SpecialitiesToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.SpecialitiesToolStripMenuItem.Text = "Departments"
        '
        'GeniticsToolStripMenuItem
        '
        Me.GeniticsToolStripMenuItem.Name = "GeniticsToolStripMenuItem"
        Me.GeniticsToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.GeniticsToolStripMenuItem.Text = "Ge&netics"
        Me.GeniticsToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(160, 6)
        '
        'AccessRightsToolStripMenuItem1
        '
        Me.AccessRightsToolStripMenuItem1.Name = "AccessRightsToolStripMenuItem1"
        Me.AccessRightsToolStripMenuItem1.Size = New System.Drawing.Size(163, 22)
        Me.AccessRightsToolStripMenuItem1.Text = "Access Rig&hts"
        '
        'PatientsToolStripMenuItem2
        '
        Me.PatientsToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PatientFileToolStripMenuItem1, Me.PatientMedicalRecordToolStripMenuItem1, Me.PatientPrescriptionToolStripMenuItem1, Me.PhotoRecordsXrayToolStripMenuItem})
        Me.PatientsToolStripMenuItem2.Name = "PatientsToolStripMenuItem2"
        Me.PatientsToolStripMenuItem2.Size = New System.Drawing.Size(140, 22)
        Me.PatientsToolStripMenuItem2.Text = "&Customers"
        '
        'PatientFileToolStripMenuItem1
        '
        Me.PatientFileToolStripMenuItem1.Name = "PatientFileToolStripMenuItem1"
        Me.PatientFileToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.PatientFileToolStripMenuItem1.Text = "Customer &File"
        '
        'PatientMedicalRecordToolStripMenuItem1
        '
        Me.PatientMedicalRecordToolStripMenuItem1.Name = "PatientMedicalRecordToolStripMenuItem1"
        Me.PatientMedicalRecordToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.PatientMedicalRecordToolStripMenuItem1.Text = "Patient &Medical Record"
        Me.PatientMedicalRecordToolStripMenuItem1.Visible = False
        '
        'PatientPrescriptionToolStripMenuItem1
        '
        Me.PatientPrescriptionToolStripMenuItem1.Name = "PatientPrescriptionToolStripMenuItem1"
        Me.PatientPrescriptionToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.PatientPrescriptionToolStripMenuItem1.Text = "Patient &Prescription"
        Me.PatientPrescriptionToolStripMenuItem1.Visible = False
        '
        'PhotoRecordsXrayToolStripMenuItem
        '
        Me.PhotoRecordsXrayToolStripMenuItem.Name = "PhotoRecordsXrayToolStripMenuItem"
        Me.PhotoRecordsXrayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.PhotoRecordsXrayToolStripMenuItem.Text = "Photo &Records"
        '
        'AppointmentsToolStripMenuItem
        '
        Me.AppointmentsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DailyAppointmentsToolStripMenuItem1, Me.FollowUpCallsToolStripMenuItem1, Me.EventsToolStripMenuItem1})
        Me.AppointmentsToolStripMenuItem.Name = "AppointmentsToolStripMenuItem"
        Me.AppointmentsToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.AppointmentsToolStripMenuItem.Text = "&Appointments"
        '
        'DailyAppointmentsToolStripMenuItem1
        '
        Me.DailyAppointmentsToolStripMenuItem1.Name = "DailyAppointmentsToolStripMenuItem1"
        Me.DailyAppointmentsToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.DailyAppointmentsToolStripMenuItem1.Text = "Daily &Appointments"
        '
        'FollowUpCallsToolStripMenuItem1
        '
        Me.FollowUpCallsToolStripMenuItem1.Name = "FollowUpCallsToolStripMenuItem1"
        Me.FollowUpCallsToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.FollowUpCallsToolStripMenuItem1.Text = "&Follow up Calls"
        '
        'EventsToolStripMenuItem1
        '
        Me.EventsToolStripMenuItem1.Name = "EventsToolStripMenuItem1"
        Me.EventsToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.EventsToolStripMenuItem1.Text = "E&vents"
        '
        'InvoicesToolStripMenuItem
        '
        Me.InvoicesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvoicesToolStripMenuItem2})
        Me.InvoicesToolStripMenuItem.Name = "InvoicesToolStripMenuItem"
        Me.InvoicesToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.InvoicesToolStripMenuItem.Text = "&Invoices"
        '
        'InvoicesToolStripMenuItem2
        '
        Me.InvoicesToolStripMenuItem2.Name = "InvoicesToolStripMenuItem2"
        Me.InvoicesToolStripMenuItem2.Size = New System.Drawing.Size(114, 22)
        Me.InvoicesToolStripMenuItem2.Text = "&Invoices"
        '
        'ExpensesToolStripMenuItem2
        '
        Me.ExpensesToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExpensesToolStripMenuItem3})
        Me.ExpensesToolStripMenuItem2.Name = "ExpensesToolStripMenuItem2"
        Me.ExpensesToolStripMenuItem2.Size = New System.Drawing.Size(140, 22)
        Me.ExpensesToolStripMenuItem2.Text = "&Expenses"
        '
        'ExpensesToolStripMenuItem3
        '
        Me.ExpensesToolStripMenuItem3.Name = "ExpensesToolStripMenuItem3"
        Me.ExpensesToolStripMenuItem3.Size = New System.Drawing.Size(120, 22)
        Me.ExpensesToolStripMenuItem3.Text = "&Expenses"
        '
        'PharmacyToolStripMenuItem1
        '
        Me.PharmacyToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PurchaseToolStripMenuItem1, Me.DispenseToolStripMenuItem1, Me.ToolStripMenuItem18, Me.ReturnsToolStripMenuItem1})
        Me.PharmacyToolStripMenuItem1.Name = "PharmacyToolStripMenuItem1"
        Me.PharmacyToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.PharmacyToolStripMenuItem1.Text = "&Inventory"
        '
        'PurchaseToolStripMenuItem1
        '
        Me.PurchaseToolStripMenuItem1.Name = "PurchaseToolStripMenuItem1"
        Me.PurchaseToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.PurchaseToolStripMenuItem1.Text = "&Purchase Orders"
        '
        'DispenseToolStripMenuItem1
        '
        Me.DispenseToolStripMenuItem1.Name = "DispenseToolStripMenuItem1"
        Me.DispenseToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.DispenseToolStripMenuItem1.Text = "&Sales Orders"
        Me.DispenseToolStripMenuItem1.Visible = False
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(151, 6)
        '
        'ReturnsToolStripMenuItem1
        '
        Me.ReturnsToolStripMenuItem1.Name = "ReturnsToolStripMenuItem1"
        Me.ReturnsToolStripMenuItem1.Size = New System.Drawing.Size(154, 22)
        Me.ReturnsToolStripMenuItem1.Text = "&Returns"
        '
        'ProfitLossToolStripMenuItem1
        '
        Me.ProfitLossToolStripMenuItem1.Name = "ProfitLossToolStripMenuItem1"
        Me.ProfitLossToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.ProfitLossToolStripMenuItem1.Text = "Profit && Loss"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(137, 6)
        '
        'ToolsToolStripMenuItem1
        '
        Me.ToolsToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReminderToolStripMenuItem1, Me.OptionToolStripMenuItem1, Me.ToolStripMenuItem19, Me.BackUpDataBaseToolStripMenuItem, Me.RestoreDataBaseToolStripMenuItem1, Me.ToolStripMenuItem23, Me.OnScreenKeybaordToolStripMenuItem1, Me.CalculaterToolStripMenuItem1, Me.NotepadToolStripMenuItem1})
        Me.ToolsToolStripMenuItem1.Name = "ToolsToolStripMenuItem1"
        Me.ToolsToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.ToolsToolStripMenuItem1.Text = "Tools"
        '
        'ReminderToolStripMenuItem1
        '
        Me.ReminderToolStripMenuItem1.Name = "ReminderToolStripMenuItem1"
        Me.ReminderToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.ReminderToolStripMenuItem1.Text = "Reminder"
        '
        'OptionToolStripMenuItem1
        '
        Me.OptionToolStripMenuItem1.Name = "OptionToolStripMenuItem1"
        Me.OptionToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.OptionToolStripMenuItem1.Text = "Option"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(171, 6)
        '
        'BackUpDataBaseToolStripMenuItem
        '
        Me.BackUpDataBaseToolStripMenuItem.Name = "BackUpDataBaseToolStripMenuItem"
        Me.BackUpDataBaseToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.BackUpDataBaseToolStripMenuItem.Text = "BackUp DataBase"
        '
        'RestoreDataBaseToolStripMenuItem1
        '
        Me.RestoreDataBaseToolStripMenuItem1.Name = "RestoreDataBaseToolStripMenuItem1"
        Me.RestoreDataBaseToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.RestoreDataBaseToolStripMenuItem1.Text = "Restore DataBase"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(171, 6)
        '
        'OnScreenKeybaordToolStripMenuItem1
        '
        Me.OnScreenKeybaordToolStripMenuItem1.Name = "OnScreenKeybaordToolStripMenuItem1"
        Me.OnScreenKeybaordToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.OnScreenKeybaordToolStripMenuItem1.Text = "On-Screen Keybaord"
        '
        'CalculaterToolStripMenuItem1
        '
        Me.CalculaterToolStripMenuItem1.Name = "CalculaterToolStripMenuItem1"
        Me.CalculaterToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.CalculaterToolStripMenuItem1.Text = "Calculater"
        '
        'NotepadToolStripMenuItem1
        '
        Me.NotepadToolStripMenuItem1.Name = "NotepadToolStripMenuItem1"
        Me.NotepadToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.NotepadToolStripMenuItem1.Text = "Notepad"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(137, 6)
        '
        'RefreshToolStripMenuItem1
        '
        Me.RefreshToolStripMenuItem1.Name = "RefreshToolStripMenuItem1"
        Me.RefreshToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.RefreshToolStripMenuItem1.Text = "&Refresh"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolbarToolStripMenuItem1, Me.StatusBarToolStripMenuItem1, Me.ToolStripMenuItem24})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'ToolbarToolStripMenuItem1
        '
        Me.ToolbarToolStripMenuItem1.Checked = True
        Me.ToolbarToolStripMenuItem1.CheckOnClick = True
        Me.ToolbarToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolbarToolStripMenuItem1.Name = "ToolbarToolStripMenuItem1"
        Me.ToolbarToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.ToolbarToolStripMenuItem1.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem1
        '
        Me.StatusBarToolStripMenuItem1.Checked = True
        Me.StatusBarToolStripMenuItem1.CheckOnClick = True
        Me.StatusBarToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem1.Name = "StatusBarToolStripMenuItem1"
        Me.StatusBarToolStripMenuItem1.Size = New System.Drawing.Size(124, 22)
        Me.StatusBarToolStripMenuItem1.Text = "&Status Bar"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Checked = True
        Me.ToolStripMenuItem24.CheckOnClick = True
        Me.ToolStripMenuItem24.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem24.Text = "&Quik Links"
        '
        'ExitToolStripMenuItem1
        '
        Me.ExitToolStripMenuItem1.Name = "ExitToolStripMenuItem1"
        Me.ExitToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.ExitToolStripMenuItem1.Text = "E&xit"
        '
        'PnlMain
        '
        Me.PnlMain.BackColor = System.Drawing.Color.Lavender
        Me.PnlMain.Controls.Add(Me.PicReminder)
        Me.PnlMain.Controls.Add(Me.PicPharmMain)
        Me.PnlMain.Controls.Add(Me.PicProfit)
        Me.PnlMain.Controls.Add(Me.PicExpenses)
        Me.PnlMain.Controls.Add(Me.PicInvoice)
        Me.PnlMain.Controls.Add(Me.PicAppMain)
        Me.PnlMain.Controls.Add(Me.PictureBox4)
        Me.PnlMain.Controls.Add(Me.PicPatMain)
        Me.PnlMain.Controls.Add(Me.Label1)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Right
        Me.PnlMain.Location = New System.Drawing.Point(954, 49)
        Me.PnlMain.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(72, 673)
        Me.PnlMain.TabIndex = 10
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.PictureBox4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox4.Image = My.Resources.Resources.CloseQ
        Me.PictureBox4.Location = New System.Drawing.Point(49, 0)
        Me.PictureBox4.Margin = New System.Windows.Forms.Padding(2)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(23, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 12
        Me.PictureBox4.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(112, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(-2, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Quick"
        '
        'PnlPharmacy
        '
        Me.PnlPharmacy.BackColor = System.Drawing.Color.Lavender
        Me.PnlPharmacy.Controls.Add(Me.PicPur)
        Me.PnlPharmacy.Controls.Add(Me.PicRet)
        Me.PnlPharmacy.Location = New System.Drawing.Point(817, 341)
        Me.PnlPharmacy.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlPharmacy.Name = "PnlPharmacy"
        Me.PnlPharmacy.Size = New System.Drawing.Size(136, 70)
        Me.PnlPharmacy.TabIndex = 12
        Me.PnlPharmacy.Visible = False
        '
        'PnlApp
        '
        Me.PnlApp.BackColor = System.Drawing.Color.Lavender
        Me.PnlApp.Controls.Add(Me.PicApp)
        Me.PnlApp.Controls.Add(Me.PicEvent)
        Me.PnlApp.Controls.Add(Me.PicFollow)
        Me.PnlApp.Location = New System.Drawing.Point(746, 137)
        Me.PnlApp.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlApp.Name = "PnlApp"
        Me.PnlApp.Size = New System.Drawing.Size(206, 70)
        Me.PnlApp.TabIndex = 20
        Me.PnlApp.Visible = False
        '
        'PnlPat
        '
        Me.PnlPat.BackColor = System.Drawing.Color.Lavender
        Me.PnlPat.Controls.Add(Me.PicPhoto)
        Me.PnlPat.Controls.Add(Me.PicPat)
        Me.PnlPat.Controls.Add(Me.PicPres)
        Me.PnlPat.Controls.Add(Me.PicMid)
        Me.PnlPat.Location = New System.Drawing.Point(809, 67)
        Me.PnlPat.Margin = New System.Windows.Forms.Padding(2)
        Me.PnlPat.Name = "PnlPat"
        Me.PnlPat.Size = New System.Drawing.Size(143, 70)
        Me.PnlPat.TabIndex = 22
        Me.PnlPat.Visible = False
        '
        'Lfree
        '
        Me.Lfree.AutoSize = True
        Me.Lfree.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lfree.ForeColor = System.Drawing.Color.Red
        Me.Lfree.Location = New System.Drawing.Point(448, 20)
        Me.Lfree.Name = "Lfree"
        Me.Lfree.Size = New System.Drawing.Size(295, 29)
        Me.Lfree.TabIndex = 25
        Me.Lfree.Text = "Free Licence By GaldeRix" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Lfree.Visible = False
        '
        'CheckForUpdateToolStripMenuItem
        '
        Me.CheckForUpdateToolStripMenuItem.Name = "CheckForUpdateToolStripMenuItem"
        Me.CheckForUpdateToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.CheckForUpdateToolStripMenuItem.Text = "Check For Update"
        '
        'MySerialToolStripMenuItem
        '
        Me.MySerialToolStripMenuItem.Name = "MySerialToolStripMenuItem"
        Me.MySerialToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.MySerialToolStripMenuItem.Text = "My Serial"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackgroundImage = My.Resources.Resources.Background_CoG
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1026, 744)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Lfree)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.PnlApp)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Controls.Add(Me.PnlPharmacy)
        Me.Controls.Add(Me.PnlPat)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Navy
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PelnoTro "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PicPatMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicAppMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicInvoice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicExpenses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicProfit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPharmMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicRet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicApp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicEvent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicFollow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPres, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicMid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicPhoto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicReminder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.PnlMain.ResumeLayout(False)
        Me.PnlMain.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlPharmacy.ResumeLayout(False)
        Me.PnlPharmacy.PerformLayout()
        Me.PnlApp.ResumeLayout(False)
        Me.PnlApp.PerformLayout()
        Me.PnlPat.ResumeLayout(False)
        Me.PnlPat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
