Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over crptProdStrength.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class crptProdStrength
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "crptProdStrength.rpt"
        End Get
        Set
        End Set
    End Property
End Class
