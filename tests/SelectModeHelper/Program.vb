' Child process for the tests: begins the main window behind the registration check with the category
' args(0) open, then clicks in order what args(1) names, comma-separated: a button of the window by name,
' else the open list's entry of that text. With args(2) = "select" it runs in selection mode. Prints the
' checked buttons of the left panel after each click.
Module Program
    Sub Main(args As String())
        Module_Main.isSelectMode = args.Length > 2 AndAlso args(2) = "select"
        Dim f = Begin.Start(args(0))
        For Each click In args(1).Split(","c)
            If click.StartsWith("bi") Then
                DirectCast(Begin.Member(f, click), ButtonItem).RaiseClick()
            Else
                Begin.SelectEntry(f, click)
                Begin.Run(Begin.OpenList(f), "OnClick", EventArgs.Empty)
            End If
            Console.WriteLine("checked: " & String.Join(",", f.ipWindowsUtilities.Items.OfType(Of ButtonItem).Where(Function(b) b.Checked).Select(Function(b) b.Name)))
        Next
    End Sub
End Module
