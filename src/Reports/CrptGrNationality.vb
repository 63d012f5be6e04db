Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over CrptGrNationality.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class CrptGrNationality
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "CrptGrNationality.rpt"
        End Get
        Set
        End Set
    End Property
End Class
