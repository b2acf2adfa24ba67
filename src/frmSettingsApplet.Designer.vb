<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettingsApplet
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livSettingsApplet = New System.Windows.Forms.ListView()
        Me.chDisplayName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chInfoTip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilSettingsAppletLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilSettingsAppletSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'livSettingsApplet
        '
        Me.livSettingsApplet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livSettingsApplet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livSettingsApplet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livSettingsApplet.LargeImageList = Me.ilSettingsAppletLarge
        Me.livSettingsApplet.Location = New System.Drawing.Point(0, 0)
        Me.livSettingsApplet.Name = "livSettingsApplet"
        Me.livSettingsApplet.ShowItemToolTips = True
        Me.livSettingsApplet.Size = New System.Drawing.Size(680, 539)
        Me.livSettingsApplet.SmallImageList = Me.ilSettingsAppletSmall
        Me.livSettingsApplet.TabIndex = 1
        Me.livSettingsApplet.UseCompatibleStateImageBehavior = False
        Me.livSettingsApplet.View = System.Windows.Forms.View.Details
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
        Me.chArg.Text = "引數"
        '
        'chInfoTip
        '
        Me.chInfoTip.Text = "提示說明"
        '
        'chIconPath
        '
        Me.chIconPath.Text = "圖示路徑"
        '
        'chIconIndex
        '
        Me.chIconIndex.Text = "指定索引"
        '
        'ilSettingsAppletLarge
        '
        Me.ilSettingsAppletLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSettingsAppletLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilSettingsAppletLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilSettingsAppletSmall
        '
        Me.ilSettingsAppletSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSettingsAppletSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilSettingsAppletSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmModernSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(680, 539)
        Me.Controls.Add(Me.livSettingsApplet)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmModernSettings"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livSettingsApplet As ListView
    Friend WithEvents ilSettingsAppletLarge As ImageList
    Friend WithEvents ilSettingsAppletSmall As ImageList
    Friend WithEvents chDisplayName As ColumnHeader
    Friend WithEvents chFilePath As ColumnHeader
    Friend WithEvents chArg As ColumnHeader
    Friend WithEvents chInfoTip As ColumnHeader
    Friend WithEvents chIconPath As ColumnHeader
    Friend WithEvents chIconIndex As ColumnHeader
End Class
