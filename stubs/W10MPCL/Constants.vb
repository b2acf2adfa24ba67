' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Constants: path pieces and command words, shell-folder class IDs, and the names the forms read unqualified.
Namespace W10MPCL

    ''' <summary>Path pieces, file names and command words, each holding what its name spells.</summary>
    Public Class PublicEnum
        Public Enum EnumActionType
            Administrator
            TaskManagercmd
            TaskManagercmd2
        End Enum

        Public Enum EnumBootArg
            ShowWindowsApps
        End Enum

        Public Const exe As String = ".exe"
        Public Const RunDLL As String = "\rundll32.exe"
        Public Const REGPathEmpty As String = ""
        Public Const regShell32 As String = "\shell32.dll"
        Public Const REGshell32_ As String = "\shell32"
        Public Const shell32 As String = "shell32"
        Public Const cmdText_exe As String = "\cmd.exe"
        Public Const CmdControl As String = "control"
        Public Const REGkeyDelete As String = "Delete"
        Public Const REGPathControlPanel As String = "\control.exe"
        Public Const REGPathControlPanelWIFIConnection As String = "ControlPanel\WIFIConnection"
        Public Const REGPathSystem As String = "System"
        Public Const REGkeySystem As String = "\System"
        Public Const REGkeySystem32 As String = "\System32"
        Public Const REGDashBoardWeatherDLL As String = "\DashBoardWeather.dll"
        Public Const REGPathExplorerD As String = "\explorer.exe"
        Public Const RegExplorer As String = "\explorer.exe"
        Public Const REGkeyExplorer As String = "\explorer"
        Public Const REGExplorerPowerOptions As String = "PowerOptions"
        Public Const REGkeyDiskDefragmenter_DiskDefragmenter As String = "DiskDefragmenter"
        Public Const REGDevicePairing As String = "\DevicePairingWizard.exe"
        Public Const REGUserName_Network_Workgroup_Join_joinVep As String = "Network\Workgroup\Join"
        Public Const REGAppsFolderGodMode As String = "\GodMode"
        Public Const REGPathProgramFiles As String = "\Program Files\"
        Public Const REGkeyMicrosoft As String = "Microsoft\"
        Public Const calculator As String = "calculator"
        Public Const Word As String = "Word"
        Public Const ITracing As String = "ITracing"

        ''' <summary>The calling program's assembly name.</summary>
        Public Shared ReadOnly Property appName As String
            Get
                Return SoftwareInfo.ProgramAssembly().GetName().Name
            End Get
        End Property
    End Class

    ''' <summary>Class IDs of Windows shell folders.</summary>
    Public Class SystemClassID
        Public Const ThisPC As String = "{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
        Public Const RecycleBin As String = "{645FF040-5081-101B-9F08-00AA002F954E}"
        Public Const Network As String = "{F02C1A0D-BE21-4350-88B0-7367FC96EF3C}"
        Public Const ControlPanel As String = "{21EC2020-3AEA-1069-A2DD-08002B30309D}"
        Public Const ControlPanelCategories As String = "{26EE0668-A00A-44D7-9371-BEB064C98683}"
        Public Const AllTasks As String = "{ED7BA470-8E54-465E-825C-99712043E01C}"
        Public Const Documents As String = "{450D8FBA-AD25-11D0-98A8-0800361B1103}"
        Public Const Libraries As String = "{031E4825-7B94-4DC3-B131-E946B44C8DD5}"
        Public Const ScannersAndCameras As String = "{E211B736-43FD-11D1-9EFB-0000F8757FCD}"
        Public Const Printers As String = "{2227A280-3AEA-1069-A2DE-08002B30309D}"
        Public Const NetworkConnections As String = "{7007ACC7-3202-11D1-AAD2-00805FC1270E}"
        Public Const AdministrativeTools As String = "{D20EA4E1-3957-11D2-A40B-0C5020524153}"
        Public Const System As String = "{BB06C0E4-D293-4F75-8A90-CB05B6477EEE}"
        Public Const CredentialManager As String = "{1206F5F1-0569-412C-8FEC-3204630DFB70}"
        Public Const UserAccounts As String = "{60632754-C523-4B62-B45C-4172DA012619}"
    End Class

    ''' <summary>Names the classes from other versions use.</summary>
    Public Class ClassID
        Public Const BrowsersClass As String = "BrowsersClass"
        Public Const CalendarsClass As String = "CalendarsClass"
        Public Const ClocksClass As String = "ClocksClass"
        Public Const ReminderClass As String = "ReminderClass"
        Public Const RemoteDesktopClass As String = "RemoteDesktopClass"
        Public Const OfflineFilesClass As String = "OfflineFilesClass"
        Public Const ScannersCamerasClass As String = "ScannersCamerasClass"
        Public Const SoundRecorderClass As String = "SoundRecorderClass"
        Public Const SysMonClass As String = "SysMonClass"
        Public Const UserAccountControlSettingsClass As String = "UserAccountControlSettingsClass"
        Public Const Language As String = "Language"
    End Class

    Public Module PublicConstants
        ''' <summary>The HKEY_CLASSES_ROOT key whose Shell verbs make the desktop's context menu.</summary>
        Public Const ShellCM_SubKey As String = "DesktopBackground"
        ''' <summary>The marks around a command handed to the Administrator launcher.</summary>
        Public Const ListViewDoubleClick_Argument1 As String = """"
        Public Const ListViewDoubleClick_Argument2 As String = """"

        Public Const CLSID_Folder As String = "Folder"
        Public Const CLSID_inifile As String = "inifile"
        Public Const CLSID_txtfile As String = "txtfile"
        Public Const CLSID_CredentialManager As String = SystemClassID.CredentialManager
        Public Const CLSID_FolderOptions As String = "{6DFD7C5C-2451-11D3-A299-00C04F8EF6AF}"
        Public Const CLSID_Internetoptions As String = "{A3DD4F92-658A-410F-84FD-6FBBBEF2FFFE}"
        Public Const CLSID_NetConnection As String = SystemClassID.NetworkConnections
        Public Const CLSID_SecurityAndMaintenance As String = "{BB64F8A7-BEE7-4E1A-AB8D-7D8273F7FDB6}"
        Public Const CLSID_System As String = SystemClassID.System
        Public Const CLSID_UserAccount As String = SystemClassID.UserAccounts
        Public Const ClsStr As String = "Backup and Restore"
        Public Const ImeCommand As String = "imepad.exe"
    End Module

End Namespace
