' Test helper, shared with SelectModeHelper: begins the main window behind the registration check,
' calling in Load's order what frmMain_Load calls after the check.
Imports System.Reflection

Public Module Begin
    Private Const AnyMember As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic

    ''' <summary>Reads a field or property of any access.</summary>
    Public Function Member(o As Object, name As String) As Object
        Dim p = o.GetType.GetProperty(name, AnyMember)
        Return If(p IsNot Nothing, p.GetValue(o), o.GetType.GetField(name, AnyMember).GetValue(o))
    End Function

    ''' <summary>Calls a method of any access.</summary>
    Public Function Run(o As Object, name As String, ParamArray args() As Object) As Object
        Return o.GetType.GetMethod(name, AnyMember).Invoke(o, args)
    End Function

    ''' <summary>Takes the form's own handler off the event, as if it had no Handles clause.</summary>
    Public Sub Unhook(f As Form, eventName As String, handlerName As String)
        Dim ev = GetType(Form).GetEvent(eventName)
        ev.RemoveEventHandler(f, [Delegate].CreateDelegate(ev.EventHandlerType, f, handlerName))
    End Sub

    ''' <summary>A shown frmMain whose Load (the checks and End) and FormClosed (End) handlers are off.</summary>
    Public Function Build() As frmMain
        Dim f As New frmMain
        Unhook(f, "Load", "frmMain_Load")
        Unhook(f, "FormClosed", "frmMain_FormClosed")
        f.Show()
        Return f
    End Function

    ''' <summary>A frmMain begun behind the check with the named category open.</summary>
    Public Function Start(Optional category As String = "biShell") As frmMain
        Return GoOn(Build(), category)
    End Function

    ''' <summary>Goes on as Load does after the check, opening the named category.</summary>
    Public Function GoOn(f As frmMain, category As String) As frmMain
        Run(f, "SetControlProperty")
        frmShell.o_frmMain = f
        frmCommon.o_frmMain = f
        ManagementConsoleForm.o_frmMain = f
        frmOther.o_frmMain = f
        frmCMD.o_frmMain = f
        frmCPApplet.o_frmMain = f
        frmKnownFolder.o_frmMain = f
        Dim viewMode = Module_Configure.ListViewMode
        f.GetType.GetField("viewMode", AnyMember).SetValue(f, viewMode)
        Run(f, "btiViewLargeIcon_Click", If(viewMode = View.List, f.biViewList, f.biViewLargeIcon), Nothing)
        DirectCast(Member(f, category), ButtonItem).RaiseClick()
        f.GetType.GetField("initFinished", AnyMember).SetValue(f, True)
        Return f
    End Function

    ''' <summary>The list of the open category.</summary>
    Public Function OpenList(f As frmMain) As ListView
        Return DirectCast(Member(f, "activeListView"), ListView)
    End Function

    ''' <summary>Selects the entry with this text in the open list, as a user's click does.</summary>
    Public Sub SelectEntry(f As frmMain, text As String)
        OpenList(f).Items.Cast(Of ListViewItem).First(Function(i) i.Text = text).Selected = True
        Application.DoEvents()
    End Sub
End Module
