''' <summary>
''' Builds a list of the modern settings pages by reading each .pri file in the settings folder,
''' resolving its category entry name to display text and adding an item with an icon sized for the
''' screen DPI. Load, double-click and selection changes call through the shared objFrmMain, so it
''' must be assigned before the form opens.
''' </summary>
Public Class frmModernSettings
    Public Shared objFrmMain As frmMain
    Private Sub frmModernSettings_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        W10MPCL.FormSetting.SetFormAllControlsFontSize(Me)
        ' Scales the image lists before any items are added, because changing an ImageList's
        ' ImageSize discards images it already holds.
        SetDPIScale()
        objFrmMain.CreateContextMenu(livModernSettings)
        livModernSettings.BeginUpdate()
        For Each li As String In System.IO.Directory.GetFiles(W10MPCL.ModernApps.SettingsFolderPath, "*.pri")
            Dim StringValue As String = W10MPCL.MyClsAccessXML.ReadNodeValueByXMLnsURL(li, "AppCenterCategoryEntry", "Name")
            ' A file with no category name is skipped, and so is one whose name resolves to empty
            ' text.
            If StringValue <> "" Then
                Dim sName As String = W10MPCL.GetResourceStringFromFile.GetResourceFromIndirectString(StringValue)
                If sName <> "" Then GetItem(WindowsDirectory & "\BasicSettings.exe", sName, livModernSettings, ilModernSettings, ilModernSettingsSmall, li, "", False, Application.StartupPath & "\icons.dll")
            End If
        Next
        livModernSettings.EndUpdate()
    End Sub

    Private Sub SetDPIScale()
        Dim scale As Single = W10MPCL.DPI.GetDPIScale()
        ' The scaled size is converted to whole pixels; at a scale of 1.5, a 32 by 32 icon becomes
        ' 48 by 48.
        ilModernSettings.ImageSize = New Size(ilModernSettings.ImageSize.Width * scale, ilModernSettings.ImageSize.Height * scale)
        ilModernSettingsSmall.ImageSize = New Size(ilModernSettingsSmall.ImageSize.Width * scale, ilModernSettingsSmall.ImageSize.Height * scale)
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livModernSettings.DoubleClick
        W10MPCL.FormSetting.WaitCursor(True, Me, Nothing)
        ' Lets the wait cursor paint before the double-click handling, which may take a while,
        ' begins.
        Application.DoEvents()
        Module_GetItem.ListViewDoubleClick(sender)
        W10MPCL.FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livModernSettings_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livModernSettings.SelectedIndexChanged
        objFrmMain.SetButtonStatus(livModernSettings)
    End Sub
End Class
