<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDevices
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
        Me.livDevice = New System.Windows.Forms.ListView()
        Me.ilDevice = New System.Windows.Forms.ImageList(Me.components)
        Me.ilDeviceSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livDevice
        '
        Me.livDevice.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livDevice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livDevice.LargeImageList = Me.ilDevice
        Me.livDevice.Location = New System.Drawing.Point(0, 0)
        Me.livDevice.Name = "livDevice"
        Me.livDevice.ShowItemToolTips = True
        Me.livDevice.Size = New System.Drawing.Size(646, 489)
        Me.livDevice.SmallImageList = Me.ilDeviceSmall
        Me.livDevice.TabIndex = 0
        Me.livDevice.UseCompatibleStateImageBehavior = False
        '
        'ilDevice
        '
        Me.ilDevice.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilDevice.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilDevice.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilDeviceSmall
        '
        Me.ilDeviceSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilDeviceSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilDeviceSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmDevices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livDevice)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmDevices"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livDevice As System.Windows.Forms.ListView
    Friend WithEvents ilDevice As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ilDeviceSmall As System.Windows.Forms.ImageList
End Class
