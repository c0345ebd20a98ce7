' Stand-in for the Infragistics tab control (Infragistics.Win.UltraWinTabControl): UltraTabControl on
' the WinForms TabControl, with keyed UltraTab tabs that can be hidden, and the selected-tab
' changing/changed events the program handles.
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinTabControl

    ''' <summary>Actions PerformAction carries out; other values do nothing.</summary>
    Public Enum UltraTabControlAction
        SelectNextTab = 0
        SelectPreviousTab = 1
    End Enum

    ''' <summary>The page a tab shows.</summary>
    Public Class UltraTabPageControl
        Inherits TabPage
    End Class

    ''' <summary>Controls shown on every page of a tab control.</summary>
    Public Class UltraTabSharedControlsPage
        Inherits Panel
    End Class

    Public Class UltraTab
        Private ReadOnly _owner As UltraTabsCollection
        Private ReadOnly _key As String
        Private _page As UltraTabPageControl
        Private _visible As Boolean = True

        Friend Sub New(ByVal owner As UltraTabsCollection, ByVal key As String, ByVal text As String)
            _owner = owner
            _key = key
            _page = New UltraTabPageControl()
            _page.Text = text
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text As String
            Get
                Return _page.Text
            End Get
            Set(ByVal value As String)
                _page.Text = value
            End Set
        End Property

        ''' <summary>The page with this tab's controls.</summary>
        Public Property TabPage As UltraTabPageControl
            Get
                Return _page
            End Get
            Set(ByVal value As UltraTabPageControl)
                Dim text As String = _page.Text
                If TabControl.TabPages.Contains(_page) Then TabControl.TabPages.Remove(_page)
                _page = value
                If String.IsNullOrEmpty(_page.Text) Then _page.Text = text
                _owner.Sync()
            End Set
        End Property

        ''' <summary>A hidden tab keeps its place in Tabs but leaves the tab strip.</summary>
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                If _visible = value Then Exit Property
                _visible = value
                _owner.Sync()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return TabControl.SelectedTab Is Me
            End Get
            Set(ByVal value As Boolean)
                If value AndAlso _visible Then TabControl.SelectedTab = Me
            End Set
        End Property

        Public ReadOnly Property Active As Boolean
            Get
                Return TabControl.ActiveTab Is Me
            End Get
        End Property

        ''' <summary>True while the tab's header is shown in the tab strip.</summary>
        Public ReadOnly Property IsInView As Boolean
            Get
                Return _visible AndAlso TabControl.TabPages.Contains(_page)
            End Get
        End Property

        Public ReadOnly Property TabControl As UltraTabControlBase
            Get
                Return _owner.TabControl
            End Get
        End Property
    End Class

    Public Class UltraTabsCollection
        Inherits KeyedItemsCollection(Of UltraTab)
        Private ReadOnly _control As UltraTabControlBase

        Friend Sub New(ByVal control As UltraTabControlBase)
            MyBase.New(Function(t) t.Key)
            _control = control
        End Sub

        Public Function Add(ByVal key As String, ByVal text As String) As UltraTab
            Dim tab As UltraTab = Append(New UltraTab(Me, key, text))
            Sync()
            Return tab
        End Function

        Public ReadOnly Property TabControl As UltraTabControlBase
            Get
                Return _control
            End Get
        End Property

        Friend Function FindByPage(ByVal page As TabPage) As UltraTab
            Return Entries.Find(Function(t) t.TabPage Is page)
        End Function

        ''' <summary>Puts the pages of the visible tabs into the TabControl in order.</summary>
        Friend Sub Sync()
            Dim pages As TabControl.TabPageCollection = _control.TabPages
            _control.Syncing = True
            Dim visible As List(Of TabPage) = Entries.FindAll(Function(t) t.Visible).ConvertAll(Function(t) CType(t.TabPage, TabPage))
            For Each page As TabPage In pages.Cast(Of TabPage)().ToList()
                If Not visible.Contains(page) Then pages.Remove(page)
            Next
            For i As Integer = 0 To visible.Count - 1
                If i >= pages.Count OrElse pages(i) IsNot visible(i) Then
                    If pages.Contains(visible(i)) Then pages.Remove(visible(i))
                    pages.Insert(i, visible(i))
                End If
            Next
            _control.Syncing = False
            _control.CheckSelection()
        End Sub
    End Class

    Public Class SelectedTabChangingEventArgs
        Inherits CancelEventArgs
        Private ReadOnly _tab As UltraTab

        Public Sub New(ByVal tab As UltraTab)
            _tab = tab
        End Sub

        ''' <summary>The tab about to be selected.</summary>
        Public ReadOnly Property Tab As UltraTab
            Get
                Return _tab
            End Get
        End Property
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
        Private ReadOnly _tab As UltraTab
        Private ReadOnly _previous As UltraTab

        Public Sub New(ByVal tab As UltraTab, ByVal previous As UltraTab)
            _tab = tab
            _previous = previous
        End Sub

        ''' <summary>The newly selected tab.</summary>
        Public ReadOnly Property Tab As UltraTab
            Get
                Return _tab
            End Get
        End Property

        Public ReadOnly Property PreviousSelectedTab As UltraTab
            Get
                Return _previous
            End Get
        End Property
    End Class

    ''' <summary>A TabControl whose pages belong to keyed tabs.</summary>
    Public Class UltraTabControlBase
        Inherits TabControl
        Private ReadOnly _tabs As UltraTabsCollection
        Private _lastSelected As UltraTab

        Public Event SelectedTabChanging As EventHandler(Of SelectedTabChangingEventArgs)
        Public Event SelectedTabChanged As EventHandler(Of SelectedTabChangedEventArgs)

        Public Sub New()
            _tabs = New UltraTabsCollection(Me)
        End Sub

        Public ReadOnly Property Tabs As UltraTabsCollection
            Get
                Return _tabs
            End Get
        End Property

        Public Shadows Property SelectedTab As UltraTab
            Get
                If SelectedIndex < 0 OrElse SelectedIndex >= TabPages.Count Then Return Nothing
                Return _tabs.FindByPage(TabPages(SelectedIndex))
            End Get
            Set(ByVal value As UltraTab)
                If value IsNot Nothing Then MyBase.SelectedTab = value.TabPage
            End Set
        End Property

        ''' <summary>The tab in front; the same as SelectedTab here.</summary>
        Public Property ActiveTab As UltraTab
            Get
                Return SelectedTab
            End Get
            Set(ByVal value As UltraTab)
                SelectedTab = value
            End Set
        End Property

        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            Dim tab As UltraTab = _tabs.FindByPage(e.TabPage)
            If tab IsNot Nothing AndAlso e.Action = TabControlAction.Selecting Then
                Dim args As New SelectedTabChangingEventArgs(tab)
                RaiseEvent SelectedTabChanging(Me, args)
                e.Cancel = args.Cancel
            End If
            MyBase.OnSelecting(e)
        End Sub

        Friend Syncing As Boolean

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not Syncing Then CheckSelection()
        End Sub

        ''' <summary>Raises SelectedTabChanged when the selected tab is not the last one reported.</summary>
        Friend Sub CheckSelection()
            Dim tab As UltraTab = SelectedTab
            If tab IsNot _lastSelected Then
                Dim previous As UltraTab = _lastSelected
                _lastSelected = tab
                RaiseEvent SelectedTabChanged(Me, New SelectedTabChangedEventArgs(tab, previous))
            End If
        End Sub
    End Class

    Public Class UltraTabControl
        Inherits UltraTabControlBase

        Public Sub PerformAction(ByVal action As UltraTabControlAction)
            If TabCount = 0 Then Exit Sub
            Select Case action
                Case UltraTabControlAction.SelectNextTab : SelectedIndex = (SelectedIndex + 1) Mod TabCount
                Case UltraTabControlAction.SelectPreviousTab : SelectedIndex = (SelectedIndex + TabCount - 1) Mod TabCount
            End Select
        End Sub
    End Class

End Namespace
