Imports System.Globalization
Imports DordaNix.My
Imports Mono.Data.Sqlite

''' <summary>
''' The program's own Jet SQL run through the OleDb replacement on a copy of the shipped database: what
''' it reads back must be what Jet gives.
''' </summary>
Public Class DatabaseTests

    Private Shared Sub Exec(ByVal db As String, ByVal ParamArray sql() As String)
        Using cn As New SqliteConnection("Data Source=" & db)
            cn.Open()
            For Each s As String In sql
                Using c As New SqliteCommand(s, cn)
                    c.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>A date as the database stores it.</summary>
    Private Shared Function Stored(ByVal d As Date) As String
        Return "'" & d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & "'"
    End Function

    Private Shared Function Rows(ByVal grid As DataGridView) As DataRow()
        Return DirectCast(grid.DataSource, DataTable).Rows.Cast(Of DataRow)().ToArray()
    End Function

    ''' <summary>
    ''' The reminders' lists: # d # literals inside day(), month(), year() and DatePart('w'), r_Inv_View dropped
    ''' and created again, names joined with + inside IIf, [Products].[Limit], dates read back as dates.
    ''' </summary>
    <Fact>
    Public Sub RemindersListTodaysBirthdaysOpenInvoicesFollowUpsReordersAndEvents()
        Dim db As String = TestDb.UseCopy()
        Dim today As Date = Date.Today
        Exec(db,
             "insert into PATIENT_DETAILS(patientId, Pet_Owner_SP, patient_firstname, patient_lastname, patient_dob, patient_doctor, patient_email) values (901, 0, 'Ann', 'Lee', " & Stored(today.AddYears(-30)) & ", 1, 'ann@example.com')",
             "insert into PATIENT_DETAILS(patientId, Pet_Owner_SP, patient_firstname, patient_lastname, patient_dob, patient_doctor) values (902, 0, 'Bob', 'Ray', " & Stored(today.AddDays(1).AddYears(-30)) & ", 1)",
             "insert into invoices(inv_id, inv_number, inv_patientid, inv_doctorid, inv_date, inv_discount, Inv_Inv) values (901, 'INV-901', 901, 1, " & Stored(today) & ", 10, 0)",
             "insert into inv_amounts(inv_id, inv_amount) values (901, 100)",
             "insert into inv_payments(inv_id, inv_pay_pat, inv_pay_ins) values (901, 25, 5)",
             "insert into inv_payments(inv_id, inv_pay_pat, inv_pay_ins) values (901, 10, 0)",
             "insert into invoices(inv_id, inv_number, inv_patientid, inv_doctorid, inv_date, inv_discount, Inv_Inv) values (902, 'INV-902', 901, 1, " & Stored(today) & ", 0, 0)",
             "insert into inv_amounts(inv_id, inv_amount) values (902, 40)",
             "insert into followup_call(follow_patientid, follow_doctorid, follow_date, follow_time) values (901, 1, " & Stored(today) & ", '1899-12-30 09:30:00')",
             "insert into followup_call(follow_patientid, follow_doctorid, follow_date, follow_time) values (902, 1, " & Stored(today.AddDays(1)) & ", '1899-12-30 10:00:00')",
             "insert into Pharmacy_CATEGORY(CatId, Exp_Name) values (901, 'Tablets')",
             "insert into Products(Product_Id, Cat_Id, Item_Name, Quantity, [Limit]) values (901, 901, 'Aspirin', 2, 5)",
             "insert into Products(Product_Id, Cat_Id, Item_Name, Quantity, [Limit]) values (902, 901, 'Plenty', 50, 5)",
             "insert into events(ev_name, ev_alarm_date, ev_alarm_option, empid) values ('weekly', " & Stored(today.AddDays(-7)) & ", 3, 1)",
             "insert into events(ev_name, ev_alarm_date, ev_alarm_option, empid) values ('yesterday only', " & Stored(today.AddDays(-1)) & ", 5, 1)")
        allEmp = "1"
        FirstLoad = True
        ' The reminders open inside the main window, which the login shows.
        If MyProject.Forms.Main.IsHandleCreated Then MyProject.Forms.Main.Dispose()
        TestDb.LogIn()
        Dim f As New FrmReminder()
        ' Mono's DataGridView throws when a grid sized to AllCells is bound to rows; that fault is not
        ' the database's, so these grids size plainly here.
        For Each grid As DataGridView In {f.GrdBirth, f.GrdInvoice, f.GrdExpenses, f.GRDFollow, f.GrdAdvExp, f.GrdReorder, f.gridremindevent}
            grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
        Next
        Try
            f.Show()

            Dim birthday As DataRow = Assert.Single(Rows(f.GrdBirth))
            Assert.Equal("Ann Lee", birthday("PName"))
            Assert.Equal(today.AddYears(-30), birthday("patient_dob"))

            ' INV-901: 100 less 10 % less two payments of 30 and 10; INV-902 has no payment yet.
            Dim invoices As DataRow() = Rows(f.GrdInvoice)
            Assert.Equal(2, invoices.Length)
            Dim invoice As DataRow = invoices(0)
            Assert.Equal("INV-901", invoice("inv_number"))
            Assert.Equal(today, invoice("inv_date"))
            Assert.Equal(50.0, CDbl(invoice("Balance")), 6)
            Assert.Equal("Ann Lee", invoice("PatName"))
            Assert.Equal(90.0, CDbl(f.TextBox1.Text), 6)

            Dim follow As DataRow = Assert.Single(Rows(f.GRDFollow))
            Assert.Equal("Ann Lee", follow("name"))
            Assert.Equal("System Administrator", follow("Employee"))
            Assert.Equal(New Date(1899, 12, 30, 9, 30, 0), follow("follow_time"))

            Dim reorder As DataRow = Assert.Single(Rows(f.GrdReorder))
            Assert.Equal("Aspirin", reorder("Product"))
            Assert.Equal(5, reorder("Reorder Limit"))

            Dim events As String() = Rows(f.gridremindevent).Select(Function(r) CStr(r("ev_name"))).ToArray()
            Assert.Contains("weekly", events)
            Assert.DoesNotContain("yesterday only", events)
        Finally
            f.Close()
            MyProject.Forms.Main.Hide()
        End Try
    End Sub

    ''' <summary>
    ''' The customer search: its LIKE ? parameter matches whatever the case, Top 10 keeps ten rows, and the
    ''' Owner column is IIf(person, first + ' ' + last, first), Null when a part is Null.
    ''' </summary>
    <Fact>
    Public Sub CustomerSearchBindsItsParameterIgnoringCaseAndKeepsTheTopTen()
        Dim db As String = TestDb.UseCopy()
        Dim sql As New List(Of String) From {
            "insert into PATIENT_DETAILS(patient_regno, Pet_Owner_SP, patient_firstname) values ('00000', 1, 'ANNEX Ltd')",
            "insert into PATIENT_DETAILS(patient_regno, Pet_Owner_SP, patient_firstname, patient_lastname) values ('00001', 0, 'Annie', NULL)",
            "insert into PATIENT_DETAILS(patient_regno, Pet_Owner_SP, patient_firstname, patient_lastname) values ('00002', 0, 'Bob', 'Ann')"}
        For i As Integer = 10 To 21
            sql.Add("insert into PATIENT_DETAILS(patient_regno, Pet_Owner_SP, patient_firstname, patient_lastname) values ('000" & i & "', 0, 'anna', 'Smith" & i & "')")
        Next
        Exec(db, sql.ToArray())

        Dim found As DataTable = PatientSearch(False, 0, 1, "Ann")

        Assert.Equal(10, found.Rows.Count)
        Assert.Equal("ANNEX Ltd", found.Rows(0)("Owner"))
        Assert.Equal("Company", found.Rows(0)("Owner Type"))
        Assert.Equal(DBNull.Value, found.Rows(1)("Owner"))
        Assert.Equal("anna Smith10", found.Rows(2)("Owner"))
        Assert.Equal("Person", found.Rows(2)("Owner Type"))
    End Sub

    ''' <summary>
    ''' File numbers: Max over no rows gives one row holding Null, from which the program numbers from 0; over
    ''' text it gives the highest number as text.
    ''' </summary>
    <Fact>
    Public Sub FileNumberFollowsNullMaxOnAnEmptyTableThenTheHighestStoredNumber()
        Dim db As String = TestDb.UseCopy()
        Exec(db, "delete from PATIENT_DETAILS")
        Assert.Equal("P-00000", Gfn_GenerateFileNo("PATIENT_DETAILS", "patient_regno", FileNoType.FileNoText, "P-"))
        Exec(db, "insert into PATIENT_DETAILS(patient_regno) values ('P-00041')", "insert into PATIENT_DETAILS(patient_regno) values ('P-00009')")
        Assert.Equal("P-00042", Gfn_GenerateFileNo("PATIENT_DETAILS", "patient_regno", FileNoType.FileNoText, "P-"))
    End Sub
End Class
