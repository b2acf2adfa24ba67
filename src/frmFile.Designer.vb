<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFile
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
        Me.livFile = New System.Windows.Forms.ListView()
        Me.ilFile = New System.Windows.Forms.ImageList(Me.components)
        Me.ilFileSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livFile
        '
        Me.livFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livFile.LargeImageList = Me.ilFile
        Me.livFile.Location = New System.Drawing.Point(0, 0)
        Me.livFile.Name = "livFile"
        Me.livFile.ShowItemToolTips = True
        Me.livFile.Size = New System.Drawing.Size(646, 489)
        Me.livFile.SmallImageList = Me.ilFileSmall
        Me.livFile.TabIndex = 0
        Me.livFile.UseCompatibleStateImageBehavior = False
        '
        'ilFile
        '
        Me.ilFile.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFile.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilFile.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilFileSmall
        '
        Me.ilFileSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilFileSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilFileSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmFile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livFile)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmFile"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents livFile As ListView
    Friend WithEvents ilFile As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ilFileSmall As ImageList
End Class
