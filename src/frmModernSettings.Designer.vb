<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModernSettings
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
        Me.livModernSettings = New System.Windows.Forms.ListView()
        Me.ilModernSettings = New System.Windows.Forms.ImageList(Me.components)
        Me.ilModernSettingsSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'livModernSettings
        '
        Me.livModernSettings.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livModernSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livModernSettings.LargeImageList = Me.ilModernSettings
        Me.livModernSettings.Location = New System.Drawing.Point(0, 0)
        Me.livModernSettings.Name = "livModernSettings"
        Me.livModernSettings.ShowItemToolTips = True
        Me.livModernSettings.Size = New System.Drawing.Size(646, 489)
        Me.livModernSettings.SmallImageList = Me.ilModernSettingsSmall
        Me.livModernSettings.TabIndex = 1
        Me.livModernSettings.UseCompatibleStateImageBehavior = False
        '
        'ilModernSettings
        '
        Me.ilModernSettings.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilModernSettings.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilModernSettings.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilModernSettingsSmall
        '
        Me.ilModernSettingsSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilModernSettingsSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilModernSettingsSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmModernSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livModernSettings)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmModernSettings"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents livModernSettings As System.Windows.Forms.ListView
    Friend WithEvents ilModernSettings As System.Windows.Forms.ImageList
    Friend WithEvents ilModernSettingsSmall As System.Windows.Forms.ImageList
End Class
