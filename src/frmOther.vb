' Shows a localized list of system tools and program shortcuts and starts them on request, with
' the list split into two groups. On load the form first localizes the group headers and scales
' its icon lists. It then borrows a context menu from the main form and adds one entry per
' shortcut through WriteListView, each with text first passed through StringUpdateLangText.
' Double-click, click and selection changes on the list are handed to shared helpers or to the
' main form, so o_frmMain must be assigned before the form is shown.
Imports W10MPCL.MultiLanguage
Imports W10MPCL.PublicEnum
Imports W10MPCL.FormSetting

Public Class frmOther
    ''' <summary>
    ''' Shared reference to the main form, used by Load and SelectedIndexChanged; because it is
    ''' Shared, every instance of this form uses the same main form, and it has to be set before
    ''' Load runs.
    ''' </summary>
    Public Shared o_frmMain As frmMain
    ''' <summary>
    ''' 載入畫面
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmOther_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: headers are localized and image sizes are set before any entry is added,
        ' because changing an ImageList's ImageSize discards the images it already holds.
        MultiLanguage()
        SetControlProperty()

        ' The main form builds the context menu for this list, so menu behaviour stays shared with
        ' the other lists it serves.
        o_frmMain.CreateContextMenu(livOther)

        ' Repainting is held off while the entries below are added and resumes at EndUpdate at the
        ' end of Load.
        livOther.BeginUpdate()

        ' Each entry follows the same pattern: take the default text from Language, pass it with a
        ' numeric key to StringUpdateLangText, then hand whatever ItemText holds to WriteListView.
        Dim ItemText As String = Language.strOther
        StringUpdateLangText(ItemText, 1838) '資源回收筒操作
        ' The first ten entries are placed in group 0 and share the same image lists, so large and
        ' small views stay in step.
        WriteListView(livOther, ItemText, systemDirectory & regShell32, REGkeyDelete, "", systemDirectory & cmdText_exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strControlPanel
        StringUpdateLangText(ItemText, 1779) '控制台
        WriteListView(livOther, ItemText, systemDirectory & REGPathControlPanel, CmdControl, "", systemDirectory & cmdText_exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strWIRELESSCONNECTION
        StringUpdateLangText(ItemText, 2613) 'WIFI連線
        WriteListView(livOther, ItemText, systemDirectory & REGPathControlPanel, REGPathControlPanelWIFIConnection, "", systemDirectory & cmdText_exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strSystem
        StringUpdateLangText(ItemText, 1409) '系統
        WriteListView(livOther, ItemText, systemDirectory & REGPathControlPanel, REGPathSystem, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strDefaultPrograms
        StringUpdateLangText(ItemText, 1780) '預設程式
        WriteListView(livOther, ItemText, systemDirectory & REGshell32_ & ",", REGkeyDelete, "", systemDirectory & cmdText_exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strToneChanger
        StringUpdateLangText(ItemText, 2612) '音調變換
        WriteListView(livOther, ItemText, systemDirectory & REGDashBoardWeatherDLL, "", "", systemDirectory & cmdText_exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strFontSetting    'ClearType 字型微調精靈
        StringUpdateLangText(ItemText, 1781) 'ClearType 字型微調精靈
        WriteListView(livOther, ItemText, systemDirectory & REGPathExplorerD, REGExplorerPowerOptions & ",", "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strDefragmenter
        StringUpdateLangText(ItemText, 2614) '磁碟重組公用程式
        WriteListView(livOther, ItemText, systemDirectory & REGPathExplorerD, REGkeyDiskDefragmenter_DiskDefragmenter & ",-2", "", systemDirectory & REGDevicePairing, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strKeyboard
        StringUpdateLangText(ItemText, 1782) '鍵盤
        WriteListView(livOther, ItemText, systemDirectory & REGPathExplorerD, REGUserName_Network_Workgroup_Join_joinVep & ",-121", "", systemDirectory & cmdText_exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ItemText = Language.strGodMode
        StringUpdateLangText(ItemText, 2615) '上帝模式
        WriteListView(livOther, ItemText, systemDirectory & REGAppsFolderGodMode, "", "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(0))

        ' From here on, entries go to Groups(1); the designer must define at least two groups or
        ' this index throws.
        ItemText = Language.strGoogleChrome
        StringUpdateLangText(ItemText, 2634) 'Google Chrome
        WriteListView(livOther, ItemText, systemDirectory & RegExplorer, "Google Chrome" & Environment.UserName & "Google\Chrome\Application\chrome.exe", "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strCalculator
        StringUpdateLangText(ItemText, 884) '小算盤
        WriteListView(livOther, ItemText, shell32 & exe, calculator, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strOffice2013
        StringUpdateLangText(ItemText, 3118) 'Microsoft Office
        WriteListView(livOther, ItemText, systemDirectory & RunDLL, Word, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strTheSystemTrace
        StringUpdateLangText(ItemText, 880) '系統追蹤
        WriteListView(livOther, ItemText, shell32 & exe, ITracing, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strMicrosoftManagementConsole
        StringUpdateLangText(ItemText, 881) 'Microsoft 管理主控台
        WriteListView(livOther, ItemText, shell32 & exe, CmdControl, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strWindowsTaskManagement
        StringUpdateLangText(ItemText, 882) 'Windows 工作管理
        ' The target here is this application's own executable in StartupPath, and ToString turns
        ' the enum member into its name, so the argument text is "TaskManagercmd" and the program
        ' handles the action itself.
        WriteListView(livOther, ItemText, System.Windows.Forms.Application.StartupPath & "\" & appName & exe, EnumActionType.TaskManagercmd.ToString(), "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strTaskManagerCMD
        StringUpdateLangText(ItemText, 886) 'Windows 工作管理
        WriteListView(livOther, ItemText, System.Windows.Forms.Application.StartupPath & "\" & appName & exe, EnumActionType.TaskManagercmd2.ToString(), "", systemDirectory & REGkeySystem32, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strAutoPlay
        StringUpdateLangText(ItemText, 2606)
        WriteListView(livOther, ItemText, shell32 & exe, CmdControl, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strCredentialRoaming
        StringUpdateLangText(ItemText, 887)
        ' This entry fills the slot that other entries give REGPathEmpty with ",KRShowKeyMgr"
        ' instead.
        WriteListView(livOther, ItemText, systemDirectory & REGkeySystem32, RunDLL, "", systemDirectory & REGkeySystem32, ",KRShowKeyMgr", ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strCertificate
        StringUpdateLangText(ItemText, 872)
        WriteListView(livOther, ItemText, systemDirectory & REGPathProgramFiles & "Common", REGkeyMicrosoft & "DRM\Tools\CertMgr" & exe, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strCloudDesktopManagement
        StringUpdateLangText(ItemText, 878)
        WriteListView(livOther, ItemText, systemDirectory & RunDLL, CmdControl, "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strCheckOut_DirectX
        StringUpdateLangText(ItemText, 2787)
        WriteListView(livOther, ItemText, windowsDirectory & REGkeyExplorer & exe, "/n,/e", "", systemDirectory & REGkeySystem & exe, REGPathEmpty, ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strCleanTheFolder
        StringUpdateLangText(ItemText, 900)
        WriteListView(livOther, ItemText, systemDirectory & REGPathProgramFiles & "Common", CmdControl, "", systemDirectory & "\rc1mac.exe" & "\\rpdoccln.mof", ",KRShowKeyMgr", ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ItemText = Language.strInternetExplorer
        StringUpdateLangText(ItemText, 835)
        WriteListView(livOther, ItemText, windowsDirectory & REGkeyExplorer & exe, "", "", systemDirectory & "\rdrvinst.exe" & REGPathEmpty, ",KRShowKeyMgr", ilOtherLarge, ilOtherSmall, livOther.Groups(1))

        ' Ends the batch started by BeginUpdate so the list draws all added entries at once.
        livOther.EndUpdate()

    End Sub

    ''' <summary>
    ''' 設定閱讀文字目前所以的語系
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub MultiLanguage()
        ' The enum member name, "zh_TW", is compared as a string with CurrentLanguage.
        Dim ChineseLanguage As String = LanguageType.zh_TW.ToString
        ' When that language is current, the designer headers are kept as they are; any other
        ' language gets them replaced.
        If CurrentLanguage <> ChineseLanguage Then
            ' Headers are passed straight to StringUpdateLangText; if its parameter is ByRef,
            ' Visual Basic copies the result back into the Header property after the call.
            StringUpdateLangText(livOther.Groups(0).Header, 1838)
            StringUpdateLangText(livOther.Groups(1).Header, 1418)
        End If
    End Sub

    ''' <summary>
    ''' Adjusts fonts for every control on the form, then enlarges both icon lists by the display
    ''' scaling factor so icons match the screen's DPI.
    ''' </summary>
    Private Sub SetControlProperty()
        '挑整所有控制項大小與座標
        SetFormAllControlsFontSize(Me)


        '縮放圖示大小
        Dim ScalingValue As Single = GetScalingFactor()
        '大圖示
        ilOtherLarge.ImageSize = New Size(CInt(ilOtherLarge.ImageSize.Width * ScalingValue), CInt(ilOtherLarge.ImageSize.Height * ScalingValue))
        '小圖示
        ilOtherSmall.ImageSize = New Size(CInt(ilOtherSmall.ImageSize.Width * ScalingValue), CInt(ilOtherSmall.ImageSize.Height * ScalingValue))


    End Sub

    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles livOther.DoubleClick
        ' The wait cursor is shown on this form while the shared handler launches the selected
        ' entry, and is cleared afterwards.
        WaitCursor(True, Me, Nothing)
        ' The sender is the ListView itself, so the shared handler works from whichever item is
        ' selected.
        Module_Public.ListViewDoubleClick(sender)
        WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livOther_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livOther.SelectedIndexChanged
        ' Each selection change asks the main form to refresh its button states for this list, so
        ' buttons reflect whether an item is selected.
        o_frmMain.SetButtonStatus(livOther)
    End Sub

    Private Sub livOther_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles livOther.Click
        ' A single click is forwarded to the shared helper with this list, keeping click handling
        ' the same as on the main form's other lists.
        ListViewClickReturnValue(livOther)
    End Sub
End Class
