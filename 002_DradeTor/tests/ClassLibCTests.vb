Imports System.Diagnostics
Imports ClassLibC

Public Class ClassLibCTests
    Private ReadOnly ownName As String = Process.GetCurrentProcess().ProcessName

    <Fact>
    Public Sub GetMyCurrentProcess_MatchesPartOfARunningProcessName()
        Assert.True(StaticFuncs.GetMyCurrentProcess(ownName.Substring(0, ownName.Length - 1)))
        Assert.False(StaticFuncs.GetMyCurrentProcess(ownName.ToUpperInvariant() & "-none"))
        Assert.False(StaticFuncs.GetMyCurrentProcess(""))
        Assert.False(StaticFuncs.GetMyCurrentProcess(Nothing))
    End Sub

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
