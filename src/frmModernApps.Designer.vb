<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModernApps
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ilModernApps = New System.Windows.Forms.ImageList(Me.components)
        Me.livModernApps = New System.Windows.Forms.ListView()
        Me.ilModernAppsSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'ilModernApps
        '
        Me.ilModernApps.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilModernApps.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilModernApps.TransparentColor = System.Drawing.Color.Transparent
        '
        'livModernApps
        '
        Me.livModernApps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livModernApps.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livModernApps.LargeImageList = Me.ilModernApps
        Me.livModernApps.Location = New System.Drawing.Point(0, 0)
        Me.livModernApps.Name = "livModernApps"
        Me.livModernApps.ShowItemToolTips = True
        Me.livModernApps.Size = New System.Drawing.Size(646, 489)
        Me.livModernApps.SmallImageList = Me.ilModernAppsSmall
        Me.livModernApps.TabIndex = 1
        Me.livModernApps.UseCompatibleStateImageBehavior = False
        '
        'ilModernAppsSmall
        '
        Me.ilModernAppsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilModernAppsSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilModernAppsSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmModernApps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livModernApps)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmModernApps"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolTip1 As Windows.Forms.ToolTip
    Friend WithEvents ilModernApps As Windows.Forms.ImageList
    Friend WithEvents livModernApps As Windows.Forms.ListView
    Friend WithEvents ilModernAppsSmall As Windows.Forms.ImageList
End Class
