' Builds the display labels for tool categories. Each label starts as Brazilian Portuguese text.
' When the current language is anything else, most labels are replaced with text read from Windows
' system files or from the program's own language table. All of this happens in the constructor,
' so an instance reflects the language that was current when it was created.
Imports W10MPCL.GetResourceStringFromFile
Imports System.IO
Imports W10MPCL

Public Class TranslationStrings
    ''' <summary>
    ''' Public, writable fields that are filled only by the constructor; callers read them directly
    ''' as label text.
    ''' </summary>
    Public SystemTools, FileSystem, SecurityMaintenance, NetworkInternet, HardwareSound, Personalization As String
    Public EaseOfAccess, ProgramsFeatures, UserFolders, TabletPCSettings, Others, ColorsAndAppearance As String
    Public Troubleshooting, RegionAndLanguage, SyncCenter, PowerOptions, SystemAndPerformance, HardwareAndDevice As String
    Public SystemConfiguration, MaintenanceTools, SecurityTools, NetworkTools, MediaTools, AccessibilityTools As String
    Public FileTools, DiskTools, Shutdown As String
    Public Sub New()
        ' These literals are the final values when the language is PortuguesBr. In any other
        ' language, each one is also passed as the last argument to the lookup that may replace
        ' it.
        SystemTools = "Ferramentas do sistema"
        FileSystem = "Sistema de arquivos"
        SecurityMaintenance = "Segurança e Manutenção"
        NetworkInternet = "Rede e Internet"
        HardwareSound = "Hardware e Som"
        Personalization = "Aparência e personalizaçào"
        EaseOfAccess = "Facilidade de acesso"
        ProgramsFeatures = "Programas e Recursos"
        UserFolders = "Pastas de usuário"
        TabletPCSettings = "Configurações de Table PC"
        Others = "Outros"
        ColorsAndAppearance = "Cores e aparência"
        Troubleshooting = "Troubleshooting"
        RegionAndLanguage = "Região e Idioma"
        SyncCenter = "Central de Sincronização"
        PowerOptions = "Opções de energia"
        SystemAndPerformance = "Sistema e Desempenho"
        HardwareAndDevice = "Hardware e dispositivos"
        SystemConfiguration = "Configuração do Sistema"
        MaintenanceTools = "Ferramentas de Manutenção"
        SecurityTools = "Ferramentas de segurança"
        NetworkTools = "Ferramentas de rede"
        MediaTools = "Ferramentas de Multimídia"
        AccessibilityTools = "Ferramentas de acessibilidade"
        FileTools = "Ferramentas de Arquivo"
        DiskTools = "Ferramentas de Discos"
        Shutdown = "Desligar/Reiniciar"

        ' The language is compared as a string against the enum member's name, so any other value,
        ' including one with no matching member, takes the localization branch.
        Dim OS_Language As String = MultiLanguage.CurrentLanguage
        If OS_Language <> MultiLanguage.LanguageType.PortuguesBr.ToString Then
            ' Every resource file below is resolved inside the Windows system directory and read
            ' by a numeric string ID.
            Dim systemDir As String = System.Environment.SystemDirectory

            SystemTools = GetResourceFromStringID(Path.Combine(systemDir, "control.exe"), 190, SystemTools)
            ' FileSystem and SecurityMaintenance get fixed Portuguese literals here instead of a
            ' lookup. As a result, SecurityMaintenance reads "Centro de Ações" in every
            ' non-Portuguese language rather than its default text.
            FileSystem = "Sistema de arquivos"
            SecurityMaintenance = "Centro de Ações"
            NetworkInternet = GetResourceFromStringID(Path.Combine(systemDir, "netshell.dll"), 23, NetworkInternet)
            HardwareSound = GetResourceFromStringID(Path.Combine(systemDir, "shell32.dll"), 21, HardwareSound)
            Personalization = GetResourceFromStringID(Path.Combine(systemDir, "shell32.dll"), 1, Personalization)
            EaseOfAccess = GetResourceFromStringID(Path.Combine(systemDir, "shell32.dll"), 300, EaseOfAccess)
            ProgramsFeatures = GetResourceFromStringID(Path.Combine(systemDir, "appwiz.cpl"), 12327, ProgramsFeatures)
            TabletPCSettings = GetResourceFromStringID(Path.Combine(systemDir, "tpcpl.exe"), 10101, TabletPCSettings)
            ColorsAndAppearance = GetResourceFromStringID(Path.Combine(systemDir, "shell32.dll"), 5, ColorsAndAppearance)
            SyncCenter = GetResourceFromStringID(Path.Combine(systemDir, "Pfsvopt.dll"), 3000, SyncCenter)
            PowerOptions = GetResourceFromStringID(Path.Combine(systemDir, "powercpl.dll"), 1, PowerOptions)
            SystemConfiguration = GetResourceFromStringID(Path.Combine(systemDir, "mmc.exe"), 8000, SystemConfiguration)
            RegionAndLanguage = GetResourceFromStringID(Path.Combine(systemDir, "shell32.dll"), 803, RegionAndLanguage)
            ' Keeps only the text before the first "(". For example, "Region (Settings)" becomes
            ' "Region " with its trailing space, because nothing trims it.
            If RegionAndLanguage.Contains("(") Then
                RegionAndLanguage = RegionAndLanguage.Split("("c)(0)
            End If
            ' The remaining labels come from the program's own language table by numeric ID rather
            ' than from system files. Each call receives the field itself together with its ID.
            MultiLanguage.StringUpdateLangText(UserFolders, 899)
            MultiLanguage.StringUpdateLangText(Others, 1418)
            MultiLanguage.StringUpdateLangText(Troubleshooting, 1330)
            MultiLanguage.StringUpdateLangText(SystemAndPerformance, 2579)
            MultiLanguage.StringUpdateLangText(HardwareAndDevice, 2580)
            MultiLanguage.StringUpdateLangText(MaintenanceTools, 2581)
            MultiLanguage.StringUpdateLangText(SecurityTools, 2582)
            MultiLanguage.StringUpdateLangText(NetworkTools, 2583)
            MultiLanguage.StringUpdateLangText(MediaTools, 2584)
            MultiLanguage.StringUpdateLangText(AccessibilityTools, 2585)
            MultiLanguage.StringUpdateLangText(FileTools, 2624)
            MultiLanguage.StringUpdateLangText(DiskTools, 1340)
            MultiLanguage.StringUpdateLangText(Shutdown, 1838)
        End If
    End Sub

End Class
