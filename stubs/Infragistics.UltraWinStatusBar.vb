' Stand-in for the Infragistics status bar (Infragistics.Win.UltraWinStatusBar): UltraStatusBar on
' the WinForms StatusStrip, with keyed panels that show text or a progress bar.

Namespace Infragistics.Win.UltraWinStatusBar

    ''' <summary>
    ''' This stub defines only the Text and Progress panel styles, whereas the Infragistics
    ''' PanelStyle enum also offers styles such as date, time and key-state panels.
    ''' </summary>
    Public Enum PanelStyle
        Text = 0
        Progress = 1
    End Enum

    ''' <summary>The progress bar of a panel; the value is kept within Minimum..Maximum.</summary>
    Public Class ProgressBarInfo
        Private ReadOnly _bar As ToolStripProgressBar

        Friend Sub New(ByVal bar As ToolStripProgressBar)
            _bar = bar
        End Sub

        Public Property Minimum As Integer
            Get
                Return _bar.Minimum
            End Get
            Set(ByVal value As Integer)
                _bar.Minimum = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _bar.Maximum
            End Get
            Set(ByVal value As Integer)
                _bar.Maximum = value
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return _bar.Value
            End Get
            Set(ByVal value As Integer)
                _bar.Value = Math.Max(_bar.Minimum, Math.Min(_bar.Maximum, value))
            End Set
        End Property
    End Class

    Public Class UltraStatusPanel
        Private ReadOnly _key As String
        Private ReadOnly _label As New ToolStripStatusLabel()
        Private ReadOnly _bar As New ToolStripProgressBar()
        Private ReadOnly _progress As ProgressBarInfo
        Private _style As PanelStyle
        Private _visible As Boolean = True

        Friend Sub New(ByVal key As String)
            _key = key
            _progress = New ProgressBarInfo(_bar)
            _bar.Visible = False
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return _key
            End Get
        End Property

        Public Property Text As String
            Get
                Return _label.Text
            End Get
            Set(ByVal value As String)
                _label.Text = value
            End Set
        End Property

        ''' <summary>Whether the panel shows its text or its progress bar.</summary>
        Public Property Style As PanelStyle
            Get
                Return _style
            End Get
            Set(ByVal value As PanelStyle)
                _style = value
                Show()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Show()
            End Set
        End Property

        Public ReadOnly Property ProgressBarInfo As ProgressBarInfo
            Get
                Return _progress
            End Get
        End Property

        Friend ReadOnly Property Items As ToolStripItem()
            Get
                Return New ToolStripItem() {_label, _bar}
            End Get
        End Property

        Private Sub Show()
            _label.Visible = _visible AndAlso _style = PanelStyle.Text
            _bar.Visible = _visible AndAlso _style = PanelStyle.Progress
        End Sub
    End Class

    Public Class StatusPanelsCollection
        Inherits KeyedItemsCollection(Of UltraStatusPanel)
        Private ReadOnly _bar As UltraStatusBar

        Friend Sub New(ByVal bar As UltraStatusBar)
            MyBase.New(Function(p) p.Key)
            _bar = bar
        End Sub

        Public Function Add(ByVal key As String) As UltraStatusPanel
            Dim panel As UltraStatusPanel = Append(New UltraStatusPanel(key))
            _bar.Items.AddRange(panel.Items)
            Return panel
        End Function
    End Class

    Public Class UltraStatusBar
        Inherits StatusStrip
        Private ReadOnly _panels As StatusPanelsCollection

        Public Sub New()
            _panels = New StatusPanelsCollection(Me)
        End Sub

        Public ReadOnly Property Panels As StatusPanelsCollection
            Get
                Return _panels
            End Get
        End Property
    End Class

End Namespace
