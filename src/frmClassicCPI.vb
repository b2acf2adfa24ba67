' Builds the list of classic Control Panel entries. On load it scales both image lists to the DPI
' factor and attaches the main form's context menu. It then scans the settings folder for XML
' files matching two name patterns and adds one entry per file through GetItem. Each file's
' ResourceName is resolved as an indirect string, and its Icon_Path is split into a file and an
' index. Files whose name resolves to empty are skipped. Files with no icon fall back to
' shell32.dll with index -2.
Imports System.IO

Public Class frmClassicCPI
    ''' <summary>
    ''' Shared across all instances and must be assigned before the form loads, because Load calls
    ''' CreateContextMenu on it.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    Private Sub frmClassicCPI_Load(sender As Object, e As EventArgs) Handles Me.Load
        W10MPCL.FormSetting.SetFormAllControlsFontSize(Me)
        ' Scaling runs before any entry is added, so the image lists already have their final size
        ' when GetItem fills them.
        SetDPIScale()

        objFrmMain.CreateContextMenu(livClassicCPI)

        ' Repainting is held off while the loop adds entries and resumes at EndUpdate.
        livClassicCPI.BeginUpdate()
        Dim clsid_DirArray As New ArrayList(New String() {"CLSID_ProgramsAndFeatures_CplExt*.xml", "CLSID_RecoveryPanel_CplExt*.xml"})
        For Each cf As String In clsid_DirArray
            Dim NSfile() As String = Directory.GetFiles(W10MPCL.ModernApps.SettingsFolderPath, cf)
            For Each xmlFile In NSfile
                Try
                    Dim IconFile As String = ""
                    Dim IconIndex As String = ""

                    Dim ResourceName As String = W10MPCL.GetResourceStringFromFile.GetResourceFromIndirectString(W10MPCL.MyClsAccessXML.ReadNodeValueByXMLnsURL(xmlFile, "w10ms", "ResourceName"))
                    Dim Icon_Path As String = W10MPCL.MyClsAccessXML.ReadNodeValueByXMLnsURL(xmlFile, "w10ms", "Icon_Path")
                    If Icon_Path <> "" Then
                        ' Icon_Path is read as "file,index", e.g. "imageres.dll,-27" gives
                        ' IconFile "imageres.dll" and IconIndex "-27". A value without a comma
                        ' throws here, and the empty Catch then skips that file.
                        IconFile = Icon_Path.Split(","c)(0)
                        IconIndex = Icon_Path.Split(","c)(1)
                    End If

                    If ResourceName <> "" Then
                        If IconFile <> "" AndAlso IconIndex <> "" Then
                            Call GetItem(WindowsDirectory & "\Control.exe", ResourceName, livClassicCPI, ilClassicCPI, ilClassicCPISmall, xmlFile, "", False, IconFile, IconIndex)
                        Else
                            Call GetItem(WindowsDirectory & "\Control.exe", ResourceName, livClassicCPI, ilClassicCPI, ilClassicCPISmall, xmlFile, "", False, SystemDirectory & "\shell32.dll", "-2")
                        End If
                    End If
                Catch ex As Exception

                End Try
            Next
        Next
        livClassicCPI.EndUpdate()
    End Sub

    Private Sub SetDPIScale()
        Dim ScaleFactor As Single = W10MPCL.DPI.GetDPIScale()
        ' CInt rounds the scaled size, e.g. 32x32 at factor 1.25 becomes 40x40.
        ilClassicCPI.ImageSize = New Size(CInt(ilClassicCPI.ImageSize.Width * ScaleFactor), CInt(ilClassicCPI.ImageSize.Height * ScaleFactor))
        ilClassicCPISmall.ImageSize = New Size(CInt(ilClassicCPISmall.ImageSize.Width * ScaleFactor), CInt(ilClassicCPISmall.ImageSize.Height * ScaleFactor))
    End Sub


    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livClassicCPI.DoubleClick
        ' DoEvents lets the wait cursor paint before the possibly slow launch in
        ' ListViewDoubleClick.
        Call W10MPCL.FormSetting.WaitCursor(True, Me, Nothing)
        Application.DoEvents()
        Call Module_GetItem.ListViewDoubleClick(CType(sender, ListView))
        Call W10MPCL.FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Public Sub livClassicCPI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livClassicCPI.SelectedIndexChanged
        objFrmMain.SetButtonStatus(livClassicCPI)
    End Sub
End Class
