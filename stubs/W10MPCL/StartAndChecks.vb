' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Start and checks: the program's start, the Windows version, a second copy, the registration.
Namespace W10MPCL

    Partial Public Class FormSetting
        Public Shared Sub SubMainStart(Of T As {Form, New})()
            Application.EnableVisualStyles()
            Application.Run(New T)
        End Sub
    End Class

    ''' <summary>Reads HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion.</summary>
    Public Class DetectWindowsVersion
        Private Const CurrentVersionKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows NT\CurrentVersion"

        Public Shared Function WindowsVersionOK() As Boolean
            Return CInt(If(Registry.GetValue(CurrentVersionKey, "CurrentMajorVersionNumber", 0), 0)) >= 10
        End Function

        Public Shared Function GetBuildVersion() As Integer
            Return CInt(If(Registry.GetValue(CurrentVersionKey, "CurrentBuildNumber", 0), 0))
        End Function
    End Class

    ''' <summary>Each copy holds a lock on the first byte of &lt;temp folder&gt;\&lt;program&gt;.instance.lock while it runs;
    ''' a copy that cannot take it finds another running.</summary>
    Public Class InstanceRunning
        Private Shared lockFile As FileStream

        Public Shared Function InstanceRunning() As Boolean
            If lockFile IsNot Nothing Then Return False
            Dim fs As New FileStream(Path.Combine(Path.GetTempPath(), SoftwareInfo.ProgramAssembly().GetName().Name & ".instance.lock"),
                                     FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
            Try
                fs.Lock(0, 1)
                lockFile = fs
                Return False
            Catch ex As IOException
                fs.Dispose()
                Return True
            End Try
        End Function
    End Class

    ''' <summary>This copy is not registered: the check always refuses.</summary>
    Public Class RegisterPWDOK
        Public Shared Function RegisteredAndPasswordOK(owner As Form) As Boolean
            Console.Error.WriteLine(SoftwareInfo.ProgramAssembly().GetName().Name & ": this copy is not registered.")
            Return False
        End Function
    End Class

End Namespace
