<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ManagementConsoleForm
    Inherits System.Windows.Forms.Form

    'Form는 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ShortcutList = New System.Windows.Forms.ListView()
        Me.chDisplayName = New System.Windows.Forms.ColumnHeader()
        Me.chFilePath = New System.Windows.Forms.ColumnHeader()
        Me.chArg = New System.Windows.Forms.ColumnHeader()
        Me.chInfoTip = New System.Windows.Forms.ColumnHeader()
        Me.chIconPath = New System.Windows.Forms.ColumnHeader()
        Me.chIconIndex = New System.Windows.Forms.ColumnHeader()
        Me.ilMMCLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilMMCSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'ShortcutList
        '
        Me.ShortcutList.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ShortcutList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.ShortcutList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ShortcutList.HideSelection = False
        Me.ShortcutList.LargeImageList = Me.ilMMCLarge
        Me.ShortcutList.Location = New System.Drawing.Point(0, 0)
        Me.ShortcutList.Name = "ShortcutList"
        Me.ShortcutList.ShowItemToolTips = True
        Me.ShortcutList.Size = New System.Drawing.Size(670, 539)
        Me.ShortcutList.SmallImageList = Me.ilMMCSmall
        Me.ShortcutList.TabIndex = 1
        Me.ShortcutList.UseCompatibleStateImageBehavior = False
        Me.ShortcutList.View = System.Windows.Forms.View.Details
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
        'ilMMCLarge
        '
        Me.ilMMCLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilMMCLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilMMCLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilMMCSmall
        '
        Me.ilMMCSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilMMCSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilMMCSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'ManagementConsoleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.ShortcutList)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ManagementConsoleForm"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ShortcutList As ListView
    Friend WithEvents chDisplayName As ColumnHeader
    Friend WithEvents chFilePath As ColumnHeader
    Friend WithEvents chArg As ColumnHeader
    Friend WithEvents chInfoTip As ColumnHeader
    Friend WithEvents chIconPath As ColumnHeader
    Friend WithEvents chIconIndex As ColumnHeader
    Friend WithEvents ilMMCLarge As ImageList
    Friend WithEvents ilMMCSmall As ImageList
    Friend WithEvents ToolTip1 As ToolTip
End Class
