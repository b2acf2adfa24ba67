' Tests of selection mode (job 19), whose click ends the program: run in a child process.
Public Class Selection
    Inherits WindowTest

    <Fact>
    Sub ASelectionClickHandsOnTheEntryAndEndsOutsideItDoesNothing()
        Dim selecting = RunChild("SelectModeHelper.exe", "biOther " & Language.strSystem & " select")
        Assert.True(selecting.Ended)
        Assert.DoesNotContain("checked:", selecting.Out)
        ' Name, path, arguments, icon file and index.
        Assert.Equal({Language.strSystem & "\control.exe" & "System" & "\System.exe" & ""}, selecting.HandedOn)

        Dim clicking = RunChild("SelectModeHelper.exe", "biOther " & Language.strSystem)
        Assert.Contains("checked: biOther", clicking.Out)
        Assert.Empty(clicking.HandedOn)
    End Sub
End Class
