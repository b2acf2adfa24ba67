' Tests of the buttons that start other programs (job 10) and of starting an entry (job 14).
Public Class Launchers
    Inherits WindowTest

    <Fact>
    Sub WindowsAppsAndSecurityStartTheSuitesPrograms()
        ' In a child process, whose output shows what the stand-ins printed.
        ' Both are launchers: Shell Tools stays checked after each, and the View change re-opens it alone.
        Dim child = RunChild("SelectModeHelper.exe", "biShell biWindowsApps,biSettingsSecurity,biViewList")
        Assert.True(child.Ended)
        Assert.Equal(1, Split(child.Out, "WindowsApps started with: ShowWindowsApps").Length - 1)
        Assert.Contains("SecurityCenter started with: ", child.Out)
        Assert.Equal(3, Split(child.Out, "checked: biShell" & Environment.NewLine).Length - 1)
    End Sub

    <Fact>
    Sub ControlPanelAndSettingsStartWindowsProgramsOrSayTheyAreMissing()
        Dim f = Start("biOther")
        Assert.Equal(1, MessageBoxes(Sub() f.biControlPanel.RaiseClick()))
        Assert.False(f.biControlPanel.Checked)
        Assert.True(f.biOther.Checked)

        PlaceRecorder("\control.exe")
        PlaceRecorder("\ImmersiveControlPanel\SystemSettings.exe")
        f.biControlPanel.RaiseClick()
        Assert.Equal("/control.exe ", Started(1)(0))
        f.biSettings.RaiseClick()
        Assert.Equal("/ImmersiveControlPanel/SystemSettings.exe pageHome", Started(2)(1))
        Assert.False(f.biSettings.Checked)
        Assert.True(f.biOther.Checked)
    End Sub

    <Fact>
    Sub RunAndDoubleClickStartTheSelectedEntryWithItsArguments()
        Dim dism = PlaceCopy("\dism.exe", "WindowsApps.exe")
        Dim ipconfig = PlaceCopy("\ipconfig.exe", "SecurityCenter.exe")
        PlaceRecorder("\cmd.exe")
        Dim f = Start("biCMD")
        SelectEntry(f, dism)
        f.biLaunch.RaiseClick()
        Assert.Equal("/cmd.exe DISM.exe /?", Started(1)(0))
        OpenList(f).SelectedItems.Clear()
        SelectEntry(f, ipconfig)
        Run(OpenList(f), "OnDoubleClick", EventArgs.Empty)
        Assert.Equal("/cmd.exe ipconfig.exe /all", Started(2)(1))
    End Sub
End Class
