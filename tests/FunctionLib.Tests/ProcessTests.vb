Imports System.IO

Public Class ProcessTests

    ' A copy of sleep under a name no other process has, so the counts are our own.
    Private Shared Function SleepCopy(dir As String) As String
        Dim exe As String = Path.Combine(dir, "obrsleep")
        ' Overwrite is on, so a name that is already taken does not stop the copy.
        File.Copy("/bin/sleep", exe, True)
        Return exe
    End Function

    Private Shared Function NewDir() As String
        ' A GUID in "N" form gives each test a fresh directory of its own.
        Return Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"))).FullName
    End Function

    ' Waits up to 5 s for n copies: a new process shows its name only after exec, a killed one
    ' stays listed until it is reaped.
    Private Shared Function SleepCopies(n As Integer) As Integer
        Dim sw As Stopwatch = Stopwatch.StartNew
        ' Polls every 50 ms until the count matches or 5 s pass. The count is read again on
        ' return, so a timeout shows up as a wrong count in the caller's assertion.
        Do While FunctionsEx.ProcessRunningTimes("obrsleep") <> n AndAlso sw.ElapsedMilliseconds < 5000
            Threading.Thread.Sleep(50)
        Loop
        Return FunctionsEx.ProcessRunningTimes("obrsleep")
    End Function

    <Fact>
    Public Sub StartWaitsInWorkingDirAndCountsInstances()
        Dim dir As String = NewDir()
        ' A wait of 5000 ms blocks until sh ends, so out.txt exists when it is read. pwd writes
        ' the working directory, which shows that _WorkingDir took effect; Trim removes the
        ' newline.
        FunctionsEx.ProcessStart("/bin/sh", 5000, _Arguments:="-c ""pwd > out.txt""", _WorkingDir:=dir)
        Assert.Equal(dir, File.ReadAllText(Path.Combine(dir, "out.txt")).Trim)

        Dim exe As String = SleepCopy(dir)
        ' A wait of 0 returns at once and leaves sleep 30 running.
        FunctionsEx.ProcessStart(exe, 0, _Arguments:="30")
        Try
            ' One instance of another program: only ExternalProcessIsRunning says it runs.
            Assert.Equal(1, SleepCopies(1))
            ' Both queries take the name with ".exe" even though the copy has no extension.
            Assert.False(FunctionsEx.ProcessIsRunning("obrsleep.exe"))
            Assert.True(Functions.ExternalProcessIsRunning("obrsleep.exe"))
            Functions.ProcessStartV2(exe, 0, _Arguments:="30")
            Assert.Equal(2, SleepCopies(2))
            ' With two copies running, ProcessIsRunning turns True, while with one it stayed
            ' False.
            Assert.True(FunctionsEx.ProcessIsRunning("obrsleep.exe"))
        Finally
            ' Every copy is killed in Finally, so none outlives a failed assertion. WaitForExit
            ' lets each one be reaped before the count drops.
            For Each p As Process In Process.GetProcessesByName("obrsleep")
                p.Kill() : p.WaitForExit()
            Next
        End Try
        Assert.Equal(0, SleepCopies(0))
        ' The name without ".exe" is also accepted, and no copy is reported once all are killed.
        Assert.False(Functions.ExternalProcessIsRunning("obrsleep"))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub KillAfterTimeAndMissingProgram()
        Dim dir As String = NewDir()
        Dim exe As String = SleepCopy(dir)
        Dim sw As Stopwatch = Stopwatch.StartNew
        ' With _KillAfterTime, the call returns after about the 300 ms wait and the copy is
        ' killed. The range from 250 to 5000 leaves room for timing slack.
        FunctionsEx.ProcessStart(exe, 300, _Arguments:="30", _KillAfterTime:=True)
        Assert.InRange(sw.ElapsedMilliseconds, 250, 5000)
        Assert.Equal(0, SleepCopies(0))
        ' Starting a file that does not exist throws Win32Exception.
        Assert.Throws(Of ComponentModel.Win32Exception)(Sub() Functions.ProcessStartV2(Path.Combine(dir, "fehlt.exe"), 0))
        Directory.Delete(dir, True)
    End Sub

    <Fact>
    Public Sub FileVersionOfLibraryAndOfFileWithout()
        ' The library's own assembly reports file version 1.0.0.0.
        Assert.Equal(New Version(1, 0, 0, 0), FunctionsEx.GetFileVersionInfo(GetType(FunctionsEx).Assembly.Location))
        Dim txt As String = Path.GetTempFileName()
        ' An empty temp file carries no version information, so the call throws an
        ' ArgumentException or a subclass.
        Assert.ThrowsAny(Of ArgumentException)(Sub() FunctionsEx.GetFileVersionInfo(txt))
        File.Delete(txt)
    End Sub

    <Fact>
    Public Sub WebViewRuntimeFolderAndFileSize()
        Dim dir As String = NewDir()
        ' Only the presence of msedgewebview2.exe in the folder decides; its content is a single
        ' character.
        Assert.False(Functions.WebViewIsInstalled(dir))
        File.WriteAllText(Path.Combine(dir, "msedgewebview2.exe"), "x")
        Assert.True(Functions.WebViewIsInstalled(dir))
        ' The browser part asks with Nothing, which reads the folder from the environment.
        Dim old As String = Environment.GetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER")
        Try
            Environment.SetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER", dir)
            Assert.True(Functions.WebViewIsInstalled(Nothing))
            Environment.SetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER", Nothing)
            Assert.False(Functions.WebViewIsInstalled(Nothing))
        Finally
            Environment.SetEnvironmentVariable("WEBVIEW2_BROWSER_EXECUTABLE_FOLDER", old)
        End Try

        ' The file holds the single byte "x", so its size is 1.
        Assert.Equal(1L, Functions.GetFileSize(Path.Combine(dir, "msedgewebview2.exe")))
        ' With True, a missing file gives 0; without it, FileNotFoundException is thrown.
        Assert.Equal(0L, Functions.GetFileSize(Path.Combine(dir, "fehlt.csv"), True))
        Assert.Throws(Of FileNotFoundException)(Sub() Functions.GetFileSize(Path.Combine(dir, "fehlt.csv")))
        Directory.Delete(dir, True)
    End Sub

End Class
