' Stand-in for the maker's W10MPCL library, written from this program's calls.
' Main-window helpers: child windows, cursor, scale and looks, the lists' menu, sort and find, the toast.
Imports DevComponents.DotNetBar

Namespace W10MPCL

    Partial Public Class FormSetting
        ''' <summary>Creates the form when it is Nothing or disposed, and shows it maximized as an MDI child of parent.</summary>
        Public Shared Sub LoadActivateMDIForm(Of T As {Form, New})(ByRef form As T, parent As Form)
            If form Is Nothing OrElse form.IsDisposed Then form = New T With {.MdiParent = parent}
            form.WindowState = FormWindowState.Maximized
            form.Show()
            form.Activate()
        End Sub

        ''' <summary>Only the clicked button of the panel stays checked.</summary>
        Public Shared Sub KeepClickedSelected(itemPanel As ItemPanel, clicked As ButtonItem)
            For Each item In itemPanel.Items.OfType(Of ButtonItem)()
                item.Checked = item Is clicked
            Next
        End Sub

        ''' <summary>sender: the control that asked, when it is one, shows the cursor too.</summary>
        Public Shared Sub WaitCursor(isOn As Boolean, form As Form, Optional sender As Object = Nothing)
            Dim cursor = If(isOn, Cursors.WaitCursor, Cursors.Default)
            form.Cursor = cursor
            If TypeOf sender Is Control Then DirectCast(sender, Control).Cursor = cursor
        End Sub

        Public Shared Function GetScalingFactor() As Single
            Return DPI.GetDPIScale()
        End Function

        ''' <summary>Every control on the form takes the system's message font size.</summary>
        Public Shared Sub SetFormAllControlsFontSize(form As Form)
            SetFontSize(form.Controls, SystemFonts.MessageBoxFont.SizeInPoints)
        End Sub

        Private Shared Sub SetFontSize(controls As Control.ControlCollection, size As Single)
            For Each c As Control In controls
                c.Font = New Font(c.Font.FontFamily, size, c.Font.Style)
                SetFontSize(c.Controls, size)
            Next
        End Sub

        ''' <summary>The MDI client area takes the form's own colour instead of the sunken dark one.</summary>
        Public Shared Sub SetMDIClientFlat(form As Form)
            For Each client In form.Controls.OfType(Of MdiClient)()
                client.BackColor = form.BackColor
            Next
        End Sub

        ''' <summary>spacing: pixels between the panel's buttons; buttonHeight: their least height; both times the screen's scale.</summary>
        Public Shared Sub SetItemPanelButtonSizeByDPI(itemPanel As ItemPanel, spacing As Integer, buttonHeight As Integer)
            Dim scale = DPI.GetDPIScale()
            itemPanel.ItemSpacing = CInt(spacing * scale)
            For Each c In itemPanel.Controls.OfType(Of ButtonBase)()
                c.MinimumSize = New Size(0, CInt(buttonHeight * scale))
            Next
            itemPanel.PerformLayout()
        End Sub

        ''' <summary>The check box's sign at 13 pixels times the screen's scale.</summary>
        Public Shared Sub SetCheckBoxItemImages(checkBox As CheckBoxItem)
            Dim side = CInt(13 * DPI.GetDPIScale())
            checkBox.CheckSignSize = New Size(side, side)
        End Sub

        ''' <summary>The bar's buttons are at least minWidth pixels times the screen's scale wide.</summary>
        Public Shared Sub SetBarButtonMinWidth(bar As Bar, minWidth As Integer)
            Dim width = CInt(minWidth * DPI.GetDPIScale())
            For Each c In bar.Controls.OfType(Of ButtonBase)()
                c.MinimumSize = New Size(width, 0)
            Next
            bar.PerformLayout()
        End Sub
    End Class

    Public Class DPI
        Private Shared scale As Single

        ''' <summary>The screen's DPI over 96.</summary>
        Public Shared Function GetDPIScale() As Single
            If scale = 0 Then
                Using g = Graphics.FromHwnd(IntPtr.Zero)
                    scale = g.DpiX / 96
                End Using
            End If
            Return scale
        End Function
    End Class

    Public Class SetDotNetBar
        ''' <summary>The symbols of the form's bar and panel buttons take the highlight colour.</summary>
        Public Shared Sub SetSymbolIconColor(form As Form)
            For Each container In AllControls(form).OfType(Of ItemContainer)()
                For Each item In container.Items.OfType(Of ButtonItem)()
                    item.SymbolColor = SystemColors.Highlight
                Next
            Next
        End Sub

        Private Shared Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
            For Each c As Control In parent.Controls
                Yield c
                For Each child In AllControls(c)
                    Yield child
                Next
            Next
        End Function
    End Class

    ''' <summary>The list's right-click menu: on an entry the bar's items, on empty space the given items.</summary>
    Public Class CreateDevContextMenu
        Private ReadOnly listView As ListView, bar As Bar, spaceItems As ButtonItem(), entryItems As IEnumerable

        ''' <summary>entryItems: what an entry's menu offers; Nothing: the bar's items.</summary>
        Public Sub New(listView As ListView, bar As Bar, spaceItems As ButtonItem(), entryItems As ButtonItem())
            Me.listView = listView
            Me.bar = bar
            Me.spaceItems = spaceItems
            Me.entryItems = entryItems
        End Sub

        ''' <summary>Sets the list's ContextMenuStrip, whose items are built each time it opens.</summary>
        Public Sub ContextMenuForListViewItem()
            Dim menu As New ContextMenuStrip
            AddHandler menu.Opening, Sub(sender, e)
                                         Fill(menu)
                                         e.Cancel = menu.Items.Count = 0
                                     End Sub
            listView.ContextMenuStrip = menu
        End Sub

        Private Sub Fill(menu As ContextMenuStrip)
            Dim p = listView.PointToClient(Control.MousePosition)
            Dim hit = listView.GetItemAt(p.X, p.Y)
            If hit IsNot Nothing AndAlso Not hit.Selected Then
                listView.SelectedItems.Clear()
                hit.Selected = True
            End If
            menu.Items.Clear()
            For Each item In If(listView.SelectedItems.Count > 0, If(entryItems, bar.Items), spaceItems)
                Dim menuItem = MenuItemFor(item)
                If menuItem IsNot Nothing Then menu.Items.Add(menuItem)
            Next
        End Sub

        ''' <summary>A ButtonItem with its sub items, or a CheckBoxItem, as on the bar; a click runs it.</summary>
        Private Function MenuItemFor(item As BaseItem) As ToolStripMenuItem
            If Not item.Visible OrElse Not (TypeOf item Is ButtonItem OrElse TypeOf item Is CheckBoxItem) Then Return Nothing
            Dim menuItem As New ToolStripMenuItem(item.Text) With {.Enabled = item.Enabled, .Checked = item.Checked, .Tag = item}
            For Each subItem In item.SubItems
                Dim child = MenuItemFor(subItem)
                If child IsNot Nothing Then menuItem.DropDownItems.Add(child)
            Next
            If menuItem.DropDownItems.Count = 0 Then AddHandler menuItem.Click, Sub() item.RaiseClick()
            Return menuItem
        End Function
    End Class

    ''' <summary>Compares the entries' texts in one column, ignoring case.</summary>
    Public Class ListViewItemSorter
        Implements IComparer

        Private ReadOnly column As Integer, order As SortOrder

        Private Sub New(column As Integer, order As SortOrder)
            Me.column = column
            Me.order = order
        End Sub

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim result = String.Compare(ColumnText(x), ColumnText(y), StringComparison.CurrentCultureIgnoreCase)
            Return If(order = SortOrder.Descending, -result, result)
        End Function

        Private Function ColumnText(item As Object) As String
            Dim subItems = DirectCast(item, ListViewItem).SubItems
            Return If(column < subItems.Count, subItems(column).Text, "")
        End Function

        ''' <summary>Sorts by the column; None leaves the entries in their order.</summary>
        Public Shared Sub SortColumn(listView As ListView, column As Integer, order As SortOrder)
            listView.ListViewItemSorter = If(order = SortOrder.None, Nothing, New ListViewItemSorter(column, order))
            If order <> SortOrder.None Then listView.Sort()
        End Sub

        ''' <summary>Sorts the other way than lastOrder (None: ascending) and returns the new order.</summary>
        Public Shared Function SortColumnInvertLastOrder(listView As ListView, column As Integer, lastOrder As SortOrder) As SortOrder
            Dim order = If(lastOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
            SortColumn(listView, column, order)
            Return order
        End Function
    End Class

    Public Class SetListView
        ''' <summary>Counts and marks (yellow, the first brought into view) the entries whose text in one of
        ''' the columns holds the text, ignoring case; "" gives 0 and clears the marks.
        ''' columns: the indexes of the columns searched (New Byte(0) {} is column 0, the name).</summary>
        Public Shared Function GetMatchedListViewItemCount(listView As ListView, text As String, columns As Byte()) As Integer
            Dim count = 0
            For Each item As ListViewItem In listView.Items
                Dim match = text <> "" AndAlso columns.Any(Function(c) c < item.SubItems.Count AndAlso
                    item.SubItems(c).Text.IndexOf(text, StringComparison.CurrentCultureIgnoreCase) >= 0)
                item.BackColor = If(match, Color.Yellow, listView.BackColor)
                If match Then
                    If count = 0 Then item.EnsureVisible()
                    count += 1
                End If
            Next
            Return count
        End Function
    End Class

    Public Class ShowHelpTip
        ''' <summary>Shows the text in a borderless window over the form in its middle (eToastPosition.MiddleCenter) for the milliseconds, without waiting.</summary>
        Public Shared Sub ToastNotification(form As Form, text As String, milliseconds As Integer, position As eToastPosition)
            Dim label As New Label With {.Text = text, .AutoSize = True, .Padding = New Padding(12), .ForeColor = Color.White, .Font = form.Font}
            Dim tip As New Form With {.FormBorderStyle = FormBorderStyle.None, .ShowInTaskbar = False, .StartPosition = FormStartPosition.Manual,
                                      .BackColor = Color.FromArgb(64, 64, 64), .ClientSize = label.PreferredSize, .Text = text}
            tip.Controls.Add(label)
            Dim b = form.Bounds
            tip.Location = New Point(b.Left + (b.Width - tip.Width) \ 2, b.Top + (b.Height - tip.Height) \ 2)
            Dim timer As New Timer With {.Interval = milliseconds}
            AddHandler timer.Tick, Sub()
                                       timer.Dispose()
                                       tip.Close()
                                   End Sub
            tip.Show(form)
            timer.Start()
        End Sub
    End Class

End Namespace
