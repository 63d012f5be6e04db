Imports System.Data.SqlClient
Partial Public Class frmDispense
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtStatus As System.Windows.Forms.TextBox


    ''' <summary>
    ''' Handles edits to tax, discount, temp total and paid, so any of the four recomputes net fees,
    ''' balance and status. Writing back through checkDouble assigns Text on three of these boxes,
    ''' and each assignment can raise TextChanged and re-enter this handler. Worked case: total 200,
    ''' tax 5, discount 10, paid 100 gives tax 10, discount 21, net 189, balance 89, "Partially
    ''' Paid".
    ''' </summary>
    Private Sub TxtTax_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTax.TextChanged, txtDiscount.TextChanged, txtTempTotal.TextChanged, txtPaid.TextChanged
        txtDiscount.Text = checkDouble(txtDiscount.Text)
        TxtTax.Text = checkDouble(TxtTax.Text)

        txtPaid.Text = checkDouble(txtPaid.Text)

        Dim Balance As Double

        Dim Discount As Double
        Dim Total As Double

        Dim Tax As Double
        Dim Paid As Double

        Dim Status As String
        Dim NetTotal As Double

        ' Val reads only the leading number, so "150abc" counts as 150 and is rejected here before
        ' any total is touched.
        If Val(txtDiscount.Text) > 100 Then

            MsgBox("You are not authorised to give the discount more than 100%", MsgBoxStyle.Critical, Company)

            ' SendKeys queues the backspace, and it is processed after Focus has run, so it
            ' removes the last character typed into txtDiscount.
            SendKeys.Send("{backspace}")
            txtDiscount.Focus()
            Exit Sub
        End If
        ' Blank or unconvertible text leaves the Double at 0. The implicit string-to-Double
        ' conversion throws on bad text, and the empty Catch keeps the initial 0.
        If Trim(txtTempTotal.Text) = "" Then
            Total = 0
        Else
            Try
                Total = txtTempTotal.Text
            Catch ex As Exception
            End Try
        End If


        If Trim(txtDiscount.Text) = "" Then

            Discount = 0
        Else
            Try
                Discount = txtDiscount.Text
            Catch ex As Exception
            End Try
        End If
        If Trim(TxtTax.Text) = "" Then

            Tax = 0

        Else
            Try
                Tax = TxtTax.Text
            Catch ex As Exception
            End Try
        End If
        If Trim(txtPaid.Text) = "" Then
            Paid = 0

        Else
            Try
                Paid = txtPaid.Text
            Catch ex As Exception
            End Try
        End If

        ' Tax and discount are entered as percentages and turned into amounts here. Discount is
        ' applied to the total after tax, not to the bare total.
        Tax = Total * Tax / 100

        Discount = (Total + Tax) * Discount / 100

        NetTotal = CDbl(CStr(Total + Tax - Discount))
        ' Balance goes negative when more is paid than is due, which matches the "Advanced Paid"
        ' case below.
        Balance = NetTotal - Paid

        txtNetFees.Text = NetTotal
        txtBalance.Text = Balance
        ' NetTotal holds the amount as shown in txtNetFees, so Paid must equal the shown amount to
        ' count as paid. When both are 0 the first case matches and the status is "Paid", not "UnPaid".
        Select Case Paid

            Case NetTotal

                Status = "Paid"
            Case Is < NetTotal
                If Paid = 0 Then
                    Status = "UnPaid"
                Else

                    Status = "Partially Paid"


                End If
            Case Is > NetTotal

                Status = "Advanced Paid"
        End Select

        txtStatus.Text = Status


    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Drives the customer search panel on every keystroke. Clearing the box resets patientid to 0,
    ''' and an all-digit entry switches the search from names to mobile numbers.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try

            Err.Clear()

            If Trim(TextBox1.Text) = "" Then

                patientid = 0
            End If
            Dim N As Boolean
            N = IsNumeric(Trim(TextBox1.Text))

            ' Panel2 is reopened on each change, including when the text is set by a grid click,
            ' which is why the click handler hides it again afterwards.
            Panel2.Visible = True
            subGridPatient(N)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Company)
        End Try

    End Sub
    ''' <summary>
    ''' Builds a prefix LIKE filter from TextBox1 and refills DataGridView1. Quotes are doubled so a
    ''' name such as O'Neil stays inside the SQL literal. Typing "98" matches mobiles starting with
    ''' 98, and "Sm" matches first or last names starting with Sm. Either filter is also limited to
    ''' doctors in Doctors_Ava.allEmp.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim Condition As String = ""

        If N = True Then
            If Trim(TextBox1.Text) <> "" Then
                If Condition = "" Then
                    Condition += "(patient_Details.patient_mobile like '" & Trim(TextBox1.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"

                Else
                    Condition += " and (patient_Details.patient_mobile like '" & Trim(TextBox1.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"


                End If
            End If
        Else
            If Trim(TextBox1.Text) <> "" Then
                If Condition = "" Then
                    Condition += "(PATIENT_DETAILS.patient_firstname like '" & Trim(TextBox1.Text).Replace("'", "''") & "%' or patient_Details.patient_lastname like '" & Trim(TextBox1.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"


                Else
                    Condition += " and (PATIENT_DETAILS.patient_firstname like '" & Trim(TextBox1.Text).Replace("'", "''") & "%' or patient_Details.patient_lastname like '" & Trim(TextBox1.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"



                End If
            End If

        End If
        State()
        ' ds, ad and cmd are shared with subGridPatient1, and both fill a table named
        ' PATIENT_DETAILS. Clearing first makes Fill build a fresh table instead of appending to
        ' the previous results.
        ds.Tables.Clear()
        ' When Pet_Owner_SP is 0, the owner is shown as "first mi last" with type Person.
        ' Otherwise only the first name is shown, with type Company. The grid's column indexes
        ' below depend on this column order.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') " & _
"AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname" & _
" FROM(PATIENT_DETAILS)"
        ' With an empty search box there is no WHERE clause, so every patient row is listed,
        ' regardless of doctor.
        If Condition <> "" Then
            Sql += " where (" & Condition & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql += " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        DataGridView1.DataSource = ds.Tables("PATIENT_DETAILS")
        With DataGridView1
            ' Of the eight selected columns, only Owner (1) and Mobile (4) stay visible. The
            ' hidden patientId in column 0 is what a row click reads.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Picks a customer from the search grid. It reads the row from CurrentCell rather than from
    ''' the event arguments, stores the id in both patientid and Patient_Id, and then loads that
    ''' patient's doctor into cmbDoctor.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim i As Integer


        Try
            With DataGridView1
                i = .CurrentCell.RowIndex

                patientid = .Rows(i).Cells(0).Value

                ' Assigning TextBox1.Text fires TextBox1_TextChanged, which reruns the search and
                ' shows Panel2. Hiding Panel2 must therefore come after this line.
                TextBox1.Text = .Rows(i).Cells(1).Value.ToString
                cmdSave.Enabled = True

            End With
            Panel2.Visible = False

            Patient_Id = patientid
            Try
                ' An id of 0 means no customer, so the doctor lookup is skipped.
                If Patient_Id <> 0 Then



                    State()
                    ' The shared command's connection cannot run a new reader while Dr is still
                    ' open, so any earlier reader is closed first.
                    If Dr.IsClosed = False Then

                        Dr.Close()

                    End If

                    Sql = "Select * from PATIENT_DETAILS where patientId = " & Patient_Id & ""
                    cmd.CommandText = Sql
                    Dr = cmd.ExecuteReader
                    While Dr.Read

                        SelectCombo(cmbDoctor, Dr.Item("patient_doctor"), "")

                    End While
                    Dr.Close()

                End If
            Catch ex As Exception
                ' Lookup errors only close the reader. The outer handler never sees them, so no
                ' message is shown.
                Dr.Close()
            End Try
            If LBLAdd.Text = "Add" Then
                LBLAdd.Text = "Add"

                ' In Add mode the product line is reset for the new customer. If cmbProduct is
                ' empty the selection is left as is and the remaining resets still run.
                If cmbProduct.Items.Count > 0 Then cmbProduct.SelectedIndex = 0

                txtavailable.Text = "0"

                TxtPrice.Text = "0"


                TxtAmount.Text = "0"

                TxtTotal.Text = "0"

                Err.Clear()

            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Company)
        End Try
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Mirrors TextBox1_TextChanged for the second search box. It sets Sepatientid instead of
    ''' patientid and uses Panel1 and DataGridView2.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        Try

            Err.Clear()
            If Trim(TextBox2.Text) = "" Then
                Sepatientid = 0
            End If
            Dim N As Boolean
            N = IsNumeric(Trim(TextBox2.Text))

            Panel1.Visible = True

            subGridPatient1(N)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Company)
        End Try


    End Sub
    ''' <summary>
    ''' Same query and filter rules as subGridPatient, but it reads TextBox2 and binds
    ''' DataGridView2. It clears the same shared ds before filling.
    ''' </summary>
    Private Sub subGridPatient1(ByVal N As Boolean)
        Dim Condition As String = ""

        If N = True Then
            If Trim(TextBox2.Text) <> "" Then
                If Condition = "" Then
                    Condition += "(patient_Details.patient_mobile like '" & Trim(TextBox2.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"

                Else
                    Condition += " and (patient_Details.patient_mobile like '" & Trim(TextBox2.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"


                End If
            End If
        Else
            If Trim(TextBox2.Text) <> "" Then
                If Condition = "" Then
                    Condition += "(PATIENT_DETAILS.patient_firstname like '" & Trim(TextBox2.Text).Replace("'", "''") & "%' or patient_Details.patient_lastname like '" & Trim(TextBox2.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"


                Else
                    Condition += " and (PATIENT_DETAILS.patient_firstname like '" & Trim(TextBox2.Text).Replace("'", "''") & "%' or patient_Details.patient_lastname like '" & Trim(TextBox2.Text).Replace("'", "''") & "%') and patient_Details.patient_doctor in (" & Doctors_Ava.allEmp & ")"



                End If
            End If

        End If
        State()
        ds.Tables.Clear()
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') " & _
"AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname" & _
" FROM(PATIENT_DETAILS)"
        If Condition <> "" Then
            Sql += " where (" & Condition & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql += " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_mi+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        DataGridView2.DataSource = ds.Tables("PATIENT_DETAILS")
        With DataGridView2
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Customer"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub
    ''' <summary>
    ''' Stores the chosen customer's id in Sepatientid and shows the name in TextBox2. Setting the
    ''' text reruns the second search, so Panel1 is hidden after it. Errors here are ignored with no
    ''' message, and no doctor lookup is made.
    ''' </summary>
    Private Sub DataGridView2_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView2.CellClick
        Dim i As Integer
        Try
            With DataGridView2
                i = .CurrentCell.RowIndex

                Sepatientid = .Rows(i).Cells(0).Value
                TextBox2.Text = .Rows(i).Cells(1).Value.ToString
                cmdSave.Enabled = True

            End With
            Panel1.Visible = False

        Catch ex As Exception
        End Try
    End Sub
End Class
