' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Settings and registry: the program's settings key, registry values, window layout, the hand-over list.
Imports System.Reflection
Imports DevComponents.DotNetBar

Namespace W10MPCL

    Public Class SoftwareInfo
        ''' <summary>HKEY_CURRENT_USER\Software\&lt;the calling program's assembly name&gt;.</summary>
        Public Shared ReadOnly Property SubProgramRegistryConfigKey As String
            Get
                Return "Software\" & ProgramAssembly().GetName().Name
            End Get
        End Property

        ''' <summary>The first assembly on the call stack that is neither this library nor the framework's.</summary>
        Friend Shared Function ProgramAssembly() As Assembly
            Dim own = GetType(SoftwareInfo).Assembly
            For Each f In New StackTrace().GetFrames()
                Dim t = f.GetMethod()?.DeclaringType
                If t IsNot Nothing AndAlso t.Assembly IsNot own AndAlso Not t.Assembly.GlobalAssemblyCache Then Return t.Assembly
            Next
            Return own
        End Function
    End Class

    Public Class OperateRegistry
        Public Shared Function REG_SZ_GetValue(root As RegistryKey, subKey As String, name As String, defaultValue As String) As String
            Using k = root.OpenSubKey(subKey)
                Return If(k Is Nothing, defaultValue, CStr(k.GetValue(name, defaultValue)))
            End Using
        End Function

        ''' <summary>expandString: store it as REG_EXPAND_SZ instead of REG_SZ.</summary>
        Public Shared Sub REG_SZ_SetValue(root As RegistryKey, subKey As String, name As String, value As String, expandString As Boolean)
            Using k = root.CreateSubKey(subKey)
                k.SetValue(name, value, If(expandString, RegistryValueKind.ExpandString, RegistryValueKind.String))
            End Using
        End Sub

        Public Shared Function REG_DWORD_GetValue(root As RegistryKey, subKey As String, name As String, defaultValue As Integer) As Integer
            Using k = root.OpenSubKey(subKey)
                Return If(k Is Nothing, defaultValue, CInt(k.GetValue(name, defaultValue)))
            End Using
        End Function

        ''' <summary>deleteIfValue: writing this value removes the entry instead.</summary>
        Public Shared Sub REG_DWORD_SetValue(root As RegistryKey, subKey As String, name As String, value As Integer, deleteIfValue As Integer)
            Using k = root.CreateSubKey(subKey)
                If value = deleteIfValue Then k.DeleteValue(name, False) Else k.SetValue(name, value, RegistryValueKind.DWord)
            End Using
        End Sub
    End Class

    Public Class MyClsREG_SZ
        Public Shared Function GetRegValue(root As RegistryKey, subKey As String, name As String, defaultValue As String) As String
            Return OperateRegistry.REG_SZ_GetValue(root, subKey, name, defaultValue)
        End Function

        Public Shared Sub SetRegValue(root As RegistryKey, subKey As String, name As String, value As String)
            OperateRegistry.REG_SZ_SetValue(root, subKey, name, value, False)
        End Sub
    End Class

    Public Class MyClsREG_DWORD
        Public Shared Function GetRegValue(root As RegistryKey, subKey As String, name As String, defaultValue As Integer) As Integer
            Return OperateRegistry.REG_DWORD_GetValue(root, subKey, name, defaultValue)
        End Function

        Public Shared Sub SetRegValue(root As RegistryKey, subKey As String, name As String, value As Integer, deleteIfValue As Integer)
            OperateRegistry.REG_DWORD_SetValue(root, subKey, name, value, deleteIfValue)
        End Sub
    End Class

    ''' <summary>The list a program started in selection mode hands back to the one that started it:
    ''' HKEY_CURRENT_USER\Software\W10MPCL, value ReadWriteParam (REG_MULTI_SZ).</summary>
    Public Class PassParamsByREG
        Private Const KeyName As String = "Software\W10MPCL"

        Public Shared Property ReadWriteParam As List(Of String)
            Get
                Using k = Registry.CurrentUser.OpenSubKey(KeyName)
                    Return New List(Of String)(If(TryCast(k?.GetValue("ReadWriteParam"), String()), New String() {}))
                End Using
            End Get
            Set(value As List(Of String))
                Using k = Registry.CurrentUser.CreateSubKey(KeyName)
                    k.SetValue("ReadWriteParam", value.ToArray(), RegistryValueKind.MultiString)
                End Using
            End Set
        End Property
    End Class

    Partial Public Class FormSetting
        ''' <summary>Under the key: WindowState, and WindowLeft/WindowTop/WindowWidth/WindowHeight of the normal window.</summary>
        Public Shared Sub SetWindowStatus(form As Form, key As String)
            Dim width = Dword(key, "WindowWidth")
            If width > 0 Then
                form.StartPosition = FormStartPosition.Manual
                form.Bounds = New Rectangle(Dword(key, "WindowLeft"), Dword(key, "WindowTop"), width, Dword(key, "WindowHeight"))
            End If
            If Dword(key, "WindowState") = FormWindowState.Maximized Then form.WindowState = FormWindowState.Maximized
        End Sub

        Public Shared Sub WriteWindowStatus(form As Form, key As String)
            If form.WindowState = FormWindowState.Minimized Then Return
            Using k = Registry.CurrentUser.CreateSubKey(key)
                k.SetValue("WindowState", CInt(form.WindowState))
                If form.WindowState <> FormWindowState.Normal Then Return
                k.SetValue("WindowLeft", form.Left)
                k.SetValue("WindowTop", form.Top)
                k.SetValue("WindowWidth", form.Width)
                k.SetValue("WindowHeight", form.Height)
            End Using
        End Sub

        ''' <summary>The left panel's width: value ItemPanelWidth under the key.</summary>
        Public Shared Sub SetItemPanelWidthByReg(itemPanel As ItemPanel, key As String)
            Dim width = Dword(key, "ItemPanelWidth")
            If width > 0 Then itemPanel.Width = width
        End Sub

        Public Shared Sub WriteItemPanelWidth(itemPanel As ItemPanel, key As String)
            OperateRegistry.REG_DWORD_SetValue(Registry.CurrentUser, key, "ItemPanelWidth", itemPanel.Width, 0)
        End Sub

        Private Shared Function Dword(key As String, name As String) As Integer
            Return OperateRegistry.REG_DWORD_GetValue(Registry.CurrentUser, key, name, 0)
        End Function
    End Class

End Namespace
