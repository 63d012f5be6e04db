' Holds the shared database state and the form and text helpers for a WinForms MDI application
' that reads an OLE DB Jet database. State closes and reopens the single connection cn. Each data
' helper calls State first (Connect, ConnectSQL, Gfn_GenerateFileNo, ApplyFormat and
' PatientSearch), then either fills a named table into the shared DataSet dbs or reads through the
' shared reader Dr. Because cn, cmd, Dr and dbs are module fields, one helper's reader must be
' closed before the next helper runs, and reusing a table name in dbs affects every caller that
' holds that table. Other routines walk fixed levels of a form's control tree to clear text boxes,
' reject apostrophes, set DateTimePicker formats and enable buttons from permission flags held
' elsewhere.
Imports System.Data.OleDb
Imports DordaNix.RMadule
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Module MainModule

    ''' <summary>
    ''' The one connection used by every helper here. State closes it and reopens it on each call,
    ''' so a reader or open command from an earlier call does not survive a later data helper call.
    ''' </summary>
    Public cn As New OleDbConnection

    ''' <summary>
    ''' Command, adapter and DataTable sets whose shapes fit Connect's ByRef parameters. Connect
    ''' points the DataTable variable at the table it fills inside dbs.
    ''' </summary>
    Public cmdRights As New OleDbCommand
    Public cmdwy_prp_hospitals As New OleDbCommand
    Public cmdCA_CITY As New OleDbCommand
    Public cmdCA_LOCATION As New OleDbCommand
    Public cmddesignation As New OleDbCommand
    Public cmdappointments As New OleDbCommand
    Public cmdSQL As New OleDbCommand
    Public adRights As New OleDbDataAdapter
    Public adwy_prp_hospitals As New OleDbDataAdapter
    Public adCA_CITY As New OleDbDataAdapter
    Public adCA_LOCATION As New OleDbDataAdapter
    Public adappointments As New OleDbDataAdapter
    Public adSQL As New OleDbDataAdapter
    Public cmdb As New OleDbCommandBuilder
    ''' <summary>
    ''' Shared DataSet that Connect, ConnectSQL and PatientSearch fill, keyed by table name. Filling
    ''' a name that is already present adds rows to the existing table instead of replacing it,
    ''' which is why chek and PatientSearch remove the table before a fresh fill.
    ''' </summary>
    Public dbs As New DataSet
    Public Rights As New DataTable
    Public wy_prp_hospitals As New DataTable
    Public CA_CITY As New DataTable
    Public CA_LOCATION As New DataTable
    Public appointments As New DataTable
    Public SQLT As New DataTable


    ''' <summary>
    ''' Clinic is the caption of every message box raised in this module.
    ''' </summary>
    Public Clinic As String = "PelnoTro"
    Public Company As String = "PelnoTro"
    ''' <summary>
    ''' cmd is the shared command for ad hoc reader queries. State binds it to cn as a text command,
    ''' so callers only set CommandText before ExecuteReader.
    ''' </summary>
    Public cmd As New OleDbCommand
    Public ad As New OleDbDataAdapter
    Public ds As New DataSet
    Public dateforma As Integer = 1
    Public CrptDateFrom As Date
    Public CrptDateTo As Date
    Public Employer As String
    Public CrptDoctor As String

    ''' <summary>
    ''' Shared reader filled by Gfn_GenerateFileNo and ApplyFormat. Each of them closes it before
    ''' returning so that the next ExecuteReader on cn can run.
    ''' </summary>
    Public Dr As OleDbDataReader

    ''' <summary>
    ''' Gb_Register is always the opposite of Gb_Trial, fixed at compile time. With Gb_Trial True,
    ''' Gb_Register is False.
    ''' </summary>
    Public Const Gb_Trial As Boolean = True
    Public Const Gb_Register As Boolean = Not Gb_Trial
    Public Const GB_Development As Boolean = False

    Public Gs_ServerPath As String

    Public setteing As Integer
    ''' <summary>
    ''' Shared current-row state. frmLoad resets rec, frec and r to empty each time a child form is
    ''' set up.
    ''' </summary>
    Public rec As DataRow
    Public frec() As DataRow
    Public r As Integer
    Public s As String
    Public FilePath As String
    Public MySerial As String
    Public UpdateFilePath As String
    Public clinicID As Integer
    Public adver As Boolean


    ''' <summary>
    ''' These fields are declared without As, so each is typed Object and is read late-bound.
    ''' </summary>
    Public User_ClinicData
    Public User_Treatment
    Public User_Staff
    Public User_Insurance
    Public User_Groups
    Public User_Pro_Cat
    Public User_Products
    Public User_ExpCategory
    Public User_Diseases
    Public User_Specialiest
    Public User_Referral
    Public User_Supplier
    Public User_AccessRight
    Public User_PatFile
    Public User_PatMedical
    Public User_Prescription
    Public User_PatPhoto
    Public User_Appointment
    Public User_Follow
    Public User_Invoices
    Public User_Expenses
    Public User_ProfitLoss
    Public User_Purchase
    Public User_Returns
    Public User_Genitic
    Public User_Reminder
    Public User_Events

    ''' <summary>
    ''' Tells Gfn_GenerateFileNo how to number. Auto gives a zero-padded number, Text adds the
    ''' prefix or "/" suffix text to that number, Manual returns an empty string, and None sets no
    ''' result, so the function returns Nothing.
    ''' </summary>
    Public Enum FileNoType
        FileNoNone = 0
        FileNoAuto
        FileNoText
        FileNoManual
    End Enum
    Public Gd_Patient_File_No As FileNoType
    Public Gs_Patient_File_Prefix As String
    Public Gd_Invoice_File_No As FileNoType
    Public Gs_Invoice_File_Prefix As String
    Public Gd_Dispense_File_No As FileNoType
    Public Gs_Dispense_File_Prefix As String
    Public Gd_Purchase_File_No As FileNoType
    Public Gs_Purchase_File_Prefix As String
    Public Gd_Charge_File_No As FileNoType
    Public Gs_Charge_File_Prefix As String
    Public Gi_ShowReminder As Integer
    ''' <summary>
    ''' Thousands separators with two fixed decimals; for example 1234.5 formats as "1,234.50" and 0
    ''' as "0.00".
    ''' </summary>
    Public Const Gs_CurrencyFormat As String = "###,###,##0.00"
    ''' <summary>
    ''' Values 0 to 4 choose the pattern that CL_DateFormat applies. Any other value leaves the
    ''' picker unchanged.
    ''' </summary>
    Public Gd_DateFormat As Integer
    ''' <summary>
    ''' Used only by PatientSearch. After each search DTPA refers to the "PASE" table inside dbs,
    ''' and the next search drops that table from dbs before filling a new one.
    ''' </summary>
    Public CMDPA As New OleDbCommand
    Public DAPA As New OleDbDataAdapter
    Public DTPA As New DataTable
    ''' <summary>
    ''' Loads every row and column of tablename into dbs under the same name, then points the
    ''' caller's DataTable variable at that table through ByRef. The name is concatenated into the
    ''' SQL, so it must be a plain table name. If dbs already holds the name, rows are added to the
    ''' existing table, so call chek first to get a fresh copy.
    ''' </summary>
    Public Sub Connect(ByRef Cmd As OleDbCommand, ByRef Ad As OleDbDataAdapter, ByRef table As DataTable, ByVal tablename As String)
        ' Makes sure cn is freshly open with the current connection string before the adapter uses
        ' it.
        State()
        With Cmd
            .Connection = cn
            .CommandType = CommandType.Text
            .CommandText = "select * from " & tablename
        End With
        Cmd.Connection = cn
        Cmd.CommandType = CommandType.Text
       
        Ad.SelectCommand = Cmd
        Ad.Fill(dbs, tablename)
        ' After Fill, dbs.Tables(tablename) is the filled table. For example, Connect(cmdCA_CITY,
        ' adCA_CITY, CA_CITY, "CA_CITY") leaves CA_CITY referring to dbs.Tables("CA_CITY").
        table = dbs.Tables(tablename)
        ' Closes cn through the command. The filled DataTable is disconnected and stays usable
        ' after this.
        Cmd.Connection.Close()

    End Sub

    ''' <summary>
    ''' A is late-bound and must expose a text property. When that text is not numeric, including
    ''' when it is empty, a Backspace keystroke goes to the focused control, which removes the
    ''' character before the caret.
    ''' </summary>
    Public Sub IsNumber(ByVal A)
        If IsNumeric(A.text) = False Then
            SendKeys.Send("{backspace}")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the digits and decimal points of Pri and drops everything else. At most one point is
    ''' kept when there are several. For example, "12.5a" gives "12.5", "abc" gives "", and
    ''' "3.14.15" gives "3.14" because scanning stops at the second point.
    ''' </summary>
    Public Function checkDouble(ByVal Pri As String) As String
        Dim Db As Boolean = False
        Dim c As Char
        Dim i As Integer
        Dim j As Byte = 0
        Dim Dnum As Integer = 0
        Dim Ts As String = Pri
        Dim Fs As String = ""
        Dim testnum As String = ""
        ' A lone "0" is returned as is, before any filtering.
        If Pri.Length = 1 And Pri = "0" Then
            Return "0"
        End If
        ' The first pass counts the points. With exactly one point, every point is kept by the
        ' branch below.
        For Each c In Ts
            If c = "." Then
                Dnum += 1
            End If
        Next
        For Each c In Ts
            If IsNumeric(c) Then
                Fs = Fs & c
            ElseIf Dnum = 1 And c = "." Then
                Fs = Fs & c
            ElseIf c = "." Then
                ' With two or more points, j marks that the first point was already kept. The next
                ' point ends the scan and drops everything after it.
                If j = 0 Then
                    Fs = Fs & c
                    j = 1
                Else
                    Dnum = 0
                    Exit For
                End If
            End If
        Next
        testnum = Fs
        Dnum = 0
        Return testnum
    End Function

    ''' <summary>
    ''' Rewrites TextB.Text as the leading run of allowed characters and stops at the first
    ''' character that is not allowed. If the text is longer than lengtS, the loop exits on the
    ''' first character and the box ends up empty. For example, with lengtS 4, "ab1c" becomes "ab"
    ''' when WithSpace is 0, and "abcde" becomes "".
    ''' </summary>
    Public Sub checkChars(ByVal TextB As Control, Optional ByVal WithSpace As Byte = 0, Optional ByVal lengtS As Integer = 4)
        Dim name As String = ""
        Dim ch As Object
        Dim Me_str As String = ""
        Dim CH2 As Int32
        Dim st As String
        ' WithSpace is a Byte, so False compares as 0. A value of 0 trims the text and allows
        ' ASCII letters only. Any other value keeps the text untrimmed and also allows spaces and
        ' digits.
        If WithSpace = False Then
            name = Trim(TextB.Text)
            For Each ch In name
                st = ch
                ' Character codes 65-90 are A-Z, 97-122 are a-z, 48-57 are digits and 32 is the
                ' space.
                CH2 = Asc(st)
                If name.Length <= lengtS Then
                    If (CH2 >= 97 And CH2 <= 122) Or (CH2 >= 65 And CH2 <= 90) Then
                        Me_str = (Me_str) & (ch)
                    Else
                        Exit For
                    End If
                Else
                    Exit For
                End If
            Next
        Else
            name = TextB.Text
            For Each ch In name
                st = ch
                CH2 = Asc(st)
                If name.Length <= lengtS Then
                    If ((CH2 >= 97 And CH2 <= 122) Or (CH2 >= 65 And CH2 <= 90)) Or CH2 = 32 Then
                        Me_str = (Me_str) & (ch)
                    ElseIf ((CH2 >= 48) And (CH2 <= 57)) Then
                        Me_str = (Me_str) & (ch)
                    Else
                        Exit For
                    End If
                Else
                    Exit For
                End If
            Next
        End If
        ' An End keystroke is queued for the focused control, and then the filtered text is
        ' written back.
        SendKeys.Send("{end}")
        TextB.Text = Me_str
    End Sub

    ''' <summary>
    ''' Returns the first character upper-cased and the rest lower-cased. For example, "hELLO" gives
    ''' "Hello" and "a" gives "A". An empty string is returned unchanged.
    ''' </summary>
    Public Function upper(ByVal sstring As String) As String
        If sstring = "" Then
        Else
            sstring = sstring.Substring(0, 1).ToUpper.Chars(0).ToString & sstring.Substring(1, sstring.Length - 1).ToLower
        End If

        Return sstring


    End Function


    ''' <summary>
    ''' Closes cn and reopens it against the Jet database at appPath. The connection string can only
    ''' be set on a closed connection, which is why Close comes first. The State check then always
    ''' succeeds. Any failure shows a message and ends the process with exit code 1, so callers
    ''' never continue without a connection.
    ''' </summary>
    Public Sub State()
        Dim i As Integer = 0
        cn.Close()
        Try
            If cn.State = ConnectionState.Closed Then
                cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & appPath & ";Mode=ReadWrite|Share Deny None;Persist Security Info=False"
                cn.Open()


            End If
            ' Binds the shared command to the reopened connection so that reader-based helpers
            ' only need to set CommandText.
            cmd.Connection = cn
            cmd.CommandType = System.Data.CommandType.Text
        Catch ex As Exception
            MsgBox("Connection To DataBase Faild", MsgBoxStyle.Critical, Clinic)
            Application.Exit()
            ' Environment.Exit ends the process at once, even if Application.Exit returns control
            ' to this method.
            System.Environment.Exit(1)
        End Try

    End Sub
    ''' <summary>
    ''' Drops a table from dbs so that the next Connect or ConnectSQL under that name builds a new
    ''' table instead of adding to the old rows. Does nothing if the name is absent.
    ''' </summary>
    Public Sub chek(ByVal tables As String)
        If dbs.Tables.Contains(tables) = True Then
            dbs.Tables.Remove(tables)
        End If
    End Sub
    Public Function ChkValidEmail(ByVal Email As String) As Boolean
        Return Regex.IsMatch(Email, "^([\w-\.]+)@((\[[0-9]{1,3}\." & _
                                    "[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0" & _
                                    "-9]{1,3})(\]?)$")
    End Function
    ''' <summary>
    ''' Closes every MDI child of Main.
    ''' </summary>
    Public Sub closeall()
        Dim Frm As Form
        For Each Frm In Main.MdiChildren
            Frm.Close()
        Next
    End Sub
    Public Sub Minimizeall()
        Dim Frm As Form
        For Each Frm In Main.MdiChildren
            Frm.WindowState = FormWindowState.Minimized
        Next
    End Sub
    Public Sub Normalizeall()
        Dim Frm As Form
        For Each Frm In Main.MdiChildren
            Frm.WindowState = FormWindowState.Normal
        Next
    End Sub

    ''' <summary>
    ''' Closes each MDI child whose Name differs from frm.Name. The match is by name, so every open
    ''' instance with that name is kept. For each match, frm itself is minimized, and the shared
    ''' frmOpen flag is set when opened is True.
    ''' </summary>
    Public Sub closeallButNotThis(ByRef frm As Form, ByVal frmname As FormName, Optional ByVal opened As Boolean = False)
        Dim f As Form
        For Each f In Main.MdiChildren

            If Not f.Name = frm.Name Then
                f.Close()
            Else
                If opened Then
                    frmOpen = True
                End If
                frm.WindowState = FormWindowState.Minimized


            End If

        Next
    End Sub

    ''' <summary>
    ''' Makes x an MDI child of Main, places it at the top-left of the client area, and resets the
    ''' shared row state and Gs_SelectionFormula, so nothing from the previously loaded form carries
    ''' over.
    ''' </summary>
    Public Sub frmLoad(ByVal x As Form)
        x.MdiParent = Main
        rec = Nothing
        frec = Nothing
        r = 0
        Dim loc As Point
        loc.X = 0
        loc.Y = 0
        x.Location = loc
        Gs_SelectionFormula = ""
    End Sub
    ''' <summary>
    ''' Empties text boxes placed directly on the form and text boxes one level inside a GroupBox.
    ''' Panels, tab pages and deeper nesting are left untouched.
    ''' </summary>
    Public Sub Clear(ByVal frm As Form)
        For Each Ctl In frm.Controls
            If TypeOf Ctl Is TextBox Then
                Ctl.text = ""
            End If
            If TypeOf Ctl Is GroupBox Then
                For Each TextBox2 In Ctl.controls
                    If TypeOf TextBox2 Is TextBox Then
                        TextBox2.text = ""
                    End If
                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Sets the "blank" error on an empty text box. A filled box gets no SetError call, so an error
    ''' set earlier stays until the caller clears it.
    ''' </summary>
    Public Sub BeebErr(ByRef txt As TextBox, ByRef err As ErrorProvider)
        If txt.Text = "" Then
            err.SetError(txt, "Cannot leave this Field blank")
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Index 0 counts as "nothing chosen" and sets the error. A combo with no selection (index -1)
    ''' is not flagged, and an error set earlier stays when a valid item is chosen.
    ''' </summary>
    Public Sub BeebErr(ByRef cmb As ComboBox, ByRef err As ErrorProvider)
        If cmb.SelectedIndex = 0 Then
            err.SetError(cmb, "Please Select an Item")
            Exit Sub
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Selects the first item that matches and leaves the selection unchanged when none matches. A
    ''' non-blank strValue is compared with each trimmed item text. strValue itself is not trimmed,
    ''' so surrounding spaces in it prevent a match. Otherwise the item whose GetItemData value
    ''' equals intVal is chosen.
    ''' </summary>
    Public Sub SelectCombo(ByVal cmbBox As ComboBox, ByVal intVal As Integer, Optional ByVal strValue As String = "")
        Dim Intloop As Integer
        For Intloop = 0 To cmbBox.Items.Count - 1
            If Trim(strValue) <> "" Then
                If Trim(cmbBox.Items(Intloop)) = strValue Then
                    cmbBox.SelectedIndex = Intloop
                    Exit Sub
                End If
            Else
                If GetItemData(cmbBox, Intloop) = intVal Then
                    cmbBox.SelectedIndex = Intloop
                    Exit Sub
                End If
            End If
        Next Intloop
    End Sub

    ''' <summary>
    ''' Reads MAX(Ls_Column) from Ls_Table and returns the next number as five zero-padded digits
    ''' ("0000#"), for example a maximum of 41 gives "00042". In Text mode, Ls_FileNoText is a
    ''' prefix, or a suffix when it starts with "/". The return type is Object, and FileNoNone
    ''' assigns nothing, so it returns Nothing.
    ''' </summary>
    Public Function Gfn_GenerateFileNo(ByVal Ls_Table As String, ByVal Ls_Column As String, ByVal Li_FileNo As FileNoType, ByVal Ls_FileNoText As String)

        State()
        cmd.CommandText = "select max(" & Ls_Column & ") as maxid from " & Ls_Table
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' An aggregate without GROUP BY returns one row even for an empty table, with a NULL
        ' maximum. So this branch is normally skipped, and empty tables reach the IsDBNull checks
        ' below.
        If Not Dr.HasRows Then
            Select Case Li_FileNo
                Case FileNoType.FileNoAuto
                    Gfn_GenerateFileNo = Format(1, "0000#")
                Case FileNoType.FileNoText
                    If Left(Ls_FileNoText, 1) = "/" Then
                        Gfn_GenerateFileNo = Format(1, "0000#") & Ls_FileNoText
                    Else
                        Gfn_GenerateFileNo = Ls_FileNoText & Format(1, "0000#")
                    End If
                Case FileNoType.FileNoManual
                    Gfn_GenerateFileNo = ""
            End Select
        Else
            Select Case Li_FileNo
                Case FileNoType.FileNoAuto
                    Try
                        ' A NULL maximum counts as 0, so the result is "00001". A maximum of 41
                        ' gives "00042". If the addition or formatting throws, for example on a
                        ' maximum that is not numeric, the result falls back to "00001".
                        Gfn_GenerateFileNo = Format(IIf(IsDBNull(Dr("maxid")), 0, Dr("maxid")) + 1, "0000#")

                    Catch ex As Exception
                        Gfn_GenerateFileNo = Format(1, "0000#")
                    End Try
                Case FileNoType.FileNoText
                    Try
                        ' In Text mode a NULL maximum gives number 0, not 1. For example, prefix
                        ' "INV" gives "INV00000", and suffix "/A" gives "00000/A".
                        If IsDBNull(Dr("maxid")) Then
                            If Left(Ls_FileNoText, 1) = "/" Then
                                Gfn_GenerateFileNo = Format(0, "0000#") & Ls_FileNoText
                            Else
                                Gfn_GenerateFileNo = Ls_FileNoText & Format(0, "0000#")
                            End If
                        Else
                            ' When the stored maximum does not contain the text, the whole value
                            ' is incremented. For example, a maximum of 7 with prefix "INV" gives
                            ' "INV00008".
                            If InStr(Dr("maxid"), Ls_FileNoText) = 0 Then
                                If Left(Ls_FileNoText, 1) = "/" Then
                                    Gfn_GenerateFileNo = Format(IIf(IsDBNull(Dr("maxid")), 0, Dr("maxid")) + 1, "0000#") & Ls_FileNoText
                                Else
                                    Gfn_GenerateFileNo = Ls_FileNoText & Format(IIf(IsDBNull(Dr("maxid")), 0, Dr("maxid")) + 1, "0000#")
                                End If
                            Else
                                ' In suffix form, the number is the part before the text:
                                ' "00012/A" gives "00012", so the result is "00013/A". In prefix
                                ' form, the number is what follows the prefix's length: "INV00012"
                                ' gives "00012", so the result is "INV00013".
                                If Left(Ls_FileNoText, 1) = "/" Then
                                    Gfn_GenerateFileNo = Format(IIf(IsDBNull(Dr("maxid")), 0, Left(Dr("maxid"), InStr(Dr("maxid"), Ls_FileNoText) - 1)) + 1, "0000#") & Ls_FileNoText
                                Else
                                    Gfn_GenerateFileNo = Ls_FileNoText & Format(IIf(IsDBNull(Dr("maxid")), 0, Mid(Dr("maxid"), Len(Ls_FileNoText) + 1)) + 1, "0000#")
                                End If
                            End If
                        End If
                    Catch ex As Exception
                        ' Any failure while parsing the stored value falls back to number 0 with
                        ' the text attached, for example "INV00000".
                        If Left(Ls_FileNoText, 1) = "/" Then
                            Gfn_GenerateFileNo = Format(0, "0000#") & Ls_FileNoText
                        Else
                            Gfn_GenerateFileNo = Ls_FileNoText & Format(0, "0000#")
                        End If
                    End Try
                Case FileNoType.FileNoManual
                    Gfn_GenerateFileNo = ""
            End Select
        End If
        ' Releases the shared reader so that later commands on cn can execute.
        Dr.Close()

    End Function

    ''' <summary>
    ''' Only sets CustomFormat. The picker shows it only while its Format is Custom, which
    ''' FormValidate and DateFormat set.
    ''' </summary>
    Public Sub CL_DateFormat(ByVal dtp As DateTimePicker)
        If Gd_DateFormat = 0 Then
            dtp.CustomFormat = "dd-MMM-yyyy"
            Exit Sub
        End If
        If Gd_DateFormat = 1 Then
            dtp.CustomFormat = "MMM dd, yyyy"
            Exit Sub
        End If
        If Gd_DateFormat = 2 Then
            dtp.CustomFormat = "MMMM dd, yyyy"
            Exit Sub
        End If
        If Gd_DateFormat = 3 Then
            dtp.CustomFormat = "dd/MM/yyyy"
            Exit Sub
        End If
        If Gd_DateFormat = 4 Then
            dtp.CustomFormat = "MM/dd/yyyy"
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' "it's" becomes "it''s". The parameter and result are untyped, so both are Object.
    ''' </summary>
    Public Function cleantxt(ByVal sql)
        cleantxt = Replace(sql, "'", "''")
    End Function
    ''' <summary>
    ''' Works like Connect but runs the given SQL and stores the result in dbs under tablename. The
    ''' same rule about adding rows to an existing table applies, so remove the name first when the
    ''' table must be replaced.
    ''' </summary>
    Public Sub ConnectSQL(ByRef Cmd As OleDbCommand, ByRef Ad As OleDbDataAdapter, ByRef table As DataTable, ByVal tablename As String, ByVal sql As String)
        State()
        With Cmd
            .Connection = cn
            .CommandType = CommandType.Text
            .CommandText = sql
        End With
        Cmd.Connection = cn
        Cmd.CommandType = CommandType.Text

        Ad.SelectCommand = Cmd
        Ad.Fill(dbs, tablename)
        table = dbs.Tables(tablename)
        Cmd.Connection.Close()

    End Sub

    Public Function OpenEmail(ByVal EmailAddress As String, Optional ByVal Subject As String = "", Optional ByVal Body As String = "") As Boolean
        Dim m_EmailSuccesful As Boolean = True
        Dim EmailTo As String
        EmailTo = EmailAddress
        If LCase(Left(EmailTo, 7)) <> "mailto:" Then
            EmailTo = "mailto:" & EmailTo
        End If
        If Subject <> "" Then
            EmailTo = EmailTo & "?subject=" & System.Uri.EscapeDataString(Subject)
        End If
        If Body <> "" Then
            EmailTo = EmailTo & IIf(Subject = "", "?", "&")
            EmailTo = EmailTo & "body=" & System.Uri.EscapeDataString(Body)
        End If
        Try
            ' Open the default mail client.
            System.Diagnostics.Process.Start(EmailTo)
        Catch
            ' Failed.
            m_EmailSuccesful = False
        End Try
        OpenEmail = m_EmailSuccesful
    End Function 'OpenEmail

    ''' <summary>
    ''' Looks for an apostrophe in text controls at a fixed set of nesting shapes. For the first hit
    ''' it focuses that control, shows a message and returns False. It returns True when none is
    ''' found. Controls nested deeper than the shapes checked below are not examined.
    ''' </summary>
    Public Function TextValidation(ByRef Form As Form) As Boolean
        For Each TEXTBOXES In Form.Controls
            If TypeOf TEXTBOXES Is TextBox Then
                If TEXTBOXES.Text.Contains("'") = True Then
                    TEXTBOXES.Focus()
                    MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                    Return False
                End If
            End If
            ' Every direct child of a GroupBox is checked here, whatever its type, so a label or
            ' button whose caption contains an apostrophe also fails validation.
            If TypeOf TEXTBOXES Is GroupBox Then
                For Each GrpBox In TEXTBOXES.controls
                    If GrpBox.Text.Contains("'") = True Then
                        GrpBox.Focus()
                        MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                        Return False

                    End If
                Next
            End If
            ' Text boxes two levels down: inside a container that sits in a GroupBox on the form.
            If TypeOf TEXTBOXES Is GroupBox Then
                For Each GrpBox In TEXTBOXES.controls
                    For Each txtB In GrpBox.controls
                        If TypeOf txtB Is TextBox Then
                            If txtB.Text.Contains("'") = True Then
                                txtB.Focus()
                                MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                                Return False

                            End If
                        End If
                    Next
                Next
            End If
            ' Text boxes three levels down inside a GroupBox.
            If TypeOf TEXTBOXES Is GroupBox Then
                For Each Group In TEXTBOXES.controls
                    For Each Group2 In Group.controls
                        For Each Control In Group2.controls
                            If TypeOf Control Is TextBox Then
                                If Control.Text.Contains("'") = True Then
                                    Control.Focus()
                                    MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                                    Return False
                                End If
                            End If
                        Next
                    Next
                Next
            End If
            ' Only direct children of a Panel are checked, and only if they are text boxes.
            If TypeOf TEXTBOXES Is Panel Then
                For Each PanelText In TEXTBOXES.controls
                    If TypeOf PanelText Is TextBox Then
                        If PanelText.Text.Contains("'") = True Then
                            PanelText.Focus()
                            MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                            Return False
                        End If

                    End If
                Next
            End If
            ' Text boxes placed directly on a tab page. The next block covers text boxes inside a
            ' GroupBox on a tab page.
            If TypeOf TEXTBOXES Is TabControl Then
                For Each TabText In TEXTBOXES.controls
                    If TypeOf TabText Is TabPage Then
                        For Each TabPageControl In TabText.controls
                            If TypeOf TabPageControl Is TextBox Then
                                If TabPageControl.Text.Contains("'") = True Then
                                    TabPageControl.Focus()
                                    MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                                    Return False
                                End If
                            End If
                        Next

                    End If
                Next
            End If
            If TypeOf TEXTBOXES Is TabControl Then
                For Each TabText In TEXTBOXES.controls
                    If TypeOf TabText Is TabPage Then
                        For Each TabPageControl In TabText.controls
                            If TypeOf TabPageControl Is GroupBox Then
                                For Each GrpText In TabPageControl.controls
                                    If TypeOf GrpText Is TextBox Then
                                        If GrpText.Text.Contains("'") = True Then
                                            GrpText.Focus()
                                            MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
                                            Return False
                                        End If
                                    End If
                                Next

                            End If
                        Next
                    End If
                Next
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Sets every reached DateTimePicker to Custom format with GsDateDay. It also enables or
    ''' disables known buttons and "GrpSearch" group boxes from emp_All, emp_Search and emp_delete.
    ''' It reaches controls on the form, one level into GroupBoxes, and inside TabPages of a
    ''' TabControl. Inside a Panel, only DateTimePickers are handled.
    ''' </summary>
    Public Sub FormValidate(ByRef Form As Form)

        For Each Contral In Form.Controls
            If TypeOf Contral Is DateTimePicker Then
                Contral.Format = DateTimePickerFormat.Custom
                Contral.CustomFormat = GsDateDay
            End If
            If TypeOf Contral Is Panel Then
                For Each con In Contral.controls
                    If TypeOf con Is DateTimePicker Then
                        con.Format = DateTimePickerFormat.Custom
                        con.CustomFormat = GsDateDay
                    End If
                Next
            End If
            If TypeOf Contral Is Button Then
                Select Case Contral.Name
                    Case "cmdSearch"
                        If Not emp_All Then
                            Contral.enabled = False
                        Else
                            Contral.enabled = True
                        End If
                        ' The second If overwrites the first, so a search button ends up enabled
                        ' exactly when emp_Search is True. For example, emp_All False with
                        ' emp_Search True leaves it enabled.
                        If Not emp_Search Then
                            Contral.enabled = False
                        Else
                            Contral.enabled = True
                        End If
                    Case "cmdDelete", "cmdDelete"
                        If Not emp_All Then
                            Contral.enabled = False
                        Else
                            Contral.enabled = True
                        End If
                        ' As with search, the later check wins, so a delete button's Enabled ends
                        ' up equal to emp_delete.
                        If Not emp_delete Then
                            Contral.enabled = False
                        Else
                            Contral.enabled = True
                        End If
                    ' The add, edit, save and clear buttons listed here follow emp_All alone.
                    Case "CmdAdd", "cmdEdit", "cmdSave", "cmdClear", "CmdClear", "cmdsave", "cmdedit", "cmddelete", "cmdDelete"
                        If Not emp_All Then
                            Contral.enabled = False
                        Else
                            Contral.enabled = True
                        End If
                End Select


            End If
            If TypeOf Contral Is GroupBox Then


                ' A GrpSearch placed directly on the form also ends up following emp_Search only.
                If Contral.Name = "GrpSearch" Then
                    If Not emp_All Then
                        Contral.enabled = False
                    Else
                        Contral.enabled = True
                    End If
                    If Not emp_Search Then
                        Contral.enabled = False
                    Else
                        Contral.enabled = True
                    End If
                End If


                For Each con In Contral.controls
                    ' A GrpSearch nested in a group box also follows emp_Search, the later check.
                    If con.Name = "GrpSearch" Then
                        If Not emp_All Then
                            con.enabled = False
                        Else
                            con.enabled = True
                        End If
                        If Not emp_Search Then
                            con.enabled = False
                        Else
                            con.enabled = True
                        End If
                    End If
                    If TypeOf con Is Button Then

                        Select Case con.Name
                            Case "cmdSearch"
                                If Not emp_All Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                                If Not emp_Search Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                            Case "cmdDelete", "cmdDelete"
                                If Not emp_All Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                                If Not emp_delete Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If

                            Case "CmdAdd", "cmdEdit", "cmdSave", "cmdClear", "CmdClear", "cmdsave", "cmdedit", "cmddelete", "cmdDelete"
                                If Not emp_All Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                        End Select
                    End If
                    If TypeOf con Is DateTimePicker Then
                        con.Format = DateTimePickerFormat.Custom
                        con.CustomFormat = GsDateDay
                    End If
                Next
            End If
            ' Only direct children of each TabPage are handled. A GrpSearch found there follows
            ' emp_Search, and buttons follow the same rules as above.
            If TypeOf Contral Is TabControl Then
                For Each TabItem In Contral.controls
                    If TypeOf TabItem Is TabPage Then
                        For Each cont In TabItem.controls
                            If TypeOf cont Is GroupBox Then
                                If cont.Name = "GrpSearch" Then
                                    If Not emp_All Then
                                        cont.enabled = False
                                    Else
                                        cont.enabled = True
                                    End If
                                    If Not emp_Search Then
                                        cont.enabled = False
                                    Else
                                        cont.enabled = True
                                    End If

                                End If


                            End If
                            If TypeOf cont Is Button Then
                                Select Case cont.Name
                                    Case "cmdSearch"
                                        If Not emp_All Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If
                                        If Not emp_Search Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If
                                    Case "cmdDelete", "cmdDelete"
                                        If Not emp_All Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If
                                        If Not emp_delete Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If
                                    Case "CmdAdd", "cmdEdit", "cmdSave", "cmdClear", "CmdClear", "cmdsave", "cmdedit", "cmddelete", "cmdDelete"
                                        If Not emp_All Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If

                                End Select
                            End If
                            If TypeOf cont Is DateTimePicker Then
                                cont.Format = DateTimePickerFormat.Custom
                                cont.CustomFormat = GsDateDay
                            End If
                        Next
                    End If
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Formats DateTimePickers like FormValidate, but it sets button states only inside GroupBoxes
    ''' and TabPages, with one check per button. Search follows emp_Search, delete follows
    ''' emp_delete, and only the exact names CmdAdd, cmdEdit, cmdSave and cmdClear follow emp_All.
    ''' Buttons placed directly on the form, and anything inside a Panel, keep their state.
    ''' </summary>
    Public Sub DateFormat(ByRef Form As Form)

        For Each Contral In Form.Controls
            If TypeOf Contral Is DateTimePicker Then
                Contral.Format = DateTimePickerFormat.Custom
                Contral.CustomFormat = GsDateDay
            End If

            If TypeOf Contral Is GroupBox Then


                For Each con In Contral.controls

                    If TypeOf con Is Button Then
                        Select Case con.Name
                            Case "cmdSearch"
                                If Not emp_Search Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                            Case "cmdDelete"
                                If Not emp_delete Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                            Case "CmdAdd", "cmdEdit", "cmdSave", "cmdClear"
                                If Not emp_All Then
                                    con.enabled = False
                                Else
                                    con.enabled = True
                                End If
                        End Select
                    End If
                    If TypeOf con Is DateTimePicker Then
                        con.Format = DateTimePickerFormat.Custom
                        con.CustomFormat = GsDateDay
                    End If
                Next
            End If
            If TypeOf Contral Is TabControl Then
                For Each TabItem In Contral.controls
                    If TypeOf TabItem Is TabPage Then
                        For Each cont In TabItem.controls
                            If TypeOf cont Is Button Then
                                Select Case cont.Name
                                    Case "cmdSearch"
                                        If Not emp_Search Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If
                                    Case "cmdDelete"
                                        If Not emp_delete Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If
                                    Case "CmdAdd", "cmdEdit", "cmdSave", "cmdClear"
                                        If Not emp_All Then
                                            cont.enabled = False
                                        Else
                                            cont.enabled = True
                                        End If

                                End Select
                            End If
                            If TypeOf cont Is DateTimePicker Then
                                cont.Format = DateTimePickerFormat.Custom
                                cont.CustomFormat = GsDateDay
                            End If
                        Next
                    End If
                Next
            End If
        Next

    End Sub

    ''' <summary>
    ''' Restores the form only when it is minimized. A maximized form stays maximized.
    ''' </summary>
    Public Sub NormalizeForm(ByVal Frm As Form)
        If Frm.WindowState = FormWindowState.Minimized Then Frm.WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Finds whether forms named "frmReport" or "frmphotoreport" are open and then closes them
    ''' through their default instances. Closing after the scan keeps OpenForms from changing while
    ''' it is being indexed. Any exception is swallowed, so the caller always continues.
    ''' </summary>
    Public Sub ReportState()
        Dim frmReportstate As Boolean
        Dim frmPhotoreportstate As Boolean
        Try
            For i = 0 To My.Application.OpenForms.Count - 1
                If My.Application.OpenForms.Item(i).Name = "frmReport" Then
                    frmReportstate = True
                End If
                If My.Application.OpenForms.Item(i).Name = "frmphotoreport" Then
                    frmPhotoreportstate = True
                End If

            Next
            If frmReportstate Then
                frmReport.Close()
            End If
            If frmPhotoreportstate Then
                frmphotoreport.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reads setting_value from Settings row 5 and applies the matching pattern to the picker and
    ''' to the shared DateFormate. If several rows match, the last one wins. With no row, Num stays
    ''' 0 and "MMM dd, yyyy" is used. Any value other than 0 or 1 leaves the picker's previous
    ''' CustomFormat, now shown in Custom format.
    ''' </summary>
    Public Sub ApplyFormat(ByVal DTP As DateTimePicker)
        Dim Num As Integer
        State()
        DTP.Format = DateTimePickerFormat.Custom
        cmd.CommandText = "Select * from Settings where settingId = 5"
        Dr = cmd.ExecuteReader
        While Dr.Read
            Num = Dr.Item("setting_value")
        End While
        Dr.Close()
        Select Case Num
            Case 1
                DTP.CustomFormat = "dd MMM, yyyy"
                DateFormate = "dd MMM, yyyy"
            Case 0
                DTP.CustomFormat = "MMM dd, yyyy"
                DateFormate = "MMM dd, yyyy"
        End Select
    End Sub
    ''' <summary>
    ''' Returns patients from PATIENT_DETAILS as a DataTable. renum 1 or 2 limits the rows to 10 or
    ''' 20, and any other value returns all rows. isnum True matches cond as a prefix of the
    ''' registration number or the mobile number. Otherwise ntype 0 matches the first name and 1 the
    ''' last name, and other values add no filter. Filtered results are sorted by registration
    ''' number ascending, unfiltered ones descending.
    ''' </summary>
    Public Function PatientSearch(ByVal isnum As Boolean, ByVal ntype As Byte, ByVal renum As Byte, ByVal cond As String) As DataTable
        State()

        Dim Sql As String
        Dim withTop As Object = ""
        Dim Wh As String = ""
        Dim Prm As New List(Of String)
        Select Case renum
            Case 0
                withTop = ""
            Case 1
                withTop = " Top 10 "
            Case 2
                withTop = " Top 20 "
        End Select
        If isnum = True Then
            If cond <> "" Then
                If Wh = "" Then
                    Wh = " PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ? "
                Else
                    Wh = " and PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?  "
                End If
                ' The filter has two ? placeholders, so the same prefix is added twice. OLE DB
                ' binds parameters by position, in the order they are added.
                Prm.Add(Trim(cond) & "%")
                Prm.Add(Trim(cond) & "%")
            End If
        Else
            If Trim(cond) <> "" Then
                Select Case ntype
                    Case 0
                        If Wh = "" Then
                            Wh = " Patient_Details.patient_firstname like ? "
                        Else
                            Wh = " and Patient_Details.patient_firstname like ? "
                        End If
                        ' For example, cond " Sm " with ntype 0 becomes the parameter "Sm%", which
                        ' matches first names starting with Sm.
                        Prm.Add(Trim(cond) & "%")
                    Case 1
                        If Wh = "" Then
                            Wh = " Patient_Details.patient_lastname like ? "
                        Else
                            Wh = " and Patient_Details.patient_lastname like ? "
                        End If
                        Prm.Add(Trim(cond) & "%")
                End Select
            End If
        End If


        Sql = ""
        ' The Owner column is "first last" when Pet_Owner_SP is 0 and the first name alone
        ' otherwise. Owner Type follows the same test and gives 'Person' or 'Company'. In Jet SQL,
        ' TOP with ORDER BY also returns rows that tie with the last one, so more than 10 or 20
        ' rows can come back.
        Sql = "Select " & withTop & " Patient_Details.patientId,IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, " & _
                     "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], " & _
                     "PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, " & _
                     "PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname " & _
                     "FROM PATIENT_DETAILS"

        If Wh <> "" Then
            Sql = Sql & " where " & Wh & " ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql = Sql & " ORDER BY Patient_Details.patient_regno Desc"
        End If

        With CMDPA
            .Connection = cn
            .CommandType = CommandType.Text
            .CommandText = Sql
        End With
        ' CMDPA is shared, so parameters from the previous search are cleared before the current
        ' ones are added in placeholder order.
        CMDPA.Parameters.Clear()
        For Each Pv As String In Prm
            CMDPA.Parameters.AddWithValue("?", Pv)
        Next

        ' Removing the old "PASE" table makes Fill create a new one instead of adding to the last
        ' results. A table returned by an earlier call is detached from dbs but still usable by
        ' its holder.
        If dbs.Tables.Contains("PASE") = True Then
            dbs.Tables.Remove("PASE")
        End If

        CMDPA.Connection = cn
        CMDPA.CommandType = CommandType.Text
        DAPA.SelectCommand = CMDPA
        DAPA.Fill(dbs, "PASE")
        DTPA = dbs.Tables("PASE")
        ' Closes cn. The returned table is disconnected and holds the rows already read.
        CMDPA.Connection.Close()
        Return DTPA
    End Function
    

End Module
