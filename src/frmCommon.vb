' Fills one list view with system management consoles and tools when the form loads, then hands
' every click, double click and selection change on it to shared helpers and to the main form.
' Load sizes the fonts and image lists first and attaches the main form's context menu. It then
' adds each .msc console found in the system directory, except those kept for fixed entries, and
' then appends a hand-written list of consoles, programs and paths in a set order. The shared
' o_frmMain must be assigned before this form loads, since both Load and the selection handler
' call through it.
Imports System.IO
Imports W10MPCL.MyClsIcon
Imports W10MPCL.FileDirectoryInfo
Imports W10MPCL
Partial Public Class frmCommon
    ''' <summary>
    ''' Shared by every instance of this form; Load and livCommon_SelectedIndexChanged dereference
    ''' it, so it has to hold the main form before either runs.
    ''' </summary>
    Public Shared o_frmMain As frmMain
    ''' <summary>
    ''' Steps run in order: scaling comes first so the image lists already have their final size
    ''' before WriteListView adds any icon to them, and the context menu is attached before the
    ''' items are filled in.
    ''' </summary>
    Private Sub frmCommon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetControlProperty()

        'Interface增加右鍵功能表
        o_frmMain.CreateContextMenu(livCommon)

        ' sPath is reused for each fixed entry below; sDescription holds the version description
        ' of the file currently scanned.
        Dim sPath, sDescription As String
        ' Redraw of the list view is held off from here until EndUpdate after the last entry, so
        ' the many items appear in one repaint.
        livCommon.BeginUpdate()
        ' The consoles of the system directory that have a fixed entry below are left to it, so
        ' that none is listed twice.
        Dim fixedConsoles() As String = {"rasmgmt.msc", "services.msc", "dpapimig.msc", "certlm.msc", "rsop.msc", "ddiagmt.msc", "lsdiagmt.msc", "dpapiimport.msc", "wsusscotool.msc", "comexp.msc", "eventvwr.msc"}
        ' The search is not recursive. On Windows the name match ignores case, and a three-letter
        ' extension pattern such as "*.msc" also matches longer extensions that begin with those
        ' letters.
        For Each item In Directory.GetFiles(systemDirectory, "*.msc")
            ' An empty description keeps the file out of the list at the test below, so only
            ' consoles that report a description are shown.
            sDescription = GetFileDescriptoin(item, "")
            ' The icon lookup is trusted only when it returns exactly two elements, path then
            ' index; any other count leaves both as empty strings for WriteListView.
            Dim alsResult As ArrayList = MyClsIcon.GetMSCFileIconIndex(item)
            Dim sIconPath As String = "", sIconIndex As String = ""
            If alsResult.Count = 2 Then
                sIconPath = alsResult(0)
                sIconIndex = alsResult(1)
            End If
            ' Array.IndexOf compares with case-sensitive equality and the names in fixedConsoles
            ' are all lower case, hence ToLower. For example "Services.msc" becomes
            ' "services.msc", gives index 1, and is skipped here, then added once by the fixed
            ' entry further down.
            If sDescription <> "" AndAlso Array.IndexOf(fixedConsoles, Path.GetFileName(item).ToLower) < 0 Then WriteListView(livCommon, sDescription, item, "", "", sIconPath, sIconIndex, ilCommonLarge, ilCommonSmall, Nothing)
        Next
        ' From here each fixed entry is appended after the scanned consoles. Each one takes its
        ' caption from the file's own description and passes its own path as the icon path, with
        ' "imageres.dll" in the argument where the loop passes an icon index.
        sPath = systemDirectory & "\rasmgmt.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\services.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\dpapimig.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\certlm.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\rsop.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\ddiagmt.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\lsdiagmt.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\dpapiimport.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\wsusscotool.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        ' The Task Scheduler console lives under the common program files folder, outside the
        ' directory the loop scans, so only this entry lists it.
        sPath = commonProgramFiles & "\Microsoft Shared\Task Scheduler\taskschd.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = programFile & "\Windows Defender\MSASCui.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\rdpshell.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = commonProgramFiles & "\Microsoft Shared\Ink\TabTip.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\tcpsvcs.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\smss.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\userinit.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\halname.dll"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\calc.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\xpsrchvw.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\Clipbrd.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\DxpMtRg.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\DPortExport.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        ' Built from windowsDirectory plus "\system32" rather than from systemDirectory, unlike
        ' its neighbours.
        sPath = windowsDirectory & "\system32\WSReset.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\DPortImport.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\UAC.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\Utilman.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\migwiz.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\rrinstaller.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\devicepairingwizard.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\fxscover.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\getpassword.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\irftp.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        ' WinSxS is a folder, not a file, so its caption comes from the description lookup on a
        ' directory path.
        sPath = windowsDirectory & "\WinSxS"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\lpksetup.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = commonProgramFiles & "\Microsoft Shared\MDM\mdmmigrator.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\netplwiz.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\oobe\msoobe.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\packager.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\psr.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\quickassist.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\recdisc.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        ' The registry editor entry does not take its caption from the file description.
        sPath = windowsDirectory & "\regedit.exe"
        ' The default caption is the traditional Chinese text, with an accelerator on R.
        Dim sName As String = "登錄檔編輯程式(&R)"
        ' sName is passed with text id 2984 to the language lookup before it becomes the item's
        ' caption.
        MultiLanguage.StringUpdateLangText(sName, 2984)
        ' Unlike the other entries, the icon path passed here is mobsync.exe in the system
        ' directory and the argument after it is "regedit.exe", while the launch path stays
        ' regedit.exe in the Windows folder.
        WriteListView(livCommon, sName, sPath, "", "", systemDirectory & "\mobsync.exe", "regedit.exe", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\slui.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\ISOBurn.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\powercfg.cpl"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\SndVol.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\xcopy.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\odbcad32.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\dpiScaling.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\printui.dll"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\SpeechUXWiz.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = programFile & "\Windows Defender\MpCmdRun.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\shutdown.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\VdsLdr.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\appidpolicyconverter.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\auditpol.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\cmdkey.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = programFile & "\Common Files\microsoft shared\ink\openpaneconfig.exe"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = programFile & "\Common Files\Microsoft Shared\Source Engine\OSE.EXE"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        ' comexp.msc and eventvwr.msc are in fixedConsoles as well, so the scan skipped them and
        ' they appear only here, at the end of the list.
        sPath = systemDirectory & "\comexp.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        sPath = systemDirectory & "\eventvwr.msc"
        WriteListView(livCommon, GetFileDescriptoin(sPath, ""), sPath, "", "", sPath, "imageres.dll", ilCommonLarge, ilCommonSmall, Nothing)
        ' Pairs with BeginUpdate above; the list repaints once with every item in place.
        livCommon.EndUpdate()
    End Sub

    ''' <summary>
    ''' Called from Load before any item is added. It sets the font size for all controls, then
    ''' enlarges both image lists by the display scaling factor.
    ''' </summary>
    Private Sub SetControlProperty()
        '字型大小設定
        FormSetting.SetFormAllControlsFontSize(Me)
        '圖示單位設定
        Dim scalingFactor As Single = FormSetting.GetScalingFactor()   '依不同的解析度取得倍數
        ' Width and height are each multiplied by the factor, and the Single product is converted
        ' to an Integer when it is passed to Size. For example a 32 by 32 list at factor 1.5
        ' becomes 48 by 48, and 16 at 1.1 gives 17.6, stored as 18. ImageList accepts at most 256
        ' pixels per side.
        ilCommonLarge.ImageSize = New Size(ilCommonLarge.ImageSize.Width * scalingFactor, ilCommonLarge.ImageSize.Height * scalingFactor)
        ' The small list is scaled by the same factor, so the large and small views keep their
        ' size ratio.
        ilCommonSmall.ImageSize = New Size(ilCommonSmall.ImageSize.Width * scalingFactor, ilCommonSmall.ImageSize.Height * scalingFactor)
    End Sub

    ''' <summary>
    ''' The wait cursor is shown only while the shared double-click helper runs. The helper receives
    ''' the list view as sender, so it can read the selected item itself.
    ''' </summary>
    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livCommon.DoubleClick
        '設定Cursor = WaitCursor
        FormSetting.WaitCursor(True, Me, Nothing)
        'Mouse DoubleClick Process
        Module_Public.ListViewDoubleClick(sender)
        '恢復Cursor
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    ''' <summary>
    ''' Each selection change is passed on to the main form with this list view, so the main form's
    ''' buttons track what is selected here.
    ''' </summary>
    Public Sub livCommon_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livCommon.SelectedIndexChanged
        o_frmMain.SetButtonStatus(livCommon)
    End Sub

    ''' <summary>
    ''' A single click hands the list view to the shared click routine; nothing is done with a
    ''' result here.
    ''' </summary>
    Private Sub livCommon_Click(sender As Object, e As EventArgs) Handles livCommon.Click
        ListViewClickReturnValue(livCommon)
    End Sub

End Class
