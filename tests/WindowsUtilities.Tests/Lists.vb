' Tests of the category lists (jobs 3, 4, 5, 6, 7, 8, 9) and the rules their entries follow.
Imports W10MPCL

''' <summary>
''' Each test fills registry values or files with SetValues, Place or PlaceCopy, then opens a
''' category through Start and compares the open list's rows. A row's six columns are, in order,
''' name, path, arguments, info tip, icon file and icon index. That is the order the Selection test
''' lists for a handed-on entry.
''' </summary>
Public Class Lists
    Inherits WindowTest

    ''' <summary>
    ''' ListView keeps the item's own text as SubItems(0), so index 0 is the name and the other
    ''' columns follow it.
    ''' </summary>
    Shared Function Columns(item As ListViewItem) As String()
        Return item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray
    End Function

    <Fact>
    Sub ShellToolsListsTheShellFoldersWithNamesInfoTipsAndIcons()
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.ThisPC, "", "This PC", "InfoTip", "Drives and devices")
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.ThisPC & "\DefaultIcon", "", "\thispc.ico,0")
        ' The icon file must exist and hold a real icon. Only then does This PC get image 0 in
        ' LargeImageList, while Recycle Bin, without one, keeps ImageIndex -1 and the image list
        ' holds just one image.
        Using icon = File.Create(Place("\thispc.ico", ""))
            Drawing.SystemIcons.Application.Save(icon)
        End Using
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.RecycleBin, "", "Recycle Bin")
        Dim list = OpenList(Start("biShell"))
        Assert.Equal({"This PC", "\explorer.exe", "shell:::" & SystemClassID.ThisPC, "Drives and devices", "\thispc.ico", "0"}, Columns(list.Items(0)))
        Assert.Equal("Drives and devices", list.Items(0).ToolTipText)
        Assert.Equal({0, -1}, {list.Items(0).ImageIndex, list.Items(1).ImageIndex})
        Assert.Equal(1, list.LargeImageList.Images.Count)
        ' No icon of its own: Explorer's first.
        Assert.Equal({"Recycle Bin", "\explorer.exe", "shell:::" & SystemClassID.RecycleBin, "", "\explorer.exe", "0"}, Columns(list.Items(1)))
        ' Only the two classes given a name are listed, though the registry may hold more CLSID
        ' keys.
        Assert.Equal(2, list.Items.Count)
    End Sub

    <Fact>
    Sub ShellToolsLeavesOutInterfacesPSGuidsLocalizedAndNamelessClasses()
        ' Each of the first four classes is set up to fail one rule: a name with "Interface", one
        ' with "PSGuid", one with "Localized", or no default name at all. Only Libraries passes.
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.Network, "", "Interface Network")
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.ControlPanel, "", "PSGuid Panel")
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.Printers, "", "Printers Localized")
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.System, "InfoTip", "No name")
        SetValues(Registry.ClassesRoot, "CLSID\" & SystemClassID.Libraries, "", "Libraries")
        Dim list = OpenList(Start("biShell"))
        Assert.Equal({"Libraries"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    ''' <summary>
    ''' Wraps each fragment in a ControlPanelItem inside a single ControlPanel root. For example,
    ''' fragments "a" and "b" give
    ''' &lt;ControlPanel&gt;&lt;ControlPanelItem&gt;a&lt;/ControlPanelItem&gt;&lt;ControlPanelItem&gt;b&lt;/ControlPanelItem&gt;&lt;/ControlPanel&gt;.
    ''' </summary>
    Function ControlPanelXml(ParamArray items() As String) As String
        Return "<ControlPanel>" & String.Concat(items.Select(Function(i) "<ControlPanelItem>" & i & "</ControlPanelItem>")) & "</ControlPanel>"
    End Function

    <Fact>
    Sub CPAppletsListsTheControlPanelItemsOfTheSettingsFolderForItsBuild()
        ' The new and old settings folders get different items, so the one entry that appears
        ' shows which folder was read for the current build number.
        Place(ModernApps.SettingsFolderPathNew & "\ControlPanel.xml", ControlPanelXml(
            "<FolderType>Item</FolderType><IconPath>\mouse.ico,2</IconPath><PreferredAppID>Microsoft.Mouse</PreferredAppID><InfoTip>Mouse settings</InfoTip>"))
        Place(ModernApps.SettingsFolderPath & "\ControlPanel.xml", ControlPanelXml(
            "<FolderType>Item</FolderType><IconPath>\sound.ico,1</IconPath><PreferredAppID>Microsoft.Sound</PreferredAppID><InfoTip>Sound</InfoTip>"))
        Dim list = OpenList(Start("biCPApplets"))
        ' The item's InfoTip is used as its name. The path is control.exe under System32, the
        ' argument is "/name " plus PreferredAppID, and "\mouse.ico,2" splits into file and index.
        Assert.Equal({"Mouse settings", "\System32\control.exe", "/name Microsoft.Mouse", "Mouse settings", "\mouse.ico", "2"}, Columns(list.Items(0)))
        Assert.Equal(1, list.Items.Count)

        ' Before build 15063 the items are in the older settings folder.
        Dim version = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
        ' 14393 is below 15063, so the older folder's Sound item must be the only entry. The
        ' Finally block puts 19045 back even if the assert fails.
        SetValues(Registry.LocalMachine, version, "CurrentBuildNumber", "14393")
        Try
            list = OpenList(Start("biCPApplets"))
            Assert.Equal({"Sound"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Finally
            SetValues(Registry.LocalMachine, version, "CurrentBuildNumber", "19045")
        End Try
    End Sub

    <Fact>
    Sub AControlPanelItemNeedsAFileIndexIconAnAppIDAndAnInfoTip()
        ' Only the last item is whole. The others lack an icon index, have two commas, have an
        ' empty app ID, have no InfoTip, or are a Category instead of an Item, and each of these
        ' drops the item.
        Place(ModernApps.SettingsFolderPathNew & "\ControlPanel.xml", ControlPanelXml(
            "<FolderType>Item</FolderType><IconPath>\a.ico</IconPath><PreferredAppID>A</PreferredAppID><InfoTip>No index</InfoTip>",
            "<FolderType>Item</FolderType><IconPath>\b.ico,1,2</IconPath><PreferredAppID>B</PreferredAppID><InfoTip>Two commas</InfoTip>",
            "<FolderType>Item</FolderType><IconPath>\c.ico,1</IconPath><PreferredAppID></PreferredAppID><InfoTip>No app id</InfoTip>",
            "<FolderType>Item</FolderType><IconPath>\d.ico,1</IconPath><PreferredAppID>D</PreferredAppID>",
            "<FolderType>Category</FolderType><IconPath>\e.ico,1</IconPath><PreferredAppID>E</PreferredAppID><InfoTip>A category</InfoTip>",
            "<FolderType>Item</FolderType><IconPath>\f.ico,1</IconPath><PreferredAppID>F</PreferredAppID><InfoTip>Whole</InfoTip>"))
        Dim list = OpenList(Start("biCPApplets"))
        Assert.Equal({"Whole"}, list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
    End Sub

    <Fact>
    Sub CommonListsTheConsolesWithADescriptionThenTheFixedToolsPresentAndRegistryEditor()
        ' Windows' system folder is "" under Mono: the test points it at a folder of its own.
        Dim system = Module_GetItem.SystemDirectory
        ' A fresh folder under a random name keeps files placed here apart from any other run. The
        ' Finally block restores the real SystemDirectory.
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)).FullName
        Module_GetItem.SystemDirectory = folder
        Try
            ' The value PlaceCopy returns is what the entry's name column must show.
            Dim firewall = PlaceCopy(folder & "\wf.msc", "WindowsApps.exe")
            ' A console with a fixed entry is listed there alone.
            Dim services = PlaceCopy(folder & "\services.msc", "WindowsApps.exe")
            Dim calc = PlaceCopy(folder & "\calc.exe", "SecurityCenter.exe")
            ' A console with no file description is left out.
            Place(folder & "\disks.msc", "<MMC_ConsoleFile><VisualAttributes><Icon File=""\disks.dll"" Index=""3""/></VisualAttributes></MMC_ConsoleFile>")
            RemoveLater(folder) ' after its files, which are removed first
            Dim list = OpenList(Start("biCommon"))
            ' The rows come in a fixed order: consoles first, then the fixed tools that are
            ' present, then Registry Editor last. The wf.msc console has empty icon columns.
            Assert.Equal({firewall, Path.Combine(folder, "wf.msc"), "", "", "", ""}, Columns(list.Items(0)))
            Assert.Equal({services, folder & "\services.msc", "", "", folder & "\services.msc", "imageres.dll"}, Columns(list.Items(1)))
            Assert.Equal({calc, folder & "\calc.exe", "", "", folder & "\calc.exe", "imageres.dll"}, Columns(list.Items(2)))
            ' Registry Editor is listed although no regedit.exe was placed. Its path is under
            ' WindowsDirectory, not the swapped system folder.
            Assert.Equal({"登錄檔編輯程式(&R)", Module_GetItem.WindowsDirectory & "\regedit.exe", "", "", folder & "\mobsync.exe", "regedit.exe"}, Columns(list.Items(3)))
            ' The disks.msc console, which has no file description, is not among the four rows.
            Assert.Equal(4, list.Items.Count)
        Finally
            Module_GetItem.SystemDirectory = system
        End Try
    End Sub

    <Fact>
    Sub OtherVersionsListsOpenBackupAndRestoreAndThePrintersAndScannersByArgumentsThatNameThem()
        Dim system = Module_GetItem.SystemDirectory
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)).FullName
        Module_GetItem.SystemDirectory = folder
        Try
            ' Both files are placed empty, so only their presence in the swapped system folder is
            ' given.
            Place(folder & "\control.exe", "")
            Place(folder & "\hgcpl.dll", "")
            RemoveLater(folder)
            ' Both forms read the main window from their shared objFrmMain, so it is set before
            ' they are built. Show then loads their lists.
            frmSystem.objFrmMain = Start()
            frmDevices.objFrmMain = frmSystem.objFrmMain
            Dim systemList As New frmSystem, devices As New frmDevices
            systemList.Show()
            devices.Show()
            ' Single finds the row by exact text and fails on none or on more than one. The lambda
            ' returns column 2, the row's arguments.
            Dim argument = Function(list As ListView, name As String) list.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = name).SubItems(2).Text
            Assert.Equal("/name Microsoft.BackupAndRestoreCenter", argument(systemList.livSystem, ClsStr))
            Dim filter = argument(devices.livDevice, "印表機和掃描器")
            Assert.StartsWith("System.Devices.DeviceInterfaceClassGuid:=""", filter)
            ' Splitting on quotes makes element 1 the text between the first pair. It must parse
            ' as a GUID in braces, the "B" format.
            Assert.True(Guid.TryParseExact(filter.Split(""""c)(1), "B", Nothing), filter)
        Finally
            Module_GetItem.SystemDirectory = system
        End Try
    End Sub

    <Fact>
    Sub OlderBuildsTitleEachSettingsPageByItsTitleNotItsIcon()
        Place(ModernApps.SettingsFolderPath & "\display.xml",
              "<Setting xmlns=""urn:settings-namespace""><SettingIcon>imageres.dll,-27</SettingIcon><TitleProperty>Display</TitleProperty></Setting>")
        Dim version = "SOFTWARE\Microsoft\Windows NT\CurrentVersion"
        ' The older build makes the settings list read the older folder. There the entry must be
        ' titled by TitleProperty, not by the SettingIcon text.
        SetValues(Registry.LocalMachine, version, "CurrentBuildNumber", "14393")
        Try
            frmSettingsApplet.objFrmMain = Start()
            Dim settings As New frmSettingsApplet
            settings.Show()
            Assert.Equal({"Display"}, settings.livSettingsApplet.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Finally
            SetValues(Registry.LocalMachine, version, "CurrentBuildNumber", "19045")
        End Try
    End Sub

    <Fact>
    Sub ConsolesOpensWithAnEmptyList()
        Dim f = Start("biShell")
        f.biMMC.RaiseClick()
        ' biMMC makes a ManagementConsoleForm the active MDI child, and its ShortcutList becomes
        ' the form's open list.
        Dim console = Assert.IsType(Of ManagementConsoleForm)(f.ActiveMdiChild)
        Assert.Same(console.ShortcutList, OpenList(f))
        Assert.Empty(console.ShortcutList.Items)
    End Sub

    <Fact>
    Sub OtherListsItsTwoGroupsOfFixedEntries()
        Dim list = OpenList(Start("biOther"))
        Assert.Equal({Language.strOther, Language.strRelativeTools}, list.Groups.Cast(Of ListViewGroup).Select(Function(g) g.Header))
        ' Items are matched to a group by reference, using ListViewItem.Group.
        Dim inGroup = Function(g As Integer) list.Items.Cast(Of ListViewItem).Where(Function(i) i.Group Is list.Groups(g)).Select(Function(i) i.Text).ToArray
        ' The Other group holds 10 entries and Relative Tools holds 14. The first and last of each
        ' are pinned.
        Assert.Equal(10, inGroup(0).Length)
        Assert.Equal(Language.strOther, inGroup(0).First)
        Assert.Equal(Language.strGodMode, inGroup(0).Last)
        Assert.Equal(14, inGroup(1).Length)
        Assert.Equal(Language.strGoogleChrome, inGroup(1).First)
        Assert.Equal(Language.strInternetExplorer, inGroup(1).Last)
    End Sub

    <Fact>
    Sub CmdListsThePresentToolsByDescriptionEachOpeningCmd()
        Dim dism = PlaceCopy("\dism.exe", "WindowsApps.exe")
        Dim ipconfig = PlaceCopy("\ipconfig.exe", "SecurityCenter.exe")
        Dim list = OpenList(Start("biCMD"))
        ' Only the two tools placed are listed. Both open cmd.exe, with the tool's name and switch
        ' as arguments and an empty icon index.
        Assert.Equal(2, list.Items.Count)
        Assert.Equal({dism, "\cmd.exe", "DISM.exe /?", "", "\cmd.exe", ""}, Columns(list.Items(0)))
        Assert.Equal({ipconfig, "\cmd.exe", "ipconfig.exe /all", "", "\cmd.exe", ""}, Columns(list.Items(1)))
    End Sub

    <Fact>
    Sub KnownFolderListsTheFoldersThatHaveAPath()
        ' Music gets an InfoTip and an Icon. Favorites gets only a definition, and with no path it
        ' must be left out.
        SetValues(Registry.LocalMachine, FolderDescriptions & "\" & KnownFolderIdentifier.Music.ToString("B"), "InfoTip", "Your tunes", "Icon", "\music.ico,3")
        ' Favorites has no path here, only a definition.
        SetValues(Registry.LocalMachine, FolderDescriptions & "\" & KnownFolderIdentifier.Favorites.ToString("B"), "LocalizedName", "Favourites")
        Dim list = OpenList(Start("biKnownFolder"))
        ' Expected: every KnownFolderIdentifier constant whose folder has a non-empty path. Both
        ' sides are sorted, so only the set of paths is compared.
        Dim withPath = ReflectionHelper.EnumConstantValues(Of Guid)(GetType(KnownFolderIdentifier)).
            Select(Function(id) KnownFolderManager.GetKnownFolder(id).Path).Where(Function(p) p <> "").OrderBy(Function(p) p)
        Assert.Equal(withPath, list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).OrderBy(Function(p) p))
        Dim music = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
        Assert.Equal({"Music", music, "", "Your tunes", "\music.ico", "3"}, Columns(list.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = music)))
        ' No icon resource: ImageRes.dll's folder icon.
        Dim videos = list.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos))
        ' Videos has no Icon value, so it takes ImageRes.dll with index -69.
        Assert.Equal({"Videos", "\ImageRes.dll", "-69"}, {videos.Text, videos.SubItems(4).Text, videos.SubItems(5).Text})
    End Sub

    <Fact>
    Sub AKnownFoldersNameFallsBackFromFriendlyToDisplayToDefinitionToFolderName()
        ' The definition key is named by the GUID in braces.
        Dim definition = Function(id As Guid) FolderDescriptions & "\" & id.ToString("B")
        SetValues(Registry.LocalMachine, definition(KnownFolderIdentifier.Music), "LocalizedName", "My Music", "Name", "MusicName")
        SetValues(Registry.LocalMachine, definition(KnownFolderIdentifier.Pictures), "Name", "PicturesName")
        SetValues(Registry.LocalMachine, definition(KnownFolderIdentifier.Videos), "Name", "Clips")
        ' The Pictures folder is created so that it has a path and gets listed.
        RemoveLater(Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)).FullName)
        Dim list = OpenList(Start("biKnownFolder"))
        Dim name = Function(folder As Environment.SpecialFolder) list.Items.Cast(Of ListViewItem).Single(Function(i) i.SubItems(1).Text = Environment.GetFolderPath(folder)).Text
        ' Music's LocalizedName wins over its Name. Pictures shows "Pictures" rather than its
        ' definition's Name. Videos falls back to its definition's Name. Templates, with no
        ' definition set, shows its folder name.
        Assert.Equal("My Music", name(Environment.SpecialFolder.MyMusic))
        Assert.Equal("Pictures", name(Environment.SpecialFolder.MyPictures))
        Assert.Equal("Clips", name(Environment.SpecialFolder.MyVideos))
        Assert.Equal("Templates", name(Environment.SpecialFolder.Templates))
    End Sub
End Class
