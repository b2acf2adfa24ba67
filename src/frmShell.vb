Imports W10MPCL

''' <summary>
''' Lists system shell folders in a list view, one row per system class ID constant, skipping class
''' names that start with "Interface" or "PSGuid" or end with "Localized". Each row opens
''' explorer.exe with a "shell:::" plus class ID argument. Loading first scales the image lists,
''' then attaches the main form's context menu, then fills the list. Clicks, double-clicks and
''' selection changes go to shared helpers and to the main form in the shared o_frmMain field, which
''' must be set before the form loads.
''' </summary>
Public Class frmShell

    Public Shared o_frmMain As frmMain

    Private Sub frmShell_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        SetControlProperty()

        o_frmMain.CreateContextMenu(livShell)

        ' Redraw stays suspended until EndUpdate after the loop, so rows appear together.
        livShell.BeginUpdate()
        Dim strClassName As String
        Dim strClassID As String
        Dim strInfoTip As String
        Dim strIconPath As String
        Dim strIconIndex As String
        Dim strShellFile As String

        For Each clsid As String In W10MPCL.ReflectionHelper.EnumConstantValues(Of String)(GetType(W10MPCL.SystemClassID))
            strClassName = GetClassInfoFromClassID.GetClassName(clsid)
            If Not (strClassName.StartsWith("Interface") OrElse strClassName.StartsWith("PSGuid") OrElse strClassName.EndsWith("Localized")) Then
                strShellFile = windowsDirectory & "\explorer.exe"
                strClassID = "shell:::" & clsid
                strInfoTip = GetClassInfoFromClassID.GetClassInfoTip(clsid)
                strIconPath = GetClassInfoFromClassID.GetClassIconPath(clsid)
                ' An empty icon path falls back to explorer.exe and an empty index to "0", so
                ' every row still gets an icon.
                If strIconPath = "" Then
                    strIconPath = strShellFile
                End If
                strIconIndex = GetClassInfoFromClassID.GetClassIconIndex(clsid)
                If strIconIndex = "" Then
                    strIconIndex = "0"
                End If
                WriteListView(livShell, strClassName, strShellFile, strClassID, strInfoTip, strIconPath, strIconIndex, ilShellLarge, ilShellSmall, Nothing)
            End If
            ' Keeps the form responsive while each class is queried.
            Application.DoEvents()
        Next

        livShell.EndUpdate()

    End Sub

    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
        Dim nScaling As Single = FormSetting.GetScalingFactor()
        ' For example, 16x16 at scaling 1.5 becomes 24x24; this runs before rows add images,
        ' because changing ImageSize clears the list.
        ilShellLarge.ImageSize = New Size(CInt(ilShellLarge.ImageSize.Width * nScaling), CInt(ilShellLarge.ImageSize.Height * nScaling))
        ilShellSmall.ImageSize = New Size(CInt(ilShellSmall.ImageSize.Width * nScaling), CInt(ilShellSmall.ImageSize.Height * nScaling))
    End Sub

    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles livShell.DoubleClick
        FormSetting.WaitCursor(True, Me, Nothing)
        Module_Public.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livShell_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles livShell.SelectedIndexChanged
        o_frmMain.SetButtonStatus(livShell)
    End Sub

    Private Sub livShell_Click(sender As Object, e As EventArgs) Handles livShell.Click
        ListViewClickReturnValue(livShell)
    End Sub
End Class
