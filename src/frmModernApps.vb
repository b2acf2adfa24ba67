' Shows built-in packaged Windows apps as entries in the livModernApps list view, with large and
' small icon image lists. On load, the form sizes its fonts, scales both image lists for DPI and
' attaches the main form's context menu. It then adds entries through Module_GetItem.GetItem. A
' few entries use fixed package folder names. Most come from GetAppPackageInfo, which searches the
' AppX repository in the registry for an application with a matching name. Double-clicks go to
' Module_GetItem, and selection changes go to the main form, so objFrmMain must be assigned before
' the form is shown.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports W10MPCL

Public Class frmModernApps

    ''' <summary>
    ''' Shared across all instances of this form. Load, the selection handler and the context menu
    ''' setup all call into it, so a Nothing value here raises NullReferenceException at the first
    ''' use.
    ''' </summary>
    Public Shared objFrmMain As frmMain

    Private Sub frmModernApps_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        W10MPCL.FormSetting.SetFormAllControlsFontSize(Me)

        ' Runs before any GetItem call adds icons, so entries are added after the image lists
        ' already have their final, DPI-scaled size.
        SetDPIScale()

        ' Attached before the list is filled, so the menu is ready for the entries added below.
        objFrmMain.CreateContextMenu(livModernApps)
        ' The first three entries use fixed folder names under SystemApps and literal
        ' descriptions. They are added without a registry lookup, so they appear whether or not
        ' the repository search would find them.
        Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", "Microsoft.Windows.ShellExperienceHost_cw5n1h2txyewy", livModernApps, ilModernApps, ilModernAppsSmall, "Shell Experience Host", "Provides common dialog boxes for Windows Apps.", False, Application.StartupPath & "\modern_app.png", 24)
        Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", "Microsoft.Windows.StartMenuExperienceHost_cw5n1h2txyewy", livModernApps, ilModernApps, ilModernAppsSmall, "Start", "Start Menu And Apps List.", False, Application.StartupPath & "\modern_app.png", 23)
        Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", "Microsoft.Windows.Cortana_cw5n1h2txyewy", livModernApps, ilModernApps, ilModernAppsSmall, "Cortana", "Home of Cortana, the AI powered personal assistant.", False, Application.StartupPath & "\modern_app.png", 22)
        ' An empty dictionary means no application matched or the registry could not be read, and
        ' the entry is then skipped. On a match, the resolved DisplayName goes where the fixed
        ' calls pass a folder name, and AppID goes where they pass a description.
        Dim dictionary As Dictionary(Of String, String) = GetAppPackageInfo("PhotoViewer")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Photo Viewer", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 21)
        End If
        dictionary = GetAppPackageInfo("Camera")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Camera", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 12)
        End If
        dictionary = GetAppPackageInfo("People")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "People", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 3)
        End If
        dictionary = GetAppPackageInfo("Clock")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Clock", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 4)
        End If
        dictionary = GetAppPackageInfo("Alarms")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Alarms & Clock", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 6)
        End If
        dictionary = GetAppPackageInfo("Feedback")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Feedback Hub", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 11)
        End If
        dictionary = GetAppPackageInfo("Mail")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Email and Accounts", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 18)
        End If
        dictionary = GetAppPackageInfo("ParentalControls")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Parental Controls", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 27)
        End If
        dictionary = GetAppPackageInfo("StorePurchaseApp")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Add Payment Method", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 14)
        End If
        dictionary = GetAppPackageInfo("WinAppActivationHelper")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Store App Activation Helper", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 28)
        End If
        dictionary = GetAppPackageInfo("ShellExperienceHost")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Shell Experience Host", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 19)
        End If
        dictionary = GetAppPackageInfo("NahimicNahimicMSI")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "NahimicMSI", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 20)
        End If
        dictionary = GetAppPackageInfo("Skype")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Skype", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 1)
        End If
        dictionary = GetAppPackageInfo("GetStarted")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Tips", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 7)
        End If
        dictionary = GetAppPackageInfo("DesktopAppInstaller")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "DesktopAppInstaller", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 26)
        End If
        dictionary = GetAppPackageInfo("System.WebApp")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "System.WebApp", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 8)
        End If
        dictionary = GetAppPackageInfo("search")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Windows Search", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 13)
        End If
        dictionary = GetAppPackageInfo("NahimicAPIServices")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Nahimic API Services", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 15)
        End If
        dictionary = GetAppPackageInfo("UI")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Bubbles", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 5)
        End If
        dictionary = GetAppPackageInfo("WindowsAlarms")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Alarms & Clock", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 10)
        End If
        dictionary = GetAppPackageInfo("Microsoft3DViewer")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Mixed Reality Portal", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 17)
        End If
        dictionary = GetAppPackageInfo("ZuneMusic")
        If dictionary.Count > 0 Then
            Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", dictionary("DisplayName"), livModernApps, ilModernApps, ilModernAppsSmall, "Movies & TV", dictionary("AppID"), False, Application.StartupPath & "\modern_app.png", 25)
        End If
        ' Added without a lookup and with an empty description, so this entry does not depend on
        ' the repository search.
        Module_GetItem.GetItem(Module_GetItem.WindowsDirectory & "\SystemApps", "Windows.Immersive.Control.Panel.ModernApp_cw5n1h2txyewy", livModernApps, ilModernApps, ilModernAppsSmall, "Modern App Control Panel", "", False, Application.StartupPath & "\modern_app.png", 15)
    End Sub
    ''' <summary>
    ''' Walks every package key under the AppX repository, then each key under that package's
    ''' Applications subkey. It compares the Capabilities\ApplicationName value with AppName,
    ''' ignoring case: "camera" matches a stored "Camera". The first match returns a dictionary
    ''' holding exactly the keys DisplayName and AppID. If nothing matches, the result is empty and
    ''' callers must test Count.
    ''' </summary>
    Private Function GetAppPackageInfo(AppName As String) As Dictionary(Of String, String)
        Dim dictionary As New Dictionary(Of String, String)
        Try
            ' If this key cannot be opened, the loop below throws and the outer Catch turns that
            ' into an empty result.
            Dim repositoryKey As RegistryKey = Registry.ClassesRoot.OpenSubKey("Local Settings\Software\Microsoft\Windows\CurrentVersion\AppModel\Repository\AppX")
            For Each packageKeyName As String In repositoryKey.GetSubKeyNames()
                ' Failures are caught per package. A package with no Applications or Capabilities
                ' subkey throws here, and the search moves on to the next package. The rest of
                ' that package's applications are skipped.
                Try
                    Dim applicationsKey As RegistryKey = repositoryKey.OpenSubKey(packageKeyName & "\Applications")
                    Dim applicationKey As RegistryKey
                    For Each applicationKeyName As String In applicationsKey.GetSubKeyNames()
                        applicationKey = applicationsKey.OpenSubKey(applicationKeyName)
                        ' A missing ApplicationName value reads as the default "", which the next
                        ' test skips.
                        Dim applicationName As String = applicationKey.OpenSubKey("Capabilities").GetValue("ApplicationName", "")
                        If Not applicationName = "" Then
                            If applicationName.ToLower = AppName.ToLower Then
                                Dim displayName As String = applicationKey.GetValue("DisplayName")
                                Dim appId As String = applicationKey.GetValue("AppID")
                                ' Values that begin with "@{" are indirect resource references,
                                ' not display text, so they are resolved to text before being
                                ' returned. Values without that prefix are used as stored.
                                If displayName.StartsWith("@{") Then
                                    displayName = GetResourceStringFromFile.GetResourceFromIndirectString(displayName)
                                End If
                                If appId.StartsWith("@{") Then
                                    appId = GetResourceStringFromFile.GetResourceFromIndirectString(appId)
                                End If
                                ' Add cannot hit a duplicate key here, because the dictionary is
                                ' new on each call and the function returns right after these two
                                ' adds.
                                dictionary.Add("DisplayName", displayName)
                                dictionary.Add("AppID", appId)
                                Return dictionary
                            End If
                        End If
                    Next
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
        ' Reached only when no application matched or the repository key could not be read, so the
        ' dictionary is empty.
        Return dictionary
    End Function
    ''' <summary>
    ''' Multiplies both image lists' width and height by the current DPI ratio. With a ratio of 1.5,
    ''' a 32 by 32 size becomes 48 by 48. Each call scales the current size again, so this must run
    ''' once per form instance.
    ''' </summary>
    Private Sub SetDPIScale()
        Dim currentDPIRatio = DPI.GetDPIScale
        ilModernApps.ImageSize = New System.Drawing.Size(ilModernApps.ImageSize.Width * currentDPIRatio, ilModernApps.ImageSize.Height * currentDPIRatio)
        ilModernAppsSmall.ImageSize = New System.Drawing.Size(ilModernAppsSmall.ImageSize.Width * currentDPIRatio, ilModernAppsSmall.ImageSize.Height * currentDPIRatio)
    End Sub

    Private Sub ListView_DoubleClick(sender As Object, e As EventArgs) Handles livModernApps.DoubleClick

        ' The wait cursor is set and DoEvents is called first, so the cursor change is painted
        ' before the possibly slow double-click action holds the UI thread.
        W10MPCL.FormSetting.WaitCursor(True, Me, Nothing)
        System.Windows.Forms.Application.DoEvents()

        ' Module_GetItem decides what to do from the sender list view and its selected entry.
        Module_GetItem.ListViewDoubleClick(sender)

        ' Restores the normal cursor once the double-click action returns.
        W10MPCL.FormSetting.WaitCursor(False, Me, Nothing)

    End Sub

    ''' <summary>
    ''' Public and tied to the list's SelectedIndexChanged event. The main form sets its buttons'
    ''' state from this list view each time the selection changes, including when it becomes empty.
    ''' </summary>
    Public Sub livModernApps_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livModernApps.SelectedIndexChanged
        objFrmMain.SetButtonStatus(livModernApps)
    End Sub

End Class
