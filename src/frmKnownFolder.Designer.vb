<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmKnownFolder
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程式
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livKnownFolder = New System.Windows.Forms.ListView()
        Me.chDisplayName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chInfoTip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilKnownFolderLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilKnownFolderSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livKnownFolder
        '
        Me.livKnownFolder.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livKnownFolder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livKnownFolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livKnownFolder.HideSelection = False
        Me.livKnownFolder.LargeImageList = Me.ilKnownFolderLarge
        Me.livKnownFolder.Location = New System.Drawing.Point(0, 0)
        Me.livKnownFolder.MultiSelect = False
        Me.livKnownFolder.Name = "livKnownFolder"
        Me.livKnownFolder.ShowItemToolTips = True
        Me.livKnownFolder.Size = New System.Drawing.Size(670, 539)
        Me.livKnownFolder.SmallImageList = Me.ilKnownFolderSmall
        Me.livKnownFolder.TabIndex = 0
        Me.livKnownFolder.UseCompatibleStateImageBehavior = False
        Me.livKnownFolder.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "顯示名稱"
        '
        'chFilePath
        '
        Me.chFilePath.Text = "檔案路徑"
        '
        'chArg
        '
        Me.chArg.Text = "指令"
        '
        'chInfoTip
        '
        Me.chInfoTip.Text = "資訊提示"
        '
        'chIconPath
        '
        Me.chIconPath.Text = "圖示路徑"
        '
        'chIconIndex
        '
        Me.chIconIndex.Text = "圖示序號"
        '
        'ilKnownFolderLarge
        '
        Me.ilKnownFolderLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilKnownFolderLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilKnownFolderLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilKnownFolderSmall
        '
        Me.ilKnownFolderSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilKnownFolderSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilKnownFolderSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmKnownFolder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livKnownFolder)
        Me.Font = New System.Drawing.Font("新細明體", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmKnownFolder"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livKnownFolder As ListView
    Friend WithEvents ilKnownFolderLarge As ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ilKnownFolderSmall As ImageList
    Friend WithEvents chDisplayName As ColumnHeader
    Friend WithEvents chFilePath As ColumnHeader
    Friend WithEvents chArg As ColumnHeader
    Friend WithEvents chInfoTip As ColumnHeader
    Friend WithEvents chIconPath As ColumnHeader
    Friend WithEvents chIconIndex As ColumnHeader
End Class
