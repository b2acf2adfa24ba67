Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommon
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livCommon = New System.Windows.Forms.ListView()
        Me.chDisplayName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chInfoTip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilCommonLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilCommonSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livCommon
        '
        Me.livCommon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livCommon.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livCommon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livCommon.HideSelection = False
        Me.livCommon.LargeImageList = Me.ilCommonLarge
        Me.livCommon.Location = New System.Drawing.Point(0, 0)
        Me.livCommon.Name = "livCommon"
        Me.livCommon.ShowItemToolTips = True
        Me.livCommon.Size = New System.Drawing.Size(670, 539)
        Me.livCommon.SmallImageList = Me.ilCommonSmall
        Me.livCommon.TabIndex = 0
        Me.livCommon.UseCompatibleStateImageBehavior = False
        Me.livCommon.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "顯示名稱"
        '
        'chFilePath
        '
        Me.chFilePath.Text = "檔案位置"
        '
        'chArg
        '
        Me.chArg.Text = "參數"
        '
        'chInfoTip
        '
        Me.chInfoTip.Text = "工具提示"
        '
        'chIconPath
        '
        Me.chIconPath.Text = "圖示位置"
        '
        'chIconIndex
        '
        Me.chIconIndex.Text = "圖示編號"
        '
        'ilCommonLarge
        '
        Me.ilCommonLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCommonLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilCommonLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilCommonSmall
        '
        Me.ilCommonSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCommonSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilCommonSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmCommon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livCommon)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmCommon"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents livCommon As System.Windows.Forms.ListView
    Friend WithEvents ilCommonLarge As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ilCommonSmall As ImageList
    Friend WithEvents chDisplayName As ColumnHeader
    Friend WithEvents chFilePath As ColumnHeader
    Friend WithEvents chArg As ColumnHeader
    Friend WithEvents chInfoTip As ColumnHeader
    Friend WithEvents chIconPath As ColumnHeader
    Friend WithEvents chIconIndex As ColumnHeader
End Class
