' Stand-in for Crystal Reports' CrystalDecisions.Shared (SAP Crystal Reports for Visual Studio):
' only the types the program names. No .rpt is read: these classes just keep what they are given.
Option Strict Off
Option Explicit On

Namespace CrystalDecisions.Shared

    ''' <summary>
    ''' The database a report's table reads from. Only the database name is kept.
    ''' </summary>
    Public Class ConnectionInfo
        Public Property DatabaseName As String = ""
    End Class

    ''' <summary>
    ''' The logon of one report table: its connection info.
    ''' </summary>
    Public Class TableLogOnInfo
        Public Property ConnectionInfo As ConnectionInfo = New ConnectionInfo
    End Class

    ''' <summary>
    ''' A list of table logons (the program only creates it).
    ''' </summary>
    Public Class TableLogOnInfos
        Inherits System.Collections.ObjectModel.Collection(Of TableLogOnInfo)
    End Class

    ''' <summary>
    ''' One parameter field of a report.
    ''' </summary>
    Public Interface IParameterField
    End Interface

    ''' <summary>
    ''' The request handed to a cached report when it builds its cache key.
    ''' </summary>
    Public Class RequestContext
    End Class

    ''' <summary>
    ''' Export settings of a report; the program names the type only (for a toolbox bitmap).
    ''' </summary>
    Public Class ExportOptions
    End Class

End Namespace
