Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over crptTreatmentINC.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class crptTreatmentINC
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "crptTreatmentINC.rpt"
        End Get
        Set
        End Set
    End Property
End Class
