Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over Crpt_Inv_Doc_Graph.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class Crpt_Inv_Doc_Graph
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "Crpt_Inv_Doc_Graph.rpt"
        End Get
        Set
        End Set
    End Property
End Class
