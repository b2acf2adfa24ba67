' Stand-in for DevComponents.DotNetBar, written from this program's calls.
' Bar and ItemPanel draw their items as Windows Forms controls: a ButtonItem as a Button (named after the item,
' with the item in its Tag), a CheckBoxItem as a CheckBox, a ControlContainerItem as its own Control.
Namespace DevComponents.DotNetBar

    ''' <summary>
    ''' Stored only; these stubs never read it, unlike DotNetBar, where style settings paint a
    ''' control's background and border.
    ''' </summary>
    Public Class StyleSettings
        Public Property [Class] As String = ""
        Public Property CornerType As eCornerType
    End Class

    Public MustInherit Class ItemContainer
        Inherits Panel

        Private ReadOnly itemControls As New Dictionary(Of BaseItem, Control)
        Private ReadOnly dropDown As New ContextMenuStrip

        Public ReadOnly Property Items As SubItemsCollection

        Friend Sub New()
            Items = New SubItemsCollection(Me)
        End Sub

        Friend Sub UpdateItems()
            For Each item In Items
                Dim c = ItemControl(item)
                If c Is Nothing Then Continue For
                c.Visible = item.Visible
                If TypeOf item Is ControlContainerItem Then Continue For
                c.Name = item.Name
                c.Text = item.Text & If(item.SubItems.Count > 0, " ▼", "")
                c.Enabled = item.Enabled
                If TypeOf c Is CheckBox Then
                    DirectCast(c, CheckBox).Checked = item.Checked
                Else
                    DirectCast(c, Button).Image = item.Image
                    c.BackColor = If(item.Checked, SystemColors.Highlight, Color.Empty)
                    c.ForeColor = If(item.Checked, SystemColors.HighlightText, Color.Empty)
                End If
            Next
            PerformLayout()
        End Sub

        Private Function ItemControl(item As BaseItem) As Control
            If TypeOf item Is ControlContainerItem Then
                Dim cc = DirectCast(item, ControlContainerItem).Control
                If cc Is Nothing Then Return Nothing
                cc.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                If cc.Parent IsNot Me Then Controls.Add(cc)
                Return cc
            End If
            Dim c As Control = Nothing
            If itemControls.TryGetValue(item, c) Then Return c
            If TypeOf item Is CheckBoxItem Then
                c = New CheckBox With {.AutoCheck = False}
            Else
                Dim b As New Button With {.FlatStyle = FlatStyle.Flat, .TextImageRelation = TextImageRelation.ImageAboveText}
                b.FlatAppearance.BorderSize = 0
                c = b
            End If
            c.Tag = item
            AddHandler c.Click, Sub() ItemControlClick(item, c)
            itemControls.Add(item, c)
            Controls.Add(c)
            Return c
        End Function

        Private Sub ItemControlClick(item As BaseItem, c As Control)
            item.RaiseClick()
            Dim bi = TryCast(item, ButtonItem)
            If bi Is Nothing OrElse Not bi.AutoExpandOnClick OrElse bi.SubItems.Count = 0 Then Return
            dropDown.Items.Clear()
            For Each subItem In bi.SubItems
                Dim s = subItem
                ' Only one level is built here: a sub-item's own SubItems get no submenu and
                ' hidden sub-items still appear, unlike DotNetBar, which opens nested popups.
                Dim mi As New ToolStripMenuItem(s.Text) With {.Checked = s.Checked, .Enabled = s.Enabled}
                AddHandler mi.Click, Sub() s.RaiseClick()
                dropDown.Items.Add(mi)
            Next
            dropDown.Show(c, 0, c.Height)
        End Sub

        ''' <summary>Places the control of a visible item at pos (x for a Bar, y for an ItemPanel); returns the next pos.</summary>
        Friend MustOverride Function PlaceItem(item As BaseItem, c As Control, pos As Integer) As Integer

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            Dim pos As Integer = 2
            For Each item In Items
                Dim c = ItemControl(item)
                If c Is Nothing OrElse Not item.Visible Then Continue For
                If item.BeginGroup AndAlso pos > 2 Then pos += 8
                pos = PlaceItem(item, c, pos)
            Next
            MyBase.OnLayout(e)
        End Sub
    End Class

    Public Class Bar
        Inherits ItemContainer
        Implements ISupportInitialize

        Public Property IsMaximized As Boolean
        Public Property Stretch As Boolean
        Public Property Style As eDotNetBarStyle
        ''' <summary>
        ''' Stored only, as are IsMaximized, Stretch and Style: items stay in one row and run past
        ''' the right edge, where DotNetBar wraps a docked bar's items when this is set.
        ''' </summary>
        Public Property WrapItemsDock As Boolean

        Public Sub New()
            BackColor = SystemColors.Control
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout()
        End Sub

        Friend Overrides Function PlaceItem(item As BaseItem, c As Control, pos As Integer) As Integer
            Dim width = If(TypeOf c Is CheckBox, c.PreferredSize.Width, TextRenderer.MeasureText(c.Text, Font).Width + 24)
            c.SetBounds(pos, 2, width, ClientSize.Height - 4)
            Return pos + c.Width + 2
        End Function
    End Class

    Public Class ItemPanel
        Inherits ItemContainer

        Public Event ItemClick As EventHandler

        Public ReadOnly Property BackgroundStyle As New StyleSettings
        Public Property ContainerControlProcessDialogKey As Boolean
        Public Property DragDropSupport As Boolean
        Public Property ItemSpacing As Integer
        ''' <summary>
        ''' Stored only: items always stack vertically, whereas DotNetBar lays them out in a row
        ''' when this is set to horizontal.
        ''' </summary>
        Public Property LayoutOrientation As eOrientation
        Public Property LicenseKey As String = ""
        Public Property ReserveLeftSpace As Boolean
        Public Property Style As eDotNetBarStyle

        Friend Sub OnItemClick(item As BaseItem)
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub

        Friend Overrides Function PlaceItem(item As BaseItem, c As Control, pos As Integer) As Integer
            Dim y = pos + AutoScrollPosition.Y
            Dim cc = TryCast(item, ControlContainerItem)
            If cc Is Nothing Then
                c.SetBounds(4, y, ClientSize.Width - 8, Font.Height + 16)
                DirectCast(c, ButtonBase).TextAlign = ContentAlignment.MiddleLeft
            ElseIf cc.Stretch Then
                c.SetBounds(4, y, ClientSize.Width - 8, c.Height)
            Else
                c.Location = New Point((ClientSize.Width - c.Width) \ 2, y)
            End If
            Return pos + c.Height + ItemSpacing
        End Function
    End Class

End Namespace
