' Stands in for System.Data.OleDb.OleDbConnection (the Microsoft Jet OLE DB 4.0 provider), which Mono does not
' implement. It opens the SQLite file named by the connection string's Data Source through Mono.Data.Sqlite.
Imports System.Data.Common
Imports System.IO
Imports Sqlite = Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Inherits DbConnection

        Private _connectionString As String = ""
        Private _state As ConnectionState = ConnectionState.Closed
        Friend Inner As Sqlite.SqliteConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            _connectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(ByVal value As String)
                _connectionString = If(value, "")
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        ''' <summary>The file on this system that the Data Source names.</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return ResolvePath(GetKey(_connectionString, "Data Source"))
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return "04.00.0000"
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return _state
            End Get
        End Property

        Public Overrides Sub Open()
            If _state = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Dim file As String = DataSource
            If Not IO.File.Exists(file) Then Throw New FileNotFoundException("Could not find file '" & file & "'.", file)
            JetSql.RegisterFunctions()
            Inner = New Sqlite.SqliteConnection("Data Source=" & file & ";Version=3;")
            Inner.Open()
            _state = ConnectionState.Open
        End Sub

        Public Overrides Sub Close()
            If Inner IsNot Nothing Then
                Inner.Close()
                Inner.Dispose()
                Inner = Nothing
            End If
            _state = ConnectionState.Closed
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        Private Shared Function GetKey(ByVal connectionString As String, ByVal key As String) As String
            For Each part As String In connectionString.Split(";"c)
                Dim eq As Integer = part.IndexOf("="c)
                If eq > 0 AndAlso String.Equals(part.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    Return part.Substring(eq + 1).Trim().Trim(""""c)
                End If
            Next
            Return ""
        End Function

        ''' <summary>
        ''' A Windows path (backslashes, any letter case) to the file here: each part that is not found as
        ''' written is looked up in its folder ignoring case.
        ''' </summary>
        Friend Shared Function ResolvePath(ByVal source As String) As String
            Dim p As String = source.Replace("\"c, "/"c)
            If p = "" OrElse File.Exists(p) Then Return p
            Dim current As String = If(p.StartsWith("/"), "/", Directory.GetCurrentDirectory())
            For Each part As String In p.Split("/"c)
                If part = "" OrElse part = "." Then Continue For
                Dim nextPath As String = Path.Combine(current, part)
                If Not File.Exists(nextPath) AndAlso Not Directory.Exists(nextPath) AndAlso Directory.Exists(current) Then
                    For Each entry As String In Directory.GetFileSystemEntries(current)
                        If String.Equals(Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase) Then
                            nextPath = entry
                            Exit For
                        End If
                    Next
                End If
                current = nextPath
            Next
            Return current
        End Function
    End Class

End Namespace
