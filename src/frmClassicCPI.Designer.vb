<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClassicCPI
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ilClassicCPI = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.livClassicCPI = New System.Windows.Forms.ListView()
        Me.ilClassicCPISmall = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ilClassicCPI
        '
        Me.ilClassicCPI.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilClassicCPI.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilClassicCPI.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'livClassicCPI
        '
        Me.livClassicCPI.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livClassicCPI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.livClassicCPI.LargeImageList = Me.ilClassicCPI
        Me.livClassicCPI.Location = New System.Drawing.Point(0, 0)
        Me.livClassicCPI.Name = "livClassicCPI"
        Me.livClassicCPI.ShowItemToolTips = True
        Me.livClassicCPI.Size = New System.Drawing.Size(646, 489)
        Me.livClassicCPI.SmallImageList = Me.ilClassicCPISmall
        Me.livClassicCPI.TabIndex = 2
        Me.livClassicCPI.UseCompatibleStateImageBehavior = False
        '
        'ilClassicCPISmall
        '
        Me.ilClassicCPISmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilClassicCPISmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilClassicCPISmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmClassicCPI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(646, 489)
        Me.Controls.Add(Me.livClassicCPI)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmClassicCPI"
        Me.Text = "CPI"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ilClassicCPI As ImageList
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents livClassicCPI As ListView
    Friend WithEvents ilClassicCPISmall As ImageList
End Class
