' Fills one list view with shortcuts to Windows system tools when the form loads, then lets the
' user open them by double-clicking. Items come from two paths: GetSystemItemByClassID for shell
' class IDs, and GetItem for explicit files with arguments and optional icon sources. Both write
' into livSystem and its two image lists. The shared objFrmMain reference is dereferenced on load
' and on every selection change, so it must be assigned before the form is shown. DPI scaling of
' the image lists runs before any item is added.
Imports W10MPCL.FormSetting
Imports W10MPCL

Public Class frmSystem
    ''' <summary>
    ''' Shared across all instances of this form and never set here, so a caller must assign it
    ''' first; otherwise Load throws on CreateContextMenu.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    '載入表單
    Private Sub frmSystem_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormAllControlsFontSize(Me) '設定字型大小
        '設定DPI比例
        SetDPIScale()
        ' The main form builds the right-click menu for this list.
        objFrmMain.CreateContextMenu(livSystem) '建立右鍵選單
        ' Paired with EndUpdate at the end of Load so the list does not redraw after each of the
        ' many additions below.
        livSystem.BeginUpdate() '開始更新清單

        '依據分類ID取得項目
        GetSystemItemByClassID(ClassID.BrowsersClass, livSystem, ilSysCom, ilSysComSmall)
        ' Each class-ID call gets the same list and the large and small image lists, so every
        ' entry has an icon in both views.
        GetSystemItemByClassID(ClassID.CalendarsClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.ClocksClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.ReminderClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.RemoteDesktopClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.OfflineFilesClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.ScannersCamerasClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.SoundRecorderClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.SysMonClass, livSystem, ilSysCom, ilSysComSmall)
        GetSystemItemByClassID(ClassID.UserAccountControlSettingsClass, livSystem, ilSysCom, ilSysComSmall)

        ' Unlike the calls below, this one passes ClsStr as the name and launches control.exe with
        ' a /name argument. Its icon comes from imageres.dll, and the index is given as the string
        ' "147" rather than Nothing.
        GetItem(SystemDirectory & "\control.exe", ClsStr, livSystem, ilSysCom, ilSysComSmall,
                "/name Microsoft.BackupAndRestoreCenter", "Microsoft_Corporation",
                False, SystemDirectory & "\imageres.dll", "147") '備份和還原(Windows 7)

        ' Most calls below share one pattern: target path, base name, list, two image lists,
        ' argument string, the "Microsoft_Corporation" string, False, an empty icon path and a
        ' Nothing icon index.
        GetItem(SystemDirectory & "\cmd.exe", "cmd", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '命令提示字元
        GetItem(SystemDirectory & "\WindowsPowerShell\v1.0\powershell.exe", "powershell", livSystem,
                ilSysCom, ilSysComSmall, "", "Microsoft_Corporation", False, "", Nothing) 'Windows PowerShell
        GetItem(SystemDirectory & "\mblctr.exe", "mblctr", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) 'Windows Mobility Center(筆記型電腦本機設定)
        GetItem(SystemDirectory & "\osk.exe", "osk", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '小鍵盤

        GetItem(WindowsDirectory & "\explorer.exe", "explorer", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '檔案總管

        GetItem(SystemDirectory & "\dfrgui.exe", "dfrgui", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '磁碟重組工具
        GetItem(SystemDirectory & "\EventVwr.exe", "EventVwr", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '檢視事件
        GetItem(SystemDirectory & "\fsquirt.exe", "fsquirt", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '藍牙檔案傳輸
        GetItem(SystemDirectory & "\FileHistory.exe", "FileHistory", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '檔案歷程記錄中心

        GetItem(SystemDirectory & "\main.cpl", "main", livSystem,
                ilSysCom, ilSysComSmall, "", "Microsoft_Corporation",
                False, "", Nothing) '滑鼠屬性
        GetItem(SystemDirectory & "\irprops.cpl", "irprops", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '紅外線設定
        GetItem(SystemDirectory & "\nusrmgr.cpl", "nusrmgr", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '使用者帳戶
        GetItem(SystemDirectory & "\bthprops.cpl", "bthprops", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '藍牙與其他裝置

        GetItem(SystemDirectory & "\azman.msc", "azman", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '授權管理員
        GetItem(SystemDirectory & "\certlm.msc", "certlm", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '憑證-本機電腦
        ' The target is mmc.exe and the console file goes in as the argument. Here the icon path
        ' is left empty, while the fsmgmt, devmgmt and diskmgmt calls point the icon path at their
        ' .msc file.
        GetItem(SystemDirectory & "\mmc.exe", "certmgr", livSystem, ilSysCom, ilSysComSmall,
                "certmgr.msc", "Microsoft_Corporation", False, "", Nothing) '憑證-目前使用者
        GetItem(SystemDirectory & "\mmc.exe", "fsmgmt", livSystem, ilSysCom, ilSysComSmall,
                "fsmgmt.msc", "Microsoft_Corporation", False, SystemDirectory & "\fsmgmt.msc", Nothing) '共用資料夾
        GetItem(SystemDirectory & "\gpedit.msc", "gpedit", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '本機站台及原則編輯器

        GetItem(SystemDirectory & "\compmgmt.msc", "compmgmt", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '電腦管理
        GetItem(SystemDirectory & "\mmc.exe", "devmgmt", livSystem, ilSysCom, ilSysComSmall,
                "devmgmt.msc", "Microsoft_Corporation", False, SystemDirectory & "\devmgmt.msc", Nothing) '裝置管理員
        '磁碟管理
        GetItem(SystemDirectory & "\mmc.exe", "diskmgmt", livSystem, ilSysCom, ilSysComSmall,
                "diskmgmt.msc", "Microsoft_Corporation", False, SystemDirectory & "\diskmgmt.msc", Nothing)
        '群組原則結果
        GetItem(SystemDirectory & "\gpresult.exe", "gpresult", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing)
        '群組原則管理編輯器
        GetItem(SystemDirectory & "\gpmc.msc", "gpmc", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing)
        GetItem(SystemDirectory & "\eudcedit.exe", "eudcedit", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '自訂字元編輯器
        GetItem(SystemDirectory & "\fxscover.exe", "fxscover", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '傳真封面編輯者
        '本機安全性原則(Windows Professional系列的Windows 2000 SP3或更新、XP或更新)
        GetItem(SystemDirectory & "\secpol.msc", "secpol", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing)
        GetItem(SystemDirectory & "\Recdisc.exe", "Recdisc", livSystem, ilSysCom, ilSysComSmall,
                "", "Microsoft_Corporation", False, "", Nothing) '建立系統修復光碟

        ' The target is the ime directory, and the name is ImeCommand's file name without its
        ' extension; for example, a command ending in "\abc.exe" gives "abc". The icon path and
        ' index are borrowed from the Language class ID.
        GetItem(WindowsDirectory & "\ime", IO.Path.GetFileNameWithoutExtension(ImeCommand),
                livSystem, ilSysCom, ilSysComSmall, ImeCommand, "Microsoft_Corporation", False,
                GetClassInfoFromClassID.GetClassIconPath(ClassID.Language),
                GetClassInfoFromClassID.GetClassIconIndex(ClassID.Language)) '輸入法編輯器

        ' The last two calls differ from the pattern: the company string is empty, the flag is
        ' True and the icon index is "" instead of Nothing.
        GetItem(SystemDirectory & "\taskmgr.exe", "taskmgr", livSystem, ilSysCom, ilSysComSmall,
                "", "", True, "", "") '工作管理員

        ' Same target and name as the previous entry; only the "TaskManagerWindow" argument tells
        ' the two list items apart.
        GetItem(SystemDirectory & "\taskmgr.exe", "taskmgr", livSystem, ilSysCom, ilSysComSmall,
                "TaskManagerWindow", "", True, "", "") '工作管理員-開啟詳細資訊模式

        livSystem.EndUpdate() '結束更新清單
    End Sub

    '設定DPI比例
    Private Sub SetDPIScale()
        ' Each image-list dimension is multiplied by this factor; for example, 32x32 at a scale of
        ' 1.5 becomes 48x48.
        Dim dpiScale As Single = DPI.GetDPIScale()
        ' The Single product is converted to an Integer when the Size is built, so fractional
        ' results are rounded.
        ilSysCom.ImageSize = New Size(ilSysCom.ImageSize.Width * dpiScale, ilSysCom.ImageSize.Height * dpiScale)
        ilSysComSmall.ImageSize = New Size(ilSysComSmall.ImageSize.Width * dpiScale, ilSysComSmall.ImageSize.Height * dpiScale)
    End Sub

    '清單項目連按兩下
    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livSystem.DoubleClick
        ' The wait cursor is shown and DoEvents lets it paint before a possibly slow launch
        ' begins. It is reset once the call returns.
        WaitCursor(True, Me)
        Application.DoEvents()
        ' The sender, which is livSystem, is handed to the shared double-click handler, which
        ' works out and opens the selected item.
        Module_GetItem.ListViewDoubleClick(sender)
        WaitCursor(False, Me)
    End Sub

    '選擇的項目變更
    Public Sub livSystem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livSystem.SelectedIndexChanged
        ' Selection changes are forwarded to the main form, which enables or disables its buttons
        ' based on this list.
        objFrmMain.SetButtonStatus(livSystem) '設定按鈕狀態
    End Sub
End Class
