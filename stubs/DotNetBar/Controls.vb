' Stand-in for DevComponents.DotNetBar, written from this program's calls.
' TextBoxX shows its watermark and its custom button's text as labels inside the box; ExpandableSplitter is a Splitter.
Namespace DevComponents.DotNetBar.Controls

    Public Class TextBoxButton
        Friend ReadOnly Label As New Label With {.Dock = DockStyle.Right, .AutoSize = True, .TextAlign = ContentAlignment.MiddleRight}

        ''' <summary>
        ''' Enabled and Symbol are ignored: the label never greys out or shows a symbol, unlike
        ''' DotNetBar's custom button.
        ''' </summary>
        Public Property Enabled As Boolean = True
        Public Property Symbol As String = ""

        Public Property SymbolColor As Color
            Get
                Return Label.ForeColor
            End Get
            Set(value As Color)
                Label.ForeColor = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return Label.Visible
            End Get
            Set(value As Boolean)
                Label.Visible = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return Label.Text
            End Get
            Set(value As String)
                Label.Text = value
            End Set
        End Property
    End Class

    Public Class TextBoxX
        Inherits TextBox

        Private ReadOnly watermark As New Label With {.Dock = DockStyle.Fill, .ForeColor = SystemColors.GrayText}

        Public ReadOnly Property Border As New StyleSettings
        Public ReadOnly Property ButtonCustom As New TextBoxButton
        ''' <summary>
        ''' Ignored, like Border, unlike DotNetBar, which paints this colour while the box is
        ''' disabled.
        ''' </summary>
        Public Property DisabledBackColor As Color
        Public Property PreventEnterBeep As Boolean

        Public Sub New()
            Controls.Add(watermark)
            Controls.Add(ButtonCustom.Label)
            AddHandler watermark.Click, Sub() Focus()
        End Sub

        Public Property WatermarkText As String
            Get
                Return watermark.Text
            End Get
            Set(value As String)
                watermark.Text = value
            End Set
        End Property

        Private Sub ShowWatermark()
            watermark.Visible = TextLength = 0 AndAlso Not Focused
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            ShowWatermark()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            ShowWatermark()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            ShowWatermark()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            If PreventEnterBeep AndAlso e.KeyChar = ControlChars.Cr Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

End Namespace

Namespace DevComponents.DotNetBar

    Public Class ExpandableSplitter
        Inherits Splitter

        Public Property BackColor2 As Color
        Public Property BackColor2SchemePart As eColorSchemePart
        Public Property BackColorSchemePart As eColorSchemePart
        Public Property ExpandFillColor As Color
        Public Property ExpandFillColorSchemePart As eColorSchemePart
        Public Property ExpandLineColor As Color
        Public Property ExpandLineColorSchemePart As eColorSchemePart
        Public Property GripDarkColor As Color
        Public Property GripDarkColorSchemePart As eColorSchemePart
        Public Property GripLightColor As Color
        Public Property GripLightColorSchemePart As eColorSchemePart
        Public Property HotBackColor As Color
        Public Property HotBackColor2 As Color
        Public Property HotBackColor2SchemePart As eColorSchemePart
        Public Property HotBackColorSchemePart As eColorSchemePart
        Public Property HotExpandFillColor As Color
        Public Property HotExpandFillColorSchemePart As eColorSchemePart
        Public Property HotExpandLineColor As Color
        Public Property HotExpandLineColorSchemePart As eColorSchemePart
        Public Property HotGripDarkColor As Color
        Public Property HotGripDarkColorSchemePart As eColorSchemePart
        Public Property HotGripLightColor As Color
        Public Property HotGripLightColorSchemePart As eColorSchemePart
        Public Property Style As eSplitterStyle

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ' BackColor2 fills the splitter in one solid colour, where DotNetBar blends BackColor
            ' into it. The other colour properties are ignored, and nothing expands or collapses.
            If Not BackColor2.IsEmpty Then e.Graphics.Clear(BackColor2)
        End Sub
    End Class

End Namespace
