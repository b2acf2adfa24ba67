' Tests of the program's start (job 1), run the README's way as a child process with its own registry.
Public Class ProgramStart
    Inherits WindowTest

    <Fact>
    Sub StartEndsAtTheRefusedRegistrationOrAnEarlierCheck()
        Dim registered = RunChild("WindowsUtilities.exe", "")
        Assert.True(registered.Ended)
        Assert.Contains("WindowsUtilities: this copy is not registered.", registered.Err)

        Dim noWindows10 = RunChild("WindowsUtilities.exe", "", windows10:=False)
        Assert.True(noWindows10.Ended)
        Assert.DoesNotContain("not registered", noWindows10.Err)

        ' A second copy: the lock the running one holds.
        Using running As New FileStream(Path.Combine(Path.GetTempPath(), "WindowsUtilities.instance.lock"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
            running.Lock(0, 1)
            Dim second = RunChild("WindowsUtilities.exe", "")
            Assert.True(second.Ended)
            Assert.DoesNotContain("not registered", second.Err)
        End Using
    End Sub
End Class
