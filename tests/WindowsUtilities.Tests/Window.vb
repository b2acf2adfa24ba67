' Tests of the window's own settings and tools: view (15), sort (16), find (17), close (18), layout (20),
' language (22).
Public Class Window
    Inherits WindowTest

    ''' <summary>
    ''' The CurrentUser subkey under which the window's settings are read at start and written as
    ''' they change.
    ''' </summary>
    Shared ReadOnly Property Key As String = Module_Configure.configKeyName

    Shared Function Texts(list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
    End Function

    <Fact>
    Sub ViewIsAppliedToTheOpenListSavedAndReadBackAtStart()
        ' A fresh start shows LargeIcon. biViewList changes the open list, swaps the two checks
        ' and writes "List" at once, and the second Start reads it back.
        Dim f = Start("biOther")
        Assert.Equal(View.LargeIcon, OpenList(f).View)
        f.biViewList.RaiseClick()
        Assert.Equal(View.List, OpenList(f).View)
        Assert.True(f.biViewList.Checked And Not f.biViewLargeIcon.Checked)
        Assert.Equal("List", GetValue(Registry.CurrentUser, Key, "ListViewMode"))
        f.Close()

        f = Start("biOther")
        Assert.Equal(View.List, OpenList(f).View)
        Assert.True(f.biViewList.Checked)
        f.biViewLargeIcon.RaiseClick()
        Assert.Equal(View.LargeIcon, OpenList(f).View)
        Assert.Equal("LargeIcon", GetValue(Registry.CurrentUser, Key, "ListViewMode"))
    End Sub

    <Fact>
    Sub OnlyTheSavedTextListRestoresTheListView()
        ' GoOn picks List only when the saved mode equals View.List. A saved "Details" therefore
        ' falls back to LargeIcon.
        SetValues(Registry.CurrentUser, Key, "ListViewMode", "Details")
        Dim f = Start("biOther")
        Assert.Equal(View.LargeIcon, OpenList(f).View)
        Assert.True(f.biViewLargeIcon.Checked)
    End Sub

    <Fact>
    Sub SortFlipsIsSavedAndAppliesToTheNextListOpened()
        Dim f = Start("biOther")
        ' The expected order uses the current culture and ignores case. The first click sorts
        ' ascending and the second descending, and each click saves the order.
        Dim ascending = Texts(OpenList(f)).OrderBy(Function(t) t, StringComparer.CurrentCultureIgnoreCase).ToArray
        f.biSort.RaiseClick()
        Assert.Equal(ascending, Texts(OpenList(f)))
        Assert.Equal(SortOrder.Ascending, CType(GetValue(Registry.CurrentUser, Key, "LastSortOrder"), SortOrder))
        f.biSort.RaiseClick()
        Assert.Equal(ascending.Reverse, Texts(OpenList(f)))
        Assert.Equal(SortOrder.Descending, CType(GetValue(Registry.CurrentUser, Key, "LastSortOrder"), SortOrder))

        f.biKnownFolder.RaiseClick()
        Dim folders = Texts(OpenList(f))
        ' The Known Folder list opened next comes up already in the last saved order, descending.
        Assert.Equal(folders.OrderByDescending(Function(t) t, StringComparer.CurrentCultureIgnoreCase), folders)
    End Sub

    <Fact>
    Sub FindShowsTheNumberOfMatchesAfterThePause()
        ' "IN" is matched ignoring case: "Recycle Bin" and "Printers" contain it and "This PC"
        ' does not, so the count is 2.
        For Each c In {(W10MPCL.SystemClassID.ThisPC, "This PC"), (W10MPCL.SystemClassID.RecycleBin, "Recycle Bin"), (W10MPCL.SystemClassID.Printers, "Printers")}
            SetValues(Registry.ClassesRoot, "CLSID\" & c.Item1, "", c.Item2)
        Next
        Dim f = Start("biShell")
        Dim find = Member(f, "tbxFind")
        find.Text = "IN"
        ' The count is still empty right after typing. Pump waits until it appears, because the
        ' count is only shown after a pause.
        Assert.Equal("", find.ButtonCustom.Text)
        Pump(Function() find.ButtonCustom.Text <> "")
        Assert.Equal("2", find.ButtonCustom.Text)

        ' Opening another list counts in it.
        f.biOther.RaiseClick()
        Dim inOther = Texts(OpenList(f)).Count(Function(t) t.IndexOf("in", StringComparison.OrdinalIgnoreCase) >= 0)
        ' After Other opens, the count is taken again over the new list's texts.
        Pump(Function() find.ButtonCustom.Text <> "2")
        Assert.Equal(CStr(inOther), find.ButtonCustom.Text)
    End Sub

    <Fact>
    Sub CloseClosesTheWindow()
        Dim f = Start("biOther")
        f.biClose.RaiseClick()
        ' Build unhooked FormClosed, so closing disposes the form without the program ending.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub LayoutIsRestoredAtStartAndSavedOnlyOnceStartUpIsDone()
        ' Bounds and the item panel width come back from the key, and WindowState is not written
        ' during start.
        SetValues(Registry.CurrentUser, Key, "WindowLeft", 30, "WindowTop", 40, "WindowWidth", 700, "WindowHeight", 500, "ItemPanelWidth", 250)
        Dim f = Start("biOther")
        Assert.Equal(New Drawing.Rectangle(30, 40, 700, 500), f.Bounds)
        Assert.Equal(250, f.ipWindowsUtilities.Width)
        Assert.Null(GetValue(Registry.CurrentUser, Key, "WindowState"))

        ' GoOn has set initFinished, so a move or resize now writes its value at once. The
        ' splitter's width is saved when OnSplitterMoved fires.
        f.Left = 60
        f.Width = 800
        Assert.Equal({60, 800}, {"WindowLeft", "WindowWidth"}.Select(Function(n) GetValue(Registry.CurrentUser, Key, n)))
        f.ipWindowsUtilities.Width = 260
        Run(f.ExpandableSplitter1, "OnSplitterMoved", New SplitterEventArgs(260, 0, 260, 0))
        Assert.Equal(260, GetValue(Registry.CurrentUser, Key, "ItemPanelWidth"))
    End Sub

    <Fact>
    Sub LanguageOtherThanChineseTakesItsTablesTexts()
        ' Each table line is "number=text". The entry "1838=Bin" is meant to reach both the Other
        ' list's first group header and its first item.
        Place(Path.Combine(Output, "Language", "English.txt"), String.Join(vbLf, "38=Shell Folders", "870=Find it", "947=On the desktop", "1838=Bin"))
        SetValues(Registry.CurrentUser, Key, "Language", "English")
        Dim f = Build()
        ' MultiLanguage runs between Build and GoOn, as in Load, so the texts are in place before
        ' the lists and messages are made.
        Run(f, "MultiLanguage")
        GoOn(f, "biOther")
        Assert.Equal({"Shell Folders", "Find it", "On the desktop"}, {f.biShell.Text, Member(f, "tbxFind").WatermarkText, Member(f, "strCreatedToDesktop")})
        Assert.Equal({"Bin", "Bin"}, {OpenList(f).Groups(0).Header, OpenList(f).Items(0).Text})
        f.Close()

        ' With this value the table is not read, and biShell keeps its built-in text.
        SetValues(Registry.CurrentUser, Key, "Language", "中文")
        f = Build()
        Run(f, "MultiLanguage")
        Assert.Equal("Shell Tools", f.biShell.Text)
    End Sub
End Class
