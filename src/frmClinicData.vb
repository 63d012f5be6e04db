''' <summary>
''' Loads the clinic's setup row into this form, lets the user edit it, and writes it back with one
''' UPDATE keyed by the row id read at load. Each file-number setting for patient, invoice,
''' dispense, purchase and charge is stored as code 1, 2 or 3 and shown as combo index 0, 1 or 2,
''' with a prefix box that only index 1 needs. The chosen logo's dialog FileName stays on the form
''' until Save, which copies that file into an images folder and stores the new path, or keeps
''' FilePath when the copy throws. Adding or deleting a currency changes the currencies table at
''' once and reloads the currency combo. After a save, the tax settings and numbering values are
''' copied into variables outside the form, so the rest of the program sees them without a restart.
''' </summary>
Public Class frmClinicData
    Dim filePatNum, fileInvNum As Integer

   
    Private Sub frmClinicData_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Normalizeall()
    End Sub

   
    Private Sub frmClinicData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' loadCMB must run before the stored date-format and financial-month indexes are applied
        ' below, since setting SelectedIndex past the end of an empty item list throws.
        Call loadCMB()
        ' The currency list has to be filled before SelectCombo picks the saved currency further
        ' down; each row carries currency_id as code and the name with its symbol in brackets as
        ' the text.
        Call LoadCombo(cmbCurrency, "currencies", "select currency_id as code,currency_name+'('+currency_symbol+')' as name from currencies order by currency_name", "", 0)


        Dim cmpet, cmint, cmdis, cmpur, cmchar As Integer
        Dim path1 As String

        Call FormValidate(Me)

        cmdSave.BackColor = colors.cmd_save
        cmdClose.BackColor = colors.cmd_close
        cmdAdd.BackColor = colors.cmd_save

        Button3.BackColor = colors.cmd_clear
        Button2.BackColor = colors.cmd_clear

        ' State is called before every query this form runs, here before reading the setup row.
        Call State()

        ' Only the first row returned is read; with no rows the controls keep their designer
        ' values and clinicID is not assigned here.
        sql = "select * from setup"
        cmd.CommandText = sql
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows = True Then

            ' These columns are assigned with no NULL check, so a NULL in any of them fails the
            ' conversion to text and the load stops with an exception.
            txtClinicName.Text = Dr("setup_clinic")
            txtPhone.Text = Dr("setup_phone")
            txtFax.Text = Dr("setup_fax")
            txtCountry.Text = Dr("setup_country")
            txtCity.Text = Dr("setup_city")
            txtPostal.Text = Dr("setup_zip")
            txtState.Text = Dr("setup_state")
            txtAddress.Text = Dr("setup_address")
            txtEmail.Text = Dr("setup_email")

            ' A relative path is kept only for the bundled default logo, which is resolved against
            ' the application folder. Any other stored path is used as it stands, and NULL or "0"
            ' (what the clear button stores) means no logo.
            path1 = IIf(IsDBNull(Dr("setup_logo")), "", Dr("setup_logo"))
            If path1 = "Images/galderix-logo.jpg" Then
                path1 = AppDomain.CurrentDomain.BaseDirectory & "/" & path1
            End If
            If path1 <> "" AndAlso path1 <> "0" Then
                pbLogo.ImageLocation = path1
            End If

            ' Codes map to indexes as 1 to 0, 2 to 1 and anything else to 2, so a stored 3 or an
            ' unexpected 0 both show the third choice; Save maps the indexes back to 1, 2 and 3.
            ' Setting SelectedIndex also fires the combo's handler, which shows the prefix box
            ' only for index 1.
            cmpet = Dr("setup_patient_file_no")
            If cmpet = 1 Then
                cmbPatient.SelectedIndex = 0
            ElseIf cmpet = 2 Then
                cmbPatient.SelectedIndex = 1
            Else
                cmbPatient.SelectedIndex = 2
            End If
            cmint = Dr("setup_invoice_file_no")
            If cmint = 1 Then
                cmbInvoice.SelectedIndex = 0
            ElseIf cmint = 2 Then
                cmbInvoice.SelectedIndex = 1
            Else
                cmbInvoice.SelectedIndex = 2
            End If
            cmdis = Dr("setup_Dispense_file_no")
            If cmdis = 1 Then
                cmbDispense.SelectedIndex = 0
            ElseIf cmdis = 2 Then
                cmbDispense.SelectedIndex = 1
            Else
                cmbDispense.SelectedIndex = 2
            End If
            cmpur = Dr("setup_Purchase_file_no")
            If cmpur = 1 Then
                cmbPurchase.SelectedIndex = 0
            ElseIf cmpur = 2 Then
                cmbPurchase.SelectedIndex = 1
            Else
                cmbPurchase.SelectedIndex = 2
            End If

            cmchar = Dr("setup_charge_file_no")
            If cmchar = 1 Then
                CmbCharge.SelectedIndex = 0
            ElseIf cmchar = 2 Then
                CmbCharge.SelectedIndex = 1
            Else
                CmbCharge.SelectedIndex = 2
            End If

            ' A NULL in any of the first four prefixes throws on conversion to text, and the catch
            ' then blanks all four, including any already filled. The charge prefix turns NULL
            ' into a single space instead, and it is skipped once an earlier line throws.
            Try
                txtNum.Text = Dr("setup_patient_file_prefix")
                txtNumInvo.Text = Dr("setup_invoice_file_prefix")
                txtNumDisp.Text = Dr("setup_Dispense_file_prefix")
                txtNumPurc.Text = Dr("setup_Purchase_file_prefix")
                txtNumCharge.Text = IIf(IsDBNull(Dr("setup_charge_file_prefix")), " ", Dr("setup_charge_file_prefix"))
            Catch ex As Exception
                txtNum.Text = ""
                txtNumInvo.Text = ""
                txtNumDisp.Text = ""
                txtNumPurc.Text = ""
            End Try
            ' The stored date format is an index into the five formats loadCMB added, from 0 for
            ' dd-MMM-yyyy to 4 for MM/dd/yyyy.
            cmbDateformat.SelectedIndex = Dr("setup_Dateformat")
            ' NULL tax and alias columns become empty text here; on save, empty or non-numeric tax
            ' text is written as 0.
            Tax10.Text = IIf(IsDBNull(Dr("Setup_Tax1")) = True, "", Dr("Setup_Tax1"))
            Tax20.Text = IIf(IsDBNull(Dr("Setup_Tax2")) = True, "", Dr("Setup_Tax2"))
            Alias1.Text = IIf(IsDBNull(Dr("Setup_Alias1")) = True, "", Dr("Setup_Alias1"))
            Alias2.Text = IIf(IsDBNull(Dr("Setup_Alias2")) = True, "", Dr("Setup_Alias2"))
            ' A NULL tax type counts as 0 and selects RdTax1, and any other value selects
            ' RDTaxAll; Save writes 0 or 1 back from the same two buttons.
            Dim vla As Byte = IIf(IsDBNull(Dr("Setup_Tax_Type")) = True, 0, Dr("Setup_Tax_Type"))
            If vla = 0 Then
                RdTax1.Checked = True
            Else
                RDTaxAll.Checked = True
            End If
            ' The saved currency is a currency_id, selected back by id. A NULL value throws, and
            ' the box keeps its first item.
            Try
                SelectCombo(cmbCurrency, Dr("setup_currency"), "")
            Catch ex As Exception
            End Try

            ' The financial start month is an index, 0 for January through 11 for December, and
            ' setting it fires the handler that fills the end month.
            cmbFinanceMonth.SelectedIndex = Dr("setup_financial")
            ' FilePath keeps the raw stored value, not the resolved path given to the picture box,
            ' so saving with no new logo picked writes the same value back and the default logo
            ' stays relative.
            FilePath = IIf(IsDBNull(Dr("setup_logo")), "", Dr("setup_logo"))
            ' clinicID is the key that the save's WHERE clause uses to update this same row.
            clinicID = Dr("setupId")
            
        End If
    End Sub

    ''' <summary>
    ''' Appends one unnamed parameter to the shared command; the ? markers in the SQL are filled by
    ''' position, so calls must follow marker order. A Nothing value becomes an empty string, so the
    ''' column gets text rather than NULL.
    ''' </summary>
    Private Sub AddSqlParam(ByVal value As String)
        Dim prm = cmd.CreateParameter()
        prm.Value = If(value, "")
        cmd.Parameters.Add(prm)
    End Sub

   
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim iNumberCharge, iNumberInvo, iNumberdisp, iNumberpurc, iNumberpat, i As Integer
        Dim chLevel() As String
        Dim chdLev As String
        Dim validate As Boolean = True
        Dim bType As Byte
        Dim vtax1, vtax2 As Double
        ' Each check below stops at the first failure and marks only that control; err.Clear on
        ' success removes the mark left by an earlier attempt.
        validate = TextValidation(Me)
        If validate = False Then Exit Sub

        If Trim(txtClinicName.Text) = "" Then
            err.SetError(txtClinicName, "Cannot leave this Field blank")
            Exit Sub
        Else
            err.Clear()
        End If
        If Trim(txtPhone.Text) = "" Then
            err.SetError(txtPhone, "Cannot leave this Field blank")
            Exit Sub
        Else
            err.Clear()
        End If

        If Trim(txtCountry.Text) = "" Then
            err.SetError(txtCountry, "Cannot leave this Field blank")
            Exit Sub
        Else
            err.Clear()
        End If

        If Trim(txtCity.Text) = "" Then
            err.SetError(txtCity, "Cannot leave this Field blank")
            Exit Sub
        Else
            err.Clear()
        End If
        ' The email is optional and is validated only when something other than spaces was
        ' entered.
        If Trim(txtEmail.Text) <> "" Then
            If ChkValidEmail(txtEmail.Text) = False Then
                err.SetError(txtEmail, "You have enterd Invalid Email !")
                txtEmail.Focus()
                txtEmail.SelectAll()
                Exit Sub
            Else
                err.Clear()
            End If
        End If
        ' Index 0 saves code 1, index 1 saves code 2 and needs a prefix, and any other index,
        ' including -1 when nothing is selected, saves code 3. The same pattern repeats for
        ' invoice, dispense, purchase and charge.
        iNumberpat = 0
        If cmbPatient.SelectedIndex = 0 Then
            iNumberpat = 1
        ElseIf cmbPatient.SelectedIndex = 1 Then
            iNumberpat = 2
            If Trim(txtNum.Text).Equals("") Then
                err.SetError(txtNum, "You Must Enter Letter !")
                Exit Sub
            Else
                err.Clear()
            End If
        Else
            iNumberpat = 3
        End If

        iNumberInvo = 0
        If cmbInvoice.SelectedIndex = 0 Then
            iNumberInvo = 1
        ElseIf cmbInvoice.SelectedIndex = 1 Then
            iNumberInvo = 2
            If Trim(txtNumInvo.Text).Equals("") Then
                err.SetError(txtNumInvo, "You Must Enter Letter !")
                Exit Sub
            Else
                err.Clear()
            End If
        Else
            iNumberInvo = 3
        End If

        iNumberdisp = 0
        If cmbDispense.SelectedIndex = 0 Then
            iNumberdisp = 1
        ElseIf cmbDispense.SelectedIndex = 1 Then
            iNumberdisp = 2
            If Trim(txtNumDisp.Text).Equals("") Then
                err.SetError(txtNumDisp, "You Must Enter Letter !")
                Exit Sub
            Else
                err.Clear()
            End If
        Else
            iNumberdisp = 3
        End If

        iNumberpurc = 0
        If cmbPurchase.SelectedIndex = 0 Then
            iNumberpurc = 1
        ElseIf cmbPurchase.SelectedIndex = 1 Then
            iNumberpurc = 2
            If Trim(txtNumPurc.Text).Equals("") Then
                err.SetError(txtNumPurc, "You Must Enter Letter !")
                Exit Sub
            Else
                err.Clear()
            End If
        Else
            iNumberpurc = 3
        End If

        iNumberCharge = 0
        If CmbCharge.SelectedIndex = 0 Then
            iNumberCharge = 1
        ElseIf CmbCharge.SelectedIndex = 1 Then
            iNumberCharge = 2
            If Trim(txtNumCharge.Text).Equals("") Then
                err.SetError(txtNumCharge, "You Must Enter Letter !")
                Exit Sub
            Else
                err.Clear()
            End If
        Else
            iNumberCharge = 3
        End If

        ' This keeps all but the last two segments of appPath, joined with forward slashes. For
        ' example C:\App\Database\clinic.mdb splits into four parts, the loop runs for indexes 0
        ' and 1, and chdLev becomes C:/App/; an empty segment adds only a slash.
        chLevel = appPath.Split("\/".ToCharArray)
        chdLev = ""
        For i = 0 To chLevel.Length - 3
            If chLevel(i) = "" Then
                chdLev = chdLev & "/"
            Else
                chdLev = chdLev & chLevel(i) & "/"
            End If
        Next
        ' The picked logo is copied into the images folder, overwriting a file of that name, and
        ' FilePath points at the copy. The name is cut from its last separator inclusive, so
        ' C:\Pics\logo.jpg gives C:/App/images\logo.jpg. Any failure, such as an empty FileName,
        ' is swallowed and FilePath keeps its earlier value, which is how a cleared or unchanged
        ' logo gets saved.
        Try
            If Not System.IO.Directory.Exists(chdLev & "/images") Then
                System.IO.Directory.CreateDirectory(chdLev & "/images")
            End If
            System.IO.File.Copy(ofdUploadlogo.FileName, chdLev & "images" & ofdUploadlogo.FileName.Substring(ofdUploadlogo.FileName.LastIndexOfAny("\/".ToCharArray)), True)
            FilePath = chdLev & "images" & ofdUploadlogo.FileName.Substring(ofdUploadlogo.FileName.LastIndexOfAny("\/".ToCharArray))
        Catch ex As Exception
        End Try
        If RdTax1.Checked = True Then
            bType = 0
        Else
            bType = 1
        End If
        Call State()

        ' Tax text that cannot be converted to a number, an empty box included, counts as 0, and a
        ' zero tax clears its alias so no label is saved without a rate.
        Try
            vtax1 = Tax10.Text
        Catch ex As Exception
            vtax1 = 0.0
        End Try
        Try
            vtax2 = Tax20.Text
        Catch ex As Exception
            vtax2 = 0.0
        End Try
        If vtax1 = 0.0 Then
            Alias1.Text = ""
        End If
        If vtax2 = 0.0 Then
            Alias2.Text = ""
        End If
        ' Integer codes, combo indexes and tax rates are written into the SQL text, while all
        ' user-typed text goes through ? parameters. Rates use the invariant culture, so 7.5 is
        ' always written as 7.5 and never as 7,5, which would split the value inside the
        ' statement.
        sql = "update SETUP set setup_clinic=?,setup_logo=?,setup_email=?,setup_phone=?" & _
            ",setup_state=?,setup_fax=?,setup_city=?,setup_country=?" & _
            ",setup_address=?,setup_zip=?,setup_patient_file_no='" & _
            iNumberpat & "',setup_patient_file_prefix=?,setup_invoice_file_no='" & iNumberInvo & "',setup_invoice_file_prefix=?,setup_charge_file_no = '" & iNumberCharge & "',setup_charge_file_prefix = ?" & _
            ",setup_Dateformat='" & cmbDateformat.SelectedIndex & "',setup_currency='" & GetItemData(cmbCurrency) & "',setup_financial='" & cmbFinanceMonth.SelectedIndex & _
            "',setup_Dispense_file_no = '" & iNumberdisp & "',setup_Dispense_file_prefix = ?,setup_Purchase_file_no = '" & iNumberpurc & "',setup_Purchase_file_prefix = ?" & _
            ",Setup_Tax1=" & vtax1.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Setup_Tax2=" & vtax2.ToString(System.Globalization.CultureInfo.InvariantCulture) & ",Setup_Alias1=?,Setup_Alias2=?,Setup_Tax_Type=" & bType & " where setupId=" & clinicID
        ' Parameters are cleared before and after so leftovers from another query on the shared
        ' command cannot shift positions. The 17 calls below match the 17 markers, with the charge
        ' prefix ahead of the dispense and purchase prefixes as in the SQL.
        cmd.Parameters.Clear()
        AddSqlParam(Trim(txtClinicName.Text))
        AddSqlParam(FilePath)
        AddSqlParam(Trim(txtEmail.Text))
        AddSqlParam(Trim(txtPhone.Text))
        AddSqlParam(Trim(txtState.Text))
        AddSqlParam(Trim(txtFax.Text))
        AddSqlParam(Trim(txtCity.Text))
        AddSqlParam(Trim(txtCountry.Text))
        AddSqlParam(Trim(txtAddress.Text))
        AddSqlParam(Trim(txtPostal.Text))
        AddSqlParam(Me.txtNum.Text)
        AddSqlParam(txtNumInvo.Text)
        AddSqlParam(txtNumCharge.Text)
        AddSqlParam(txtNumDisp.Text)
        AddSqlParam(txtNumPurc.Text)
        AddSqlParam(Alias1.Text)
        AddSqlParam(Alias2.Text)
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()

        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        ' After the update the new tax settings are copied into variables outside this form; an
        ' empty tax box gives 0, otherwise the raw text is assigned.
        PublicTax1 = IIf(Trim(Tax10.Text) = "", 0, Tax10.Text)
        PublicTax2 = IIf(Trim(Tax20.Text) = "", 0, Tax20.Text)
        PublicAlais1 = IIf(Trim(Alias1.Text) = "", "", Alias1.Text)
        PublicAlais12 = IIf(Trim(Alias2.Text) = "", "", Alias2.Text)
        PublicTaxType = bType
        ' The saved row is read back so numbering settings, date format and the main window title
        ' follow the new values.
        Call ReLoadData()
    End Sub

    ''' <summary>
    ''' Copies the file-number codes and prefixes for patient, invoice, dispense and purchase, the
    ''' reminder flag and the date format from the setup row into variables outside this form, and
    ''' puts the clinic name after ClinicTitelAD in Main's title. With no row, each code becomes
    ''' FileNoType.FileNoNone, each prefix empty, the reminder flag 0 and the date format 2.
    ''' </summary>
    Private Sub ReLoadData()

        Call State()

        sql = "select * from setup"
        cmd.CommandText = sql
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows = True Then
            Gd_Patient_File_No = Dr("setup_patient_file_no")
            Gs_Patient_File_Prefix = Dr("setup_patient_file_prefix")
            Gd_Invoice_File_No = Dr("setup_invoice_file_no")
            Gs_Invoice_File_Prefix = Dr("setup_invoice_file_prefix")
            Gd_Dispense_File_No = Dr("setup_Dispense_file_no")
            Gs_Dispense_File_Prefix = Dr("setup_Dispense_file_prefix")
            Gd_Purchase_File_No = Dr("setup_Purchase_file_no")
            Gs_Purchase_File_Prefix = Dr("setup_Purchase_file_prefix")

            Gi_ShowReminder = Dr("setup_show_reminder")
            Main.Text = ClinicTitelAD & Dr("setup_clinic")
            Gd_DateFormat = Dr("setup_Dateformat")
        Else
            Me.Text = ClinicTitelAD
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""
            Gd_Invoice_File_No = FileNoType.FileNoNone
            Gs_Invoice_File_Prefix = ""
            Gd_Dispense_File_No = FileNoType.FileNoNone
            Gs_Dispense_File_Prefix = ""
            Gd_Purchase_File_No = FileNoType.FileNoNone
            Gs_Purchase_File_Prefix = ""

            Gi_ShowReminder = 0
            Gd_DateFormat = 2
        End If
    End Sub
    Private Sub loadCMB()
        cmbDateformat.Items.Clear()

        ' The order of these five entries defines setup_Dateformat values 0 to 4, so adding or
        ' reordering formats changes what stored rows mean. Each entry shows today's date in that
        ' format, not the pattern itself.
        cmbDateformat.Items.Add(Format(Date.Now, "dd-MMM-yyyy"))
        cmbDateformat.Items.Add(Format(Date.Now, "MMM dd, yyyy"))
        cmbDateformat.Items.Add(Format(Date.Now, "MMMM dd, yyyy"))
        cmbDateformat.Items.Add(Format(Date.Now, "dd/MM/yyyy"))
        cmbDateformat.Items.Add(Format(Date.Now, "MM/dd/yyyy"))

        cmbFinanceMonth.Items.Clear()

        Dim i As Object
        ' MonthName(1) to MonthName(12) fill both month combos, so index 0 is January in each,
        ' with names from the current culture.
        For i = 1 To 12
            cmbFinanceMonth.Items.Add(MonthName(i, False))
            cmbFinanceMonthTo.Items.Add(MonthName(i, False))
        Next
    End Sub


    Private Sub rbManu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtNum.Enabled = True

    End Sub

    Private Sub txtManualInvo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtNumInvo.Enabled = True

    End Sub

    Private Sub rbAutoNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        txtNum.Enabled = False
    End Sub

    Private Sub rbAutoinvo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        txtNumInvo.Enabled = False

    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged
        ' The prefix box is visible only for index 1, the mode for which Save requires a prefix;
        ' the dispense, purchase and charge combos below follow the same rule.
        If cmbPatient.SelectedIndex = 1 Then

            txtNum.Visible = True
        Else
            txtNum.Visible = False

        End If
    End Sub

    Private Sub cmbInvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInvoice.SelectedIndexChanged
        If cmbInvoice.SelectedIndex = 1 Then

            txtNumInvo.Visible = True
        Else
            txtNumInvo.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' This copies the chosen logo next to the database when appPath is not the default database
    ''' under the application folder. For example, "D:\Data\PelnoTro08.mdb" gives "D:\Data\" plus
    ''' the file name. An existing file of that name is overwritten. A cancelled dialog leaves
    ''' FileName empty and returns early.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Spp, ArrioS As Object
        Dim IO As String
        Dim i As Object
        Me.Cursor = Cursors.WaitCursor
        ofdUploadlogo.Filter = "Image Files(*.jpg;*.bmp)|*.jpg;*.bmp|All Files (*.*)|*.*"

        ' The dialog result is not checked; only FileName decides. The same FileName is copied
        ' again into the images folder when Save is pressed, and that copy then replaces FilePath.
        ofdUploadlogo.ShowDialog()
        FilePath = ofdUploadlogo.FileName
        If FilePath = "" Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        pbLogo.ImageLocation = FilePath
        ' The test is an exact string match against the default database path built from the base
        ' directory.
        If appPath <> AppDomain.CurrentDomain.BaseDirectory & "Database/PelnoTro08.mdb" Then
            Spp = appPath.Split("\/".ToCharArray)
            IO = ""
            ' Stopping at Length - 2 drops only the last segment, the database file name, unlike
            ' Save's loop, which also drops its folder.
            For i = 0 To Spp.Length - 2
                If Spp(i) = "" Then
                    IO = IO & "/"
                Else
                    IO = IO & Spp(i) & "/"
                End If
            Next
            ArrioS = FilePath.Split("\/".ToCharArray)
            Dim g As String = ArrioS(ArrioS.Length - 1)
            IO = IO & g
            System.IO.File.Copy(FilePath, IO, True)

            FilePath = IO
            pbLogo.ImageLocation = FilePath
        End If

        Me.Cursor = Cursors.Default


    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        pbLogo.ImageLocation = ""
        ' "0" is the stored "no logo" value that the reports test for.
        FilePath = 0
        ' With FileName empty, Save's File.Copy throws and is caught, so the "0" set above is the
        ' value Save stores.
        ofdUploadlogo.FileName = ""
    End Sub

 
    

    Private Sub cmbFinanceMonth_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFinanceMonth.SelectedIndexChanged
        ' The end month is the one before the start month, wrapping January's 0 to December's 11;
        ' for example a start of April, index 3, gives March, index 2.
        If cmbFinanceMonth.SelectedIndex = 0 Then
            cmbFinanceMonthTo.SelectedIndex = 11
        Else
            cmbFinanceMonthTo.SelectedIndex = cmbFinanceMonth.SelectedIndex - 1
        End If

    End Sub
    Private Sub txtPhone_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhone.TextChanged
        IsNumber(txtPhone)
    End Sub

    Private Sub txtFax_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFax.TextChanged
        IsNumber(txtFax)
    End Sub

    ''' <summary>
    ''' Setting Text moves the caret to the start, so its position is put back for typing. The
    ''' second assignment leaves the text unchanged, so it raises no further TextChanged.
    ''' </summary>
    Private Sub txtPostal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPostal.TextChanged
        Dim pos As Integer = txtPostal.SelectionStart
        txtPostal.Text = UCase(txtPostal.Text)
        txtPostal.SelectionStart = pos
    End Sub

    Private Sub cmdAddCurr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        pAdd.Visible = True
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        nCurr.Text = ""
        nSym.Text = ""
        ' Items.Clear also drops the current selection before LoadCombo refills the list from the
        ' table.
        cmbCurrency.Items.Clear()
        Call LoadCombo(cmbCurrency, "currencies", "select currency_id as code,currency_name+'('+currency_symbol+')' as name from currencies order by currency_name", "", 0)
    End Sub

    Private Sub cmdDelete_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles cmdDelete.LinkClicked
        nCurr.Text = ""
        nSym.Text = ""
        pAdd.Visible = False

        ' Cancel leaves the table unchanged; the input boxes are cleared and pAdd hidden either
        ' way.
        If MsgBox("Are You Sure ! You want to delete this Currancy", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then

            Call State()

            ' This deletes the currency whose id GetItemData returns for the combo, then reloads
            ' the list. The chosen currency is not saved until Save is pressed.
            sql = "Delete * from currencies where currency_id = " & GetItemData(cmbCurrency, -1)
            ' The id is joined into the SQL text, and DELETE * FROM is the Access form of the
            ' statement.
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            cmbCurrency.Items.Clear()
            Call LoadCombo(cmbCurrency, "currencies", "select currency_id as code,currency_name+'('+currency_symbol+')' as name from currencies order by currency_name", "", 0)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cmdAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lAdd.LinkClicked
        nCurr.Text = ""
        nSym.Text = ""
        pAdd.Visible = True
    End Sub

    ''' <summary>
    ''' The currency list is reloaded after the insert, so the new entry takes its place in name
    ''' order.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Dim validate As Boolean = True
        validate = TextValidation(Me)
        If validate = False Then Exit Sub

        If Trim(nCurr.Text).Equals("") Then
            err.SetError(nCurr, "Cannot leave Currancy Blank !")
            Exit Sub
        Else
            err.Clear()
        End If
        If Trim(nSym.Text).Equals("") Then
            err.SetError(nSym, "Cannot leave Symbole Blank !")
            Exit Sub
        Else
            err.Clear()
        End If
        Call State()

        ' Name then symbol fill the two markers in column order; currency_id is not supplied by
        ' this insert.
        sql = "Insert into currencies(currency_name,currency_symbol) values(?,?)"
        cmd.Parameters.Clear()
        AddSqlParam(Trim(nCurr.Text))
        AddSqlParam(Trim(nSym.Text))
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        cmbCurrency.Items.Clear()
        Call LoadCombo(cmbCurrency, "currencies", "select currency_id as code,currency_name+'('+currency_symbol+')' as name from currencies order by currency_name", "", 0)
        nCurr.Text = ""
        nSym.Text = ""
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        clearMe()
    End Sub
    ''' <summary>
    ''' Only text boxes are emptied; the combos, charge prefix, logo and tax-type buttons keep their
    ''' values, and a Save right after stops at the blank clinic name check.
    ''' </summary>
    Private Sub clearMe()
        txtClinicName.Text = ""
        txtPhone.Text = ""
        txtCity.Text = ""
        txtCountry.Text = ""
        txtFax.Text = ""
        txtState.Text = ""
        txtPostal.Text = ""
        txtAddress.Text = ""
        txtEmail.Text = ""

        txtNum.Text = ""
        txtNumDisp.Text = ""
        txtNumInvo.Text = ""
        txtNumPurc.Text = ""

        Tax10.Text = ""
        Tax20.Text = ""
        Alias1.Text = ""
        Alias2.Text = ""
    End Sub


    Private Sub Label20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label20.Click
        pAdd.Visible = False
    End Sub

    Private Sub txtClinicName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtClinicName.Leave
    End Sub

    Private Sub txtCountry_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCountry.Leave
        ' Country, city, state, email and address are each passed through upper when focus leaves
        ' them; the clinic name's Leave handler does nothing.
        txtCountry.Text = upper(txtCountry.Text)
    End Sub

    Private Sub txtCity_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.Text = upper(txtCity.Text)
    End Sub

    Private Sub txtState_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState.Leave
        txtState.Text = upper(txtState.Text)
    End Sub

    Private Sub txtEmail_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        txtEmail.Text = upper(txtEmail.Text)
    End Sub

    Private Sub txtAddress_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.Leave
        txtAddress.Text = upper(txtAddress.Text)
    End Sub

   

    Private Sub cmbDispense_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDispense.SelectedIndexChanged
        If cmbDispense.SelectedIndex = 1 Then

            txtNumDisp.Visible = True
        Else
            txtNumDisp.Visible = False

        End If
    End Sub

    Private Sub cmbPurchase_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPurchase.SelectedIndexChanged
        If cmbPurchase.SelectedIndex = 1 Then

            txtNumPurc.Visible = True
        Else
            txtNumPurc.Visible = False

        End If
    End Sub

    Private Sub PicAddNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        nSym.Text = ""
        pAdd.Visible = True
    End Sub

    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        nCurr.Text = ""
        nSym.Text = ""
        pAdd.Visible = False

        ' Same steps as cmdDelete_LinkClicked, so a change to either delete handler belongs in
        ' both.
        If MsgBox("Are You Sure ! You want to delete this Currancy", MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then

            Call State()

            sql = "Delete * from currencies where currency_id = " & GetItemData(cmbCurrency, -1)
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            cmbCurrency.Items.Clear()
            Call LoadCombo(cmbCurrency, "currencies", "select currency_id as code,currency_name+'('+currency_symbol+')' as name from currencies order by currency_name", "", 0)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Tax10_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tax10.TextChanged
        ' Save converts this text to a number and treats anything it cannot convert as 0.
        IsNumber(Tax10)
    End Sub

    Private Sub Tax20_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tax20.TextChanged
        IsNumber(Tax20)
    End Sub

    Private Sub CmbCharge_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbCharge.SelectedIndexChanged
        If CmbCharge.SelectedIndex = 1 Then

            txtNumCharge.Visible = True
        Else
            txtNumCharge.Visible = False

        End If
    End Sub
End Class
