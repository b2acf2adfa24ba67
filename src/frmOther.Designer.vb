Imports W10MPCL.MultiLanguage

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOther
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
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup(Language.strOther, System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup(Language.strRelativeTools, System.Windows.Forms.HorizontalAlignment.Left)
        Me.livOther = New System.Windows.Forms.ListView()
        Me.ilOtherLarge = New System.Windows.Forms.ImageList(Me.components)
        Me.ilOtherSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'livOther
        '
        Me.livOther.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.livOther.Dock = System.Windows.Forms.DockStyle.Fill
        ListViewGroup1.Header = Language.strOther
        ListViewGroup1.Name = "ListViewGroup2"
        ListViewGroup2.Header = Language.strRelativeTools
        ListViewGroup2.Name = "ListViewGroup3"
        Me.livOther.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup2})
        Me.livOther.HideSelection = False
        Me.livOther.LargeImageList = Me.ilOtherLarge
        Me.livOther.Location = New System.Drawing.Point(0, 0)
        Me.livOther.Name = "livOther"
        Me.livOther.ShowItemToolTips = True
        Me.livOther.Size = New System.Drawing.Size(670, 539)
        Me.livOther.SmallImageList = Me.ilOtherSmall
        Me.livOther.TabIndex = 0
        Me.livOther.UseCompatibleStateImageBehavior = False
        Me.livOther.View = System.Windows.Forms.View.Details
        '
        'ilOtherLarge
        '
        Me.ilOtherLarge.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilOtherLarge.ImageSize = New System.Drawing.Size(32, 32)
        Me.ilOtherLarge.TransparentColor = System.Drawing.Color.Transparent
        '
        'ilOtherSmall
        '
        Me.ilOtherSmall.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilOtherSmall.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilOtherSmall.TransparentColor = System.Drawing.Color.Transparent
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 200
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 200
        Me.ToolTip1.ReshowDelay = 40
        '
        'frmOther
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(670, 539)
        Me.Controls.Add(Me.livOther)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 6, 3, 6)
        Me.Name = "frmOther"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents livOther As System.Windows.Forms.ListView
    Friend WithEvents ilOtherLarge As System.Windows.Forms.ImageList
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    Friend WithEvents ilOtherSmall As System.Windows.Forms.ImageList
End Class
