' Fills a list view with shortcuts to files in the system directory and hands user actions on that
' list to shared helpers and the main form. Field initializers run at construction and fetch two
' display names from a resource file, before Load uses them. Load scales the form and its image
' lists first, then adds one item per path in a fixed order. Double-click, click and selection
' changes are each passed straight to outside code, with the main form deciding button state.
Imports System.IO
Imports W10MPCL
Imports ConfigCrypto

Public Class ManagementConsoleForm
    ''' <summary>
    ''' Shared across all instances and read in Load and on selection change, so it must be assigned
    ''' before the form is shown or those calls fail.
    ''' </summary>
    Public Shared o_frmMain As frmMain
    ''' <summary>
    ''' Full path of the file that str1 and str2 read their resource strings from, built from
    ''' Environment.SystemDirectory plus a looked-up string.
    ''' </summary>
    Dim shellPath As String = Environment.SystemDirectory & EncodedStringTable.GetString(5323)
    ''' <summary>
    ''' Resource ID 24432 from shellPath, with a third looked-up string passed in; its use is
    ''' decided inside GetResourceFromStringID.
    ''' </summary>
    Dim str1 As String = GetResourceStringFromFile.GetResourceFromStringID(shellPath, 24432, EncodedStringTable.GetString(5348))
    Dim str2 As String = GetResourceStringFromFile.GetResourceFromStringID(shellPath, 24309, EncodedStringTable.GetString(5397))
    ''' <summary>
    ''' Calls SetControlProperty first because items added below take their icons from the image
    ''' lists, so the scaled image sizes must already be in place.
    ''' </summary>
    Private Sub ManagementConsoleForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetControlProperty()
        Call o_frmMain.CreateContextMenu(ShortcutList)
        ' Suspends repainting while the list is filled, so the control redraws once at EndUpdate
        ' instead of once per item.
        ShortcutList.BeginUpdate()

        Dim pFile As String 'Item path.

        pFile = systemDirectory & EncodedStringTable.GetString(4831)
        ' Each entry is captioned with the description read from its own file, except the two that
        ' use str1 and str2; the order of these calls is the order the items appear in.
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(4852)
        WriteListView(ShortcutList, str1, pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(4877)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(4900)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(4927)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(4952)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(4979)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5006)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5029)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5052)
        ' Unlike every other entry, this one passes an empty string instead of GetString(746) as
        ' the seventh argument.
        WriteListView(ShortcutList, str2, pFile, "", "", "", "", ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5077)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5102)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)

        pFile = systemDirectory & EncodedStringTable.GetString(5143)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5162)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5185)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5212)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5239)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5256)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5283)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)
        pFile = systemDirectory & EncodedStringTable.GetString(5298)
        WriteListView(ShortcutList, FileDirectoryInfo.GetFileDescriptoin(pFile, ""), pFile, "", "", "", EncodedStringTable.GetString(746), ilMMCLarge, ilMMCSmall, Nothing)

        ' Must pair with BeginUpdate above, or the list stays frozen and never repaints.
        ShortcutList.EndUpdate()
    End Sub

    ''' <summary>
    ''' Applies the shared font sizing to all controls, then scales both image lists by the same
    ''' factor.
    ''' </summary>
    Private Sub SetControlProperty()
        Call FormSetting.SetFormAllControlsFontSize(Me)

        ' For example, a factor of 1.5 turns a 32x32 large image size into 48x48 and a 16x16 small
        ' one into 24x24.
        Dim sizeRatio As Single = FormSetting.GetScalingFactor()

        ' CInt rounds to the nearest whole number, so a size such as 16 x 1.3 = 20.8 becomes 21.
        ilMMCLarge.ImageSize = New Size(CInt(ilMMCLarge.ImageSize.Width * sizeRatio), CInt(ilMMCLarge.ImageSize.Height * sizeRatio))
        ilMMCSmall.ImageSize = New Size(CInt(ilMMCSmall.ImageSize.Width * sizeRatio), CInt(ilMMCSmall.ImageSize.Height * sizeRatio))
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles ShortcutList.DoubleClick
        ' Shows the wait cursor while the shared handler opens the double-clicked item, and
        ' restores it once the handler returns.
        FormSetting.WaitCursor(True, Me, Nothing)
        Module_Public.ListViewDoubleClick(DirectCast(sender, ListView))
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    ''' <summary>
    ''' Lets the main form enable or disable its buttons based on what is selected in this list.
    ''' </summary>
    Sub ShortcutList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ShortcutList.SelectedIndexChanged
        Call o_frmMain.SetButtonStatus(ShortcutList)
    End Sub

    ''' <summary>
    ''' The click is handled by ListViewClickReturnValue, and the value it returns is not kept here.
    ''' </summary>
    Private Sub ShortcutList_Click(sender As Object, e As EventArgs) Handles ShortcutList.Click
        Call ListViewClickReturnValue(ShortcutList)
    End Sub
End Class
