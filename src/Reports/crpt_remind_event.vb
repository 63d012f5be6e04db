Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over crpt_remind_event.rpt (the .rpt resource itself is not in the repository).
''' </summary>
Public Class crpt_remind_event
    Inherits ReportClass

    '''<summary>
    '''Returns the filename of this report.
    '''</summary>
    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "crpt_remind_event.rpt"
        End Get
        Set
        End Set
    End Property
End Class
