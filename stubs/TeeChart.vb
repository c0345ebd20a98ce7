' Stand-in for the Steema TeeChart charting control (Steema.TeeChart and its Styles, Tools and
' Drawing namespaces), written from the program's calls. No renderer is rebuilt: TChart holds the
' series it is given and paints them as plain lines on plain axes; PNG export saves what it paints.
Imports System.Collections.ObjectModel
Imports System.Drawing.Imaging

Namespace Steema.TeeChart

    ''' <summary>The chart control: its series, axes, header and the cursor tools attached to it.</summary>
    Public Class TChart
        Inherits Control

        Private ReadOnly _chart As Chart
        Private ReadOnly _page As ChartPage
        Private _drawSize As Size = Size.Empty
        Friend ReadOnly CursorTools As New List(Of Tools.CursorTool)

        ''' <summary>Raised after each paint, with the chart's surface, for drawing on top.</summary>
        Public Event AfterDraw(ByVal sender As Object, ByVal g As Drawing.Graphics3D)
        ''' <summary>Raised when a click falls on a point of a visible series.</summary>
        Public Event ClickSeries(ByVal sender As Object, ByVal s As Styles.Series, ByVal valueIndex As Integer, ByVal e As MouseEventArgs)

        Public Sub New()
            _chart = New Chart(Me)
            _page = New ChartPage(_chart)
            Header = New Drawing.TextShape()
            Panel = New ChartPanel()
            Export = New ChartExport(Me)
            AutoRepaint = True
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
        End Sub

        Public ReadOnly Property Chart As Chart
            Get
                Return _chart
            End Get
        End Property

        Public ReadOnly Property Page As ChartPage
            Get
                Return _page
            End Get
        End Property

        Public ReadOnly Property Series As SeriesCollection
            Get
                Return _chart.Series
            End Get
        End Property

        Public ReadOnly Property Axes As Axes
            Get
                Return _chart.Axes
            End Get
        End Property

        Public ReadOnly Property Header As Drawing.TextShape
        Public ReadOnly Property Panel As ChartPanel
        Public ReadOnly Property Export As ChartExport
        ''' <summary>When False, adding points does not repaint (the caller refreshes once).</summary>
        Public Property AutoRepaint As Boolean

        ''' <summary>Repaints from any thread.</summary>
        Friend Sub Repaint()
            If Not AutoRepaint OrElse Not IsHandleCreated Then Return
            If InvokeRequired Then
                BeginInvoke(New MethodInvoker(AddressOf Invalidate))
            Else
                Invalidate()
            End If
        End Sub

        ''' <summary>The plot rectangle for the size being drawn (the control's, or an export's).</summary>
        Friend Function PlotArea() As Rectangle
            Dim sz As Size = If(_drawSize.IsEmpty, ClientSize, _drawSize)
            Dim rightMargin As Integer = If(_chart.Axes.Right.HasSeries(), 55, 20)
            Return New Rectangle(60, 28, Math.Max(1, sz.Width - 60 - rightMargin), Math.Max(1, sz.Height - 28 - 40))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientSize)
        End Sub

        ''' <summary>Paints header, axes, series and cursors at the given size.</summary>
        Friend Sub Draw(ByVal g As Graphics, ByVal sz As Size)
            _drawSize = sz
            Try
                g.Clear(BackColor)
                Dim area As Rectangle = PlotArea()
                Using f As New Font(Font.FontFamily, 8.0F), br As New SolidBrush(ForeColor)
                    g.DrawString(Header.Text, Font, br, New RectangleF(0, 4, sz.Width, 20), New StringFormat With {.Alignment = StringAlignment.Center})
                    g.DrawRectangle(Pens.Gray, area)
                    For Each ax As Axis In New Axis() {_chart.Axes.Bottom, _chart.Axes.Left, _chart.Axes.Right}
                        ax.DrawLabels(g, f, br, area)
                    Next
                End Using
                g.SetClip(area)
                For Each s As Styles.Series In _chart.Series
                    If s.Visible AndAlso s.Count > 0 Then s.DrawOn(g)
                Next
                For Each t As Tools.CursorTool In CursorTools
                    Dim x As Integer = _chart.Axes.Bottom.CalcXPosValue(t.XValue)
                    g.DrawLine(Pens.DarkGray, x, area.Top, x, area.Bottom)
                Next
                g.ResetClip()
                RaiseEvent AfterDraw(Me, New Drawing.Graphics3D(g))
            Finally
                _drawSize = Size.Empty
            End Try
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            MoveCursors(e)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button = MouseButtons.Left Then MoveCursors(e)
        End Sub

        ''' <summary>A left press or drag moves the cursor tools to the mouse and raises their Change.</summary>
        Private Sub MoveCursors(ByVal e As MouseEventArgs)
            If e.Button <> MouseButtons.Left OrElse CursorTools.Count = 0 Then Return
            For Each t As Tools.CursorTool In CursorTools
                t.MoveTo(_chart.Axes.Bottom.ValueAt(e.X), _chart.Axes.Left.ValueAt(e.Y))
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each s As Styles.Series In _chart.Series
                If Not s.Visible Then Continue For
                Dim vert As Axis = s.GetVertAxis
                For i As Integer = 0 To s.Count - 1
                    If Math.Abs(_chart.Axes.Bottom.CalcXPosValue(s.XValues(i)) - e.X) <= 4 AndAlso Math.Abs(vert.CalcYPosValue(s.YValues(i)) - e.Y) <= 4 Then
                        RaiseEvent ClickSeries(Me, s, i, e)
                        Return
                    End If
                Next
            Next
        End Sub
    End Class

    ''' <summary>The chart behind the control: series, axes and zoom.</summary>
    Public Class Chart
        Friend ReadOnly Owner As TChart

        Friend Sub New(ByVal owner As TChart)
            Me.Owner = owner
            Series = New SeriesCollection(Me)
            Axes = New Axes(Me)
            Zoom = New Zoom(owner)
        End Sub

        Public ReadOnly Property Series As SeriesCollection
        Public ReadOnly Property Axes As Axes
        Public ReadOnly Property Zoom As Zoom
    End Class

    ''' <summary>The page the chart sits on (reached as Page.Chart).</summary>
    Public Class ChartPage
        Friend Sub New(ByVal chart As Chart)
            Me.Chart = chart
        End Sub

        Public ReadOnly Property Chart As Chart
    End Class

    ''' <summary>The stand-in does not zoom, so there is never a zoom to undo; Undo repaints.</summary>
    Public Class Zoom
        Private ReadOnly _owner As TChart

        Friend Sub New(ByVal owner As TChart)
            _owner = owner
        End Sub

        Public Sub Undo()
            _owner.Repaint()
        End Sub
    End Class

    ''' <summary>The chart's series, in the order they were added.</summary>
    Public Class SeriesCollection
        Inherits Collection(Of Styles.Series)

        Private ReadOnly _chart As Chart
        Private Shared ReadOnly Palette As Color() = {Color.Red, Color.Green, Color.Blue, Color.Orange, Color.Purple, Color.Teal}

        Friend Sub New(ByVal chart As Chart)
            _chart = chart
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Styles.Series)
            item.Chart = _chart
            If item.Color.IsEmpty Then item.Color = Palette(Count Mod Palette.Length)
            MyBase.InsertItem(index, item)
            _chart.Owner.Repaint()
        End Sub
    End Class

    Public Class Axes
        Friend Sub New(ByVal chart As Chart)
            Bottom = New Axis(chart, True, Styles.VerticalAxis.Left)
            Left = New Axis(chart, False, Styles.VerticalAxis.Left)
            Right = New Axis(chart, False, Styles.VerticalAxis.Right)
        End Sub

        Public ReadOnly Property Bottom As Axis
        Public ReadOnly Property Left As Axis
        Public ReadOnly Property Right As Axis
    End Class

    ''' <summary>An axis: its range comes from the visible series on it, or a set Minimum.</summary>
    Public Class Axis
        Private ReadOnly _chart As Chart
        Private ReadOnly _horizontal As Boolean
        Private ReadOnly _side As Styles.VerticalAxis
        Private _fixedMinimum As Double = Double.NaN

        Friend Sub New(ByVal chart As Chart, ByVal horizontal As Boolean, ByVal side As Styles.VerticalAxis)
            _chart = chart
            _horizontal = horizontal
            _side = side
            Title = New Drawing.TextShape()
            Labels = New AxisLabels()
        End Sub

        Public ReadOnly Property Title As Drawing.TextShape
        Public ReadOnly Property Labels As AxisLabels
        ''' <summary>
        ''' Kept but never read: the stub labels only the two ends of each axis, while TeeChart
        ''' places its axis labels at steps of Increment.
        ''' </summary>
        Public Property Increment As Double

        ''' <summary>The lowest value shown; once set, it stays fixed.</summary>
        Public Property Minimum As Double
            Get
                Dim lo, hi As Double
                GetRange(lo, hi)
                Return lo
            End Get
            Set(ByVal value As Double)
                _fixedMinimum = value
                _chart.Owner.Repaint()
            End Set
        End Property

        ''' <summary>The highest value shown on this (vertical) axis.</summary>
        Public Function MaxYValue() As Double
            Dim lo, hi As Double
            GetRange(lo, hi)
            Return hi
        End Function

        Public Function CalcXPosValue(ByVal value As Double) As Integer
            Return CalcPos(value)
        End Function

        Public Function CalcYPosValue(ByVal value As Double) As Integer
            Return CalcPos(value)
        End Function

        Private Function CalcPos(ByVal value As Double) As Integer
            Dim lo, hi As Double
            GetRange(lo, hi)
            Dim area As Rectangle = _chart.Owner.PlotArea()
            Dim f As Double = (value - lo) / (hi - lo)
            If Double.IsNaN(f) OrElse Double.IsInfinity(f) Then f = 0
            f = Math.Max(-10, Math.Min(10, f))
            If _horizontal Then Return area.Left + CInt(f * area.Width)
            Return area.Bottom - CInt(f * area.Height)
        End Function

        ''' <summary>The axis value at a pixel (the inverse of CalcXPosValue/CalcYPosValue).</summary>
        Friend Function ValueAt(ByVal pixel As Integer) As Double
            Dim lo, hi As Double
            GetRange(lo, hi)
            Dim area As Rectangle = _chart.Owner.PlotArea()
            If _horizontal Then Return lo + (pixel - area.Left) / area.Width * (hi - lo)
            Return lo + (area.Bottom - pixel) / area.Height * (hi - lo)
        End Function

        Friend Function HasSeries() As Boolean
            For Each s As Styles.Series In _chart.Series
                If s.Visible AndAlso s.VertAxis = _side Then Return True
            Next
            Return False
        End Function

        Private Sub GetRange(ByRef lo As Double, ByRef hi As Double)
            lo = Double.MaxValue
            hi = Double.MinValue
            For Each s As Styles.Series In _chart.Series
                If Not s.Visible OrElse s.Count = 0 Then Continue For
                If Not _horizontal AndAlso s.VertAxis <> _side Then Continue For
                Dim values As Styles.ValueList = If(_horizontal, s.XValues, s.YValues)
                lo = Math.Min(lo, values.Minimum)
                hi = Math.Max(hi, values.Maximum)
            Next
            If lo > hi Then lo = 0 : hi = 1
            If Not Double.IsNaN(_fixedMinimum) Then lo = _fixedMinimum
            If hi <= lo Then hi = lo + 1
        End Sub

        Friend Sub DrawLabels(ByVal g As Graphics, ByVal f As Font, ByVal br As Brush, ByVal area As Rectangle)
            If Not _horizontal AndAlso _side = Styles.VerticalAxis.Right AndAlso Not HasSeries() Then Return
            Dim lo, hi As Double
            GetRange(lo, hi)
            Dim fmt As String = If(String.IsNullOrEmpty(Labels.ValueFormat), "0.##", Labels.ValueFormat)
            If _horizontal Then
                g.DrawString(lo.ToString(fmt), f, br, area.Left - 10, area.Bottom + 3)
                g.DrawString(hi.ToString(fmt), f, br, area.Right - 30, area.Bottom + 3)
                g.DrawString(Title.Text, f, br, area.Left + area.Width \ 2 - 30, area.Bottom + 18)
            Else
                Dim x As Integer = If(_side = Styles.VerticalAxis.Left, 2, area.Right + 3)
                g.DrawString(hi.ToString(fmt), f, br, x, area.Top - 6)
                g.DrawString(lo.ToString(fmt), f, br, x, area.Bottom - 8)
                g.DrawString(Title.Text, f, br, x, area.Top + area.Height \ 2 - 6)
            End If
        End Sub
    End Class

    Public Class AxisLabels
        ''' <summary>The .NET number format of the axis labels.</summary>
        Public Property ValueFormat As String = "0.##"
    End Class

    ''' <summary>The chart's back panel; its gradient setting is kept (the stand-in paints plain).</summary>
    Public Class ChartPanel
        Public ReadOnly Property Gradient As New ChartGradient()
    End Class

    Public Class ChartGradient
        Public Property UseMiddle As Boolean
    End Class

    ''' <summary>Export.Image.PNG: saves what the chart paints.</summary>
    Public Class ChartExport
        Friend Sub New(ByVal chart As TChart)
            Image = New ImageExport(chart)
        End Sub

        Public ReadOnly Property Image As ImageExport
    End Class

    Public Class ImageExport
        Friend Sub New(ByVal chart As TChart)
            PNG = New PNGFormat(chart)
        End Sub

        Public ReadOnly Property PNG As PNGFormat
    End Class

    Public Class PNGFormat
        Private ReadOnly _chart As TChart

        Friend Sub New(ByVal chart As TChart)
            _chart = chart
        End Sub

        Public Property GrayScale As Boolean
        ''' <summary>Image size in pixels; 0 takes the control's size.</summary>
        Public Property Width As Integer
        Public Property Height As Integer

        ''' <summary>Paints the chart at Width x Height and writes it as a PNG file.</summary>
        Public Sub Save(ByVal fileName As String)
            Dim w As Integer = If(Width > 0, Width, Math.Max(1, _chart.Width))
            Dim h As Integer = If(Height > 0, Height, Math.Max(1, _chart.Height))
            Using bmp As New Bitmap(w, h)
                Using g As Graphics = Graphics.FromImage(bmp)
                    _chart.Draw(g, New Size(w, h))
                End Using
                ' Written through a managed stream: the callers' paths ("\curve.png") reach the file
                ' system's path mapping, which the native image writer does not take.
                Using file As IO.Stream = IO.File.Create(fileName)
                    If GrayScale Then
                        Using gray As New Bitmap(w, h), g As Graphics = Graphics.FromImage(gray), ia As New ImageAttributes()
                            ia.SetColorMatrix(New ColorMatrix(New Single()() {New Single() {0.3F, 0.3F, 0.3F, 0, 0}, New Single() {0.59F, 0.59F, 0.59F, 0, 0}, New Single() {0.11F, 0.11F, 0.11F, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0, 0, 0, 0, 1}}))
                            g.DrawImage(bmp, New Rectangle(0, 0, w, h), 0, 0, w, h, GraphicsUnit.Pixel, ia)
                            gray.Save(file, ImageFormat.Png)
                        End Using
                    Else
                        bmp.Save(file, ImageFormat.Png)
                    End If
                End Using
            End Using
        End Sub
    End Class

End Namespace

Namespace Steema.TeeChart.Styles

    ''' <summary>Which vertical axis a series is drawn against.</summary>
    Public Enum VerticalAxis
        Left
        Right
    End Enum

    ''' <summary>A series of (x, y) points.</summary>
    Public Class Series
        Friend Chart As Steema.TeeChart.Chart

        Public Property Title As String = String.Empty
        Public Property Color As Color = Color.Empty
        Public Property VertAxis As VerticalAxis = VerticalAxis.Left
        Public ReadOnly Property XValues As New ValueList()
        Public ReadOnly Property YValues As New ValueList()

        Private _visible As Boolean = True
        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(ByVal value As Boolean)
                _visible = value
                Repaint()
            End Set
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return XValues.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As SeriesPoint
            Get
                Return New SeriesPoint(XValues(index), YValues(index))
            End Get
        End Property

        Public Sub Add(ByVal x As Double, ByVal y As Double)
            XValues.Items.Add(x)
            YValues.Items.Add(y)
            Repaint()
        End Sub

        ''' <summary>Adds the pairs of two arrays (Double or Single), up to the shorter one.</summary>
        Public Sub Add(ByVal xValues As Array, ByVal yValues As Array)
            For i As Integer = 0 To Math.Min(xValues.Length, yValues.Length) - 1
                Me.XValues.Items.Add(CDbl(xValues.GetValue(i)))
                Me.YValues.Items.Add(CDbl(yValues.GetValue(i)))
            Next
            Repaint()
        End Sub

        Public Sub Clear()
            XValues.Items.Clear()
            YValues.Items.Clear()
            Repaint()
        End Sub

        ''' <summary>Copies the points of another series.</summary>
        Public Sub AssignValues(ByVal source As Series)
            XValues.Items.Clear()
            YValues.Items.Clear()
            XValues.Items.AddRange(source.XValues.Items)
            YValues.Items.AddRange(source.YValues.Items)
            Repaint()
        End Sub

        Public Function MinYValue() As Double
            Return YValues.Minimum
        End Function

        ''' <summary>First point at or after the bottom axis' minimum (0 when nothing is cut off).</summary>
        Public ReadOnly Property FirstVisibleIndex As Integer
            Get
                If Chart Is Nothing OrElse Count = 0 Then Return If(Count = 0, -1, 0)
                Dim lo As Double = Chart.Axes.Bottom.Minimum
                For i As Integer = 0 To Count - 1
                    If XValues(i) >= lo Then Return i
                Next
                Return -1
            End Get
        End Property

        Public ReadOnly Property LastVisibleIndex As Integer
            Get
                ' Always the last stored point, whatever the bottom axis shows. In TeeChart this
                ' is the last point inside the horizontal axis range.
                Return Count - 1
            End Get
        End Property

        Public ReadOnly Property GetVertAxis As Steema.TeeChart.Axis
            Get
                Return If(VertAxis = VerticalAxis.Right, Chart.Axes.Right, Chart.Axes.Left)
            End Get
        End Property

        Private Sub Repaint()
            If Chart IsNot Nothing Then Chart.Owner.Repaint()
        End Sub

        ''' <summary>Draws the series as a plain line (a dot for a single point).</summary>
        Friend Overridable Sub DrawOn(ByVal g As Graphics)
            Dim bottom As Steema.TeeChart.Axis = Chart.Axes.Bottom
            Dim vert As Steema.TeeChart.Axis = GetVertAxis
            Dim pts(Count - 1) As Point
            For i As Integer = 0 To Count - 1
                pts(i) = New Point(bottom.CalcXPosValue(XValues(i)), vert.CalcYPosValue(YValues(i)))
            Next
            Using p As New Pen(Color, 2)
                ' Every series kind, Area included, is drawn as this unfilled line or dot.
                ' TeeChart's Area series fills the region under its line.
                If pts.Length = 1 Then
                    g.DrawEllipse(p, pts(0).X - 1, pts(0).Y - 1, 2, 2)
                Else
                    g.DrawLines(p, pts)
                End If
            End Using
        End Sub
    End Class

    ''' <summary>A point of a series.</summary>
    Public Class SeriesPoint
        Friend Sub New(ByVal x As Double, ByVal y As Double)
            Me.X = x
            Me.Y = y
        End Sub

        Public ReadOnly Property X As Double
        Public ReadOnly Property Y As Double
    End Class

    ''' <summary>The X or Y values of a series.</summary>
    Public Class ValueList
        Friend ReadOnly Items As New List(Of Double)

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Double
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property Value(ByVal index As Integer) As Double
            Get
                Return Items(index)
            End Get
        End Property

        Public ReadOnly Property Total As Double
            Get
                Return Items.Sum()
            End Get
        End Property

        ''' <summary>The largest value (0 when empty).</summary>
        Public ReadOnly Property Maximum As Double
            Get
                Return If(Items.Count = 0, 0, Items.Max())
            End Get
        End Property

        ''' <summary>The smallest value (0 when empty).</summary>
        Public ReadOnly Property Minimum As Double
            Get
                Return If(Items.Count = 0, 0, Items.Min())
            End Get
        End Property

        Public Function IndexOf(ByVal value As Double) As Integer
            Return Items.IndexOf(value)
        End Function
    End Class

    ''' <summary>The series kind that the cursor and marker code acts on.</summary>
    Public Class Custom
        Inherits Series
    End Class

    Public Class Line
        Inherits Custom
    End Class

    Public Class FastLine
        Inherits Custom
    End Class

    Public Class Area
        Inherits Custom
    End Class

End Namespace

Namespace Steema.TeeChart.Tools

    ''' <summary>A vertical cursor on a chart; a left press or drag on the chart moves it.</summary>
    Public Class CursorTool
        Inherits System.ComponentModel.Component

        Private _chart As Steema.TeeChart.TChart

        Public Event Change(ByVal sender As Object, ByVal e As CursorChangeEventArgs)

        Public Property XValue As Double
        Public Property YValue As Double

        ''' <summary>The chart the cursor is drawn on and follows the mouse in.</summary>
        Public Property Chart As Steema.TeeChart.TChart
            Get
                Return _chart
            End Get
            Set(ByVal value As Steema.TeeChart.TChart)
                If _chart IsNot Nothing Then _chart.CursorTools.Remove(Me)
                _chart = value
                If _chart IsNot Nothing Then _chart.CursorTools.Add(Me)
            End Set
        End Property

        Friend Sub MoveTo(ByVal x As Double, ByVal y As Double)
            XValue = x
            YValue = y
            RaiseEvent Change(Me, New CursorChangeEventArgs(x, y))
        End Sub
    End Class

    Public Class CursorChangeEventArgs
        Inherits EventArgs

        Public Sub New(ByVal xValue As Double, ByVal yValue As Double)
            Me.XValue = xValue
            Me.YValue = yValue
        End Sub

        Public ReadOnly Property XValue As Double
        Public ReadOnly Property YValue As Double
    End Class

End Namespace

Namespace Steema.TeeChart.Drawing

    ''' <summary>A piece of text on the chart (header, axis title).</summary>
    Public Class TextShape
        Public Property Text As String = String.Empty
    End Class

    ''' <summary>The drawing surface handed to AfterDraw handlers.</summary>
    Public Class Graphics3D
        Private ReadOnly _g As Graphics

        Public Sub New(ByVal g As Graphics)
            _g = g
        End Sub

        Public ReadOnly Property Brush As New ChartBrush()

        ''' <summary>Draws an ellipse in the rectangle, filled with the brush when it is visible.</summary>
        Public Sub Ellipse(ByVal r As System.Drawing.Rectangle)
            If Brush.Visible Then
                Using b As New SolidBrush(Brush.Color)
                    _g.FillEllipse(b, r)
                End Using
            End If
            _g.DrawEllipse(Pens.Black, r)
        End Sub
    End Class

    Public Class ChartBrush
        Public Property Visible As Boolean = True
        Public Property Solid As Boolean = True
        Public Property Color As System.Drawing.Color = System.Drawing.Color.White
    End Class

End Namespace

