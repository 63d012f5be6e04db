Imports System.IO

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
    ''' Runs act, answering Yes (or OK) to every message box it raises; returns how many there were.
    ''' </summary>
    Public Function Answered(ByVal act As Action) As Integer
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.GetType().Name = "MessageBoxForm" AndAlso Not seen.Contains(f) Then
                                       seen.Add(f)
                                       f.DialogResult = DialogResult.Yes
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
End Module
