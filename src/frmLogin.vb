Public Class frmLogin
    Private WasShown As Boolean

    ''' <summary>
    ''' Questions a user may answer to see a forgotten password; SRight.FQ holds the index of the
    ''' user's question and SRight.FA the answer.
    ''' </summary>
    Private ForgetQuestions() As String = {"What is your mother's maiden name?", _
                                           "What is the name of your first pet?", _
                                           "What city were you born in?", _
                                           "What was the name of your first school?"}

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & " Login"
        Me.cmdLogin.BackColor = colors.cmd_save
        Me.cmdCancel.BackColor = colors.cmd_close
    End Sub

    ''' <summary>
    ''' Looks the user up in Rights by login name and compares the password as Access Rights stores
    ''' it. On success it sets the user's globals (EmpId, the emp_* rights and All_Doctors through
    ''' GetRights, the User_* flags, the staff at work today), asks a login with Forget Password
    ''' activated and no question yet for its question and answer, and opens Main.
    ''' </summary>
    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        Dim Pass As String
        Dim RightId As Integer
        Dim Question As Integer
        Dim Answer As String
        Dim Prompt As String
        If Trim(Me.txtLoginName.Text) = "" Then
            MsgBox("Please enter your Login Name", MsgBoxStyle.Critical, Clinic)
            Me.txtLoginName.Focus()
            Exit Sub
        ElseIf Me.txtPassword.Text = "" Then
            MsgBox("Please enter your Password", MsgBoxStyle.Critical, Clinic)
            Me.txtPassword.Focus()
            Exit Sub
        End If

        State()
        If Not Dr Is Nothing AndAlso Dr.IsClosed = False Then Dr.Close()
        cmd.CommandText = "Select * from Rights where emp_login=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@emp_login", Trim(Me.txtLoginName.Text))
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        If Dr.Read = False Then
            Dr.Close()
            MsgBox("Wrong Login Name or Password", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If
        Pass = PwdEncoder.EncryptPass(Me.txtPassword.Text, "&%#@?,:*")
        If Pass <> Dr("emp_password") Then
            Dr.Close()
            MsgBox("Wrong Login Name or Password", MsgBoxStyle.Critical, Clinic)
            Me.txtPassword.Text = ""
            Me.txtPassword.Focus()
            Exit Sub
        End If

        EmpId = Dr("empId")
        RightId = Dr("rightsId")
        User_ClinicData = Dr("emp_clinicdata")
        User_Treatment = Dr("emp_treatment")
        User_Staff = Dr("emp_staff")
        User_Insurance = Dr("emp_insurance")
        User_Groups = Dr("emp_Groups")
        User_Pro_Cat = Dr("emp_Pro_Cat")
        User_Products = Dr("emp_Products")
        User_ExpCategory = Dr("emp_expcategory")
        User_Diseases = Dr("emp_disease")
        User_Specialiest = Dr("emp_specialest")
        User_Referral = Dr("emp_referral")
        User_Supplier = Dr("emp_supplier")
        User_AccessRight = Dr("emp_accesrigts")
        User_PatFile = Dr("emp_patFile")
        User_PatMedical = Dr("emp_patMedical")
        User_Prescription = Dr("emp_pre")
        User_PatPhoto = Dr("emp_patPhoto")
        User_Appointment = Dr("emp_Appointment")
        User_Follow = Dr("emp_follow")
        User_Invoices = Dr("emp_Invoices")
        User_Expenses = Dr("emp_expenses")
        User_ProfitLoss = Dr("emp_ProfitLoss")
        User_Purchase = Dr("emp_Purchase")
        User_Returns = Dr("emp_Returns")
        User_Genitic = Dr("emp_Genitic")
        User_Reminder = Dr("emp_Reminder")
        User_Events = Dr("emp_events")
        Dr.Close()
        Main.SetRights()
        ' The name Invoices shows under "Made By".
        cmd.CommandText = "Select emp_firstname+' '+emp_lastname from EMPLOYEES where empId=?"
        cmd.Parameters.AddWithValue("@empId", EmpId)
        Employer = cmd.ExecuteScalar().ToString()
        cmd.Parameters.Clear()

        ' A login whose Access Rights has "Activate Forget Password" set and no question yet
        ' (Q_Active 0) chooses one of ForgetQuestions and its answer now, for Forgot Password.
        cmd.CommandText = "Select count(*) from SRight where ActiveForget=1 and Q_Active=0 and Right_id=?"
        cmd.Parameters.AddWithValue("@Right_id", RightId)
        If cmd.ExecuteScalar() > 0 Then
            Prompt = "Forgot Password question (1 to " & ForgetQuestions.Length & "):"
            For Question = 0 To UBound(ForgetQuestions)
                Prompt = Prompt & vbCrLf & (Question + 1) & ". " & ForgetQuestions(Question)
            Next
            If Integer.TryParse(InputBox(Prompt, Clinic), Question) AndAlso Question >= 1 And Question <= ForgetQuestions.Length Then
                Question = Question - 1
                Answer = Trim(InputBox(ForgetQuestions(Question), Clinic))
                If Answer <> "" Then
                    cmd.CommandText = "Update SRight set Q_Active=1, FQ=?, FA=? where Right_id=?"
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@FQ", Question)
                    cmd.Parameters.AddWithValue("@FA", Answer)
                    cmd.Parameters.AddWithValue("@Right_id", RightId)
                    cmd.ExecuteNonQuery()
                End If
            End If
        End If
        cmd.Parameters.Clear()

        GetRights()
        Doctors_Ava.AvailableDoc()

        insLogin = Me
        Main.tsslLoginName.Text = Trim(Me.txtLoginName.Text)
        Main.Show()
        Main.ShowDatabaseLocation()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Forgotten password: offered only to a user whose Access Rights has "Activate Forget
    ''' Password" set (SRight.ActiveForget) and who has a question set (Q_Active).
    ''' </summary>
    Private Sub lnkForget_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkForget.LinkClicked
        Dim Pass As String
        Dim Question As Integer
        Dim Answer As String
        If Trim(Me.txtLoginName.Text) = "" Then
            MsgBox("Please enter your Login Name", MsgBoxStyle.Critical, Clinic)
            Me.txtLoginName.Focus()
            Exit Sub
        End If

        State()
        If Not Dr Is Nothing AndAlso Dr.IsClosed = False Then Dr.Close()
        cmd.CommandText = "SELECT Rights.emp_password, SRight.ActiveForget, SRight.Q_Active, SRight.FQ, SRight.FA FROM Rights INNER JOIN SRight ON Rights.rightsId = SRight.Right_id where Rights.emp_login=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@emp_login", Trim(Me.txtLoginName.Text))
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        If Dr.Read = False Then
            Dr.Close()
            MsgBox("Forget Password is not activated for this user, please contact your administrator", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If
        If Dr("ActiveForget") <> 1 Or Dr("Q_Active") <> 1 Or Dr("FQ") < 0 Or Dr("FQ") > UBound(ForgetQuestions) Then
            Dr.Close()
            MsgBox("Forget Password is not activated for this user, please contact your administrator", MsgBoxStyle.Information, Clinic)
            Exit Sub
        End If
        Pass = Dr("emp_password")
        Question = Dr("FQ")
        Answer = IIf(IsDBNull(Dr("FA")), "", Dr("FA"))
        Dr.Close()

        If Trim(Answer) <> "" And StrComp(Trim(InputBox(ForgetQuestions(Question), Clinic)), Trim(Answer), CompareMethod.Text) = 0 Then
            MsgBox("Your Password is : " & PwdEncoder.DecryptPass(Pass, "&%#@?,:*"), MsgBoxStyle.Information, Clinic)
        Else
            MsgBox("Wrong Answer", MsgBoxStyle.Critical, Clinic)
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Application.Exit()
    End Sub

    ''' <summary>
    ''' The forms before it stay hidden, so closing this window while it is shown ends the program.
    ''' </summary>
    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If WasShown = True And Me.MdiParent Is Nothing And e.CloseReason = CloseReason.UserClosing Then Application.Exit()
    End Sub

    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WasShown = Me.Visible
    End Sub
End Class
