<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNetwork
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
        Me.livNetwork = New System.Windows.Forms.ListView()
        Me.ilNetwork = New System.Windows.Forms.ImageList(Me.components)
        Me.ilNetworkSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livNetwork
        '
        Me.livNetwork.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livNetwork.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livNetwork.LargeImageList = Me.ilNetwork
        Me.livNetwork.Location = New System.Drawing.Point(0, 0)
        Me.livNetwork.Name = "livNetwork"
        Me.livNetwork.ShowItemToolTips = True
        Me.livNetwork.Size = New System.Drawing.Size(646, 489)
        Me.livNetwork.SmallImageList = Me.ilNetworkSmall
        Me.livNetwork.TabIndex = 0
        Me.livNetwork.UseCompatibleStateImageBehavior = False
        '
        'ilNetwork
        '
        Me.ilNetwork.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilNetwork.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilNetwork.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilNetworkSmall
        '
        Me.ilNetworkSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilNetworkSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilNetworkSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmNetwork
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livNetwork)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmNetwork"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livNetwork As ListView
    Friend WithEvents ilNetwork As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents ilNetworkSmall As ImageList
End Class
