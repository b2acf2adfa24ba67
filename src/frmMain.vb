' Hosts the main window of a launcher, with a side item panel whose buttons each open an MDI child
' page holding a list of entries, and a toolbar that acts on the selected row of whichever list is
' active. Load runs the start-up checks, localizes text, restores the layout, hands each page
' class a reference to this form, and then clicks a starting button. That click goes through the
' item-panel handler, which stores the page's list in activeListView and the last page button in
' lastPressButtonItem. The toolbar, view, sort and search handlers all work on activeListView.
' Item actions turn the selected row's columns into a shortcut file, a pin, or a registry
' context-menu entry.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports DevComponents.DotNetBar
Imports W10MPCL

Public Class frmMain
    ''' <summary>
    ''' Stays False until Load ends, so the size, location and splitter handlers do not save layout
    ''' while it is still being restored.
    ''' </summary>
    Dim initFinished As Boolean
    ''' <summary>
    ''' The page fields start as Nothing, and each is read right after
    ''' FormSetting.LoadActivateMDIForm, so that call is what fills them in on first use.
    ''' </summary>
    Dim o_frmShell As frmShell
    Dim o_frmCommon As frmCommon
    Dim o_frmMMC As ManagementConsoleForm
    Dim o_frmOther As frmOther
    Dim o_frmCMD As frmCMD
    Dim o_frmCPApplet As frmCPApplet
    Dim o_frmKnownFolder As frmKnownFolder
    ''' <summary>
    ''' Applied to every page list when that page is activated, so switching pages keeps the chosen
    ''' view.
    ''' </summary>
    Dim viewMode As View
    Dim activeListView As ListView
    ''' <summary>
    ''' Last page button that opened a list; buttons that only start another program re-check it
    ''' afterwards, so the panel highlight stays on the page still shown.
    ''' </summary>
    Dim lastPressButtonItem As ButtonItem
    ''' <summary>
    ''' Default toast texts; MultiLanguage replaces them when the current language is not the one
    ''' they are written in.
    ''' </summary>
    Dim strCreatedToDesktop As String = "已创建到桌面"
    Dim strAddedToContextMenu As String = "已添加到右键菜单"
    Dim strPinnedToTaskbar As String = "已固定到任务栏"
    Dim strPinnedToStartScreen As String = "已固定到开始屏幕"
    Dim strManagementConsole As String = "Microsoft 管理控制台"

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim ImgInit As New frmInitializing
        ImgInit.Show(Me)
        ' Lets the splash form paint before the slower work below blocks the UI thread.
        Application.DoEvents()
        MultiLanguage()
        Me.Text = Module_Configure.appTitle & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' End stops the process at once if the Windows version check fails, another instance is
        ' running, or the registration and password check fails, so nothing below runs in those
        ' cases.
        If Not DetectWindowsVersion.WindowsVersionOK() OrElse InstanceRunning.InstanceRunning() _
            OrElse Not RegisterPWDOK.RegisteredAndPasswordOK(Me) Then End
        SetControlProperty()

        ' Page classes reach this form through shared fields, which must be set before the
        ' RaiseClick calls below load the first page.
        frmShell.o_frmMain = Me
        frmCommon.o_frmMain = Me
        ManagementConsoleForm.o_frmMain = Me
        frmOther.o_frmMain = Me
        frmCMD.o_frmMain = Me
        frmCPApplet.o_frmMain = Me
        frmKnownFolder.o_frmMain = Me

        ' Both view items share one handler that branches on the sender; a stored mode other than
        ' LargeIcon or List leaves both menu items unchecked.
        viewMode = Module_Configure.ListViewMode
        Select Case viewMode
            Case View.LargeIcon
                btiViewLargeIcon_Click(biViewLargeIcon, Nothing)
            Case View.List
                btiViewLargeIcon_Click(biViewList, Nothing)
        End Select

        ' In the two restricted modes only the two named page buttons and the container items stay
        ' visible, and the first of the two pages is opened.
        If onlyShowShellAndKnownFolder Then
            For Each bi In ipWindowsUtilities.Items
                If (TypeOf bi Is ButtonItem AndAlso (bi Is biShell OrElse bi Is biKnownFolder)) _
                    OrElse (TypeOf bi Is ControlContainerItem) Then
                    bi.Visible = True
                Else
                    bi.Visible = False
                End If
            Next
            biShell.RaiseClick()
        ElseIf onlyShowCommonAndCMD Then
            For Each bi In ipWindowsUtilities.Items
                If (TypeOf bi Is ButtonItem AndAlso (bi Is biCommon OrElse bi Is biCMD)) _
                    OrElse (TypeOf bi Is ControlContainerItem) Then
                    bi.Visible = True
                Else
                    bi.Visible = False
                End If
            Next
            biCommon.RaiseClick()
        ElseIf openOtherFirst Then
            biOther.RaiseClick()
        Else
            biShell.RaiseClick()
        End If
        ImgInit.Close()
        Me.Opacity = 100
        ' Set last, so layout events raised while the form was loading are not saved.
        initFinished = True
    End Sub

    Private Sub MultiLanguage()
        ' The test compares against the enum member's name, so the default texts remain only when
        ' that name is the current language.
        If W10MPCL.MultiLanguage.CurrentLanguage <> W10MPCL.MultiLanguage.LanguageType.中文.ToString Then
            Module_Configure.appTitle = W10MPCL.MultiLanguage.AssemblyTitleUpdateLangText(1546)

            W10MPCL.MultiLanguage.ComponentUpdateLangText(biCreateToDesktop, 819)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biAddToCM, 820)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(cbiRunAsAdministrator, 48)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biPinToTaskbar, 821)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biPinToStartScreen, 822)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biLaunch, 823)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biView, 692)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biViewLargeIcon, 762)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biViewList, 763)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biSort, 56)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biClose, 5)

            W10MPCL.MultiLanguage.ComponentUpdateLangText(biShell, 38)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biCPApplets, 831)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biCommon, 39)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biOther, 830)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biCMD, 824)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biWindowsApps, 833)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biKnownFolder, 828)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biControlPanel, 832)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biSettings, 835)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(biSettingsSecurity, 1633)

            W10MPCL.MultiLanguage.TextBoxXWatermarkUpdateLangText(tbxFind, 870)

            W10MPCL.MultiLanguage.StringUpdateLangText(strCreatedToDesktop, 947)
            W10MPCL.MultiLanguage.StringUpdateLangText(strAddedToContextMenu, 948)
            W10MPCL.MultiLanguage.StringUpdateLangText(strPinnedToTaskbar, 949)
            W10MPCL.MultiLanguage.StringUpdateLangText(strPinnedToStartScreen, 950)
            ' The MMC button uses mmc.exe's file description, with strManagementConsole as the
            ' fallback. The "(&M)" accelerator marker is stripped from it.
            strManagementConsole = FileDirectoryInfo.GetFileDescriptoin(Environment.SystemDirectory & "\mmc.exe", strManagementConsole)
            biMMC.Text = strManagementConsole.Replace("(&M)", "").Trim
        End If
    End Sub

    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
        FormSetting.SetMDIClientFlat(Me)
        FormSetting.SetWindowStatus(Me, configKeyName)
        FormSetting.SetItemPanelWidthByReg(ipWindowsUtilities, configKeyName)
        FormSetting.SetItemPanelButtonSizeByDPI(ipWindowsUtilities, 7, 38)
        FormSetting.SetCheckBoxItemImages(cbiRunAsAdministrator)
        FormSetting.SetBarButtonMinWidth(Bar1, 56)
        SetDotNetBar.SetSymbolIconColor(Me)
    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged, Me.LocationChanged
        ' Handles both size and location changes, saving the window state under configKeyName each
        ' time after start-up.
        If initFinished Then FormSetting.WriteWindowStatus(Me, configKeyName)
    End Sub

    Private Sub ExpandableSplitter1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles ExpandableSplitter1.SplitterMoved
        If initFinished Then FormSetting.WriteItemPanelWidth(ipWindowsUtilities, configKeyName)
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Application.Exit closes the remaining forms, and End then ends the process.
        Application.Exit()
        Application.DoEvents()
        End
    End Sub

    ''' <summary>
    ''' Used by real clicks, by RaiseClick and by the view handler. Page buttons activate their MDI
    ''' child, store its list in activeListView, and call its selection handler with no sender so
    ''' that page's state is refreshed. Buttons that start another program uncheck themselves
    ''' afterwards and re-check lastPressButtonItem.
    ''' </summary>
    Private Sub ipWindowsUtilities_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ipWindowsUtilities.ItemClick
        If TypeOf sender Is ButtonItem Then
            FormSetting.WaitCursor(True, Me, Nothing)
            Dim bi As ButtonItem = CType(sender, ButtonItem)
            FormSetting.KeepClickedSelected(ipWindowsUtilities, bi)

            If bi Is biShell Then
                FormSetting.LoadActivateMDIForm(o_frmShell, Me)
                activeListView = o_frmShell.livShell
                o_frmShell.livShell_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biCommon Then
                FormSetting.LoadActivateMDIForm(o_frmCommon, Me)
                activeListView = o_frmCommon.livCommon
                o_frmCommon.livCommon_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biMMC Then
                FormSetting.LoadActivateMDIForm(o_frmMMC, Me)
                activeListView = o_frmMMC.ShortcutList
                o_frmMMC.ShortcutList_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biCMD Then
                FormSetting.LoadActivateMDIForm(o_frmCMD, Me)
                activeListView = o_frmCMD.livCMD
                o_frmCMD.livCMD_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biOther Then
                FormSetting.LoadActivateMDIForm(o_frmOther, Me)
                activeListView = o_frmOther.livOther
                o_frmOther.livOther_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biCPApplets Then
                FormSetting.LoadActivateMDIForm(o_frmCPApplet, Me)
                activeListView = o_frmCPApplet.livCPApplet
                o_frmCPApplet.livCPApplet_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biKnownFolder Then
                FormSetting.LoadActivateMDIForm(o_frmKnownFolder, Me)
                activeListView = o_frmKnownFolder.livKnownFolder
                o_frmKnownFolder.livKnownFolder_SelectedIndexChanged(Nothing, Nothing)
            ElseIf bi Is biWindowsApps Then
                ' WaitForExit blocks the UI thread until WindowsApps.exe exits.
                ' activeListView is unchanged, so the steps after this branch act on the
                ' previous list.
                Dim p As New Process
                ' The argument is the enum member's name as text, that is "ShowWindowsApps".
                p.StartInfo.FileName = Application.StartupPath & "\WindowsApps.exe"
                p.StartInfo.Arguments = PublicEnum.EnumBootArg.ShowWindowsApps.ToString
                p.Start()
                p.WaitForExit()
                bi.Checked = False
                lastPressButtonItem.Checked = True
            ElseIf bi Is biControlPanel Then
                Try
                    ' A failed start shows the exception message instead of propagating, and the
                    ' button is unchecked either way.
                    Process.Start(Environment.SystemDirectory & "\control.exe")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                bi.Checked = False
                lastPressButtonItem.Checked = True
            ElseIf bi Is biSettings Then
                Try
                    Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\ImmersiveControlPanel\SystemSettings.exe", "pageHome")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                bi.Checked = False
                lastPressButtonItem.Checked = True
            ElseIf bi Is biSettingsSecurity Then
                Try
                    Process.Start(Application.StartupPath & "\SecurityCenter.exe")
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                bi.Checked = False
                lastPressButtonItem.Checked = True
            End If

            ' These steps run for every button, so the current view, the stored sort order on
            ' column 0 and any search count are re-applied to whichever list is now active.
            activeListView.View = viewMode
            ListViewItemSorter.SortColumn(activeListView, 0, Module_Configure.LastSortOrder)
            ' Restarting the search timer recounts matches against the newly active list, since
            ' the shown count belonged to the previous one.
            If tbxFind.Text <> "" Then tbxFind_TextChanged(Nothing, Nothing)
            ' Only page buttons become lastPressButtonItem, so the re-check done by the other
            ' buttons always returns to a page.
            If bi IsNot biControlPanel AndAlso bi IsNot biSettings AndAlso bi IsNot biSettingsSecurity AndAlso bi IsNot biWindowsApps Then lastPressButtonItem = bi
            FormSetting.WaitCursor(False, Me, Nothing)
        End If
    End Sub

    Sub btiCreateToDesktop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles biCreateToDesktop.Click
        ' All item actions use the first selected row of the active list, and SetButtonStatus
        ' disables them while nothing is selected.
        Dim selectedLVI As ListViewItem = activeListView.SelectedItems(0)
        Dim location As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        ' CreateShortcut returns "" on failure, so the toast appears only when a file was written.
        If Not CreateShortcut(location, selectedLVI) = "" Then ShowHelpTip.ToastNotification(Me, strCreatedToDesktop, 3000, eToastPosition.MiddleCenter)
    End Sub

    Private Sub btiAddToCM_Click(sender As Object, e As EventArgs) Handles biAddToCM.Click
        Dim selectedLVI As ListViewItem = activeListView.SelectedItems(0)
        Dim IsKnownFolder As Boolean = False
        ' Known-folder rows are recognized by the list's control name, which makes
        ' AddToContextMenu prefix the command with Explorer.exe.
        If activeListView.Name = "livKnownFolder" Then IsKnownFolder = True
        If AddToContextMenu(selectedLVI, IsKnownFolder) Then ShowHelpTip.ToastNotification(Me, strAddedToContextMenu, 3000, eToastPosition.MiddleCenter)
    End Sub


    Private Sub btiPinToTaskbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles biPinToTaskbar.Click
        FormSetting.WaitCursor(True, Me, sender)
        Dim selectedLVI As ListViewItem = activeListView.SelectedItems(0)
        ' Pinning works from a shortcut file written to the user temp folder under the row's name.
        Dim filepath As String = CreateShortcut(KnownFolder.Folder_UserTemp, selectedLVI)
        If filepath <> "" Then
            If Pin.PinItem(filepath, Pin.PinType.Taskbar) = True Then ShowHelpTip.ToastNotification(Me, strPinnedToTaskbar, 3000, eToastPosition.MiddleCenter)
        End If
        FormSetting.WaitCursor(False, Me, sender)
    End Sub

    Private Sub btiPinToStartScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles biPinToStartScreen.Click
        FormSetting.WaitCursor(True, Me, sender)
        Dim selectedLVI As ListViewItem = activeListView.SelectedItems(0)
        Dim filepath As String = CreateShortcut(KnownFolder.Folder_UserTemp, selectedLVI)
        If filepath <> "" Then
            If Pin.PinItem(filepath, Pin.PinType.StartMenu) = True Then ShowHelpTip.ToastNotification(Me, strPinnedToStartScreen, 3000, eToastPosition.MiddleCenter)
            ' The temporary shortcut is deleted whether or not the pin succeeded.
            IO.File.Delete(filepath)
        End If
        FormSetting.WaitCursor(False, Me, sender)
    End Sub

    ''' <summary>
    ''' The item's columns are: 1 is the target, 2 the arguments, 4 the icon file and 5 the icon
    ''' index, where a non-numeric one gives 0, the file's first icon. Any failure returns "", such as
    ''' a name that is invalid in a file path. For example, "Notepad" on the desktop gives
    ''' "&lt;Desktop&gt;\Notepad.lnk", and an existing file with that name is passed on to the same path.
    ''' </summary>
    Private Function CreateShortcut(ByVal Location As String, ByVal ObjLVI As ListViewItem) As String
        Try
            ' The $ suffix makes TargetFileName a String.
            Dim TargetFileName$ = Location & "\" & ObjLVI.Text & ".lnk"
            ' With column 4 empty, the target in column 1 is used as the icon file, so the
            ' shortcut shows the program's own icon at the index from column 5.
            If Not ObjLVI.SubItems(4).Text = "" Then
                If W10MPCL.Shortcut.CreateShortcut(TargetFileName, ObjLVI.SubItems(1).Text, ObjLVI.SubItems(2).Text, ObjLVI.SubItems(4).Text, _
                                       CInt(Val(ObjLVI.SubItems(5).Text)), "", "", Keys.None, ProcessWindowStyle.Normal, cbiRunAsAdministrator.Checked) Then Return TargetFileName
            Else
                If W10MPCL.Shortcut.CreateShortcut(TargetFileName, ObjLVI.SubItems(1).Text, ObjLVI.SubItems(2).Text, ObjLVI.SubItems(1).Text, _
                                        CInt(Val(ObjLVI.SubItems(5).Text)), "", "", Keys.None, ProcessWindowStyle.Normal, cbiRunAsAdministrator.Checked) Then Return TargetFileName
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Builds the menu text, command and icon from the row and passes them to AddRegShellCM along
    ''' with the run-as-administrator state and bottom placement. For example, title "Task Manager",
    ''' column 1 "C:\Windows\System32\Taskmgr.exe" and empty columns 2, 4 and 5 give the key name
    ''' "TaskManager", a command equal to the path, and the path as the icon. Any exception ends in
    ''' False, so the caller shows no toast.
    ''' </summary>
    Private Function AddToContextMenu(ByVal ObjLVI As ListViewItem, ByVal IsKnownFolder As Boolean) As Boolean
        FormSetting.WaitCursor(True, Me, Nothing)
        ' Lets the wait cursor appear before the registry work starts.
        Application.DoEvents()
        Try
            Dim str_Title As String = ObjLVI.Text
            Dim str_Path As String = ObjLVI.SubItems(1).Text
            If Not ObjLVI.SubItems(2).Text = "" Then
                str_Path &= " " & ObjLVI.SubItems(2).Text
            End If
            If IsKnownFolder Then str_Path = "Explorer.exe " & str_Path
            Dim str_Icon As String = ""
            If Not ObjLVI.SubItems(4).Text = "" Then
                str_Icon = ObjLVI.SubItems(4).Text
                If Not ObjLVI.SubItems(5).Text = "" Then
                    ' Icon file and index are joined as "file,index"; for example "shell32.dll"
                    ' and "21" give "shell32.dll,21", the form the registry Icon value takes.
                    str_Icon &= "," & ObjLVI.SubItems(5).Text
                End If
            End If
            If str_Icon = "" Then str_Icon = ObjLVI.SubItems(1).Text

            AddRegShellCM(ShellCM_SubKey, str_Title, str_Title.Replace(" ", ""), _
                   str_Path, str_Icon, cbiRunAsAdministrator.Checked, True)
            FormSetting.WaitCursor(False, Me, Nothing)
            Return True
        Catch ex As Exception
        End Try
        FormSetting.WaitCursor(False, Me, Nothing)
        Return False
    End Function

    ''' <summary>
    ''' Writes a verb under HKEY_CLASSES_ROOT\SubKey\Shell\KeyName. The default value is the menu
    ''' text, with optional Icon, Position=Bottom and HasLUAShield values, and a Command subkey
    ''' holds what runs. CreateSubKey also opens an existing key, so adding the same name twice
    ''' overwrites the earlier entry. Exceptions from the registry calls are not caught here and
    ''' reach the caller.
    ''' </summary>
    Public Sub AddRegShellCM(ByVal SubKey As String, ByVal DisplayName As String, _
                ByVal KeyName As String, ByVal CommandString As String, _
        Optional ByVal IconPath As String = "", Optional ByVal HasLUAShield As Boolean = False, Optional BottomPosition As Boolean = False)
        Dim key As RegistryKey = Registry.ClassesRoot.CreateSubKey(SubKey & "\Shell\" & KeyName)
        If key IsNot Nothing Then
            key.SetValue("", DisplayName)
            If Not IconPath = "" Then key.SetValue("Icon", IconPath)
            If BottomPosition Then
                key.SetValue("Position", "Bottom")
            End If
            If HasLUAShield Then
                key.SetValue("HasLUAShield", "")
                Dim subkey2 As RegistryKey = key.CreateSubKey("Command")
                If subkey2 IsNot Nothing Then
                    ' In the shielded case CommandString is not run directly: the command starts
                    ' the program in the startup folder named after the Administrator enum member,
                    ' with CommandString placed between the two shared argument strings.
                    subkey2.SetValue("", Application.StartupPath & "\" & PublicEnum.EnumActionType.Administrator.ToString & _
                     " " & ListViewDoubleClick_Argument1 & CommandString & ListViewDoubleClick_Argument2)
                    subkey2.Close()
                End If
            Else
                Dim subkey2 As RegistryKey = key.CreateSubKey("Command")
                If subkey2 IsNot Nothing Then
                    subkey2.SetValue("", CommandString)
                    subkey2.Close()
                End If
            End If
            key.Close()

        End If
    End Sub

    Public Sub btiLaunch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles biLaunch.Click
        ' Only ListViews placed directly on the active MDI child are found, and each one is passed
        ' to Module_Public.ListViewDoubleClick.
        For Each ctrl As Control In ActiveMdiChild.Controls
            If TypeOf ctrl Is ListView Then
                Module_Public.ListViewDoubleClick(CType(ctrl, ListView))
            End If
        Next
    End Sub

    Private Sub btiViewLargeIcon_Click(sender As Object, e As EventArgs) Handles biViewLargeIcon.Click, biViewList.Click
        Dim bi As ButtonItem = CType(sender, ButtonItem)
        ' Clicking the view that is already checked does nothing. Otherwise the other view items
        ' are unchecked, the mode is stored, and the checked page button is clicked again so the
        ' new mode reaches the active list.
        If Not bi.Checked Then
            For Each mnuI As ButtonItem In biView.SubItems
                mnuI.Checked = False
            Next
            bi.Checked = True
            If bi Is biViewLargeIcon Then
                viewMode = View.LargeIcon
                Module_Configure.ListViewMode = View.LargeIcon
            ElseIf bi Is biViewList Then
                viewMode = View.List
                Module_Configure.ListViewMode = View.List
            End If
            For Each bi1 As BaseItem In ipWindowsUtilities.Items
                If TypeOf bi1 Is ButtonItem AndAlso CType(bi1, ButtonItem).Checked Then
                    ipWindowsUtilities_ItemClick(bi1, Nothing)
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub biSort_Click(sender As Object, e As EventArgs) Handles biSort.Click
        ' The inverted order is stored, so later page switches sort with it.
        Module_Configure.LastSortOrder = ListViewItemSorter.SortColumnInvertLastOrder(activeListView, 0, Module_Configure.LastSortOrder)
    End Sub

    Private Sub btiExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles biClose.Click
        Me.Close()
    End Sub

    Sub CreateContextMenu(ByVal ListViewName As ListView)
        Dim btis1() As ButtonItem = New ButtonItem() {biView, biClose}
        ' The menu is built for the given list from Bar1, with biView and biClose passed as its
        ' extra items.
        Dim o_MyCreateContextMenu As New CreateDevContextMenu(ListViewName, Bar1, btis1, Nothing)
        o_MyCreateContextMenu.ContextMenuForListViewItem()
    End Sub

    Sub SetButtonStatus(ByVal ListViewName As ListView)
        ' cbiRunAsAdministrator follows the same rule, since it only affects the shortcut and
        ' context-menu actions on a selected row.
        If ListViewName.SelectedItems.Count = 0 Then
            biLaunch.Enabled = False
            biCreateToDesktop.Enabled = False
            biAddToCM.Enabled = False
            biPinToTaskbar.Enabled = False
            biPinToStartScreen.Enabled = False
            cbiRunAsAdministrator.Enabled = False
        Else
            biLaunch.Enabled = True
            biCreateToDesktop.Enabled = True
            biAddToCM.Enabled = True
            biPinToTaskbar.Enabled = True
            biPinToStartScreen.Enabled = True
            cbiRunAsAdministrator.Enabled = True
        End If

    End Sub

    Private Sub tbxFind_TextChanged(sender As Object, e As EventArgs) Handles tbxFind.TextChanged
        ' Stopping and restarting on every change debounces typing, so the count runs once, one
        ' timer interval after the last change.
        TimerFindText.Stop()
        TimerFindText.Start()
    End Sub

    Private Sub TimerFindText_Tick(sender As Object, e As EventArgs) Handles TimerFindText.Tick
        ' Stopped first so each burst of typing is counted only once; the match count is shown as
        ' the text of the search box's custom button.
        TimerFindText.Stop()
        tbxFind.ButtonCustom.Text = CStr(W10MPCL.SetListView.GetMatchedListViewItemCount(activeListView, tbxFind.Text, New Byte(0) {}))
    End Sub

End Class
