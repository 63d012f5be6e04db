' Holds program-wide settings: background colors for common button actions and one shared SQL
' Server connection with its command, adapter, builder and reader fields. StateUP closes the
' connection, rebuilds the connection string, reopens it and binds cmdUP to it for text queries,
' so cmdUP has no connection until StateUP runs.
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices
Imports System.IO.Directory
Imports System.IO.DirectoryInfo
Imports System.IO.Path
Imports System.IO.File
Imports System.IO.DriveInfo
Imports System.Threading.ApartmentState

Friend Module colors

    Public ServerName As String
    Public ConnectionString As String
    Public DriveChr As String

    Public cmd_save As Color = Color.Khaki
    Public cmd_clear As Color = Color.LightGray
    Public cmd_edit As Color = Color.PaleTurquoise
    Public cmd_delete As Color = Color.Salmon
    Public cmd_search As Color = Color.Plum
    Public cmd_print As Color = Color.LightGreen
    Public cmd_close As Color = Color.Lavender

    Public cnUP As New SqlConnection
    Public cmdUP As New SqlCommand
    Public adUP As New SqlDataAdapter
    Public cmdbUP As New SqlCommandBuilder
    Public drUP As SqlDataReader
    Public sqlUP As String
    Public Sub StateUP()


        ' Closing first lets the Closed check below pass, so each call reopens with the freshly
        ' built string; an Open failure reaches the caller.
        cnUP.Close()

        ServerName = "dbserver.example"

        ' Uses a SQL Server login, not Windows authentication.
        ConnectionString = "Server=" & ServerName & ";" & "Database=medsites;" & "User ID=" & "YOUR_DB_USER;" & _
        "Password=" & "YOUR_DB_PASSWORD;" & _
        "Trusted_Connection=False;"

        If (cnUP.State = ConnectionState.Closed) Then
            cnUP.ConnectionString = ConnectionString
            cnUP.Open()

            cmdUP.Connection = cnUP
            cmdUP.CommandType = CommandType.Text
        End If

    End Sub
End Module
