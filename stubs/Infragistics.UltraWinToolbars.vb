' Stand-in for the Infragistics toolbars manager (Infragistics.Win.UltraWinToolbars): keyed tools
' shown on ToolStrip toolbars and context menus, ToolClick raised with the clicked tool, and
' SaveAsXml/LoadFromXml that write and read back the toolbars' layout and the tools' state.
Imports System.ComponentModel
Imports System.Xml

Namespace Infragistics.Win.UltraWinToolbars

    Public Enum DockedPosition
        Top = 0
        Bottom = 1
        Left = 2
        Right = 3
        Floating = 4
    End Enum

    ''' <summary>Properties shared by every instance of a tool.</summary>
    Public Class SharedProps
        Private ReadOnly _tool As ToolBase
        Private _caption As String
        Private _visible As Boolean = True
        Private _enabled As Boolean = True

        Friend Sub New(ByVal tool As ToolBase)
            _tool = tool
        End Sub

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(ByVal value As String)
                _caption = value
                _tool.Apply()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                _tool.Apply()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(ByVal value As Boolean)
                _enabled = value
                _tool.Apply()
            End Set
        End Property
    End Class

    ''' <summary>A keyed tool; each place that shows it gets its own ToolStripItem.</summary>
    Public MustInherit Class ToolBase
        Private ReadOnly _key As String
        Private ReadOnly _sharedProps As SharedProps
        Private ReadOnly _items As New List(Of ToolStripItem)
        Friend Manager As UltraToolbarsManager

        Protected Sub New(ByVal key As String)
            _key = key
            _sharedProps = New SharedProps(Me)
            _sharedProps.Caption = key
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        Public ReadOnly Property SharedProps As SharedProps
            Get
                Return _sharedProps
            End Get
        End Property

        Friend Function CreateItem(ByVal forMenu As Boolean) As ToolStripItem
            Dim item As ToolStripItem = MakeItem(forMenu)
            _items.Add(item)
            Apply()
            Return item
        End Function

        Protected MustOverride Function MakeItem(ByVal forMenu As Boolean) As ToolStripItem

        Friend Sub Apply()
            For Each item As ToolStripItem In _items
                item.Text = _sharedProps.Caption
                item.Visible = _sharedProps.Visible
                item.Enabled = _sharedProps.Enabled
            Next
        End Sub

        Protected Sub OnClick(ByVal sender As Object, ByVal e As EventArgs)
            If Manager IsNot Nothing Then Manager.OnToolClick(New ToolClickEventArgs(Me))
        End Sub
    End Class

    Public Class ButtonTool
        Inherits ToolBase

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        Protected Overrides Function MakeItem(ByVal forMenu As Boolean) As ToolStripItem
            Dim item As ToolStripItem = If(forMenu, CType(New ToolStripMenuItem(), ToolStripItem), New ToolStripButton())
            AddHandler item.Click, AddressOf OnClick
            Return item
        End Function
    End Class

    ''' <summary>A tool that opens a menu of other tools; also a context menu for SetContextMenuUltra.</summary>
    Public Class PopupMenuTool
        Inherits ToolBase
        Private ReadOnly _tools As New ToolsCollection()

        Public Sub New(ByVal key As String)
            MyBase.New(key)
        End Sub

        ''' <summary>The keys of the tools in the menu, in order.</summary>
        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return _tools
            End Get
        End Property

        Friend Sub FillMenu(ByVal items As ToolStripItemCollection)
            For Each key As String In _tools
                Dim tool As ToolBase = Manager.Tools(key)
                If tool IsNot Nothing Then items.Add(tool.CreateItem(True))
            Next
        End Sub

        Protected Overrides Function MakeItem(ByVal forMenu As Boolean) As ToolStripItem
            Dim item As ToolStripDropDownItem = If(forMenu, CType(New ToolStripMenuItem(), ToolStripDropDownItem), New ToolStripDropDownButton())
            ' The menu items are built once, when this item is created, so tool keys added to
            ' Tools afterwards never appear in it, whereas an Infragistics popup menu shows tools
            ' added later.
            FillMenu(item.DropDownItems)
            Return item
        End Function
    End Class

    ''' <summary>The tools placed on a toolbar or menu, by key.</summary>
    Public Class ToolsCollection
        Inherits List(Of String)

        Friend Changed As Action

        Public Sub AddTool(ByVal key As String)
            Add(key)
            If Changed IsNot Nothing Then Changed()
        End Sub
    End Class

    Public Class RootToolsCollection
        Inherits KeyedItemsCollection(Of ToolBase)
        Private ReadOnly _manager As UltraToolbarsManager

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            MyBase.New(Function(t) t.Key)
            _manager = manager
        End Sub

        Public Sub Add(ByVal tool As ToolBase)
            tool.Manager = _manager
            Append(tool)
        End Sub
    End Class

    ''' <summary>A toolbar: a ToolStrip placed by its docked position, row and column, or floating.</summary>
    Public Class UltraToolbar
        Private ReadOnly _key As String
        Private ReadOnly _manager As UltraToolbarsManager
        Private ReadOnly _tools As New ToolsCollection()
        Private _dockedPosition As DockedPosition
        Private _dockedRow As Integer
        Private _dockedColumn As Integer
        Private _floatingLocation As Point
        Private _floatingSize As Size
        Private _visible As Boolean = True
        Friend ReadOnly Strip As New ToolStrip()

        Friend Sub New(ByVal manager As UltraToolbarsManager, ByVal key As String)
            _manager = manager
            _key = key
            Strip.Text = key
            ' A toolbar wraps its tools onto more rows rather than hiding them.
            Strip.LayoutStyle = ToolStripLayoutStyle.Flow
            _tools.Changed = AddressOf Fill
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text As String
            Get
                Return Strip.Text
            End Get
            Set(ByVal value As String)
                Strip.Text = value
            End Set
        End Property

        Public ReadOnly Property Tools As ToolsCollection
            Get
                Return _tools
            End Get
        End Property

        Public Property DockedPosition As DockedPosition
            Get
                Return _dockedPosition
            End Get
            Set(ByVal value As DockedPosition)
                _dockedPosition = value
                _manager.Arrange()
            End Set
        End Property

        Public Property DockedRow As Integer
            Get
                Return _dockedRow
            End Get
            Set(ByVal value As Integer)
                _dockedRow = value
                _manager.Arrange()
            End Set
        End Property

        Public Property DockedColumn As Integer
            Get
                Return _dockedColumn
            End Get
            Set(ByVal value As Integer)
                _dockedColumn = value
                _manager.Arrange()
            End Set
        End Property

        Public Property FloatingLocation As Point
            Get
                Return _floatingLocation
            End Get
            Set(ByVal value As Point)
                _floatingLocation = value
                _manager.Arrange()
            End Set
        End Property

        Public Property FloatingSize As Size
            Get
                Return _floatingSize
            End Get
            Set(ByVal value As Size)
                _floatingSize = value
                _manager.Arrange()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Strip.Visible = value
            End Set
        End Property

        ''' <summary>Rebuilds the strip's items from the tool keys.</summary>
        Private Sub Fill()
            Strip.Items.Clear()
            For Each key As String In _tools
                Dim tool As ToolBase = _manager.Tools(key)
                If tool IsNot Nothing Then Strip.Items.Add(tool.CreateItem(False))
            Next
        End Sub
    End Class

    Public Class ToolbarsCollection
        Inherits KeyedItemsCollection(Of UltraToolbar)
        Private ReadOnly _manager As UltraToolbarsManager

        Friend Sub New(ByVal manager As UltraToolbarsManager)
            MyBase.New(Function(t) t.Key)
            _manager = manager
        End Sub

        Public Function Add(ByVal key As String) As UltraToolbar
            Dim toolbar As UltraToolbar = Append(New UltraToolbar(_manager, key))
            _manager.Arrange()
            Return toolbar
        End Function

        Public ReadOnly Property ToolbarsManager As UltraToolbarsManager
            Get
                Return _manager
            End Get
        End Property
    End Class

    Public Class ToolClickEventArgs
        Inherits EventArgs
        Private ReadOnly _tool As ToolBase

        Public Sub New(ByVal tool As ToolBase)
            _tool = tool
        End Sub

        Public ReadOnly Property Tool As ToolBase
            Get
                Return _tool
            End Get
        End Property
    End Class

    ''' <summary>The edge of a form where a manager's toolbars dock.</summary>
    Public Class UltraToolbarsDockArea
        Inherits Panel

        Public Sub New()
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
        End Sub

        Public Property DockedPosition As DockedPosition
        Public Property ToolbarsManager As UltraToolbarsManager
    End Class

    Public Class UltraToolbarsManager
        Inherits Component
        Private ReadOnly _toolbars As ToolbarsCollection
        Private ReadOnly _tools As RootToolsCollection
        Private _container As Control

        Public Event ToolClick As EventHandler(Of ToolClickEventArgs)

        Public Sub New()
            _toolbars = New ToolbarsCollection(Me)
            _tools = New RootToolsCollection(Me)
        End Sub

        Public Sub New(ByVal container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        ''' <summary>The form whose edges (or dock areas) hold the toolbars.</summary>
        Public Property DockWithinContainer As Control
            Get
                Return _container
            End Get
            Set(ByVal value As Control)
                _container = value
                Arrange()
            End Set
        End Property

        ''' <summary>
        ''' This stub only stores and saves LockToolbars and never reads it to stop a toolbar from
        ''' moving, whereas in Infragistics it keeps the user from dragging or re-docking the
        ''' toolbars.
        ''' </summary>
        Public Property LockToolbars As Boolean

        Public ReadOnly Property Toolbars As ToolbarsCollection
            Get
                Return _toolbars
            End Get
        End Property

        Public ReadOnly Property Tools As RootToolsCollection
            Get
                Return _tools
            End Get
        End Property

        ''' <summary>Gives control the menu of the popup menu tool with this key.</summary>
        Public Sub SetContextMenuUltra(ByVal control As Control, ByVal popupMenuKey As String)
            Dim popup As PopupMenuTool = TryCast(_tools(popupMenuKey), PopupMenuTool)
            If popup Is Nothing Then
                control.ContextMenuStrip = Nothing
            Else
                Dim menu As New ContextMenuStrip()
                popup.FillMenu(menu.Items)
                control.ContextMenuStrip = menu
            End If
        End Sub

        Friend Sub OnToolClick(ByVal e As ToolClickEventArgs)
            RaiseEvent ToolClick(Me, e)
        End Sub

        ''' <summary>Places each toolbar's strip in its dock area (or on the form's edge), outer rows first.</summary>
        Friend Sub Arrange()
            If _container Is Nothing Then Exit Sub
            Dim ordered As List(Of UltraToolbar) = _toolbars.Cast(Of UltraToolbar)().OrderByDescending(Function(t) t.DockedRow).ThenByDescending(Function(t) t.DockedColumn).ToList()
            For Each t As UltraToolbar In ordered
                Dim strip As ToolStrip = t.Strip
                If strip.Parent IsNot Nothing Then strip.Parent.Controls.Remove(strip)
                If t.DockedPosition = DockedPosition.Floating Then
                    strip.Dock = DockStyle.None
                    strip.Location = t.FloatingLocation
                    If Not t.FloatingSize.IsEmpty Then strip.Size = t.FloatingSize
                    _container.Controls.Add(strip)
                    strip.BringToFront()
                Else
                    strip.Dock = CType([Enum].Parse(GetType(DockStyle), t.DockedPosition.ToString()), DockStyle)
                    Dim area As Control = _container.Controls.OfType(Of UltraToolbarsDockArea)().FirstOrDefault(Function(a) a.ToolbarsManager Is Me AndAlso a.DockedPosition = t.DockedPosition)
                    If area Is Nothing Then area = _container
                    area.Controls.Add(strip)
                End If
                strip.Visible = t.Visible
            Next
        End Sub

        ''' <summary>Writes the lock setting, each toolbar's place and each tool's state to fileName.</summary>
        Public Sub SaveAsXml(ByVal fileName As String, ByVal saveUserInfo As Boolean)
            Dim doc As New XmlDocument()
            Dim root As XmlElement = doc.CreateElement("Toolbars")
            doc.AppendChild(root)
            root.SetAttribute("LockToolbars", LockToolbars.ToString())
            For Each t As UltraToolbar In _toolbars
                Dim el As XmlElement = doc.CreateElement("Toolbar")
                el.SetAttribute("Key", t.Key)
                el.SetAttribute("DockedPosition", t.DockedPosition.ToString())
                el.SetAttribute("DockedRow", t.DockedRow.ToString())
                el.SetAttribute("DockedColumn", t.DockedColumn.ToString())
                el.SetAttribute("FloatingX", t.FloatingLocation.X.ToString())
                el.SetAttribute("FloatingY", t.FloatingLocation.Y.ToString())
                el.SetAttribute("FloatingWidth", t.FloatingSize.Width.ToString())
                el.SetAttribute("FloatingHeight", t.FloatingSize.Height.ToString())
                el.SetAttribute("Visible", t.Visible.ToString())
                root.AppendChild(el)
            Next
            For Each tool As ToolBase In _tools
                Dim el As XmlElement = doc.CreateElement("Tool")
                el.SetAttribute("Key", tool.Key)
                el.SetAttribute("Caption", tool.SharedProps.Caption)
                el.SetAttribute("Visible", tool.SharedProps.Visible.ToString())
                el.SetAttribute("Enabled", tool.SharedProps.Enabled.ToString())
                root.AppendChild(el)
            Next
            doc.Save(fileName)
        End Sub

        ''' <summary>Reads back what SaveAsXml wrote, for the toolbars and tools that exist here.</summary>
        Public Sub LoadFromXml(ByVal fileName As String)
            Dim doc As New XmlDocument()
            doc.Load(fileName)
            Dim root As XmlElement = doc.DocumentElement
            LockToolbars = Boolean.Parse(root.GetAttribute("LockToolbars"))
            For Each el As XmlElement In root.SelectNodes("Toolbar")
                Dim t As UltraToolbar = _toolbars(el.GetAttribute("Key"))
                If t Is Nothing Then Continue For
                t.DockedPosition = CType([Enum].Parse(GetType(DockedPosition), el.GetAttribute("DockedPosition")), DockedPosition)
                t.DockedRow = Integer.Parse(el.GetAttribute("DockedRow"))
                t.DockedColumn = Integer.Parse(el.GetAttribute("DockedColumn"))
                t.FloatingLocation = New Point(Integer.Parse(el.GetAttribute("FloatingX")), Integer.Parse(el.GetAttribute("FloatingY")))
                t.FloatingSize = New Size(Integer.Parse(el.GetAttribute("FloatingWidth")), Integer.Parse(el.GetAttribute("FloatingHeight")))
                t.Visible = Boolean.Parse(el.GetAttribute("Visible"))
            Next
            For Each el As XmlElement In root.SelectNodes("Tool")
                Dim tool As ToolBase = _tools(el.GetAttribute("Key"))
                If tool Is Nothing Then Continue For
                tool.SharedProps.Caption = el.GetAttribute("Caption")
                tool.SharedProps.Visible = Boolean.Parse(el.GetAttribute("Visible"))
                tool.SharedProps.Enabled = Boolean.Parse(el.GetAttribute("Enabled"))
            Next
        End Sub
    End Class

End Namespace
