<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisk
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livDisk = New System.Windows.Forms.ListView()
        Me.ilDisk = New System.Windows.Forms.ImageList(Me.components)
        Me.ilDiskSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livDisk
        '
        Me.livDisk.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livDisk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livDisk.LargeImageList = Me.ilDisk
        Me.livDisk.Location = New System.Drawing.Point(0, 0)
        Me.livDisk.Name = "livDisk"
        Me.livDisk.ShowItemToolTips = True
        Me.livDisk.Size = New System.Drawing.Size(646, 489)
        Me.livDisk.SmallImageList = Me.ilDiskSmall
        Me.livDisk.TabIndex = 0
        Me.livDisk.UseCompatibleStateImageBehavior = False
        '
        'ilDisk
        '
        Me.ilDisk.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilDisk.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilDisk.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilDiskSmall
        '
        Me.ilDiskSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilDiskSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilDiskSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmDisk
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livDisk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmDisk"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents livDisk As ListView
    Friend WithEvents ilDisk As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ilDiskSmall As ImageList
End Class
