' Stand-in for DevComponents.DotNetBar, written from this program's calls.
' Items are drawn by the Bar or ItemPanel that holds them; each change of an item is shown there at once.
Namespace DevComponents.DotNetBar

    Public Class SubItemsCollection
        Inherits Collection(Of BaseItem)

        Private ReadOnly owner As Object

        Friend Sub New(owner As Object)
            Me.owner = owner
        End Sub

        Public Sub AddRange(items As BaseItem())
            For Each i In items
                Add(i)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As BaseItem)
            item.Parent = owner
            MyBase.InsertItem(index, item)
            item.Changed()
        End Sub
    End Class

    Public Class BaseItem
        Inherits Component

        Private _name As String = "", _text As String = "", _image As Image
        Private _enabled As Boolean = True, _visible As Boolean = True, _checked As Boolean, _beginGroup As Boolean
        Friend Parent As Object

        Public Event Click As EventHandler

        Public ReadOnly Property SubItems As SubItemsCollection

        Public Sub New()
            SubItems = New SubItemsCollection(Me)
        End Sub

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
                Changed()
            End Set
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value
                Changed()
            End Set
        End Property

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                Changed()
            End Set
        End Property

        Public Property BeginGroup As Boolean
            Get
                Return _beginGroup
            End Get
            Set(value As Boolean)
                _beginGroup = value
                Changed()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                Changed()
            End Set
        End Property

        ''' <summary>The Bar or ItemPanel that holds this item, directly or through a parent item.</summary>
        Friend ReadOnly Property Host As ItemContainer
            Get
                Dim p As Object = Parent
                While TypeOf p Is BaseItem
                    p = DirectCast(p, BaseItem).Parent
                End While
                Return TryCast(p, ItemContainer)
            End Get
        End Property

        Friend Sub Changed()
            If Host IsNot Nothing Then Host.UpdateItems()
        End Sub

        ''' <summary>Acts as a user's click: nothing while disabled, else Click and then the ItemPanel's ItemClick.</summary>
        Public Overridable Sub RaiseClick()
            If Not Enabled Then Return
            RaiseEvent Click(Me, EventArgs.Empty)
            If TypeOf Host Is ItemPanel Then DirectCast(Host, ItemPanel).OnItemClick(Me)
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        ''' <summary>
        ''' Symbol, SymbolSet, SymbolSize and SymbolColor are stored only: the drawn Button shows
        ''' Image and never a symbol glyph, where DotNetBar draws the symbol as the item's icon.
        ''' </summary>
        Public Property Symbol As String = ""
        Public Property SymbolSet As eSymbolSet
        Public Property SymbolSize As Single
        Public Property SymbolColor As Color
        Public Property ButtonStyle As eButtonStyle
        Public Property ImagePosition As eImagePosition
        Public Property AutoExpandOnClick As Boolean
    End Class

    Public Class CheckBoxItem
        Inherits BaseItem

        ''' <summary>
        ''' Ignored; the CheckBox keeps its default check mark size, unlike DotNetBar.
        ''' </summary>
        Public Property CheckSignSize As Size

        Public Overrides Sub RaiseClick()
            If Enabled Then Checked = Not Checked
            MyBase.RaiseClick()
        End Sub
    End Class

    Public Class ControlContainerItem
        Inherits BaseItem

        Private _control As Control

        Public Property AllowItemResize As Boolean
        Public Property ItemAlignment As eItemAlignment
        Public Property MenuVisibility As eMenuVisibility
        Public Property Stretch As Boolean

        Public Property Control As Control
            Get
                Return _control
            End Get
            Set(value As Control)
                _control = value
                Changed()
            End Set
        End Property
    End Class

End Namespace
