' Helpers for the program list views: filling a ListView, launching an item, and, in select mode,
' returning the chosen item and quitting. Each item holds six columns in a fixed order (name,
' path, arguments, tooltip, icon path, icon index), and the other helpers read them back by
' position, so that order must not change.
Imports System.Drawing.Drawing2D
Imports System.Reflection
Module Module_Public
    Public commonProgramFiles As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)

    Public Sub WriteListView(listViewName As ListView,
                         DisplayName As String,
                         FilePath As String,
                         Arg As String,
                         InfoTip As String,
                         IconPath As String,
                         IconIndex As String,
                         ImageListLargeName As ImageList,
                         ImageListSmallName As ImageList,
                         Optional ListViewGroupName As ListViewGroup = Nothing)
        ' An empty display name adds no row and no images.
        If DisplayName = "" Then : Exit Sub : End If
        Dim Items(5) As String
        Items(0) = DisplayName
        Items(1) = FilePath
        Items(2) = Arg
        Items(3) = InfoTip
        Items(4) = IconPath
        Items(5) = IconIndex
        Dim Item As ListViewItem
        If ListViewGroupName Is Nothing Then
            Item = New ListViewItem(Items)

        Else
            Item = New ListViewItem(Items, ListViewGroupName)

        End If
        Item.ToolTipText = Items(3)
        Dim iconIndexI As Integer = 0
        ' A non-numeric icon index leaves 0, the file's first icon.
        If IsNumeric(Items(5)) Then
            iconIndexI = CType(Items(5), Integer)
        End If
        ' The icon comes from the icon path at the given index, at 32 for the large list and 16
        ' for the small one, and falls back to the default shell icon of the path in column 1.
        Dim iconL As Icon = W10MPCL.MyClsIcon.ExtractSpecifiedSizeIconByDPI(Items(4), iconIndexI, 32)
        If iconL Is Nothing Then
            iconL = W10MPCL.MyClsIcon.GetFileFolderDefaultIcon(Items(1), W10MPCL.MyClsIcon.IconSize.Large)
        End If

        Dim iconS As Icon = W10MPCL.MyClsIcon.ExtractSpecifiedSizeIconByDPI(Items(4), iconIndexI, 16)
        If iconS Is Nothing Then
            iconS = W10MPCL.MyClsIcon.GetFileFolderDefaultIcon(Items(1), W10MPCL.MyClsIcon.IconSize.small)
        End If

        If Not iconL Is Nothing Then
            ImageListLargeName.Images.Add(iconL)
            ' The new icon was appended last, so after two earlier adds it gets index 2.
            Item.ImageIndex = ImageListLargeName.Images.Count - 1
        End If

        If Not iconS Is Nothing Then
            ImageListSmallName.Images.Add(iconS)
            Item.ImageIndex = ImageListSmallName.Images.Count - 1
        End If

        listViewName.Items.Add(Item)
    End Sub

    ''' <summary>
    ''' A launch failure, such as a missing file, is shown in a message box instead of being raised.
    ''' </summary>
    Public Sub ProcessStart(ByVal FileName As String, Optional ByVal Arg As String = "")
        Try
            System.Diagnostics.Process.Start(FileName, Arg)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ListViewDoubleClick(ByVal ListViewName As ListView)
        Try
            ' This uses the path and arguments of the first selected item; with nothing selected
            ' the index throws and the empty Catch turns the double-click into a no-op.
            Dim FileName As String = ListViewName.SelectedItems.Item(0).SubItems(1).Text
            Dim Arg As String = ListViewName.SelectedItems.Item(0).SubItems(2).Text

            ProcessStart(FileName, Arg)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ListViewClickReturnValue(ByVal ListViewName As ListView)
        ' Outside select mode a click does nothing.
        If isSelectMode = False Then : Exit Sub : End If
        Dim splitStr = ""
        Dim Item As ListViewItem = ListViewName.SelectedItems.Item(0)
        Dim listViewReturnValue As New List(Of String)
        Dim returnValue As String
        ' This joins every column except the tooltip and hands the one-element list back through
        ' the W10MPCL registry parameter passing.
        returnValue = Item.Text + splitStr +
                               Item.SubItems(1).Text + splitStr +
                               Item.SubItems(2).Text + splitStr +
                               Item.SubItems(4).Text + splitStr +
                               Item.SubItems(5).Text
        listViewReturnValue.Add(returnValue)
        W10MPCL.PassParamsByREG.ReadWriteParam = listViewReturnValue
        ' The result is stored before exiting, and End then stops the process outright.
        Application.DoEvents()
        Application.Exit()
        Application.DoEvents()
        End
    End Sub
End Module
