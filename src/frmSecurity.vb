' Shows a list of Windows security and system settings and opens the selected one. On load, the
' form scales its two image lists for the current DPI and attaches the main form's context menu.
' It then fills livSecurity with shell items looked up by class ID and with Control Panel or
' rundll32 launch entries built by GetItem. Opening and button state are handled elsewhere: a
' double-click goes to Module_GetItem.ListViewDoubleClick, and selection changes go to the shared
' main form.
Imports W10MPCL

Public Class frmSecurity
    ''' <summary>
    ''' Shared main-form reference used by Load and SelectedIndexChanged; it must be assigned before
    ''' this form loads, or those handlers throw a NullReferenceException.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    Private Sub frmSecurity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FormSetting.SetFormAllControlsFontSize(Me)
        ' Runs before any item is added because changing an ImageList's ImageSize discards the
        ' images it already holds, which would blank the icons of items added earlier.
        SetDPIScale()
        objFrmMain.CreateContextMenu(livSecurity)

        ' Suspends list view redrawing for the whole batch of additions until the matching
        ' EndUpdate at the end of Load.
        livSecurity.BeginUpdate()
        GetSystemItemByClassID(CLSID_CredentialManager, livSecurity, ilSecurity, ilSecuritySmall)
        GetSystemItemByClassID(CLSID_FolderOptions, livSecurity, ilSecurity, ilSecuritySmall)
        GetSystemItemByClassID(CLSID_Internetoptions, livSecurity, ilSecurity, ilSecuritySmall)
        GetSystemItemByClassID(CLSID_NetConnection, livSecurity, ilSecurity, ilSecuritySmall)
        GetSystemItemByClassID(CLSID_SecurityAndMaintenance, livSecurity, ilSecurity, ilSecuritySmall)
        GetSystemItemByClassID(CLSID_System, livSecurity, ilSecurity, ilSecuritySmall)
        GetSystemItemByClassID(CLSID_UserAccount, livSecurity, ilSecurity, ilSecuritySmall)

        ' The applet argument after control.exe may carry a page index after two commas, as in
        ' desk.cpl,,4, so one applet yields several entries. Some calls pass empty strings for the
        ' fourth and ninth arguments while others fill them.
        GetItem(SystemDirectory & "\control.exe", "appwiz.cpl", livSecurity, ilSecurity, ilSecuritySmall, GetLanguageStringW(27510), GetLanguageStringW(27587), False, SystemDirectory & "\control.exe", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "desk.cpl,,0", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(27769), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "desk.cpl,,4", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(28015), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "desk.cpl,,2", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(28222), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "System32\WiaAcmgr.dll,-1", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(28640), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "wscui.cpl", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(29302), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "firewall.cpl", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(29622), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "bthprops.cpl", livSecurity, ilSecurity, ilSecuritySmall, GetLanguageStringW(29798), GetLanguageStringW(29847), False, SystemDirectory & "\control.exe", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "inetcpl.cpl,,4", livSecurity, ilSecurity, ilSecuritySmall, GetLanguageStringW(29996), GetLanguageStringW(30059), False, SystemDirectory & "\control.exe", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "inetcpl.cpl,,5", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(30463), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "inetcpl.cpl,,2", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(30654), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "inetcpl.cpl,,3", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(31008), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "inetcpl.cpl,,7", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(31374), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "inetcpl.cpl,,1", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(31700), False, "", GetLanguageStringW(1621))
        ' Unlike the entries above, this one passes systempropertiesperformance.exe instead of
        ' control.exe as the ninth argument, along with a different final language string.
        GetItem(SystemDirectory & "\control.exe", "sysdm.cpl,,3", livSecurity, ilSecurity, ilSecuritySmall, GetLanguageStringW(31981), GetLanguageStringW(32034), False, SystemDirectory & "\systempropertiesperformance.exe", GetLanguageStringW(32572))

        ' This entry is launched through rundll32 with shell32's Control_RunDLL rather than
        ' through control.exe.
        GetItem(SystemDirectory & "\rundll32.exe", "shell32.dll,Control_RunDLL kinprotcpl.dll", livSecurity, ilSecurity, ilSecuritySmall, "", GetLanguageStringW(32719), False, "", GetLanguageStringW(1621))
        GetItem(SystemDirectory & "\control.exe", "nusrmgr.cpl", livSecurity, ilSecurity, ilSecuritySmall, GetLanguageStringW(33044), GetLanguageStringW(33111), False, SystemDirectory & "\control.exe", GetLanguageStringW(33343))

        GetItem(SystemDirectory & "\Mcb开.dll", "StartControlGetPassword_Start", livSecurity, ilSecurity, ilSecuritySmall, "", "", False, SystemDirectory & "\McbOpener.dll", "")

        livSecurity.EndUpdate()
    End Sub

    Private Sub SetDPIScale()
        Dim ScaleFactor = DPI.GetDPIScale()

        ' Each dimension is multiplied by the same factor; for example, a factor of 1.5 turns 32
        ' by 32 into 48 by 48.
        ilSecurity.ImageSize = New Size(ilSecurity.ImageSize.Width * ScaleFactor, ilSecurity.ImageSize.Height * ScaleFactor)
        ilSecuritySmall.ImageSize = New Size(ilSecuritySmall.ImageSize.Width * ScaleFactor, ilSecuritySmall.ImageSize.Height * ScaleFactor)
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livSecurity.DoubleClick
        ' The wait cursor is set and DoEvents lets it appear before the launch, which may take a
        ' while; the cursor is restored afterwards.
        FormSetting.WaitCursor(True, Me, Nothing)

        Application.DoEvents()

        ' Passes the list view itself as sender so the shared handler can read its selected item.
        Module_GetItem.ListViewDoubleClick(sender)

        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livSecurity_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livSecurity.SelectedIndexChanged
        ' Lets the main form enable or disable its buttons to match the current selection in this
        ' list.
        objFrmMain.SetButtonStatus(livSecurity)
    End Sub
End Class
