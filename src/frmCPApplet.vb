' Fills a list view with control panel entries read from ControlPanel.xml, each launched through
' control.exe with "/name" and the entry's preferred app ID. The load handler scales the image
' lists, asks the shared main form to attach a context menu, then adds one row per qualifying XML
' item. Selection, click and double-click events pass the list view to shared helpers and the main
' form.
Imports W10MPCL

Public Class frmCPApplet

#Region "Global Variable (Attributes)"
    ''' <summary>
    ''' The load and selection handlers call through this shared reference, so it must be assigned
    ''' before the form loads.
    ''' </summary>
    Public Shared o_frmMain As frmMain
#End Region

#Region "Form Events"
    Private Sub frmCPApplet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetControlProperty()

        o_frmMain.CreateContextMenu(livCPApplet)


        livCPApplet.BeginUpdate()

        Dim CPanelPath, Path_CP As String
        ' Builds 15063 and later read the XML from the newer settings folder path.
        If DetectWindowsVersion.GetBuildVersion() >= 15063 Then
            CPanelPath = ModernApps.SettingsFolderPathNew
        Else
            CPanelPath = ModernApps.SettingsFolderPath
        End If


        Dim xdoc_CP As New Xml.XmlDocument
        Path_CP = CPanelPath & "\ControlPanel.xml"
        xdoc_CP.Load(Path_CP)

        Dim nlist_CP_Node As Xml.XmlNodeList
        ' Matches FolderType elements whose text is Item; each one's parent holds the other
        ' fields.
        nlist_CP_Node = xdoc_CP.SelectNodes("/ControlPanel/ControlPanelItem/FolderType[.='Item']")

        For Each xnode_CP_Item As Xml.XmlNode In nlist_CP_Node 'Get ControlPanel/ControlPanelItem node 
            ' A missing child element makes SelectSingleNode return Nothing and InnerText throw;
            ' the empty Catch skips that item and moves on.
            Try
                Dim xnode_CP_MainItem As Xml.XmlNode = xnode_CP_Item.ParentNode
                Dim icon_path As String = xnode_CP_MainItem.SelectSingleNode("IconPath").InnerText()

                Dim System_ControlPanel_Item_PreferredAppID As String = xnode_CP_MainItem.SelectSingleNode("PreferredAppID").InnerText()
                Dim info_tip As String = xnode_CP_MainItem.SelectSingleNode("InfoTip").InnerText()

                Dim icon_path_temp As String = ""
                Dim icon_index_temp As String = ""
                If icon_path <> "" Then
                    ' IconPath must be "file,index"; e.g. "icons.dll,5" splits into two parts,
                    ' while zero or two commas leave both empty and the item is dropped.
                    Dim icon_info() As String = icon_path.Split(","c)
                    If icon_info.Length = 2 Then
                        icon_path_temp = icon_info(0)
                        icon_index_temp = icon_info(1)
                    End If
                End If

                Dim Information_temp As String = GetResourceStringFromFile.GetResourceFromIndirectString(info_tip)

                ' Only items with app ID, resolved tip text, icon file and icon index all
                ' non-empty are listed.
                If System_ControlPanel_Item_PreferredAppID <> "" AndAlso Information_temp <> "" AndAlso icon_path_temp <> "" AndAlso icon_index_temp <> "" Then
                    WriteListView(livCPApplet, Information_temp, windowsDirectory & "\System32\control.exe", "/name " & System_ControlPanel_Item_PreferredAppID, Information_temp, icon_path_temp, icon_index_temp, ilCPAppetLarge, ilCPAppletSmall, Nothing)

                End If

            Catch ex As Exception

            End Try
            ' Pumps messages after each item so the form stays responsive while loading.
            System.Windows.Forms.Application.DoEvents()
        Next

        livCPApplet.EndUpdate()

    End Sub

    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
        Dim scalingFactor As Single = FormSetting.GetScalingFactor()
        ' For example, a width of 32 with a factor of 1.5 becomes 48.
        ilCPAppetLarge.ImageSize = New Size(CInt(ilCPAppetLarge.ImageSize.Width * scalingFactor), CInt(ilCPAppetLarge.ImageSize.Height * scalingFactor))
        ilCPAppletSmall.ImageSize = New Size(CInt(ilCPAppletSmall.ImageSize.Width * scalingFactor), CInt(ilCPAppletSmall.ImageSize.Height * scalingFactor))

    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livCPApplet.DoubleClick
        FormSetting.WaitCursor(True, Me, Nothing)
        Module_Public.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

#End Region

#Region "Form Selected Index changed"
    Public Sub livCPApplet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livCPApplet.SelectedIndexChanged
        o_frmMain.SetButtonStatus(livCPApplet)
    End Sub
#End Region

#Region "Form Click"
    Private Sub livCPApplet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles livCPApplet.Click
        ListViewClickReturnValue(livCPApplet)
    End Sub
#End Region

End Class
