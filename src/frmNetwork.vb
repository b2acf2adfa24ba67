' Fills a list view with system shell items and shortcuts to folders or programs, and hands user
' actions on that list back to the main window. On load it sizes fonts and scales the icon lists
' for DPI. It then attaches the main form's context menu and adds every entry inside one
' BeginUpdate/EndUpdate pair. A double-click is passed to Module_GetItem under a wait cursor. A
' change of selection asks the main form to refresh its buttons. The shared objFrmMain must be set
' before this form loads.
Imports W10MPCL

Public Class frmNetwork
    ''' <summary>
    ''' Shared reference to the main window, used when the form loads and when the selection
    ''' changes. If it is Nothing when the form loads, the context-menu call throws.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    Private Sub frmNetwork_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      FormSetting.SetFormAllControlsFontSize(Me)

        ' The image lists are resized before any item is added, because changing an ImageList's
        ' ImageSize discards the images it already holds.
        SetDPIScale()

        objFrmMain.CreateContextMenu(livNetwork)

        ' Drawing is held back until EndUpdate, so the many additions below repaint the list only
        ' once.
        livNetwork.BeginUpdate()

        ' Each call reads one class ID under the ControlPanel namespace key and adds the matching
        ' shell item. It passes both image lists so the item has an icon in the large and small
        ' views.
        GetSystemItemByClassID("ControlPanel\NameSpace\{1f4de370-d627-11d1-ba4f-00a0c91eedba}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{F2DDFC82-8F12-4CDD-B7DC-D4FE1425AA4D}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{992CFFA0-F557-101A-88EC-00DD010CCC48}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{7A979262-40CE-46ff-AEEE-7884AC3054C8}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{D9EF8727-CAC2-4e60-809E-86F80A666C91}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{E7587C5C-7136-4c36-94B1-A0461940054A}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{9CD4B2F4-924D-4b4c-9FD2-23089C5BD4DA}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{F81E9010-6EA4-11CE-A7FF-00AA003CA9F6}", livNetwork, ilNetwork, ilNetworkSmall)
        GetSystemItemByClassID("ControlPanel\NameSpace\{77e8f3d1-d5e8-465c-9be9-9be649c4f0c3}", livNetwork, ilNetwork, ilNetworkSmall)

        ' These entries are built from paths under the Windows, system and Program Files
        ' directories, which come from shared values defined outside this class.
        GetItem(WindowsDirectory & "\Fonts", "Fonts", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(ProgramFile & "\Common Files\System\Ole DB", "Ole DB", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(ProgramFile & "\Common Files\System\ODBC", "ODBC", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        ' The Printers and Drivers entries both point at the spool folder. Unlike most calls, they
        ' also pass Control.exe and an extra argument.
        GetItem(SystemDirectory & "\spool", "Printers", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, SystemDirectory & "\Control.exe", "printers")
        GetItem(SystemDirectory & "\spool", "Drivers", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, SystemDirectory & "\Control.exe", "Printers")
        GetItem(SystemDirectory & "\spool\Prtprocs\win40", "win40", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(SystemDirectory & "\netevent", "netevent", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(SystemDirectory & "\NETSETUP", "NetSetup", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(SystemDirectory & "\com", "com", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(ProgramFile & "\Common Files\System\MSMAPI", "MSMAPI", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(SystemDirectory & "\spp", "spp", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(SystemDirectory & "\ras", "ras", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")
        GetItem(SystemDirectory & "\Sendmail", "Sendmail", livNetwork, ilNetwork, ilNetworkSmall, "", "", False, "")

        ' Here the fifth argument carries a DLL path, or a "file,index" string on the next line,
        ' and the sixth carries a caption. Most other calls pass empty strings in both.
        GetItem(SystemDirectory & "\spool", "NetSetup.exe", livNetwork, ilNetwork, ilNetworkSmall, "" & ProgramFile & "\Common Files\System\Ole DB\msdaosp.dll", "ネットワークとインターネット", False, SystemDirectory & "\Control.exe", "NETWORK")
        GetItem(WindowsDirectory & "\Fonts", "リモート ファイルの管理", livNetwork, ilNetwork, ilNetworkSmall, "NayuNet.dll,18", "Networkよくある質問", False, "MMC.exe")

        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")
        GetItem(SystemDirectory & "\rasadmin", "rasadmin", livNetwork, ilNetwork, ilNetworkSmall, "", "", True, "")

        ' Ends the batch opened by BeginUpdate, so the list repaints once with all its entries.
        livNetwork.EndUpdate()
    End Sub

    Private Sub SetDPIScale()

        ' Both icon sizes are multiplied by the display scale and rounded by CInt. For example, a
        ' 32x32 list at scale 1.5 becomes 48x48, and 16x16 at 1.25 becomes 20x20.
        Dim dpiScale As Single = DPI.GetDPIScale()
        ilNetwork.ImageSize = New Size(CInt(ilNetwork.ImageSize.Width * dpiScale), CInt(ilNetwork.ImageSize.Height * dpiScale))
        ilNetworkSmall.ImageSize = New Size(CInt(ilNetworkSmall.ImageSize.Width * dpiScale), CInt(ilNetworkSmall.ImageSize.Height * dpiScale))

    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livNetwork.DoubleClick
        ' DoEvents lets the wait cursor appear before the possibly slow work of opening the item
        ' starts.
        FormSetting.WaitCursor(True, Me, Nothing)
        Application.DoEvents()

        ' The sender is cast back to ListView so the shared handler can act on the double-clicked
        ' entry.
        Module_GetItem.ListViewDoubleClick(CType(sender, ListView))

        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Sub livNetwork_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livNetwork.SelectedIndexChanged
        ' Each change of selection lets the main form enable or disable its buttons to match the
        ' selected items.
        objFrmMain.SetButtonStatus(livNetwork)
    End Sub
End Class
