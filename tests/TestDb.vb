Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' The tests share the program's connection, globals and default form instances, so they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program at a fresh copy of the shipped database, as frmDataSelect does for Local,
''' so that each test starts from the rows the program ships with.
''' </summary>
Public Module TestDb
    Sub New()
        ' Mono ends the program (Application.Exit) on an exception raised while it dispatches a window
        ' message, such as a paint that arrives for a window a test has closed; here it is printed instead.
        AddHandler Application.ThreadException, Sub(s, e) Console.WriteLine("Message loop: " & e.Exception.ToString())
    End Sub

    Public Function UseCopy() As String
        Dim shipped = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "PelnoTro08.mdb")
        Dim copy = Path.Combine(Path.GetTempPath(), "dordanix-test-" & Guid.NewGuid().ToString("N") & ".mdb")
        File.Copy(shipped, copy)
        If DordaNix.MainModule.cn.State <> ConnectionState.Closed Then DordaNix.MainModule.cn.Close()
        DordaNix.RMadule.appPath = copy
        DordaNix.RMadule.DataPath = copy
        Return copy
    End Function

    ''' <summary>
    ''' Runs act, giving answer (Yes unless told) to every message box it raises; returns how many there were.
    ''' </summary>
    Public Function Answered(ByVal act As Action, Optional ByVal answer As DialogResult = DialogResult.Yes) As Integer
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso Not seen.Contains(f) Then
                                       seen.Add(f)
                                       f.DialogResult = answer
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen.Count
    End Function

    ''' <summary>
    ''' Logs in as the shipped administrator through frmLogin, which shows Main.
    ''' </summary>
    Public Sub LogIn()
        Dim login = DordaNix.My.MyProject.Forms.frmLogin
        login.Show()
        login.txtLoginName.Text = "admin"
        login.txtPassword.Text = "admin"
        Answered(Sub() login.cmdLogin.PerformClick())
    End Sub

    ''' <summary>Runs one SQL statement with ? values on the database file db; returns its first value.</summary>
    Public Function Sql(ByVal db As String, ByVal text As String, ParamArray values() As Object) As Object
        Using cn As New SqliteConnection("Data Source=" & db)
            cn.Open()
            Using c As New SqliteCommand(text, cn)
                For Each v In values
                    c.Parameters.Add(New SqliteParameter With {.Value = v})
                Next
                Return c.ExecuteScalar()
            End Using
        End Using
    End Function

    ''' <summary>Runs one SQL statement on the program's own connection; returns its first value.</summary>
    Public Function Scalar(ByVal text As String) As Object
        DordaNix.MainModule.State()
        DordaNix.MainModule.cmd.Parameters.Clear()
        DordaNix.MainModule.cmd.CommandText = text
        Return DordaNix.MainModule.cmd.ExecuteScalar()
    End Function

    ''' <summary>A mouse click on a control that has no PerformClick (a label or picture box).</summary>
    Public Sub Click(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>Clicks a cell of a grid as the mouse does: it becomes current, then CellClick is raised.</summary>
    Public Sub ClickCell(ByVal grid As DataGridView, ByVal row As Integer, Optional ByVal col As Integer = 1)
        grid.CurrentCell = grid.Rows(row).Cells(col)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(col, row)})
    End Sub
End Module
