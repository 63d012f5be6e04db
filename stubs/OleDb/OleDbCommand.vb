' Stands in for System.Data.OleDb.OleDbCommand, OleDbParameter and OleDbParameterCollection (the Microsoft Jet
' OLE DB 4.0 provider). The Jet SQL of the command is translated by JetSql and run by SQLite through
' Mono.Data.Sqlite; parameters bind by position, as OleDb's do, whatever their names.
Imports System.Collections.Generic
Imports System.Data.Common
Imports Sqlite = Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbCommand
        Inherits DbCommand

        Private _connection As OleDbConnection
        Private _transaction As DbTransaction
        Private ReadOnly _parameters As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            _connection = connection
        End Sub

        Public Overrides Property CommandText As String = ""
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As OleDbConnection)
                _connection = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
            Set(ByVal value As DbConnection)
                _connection = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return _transaction
            End Get
            Set(ByVal value As DbTransaction)
                _transaction = value
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _parameters
            End Get
        End Property

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        Public Overrides Sub Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Using c As Sqlite.SqliteCommand = MakeCommand()
                Return c.ExecuteNonQuery()
            End Using
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using r As OleDbDataReader = ExecuteReader()
                If r.Read() AndAlso r.FieldCount > 0 Then Return r.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim result As OleDbDataReader
            Using c As Sqlite.SqliteCommand = MakeCommand()
                Using r As Sqlite.SqliteDataReader = c.ExecuteReader()
                    result = New OleDbDataReader(r)
                End Using
            End Using
            If (behavior And CommandBehavior.CloseConnection) <> 0 Then _connection.Close()
            Return result
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        ''' <summary>The SQLite command for CommandText, with the parameters' values bound in order.</summary>
        Private Function MakeCommand() As Sqlite.SqliteCommand
            If _connection Is Nothing OrElse _connection.State <> ConnectionState.Open Then
                Throw New InvalidOperationException("The command requires an open and available Connection. The connection's current state is Closed.")
            End If
            Dim t As JetSql.Translation = JetSql.Translate(CommandText, _connection.Inner)
            If _parameters.Count < t.ParameterKinds.Count Then
                Throw New InvalidOperationException("No value given for one or more required parameters.")
            End If
            Dim c As New Sqlite.SqliteCommand(t.Sql, _connection.Inner)
            For i As Integer = 0 To t.ParameterKinds.Count - 1
                Dim p As New Sqlite.SqliteParameter()
                p.Value = JetSql.ToStored(_parameters(i).Value, t.ParameterKinds(i))
                c.Parameters.Add(p)
            Next
            Return c
        End Function
    End Class

    Public Class OleDbParameter
        Inherits DbParameter

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Overrides Property DbType As DbType = DbType.Object
        Public Overrides Property Direction As ParameterDirection = ParameterDirection.Input
        Public Overrides Property IsNullable As Boolean
        Public Overrides Property ParameterName As String = ""
        Public Overrides Property Size As Integer
        Public Overrides Property SourceColumn As String = ""
        Public Overrides Property SourceColumnNullMapping As Boolean
        Public Overrides Property SourceVersion As DataRowVersion = DataRowVersion.Current
        Public Overrides Property Value As Object

        Public Overrides Sub ResetDbType()
            DbType = DbType.Object
        End Sub
    End Class

    Public Class OleDbParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OleDbParameter)

        Public Shadows Default Property Item(ByVal index As Integer) As OleDbParameter
            Get
                Return _items(index)
            End Get
            Set(ByVal value As OleDbParameter)
                _items(index) = value
            End Set
        End Property

        Public Overloads Function Add(ByVal value As OleDbParameter) As OleDbParameter
            _items.Add(value)
            Return value
        End Function

        Public Overrides Function Add(ByVal value As Object) As Integer
            _items.Add(DirectCast(value, OleDbParameter))
            Return _items.Count - 1
        End Function

        Public Function AddWithValue(ByVal parameterName As String, ByVal value As Object) As OleDbParameter
            Return Add(New OleDbParameter(parameterName, value))
        End Function

        Public Overrides Sub AddRange(ByVal values As Array)
            For Each v As Object In values
                Add(v)
            Next
        End Sub

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(ByVal value As Object) As Boolean
            Return _items.Contains(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function Contains(ByVal value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(ByVal array As Array, ByVal index As Integer)
            DirectCast(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(ByVal index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(ByVal parameterName As String) As DbParameter
            Return _items(IndexOf(parameterName))
        End Function

        Public Overrides Function IndexOf(ByVal value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OleDbParameter))
        End Function

        Public Overrides Function IndexOf(ByVal parameterName As String) As Integer
            Return _items.FindIndex(Function(p) String.Equals(p.ParameterName, parameterName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As Object)
            _items.Insert(index, DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub Remove(ByVal value As Object)
            _items.Remove(DirectCast(value, OleDbParameter))
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(ByVal parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(ByVal index As Integer, ByVal value As DbParameter)
            _items(index) = DirectCast(value, OleDbParameter)
        End Sub

        Protected Overrides Sub SetParameter(ByVal parameterName As String, ByVal value As DbParameter)
            _items(IndexOf(parameterName)) = DirectCast(value, OleDbParameter)
        End Sub

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property
    End Class

End Namespace
