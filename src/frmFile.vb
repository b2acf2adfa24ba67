' Loads a ListView with rows built by GetItem at form load, after first scaling its two image
' lists for the current DPI. Double-clicks and selection changes go to shared code in
' Module_GetItem and the main form. objFrmMain is a shared field that must point at the main form
' before Load runs, or the context-menu call throws a NullReferenceException.
Imports W10MPCL

Public Class frmFile
    Public Shared objFrmMain As frmMain

    Private Sub frmFile_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormSetting.SetFormAllControlsFontSize(Me)
        SetDPIScale()

        'ListView添加右鍵選單.
        objFrmMain.CreateContextMenu(livFile)

        'BeginUpdate增進ListView載入AddItem速度.
        livFile.BeginUpdate()
        ' Only this row passes ten arguments, taking the icon path and index from the Folder class
        ' ID; these class lookups run again on every load.
        GetItem(WindowsDirectory & "\" & "regedit.exe", GetClassInfoFromClassID.GetClassName(CLSID_Folder), livFile, ilFile, ilFileSmall, "regedit", "regedit.exe", False, GetClassInfoFromClassID.GetClassIconPath(CLSID_Folder), GetClassInfoFromClassID.GetClassIconIndex(CLSID_Folder))
        ' Here the icon path and index are given as literal strings.
        GetItem(WindowsDirectory & "\" & "win.ini", GetClassInfoFromClassID.GetClassName(CLSID_inifile), livFile, ilFile, ilFileSmall, "win.ini", "win.ini", False, "shell32.dll", "1")
        GetItem(WindowsDirectory & "\" & "win.ini", GetClassInfoFromClassID.GetClassName(CLSID_txtfile), livFile, ilFile, ilFileSmall, "win.ini", "win.ini", False, "notepad.exe")
        ' The same win.ini path is added three times, and only the second argument differs,
        ' gaining a suffix of 1 or 2.
        GetItem(WindowsDirectory & "\" & "win.ini", GetClassInfoFromClassID.GetClassName(CLSID_txtfile) & "1", livFile, ilFile, ilFileSmall, "win.ini", "win.ini", False, "notepad.exe")
        GetItem(WindowsDirectory & "\" & "win.ini", GetClassInfoFromClassID.GetClassName(CLSID_txtfile) & "2", livFile, ilFile, ilFileSmall, "win.ini", "win.ini", False, "notepad.exe")
        GetItem(SystemDirectory & "\" & "attrib.exe", "Type", livFile, ilFile, ilFileSmall, "", "attrib.exe", False, "")
        GetItem(SystemDirectory & "\" & "bcdedit.exe", "Type", livFile, ilFile, ilFileSmall, "", "bcdedit.exe", False, "")
        ' From here on, rows point at cmd.exe with the True flag and name the tool in the fifth
        ' argument.
        GetItem(SystemDirectory & "\" & "cmd.exe", "cacls", livFile, ilFile, ilFileSmall, "cacls.exe", "", True, "")
        GetItem(SystemDirectory & "\" & "cmd.exe", "certmgr", livFile, ilFile, ilFileSmall, "certmgr.msc", "", True, "")
        GetItem(SystemDirectory & "\" & "cmd.exe", "cipher", livFile, ilFile, ilFileSmall, "cipher.exe", "", True, "")
        GetItem(SystemDirectory & "\" & "cmd.exe", "comp", livFile, ilFile, ilFileSmall, "comp.exe", "", True, "")
        GetItem(SystemDirectory & "\" & "cmd.exe", "extrac32", livFile, ilFile, ilFileSmall, "extrac32.exe", "", True, "")
        GetItem(SystemDirectory & "\" & "cmd.exe", "expand", livFile, ilFile, ilFileSmall, "expand.exe", "", True, "")

        livFile.EndUpdate()
    End Sub

    Private Sub SetDPIScale()
        Dim dpiScale As Single = DPI.GetDPIScale

        ' Width and height scale by the same factor, so at 1.5 a 32 by 32 list becomes 48 by 48.
        ilFile.ImageSize = New Size(CInt(ilFile.ImageSize.Width * dpiScale), CInt(ilFile.ImageSize.Height * dpiScale))
        ilFileSmall.ImageSize = New Size(CInt(ilFileSmall.ImageSize.Width * dpiScale), CInt(ilFileSmall.ImageSize.Height * dpiScale))
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livFile.DoubleClick
        FormSetting.WaitCursor(True, Me)
        ' Without DoEvents the wait cursor may not show until the handler has already finished.
        Application.DoEvents()
        Module_GetItem.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me)
    End Sub

    Sub livFile_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livFile.SelectedIndexChanged
        ' The main form sets its buttons from this list's current selection.
        objFrmMain.SetButtonStatus(livFile)
    End Sub
End Class
