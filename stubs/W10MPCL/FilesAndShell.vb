' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Files, icons, shell classes, XML and the settings folders.
Imports System.Reflection
Imports System.Xml

Namespace W10MPCL

    Public Class FileDirectoryInfo
        ''' <summary>The file's FileDescription; the default when the file is missing or has none.</summary>
        Public Shared Function GetFileDescriptoin(path As String, defaultText As String) As String
            If Not File.Exists(path) Then Return defaultText
            Dim description = FileVersionInfo.GetVersionInfo(path).FileDescription
            Return If(String.IsNullOrEmpty(description), defaultText, description)
        End Function

        ''' <summary>The name of an existing file or folder; "" when there is none.</summary>
        Public Shared Function GetFileFolderDisplayName(path As String) As String
            If Not File.Exists(path) AndAlso Not Directory.Exists(path) Then Return ""
            Return FileName(path.TrimEnd("/"c, "\"c))
        End Function

        ''' <summary>The part after the last "\" or "/".</summary>
        Friend Shared Function FileName(path As String) As String
            Return path.Substring(path.LastIndexOfAny({"/"c, "\"c}) + 1)
        End Function
    End Class

    Public Class MyClsIcon
        Public Enum IconSize
            Large
            Small
        End Enum

        ''' <summary>The icon of an .ico file at size pixels times the screen's scale; Nothing for other files.
        ''' index: which icon of the file; an .ico file holds one, so every index gives it.</summary>
        Public Shared Function ExtractSpecifiedSizeIconByDPI(path As String, index As Integer, size As Integer) As Icon
            If Not File.Exists(path) OrElse Not path.EndsWith(".ico", StringComparison.OrdinalIgnoreCase) Then Return Nothing
            Dim pixels = CInt(size * DPI.GetDPIScale())
            Return New Icon(path, pixels, pixels)
        End Function

        ''' <summary>The file's associated icon (32 or 16 pixels times the screen's scale); Nothing when it is missing.</summary>
        Public Shared Function GetFileFolderDefaultIcon(path As String, size As IconSize) As Icon
            If Not File.Exists(path) Then Return Nothing
            Dim pixels = CInt(If(size = IconSize.Large, 32, 16) * DPI.GetDPIScale())
            Using associated = Icon.ExtractAssociatedIcon(path)
                Return New Icon(associated, pixels, pixels)
            End Using
        End Function

        ''' <summary>File and Index of the console's VisualAttributes/Icon; empty when it has none.</summary>
        Public Shared Function GetMSCFileIconIndex(mscPath As String) As ArrayList
            Dim result As New ArrayList
            Try
                Dim doc As New XmlDocument
                doc.Load(mscPath)
                Dim icon = TryCast(doc.SelectSingleNode("//VisualAttributes/Icon"), XmlElement)
                If icon IsNot Nothing AndAlso icon.HasAttribute("File") Then result.AddRange({icon.GetAttribute("File"), icon.GetAttribute("Index")})
            Catch ex As XmlException
            End Try
            Return result
        End Function
    End Class

    ''' <summary>From HKEY_CLASSES_ROOT\CLSID\&lt;clsid&gt;; "" where a value is absent.</summary>
    Public Class GetClassInfoFromClassID
        Public Shared Function GetClassName(clsid As String) As String
            Dim localized = GetResourceStringFromFile.GetResourceFromIndirectString(ClassValue(clsid, "", "LocalizedString"))
            Return If(localized <> "", localized, ClassValue(clsid, "", ""))
        End Function

        Public Shared Function GetClassInfoTip(clsid As String) As String
            Return GetResourceStringFromFile.GetResourceFromIndirectString(ClassValue(clsid, "", "InfoTip"))
        End Function

        ''' <summary>The file part of DefaultIcon's "path,index".</summary>
        Public Shared Function GetClassIconPath(clsid As String) As String
            Dim icon = ClassValue(clsid, "\DefaultIcon", "")
            Return Environment.ExpandEnvironmentVariables(If(icon.Contains(","), icon.Substring(0, icon.LastIndexOf(","c)), icon))
        End Function

        ''' <summary>The index part of DefaultIcon's "path,index".</summary>
        Public Shared Function GetClassIconIndex(clsid As String) As String
            Dim icon = ClassValue(clsid, "\DefaultIcon", "")
            Return If(icon.Contains(","), icon.Substring(icon.LastIndexOf(","c) + 1).Trim(), "")
        End Function

        Private Shared Function ClassValue(clsid As String, subKey As String, name As String) As String
            Using k = Registry.ClassesRoot.OpenSubKey("CLSID\" & clsid & subKey)
                Return If(k?.GetValue(name, ""), "").ToString()
            End Using
        End Function
    End Class

    Public Class ReflectionHelper
        ''' <summary>The values of the type's public shared constants and read-only fields of type T.</summary>
        Public Shared Function EnumConstantValues(Of T)(type As Type) As List(Of T)
            Return type.GetFields(BindingFlags.Public Or BindingFlags.Static).
                Where(Function(f) f.FieldType Is GetType(T) AndAlso (f.IsLiteral OrElse f.IsInitOnly)).
                Select(Function(f) CType(f.GetValue(Nothing), T)).ToList()
        End Function
    End Class

    Public Class MyClsAccessXML
        ''' <summary>Inner text of the first element named nodeName in namespaceUrl; "" when there is none.</summary>
        Public Shared Function ReadNodeValueByXMLnsURL(xmlFile As String, nodeName As String, namespaceUrl As String) As String
            Dim doc As New XmlDocument
            Try
                doc.Load(xmlFile)
            Catch ex As XmlException
                Return ""
            End Try
            Dim nodes = doc.GetElementsByTagName(nodeName, namespaceUrl)
            Return If(nodes.Count > 0, nodes(0).InnerText, "")
        End Function
    End Class

    ''' <summary>Where Windows keeps its settings XML, under the Windows folder.</summary>
    Public Class ModernApps
        Private Shared ReadOnly Property WindowsFolder As String
            Get
                Return Environment.GetFolderPath(Environment.SpecialFolder.Windows)
            End Get
        End Property

        Public Shared ReadOnly Property SettingsFolderPath As String
            Get
                Return WindowsFolder & "\ImmersiveControlPanel\Settings"
            End Get
        End Property

        Public Shared ReadOnly Property SettingsFolderPathNew As String
            Get
                Return WindowsFolder & "\ImmersiveControlPanel\Settings\AllSystemSettings"
            End Get
        End Property

        Public Shared ReadOnly Property PageSettingsModel_v3_xml_Path As String
            Get
                Return WindowsFolder & "\ImmersiveControlPanel\Settings\AllSystemSettings_{253E530E-387D-4BC2-959D-E6F86122E5F2}.xml"
            End Get
        End Property
    End Class

End Namespace
