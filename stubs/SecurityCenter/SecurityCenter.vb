' Stand-in for the suite's SecurityCenter program, which the main window's Security button starts:
' it reports the argument it was given and ends.
Module SecurityCenter
    Sub Main(ByVal args As String())
        System.Console.WriteLine("SecurityCenter started with: " & String.Join(" ", args))
    End Sub
End Module
