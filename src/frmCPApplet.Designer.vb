<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCPApplet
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
        Me.ilCPAppetLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.livCPApplet = New System.Windows.Forms.ListView()
        Me.chDisplayName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chFilePath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chArg = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chInfoTip = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.chIconIndex = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ilCPAppletSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ilCPAppetLarge
        '
        Me.ilCPAppetLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCPAppetLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilCPAppetLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'livCPApplet
        '
        Me.livCPApplet.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livCPApplet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livCPApplet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livCPApplet.HideSelection = False
        Me.livCPApplet.LargeImageList = Me.ilCPAppetLarge
        Me.livCPApplet.Location = New System.Drawing.Point(0, 0)
        Me.livCPApplet.Name = "livCPApplet"
        Me.livCPApplet.ShowItemToolTips = True
        Me.livCPApplet.Size = New System.Drawing.Size(670, 539)
        Me.livCPApplet.SmallImageList = Me.ilCPAppletSmall
        Me.livCPApplet.TabIndex = 2
        Me.livCPApplet.UseCompatibleStateImageBehavior = False
        Me.livCPApplet.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "Name"
        '
        'chFilePath
        '
        Me.chFilePath.Text = "File Path"
        '
        'chArg
        '
        Me.chArg.Text = "Argument"
        '
        'chInfoTip
        '
        Me.chInfoTip.Text = "Info Tip"
        '
        'chIconPath
        '
        Me.chIconPath.Text = "Icon Path"
        '
        'chIconIndex
        '
        Me.chIconIndex.Text = "Icon Index"
        '
        'ilCPAppletSmall
        '
        Me.ilCPAppletSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilCPAppletSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilCPAppletSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmCPApplet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livCPApplet)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCPApplet"
        Me.Text = "Control Panel Applet"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ilCPAppetLarge As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents livCPApplet As System.Windows.Forms.ListView
    Friend WithEvents ilCPAppletSmall As System.Windows.Forms.ImageList
    Friend WithEvents chDisplayName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chArg As System.Windows.Forms.ColumnHeader
    Friend WithEvents chInfoTip As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIconPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIconIndex As System.Windows.Forms.ColumnHeader
End Class
