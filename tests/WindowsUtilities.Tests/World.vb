' Test helpers: the base of the tests, which puts the Windows files a job reads where the program looks
' for them under Mono and removes them, with the windows and settings a test leaves; closes message
' boxes; runs child processes with their own registry; reads shortcut files.
Imports System.Diagnostics
Imports System.Xml.Linq

Public MustInherit Class WindowTest
    Implements IDisposable

    ''' <summary>Where the recorder programs write "&lt;own path&gt; &lt;arguments&gt;", a line each start.</summary>
    Protected Shared ReadOnly StartedLog As String = Path.Combine(Path.GetTempPath(), "WindowsUtilities.Tests.started")
    Protected Shared ReadOnly Output As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly placed As New List(Of String)

    Shared Sub New()
        ' The run's registry gets Windows 10's version values the way the README's start writes them,
        ' and the profile a desktop folder, as on Windows.
        Process.Start("bash", """" & Repo("stubs/windows10-registry.sh") & """").WaitForExit()
        Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.Desktop))
    End Sub

    Shared Function Repo(file As String) As String
        Dim d = New DirectoryInfo(Output)
        While Not IO.File.Exists(Path.Combine(d.FullName, file))
            d = d.Parent
        End While
        Return Path.Combine(d.FullName, file)
    End Function

    ''' <summary>Writes a file at the Windows path as Mono sees it; it and any folder made for it go at the end.</summary>
    Protected Function Place(windowsPath As String, text As String) As String
        Dim file = windowsPath.Replace("\"c, "/"c)
        Dim top = file
        While Not Directory.Exists(Path.GetDirectoryName(top))
            top = Path.GetDirectoryName(top)
        End While
        placed.Add(top)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text)
        Return file
    End Function

    ''' <summary>A file the program makes, removed at the end.</summary>
    Protected Function RemoveLater(file As String) As String
        placed.Add(file)
        Return file
    End Function

    ''' <summary>Copies a program from beside the tests to the Windows path; returns its file description.</summary>
    Protected Function PlaceCopy(windowsPath As String, program As String) As String
        IO.File.Copy(Path.Combine(Output, program), Place(windowsPath, ""), True)
        Return FileVersionInfo.GetVersionInfo(Path.Combine(Output, program)).FileDescription
    End Function

    ''' <summary>A program at the Windows path that logs its starts to StartedLog.</summary>
    Protected Sub PlaceRecorder(windowsPath As String)
        Dim file = Place(windowsPath, "#!/bin/sh" & vbLf & "echo ""$0 $*"" >> """ & StartedLog & """" & vbLf)
        Process.Start("chmod", "+x """ & file & """").WaitForExit()
        placed.Add(StartedLog)
    End Sub

    ''' <summary>The first count lines of StartedLog, waiting for them while the window works.</summary>
    Protected Function Started(count As Integer) As String()
        Dim lines As String() = {}
        Pump(Function()
                 lines = If(IO.File.Exists(StartedLog), IO.File.ReadAllLines(StartedLog), lines)
                 Return lines.Length >= count
             End Function)
        Return lines
    End Function

    ''' <summary>Lets the window work until done or 10 seconds have passed.</summary>
    Protected Shared Sub Pump(done As Func(Of Boolean))
        Dim stopAt = Now.AddSeconds(10)
        While Not done() AndAlso Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ''' <summary>Runs the action, closing each message box it shows; returns how many there were.</summary>
    Protected Shared Function MessageBoxes(action As Action) As Integer
        Dim count = 0
        Using t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(b) b.GetType.Name = "MessageBoxForm").ToList
                                       box.Close()
                                       count += 1
                                   Next
                               End Sub
            t.Start()
            action()
        End Using
        Return count
    End Function

    ''' <summary>The form the toast shows over the main window, if one with this text is open.</summary>
    Protected Shared Function Toast(f As frmMain, text As String) As Form
        Return f.OwnedForms.FirstOrDefault(Function(t) t.Visible AndAlso t.Text = text)
    End Function

    Protected Shared Sub SetValues(root As RegistryKey, key As String, ParamArray nameValues() As Object)
        Using k = root.CreateSubKey(key)
            For i = 0 To nameValues.Length - 1 Step 2
                k.SetValue(CStr(nameValues(i)), nameValues(i + 1))
            Next
        End Using
    End Sub

    Protected Shared Function GetValue(root As RegistryKey, key As String, name As String) As Object
        Using k = root.OpenSubKey(key)
            Return k?.GetValue(name)
        End Using
    End Function

    ''' <summary>A child process's end: whether it ended within 60 seconds, what it wrote, its profile folder.</summary>
    Protected Class Child
        Public Ended As Boolean, Out, Err, Home As String

        ''' <summary>The handed-on list in the child's registry (HKCU\Software\W10MPCL, ReadWriteParam).</summary>
        Public Function HandedOn() As String()
            Dim file = Path.Combine(Home, ".mono/registry/CurrentUser/software/w10mpcl/values.xml")
            If Not IO.File.Exists(file) Then Return {}
            Return XDocument.Load(file).Descendants("value").Where(Function(v) v.@name = "ReadWriteParam").Elements("string").Select(Function(s) s.Value).ToArray
        End Function
    End Class

    ''' <summary>Runs a program from beside the tests through mono, with its own registry and profile.</summary>
    Protected Function RunChild(program As String, args As String, Optional windows10 As Boolean = True) As Child
        Dim registry = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)).FullName
        Dim c As New Child With {.Home = RemoveLater(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName)).FullName)}
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Output, program) & """ " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = Output}
        info.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
        info.EnvironmentVariables("HOME") = c.Home
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        If windows10 Then
            Dim script As New ProcessStartInfo("bash", """" & Repo("stubs/windows10-registry.sh") & """") With {.UseShellExecute = False}
            script.EnvironmentVariables("MONO_REGISTRY_PATH") = registry
            Process.Start(script).WaitForExit()
        End If
        Using p = Process.Start(info)
            Dim out = p.StandardOutput.ReadToEndAsync, err = p.StandardError.ReadToEndAsync
            c.Ended = p.WaitForExit(60000)
            If Not c.Ended Then p.Kill()
            c.Out = out.Result
            c.Err = err.Result
        End Using
        Directory.Delete(registry, True)
        Return c
    End Function

    ''' <summary>A Shell Link file's LinkFlags, IconIndex and strings by flag (8 target, &amp;H20 arguments, &amp;H40 icon file).</summary>
    Protected Shared Function ReadLink(file As String) As (Flags As Integer, IconIndex As Integer, Text As Dictionary(Of Integer, String))
        Using r As New BinaryReader(IO.File.OpenRead(file), Text.Encoding.Unicode)
            r.BaseStream.Position = 20
            Dim flags = r.ReadInt32()
            r.BaseStream.Position = 56
            Dim index = r.ReadInt32()
            r.BaseStream.Position = 76
            Dim strings As New Dictionary(Of Integer, String)
            For Each bit In {4, 8, &H10, &H20, &H40}
                If (flags And bit) <> 0 Then strings(bit) = New String(r.ReadChars(r.ReadInt16()))
            Next
            Return (flags, index, strings)
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList
            f.Close()
            f.Dispose()
        Next
        For Each p In placed
            If Directory.Exists(p) Then Directory.Delete(p, True) Else IO.File.Delete(p)
        Next
        Registry.CurrentUser.DeleteSubKeyTree(Module_Configure.configKeyName, False)
        Registry.ClassesRoot.DeleteSubKeyTree("CLSID", False)
        Registry.ClassesRoot.DeleteSubKeyTree(W10MPCL.ShellCM_SubKey, False)
        Registry.LocalMachine.DeleteSubKeyTree(FolderDescriptions, False)
    End Sub

    Protected Const FolderDescriptions As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\FolderDescriptions"
End Class
