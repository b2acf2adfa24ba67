' Fills a list view with one entry for each known-folder identifier that resolves to a path on
' this machine. It then passes clicks, double-clicks and selection changes on to shared helpers
' and the main form. The shared o_frmMain reference must be set before the form loads, because
' loading builds the context menu through it.
Imports W10MPCL

Public Class frmKnownFolder
    ''' <summary>
    ''' Shared, so it must be assigned before Load or any selection change, since both use it
    ''' without a null check.
    ''' </summary>
    Public Shared o_frmMain As frmMain
    Private Sub frmKnownFolder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetControlProperty()
        o_frmMain.CreateContextMenu(livKnownFolder)

        livKnownFolder.BeginUpdate()
        ' Identifiers come from the constant values declared on KnownFolderIdentifier, read by
        ' reflection.
        Dim knownFolderIds As List(Of Guid) = ReflectionHelper.EnumConstantValues(Of Guid)(GetType(KnownFolderIdentifier))
        For Each knownFolderId As Guid In knownFolderIds
            ' Any exception for one identifier is swallowed, so the loop goes on to the rest.
            Try
                Dim displayName As String = ""
                Dim filePath As String = ""
                Dim args As String = ""
                Dim tooltip As String = ""
                Dim iconPath As String = ""
                Dim iconIndex As String = ""
                Dim knownFolder As KnownFolder = W10MPCL.KnownFolderManager.GetKnownFolder(knownFolderId)
                If knownFolder IsNot Nothing Then
                    filePath = knownFolder.Path
                    ' Folders with no path here add no item, so there can be fewer items than
                    ' identifiers.
                    If filePath <> "" Then
                        displayName = knownFolder.GetDefinition().FriendlyLocalizedName
                        ' The name falls back in order: localized name, shell display name,
                        ' definition name, last path segment.
                        If displayName = "" Then
                            displayName = FileDirectoryInfo.GetFileFolderDisplayName(filePath)
                        End If
                        If displayName = "" Then
                            displayName = knownFolder.GetDefinition().Name
                        End If
                        If displayName = "" Then
                            displayName = IO.Path.GetFileName(filePath)
                        End If
                        tooltip = knownFolder.GetDefinition().Tooltip
                        If tooltip <> "" Then
                            tooltip = GetResourceStringFromFile.GetResourceFromIndirectString(tooltip)
                        End If

                        Dim iconResource As String = knownFolder.GetDefinition().IconResource
                        If iconResource <> "" Then
                            ' The resource is expected as "path,index", for example "a.dll,-3"
                            ' gives path "a.dll" and index "-3". Any other comma count leaves both
                            ' empty.
                            Dim iconInfo As String() = iconResource.Split(","c)
                            If iconInfo.Length = 2 Then
                                iconPath = iconInfo(0)
                                iconIndex = iconInfo(1)
                            End If
                        Else
                            ' With no icon resource, a fixed entry in ImageRes.dll is used
                            ' instead.
                            iconPath = systemDirectory + "\ImageRes.dll"
                            iconIndex = "-69"
                        End If

                        WriteListView(livKnownFolder, displayName, filePath, args, tooltip, iconPath, iconIndex, ilKnownFolderLarge, ilKnownFolderSmall, Nothing)
                    End If
                End If
            Catch ex As Exception
            End Try
            ' Pumps messages once per identifier so the form stays responsive during the load.
            Application.DoEvents()
        Next
        livKnownFolder.EndUpdate()
    End Sub

    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
        Dim scaleFactor As Single = FormSetting.GetScalingFactor()
        ' The design size is scaled and rounded by CInt, for example 16 at factor 1.5 becomes 24.
        ilKnownFolderLarge.ImageSize = New Size(CInt(ilKnownFolderLarge.ImageSize.Width * scaleFactor), CInt(ilKnownFolderLarge.ImageSize.Height * scaleFactor))
        ilKnownFolderSmall.ImageSize = New Size(CInt(ilKnownFolderSmall.ImageSize.Width * scaleFactor), CInt(ilKnownFolderSmall.ImageSize.Height * scaleFactor))
    End Sub

    Private Sub livKnownFolder_DoubleClick(sender As Object, e As EventArgs) Handles livKnownFolder.DoubleClick
        ' The wait cursor stays on only for the double-click action.
        FormSetting.WaitCursor(True, Me, Nothing)
        Module_Public.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livKnownFolder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livKnownFolder.SelectedIndexChanged
        o_frmMain.SetButtonStatus(livKnownFolder)
    End Sub

    Private Sub livKnownFolder_Click(sender As Object, e As EventArgs) Handles livKnownFolder.Click
        Module_Public.ListViewClickReturnValue(livKnownFolder)
    End Sub
End Class
