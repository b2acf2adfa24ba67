<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSecurity
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.livSecurity = New System.Windows.Forms.ListView()
        Me.ilSecurity = New System.Windows.Forms.ImageList(Me.components)
        Me.ilSecuritySmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livSecurity
        '
        Me.livSecurity.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livSecurity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livSecurity.LargeImageList = Me.ilSecurity
        Me.livSecurity.Location = New System.Drawing.Point(0, 0)
        Me.livSecurity.Name = "livSecurity"
        Me.livSecurity.ShowItemToolTips = True
        Me.livSecurity.Size = New System.Drawing.Size(646, 489)
        Me.livSecurity.SmallImageList = Me.ilSecuritySmall
        Me.livSecurity.TabIndex = 0
        Me.livSecurity.UseCompatibleStateImageBehavior = False
        '
        'ilSecurity
        '
        Me.ilSecurity.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSecurity.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilSecurity.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilSecuritySmall
        '
        Me.ilSecuritySmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSecuritySmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilSecuritySmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livSecurity)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmSecurity"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livSecurity As ListView
    Friend WithEvents ilSecurity As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ilSecuritySmall As ImageList
End Class
