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
        ' Entries with no display name are skipped entirely.
        If DisplayName = "" Then : Exit Sub : End If
        ' Subitem order is relied on elsewhere: 1 is the path and 2 the arguments used to launch,
        ' and 4 and 5 are returned in selection mode.
        Dim listViewItem1Str(5) As String
        listViewItem1Str(0) = DisplayName
        listViewItem1Str(1) = FilePath
        listViewItem1Str(2) = Arg
        listViewItem1Str(3) = InfoTip
        listViewItem1Str(4) = IconPath
        listViewItem1Str(5) = IconIndex
        Dim listViewItem1 As ListViewItem
        If ListViewGroupName Is Nothing Then
            listViewItem1 = New ListViewItem(listViewItem1Str)

        Else
            listViewItem1 = New ListViewItem(listViewItem1Str, ListViewGroupName)

        End If
        listViewItem1.ToolTipText = listViewItem1Str(3)
        Dim iconIndexI As Integer = 0
        ' A non-numeric icon index leaves 0, the file's first icon.
        If IsNumeric(listViewItem1Str(5)) Then
            iconIndexI = CType(listViewItem1Str(5), Integer)
        End If
        Dim iconL As Icon = W10MPCL.MyClsIcon.ExtractSpecifiedSizeIconByDPI(listViewItem1Str(4), iconIndexI, 32)
        If iconL Is Nothing Then
            ' When the icon cannot be extracted, the target file's default icon is used instead.
            iconL = W10MPCL.MyClsIcon.GetFileFolderDefaultIcon(listViewItem1Str(1), W10MPCL.MyClsIcon.IconSize.Large)
        End If

        Dim iconS As Icon = W10MPCL.MyClsIcon.ExtractSpecifiedSizeIconByDPI(listViewItem1Str(4), iconIndexI, 16)
        If iconS Is Nothing Then
            iconS = W10MPCL.MyClsIcon.GetFileFolderDefaultIcon(listViewItem1Str(1), W10MPCL.MyClsIcon.IconSize.small)
        End If

        If Not iconL Is Nothing Then
            ImageListLargeName.Images.Add(iconL)
            ' Each icon is appended, so the newest image is at Count - 1.
            listViewItem1.ImageIndex = ImageListLargeName.Images.Count - 1
        End If

        If Not iconS Is Nothing Then
            ImageListSmallName.Images.Add(iconS)
            listViewItem1.ImageIndex = ImageListSmallName.Images.Count - 1
        End If

        listViewName.Items.Add(listViewItem1)
    End Sub

    Public Sub ProcessStart(ByVal FileName As String, Optional ByVal Arg As String = "")
        ' Launch failures are shown to the user instead of being raised.
        Try
            System.Diagnostics.Process.Start(FileName, Arg)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ListViewDoubleClick(ByVal ListViewName As ListView)
        ' With nothing selected, SelectedItems.Item(0) throws and the click is silently ignored.
        Try
            Dim FileName As String = ListViewName.SelectedItems.Item(0).SubItems(1).Text
            Dim Arg As String = ListViewName.SelectedItems.Item(0).SubItems(2).Text

            ProcessStart(FileName, Arg)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ListViewClickReturnValue(ByVal ListViewName As ListView)
        ' Outside selection mode a click does nothing.
        If isSelectMode = False Then : Exit Sub : End If
        Dim splitStr = ""
        ' Unlike a double-click, nothing here catches an empty selection.
        Dim Item As ListViewItem = ListViewName.SelectedItems.Item(0)
        Dim listViewReturnValue As New List(Of String)
        Dim returnValue As String
        returnValue = Item.Text + splitStr +
                               Item.SubItems(1).Text + splitStr +
                               Item.SubItems(2).Text + splitStr +
                               Item.SubItems(4).Text + splitStr +
                               Item.SubItems(5).Text
        listViewReturnValue.Add(returnValue)
        W10MPCL.PassParamsByREG.ReadWriteParam = listViewReturnValue
        ' Pending messages are processed around Exit, and End then stops the process, so no code
        ' after this call runs.
        Application.DoEvents()
        Application.Exit()
        Application.DoEvents()
        End
    End Sub
End Module
