Imports System.Diagnostics
Imports ClassLibC

Public Class ClassLibCTests
    Private ReadOnly ownName As String = Process.GetCurrentProcess().ProcessName

    <Fact>
    Public Sub GetMyCurrentProcess_MatchesPartOfARunningProcessName()
        Assert.True(Scan(ownName.Substring(0, ownName.Length - 1)))
        Assert.False(Scan(ownName.ToUpperInvariant() & "-none"))
        Assert.False(StaticFuncs.GetMyCurrentProcess(""))
        Assert.False(StaticFuncs.GetMyCurrentProcess(Nothing))
    End Sub

    ' Under Mono, reading the name of a process that ended after the list was taken throws: the
    ' scan is tried again when another process of the machine ended mid-scan.
    Private Shared Function Scan(name As String) As Boolean
        For attempt = 1 To 5
            Try
                Return StaticFuncs.GetMyCurrentProcess(name)
            Catch ex As InvalidOperationException
            End Try
        Next
        Return StaticFuncs.GetMyCurrentProcess(name)
    End Function

    <Fact>
    Public Sub GetMyProcessesByName_NeedsTheExactName()
        Assert.True(StaticFuncs.GetMyProcessesByName(ownName))
        Assert.False(StaticFuncs.GetMyProcessesByName(ownName.Substring(0, ownName.Length - 1)))
    End Sub

    <Fact>
    Public Sub KillMyProcessesByName_EndsTheNamedProcesses()
        Dim sleeperPath = IO.Path.Combine(IO.Path.GetTempPath(), "classlibc-sleeper")
        IO.File.Copy("/bin/sleep", sleeperPath, True)
        Dim sleeper = Process.Start(New ProcessStartInfo(sleeperPath, "30") With {.UseShellExecute = False})
        Assert.True(StaticFuncs.KillMyProcessesByName("classlibc-sleeper"))
        Assert.True(sleeper.WaitForExit(5000))
        Assert.True(StaticFuncs.KillMyProcessesByName("no-such-process-name"))
    End Sub
End Class
