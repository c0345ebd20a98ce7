' Stand-in for the Infragistics explorer bar (Infragistics.Win.UltraWinExplorerBar): a panel of keyed
' groups (header buttons, then their items or container) with an overflow area for the groups past
' NavigationMaxGroupHeaders; ItemClick, GroupClick and the active-group events are raised on clicks.
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

    ''' <summary>Holds the controls that a group shows in place of items.</summary>
    Public Class UltraExplorerBarContainerControl
        Inherits Panel
    End Class

    Public Class UltraExplorerBarItemSettings
        Private ReadOnly _bar As Func(Of UltraExplorerBar)
        Private _enabled As DefaultableBoolean

        Friend Sub New(ByVal bar As Func(Of UltraExplorerBar))
            _bar = bar
        End Sub

        Public Property Enabled As DefaultableBoolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As DefaultableBoolean)
                _enabled = value
                UltraExplorerBar.RefreshBar(_bar())
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarGroupSettings
        Private ReadOnly _group As UltraExplorerBarGroup
        Private _containerHeight As Integer

        Friend Sub New(ByVal group As UltraExplorerBarGroup)
            _group = group
        End Sub

        Public Property ContainerHeight As Integer
            Get
                Return _containerHeight
            End Get
            Set(ByVal value As Integer)
                _containerHeight = value
                UltraExplorerBar.RefreshBar(_group.ExplorerBar)
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarItem
        Private ReadOnly _key As String
        Private ReadOnly _group As UltraExplorerBarGroup
        Private ReadOnly _settings As UltraExplorerBarItemSettings
        Private _visible As Boolean = True
        Friend ReadOnly Link As New Button()

        Friend Sub New(ByVal group As UltraExplorerBarGroup, ByVal key As String, ByVal text As String)
            _group = group
            _key = key
            _settings = New UltraExplorerBarItemSettings(Function() group.ExplorerBar)
            Link.Text = text
            Link.FlatStyle = FlatStyle.Flat
            Link.FlatAppearance.BorderSize = 0
            Link.TextAlign = ContentAlignment.MiddleLeft
            AddHandler Link.Click, Sub(s, e) If _group.ExplorerBar IsNot Nothing Then _group.ExplorerBar.OnItemClick(Me)
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text As String
            Get
                Return Link.Text
            End Get
            Set(ByVal value As String)
                Link.Text = value
            End Set
        End Property

        Public ReadOnly Property Group As UltraExplorerBarGroup
            Get
                Return _group
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                UltraExplorerBar.RefreshBar(_group.ExplorerBar)
            End Set
        End Property

        Public ReadOnly Property Settings As UltraExplorerBarItemSettings
            Get
                Return _settings
            End Get
        End Property
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits KeyedItemsCollection(Of UltraExplorerBarItem)
        Private ReadOnly _group As UltraExplorerBarGroup

        Friend Sub New(ByVal group As UltraExplorerBarGroup)
            MyBase.New(Function(i) i.Key)
            _group = group
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraExplorerBarItem
            Dim item As UltraExplorerBarItem = Append(New UltraExplorerBarItem(_group, key, text))
            UltraExplorerBar.RefreshBar(_group.ExplorerBar)
            Return item
        End Function
    End Class

    ''' <summary>The element of a group's header.</summary>
    Public Class GroupUIElement
        Inherits UIElement
        Private ReadOnly _group As UltraExplorerBarGroup

        Friend Sub New(ByVal control As Control, ByVal group As UltraExplorerBarGroup)
            MyBase.New(control)
            _group = group
        End Sub

        Public ReadOnly Property Group As UltraExplorerBarGroup
            Get
                Return _group
            End Get
        End Property
    End Class

    ''' <summary>The element of a group's button in the overflow area.</summary>
    Public Class NavigationOverflowButtonUIElement
        Inherits GroupUIElement

        Friend Sub New(ByVal control As Control, ByVal group As UltraExplorerBarGroup)
            MyBase.New(control, group)
        End Sub
    End Class

    ''' <summary>The area at the foot of the bar with the buttons of the groups past the headers.</summary>
    Public Class NavigationOverflowButtonAreaUIElement
        Inherits UIElement

        Friend Sub New(ByVal control As Control)
            MyBase.New(control)
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Private ReadOnly _key As String
        Private ReadOnly _items As UltraExplorerBarItemsCollection
        Private ReadOnly _settings As UltraExplorerBarGroupSettings
        Private ReadOnly _element As GroupUIElement
        Private _visible As Boolean = True
        Private _enabled As Boolean = True
        Private _expanded As Boolean = True
        Private _container As UltraExplorerBarContainerControl
        Friend ExplorerBar As UltraExplorerBar
        Friend ReadOnly Header As New Button()
        Friend OverflowElement As NavigationOverflowButtonUIElement

        Friend Sub New(ByVal bar As UltraExplorerBar, ByVal key As String, ByVal text As String)
            ExplorerBar = bar
            _key = key
            _items = New UltraExplorerBarItemsCollection(Me)
            _settings = New UltraExplorerBarGroupSettings(Me)
            _element = New GroupUIElement(Header, Me)
            Header.Text = text
            Header.FlatStyle = FlatStyle.Flat
            Header.TextAlign = ContentAlignment.MiddleLeft
            AddHandler Header.Click, Sub(s, e) ExplorerBar.OnGroupClick(Me)
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text As String
            Get
                Return Header.Text
            End Get
            Set(ByVal value As String)
                Header.Text = value
                UltraExplorerBar.RefreshBar(ExplorerBar)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                UltraExplorerBar.RefreshBar(ExplorerBar)
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                UltraExplorerBar.RefreshBar(ExplorerBar)
            End Set
        End Property

        ''' <summary>An expanded group shows its items (or its container) under its header.</summary>
        Public Property Expanded As Boolean
            Get
                Return _expanded
            End Get
            Set(ByVal value As Boolean)
                _expanded = value
                UltraExplorerBar.RefreshBar(ExplorerBar)
            End Set
        End Property

        ''' <summary>Shown in place of the items when set.</summary>
        Public Property Container As UltraExplorerBarContainerControl
            Get
                Return _container
            End Get
            Set(ByVal value As UltraExplorerBarContainerControl)
                _container = value
                UltraExplorerBar.RefreshBar(ExplorerBar)
            End Set
        End Property

        Public ReadOnly Property Items As UltraExplorerBarItemsCollection
            Get
                Return _items
            End Get
        End Property

        Public ReadOnly Property Settings As UltraExplorerBarGroupSettings
            Get
                Return _settings
            End Get
        End Property

        Public ReadOnly Property UIElement As GroupUIElement
            Get
                Return _element
            End Get
        End Property

        ''' <summary>The group's overflow button element, or Nothing while its header is shown.</summary>
        Public ReadOnly Property NavigationOverflowButtonUIElement As NavigationOverflowButtonUIElement
            Get
                Return OverflowElement
            End Get
        End Property

        ''' <summary>Scrolls the bar so that the group's header can be seen.</summary>
        Public Sub EnsureGroupInView()
            If ExplorerBar IsNot Nothing AndAlso Header.Parent IsNot Nothing Then ExplorerBar.Body.ScrollControlIntoView(Header)
        End Sub
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Inherits KeyedItemsCollection(Of UltraExplorerBarGroup)
        Private ReadOnly _bar As UltraExplorerBar

        Friend Sub New(ByVal bar As UltraExplorerBar)
            MyBase.New(Function(g) g.Key)
            _bar = bar
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraExplorerBarGroup
            Dim group As UltraExplorerBarGroup = Append(New UltraExplorerBarGroup(_bar, key, text))
            UltraExplorerBar.RefreshBar(_bar)
            Return group
        End Function

        Public ReadOnly Property ExplorerBar As UltraExplorerBar
            Get
                Return _bar
            End Get
        End Property
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs
        Private ReadOnly _item As UltraExplorerBarItem

        Public Sub New(ByVal item As UltraExplorerBarItem)
            _item = item
        End Sub

        Public ReadOnly Property Item As UltraExplorerBarItem
            Get
                Return _item
            End Get
        End Property
    End Class

    Public Class GroupEventArgs
        Inherits EventArgs
        Private ReadOnly _group As UltraExplorerBarGroup

        Public Sub New(ByVal group As UltraExplorerBarGroup)
            _group = group
        End Sub

        Public ReadOnly Property Group As UltraExplorerBarGroup
            Get
                Return _group
            End Get
        End Property
    End Class

    Public Class CancelableGroupEventArgs
        Inherits CancelEventArgs
        Private ReadOnly _group As UltraExplorerBarGroup

        Public Sub New(ByVal group As UltraExplorerBarGroup)
            _group = group
        End Sub

        Public ReadOnly Property Group As UltraExplorerBarGroup
            Get
                Return _group
            End Get
        End Property
    End Class

    Public Class UltraExplorerBar
        Inherits Panel
        Private ReadOnly _groups As UltraExplorerBarGroupsCollection
        Private ReadOnly _overflow As New FlowLayoutPanel()
        Private ReadOnly _overflowElement As NavigationOverflowButtonAreaUIElement
        Private ReadOnly _element As UIElement
        Private _activeGroup As UltraExplorerBarGroup
        Private _maxHeaders As Integer = -1
        Private _building As Boolean
        Friend ReadOnly Body As New Panel()

        Public Event ItemClick As EventHandler(Of ItemEventArgs)
        Public Event GroupClick As EventHandler(Of GroupEventArgs)
        Public Event ActiveGroupChanging As EventHandler(Of CancelableGroupEventArgs)
        Public Event ActiveGroupChanged As EventHandler(Of GroupEventArgs)

        Public Sub New()
            _groups = New UltraExplorerBarGroupsCollection(Me)
            _element = New UIElement(Me)
            _overflowElement = New NavigationOverflowButtonAreaUIElement(_overflow)
            Body.Dock = DockStyle.Fill
            Body.AutoScroll = True
            _overflow.Dock = DockStyle.Bottom
            _overflow.AutoSize = True
            Controls.Add(Body)
            Controls.Add(_overflow)
        End Sub

        Public ReadOnly Property Groups As UltraExplorerBarGroupsCollection
            Get
                Return _groups
            End Get
        End Property

        Public Property ActiveGroup As UltraExplorerBarGroup
            Get
                Return _activeGroup
            End Get
            Set(ByVal value As UltraExplorerBarGroup)
                _activeGroup = value
            End Set
        End Property

        ''' <summary>Asked before and after the bar makes its header, item and overflow controls.</summary>
        Public Property CreationFilter As IUIElementCreationFilter

        ''' <summary>How many group headers are shown; the other groups go to the overflow area. -1 shows all.</summary>
        Public Property NavigationMaxGroupHeaders As Integer
            Get
                Return _maxHeaders
            End Get
            Set(ByVal value As Integer)
                _maxHeaders = value
                Rebuild()
            End Set
        End Property

        Public ReadOnly Property NavigationOverflowButtonAreaUIElement As NavigationOverflowButtonAreaUIElement
            Get
                Return _overflowElement
            End Get
        End Property

        Friend Shared Sub RefreshBar(ByVal bar As UltraExplorerBar)
            If bar IsNot Nothing Then bar.Rebuild()
        End Sub

        ''' <summary>Lays out the visible groups top-down: header, then items or container when expanded.</summary>
        Private Sub Rebuild()
            If _building Then Exit Sub
            _building = True
            Try
                ' The creation filter is consulted only for the bar's own element, once per
                ' rebuild, whereas in Infragistics it is called for each UI element as its child
                ' elements are created. When BeforeCreateChildElements returns True here, the
                ' rebuild stops: the controls from the last layout stay as they were, and
                ' AfterCreateChildElements is not called.
                If CreationFilter IsNot Nothing AndAlso CreationFilter.BeforeCreateChildElements(_element) Then Exit Sub
                Body.SuspendLayout()
                ' Every change clears and rebuilds the bar's child controls. Headers, items and
                ' overflow entries are ordinary WinForms buttons here, while the Infragistics bar
                ' draws them as UI elements inside the one control.
                Body.Controls.Clear()
                _overflow.Controls.Clear()
                Dim shown As New List(Of Control)
                Dim headers As Integer = 0
                For Each g As UltraExplorerBarGroup In _groups
                    g.OverflowElement = Nothing
                    If Not g.Visible Then Continue For
                    g.Header.Enabled = g.Enabled
                    If _maxHeaders >= 0 AndAlso headers >= _maxHeaders Then
                        Dim button As New Button With {.Text = g.Text, .AutoSize = True, .Enabled = g.Enabled}
                        Dim group As UltraExplorerBarGroup = g
                        AddHandler button.Click, Sub(s, e) OnGroupClick(group)
                        g.OverflowElement = New NavigationOverflowButtonUIElement(button, g)
                        _overflow.Controls.Add(button)
                        Continue For
                    End If
                    headers += 1
                    shown.Add(g.Header)
                    If Not g.Expanded Then Continue For
                    If g.Container IsNot Nothing Then
                        If g.Settings.ContainerHeight > 0 Then g.Container.Height = g.Settings.ContainerHeight
                        g.Container.Enabled = g.Enabled
                        shown.Add(g.Container)
                    Else
                        For Each item As UltraExplorerBarItem In g.Items
                            If Not item.Visible Then Continue For
                            item.Link.Enabled = g.Enabled AndAlso item.Settings.Enabled <> DefaultableBoolean.False
                            shown.Add(item.Link)
                        Next
                    End If
                Next
                For i As Integer = shown.Count - 1 To 0 Step -1
                    shown(i).Dock = DockStyle.Top
                    Body.Controls.Add(shown(i))
                Next
                Body.ResumeLayout()
                If CreationFilter IsNot Nothing Then CreationFilter.AfterCreateChildElements(_element)
            Finally
                _building = False
            End Try
        End Sub

        Friend Sub OnItemClick(ByVal item As UltraExplorerBarItem)
            RaiseEvent ItemClick(Me, New ItemEventArgs(item))
        End Sub

        ''' <summary>A header click makes the group active (if the change is not cancelled) or, if it
        ''' already is, expands or collapses it.</summary>
        Friend Sub OnGroupClick(ByVal group As UltraExplorerBarGroup)
            RaiseEvent GroupClick(Me, New GroupEventArgs(group))
            If group Is _activeGroup Then
                group.Expanded = Not group.Expanded
                Exit Sub
            End If
            Dim args As New CancelableGroupEventArgs(group)
            RaiseEvent ActiveGroupChanging(Me, args)
            If args.Cancel Then Exit Sub
            ' A group that shows a pane (the navigation style) gives its place to the new active one.
            If _activeGroup IsNot Nothing AndAlso _activeGroup.Container IsNot Nothing Then _activeGroup.Expanded = False
            _activeGroup = group
            group.Expanded = True
            RaiseEvent ActiveGroupChanged(Me, New GroupEventArgs(group))
        End Sub
    End Class

End Namespace
