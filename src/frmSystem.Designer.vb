<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSystem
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

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livSystem = New System.Windows.Forms.ListView()
        Me.ilSysCom = New System.Windows.Forms.ImageList(Me.components)
        Me.ilSysComSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livSystem
        '
        Me.livSystem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livSystem.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livSystem.LargeImageList = Me.ilSysCom
        Me.livSystem.Location = New System.Drawing.Point(0, 0)
        Me.livSystem.Name = "livSystem"
        Me.livSystem.ShowItemToolTips = True
        Me.livSystem.Size = New System.Drawing.Size(646, 489)
        Me.livSystem.SmallImageList = Me.ilSysComSmall
        Me.livSystem.TabIndex = 0
        Me.livSystem.UseCompatibleStateImageBehavior = False
        '
        'ilSysCom
        '
        Me.ilSysCom.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSysCom.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilSysCom.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilSysComSmall
        '
        Me.ilSysComSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSysComSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilSysComSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livSystem)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmSystem"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents livSystem As System.Windows.Forms.ListView
    Friend WithEvents ilSysCom As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ilSysComSmall As System.Windows.Forms.ImageList
End Class
