' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Language: the language in use and its table, Language\<language>.txt beside the program, one "id=text" a line.
Imports System.Globalization
Imports System.Reflection
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace W10MPCL

    Public Class MultiLanguage
        Public Enum LanguageType
            中文
            zh_TW
            English
            PortuguesBr
        End Enum

        ''' <summary>The value Language in the program's settings key, else from the user-interface culture.</summary>
        Public Shared ReadOnly Property CurrentLanguage As String
            Get
                Dim saved = OperateRegistry.REG_SZ_GetValue(Registry.CurrentUser, SoftwareInfo.SubProgramRegistryConfigKey, "Language", "")
                If saved <> "" Then Return saved
                Select Case CultureInfo.CurrentUICulture.Name
                    Case "zh-CN" : Return LanguageType.中文.ToString()
                    Case "zh-TW" : Return LanguageType.zh_TW.ToString()
                    Case "pt-BR" : Return LanguageType.PortuguesBr.ToString()
                    Case Else : Return LanguageType.English.ToString()
                End Select
            End Get
        End Property

        ''' <summary>The text for the id in the current language's table; False when the table lacks it.</summary>
        Friend Shared Function TryGetText(id As Integer, ByRef text As String) As Boolean
            Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language", CurrentLanguage & ".txt")
            If Not IO.File.Exists(file) Then Return False
            For Each line In IO.File.ReadLines(file)
                Dim i = line.IndexOf("="c)
                If i > 0 AndAlso line.Substring(0, i).Trim() = CStr(id) Then
                    text = line.Substring(i + 1)
                    Return True
                End If
            Next
            Return False
        End Function

        Public Shared Sub StringUpdateLangText(ByRef text As String, id As Integer)
            TryGetText(id, text)
        End Sub

        Public Shared Sub ComponentUpdateLangText(item As BaseItem, id As Integer)
            StringUpdateLangText(item.Text, id)
        End Sub

        Public Shared Sub TextBoxXWatermarkUpdateLangText(textBox As TextBoxX, id As Integer)
            StringUpdateLangText(textBox.WatermarkText, id)
        End Sub

        ''' <summary>The program's title (its AssemblyTitle, else its name), replaced by the table's text for the id.</summary>
        Public Shared Function AssemblyTitleUpdateLangText(id As Integer) As String
            Dim program = SoftwareInfo.ProgramAssembly()
            Dim title = If(program.GetCustomAttribute(Of AssemblyTitleAttribute)()?.Title, program.GetName().Name)
            StringUpdateLangText(title, id)
            Return title
        End Function
    End Class

    Public Module LanguageStrings
        Public Function GetLanguageStringW(id As Integer) As String
            Dim text = ""
            MultiLanguage.TryGetText(id, text)
            Return text
        End Function
    End Module

    ''' <summary>Windows resource strings are the Windows loader's work: here only plain text passes.</summary>
    Public Class GetResourceStringFromFile
        Public Shared Function GetResourceFromStringID(file As String, id As Integer, defaultText As String) As String
            Return defaultText
        End Function

        ''' <summary>Text that is no "@" reference comes back unchanged; an "@…" reference gives "".</summary>
        Public Shared Function GetResourceFromIndirectString(text As String) As String
            Return If(text Is Nothing OrElse text.StartsWith("@"), "", text)
        End Function
    End Class

End Namespace
