' Menu items and toolbar buttons on the main MDI window each bring a child form up inside it. Most
' handlers first call closeall, then set the form's MdiParent to Me and show it, so only that form
' remains open inside the window. The report entries instead store a ReportsType value in the
' shared Gd_Report before showing frmReport, so the value is in place before the form opens. The
' refresh command calls cn.Close and State, then closes every open child and reopens the ones it
' recognises by name.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class Main
    Inherits Form

    ''' <summary>
    ''' Gd_Report is assigned before Show so frmReport can already see the chosen report type when
    ''' it loads. No closeall call is made, so any other open child forms stay open beside the
    ''' report form.
    ''' </summary>
    Private Sub InsuranceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Gd_Report = ReportsType.GRPatientGroups
        frmReport.MdiParent = Me
        frmReport.Show()
    End Sub


    ''' <summary>
    ''' Follows the same sequence as the insurance item, but selects the invoice report type.
    ''' </summary>
    Private Sub PaidUnpaidToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Gd_Report = ReportsType.GrInvoice
        frmReport.MdiParent = Me
        frmReport.Show()
    End Sub


    Private Sub TreatmentsPricesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Gd_Report = ReportsType.GRTreatment
        frmReport.MdiParent = Me
        frmReport.Show()
    End Sub


    Private Sub NationalityToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Gd_Report = ReportsType.GrNationality
        frmReport.MdiParent = Me
        frmReport.Show()
    End Sub


    ''' <summary>
    ''' Follows the same sequence as the other report items, but selects the disease report type.
    ''' </summary>
    Private Sub DiseaseToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Gd_Report = ReportsType.GRDisease
        frmReport.MdiParent = Me
        frmReport.Show()
    End Sub

  
    ''' <summary>
    ''' Only calls closeall and opens no form.
    ''' </summary>
    Private Sub PatientInvoiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        closeall()
    End Sub

  
    ''' <summary>
    ''' The help file path is the application's base directory joined with the file name. Any
    ''' exception raised while starting the process produces the same not-found message, titled with
    ''' Clinic.
    ''' </summary>
    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(System.AppDomain.CurrentDomain.BaseDirectory & "/Companyhelp.chm")
        Catch ex As Exception
            MsgBox("Help File Was Not Found!", MsgBoxStyle.Critical, Clinic)
        End Try
 
    End Sub


    ''' <summary>
    ''' This one handler serves four controls, so a menu item, a toolbar button and a picture all
    ''' open the returns form the same way. closeall runs before Show, so the newly shown form is
    ''' not among those closed. Hidepanel is called only after the form is visible.
    ''' </summary>
    Private Sub ReturnsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReturnsToolStripMenuItem1.Click, ToolStripButton13.Click, ReturnsToolStripMenuItem.Click, PicRet.Click
        closeall()
        FrmReturns.MdiParent = Me
        FrmReturns.Show()
        Hidepanel()
    End Sub

  
    Private Sub GeniticToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeniticsToolStripMenuItem.Click, GeniticToolStripMenuItem.Click
        closeall()
        frmGenetic.MdiParent = Me
        frmGenetic.Show()
    End Sub

   
    ''' <summary>
    ''' The wait cursor covers the whole refresh. It is restored only if the loop finishes.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click, RefreshToolStripMenuItem1.Click
        Cursor = Cursors.WaitCursor

        ' cn.Close is called before State(). Both run before any child form is closed and
        ' reopened.
        cn.Close()
        State()
        ' MdiChildren returns an array of the children taken when the loop starts. This means
        ' closing a form inside the loop does not change the set being walked.
        For Each ChildForm As Form In Me.MdiChildren
            ' The form is closed first and then matched by the Name it still holds. Closing a
            ' non-modal form disposes it, so reaching its default instance again gives a new form
            ' that reloads its data. For example, if frmInvoice and frmApp are open, both are
            ' closed and two new instances are shown.
            ChildForm.Close()
            ' Each Case expression reads a form's default instance, which creates that instance if
            ' it does not exist yet. Cases are checked in order until one matches. A child whose
            ' name matches no case stays closed after the refresh.
            Select Case ChildForm.Name
                Case frmAbout.Name
                    frmAbout.MdiParent = Me
                    frmAbout.Show()
                Case frmAccessRights.Name
                    frmAccessRights.MdiParent = Me
                    frmAccessRights.Show()
                Case frmApp.Name
                    frmApp.MdiParent = Me
                    frmApp.Show()
                Case frmBackup.Name
                    frmBackup.MdiParent = Me
                    frmBackup.Show()
                Case frmClinicData.Name
                    frmClinicData.MdiParent = Me
                    frmClinicData.Show()
                Case frmDataSelect.Name
                    frmDataSelect.MdiParent = Me
                    frmDataSelect.Show()
                Case frmDoctorStuff.Name
                    frmDoctorStuff.MdiParent = Me
                    frmDoctorStuff.Show()
                Case frmExpenses.Name
                    frmExpenses.MdiParent = Me
                    frmExpenses.Show()
                Case frmExpensesCat.Name
                    frmExpensesCat.MdiParent = Me
                    frmExpensesCat.Show()
                Case frmfollowupcall.Name
                    frmfollowupcall.MdiParent = Me
                    frmfollowupcall.Show()
                Case frmGenetic.Name
                    frmGenetic.MdiParent = Me
                    frmGenetic.Show()
                Case frmGroups.Name
                    frmGroups.MdiParent = Me
                    frmGroups.Show()
                Case frmInsurance.Name
                    frmInsurance.MdiParent = Me
                    frmInsurance.Show()
                Case frmInvoice.Name
                    frmInvoice.MdiParent = Me
                    frmInvoice.Show()
                Case frmLogin.Name
                    frmLogin.MdiParent = Me
                    frmLogin.Show()
                Case frmnewPatPhoto.Name
                    frmnewPatPhoto.MdiParent = Me
                    frmnewPatPhoto.Show()
                Case frmOption.Name
                    frmOption.MdiParent = Me
                    frmOption.Show()
                Case frmPatFile.Name
                    frmPatFile.MdiParent = Me
                    frmPatFile.Show()
                Case frmPharmacyCat.Name
                    frmPharmacyCat.MdiParent = Me
                    frmPharmacyCat.Show()
                Case frmphotoreport.Name
                    frmphotoreport.MdiParent = Me
                    frmphotoreport.Show()
                Case frmPrintPreview.Name
                    frmPrintPreview.MdiParent = Me
                    frmPrintPreview.Show()
                Case frmProducts.Name
                    frmProducts.MdiParent = Me
                    frmProducts.Show()
                Case FrmProfit.Name
                    FrmProfit.MdiParent = Me
                    FrmProfit.Show()
                Case frmPurchases.Name
                    frmPurchases.MdiParent = Me
                    frmPurchases.Show()
                Case frmReferral.Name
                    frmReferral.MdiParent = Me
                    frmReferral.Show()
                Case frmReferrall.Name
                    frmReferrall.MdiParent = Me
                    frmReferrall.Show()
                Case FrmReminder.Name
                    FrmReminder.MdiParent = Me
                    FrmReminder.Show()
                Case frmReport.Name
                    frmReport.MdiParent = Me
                    frmReport.Show()
                Case frmRestore.Name
                    frmRestore.MdiParent = Me
                    frmRestore.Show()
                Case FrmReturns.Name
                    FrmReturns.MdiParent = Me
                    FrmReturns.Show()
                Case frmSlide.Name
                    frmSlide.MdiParent = Me
                    frmSlide.Show()
                Case frmSpecialities.Name
                    frmSpecialities.MdiParent = Me
                    frmSpecialities.Show()
                Case frmSplash.Name
                    frmSplash.MdiParent = Me
                    frmSplash.Show()
                Case frmSupplier.Name
                    frmSupplier.MdiParent = Me
                    frmSupplier.Show()
                Case frmTreatment.Name
                    frmTreatment.MdiParent = Me
                    frmTreatment.Show()
                Case PatientPrescription.Name
                    PatientPrescription.MdiParent = Me
                    PatientPrescription.Show()
                Case FrmEvents.Name
                    FrmEvents.MdiParent = Me
                    FrmEvents.Show()
            End Select
        Next
        Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Each numbered toolbar button follows the same steps: close all children, then open one form
    ''' as a child of this window. This button opens frmPatFile.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        closeall()
        frmPatFile.MdiParent = Me
        frmPatFile.Show()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        closeall()
        frmApp.MdiParent = Me
        frmApp.Show()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        closeall()
        frmInvoice.MdiParent = Me
        frmInvoice.Show()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        closeall()
        frmExpenses.MdiParent = Me
        frmExpenses.Show()
    End Sub

    ''' <summary>
    ''' Like the patient invoice menu item, this button only closes the open child forms.
    ''' </summary>
    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        closeall()
    End Sub

    ''' <summary>
    ''' The save button opens the backup form after closing all other child forms.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        closeall()
        frmBackup.MdiParent = Me
        frmBackup.Show()
    End Sub

    ''' <summary>
    ''' This is the same launch as the help menu item, with the same path and the same message on
    ''' any failure.
    ''' </summary>
    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        Try
            System.Diagnostics.Process.Start(System.AppDomain.CurrentDomain.BaseDirectory & "/Companyhelp.chm")
        Catch ex As Exception
            MsgBox("Help File Was Not Found!", MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    ''' <summary>
    ''' No closeall call is made here, so the reminder form opens alongside whatever child forms are
    ''' already showing.
    ''' </summary>
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        FrmReminder.MdiParent = Me
        FrmReminder.Show()
    End Sub
End Class
