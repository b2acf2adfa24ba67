' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Known folders: the FOLDERID values of the folders Environment.GetFolderPath resolves, their paths, and their
' definitions from HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\FolderDescriptions.
Namespace W10MPCL

    Public Class KnownFolderIdentifier
        Public Shared ReadOnly Desktop As New Guid("B4BFCC3A-DB2C-424C-B029-7FE99A87C641")
        Public Shared ReadOnly Documents As New Guid("FDD39AD0-238F-46AF-ADB4-6C85480369C7")
        Public Shared ReadOnly Music As New Guid("4BD8D571-6D19-48D3-BE97-422220080E43")
        Public Shared ReadOnly Pictures As New Guid("33E28130-4E1E-4676-835A-98395C3BC3BB")
        Public Shared ReadOnly Videos As New Guid("18989B1D-99B5-455B-841C-AB7C74E4DDFC")
        Public Shared ReadOnly Favorites As New Guid("1777F761-68AD-4D8A-87BD-30B759FA33DD")
        Public Shared ReadOnly Profile As New Guid("5E6C858F-0E22-4760-9AFE-EA3317B67173")
        Public Shared ReadOnly RoamingAppData As New Guid("3EB685DB-65F9-4CF6-A03A-E3EF65729F3D")
        Public Shared ReadOnly LocalAppData As New Guid("F1B32785-6FBA-4FCF-9D55-7B8E7F157091")
        Public Shared ReadOnly ProgramData As New Guid("62AB5D82-FDC1-4DC3-A9DD-070D1D495D97")
        Public Shared ReadOnly Templates As New Guid("A63293E8-664E-48DB-A079-DF759E0509F7")
        Public Shared ReadOnly Fonts As New Guid("FD228CB7-AE11-4AE3-864C-16F3910AB8FE")
        Public Shared ReadOnly StartMenu As New Guid("625B53C3-AB48-4EC1-BA1F-A1EF4146FC19")
        Public Shared ReadOnly Programs As New Guid("A77F5D77-2E2B-44C3-A6A2-ABA601054A51")
        Public Shared ReadOnly Startup As New Guid("B97D20BB-F46A-4C97-BA10-5E3608430854")
        Public Shared ReadOnly Recent As New Guid("AE50C081-EBD2-438A-8655-8A092E34987A")
        Public Shared ReadOnly SendTo As New Guid("8983036C-27C0-404B-8F08-102D10DCFD74")
        Public Shared ReadOnly InternetCache As New Guid("352481E8-33BE-4251-BA85-6007CAEDCF9D")
        Public Shared ReadOnly Cookies As New Guid("2B0F765D-C0E9-4171-908E-08A611B84FF6")
        Public Shared ReadOnly History As New Guid("D9DC8A3B-B784-432E-A781-5A1130A75963")
        Public Shared ReadOnly PublicDesktop As New Guid("C4AA340D-F20F-4863-AFEF-F87EF2E6BA25")
        Public Shared ReadOnly PublicDocuments As New Guid("ED4824AF-DCE4-45A8-81E2-FC7965083634")
        Public Shared ReadOnly CommonStartMenu As New Guid("A4115719-D62E-491D-AA7C-E74B8BE3B067")
        Public Shared ReadOnly CommonPrograms As New Guid("0139D44E-6AFE-49F2-8690-3DAFCAE6FFB8")
        Public Shared ReadOnly CommonStartup As New Guid("82A5EA35-D9CD-47C5-9629-E15D2F714E6E")
        Public Shared ReadOnly CommonTemplates As New Guid("B94237E7-57AC-4347-9151-B08C6C32D1F7")
        Public Shared ReadOnly AdminTools As New Guid("724EF170-A42D-4FEF-9F26-B60E846FBA4F")
        Public Shared ReadOnly ProgramFiles As New Guid("905E63B6-C1BF-494E-B29C-65B732D3D21A")
        Public Shared ReadOnly ProgramFilesCommon As New Guid("F7F1ED05-9F6D-47A2-AAAE-29D317C6F066")
        Public Shared ReadOnly Windows As New Guid("F38BF404-1D43-42F2-9305-67DE0B28FC23")
        Public Shared ReadOnly System As New Guid("1AC14E77-02E7-4E5D-B744-2EB1AE5198B7")
        Public Shared ReadOnly CDBurning As New Guid("9E52AB10-F80D-49DF-ACB8-4330F5687855")
        Public Shared ReadOnly NetHood As New Guid("C5ABBF53-E17F-4121-8900-86626FC2C973")
        Public Shared ReadOnly PrintHood As New Guid("9274BD8D-CFD1-41C3-B35E-B13F55A758F4")
    End Class

    Public Class KnownFolderManager
        Private Shared ReadOnly Folders As New Dictionary(Of Guid, Environment.SpecialFolder) From {
            {KnownFolderIdentifier.Desktop, Environment.SpecialFolder.DesktopDirectory},
            {KnownFolderIdentifier.Documents, Environment.SpecialFolder.MyDocuments},
            {KnownFolderIdentifier.Music, Environment.SpecialFolder.MyMusic},
            {KnownFolderIdentifier.Pictures, Environment.SpecialFolder.MyPictures},
            {KnownFolderIdentifier.Videos, Environment.SpecialFolder.MyVideos},
            {KnownFolderIdentifier.Favorites, Environment.SpecialFolder.Favorites},
            {KnownFolderIdentifier.Profile, Environment.SpecialFolder.UserProfile},
            {KnownFolderIdentifier.RoamingAppData, Environment.SpecialFolder.ApplicationData},
            {KnownFolderIdentifier.LocalAppData, Environment.SpecialFolder.LocalApplicationData},
            {KnownFolderIdentifier.ProgramData, Environment.SpecialFolder.CommonApplicationData},
            {KnownFolderIdentifier.Templates, Environment.SpecialFolder.Templates},
            {KnownFolderIdentifier.Fonts, Environment.SpecialFolder.Fonts},
            {KnownFolderIdentifier.StartMenu, Environment.SpecialFolder.StartMenu},
            {KnownFolderIdentifier.Programs, Environment.SpecialFolder.Programs},
            {KnownFolderIdentifier.Startup, Environment.SpecialFolder.Startup},
            {KnownFolderIdentifier.Recent, Environment.SpecialFolder.Recent},
            {KnownFolderIdentifier.SendTo, Environment.SpecialFolder.SendTo},
            {KnownFolderIdentifier.InternetCache, Environment.SpecialFolder.InternetCache},
            {KnownFolderIdentifier.Cookies, Environment.SpecialFolder.Cookies},
            {KnownFolderIdentifier.History, Environment.SpecialFolder.History},
            {KnownFolderIdentifier.PublicDesktop, Environment.SpecialFolder.CommonDesktopDirectory},
            {KnownFolderIdentifier.PublicDocuments, Environment.SpecialFolder.CommonDocuments},
            {KnownFolderIdentifier.CommonStartMenu, Environment.SpecialFolder.CommonStartMenu},
            {KnownFolderIdentifier.CommonPrograms, Environment.SpecialFolder.CommonPrograms},
            {KnownFolderIdentifier.CommonStartup, Environment.SpecialFolder.CommonStartup},
            {KnownFolderIdentifier.CommonTemplates, Environment.SpecialFolder.CommonTemplates},
            {KnownFolderIdentifier.AdminTools, Environment.SpecialFolder.AdminTools},
            {KnownFolderIdentifier.ProgramFiles, Environment.SpecialFolder.ProgramFiles},
            {KnownFolderIdentifier.ProgramFilesCommon, Environment.SpecialFolder.CommonProgramFiles},
            {KnownFolderIdentifier.Windows, Environment.SpecialFolder.Windows},
            {KnownFolderIdentifier.System, Environment.SpecialFolder.System},
            {KnownFolderIdentifier.CDBurning, Environment.SpecialFolder.CDBurning},
            {KnownFolderIdentifier.NetHood, Environment.SpecialFolder.NetworkShortcuts},
            {KnownFolderIdentifier.PrintHood, Environment.SpecialFolder.PrinterShortcuts}}

        ''' <summary>Nothing for an id that is not in the table.</summary>
        Public Shared Function GetKnownFolder(id As Guid) As KnownFolder
            Return If(Folders.ContainsKey(id), New KnownFolder(id, Folders(id)), Nothing)
        End Function
    End Class

    Public Class KnownFolder
        Private ReadOnly id As Guid, folder As Environment.SpecialFolder

        Friend Sub New(id As Guid, folder As Environment.SpecialFolder)
            Me.id = id
            Me.folder = folder
        End Sub

        Public Shared ReadOnly Property Folder_UserTemp As String
            Get
                Return IO.Path.GetTempPath().TrimEnd(IO.Path.DirectorySeparatorChar, "\"c)
            End Get
        End Property

        ''' <summary>The folder's path; "" where this system has none.</summary>
        Public ReadOnly Property Path As String
            Get
                Return Environment.GetFolderPath(folder)
            End Get
        End Property

        ''' <summary>The values of FolderDescriptions\{id}: Name, LocalizedName (through GetResourceFromIndirectString), InfoTip, Icon.</summary>
        Public Function GetDefinition() As KnownFolderDefinition
            Dim k = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\FolderDescriptions\" & id.ToString("B").ToUpperInvariant()
            Dim value = Function(name As String) CStr(If(Registry.GetValue(k, name, ""), ""))
            Return New KnownFolderDefinition With {
                .Name = value("Name"),
                .FriendlyLocalizedName = GetResourceStringFromFile.GetResourceFromIndirectString(value("LocalizedName")),
                .Tooltip = value("InfoTip"),
                .IconResource = value("Icon")}
        End Function
    End Class

    Public Class KnownFolderDefinition
        Public Property Name As String
        Public Property FriendlyLocalizedName As String
        Public Property Tooltip As String
        Public Property IconResource As String
    End Class

End Namespace
