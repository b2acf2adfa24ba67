' Persists a list view's display mode and last sort order under the current user's registry hive,
' using the sub-program's config key, so they are read back on each property access.
Imports W10MPCL

Module Module_Configrue
    Public appTitle As String = My.Application.Info.Title
    Dim configKeyName As String = SoftwareInfo.SubProgramRegistryConfigKey

    Public Property ListViewMode As View
        Get
            Dim n As String = MyClsREG_SZ.GetRegValue(Microsoft.Win32.Registry.CurrentUser, configKeyName, "ListViewMode", "")
            ' Only the exact stored text "List" selects List view; an empty, missing or any other
            ' value falls back to LargeIcon.
            If n = "List" Then
                Return View.List
            Else
                Return View.LargeIcon
            End If
        End Get
        Set(value As View)
            MyClsREG_SZ.SetRegValue(Microsoft.Win32.Registry.CurrentUser, configKeyName, "ListViewMode", value.ToString)
        End Set
    End Property

    Public Property LastSortOrder As SortOrder
        Get
            ' A missing value reads as 0, which casts to SortOrder.None.
            Return CType(MyClsREG_DWORD.GetRegValue(Microsoft.Win32.Registry.CurrentUser, configKeyName, "LastSortOrder", 0), SortOrder)
        End Get
        Set(value As SortOrder)
            MyClsREG_DWORD.SetRegValue(Microsoft.Win32.Registry.CurrentUser, configKeyName, "LastSortOrder", CInt(value), -2)
        End Set
    End Property

End Module
