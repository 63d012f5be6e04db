Imports System.Data.SqlClient

Module MRights
    Public emp_clinicdata As Boolean
    Public emp_treatment As Boolean
    Public emp_staff As Boolean
    Public emp_insurance As Boolean
    Public emp_insuPrice As Boolean
    Public emp_expcategory As Boolean
    Public emp_disease As Boolean
    Public emp_specialest As Boolean
    Public emp_referral As Boolean
    Public emp_supplier As Boolean
    Public emp_accesrigts As Boolean
    Public emp_patFile As Boolean
    Public emp_patMedical As Boolean
    Public emp_patPhoto As Boolean
    Public emp_Appointment As Boolean
    Public emp_Invoices As Boolean
    Public emp_expenses As Boolean
    Public emp_ProfitLoss As Boolean
    Public Emp_FollowUpCalls As Boolean
    Public All_Doctors As String
    Public DoctorsAccess
    Public emp_Search As Boolean

    Public emp_delete As Boolean
    Public emp_All As Boolean

    ''' <summary>
    ''' Loads one employee's permission flags from the Rights table into this module's fields, using
    ''' the shared cmd and reader Dr; Empid must be set and cmd ready to execute before calling.
    ''' </summary>
    Public Sub GetRights()

        Sql = "Select * from Rights where empid = " & Empid
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        Try
        ' With no matching row nothing is assigned, so the flags keep the values they already
        ' held, which is False at program start.
        If Dr.HasRows = False Then
        Else
            ' Only the first row is read; each column is converted implicitly to Boolean or
            ' String, so a NULL column throws, and the Finally still closes the reader.
            Dr.Read()
            emp_clinicdata = Dr("emp_clinicdata")
            emp_treatment = Dr("emp_treatment")
            emp_staff = Dr("emp_staff")
            emp_insurance = Dr("emp_insurance")
            emp_insuPrice = Dr("emp_insuPrice")
            emp_expcategory = Dr("emp_expcategory")
            emp_disease = Dr("emp_disease")
            emp_referral = Dr("emp_referral")
            emp_supplier = Dr("emp_supplier")
            emp_accesrigts = Dr("emp_accesrigts")
            emp_patFile = Dr("emp_patFile")
            emp_patMedical = Dr("emp_patMedical")
            emp_patPhoto = Dr("emp_patPhoto")
            emp_Appointment = Dr("emp_Appointment")
            emp_Invoices = Dr("emp_Invoices")
            emp_expenses = Dr("emp_expenses")
            emp_ProfitLoss = Dr("emp_ProfitLoss")
            All_Doctors = CStr(Dr("All_Doctors"))
            emp_Search = Dr("emp_Search")
            emp_delete = Dr("emp_delete")
            emp_All = Dr("emp_All")

        End If
        Finally
            ' Closing the reader frees cmd's connection for the next command; ExecuteReader runs
            ' before the Try, so if it fails there is no reader to close here.
            Dr.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the database file at appPath to the path typed in frmBackup, replacing any existing
    ''' file, and closes the form only after the copy succeeds; a failing delete or copy throws out
    ''' of this Sub and leaves the form open.
    ''' </summary>
    Sub BackUP()
        ' An empty box, or one still holding its default file name, counts as no path chosen.
        If frmBackup.TextBox1.Text = "" Or frmBackup.TextBox1.Text = "DordaNix.bk" Then
            MsgBox("Select Backup file path and then Click Create Backup Button", , Clinic)
        Else
            frmBackup.ProgressBar1.Value = 100
            frmBackup.Timer1.Interval = 20
            frmBackup.Timer1.Enabled = True
            If System.IO.File.Exists(frmBackup.TextBox1.Text) = True Then
                System.IO.File.Delete(frmBackup.TextBox1.Text)
            End If
            System.IO.File.Copy(appPath, frmBackup.TextBox1.Text, True)

            MsgBox("Database Backup Complete", , Clinic)
            frmBackup.Close()
        End If
    End Sub

End Module
