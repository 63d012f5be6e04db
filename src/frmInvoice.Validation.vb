' Checks the invoice form's required inputs in a fixed order and stops at the first one found
' empty, marking that control with an error message through Err and setting the shared Out flag to
' True.
#Region " Namespaces "
Imports System.Data.SqlClient
#End Region

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

#Region " Variables & Properites "

#End Region

    ''' <summary>
    ''' If every check passes, Out and any earlier error marks are left unchanged.
    ''' </summary>
    Private Sub ValedateSave()
        ' A zero patientid counts as no patient chosen, and its error is shown on TextBox1.
        If patientid = 0 Then
            Err.SetError(TextBox1, "Cannot leave this Field blank")
            Out = True
        ElseIf cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Out = True
        ElseIf txtinvoice.Text = "" Then
            Err.SetError(txtinvoice, "Cannot leave this Field blank")
            Out = True
        ElseIf cmbMadeBy.SelectedIndex = 0 Then
            Err.SetError(cmbMadeBy, "Cannot leave this Field blank")
            Out = True
        ElseIf cmbPayMode.SelectedIndex = 0 Then
            Err.SetError(cmbPayMode, "Cannot leave this Field blank")
            Out = True
        ElseIf txtFees.Text = "" Then
            Err.SetError(txtFees, "Cannot leave this Field blank")
            Out = True
        ElseIf txtNetFees.Text = "" Then
            Err.SetError(txtNetFees, "Cannot leave this Field blank")
            Out = True
        ElseIf txtBalance.Text = "" Then
            Err.SetError(txtBalance, "Cannot leave this Field blank")
            Out = True

        Else


        End If
    End Sub
End Class
