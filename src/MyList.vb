''' <summary>
''' Pairs a display name with an integer ID; ToString returns the name, so a list control shows the
''' name while ItemData carries the ID. The parameterless constructor leaves the name empty and the
''' ID 0.
''' </summary>
Public Class MyList
    Private sName As String = ""
    Private iID As Integer = 0
    Public Sub New()
    End Sub
    Public Sub New(ByVal Name As String, ByVal ID As Integer)
        sName = Name : iID = ID
    End Sub
    Public Property Name() As String
        Get
            Return sName
        End Get

        Set(ByVal value As String)
            sName = value
        End Set
    End Property
    Public Property ItemData() As Integer
        Get
            Return iID
        End Get

        Set(ByVal value As Integer)
            iID = value
        End Set
    End Property
    Public Overrides Function ToString() As String
        ToString = sName
    End Function

End Class
