Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over DocPresDiffPatnt_logo.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class DocPresDiffPatnt_logo
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "DocPresDiffPatnt_logo.rpt"
        End Get
        Set
        End Set
    End Property
End Class
