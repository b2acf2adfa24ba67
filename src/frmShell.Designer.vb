<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShell
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 下列程序為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livShell = New System.Windows.Forms.ListView()
        Me.chDisplayName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chInfoTip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilShellLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilShellSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livShell
        '
        Me.livShell.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livShell.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livShell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livShell.HideSelection = False
        Me.livShell.LargeImageList = Me.ilShellLarge
        Me.livShell.Location = New System.Drawing.Point(0, 0)
        Me.livShell.MultiSelect = False
        Me.livShell.Name = "livShell"
        Me.livShell.ShowItemToolTips = True
        Me.livShell.Size = New System.Drawing.Size(670, 539)
        Me.livShell.SmallImageList = Me.ilShellSmall
        Me.livShell.TabIndex = 0
        Me.livShell.UseCompatibleStateImageBehavior = False
        Me.livShell.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "DisplayName"
        '
        'chFilePath
        '
        Me.chFilePath.Text = "FilePath"
        '
        'chArg
        '
        Me.chArg.Text = "Arguments"
        '
        'chInfoTip
        '
        Me.chInfoTip.Text = "InfoTip"
        '
        'chIconPath
        '
        Me.chIconPath.Text = "IconPath"
        '
        'chIconIndex
        '
        Me.chIconIndex.Text = "IconIndex"
        '
        'ilShellLarge
        '
        Me.ilShellLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilShellLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilShellLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilShellSmall
        '
        Me.ilShellSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilShellSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilShellSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmShell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livShell)
        Me.Font = New System.Drawing.Font("Microsoft JhengHei UI", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmShell"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents livShell As System.Windows.Forms.ListView
    Friend WithEvents ilShellLarge As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ilShellSmall As System.Windows.Forms.ImageList
    Friend WithEvents chDisplayName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chArg As System.Windows.Forms.ColumnHeader
    Friend WithEvents chInfoTip As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIconPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIconIndex As ColumnHeader
End Class
