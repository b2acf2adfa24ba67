' Builds ListView rows for launchable programs and shell class items, and starts the selected
' row's program on double-click. GetItem stores each row's launch data in fixed subitem positions:
' name, path, expanded arguments, the cmd flag and icon data. ListViewDoubleClick reads those
' positions back and hands them to ProcessStart. Shell class items reuse GetItem with explorer.exe
' as the target.
Imports System.IO
Imports System.Windows.Forms
Imports W10MPCL

Module Module_GetItem
    Public SystemDirectory As String = Environment.SystemDirectory
    Public WindowsDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
    Public ProgramFile As String = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)

    Public Sub GetSystemItemByClassID(ClassID As String, ListViewName As ListView, ImageListLargeName As ImageList, ImageListSmallName As ImageList)
        ' A class item opens explorer.exe with "::" plus the class ID as its argument, with name,
        ' tip and icon taken from the class registration.
        GetItem(WindowsDirectory + "\explorer.exe", GetClassInfoFromClassID.GetClassName(ClassID), ListViewName, ImageListLargeName, ImageListSmallName, "::" + ClassID, GetClassInfoFromClassID.GetClassInfoTip(ClassID), False, GetClassInfoFromClassID.GetClassIconPath(ClassID), GetClassInfoFromClassID.GetClassIconIndex(ClassID))
    End Sub

    Public Sub GetItem(FilePath As String, Name As String, listViewName As ListView, ImageListLargeName As ImageList, ImageListSmallName As ImageList, Optional Arg As String = "", Optional Explain As String = "", Optional cmd As Boolean = False, Optional IconPath As String = "", Optional IconIndex As String = "0")
        ' A missing file adds no row and raises no error.
        If File.Exists(FilePath) Then
            ' ListViewDoubleClick depends on this column order. CStr(cmd) stores "True" or
            ' "False", which CBool parses back.
            Dim Items() As String = {Name, FilePath, Environment.ExpandEnvironmentVariables(Arg), CStr(cmd), IconPath, IconIndex}
            Dim Item As New ListViewItem(Items)

            Item.ToolTipText = Explain

            Dim LargeIcon As Icon = Nothing
            Dim SmallIcon As Icon = Nothing

            ' Icon loading failures are swallowed, so the row is still added without an image.
            Try
                If IconPath = "" Then
                    LargeIcon = MyClsIcon.GetFileFolderDefaultIcon(FilePath, MyClsIcon.IconSize.Large)
                    SmallIcon = MyClsIcon.GetFileFolderDefaultIcon(FilePath, MyClsIcon.IconSize.Small)
                Else
                    LargeIcon = MyClsIcon.ExtractSpecifiedSizeIconByDPI(IconPath, CInt(IconIndex), 32)
                    SmallIcon = MyClsIcon.ExtractSpecifiedSizeIconByDPI(IconPath, CInt(IconIndex), 16)
                End If
            Catch ex As Exception
            End Try

            If Not LargeIcon Is Nothing Then
                ImageListLargeName.Images.Add(LargeIcon)
                ' The index points at the icon just appended, which is the last one in the list.
                Item.ImageIndex = ImageListLargeName.Images.Count - 1
            End If

            If Not SmallIcon Is Nothing Then
                ImageListSmallName.Images.Add(SmallIcon)
                Item.ImageIndex = ImageListSmallName.Images.Count - 1
            End If

            listViewName.Items.Add(Item)
        End If
    End Sub

    Public Sub ProcessStart(FileName As String, Optional Arg As String = "")
        Try
            Process.Start(FileName, Arg)
        Catch ex As Exception
            ' Launch errors are shown to the user and not rethrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ListViewDoubleClick(ListViewName As ListView)
        ' This requires at least one selected item. When the cmd flag is set, the stored arguments
        ' go to cmd and the stored path is ignored.
        If CBool(ListViewName.SelectedItems(0).SubItems(3).Text) Then
            ProcessStart("cmd", ListViewName.SelectedItems(0).SubItems(2).Text)
        Else
            ProcessStart(ListViewName.SelectedItems(0).SubItems(1).Text, ListViewName.SelectedItems(0).SubItems(2).Text)
        End If
    End Sub
End Module
