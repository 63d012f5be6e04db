Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over CRT_BALANCES_reminder.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class CRT_BALANCES_reminder
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "CRT_BALANCES_reminder.rpt"
        End Get
        Set
        End Set
    End Property
End Class
