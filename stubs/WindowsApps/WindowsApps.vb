' Stand-in for the suite's WindowsApps program, which the main window's Windows Apps button starts:
' it reports the argument it was given and ends.
Module WindowsApps
    Sub Main(ByVal args As String())
        System.Console.WriteLine("WindowsApps started with: " & String.Join(" ", args))
    End Sub
End Module
