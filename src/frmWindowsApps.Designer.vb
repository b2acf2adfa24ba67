<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWindowsApps
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ilWindowsAppLarge As System.Windows.Forms.ImageList
    Friend WithEvents livWindowsApp As System.Windows.Forms.ListView
    Friend WithEvents ilWindowsAppSmall As System.Windows.Forms.ImageList
    Friend WithEvents chDisplayName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFilePath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chArg As System.Windows.Forms.ColumnHeader
    Friend WithEvents chInfoTip As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIconPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents chIconIndex As System.Windows.Forms.ColumnHeader
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.ilWindowsAppLarge = New System.Windows.Forms.ImageList(components)
        Me.livWindowsApp = New System.Windows.Forms.ListView
        Me.chDisplayName = New System.Windows.Forms.ColumnHeader
        Me.chFilePath = New System.Windows.Forms.ColumnHeader
        Me.chArg = New System.Windows.Forms.ColumnHeader
        Me.chInfoTip = New System.Windows.Forms.ColumnHeader
        Me.chIconPath = New System.Windows.Forms.ColumnHeader
        Me.chIconIndex = New System.Windows.Forms.ColumnHeader
        Me.ilWindowsAppSmall = New System.Windows.Forms.ImageList(components)
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'ilWindowsAppLarge
        '
        Me.ilWindowsAppLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilWindowsAppLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilWindowsAppLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'livWindowsApp
        '
        Me.livWindowsApp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livWindowsApp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chDisplayName, Me.chFilePath, Me.chArg, Me.chInfoTip, Me.chIconPath, Me.chIconIndex})
        Me.livWindowsApp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livWindowsApp.HideSelection = False
        Me.livWindowsApp.LargeImageList = Me.ilWindowsAppLarge
        Me.livWindowsApp.Location = New System.Drawing.Point(0, 0)
        Me.livWindowsApp.Name = "livWindowsApp"
        Me.livWindowsApp.ShowItemToolTips = True
        Me.livWindowsApp.Size = New System.Drawing.Size(670, 539)
        Me.livWindowsApp.SmallImageList = Me.ilWindowsAppSmall
        Me.livWindowsApp.TabIndex = 1
        Me.livWindowsApp.UseCompatibleStateImageBehavior = False
        Me.livWindowsApp.View = System.Windows.Forms.View.Details
        '
        'chDisplayName
        '
        Me.chDisplayName.Text = "DisplayName"
        '
        'chFilePath
        '
        Me.chFilePath.Text = "FilePath"
        '
        'chArg
        '
        Me.chArg.Text = "Arg"
        '
        'chInfoTip
        '
        Me.chInfoTip.Text = "InfoTip"
        '
        'chIconPath
        '
        Me.chIconPath.Text = "IconPath"
        '
        'chIconIndex
        '
        Me.chIconIndex.Text = "IconIndex"
        '
        'ilWindowsAppSmall
        '
        Me.ilWindowsAppSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilWindowsAppSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilWindowsAppSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmWindowsApps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livWindowsApp)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.Name = "frmWindowsApps"
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
