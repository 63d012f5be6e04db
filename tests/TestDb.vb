Imports System.IO

' The tests share the program's connection, globals and default form instances, so they run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program at a fresh copy of the shipped database, as frmDataSelect does for Local,
''' so that each test starts from the rows the program ships with.
''' </summary>
Public Module TestDb
    Public Function UseCopy() As String
        Dim shipped = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "PelnoTro08.mdb")
        Dim copy = Path.Combine(Path.GetTempPath(), "dordanix-test-" & Guid.NewGuid().ToString("N") & ".mdb")
        File.Copy(shipped, copy)
        If DordaNix.MainModule.cn.State <> ConnectionState.Closed Then DordaNix.MainModule.cn.Close()
        DordaNix.RMadule.appPath = copy
        DordaNix.RMadule.DataPath = copy
        Return copy
    End Function
End Module
