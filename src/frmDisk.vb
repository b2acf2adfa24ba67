' Fills a ListView with rows built by GetItem when the form loads, and hands double-clicks and
' selection changes to shared code in Module_GetItem and the main form. The shared objFrmMain must
' point at the main form before Load runs, because the context menu and button status both go
' through it.
Imports W10MPCL

Public Class frmDisk
    Public Shared objFrmMain As frmMain

    Private Sub frmDisk_Load(sender As Object, e As EventArgs) Handles Me.Load
        FormSetting.SetFormAllControlsFontSize(Me)
        ' Scaling runs before the image lists are passed to GetItem below.
        SetDPIScale()

        'ListView添加右鍵選單.
        objFrmMain.CreateContextMenu(livDisk)

        'BeginUpdate增進ListView載入AddItem速度.
        livDisk.BeginUpdate()
        GetItem(SystemDirectory & "\" & "Drivers\Acpi.sys", "Type", livDisk, ilDisk, ilDiskSmall, "", "Acpi.sys", False, "")
        GetItem(SystemDirectory & "\" & "Drivers\Amdide.sys", "Type", livDisk, ilDisk, ilDiskSmall, "", "Amdide.sys", False, "")
        GetItem(SystemDirectory & "\" & "Drivers\Atapi.sys", "Type", livDisk, ilDisk, ilDiskSmall, "", "Atapi.sys", False, "")
        GetItem(SystemDirectory & "\fdisk.exe", "FileDescription", livDisk, ilDisk, ilDiskSmall, "fdisk", "fdisk.exe", False, SystemDirectory & "\shell32.dll")

        ' These rows point at cmd.exe with the True flag, name the tool in the fifth argument and
        ' leave the sixth empty, unlike the rows above.
        GetItem(SystemDirectory & "\" & "cmd.exe", "bcdedit", livDisk, ilDisk, ilDiskSmall, "bcdedit.exe", "", True, "")
        GetItem(SystemDirectory & "\" & "cmd.exe", "mountvol", livDisk, ilDisk, ilDiskSmall, "mountvol.exe", "", True, "")

        livDisk.EndUpdate()
    End Sub

    Private Sub SetDPIScale()
        Dim dpiScale As Single = DPI.GetDPIScale

        ' CInt rounds halves to even, so at a scale of 1.25 an 18-pixel side gives 22.5 and
        ' becomes 22.
        ilDisk.ImageSize = New Size(CInt(ilDisk.ImageSize.Width * dpiScale), CInt(ilDisk.ImageSize.Height * dpiScale))
        ilDiskSmall.ImageSize = New Size(CInt(ilDiskSmall.ImageSize.Width * dpiScale), CInt(ilDiskSmall.ImageSize.Height * dpiScale))
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livDisk.DoubleClick
        FormSetting.WaitCursor(True, Me)
        ' DoEvents lets the wait cursor paint before the double-click handler runs on the UI
        ' thread.
        Application.DoEvents()
        Module_GetItem.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me)
    End Sub

    Sub livDisk_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livDisk.SelectedIndexChanged
        objFrmMain.SetButtonStatus(livDisk)
    End Sub
End Class
