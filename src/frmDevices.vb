''' <summary>
''' Fills a fixed list of device and media entries. It uses GetSystemItemByClassID for a series of
''' shell class IDs, and GetItem for further entries with literal display names, targets, extra
''' strings and icon sources. Load first applies font sizing and DPI scaling, then attaches the main
''' form's context menu. All additions are wrapped in BeginUpdate/EndUpdate. Double-clicks go to
''' Module_GetItem.ListViewDoubleClick under a wait cursor. Selection changes let the main form
''' update its buttons.
''' </summary>
Public Class frmDevices
    ''' <summary>
    ''' Must be set before the form loads, since Load and the selection handler both call into it.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    Private Sub frmDevice_Load(sender As Object, e As EventArgs) Handles Me.Load
        W10MPCL.FormSetting.SetFormAllControlsFontSize(Me)
        SetDPIScale()

        objFrmMain.CreateContextMenu(livDevice)

        livDevice.BeginUpdate()

        ' Each class ID is passed as a braced string with the list and both image lists, so every
        ' entry draws its large and small icons from the same pair.
        Call GetSystemItemByClassID("{645FF040-5081-101B-9F08-00AA002F954E}", livDevice, ilDevice, ilDeviceSmall)     '資源回收筒
        Call GetSystemItemByClassID("{F02C1A0D-BE21-4350-88B0-7367FC96EF3C}", livDevice, ilDevice, ilDeviceSmall)     '網路
        Call GetSystemItemByClassID("{20D04FE0-3AEA-1069-A2D8-08002B30309D}", livDevice, ilDevice, ilDeviceSmall)     '本機
        Call GetSystemItemByClassID("{E211B736-43FD-11D1-9EFB-0000F8757FCD}", livDevice, ilDevice, ilDeviceSmall)     '掃描儀和攝影機
        Call GetSystemItemByClassID("{21EC2020-3AEA-1069-A2DD-08002B30309D}", livDevice, ilDevice, ilDeviceSmall) 'CLSID_ControlPanel This Point to Control Panel
        Call GetSystemItemByClassID("{0000002F-0000-0000-C000-000000000046}", livDevice, ilDevice, ilDeviceSmall)    'CLSID_ITEMIDLIST
        Call GetSystemItemByClassID("{450D8FBA-AD25-11D0-98A8-0800361B1103}", livDevice, ilDevice, ilDeviceSmall)    '文件
        Call GetSystemItemByClassID("{031E4825-7B94-4DC3-B131-E946B44C8DD5}", livDevice, ilDevice, ilDeviceSmall)    '媒體櫃
        Call GetSystemItemByClassID("{25336920-03F9-11cf-8FD0-00AA00686F13}", livDevice, ilDevice, ilDeviceSmall)  '媒体
        ' The player executable serves as both target and icon file (the last two arguments), with
        ' icon index -1.
        Call GetItem(Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Windows Media Player\wmplayer.exe", "播放清單和媒體櫃", livDevice, ilDevice, ilDeviceSmall, "", "WMP播放清單", False, Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles) & "\Windows Media Player\wmplayer.exe", "-1")

        ' Chr(34) wraps the GUID in double quotes, producing
        ' System.Devices.DeviceInterfaceClassGuid:="{...}" as the string argument.
        Call GetItem(SystemDirectory & "\hgcpl.dll", "印表機和掃描器", livDevice, ilDevice, ilDeviceSmall, "System.Devices.DeviceInterfaceClassGuid:=" & Chr(34) & "{6bdd1fc6-810f-11d2-863c-00c04fb984ed}" & Chr(34), "WindowsImageAcquisitionImportWizard", False, SystemDirectory & "\wiaacmgr.exe", "-1") 'CLSID_WiaPropertyPages

        ' Passes an empty icon file with index -1, unlike the other GetItem calls, which all name
        ' an icon source.
        Call GetItem(SystemDirectory & "\shell32.dll", "網路", livDevice, ilDevice, ilDeviceSmall, "", "CLSID_DriveTypeCDROM", False, "", "-1")
        Call GetItem(SystemDirectory & "\hgcpl.dll", "Windows Media Player 網路共用服務", livDevice, ilDevice, ilDeviceSmall, "shell32.dll,-277", "CLSID_Media_CenterServer_Media_Sharing", False, SystemDirectory & "\shell32.dll", "-1")
        Call GetItem(SystemDirectory & "\hgcpl.dll", "進階體驗網路設定", livDevice, ilDevice, ilDeviceSmall, "CLSID_MCRecRemoteControlSettings.ico", "CLSID_MCRecRemoteControlSettings", False, SystemDirectory & "\shell32.dll", "-277")      '遙控器
        ' Builds the path from ProgramFile rather than Environment.GetFolderPath. The two agree
        ' only if ProgramFile holds the same folder.
        Call GetItem(ProgramFile & "\Windows Media Player\wmpnscfg.exe", "媒體共用設定精靈", livDevice, ilDevice, ilDeviceSmall, "", "CLSID_MediaSharingAndHomeNetworking", False, ProgramFile & "\Windows Media Player\wmpnscfg.exe", "-1")

        livDevice.EndUpdate()
    End Sub

    Private Sub SetDPIScale()
        Dim ScaleFactor As Single = W10MPCL.DPI.GetDPIScale()

        ' Both lists are scaled by the same factor and rounded by CInt, e.g. 16x16 at 1.5 becomes
        ' 24x24.
        ilDevice.ImageSize = New Size(CInt(ilDevice.ImageSize.Width * ScaleFactor), CInt(ilDevice.ImageSize.Height * ScaleFactor))
        ilDeviceSmall.ImageSize = New Size(CInt(ilDeviceSmall.ImageSize.Width * ScaleFactor), CInt(ilDeviceSmall.ImageSize.Height * ScaleFactor))
    End Sub


    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livDevice.DoubleClick
        Call W10MPCL.FormSetting.WaitCursor(True, Me, Nothing)
        ' DoEvents lets the wait cursor show before the double-click work starts, and the cursor
        ' is reset afterwards.
        Application.DoEvents()
        Call Module_GetItem.ListViewDoubleClick(CType(sender, ListView))
        Call W10MPCL.FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livDevice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livDevice.SelectedIndexChanged
        ' Passes the list so the main form can enable or disable its buttons from the current
        ' selection.
        objFrmMain.SetButtonStatus(livDevice)
    End Sub

End Class
