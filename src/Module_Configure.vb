' Keeps two list view preferences for the current user in HKEY_CURRENT_USER under the
' configuration key, through the W10MPCL registry helpers. Each Get reads the registry again, so
' nothing is cached in memory.
Imports Microsoft.Win32

Module Module_Configure
    Public appTitle As String = My.Application.Info.Title
    Public configKeyName As String = W10MPCL.SoftwareInfo.SubProgramRegistryConfigKey

    Property ListViewMode() As View
        Get
            Dim storedMode As String = W10MPCL.OperateRegistry.REG_SZ_GetValue(Registry.CurrentUser, configKeyName, "ListViewMode", "")

            ' Only the exact text "List" gives View.List; a missing value or any other stored view
            ' name, such as "Details", reads back as LargeIcon.
            If storedMode = "List" Then
                Return View.List
            Else
                Return View.LargeIcon
            End If
        End Get

        Set(ByVal value As View)
            W10MPCL.OperateRegistry.REG_SZ_SetValue(Registry.CurrentUser, configKeyName, "ListViewMode", value.ToString, False)
        End Set
    End Property

    Property LastSortOrder As SortOrder
        Get
            ' A missing value defaults to 0, which casts to SortOrder.None.
            Return CType(W10MPCL.OperateRegistry.REG_DWORD_GetValue(Registry.CurrentUser, configKeyName, "LastSortOrder", 0), SortOrder)
        End Get


        Set(ByVal value As SortOrder)
            W10MPCL.OperateRegistry.REG_DWORD_SetValue(Registry.CurrentUser, configKeyName, "LastSortOrder", value, -2)
        End Set
    End Property

End Module
