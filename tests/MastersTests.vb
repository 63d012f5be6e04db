Imports System.Reflection
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' Screens of Main's Masters menu (Company Data, Employees &amp; Staff holidays, Product Category,
''' Sales Leads), each run through its own controls on a fresh copy of the shipped database,
''' logged in as the shipped admin; the database is read back afterwards.
''' </summary>
Public Class MastersTests


    <Fact>
    Public Sub CompanyData_KeepsTheCurrencyAfterACurrencyIsAdded()
        Dim db = TestDb.UseCopy()
        TestDb.LogIn()
        MyProject.Forms.Main.ClinicDataToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmClinicData
        f.txtPhone.Text = "555-1234"
        f.txtCountry.Text = "Ireland"
        f.txtCity.Text = "Dublin"
        SelectCombo(f.cmbCurrency, 2, "")
        TestDb.Answered(Sub() f.cmdSave.PerformClick(), DialogResult.OK)
        f.TabControl1.SelectedTab = f.TabPage4
        Click(f.PicAddNew)
        f.nCurr.Text = "Australian Dollar"
        f.nSym.Text = "A$"
        TestDb.Answered(Sub() f.cmdAdd.PerformClick(), DialogResult.OK)
        f.Close()

        MyProject.Forms.Main.ClinicDataToolStripMenuItem.PerformClick()
        Try
            Assert.Equal("Euro(€)", MyProject.Forms.frmClinicData.cmbCurrency.Text)
            Assert.Equal(2L, CLng(Sql(db, "select setup_currency from setup")))
        Finally
            MyProject.Forms.frmClinicData.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CompanyData_SavesAFractionalTaxTypedWithADecimalComma()
        Dim db = TestDb.UseCopy()
        TestDb.LogIn()
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        MyProject.Forms.Main.ClinicDataToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmClinicData
        Try
            f.txtPhone.Text = "555-1234"
            f.txtCountry.Text = "Ireland"
            f.txtCity.Text = "Dublin"
            f.Tax10.Text = "7,5"
            TestDb.Answered(Sub() f.cmdSave.PerformClick(), DialogResult.OK)
            Assert.Equal(7.5, CDbl(Sql(db, "select Setup_Tax1 from setup")))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            ' The saved tax stays in memory for the screens that later tests open.
            DordaNix.Doctors_Ava.PublicTax1 = 0
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EmployeesHolidays_EditAfterAnotherRowKeepsOnlyItsOwnEmployees()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into EMPLOYEES(empId,emp_title,emp_firstname,emp_lastname,emp_designation,emp_dayoff) values(2,1,'Mary','Byrne',1,'')")
        Sql(db, "update Rights set All_Doctors = '1,2' where rightsId = 1")
        Sql(db, "insert into Holidays(ID,Holidays,DateFrom,DateTo,ApplyTo,Options) values(1,'Admin leave','2026-12-15 00:00:00','2026-12-15 00:00:00','1,',1)")
        Sql(db, "insert into Holidays(ID,Holidays,DateFrom,DateTo,ApplyTo,Options) values(2,'Mary leave','2026-12-24 00:00:00','2026-12-24 00:00:00','2,',1)")
        TestDb.LogIn()
        MyProject.Forms.Main.DoctorsStuffToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmDoctorStuff
        Try
            f.TabControl1.SelectedTab = f.TabPage2
            ' Newest first: row 0 is Mary's holiday, row 1 Admin's.
            ClickCell(f.GrdHolidays, 1)
            ClickCell(f.GrdHolidays, 0)
            Assert.Equal("Mary leave", f.txtname.Text)
            TestDb.Answered(Sub() f.cmdholedit.PerformClick(), DialogResult.OK)

            Assert.Equal("2,", CStr(Sql(db, "select ApplyTo from Holidays where ID = 2")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EmployeesStaff_SearchClearedListsOnlyTheLoginsEmployees()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into EMPLOYEES(empId,emp_title,emp_firstname,emp_lastname,emp_designation,emp_dayoff) values(2,1,'Mary','Byrne',1,'')")
        TestDb.LogIn()
        MyProject.Forms.Main.DoctorsStuffToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmDoctorStuff
        Try
            f.txtNameSearch.Text = "S"
            f.txtNameSearch.Text = ""

            Assert.Equal(New Integer() {1}, CType(f.gridse_Doc.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray())
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductCategory_DeleteRemovesAllItsProducts()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into Pharmacy_CATEGORY(CatId,Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(1,'0|0','Painkillers',0,1)")
        Sql(db, "insert into Products(Cat_Id,Item_Name) values(1,'Naproxen 500')")
        Sql(db, "insert into Products(Cat_Id,Item_Name) values(1,'Naproxen 250')")
        TestDb.LogIn()
        MyProject.Forms.Main.PharmacyCategoryToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPharmacyCat
        Try
            f.tvExpenses.SelectedNode = f.tvExpenses.Nodes(0)
            GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
                .Invoke(f.tvExpenses, New Object() {New TreeNodeMouseClickEventArgs(f.tvExpenses.Nodes(0), MouseButtons.Left, 1, 0, 0)})
            TestDb.Answered(Sub() f.cmdDelete.PerformClick(), DialogResult.OK)

            Assert.Equal(0L, CLng(Sql(db, "select count(*) from Pharmacy_CATEGORY")))
            Assert.Equal(0L, CLng(Sql(db, "select count(*) from Products")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ProductCategory_AddAfterAnEmptyAddTakesTheNextCode()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into Pharmacy_CATEGORY(CatId,Exp_Code,Exp_Name,Exp_ParentId,Exp_status) values(1,'0|0','Painkillers',0,1)")
        TestDb.LogIn()
        MyProject.Forms.Main.PharmacyCategoryToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmPharmacyCat
        Try
            TestDb.Answered(Sub() f.cmdAddCat.PerformClick(), DialogResult.OK)
            f.txtCategory.Text = "BANDAGES"
            f.cmdAddCat.PerformClick()

            Assert.Equal("0|1", CStr(Sql(db, "select Exp_Code from Pharmacy_CATEGORY where Exp_Name = 'BANDAGES'")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SalesLeads_CountryAddButtonAddsTheCountryToBothLists()
        Dim db = TestDb.UseCopy()
        TestDb.LogIn()
        MyProject.Forms.Main.ReferralToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmReferral
        Try
            Click(f.PicAddNewEthnic)
            f.TextBox1.Text = "Atlantis"
            TestDb.Answered(Sub() f.Button2.PerformClick(), DialogResult.OK)

            Assert.Equal(1L, CLng(Sql(db, "select count(*) from Country where location = 'Atlantis'")))
            Assert.Equal(1L, CLng(Sql(db, "select count(*) from PATIENT_NATIONALITY where location = 'Atlantis'")))
            Assert.Equal("Atlantis", f.cmbCountry.Text)
            Assert.Contains("Atlantis", f.cmbSeCountry.Items.Cast(Of Object).Select(Function(i) i.ToString()))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Providers_AnEntryWithAMissingTypeIsNotEditedWithThePreviousEntrysTypeAndCountry()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into groubs(groub_categ,groub_name,group_country) values(1,'Acme',3)")
        Sql(db, "insert into groubs(groub_categ,groub_name,group_country) values(99,'Orphan',NULL)")
        TestDb.LogIn()
        MyProject.Forms.Main.InsurancesPriceToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmGroups
        Try
            ClickCell(f.gridGroups, 0)
            ClickCell(f.gridGroups, 1)
            Assert.Equal({"Orphan", "-- Select --", "-- Select --"}, {f.txtname.Text, f.cmbType.Text, f.cmbcountry.Text})
            TestDb.Answered(Sub() f.cmdEdit.PerformClick(), DialogResult.OK)
            Assert.Equal(99L, CLng(Sql(db, "select groub_categ from groubs where groub_name = 'Orphan'")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Charges_EditKeepsTheInsurancePercentAndRepricesIt()
        Dim db = TestDb.UseCopy()
        Sql(db, "insert into Patient_Insurances(InsId,Ins_name) values(1,'Acme Health')")
        Sql(db, "insert into Treatments(treatId,treat_name,treat_price,inscompany,insPrice,insPercent,T_S_Id,Ins,Code,Charge_Id) values(1,'CHECK-UP',100,1,0,10,'1',90,'00001',0)")
        Sql(db, "insert into Treate_Spec(Treate_Id,Spec_Id) values(1,1)")
        TestDb.LogIn()
        MyProject.Forms.Main.TrearmentsToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmTreatment
        Try
            ClickCell(f.gridTreatment, 0, 2)
            f.txtPrice.Text = "200"
            TestDb.Answered(Sub() f.cmdEdit.PerformClick(), DialogResult.OK)

            Assert.Equal(10.0, CDbl(Sql(db, "select insPercent from Treatments where treatId = 1")))
            Assert.Equal(180.0, CDbl(Sql(db, "select Ins from Treatments where treatId = 1")))
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Departments_EditAfterClickingTheBlankRowRenamesNothing()
        Dim db = TestDb.UseCopy()
        TestDb.LogIn()
        MyProject.Forms.Main.SpecialitiesToolStripMenuItem.PerformClick()
        Dim f = MyProject.Forms.frmSpecialities
        Try
            ClickCell(f.grdDisease, 0)
            ClickCell(f.grdDisease, f.grdDisease.NewRowIndex)
            f.txtSpeciality.Text = "Audit"
            TestDb.Answered(Sub() f.cmdEdit.PerformClick(), DialogResult.OK)

            Assert.Equal(0L, CLng(Sql(db, "select count(*) from DEPARTMENTS where dept_name = 'Audit'")))
        Finally
            f.Close()
        End Try
    End Sub

End Class
