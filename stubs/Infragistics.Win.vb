' Stand-in for the Infragistics.Win base library: the shared enums, appearance objects, UI elements
' and the element filter interfaces that the program's controls and filter classes use.

Namespace Infragistics.Win

    Public Enum DefaultableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

    ''' <summary>Button look; any underlying value is accepted (a designer casts numbers to it).</summary>
    Public Enum UIElementButtonStyle
        [Default] = 0
        Office2003Button = 1
    End Enum

    ''' <summary>A part of a control that can be enabled and repainted on its own.</summary>
    Public Class UIElement
        Private ReadOnly _control As Control
        Private _enabled As Boolean = True

        Public Sub New(ByVal control As Control)
            _control = control
        End Sub

        ''' <summary>The control that shows this element.</summary>
        Public ReadOnly Property Control As Control
            Get
                Return _control
            End Get
        End Property

        Public Overridable Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                If _control IsNot Nothing Then _control.Enabled = value
            End Set
        End Property

        Public Sub Invalidate()
            If _control IsNot Nothing Then _control.Invalidate(True)
        End Sub
    End Class

    Public Class UIElementEventArgs
        Inherits EventArgs
        Private ReadOnly _element As UIElement

        Public Sub New(ByVal element As UIElement)
            _element = element
        End Sub

        Public ReadOnly Property Element As UIElement
            Get
                Return _element
            End Get
        End Property
    End Class

    Public Class FontData
        Private _bold As DefaultableBoolean
        Friend Changed As Action

        Public Property Bold As DefaultableBoolean
            Get
                Return _bold
            End Get
            Set(ByVal value As DefaultableBoolean)
                _bold = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property
    End Class

    ''' <summary>Look of a node: its image (an Image, an Icon or an image-list index) and font.</summary>
    Public Class Appearance
        Private _image As Object
        Private ReadOnly _fontData As New FontData()
        Friend Changed As Action

        Public Sub New()
            _fontData.Changed = Sub() If Changed IsNot Nothing Then Changed()
        End Sub

        Public Property Image As Object
            Get
                Return _image
            End Get
            Set(ByVal value As Object)
                _image = value
                If Changed IsNot Nothing Then Changed()
            End Set
        End Property

        Public ReadOnly Property FontData As FontData
            Get
                Return _fontData
            End Get
        End Property
    End Class

    ''' <summary>The keyed collections' common part: items in order, found by key (Nothing when no
    ''' item has it) or by index; enumeration walks a copy, so a loop may change the collection.</summary>
    Public MustInherit Class KeyedItemsCollection(Of T)
        Implements IEnumerable
        Friend ReadOnly Entries As New List(Of T)
        Private ReadOnly _keyOf As Func(Of T, String)

        Protected Sub New(ByVal keyOf As Func(Of T, String))
            _keyOf = keyOf
        End Sub

        ''' <summary>Appends item and returns it.</summary>
        Friend Function Append(ByVal item As T) As T
            Entries.Add(item)
            Return item
        End Function

        Default Public ReadOnly Property Item(ByVal key As String) As T
            Get
                Return Entries.Find(Function(i) _keyOf(i) = key)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return Entries(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Entries.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Entries.ToList().GetEnumerator()
        End Function
    End Class

    ''' <summary>Lets a class change the elements a control makes when it lays itself out.</summary>
    Public Interface IUIElementCreationFilter
        ''' <summary>Called before the children of parent are made; True means the filter made them.</summary>
        Function BeforeCreateChildElements(ByVal parent As UIElement) As Boolean
        ''' <summary>Called after the children of parent are made.</summary>
        Sub AfterCreateChildElements(ByVal parent As UIElement)
    End Interface

    ''' <summary>The phases of drawing an element that a draw filter may take over.</summary>
    <Flags()> Public Enum DrawPhase
        None = 0
        BeforeDrawElement = 1
        AfterDrawElement = 2
    End Enum

    ''' <summary>What a draw filter draws with: the element, its graphics and bounds.</summary>
    Public Structure UIElementDrawParams
        Public Element As UIElement
        Public Graphics As System.Drawing.Graphics
        Public ElementBounds As System.Drawing.Rectangle
    End Structure

    ''' <summary>Lets a class draw parts of a control (e.g. a drop highlight) in place of the control.</summary>
    Public Interface IUIElementDrawFilter
        Function GetPhasesToFilter(ByRef drawParams As UIElementDrawParams) As DrawPhase
        ''' <summary>Draws the phase; True means the filter drew it and the default drawing is skipped.</summary>
        Function DrawElement(ByVal drawPhase As DrawPhase, ByRef drawParams As UIElementDrawParams) As Boolean
    End Interface

End Namespace

Namespace Infragistics.Shared
    ''' <summary>The program imports this namespace but uses nothing in it; a namespace exists for
    ''' Imports only when it holds a type, so this placeholder keeps it.</summary>
    Friend NotInheritable Class NamespacePlaceholder
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinSchedule
    ''' <summary>Imported but unused by the program; the placeholder makes the namespace exist.</summary>
    Friend NotInheritable Class NamespacePlaceholder
    End Class
End Namespace
