<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCMD
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livCMD = New System.Windows.Forms.ListView()
        Me.chDisplayName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chInfoTip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilCMDLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilCMDSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livCMD
        '
        Me.livCMD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livCMD.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livCMD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livCMD.HideSelection = False
        Me.livCMD.LargeImageList = Me.ilCMDLarge
        Me.livCMD.Location = New System.Drawing.Point(0, 0)
        Me.livCMD.Name = "livCMD"
        Me.livCMD.ShowItemToolTips = True
        Me.livCMD.Size = New System.Drawing.Size(670, 539)
        Me.livCMD.SmallImageList = Me.ilCMDSmall
        Me.livCMD.TabIndex = 0
        Me.livCMD.UseCompatibleStateImageBehavior = False
        Me.livCMD.View = System.Windows.Forms.View.Details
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
        Me.chArg.Text = "Arg"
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
        'ilCMDLarge
        '
        Me.ilCMDLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCMDLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilCMDLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilCMDSmall
        '
        Me.ilCMDSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCMDSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilCMDSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmCMD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livCMD)
        Me.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmCMD"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livCMD As ListView
    Friend WithEvents ilCMDLarge As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ilCMDSmall As ImageList
    Friend WithEvents chDisplayName As ColumnHeader
    Friend WithEvents chFilePath As ColumnHeader
    Friend WithEvents chArg As ColumnHeader
    Friend WithEvents chInfoTip As ColumnHeader
    Friend WithEvents chIconPath As ColumnHeader
    Friend WithEvents chIconIndex As ColumnHeader
End Class
