' Fills a list view with Windows control-panel style entries that are found in the registry's
' MrtCache, and forwards list events to shared helpers and to the main form. On load, the form
' scales its fonts and image sizes for DPI. It then looks up a fixed list of app IDs through
' GetAppPackageInfo and adds a row only for IDs that resolve to a display name and info tip.
' Double-click, click and selection changes are passed on to Module_Public helpers and to
' o_frmMain. The shared o_frmMain reference must be assigned before the form loads, because both
' the load handler and the selection handler use it.
Imports W10MPCL
Imports W10MPCL.FormSetting
Imports W10MPCL.DPI
Imports WindowsUtilities.Module_Public

Imports Microsoft.Win32


Public Class frmWindowsApps
    ''' <summary>
    ''' Shared, so every instance of this form uses the same main-form reference. If it is still
    ''' Nothing when Load runs, the CreateContextMenu call throws a NullReferenceException.
    ''' </summary>
    Public Shared o_frmMain As frmMain
    Private Sub frmWindowsApps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Runs before any row is written, so the image lists already have their final sizes before
        ' images are added. In WinForms, changing an ImageList's ImageSize discards the images it
        ' already holds.
        SetDPIScale()
        o_frmMain.CreateContextMenu(livWindowsApp)

        ' Suspends repainting of the list view while the rows below are added. The matching
        ' EndUpdate call at the end of the handler redraws the list once.
        livWindowsApp.BeginUpdate()

        ' GetAppPackageInfo returns an empty dictionary when the ID is not found. Both keys are
        ' added together, so reading "DisplayName" and "InfoTip" is only valid inside the Count >
        ' 0 check. The same lookup-then-write pattern repeats for each ID below.
        Dim result As Dictionary(Of String, String) = GetAppPackageInfo("AccountsControl")
        If result.Count > 0 Then
            ' The integer argument counts up from 0 to 21 in call order and is fixed per entry. An
            ' ID that is not found leaves a gap in that sequence instead of shifting the later
            ' numbers.
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "AccountsControl", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 0, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        ' Each call returns a new dictionary, so reassigning result carries nothing over from the
        ' previous lookup.
        result = GetAppPackageInfo("App_AppLocker")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "App_AppLocker", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 1, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("App_AppMon")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "App_AppMon", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 2, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.AccountsControl")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.AccountsControl", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 3, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.AppLocker")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.AppLocker", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 4, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.BitLockerDriveEncryption")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.BitLockerDriveEncryption", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 5, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.CredentialManager")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.CredentialManager", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 6, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.DateAndTime")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.DateAndTime", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 7, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.DeviceManager")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.DeviceManager", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 8, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.DevicesAndPrinters")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.DevicesAndPrinters", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 9, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.LunchTimeSettings")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.LunchTimeSettings", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 10, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.PowerOptions")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.PowerOptions", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 11, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.ProgramsAndFeatures")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.ProgramsAndFeatures", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 12, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.Protection")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.Protection", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 13, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.RegionAndLanguage")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.RegionAndLanguage", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 14, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.UserAccounts")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.UserAccounts", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 15, ilWindowsAppLarge, ilWindowsAppSmall)
        End If


        result = GetAppPackageInfo("Microsoft.WindowsDefender")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.WindowsDefender", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 16, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.WindowsFirewall")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.WindowsFirewall", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 17, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Microsoft.WindowsUpdate")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Microsoft.WindowsUpdate", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 18, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("System.SpeechRecognition")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "System.SpeechRecognition", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 19, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Windows.Devices.Pointer.PenSettings")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Windows.Devices.Pointer.PenSettings", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 20, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        result = GetAppPackageInfo("Windows.IndexingOptions")
        If result.Count > 0 Then
            WriteListView(livWindowsApp, result("DisplayName"), windowsDirectory & "\system32\control.exe", "Windows.IndexingOptions", result("InfoTip"), Application.StartupPath & "\Data\Logos\Win10推薦 Slice.ico", 21, ilWindowsAppLarge, ilWindowsAppSmall)
        End If

        ' Resumes painting after all lookups, so every found entry appears in one redraw.
        livWindowsApp.EndUpdate()

    End Sub

#Region "Function - GetAppPackageInfo"
    ''' <summary>
    ''' Walks HKCR\Local Settings\MrtCache, then each root's PackageMoniker subkey, then each
    ''' package subkey's Application subkey, comparing its AppUserModelID to AppName. The comparison
    ''' ignores case: "microsoft.poweroptions" matches a stored "Microsoft.PowerOptions" because
    ''' both sides are lowercased. The first match returns at once, so any later duplicates are
    ''' never read.
    ''' </summary>
    Private Function GetAppPackageInfo(ByVal AppName As String) As Dictionary(Of String, String)
        Dim info As New Dictionary(Of String, String)
        ' OpenSubKey returns Nothing when the key does not exist; in that case the whole scan is
        ' skipped and an empty dictionary is returned. The same null check guards each nested
        ' OpenSubKey call below.
        Dim regKeyMrtCache As RegistryKey = Registry.ClassesRoot.OpenSubKey("Local Settings\MrtCache")
        If regKeyMrtCache IsNot Nothing Then
            For Each s_RootKeyName As String In regKeyMrtCache.GetSubKeyNames()
                Dim regKeyEachRoot As RegistryKey = regKeyMrtCache.OpenSubKey(s_RootKeyName & "\PackageMoniker")
                If regKeyEachRoot IsNot Nothing Then
                    For Each s_eachKeyName As String In regKeyEachRoot.GetSubKeyNames()
                        Dim regKeyEach As RegistryKey = regKeyEachRoot.OpenSubKey(s_eachKeyName)
                        If regKeyEach IsNot Nothing Then
                            Dim regKeyEachApp As RegistryKey = regKeyEach.OpenSubKey("Application")
                            If regKeyEachApp IsNot Nothing Then
                                ' A missing AppUserModelID value defaults to "", and the <> ""
                                ' test skips such keys before comparing.
                                Dim strAppUserModelID As String = regKeyEachApp.GetValue("AppUserModelID", "")
                                ' ToLower uses the current culture's casing rules on both strings.
                                If strAppUserModelID <> "" AndAlso strAppUserModelID.ToLower = AppName.ToLower Then
                                    ' DisplayName and InfoTip are read from the package subkey
                                    ' itself, not from its Application subkey where the ID was
                                    ' found. Either value defaults to "" when absent.
                                    Dim strDisplayName As String = regKeyEach.GetValue("DisplayName", "")
                                    Dim strInfoTip As String = regKeyEach.GetValue("InfoTip", "")
                                    ' A value starting with "@" follows the Windows
                                    ' indirect-string form and is resolved to text through
                                    ' GetResourceFromIndirectString. Any other value is used as
                                    ' stored.
                                    If strDisplayName.StartsWith("@") Then strDisplayName = GetResourceStringFromFile.GetResourceFromIndirectString(strDisplayName)
                                    If strInfoTip.StartsWith("@") Then strInfoTip = GetResourceStringFromFile.GetResourceFromIndirectString(strInfoTip)
                                    ' The dictionary is new for this call and is returned right
                                    ' after these two Adds, so no duplicate-key exception can
                                    ' arise.
                                    info.Add("DisplayName", strDisplayName)
                                    info.Add("InfoTip", strInfoTip)
                                    Return info
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If
        ' Reached when the root key is missing or no ID matched, giving the empty dictionary that
        ' the load handler checks with Count.
        Return info
    End Function
#End Region

#Region "Sub - SetFormControlSize -設定表單控制項尺寸DPI變更大小功能"
    ''' <summary>
    ''' Applies the shared font-size setting to all controls, then multiplies both image-list sizes
    ''' by the DPI factor. For example, a 32x32 image size with a scale of 1.5 becomes 48x48. The
    ''' Single products are converted to Integer when the Size is built, so fractional results are
    ''' rounded.
    ''' </summary>
    Private Sub SetDPIScale()
        Call FormSetting.SetFormAllControlsFontSize(Me)
        Dim dScale As Single = GetDPIScale()
        ' Width and height are scaled from the current ImageSize. Calling this method a second
        ' time would therefore scale an already scaled size again.
        ilWindowsAppLarge.ImageSize = New Size(ilWindowsAppLarge.ImageSize.Width * dScale, ilWindowsAppLarge.ImageSize.Height * dScale)
        ilWindowsAppSmall.ImageSize = New Size(ilWindowsAppSmall.ImageSize.Width * dScale, ilWindowsAppSmall.ImageSize.Height * dScale)
    End Sub
#End Region

    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles livWindowsApp.DoubleClick
        ' The wait cursor is set first, and DoEvents lets it paint before the possibly slow
        ' double-click action runs. The cursor is restored after that call returns.
        WaitCursor(True, Me)
        Application.DoEvents()
        Call Module_Public.ListViewDoubleClick(sender)
        WaitCursor(False, Me)
    End Sub

    ''' <summary>
    ''' Public, so it can be called from outside the form as well as by the event. It keeps the main
    ''' form's button states in step with the current selection.
    ''' </summary>
    Public Sub livWindowsApp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livWindowsApp.SelectedIndexChanged
        o_frmMain.SetButtonStatus(livWindowsApp)
    End Sub

    Private Sub livWindowsApp_Click(sender As Object, e As EventArgs) Handles livWindowsApp.Click
        ' Every click hands the list view itself to the shared helper, whatever item was clicked.
        Call ListViewClickReturnValue(livWindowsApp)
    End Sub
End Class
