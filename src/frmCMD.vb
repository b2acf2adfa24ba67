' Fills a list view with Windows command-line tools, each entry carrying the tool's description
' and a command string to run through cmd.exe. On load the form scales fonts and icon sizes, gets
' its context menu from the shared main form, then adds the entries in one batch. Double-clicking
' hands the clicked list view to a shared module routine under a wait cursor. Selection changes
' and clicks are passed on to the main form and to a shared click handler, so o_frmMain must be
' assigned before the form is shown.
Imports W10MPCL

Public Class frmCMD
    ''' <summary>
    ''' Shared main-form reference used by Load and SelectedIndexChanged; it is dereferenced with no
    ''' null check, so assigning it late makes both fail.
    ''' </summary>
    Public Shared o_frmMain As frmMain

    ''' <summary>
    ''' Scaling must happen first so the image lists have their final sizes before any entry's icons
    ''' are added through them.
    ''' </summary>
    Private Sub frmCMD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetControlProperty()
        o_frmMain.CreateContextMenu(livCMD)
        ' Suspends repainting while about twenty entries are added; without the matching EndUpdate
        ' at the end the list would stay frozen.
        livCMD.BeginUpdate()

        ' Every entry uses this same cmd.exe path as its target; entries differ only in which tool
        ' supplies the description and in the command string.
        Dim sDirectory As String = systemDirectory & "\cmd.exe"
        ' The description is read from the tool's own executable in the system directory, while
        ' the third argument is the command line shown and run, here the DISM help switch.
        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\dism.exe", ""), sDirectory, "DISM.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\sfc.exe", ""), sDirectory, "sfc.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\certutil.exe", ""), sDirectory, "certutil.exe -h", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\netdom.exe", ""), sDirectory, "netdom.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\bcdedit.exe", ""), sDirectory, "bcdedit.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\takeown.exe", ""), sDirectory, "takeown.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\icacls.exe", ""), sDirectory, "icacls.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        ' Some entries pass the bare tool name with no switch, so the tool runs with its default
        ' behaviour instead of printing help.
        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\net.exe", ""), sDirectory, "net.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\icacls.exe", ""), sDirectory, "icacls.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\sc.exe", ""), sDirectory, "sc.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\nslookup.exe", ""), sDirectory, "nslookup.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\DiskDrive.exe", ""), sDirectory, "DiskDrive.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\diskpart.exe", ""), sDirectory, "diskpart.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\eventcreate.exe", ""), sDirectory, "eventcreate.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\ipconfig.exe", ""), sDirectory, "ipconfig.exe /all", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\expand.exe", ""), sDirectory, "expand.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\fsutil.exe", ""), sDirectory, "fsutil.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\finger.exe", ""), sDirectory, "finger.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\gpresult.exe", ""), sDirectory, "gpresult.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\gpupdate.exe", ""), sDirectory, "gpupdate.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\dxdiag.exe", ""), sDirectory, "dxdiag.exe", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        WriteListView(livCMD, FileDirectoryInfo.GetFileDescriptoin(systemDirectory & "\nltest.exe", ""), sDirectory, "nltest.exe /?", "",
         sDirectory, "",
         ilCMDLarge, ilCMDSmall, Nothing)

        livCMD.EndUpdate()
    End Sub

    ''' <summary>
    ''' Applies the shared font scaling to every control, then enlarges both image lists by the same
    ''' display factor.
    ''' </summary>
    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
        Dim scalingFactor As Single = FormSetting.GetScalingFactor()
        ' For example, a 32 by 32 list at factor 1.5 becomes 48 by 48; CInt rounds fractional
        ' results to the nearest whole pixel.
        ilCMDLarge.ImageSize = New Size(CInt(ilCMDLarge.ImageSize.Width * scalingFactor), CInt(ilCMDLarge.ImageSize.Height * scalingFactor))
        ilCMDSmall.ImageSize = New Size(CInt(ilCMDSmall.ImageSize.Width * scalingFactor), CInt(ilCMDSmall.ImageSize.Height * scalingFactor))

    End Sub
    ''' <summary>
    ''' The wait cursor is shown only while the shared double-click routine runs on the list view
    ''' passed in as sender.
    ''' </summary>
    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livCMD.DoubleClick
        FormSetting.WaitCursor(True, Me, Nothing)
        Module_Public.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    ''' <summary>
    ''' Lets the main form enable or disable its buttons according to the current selection in this
    ''' list.
    ''' </summary>
    Public Sub livCMD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livCMD.SelectedIndexChanged
        o_frmMain.SetButtonStatus(livCMD)
    End Sub
    ''' <summary>
    ''' A single click is delegated to the shared ListViewClickReturnValue routine with this form's
    ''' list view.
    ''' </summary>
    Private Sub livCMD_Click(sender As Object, e As EventArgs) Handles livCMD.Click
        ListViewClickReturnValue(livCMD)
    End Sub
End Class
