' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Shortcut and pin: a Windows Shell Link (.lnk) file, and pinning as a copy into the user's pinned folder.
Imports System.Text

Namespace W10MPCL

    Public Class Shortcut
        ''' <summary>Writes a Shell Link file (MS-SHLLINK): the 76-byte header (LinkFlags, IconIndex, ShowCommand, HotKey),
        ''' then StringData as counted Unicode strings: NAME_STRING (description), RELATIVE_PATH (the target),
        ''' WORKING_DIR, COMMAND_LINE_ARGUMENTS, ICON_LOCATION, each only when given; RunAsUser when runAsAdministrator.
        ''' False when the file cannot be written.</summary>
        Public Shared Function CreateShortcut(linkPath As String, target As String, arguments As String, iconPath As String, iconIndex As Integer,
                                              workingDirectory As String, description As String, hotkey As Keys,
                                              windowStyle As ProcessWindowStyle, runAsAdministrator As Boolean) As Boolean
            Dim strings = {description, target, workingDirectory, arguments, iconPath}
            Dim flagBits = {&H4, &H8, &H10, &H20, &H40}
            Dim flags = &H80 Or If(runAsAdministrator, &H2000, 0)
            For i = 0 To strings.Length - 1
                If Not String.IsNullOrEmpty(strings(i)) Then flags = flags Or flagBits(i)
            Next
            Dim modifiers = If(hotkey.HasFlag(Keys.Shift), 1, 0) Or If(hotkey.HasFlag(Keys.Control), 2, 0) Or If(hotkey.HasFlag(Keys.Alt), 4, 0)
            Try
                Using w As New BinaryWriter(File.Create(linkPath), Encoding.Unicode)
                    w.Write(&H4C)
                    w.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray())
                    w.Write(flags)
                    w.Write(0)                       ' FileAttributes
                    w.Write(New Byte(23) {})         ' CreationTime, AccessTime, WriteTime
                    w.Write(0)                       ' FileSize
                    w.Write(iconIndex)
                    w.Write(If(windowStyle = ProcessWindowStyle.Maximized, 3, If(windowStyle = ProcessWindowStyle.Minimized, 7, 1)))
                    w.Write(CShort((hotkey And Keys.KeyCode And CType(&HFF, Keys)) Or (modifiers << 8)))
                    w.Write(New Byte(9) {})          ' Reserved1, Reserved2, Reserved3
                    For Each s In strings.Where(Function(t) Not String.IsNullOrEmpty(t))
                        w.Write(CShort(s.Length))
                        w.Write(s.ToCharArray())
                    Next
                    w.Write(0)                       ' TerminalBlock
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

    ''' <summary>Pinning is the Windows shell's work: here the shortcut is copied into
    ''' &lt;ApplicationData&gt;\Microsoft\Internet Explorer\Quick Launch\User Pinned\TaskBar or \StartMenu.</summary>
    Public Class Pin
        Public Enum PinType
            Taskbar
            StartMenu
        End Enum

        Public Shared Function PinItem(linkPath As String, type As PinType) As Boolean
            Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                      "Microsoft", "Internet Explorer", "Quick Launch", "User Pinned", If(type = PinType.Taskbar, "TaskBar", "StartMenu"))
            Try
                Directory.CreateDirectory(folder)
                File.Copy(linkPath, Path.Combine(folder, FileDirectoryInfo.FileName(linkPath)), True)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

End Namespace
