<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInitializing
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblInitializing = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblInitializing
        '
        Me.lblInitializing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInitializing.Name = "lblInitializing"
        Me.lblInitializing.Text = "正在初始化..."
        Me.lblInitializing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmInitializing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(240, 80)
        Me.Controls.Add(Me.lblInitializing)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmInitializing"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInitializing As System.Windows.Forms.Label
End Class
