' Stand-in for the Dundas gauge control (Dundas.Gauges.WinControl), written from the program's
' calls. No gauge renderer is rebuilt: a GaugeContainer holds its gauges and indicators by name
' and paints each one's current values plainly, as text with a bar for pointers.
Imports System.Collections.ObjectModel

Namespace Dundas.Gauges.WinControl

    ''' <summary>The gauge control: circular and linear gauges, numeric and state indicators by name.</summary>
    Public Class GaugeContainer
        Inherits Control

        Public Sub New()
            CircularGauges = New GaugeElementCollection(Of CircularGauge)(Me)
            LinearGauges = New GaugeElementCollection(Of LinearGauge)(Me)
            NumericIndicators = New GaugeElementCollection(Of NumericIndicator)(Me)
            StateIndicators = New GaugeElementCollection(Of StateIndicator)(Me)
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public ReadOnly Property CircularGauges As GaugeElementCollection(Of CircularGauge)
        Public ReadOnly Property LinearGauges As GaugeElementCollection(Of LinearGauge)
        Public ReadOnly Property NumericIndicators As GaugeElementCollection(Of NumericIndicator)
        Public ReadOnly Property StateIndicators As GaugeElementCollection(Of StateIndicator)

        ''' <summary>Repaints from any thread.</summary>
        Friend Sub Repaint()
            If Not IsHandleCreated Then Return
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Invalidate))
            Else
                Invalidate()
            End If
        End Sub

        ''' <summary>One line per element: its name and value(s); pointers get a bar over their scale.</summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y As Single = 2
            Using br As New SolidBrush(ForeColor)
                For Each gauge As GaugeBase In CircularGauges.Cast(Of GaugeBase)().Concat(LinearGauges)
                    For Each p As PointerBase In gauge.PointerList
                        ' The stub reads every pointer against its gauge's first scale, or against
                        ' 0 to 100 when the gauge has no scale, and clamps the bar to that scale's
                        ' ends. The Dundas control instead places a pointer on the scale named by
                        ' its ScaleName property.
                        Dim sc As ScaleBase = gauge.ScaleList.FirstOrDefault()
                        Dim lo As Double = If(sc Is Nothing, 0, sc.Minimum)
                        Dim hi As Double = If(sc Is Nothing, 100, sc.Maximum)
                        Dim f As Double = If(hi > lo, Math.Max(0, Math.Min(1, (p.Value - lo) / (hi - lo))), 0)
                        e.Graphics.DrawString(gauge.Name & " " & p.Name & ": " & p.Value.ToString("0.##"), Font, br, 2, y)
                        e.Graphics.FillRectangle(Brushes.SteelBlue, 2, y + Font.Height, CSng(f * (Width - 6)), 4)
                        y += Font.Height + 6
                    Next
                Next
                For Each n As NumericIndicator In NumericIndicators
                    e.Graphics.DrawString(n.Name & ": " & n.DisplayText(), Font, br, 2, y)
                    y += Font.Height
                Next
                For Each s As StateIndicator In StateIndicators
                    e.Graphics.DrawString(s.Name & ": " & s.Value.ToString("0.##"), Font, br, 2, y)
                    y += Font.Height
                Next
            End Using
        End Sub
    End Class

    ''' <summary>Anything a gauge holds by name; a change repaints the container.</summary>
    Public MustInherit Class GaugeElement
        Friend Parent As Object

        Public Property Name As String = String.Empty

        Friend Sub Changed()
            If TypeOf Parent Is GaugeElement Then
                CType(Parent, GaugeElement).Changed()
            ElseIf TypeOf Parent Is GaugeContainer Then
                CType(Parent, GaugeContainer).Repaint()
            End If
        End Sub
    End Class

    ''' <summary>Elements by name (or index); Add(name) makes a new one.</summary>
    Public Class GaugeElementCollection(Of T As {GaugeElement, New})
        Inherits Collection(Of T)

        Private ReadOnly _owner As Object

        Friend Sub New(ByVal owner As Object)
            _owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(ByVal name As String) As T
            Get
                For Each element As T In Me
                    If element.Name = name Then Return element
                Next
                Throw New ArgumentException("No element named " & name)
            End Get
        End Property

        Public Overloads Function Add(ByVal name As String) As T
            Dim element As New T()
            element.Name = name
            Add(element)
            Return element
        End Function

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As T)
            item.Parent = _owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>What circular and linear gauges share: pointers and scales.</summary>
    Public MustInherit Class GaugeBase
        Inherits GaugeElement

        Friend PointerList As IEnumerable(Of PointerBase)
        Friend ScaleList As IEnumerable(Of ScaleBase)
    End Class

    ''' <summary>A gauge with its own kinds of pointer and scale.</summary>
    Public MustInherit Class GaugeBase(Of TPointer As {PointerBase, New}, TScale As {ScaleBase, New})
        Inherits GaugeBase

        Protected Sub New()
            Pointers = New GaugeElementCollection(Of TPointer)(Me)
            Scales = New GaugeElementCollection(Of TScale)(Me)
            PointerList = Pointers
            ScaleList = Scales
        End Sub

        Public ReadOnly Property Pointers As GaugeElementCollection(Of TPointer)
        Public ReadOnly Property Scales As GaugeElementCollection(Of TScale)
    End Class

    Public Class CircularGauge
        Inherits GaugeBase(Of CircularPointer, CircularScale)
    End Class

    Public Class LinearGauge
        Inherits GaugeBase(Of LinearPointer, LinearScale)

        Public Sub New()
            Ranges = New GaugeElementCollection(Of LinearRange)(Me)
        End Sub

        Public ReadOnly Property Ranges As GaugeElementCollection(Of LinearRange)
    End Class

    ''' <summary>An element driven by a value; setting it repaints.</summary>
    Public MustInherit Class ValueElement
        Inherits GaugeElement

        Private _value As Double
        Public Property Value As Double
            Get
                Return _value
            End Get
            Set(ByVal v As Double)
                _value = v
                Changed()
            End Set
        End Property
    End Class

    Public MustInherit Class PointerBase
        Inherits ValueElement
    End Class

    Public Class CircularPointer
        Inherits PointerBase
    End Class

    Public Class LinearPointer
        Inherits PointerBase
    End Class

    Public MustInherit Class ScaleBase
        Inherits GaugeElement

        Private _minimum As Double = 0
        Private _maximum As Double = 100

        Public Property Minimum As Double
            Get
                Return _minimum
            End Get
            Set(ByVal v As Double)
                _minimum = v
                Changed()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _maximum
            End Get
            Set(ByVal v As Double)
                _maximum = v
                Changed()
            End Set
        End Property
    End Class

    Public Class CircularScale
        Inherits ScaleBase
    End Class

    Public Class LinearScale
        Inherits ScaleBase
    End Class

    ''' <summary>A marked band of a linear scale (kept; the plain painting does not show it).</summary>
    Public Class LinearRange
        Inherits GaugeElement

        Public Property StartValue As Double
        Public Property EndValue As Double
    End Class

    ''' <summary>A number display; values too wide for its 7 digits show OutOfRangeString instead.</summary>
    Public Class NumericIndicator
        Inherits ValueElement

        Private Const Widest As Double = 9999999
        Private _decimals As Integer = 2

        Public Property Decimals As Integer
            Get
                Return _decimals
            End Get
            Set(ByVal v As Integer)
                _decimals = v
                Changed()
            End Set
        End Property

        Public Property OutOfRangeString As String = String.Empty

        Friend Function DisplayText() As String
            If Double.IsNaN(Value) Then Return String.Empty
            If Math.Abs(Value) > Widest Then Return OutOfRangeString
            Return Value.ToString("F" & Math.Max(0, _decimals))
        End Function
    End Class

    ''' <summary>A state lamp driven by a value.</summary>
    Public Class StateIndicator
        Inherits ValueElement
    End Class

End Namespace
