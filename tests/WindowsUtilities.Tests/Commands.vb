' Tests of the toolbar's commands on the selected entry (jobs 11, 12, 13) and the list's menu (job 21).
Imports W10MPCL

''' <summary>
''' Each test starts on a selected entry, presses toolbar buttons with RaiseClick, and then checks
''' what was written. That can be a shortcut file read back through ReadLink, a registry verb read
''' through GetValue, or a toast found by the form's own message text, which Member fetches from a
''' private field.
''' </summary>
Public Class Commands
    Inherits WindowTest

    ''' <summary>Shell Tools open on This PC, selected: "\explorer.exe shell:::{…}", icon "\imageres.dll,-109".</summary>
    Function StartOnThisPC() As frmMain
        ' The DefaultIcon value has a file and a negative index after the comma. The tests below
        ' expect it split into "\imageres.dll" and -109 in the shortcut, but kept whole in the
        ' context menu's Icon value.
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.ThisPC, "", "This PC")
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.ThisPC & "\DefaultIcon", "", "\imageres.dll,-109")
        ' SelectEntry must follow Start. The toolbar commands act on the open list's selected
        ' entry, and SelectEntry pumps messages so the selection has reached the form.
        Dim f = Start("biShell")
        SelectEntry(f, "This PC")
        Return f
    End Function

    <Fact>
    Sub ToDesktopWritesTheEntrysShortcutThenTheToast()
        Dim f = StartOnThisPC()
        Dim link = RemoveLater(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Desktop), "This PC.lnk"))
        f.biCreateToDesktop.RaiseClick()
        Dim shortcut = ReadLink(link)
        ' The entry's path and its "shell:::" argument show up as separate texts in the link. The
        ' icon file and its index are stored apart.
        Assert.Equal("\explorer.exe", shortcut.Text(8))
        Assert.Equal("shell:::" & SystemClassID.ThisPC, shortcut.Text(&H20))
        Assert.Equal("\imageres.dll", shortcut.Text(&H40))
        Assert.Equal(-109, shortcut.IconIndex)
        ' With Run As Administrator unchecked, the &H2000 flag bit is clear. After the checkbox is
        ' clicked and the same file is written again, the bit is set, so a second Create To
        ' Desktop overwrites the first shortcut.
        Assert.Equal(0, shortcut.Flags And &H2000)
        Assert.NotNull(Toast(f, Member(f, "strCreatedToDesktop")))

        f.cbiRunAsAdministrator.RaiseClick()
        f.biCreateToDesktop.RaiseClick()
        Assert.Equal(&H2000, ReadLink(link).Flags And &H2000)

        ' An entry with no icon index takes the file's first icon.
        f.biOther.RaiseClick()
        ' Control Panel in the Other list is an entry whose icon has no index. Its shortcut must
        ' still get IconIndex 0.
        SelectEntry(f, Language.strControlPanel)
        f.biCreateToDesktop.RaiseClick()
        ' The file name is the entry's text plus ".lnk", in the same desktop folder as the first
        ' shortcut.
        Assert.Equal(0, ReadLink(RemoveLater(Path.Combine(Path.GetDirectoryName(link), Language.strControlPanel & ".lnk"))).IconIndex)
    End Sub

    <Fact>
    Sub ToContextMenuWritesTheEntrysVerb()
        Dim f = StartOnThisPC()
        Dim verb = ShellCM_SubKey & "\Shell\ThisPC"
        f.biAddToCM.RaiseClick()
        ' Unelevated: the default value is the entry's name, Icon is the whole "file,index" text,
        ' and Position is Bottom. HasLUAShield is absent, so GetValue gives Nothing.
        Assert.Equal({"This PC", "\imageres.dll,-109", "Bottom", Nothing}, {"", "Icon", "Position", "HasLUAShield"}.Select(Function(n) GetValue(Registry.ClassesRoot, verb, n)))
        Assert.Equal("\explorer.exe shell:::" & SystemClassID.ThisPC, GetValue(Registry.ClassesRoot, verb & "\Command", ""))
        Assert.NotNull(Toast(f, Member(f, "strAddedToContextMenu")))

        f.cbiRunAsAdministrator.RaiseClick()
        f.biAddToCM.RaiseClick()
        ' Once Run As Administrator is checked, HasLUAShield exists with an empty value. The
        ' command becomes the program's Administrator helper followed by the original command in
        ' quotes.
        Assert.Equal("", GetValue(Registry.ClassesRoot, verb, "HasLUAShield"))
        Assert.Equal(Application.StartupPath & "\Administrator ""\explorer.exe shell:::" & SystemClassID.ThisPC & """", GetValue(Registry.ClassesRoot, verb & "\Command", ""))

        ' A known folder opens through Explorer.
        f.biKnownFolder.RaiseClick()
        SelectEntry(f, "Music")
        f.cbiRunAsAdministrator.RaiseClick()
        f.biAddToCM.RaiseClick()
        ' A known folder's command is Explorer.exe followed by the folder path, with no
        ' Administrator wrapper.
        Assert.Equal("Explorer.exe " & Environment.GetFolderPath(Environment.SpecialFolder.MyMusic), GetValue(Registry.ClassesRoot, ShellCM_SubKey & "\Shell\Music\Command", ""))
    End Sub

    <Fact>
    Sub PinPinsTheEntrysShortcutThenTheToast()
        Dim f = StartOnThisPC()
        Dim pinned = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft\Internet Explorer\Quick Launch\User Pinned".Replace("\"c, "/"c))
        ' The temporary shortcut in the temp folder is still present after pinning to the taskbar,
        ' but gone after pinning to Start.
        Dim temporary = RemoveLater(Path.Combine(Path.GetTempPath(), "This PC.lnk"))
        f.biPinToTaskbar.RaiseClick()
        Assert.Equal("\explorer.exe", ReadLink(Path.Combine(pinned, "TaskBar", "This PC.lnk")).Text(8))
        Assert.NotNull(Toast(f, Member(f, "strPinnedToTaskbar")))
        Assert.True(IO.File.Exists(temporary))

        f.biPinToStartScreen.RaiseClick()
        Assert.Equal("\explorer.exe", ReadLink(Path.Combine(pinned, "StartMenu", "This PC.lnk")).Text(8))
        Assert.NotNull(Toast(f, Member(f, "strPinnedToStartScreen")))
        Assert.False(IO.File.Exists(temporary))
    End Sub

    <Fact>
    Sub TheListsMenuOffersTheToolbarsCommandsOnAnEntry()
        PlaceRecorder("\explorer.exe")
        Dim f = StartOnThisPC()
        Dim list = OpenList(f)
        Dim texts = Function() list.ContextMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray
        Cursor.Position = Drawing.Point.Empty
        list.ContextMenuStrip.Show(list, 0, 0)
        ' With an entry selected, the list's menu shows the toolbar Bar1's item texts in the same
        ' order. Launch in it starts the entry exactly as the toolbar would.
        Assert.Equal(f.Bar1.Items.Select(Function(i) i.Text), texts())
        list.ContextMenuStrip.Items.Cast(Of ToolStripItem).Single(Function(i) i.Text = f.biLaunch.Text).PerformClick()
        Assert.Equal("/explorer.exe shell:::" & SystemClassID.ThisPC, Started(1)(0))
        list.ContextMenuStrip.Close()

        ' On no entry: the view and Close.
        list.SelectedItems.Clear()
        ' The menu is rebuilt on each opening, so with nothing selected only View and Close
        ' remain.
        list.ContextMenuStrip.Show(list, 0, 0)
        Assert.Equal({f.biView.Text, f.biClose.Text}, texts())
        list.ContextMenuStrip.Close()
    End Sub
End Class
