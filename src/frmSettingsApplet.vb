' Fills a list view with Windows Settings pages when the form loads, each entry pointing at
' SystemSettings.exe with an imageres.dll icon. The OS build number picks the source: from build
' 16299 one settings-model XML file is parsed for tiles, while earlier builds read one XML file
' per setting from a folder. Clicks, selection changes and double-clicks are passed on to shared
' helpers and to the main form held in objFrmMain.
Option Strict On
Option Explicit On
Imports System.IO
Imports System.Xml
Imports W10MPCL

Public Class frmSettingsApplet
    ''' <summary>
    ''' Must be assigned before the form loads, because Load and SelectedIndexChanged call into it.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    Private Sub frmSettingsApplet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs before any items are written, since changing an ImageList's ImageSize clears the
        ' images it already holds.
        SetDPIScale()
        objFrmMain.CreateContextMenu(livSettingsApplet)
        livSettingsApplet.BeginUpdate()
        Dim strSettingsFolder As String
        Dim strIconIndex As String
        ' Build 15063 or later uses the newer settings folder and icon index 316; older builds use
        ' the old folder and index 315.
        If DetectWindowsVersion.GetBuildVersion >= 15063 Then
            strSettingsFolder = ModernApps.SettingsFolderPathNew
            strIconIndex = "316"
        Else
            strSettingsFolder = ModernApps.SettingsFolderPath
            strIconIndex = "315"
        End If
        If DetectWindowsVersion.GetBuildVersion >= 16299 Then
            Dim objXmlDoc As New XmlDocument()
            objXmlDoc.Load(ModernApps.PageSettingsModel_v3_xml_Path)
            ' Matching on local-name finds ResultTileText elements whatever namespace prefix the
            ' file uses.
            Dim resultTileTextNodeList As XmlNodeList = objXmlDoc.SelectNodes("descendant::*[contains(local-name(), 'ResultTileText')]")
            For Each resultTileTextNode As XmlNode In resultTileTextNodeList
                ' A tile without a SettingIcon or TitleProperty descendant makes SelectSingleNode
                ' return Nothing, so reading InnerText throws; that tile is skipped and the loop
                ' goes on.
                Try
                    Dim resultsTileNode As XmlNode = resultTileTextNode.ParentNode
                    Dim strUri As String = resultsTileNode.SelectSingleNode("descendant::*[contains(local-name(), 'SettingIcon')]").InnerText
                    Dim strTitle As String = GetResourceStringFromFile.GetResourceFromIndirectString(resultsTileNode.SelectSingleNode("descendant::*[contains(local-name(), 'TitleProperty')]").InnerText)
                    If strUri <> "" AndAlso strTitle <> "" Then
                        WriteListView(livSettingsApplet, strTitle, windowsDirectory & "\ImmersiveControlPanel\SystemSettings.exe", strUri, "", systemDirectory & "\imageres.dll", strIconIndex, ilSettingsAppletLarge, ilSettingsAppletSmall, Nothing)
                    End If
                Catch ex As Exception

                End Try
                ' Keeps the UI responsive while many tiles are processed.
                Application.DoEvents()
            Next
        Else
            Dim strXmlDocFiles() As String
            ' This branch reads every XML file in the folder, and each file gives at most one
            ' entry.
            strXmlDocFiles = Directory.GetFiles(strSettingsFolder, "*.xml")
            For Each strXmlDoc As String In strXmlDocFiles
                Dim strTitle As String
                Dim strSettingIcon As String = MyClsAccessXML.ReadNodeValueByXMLnsURL(strXmlDoc, "SettingIcon", "urn:settings-namespace")
                If strSettingIcon <> "" Then
                    strTitle = GetResourceStringFromFile.GetResourceFromIndirectString(MyClsAccessXML.ReadNodeValueByXMLnsURL(strXmlDoc, "TitleProperty", "urn:settings-namespace"))
                    If strTitle <> "" Then
                        ' Here the XML file path itself, not a URI, is passed in the argument
                        ' position that holds the URI in the newer branch.
                        WriteListView(livSettingsApplet, strTitle, windowsDirectory & "\ImmersiveControlPanel\SystemSettings.exe", strXmlDoc, "", systemDirectory & "\imageres.dll", strIconIndex, ilSettingsAppletLarge, ilSettingsAppletSmall, Nothing)
                    End If
                End If
                Application.DoEvents()
            Next
        End If
        ' Pairs with BeginUpdate, so the list repaints once after all items are added.
        livSettingsApplet.EndUpdate()
    End Sub

    Private Function GetURIByFileName(fileName As String) As String
        Select Case fileName
            Case ""
        End Select
    End Function

    Private Sub SetDPIScale()
        FormSetting.SetFormAllControlsFontSize(Me)
        Dim sngToDPIScale As Single = DPI.GetDPIScale
        ' For example, a 16x16 list at scale 1.5 becomes 24x24.
        ilSettingsAppletLarge.ImageSize = New Size(CInt(ilSettingsAppletLarge.ImageSize.Width * sngToDPIScale),
                                      CInt(ilSettingsAppletLarge.ImageSize.Height * sngToDPIScale))
        ilSettingsAppletSmall.ImageSize = New Size(CInt(ilSettingsAppletSmall.ImageSize.Width * sngToDPIScale),
                                      CInt(ilSettingsAppletSmall.ImageSize.Height * sngToDPIScale))
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livSettingsApplet.DoubleClick
        ' The wait cursor stays up while the selected entry is launched, and is then restored.
        FormSetting.WaitCursor(True, Me, Nothing)
        Application.DoEvents()
        Module_Public.ListViewDoubleClick(CType(sender, ListView))
        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livSettingsApplet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livSettingsApplet.SelectedIndexChanged
        ' The main form updates its button states from the current selection.
        objFrmMain.SetButtonStatus(livSettingsApplet)
    End Sub

    Private Sub livSettingsApplet_Click(sender As Object, e As EventArgs) Handles livSettingsApplet.Click

        ListViewClickReturnValue(livSettingsApplet)
    End Sub
End Class
