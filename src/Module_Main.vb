''' <summary>
''' Reads a single command-line argument, compared case-insensitively, to set module-wide flags that
''' other code reads, then starts the application with frmMain through the W10MPCL startup helper.
''' "select" and its two variants turn on select mode, and each variant also sets one extra flag.
''' "open_other_first" sets only its own flag, and any other argument, or more than one, leaves
''' every flag False.
''' </summary>
Module Module_Main
    Public isSelectMode As Boolean = False
    Public onlyShowShellAndKnownFolder As Boolean = False
    Public onlyShowCommonAndCMD As Boolean = False
    Public openOtherFirst As Boolean = False

    <STAThread()>
    Public Sub Main(ByVal comArg As String())
        If comArg.Length = 1 AndAlso comArg(0) <> "" Then
            If comArg(0).ToLower = "select" Then
                isSelectMode = True

            ElseIf comArg(0).ToLower = "selectshowknownfolder" Then
                isSelectMode = True
                onlyShowShellAndKnownFolder = True

            ElseIf comArg(0).ToLower = "selectshoweveryrare" Then
                isSelectMode = True
                onlyShowCommonAndCMD = True

            ElseIf comArg(0).ToLower = "open_other_first" Then
                openOtherFirst = True
            End If
        End If

        W10MPCL.FormSetting.SubMainStart(Of frmMain)()
    End Sub


End Module
