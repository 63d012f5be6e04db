''' <summary>
''' Applies the shared Gs_SelectionFormula to the report viewer at load, then clears it both at load
''' and on Leave so a later load does not reuse it.
''' </summary>
Public Class frmphotoreport

    Private Sub frmphotoreport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CrystalReportViewer1.SelectionFormula = Gs_SelectionFormula
        Gs_SelectionFormula = ""
        CrystalReportViewer1.Zoom(75)
    End Sub

    Private Sub frmphotoreport_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Gs_SelectionFormula = ""
    End Sub
End Class
