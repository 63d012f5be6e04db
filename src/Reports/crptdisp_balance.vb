Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over crptdisp_balance.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class crptdisp_balance
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "crptdisp_balance.rpt"
        End Get
        Set
        End Set
    End Property
End Class
