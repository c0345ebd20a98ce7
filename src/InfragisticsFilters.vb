Imports Infragistics.Win

''' <summary>
''' The tree's drop highlight: while something is dragged over the tree, the node under the
''' pointer is drawn highlighted. The filter follows the drag on the tree it is asked to draw.
''' </summary>
Public Class TreeDrawFilter
    Implements IUIElementDrawFilter

    Private _tree As TreeView
    Private _dropNode As TreeNode

    Public Function GetPhasesToFilter(ByRef drawParams As UIElementDrawParams) As DrawPhase Implements IUIElementDrawFilter.GetPhasesToFilter
        Dim tree As TreeView = If(drawParams.Element Is Nothing, Nothing, TryCast(drawParams.Element.Control, TreeView))
        If tree IsNot Nothing AndAlso tree IsNot _tree Then
            _tree = tree
            AddHandler tree.DragOver, AddressOf OnDragOver
            AddHandler tree.DragLeave, AddressOf OnDragEnd
            AddHandler tree.DragDrop, AddressOf OnDragEnd
        End If
        Return If(_dropNode Is Nothing, DrawPhase.None, DrawPhase.BeforeDrawElement)
    End Function

    ''' <summary>Draws the drop node highlighted; any other node is drawn by the tree.</summary>
    Public Function DrawElement(ByVal drawPhase As DrawPhase, ByRef drawParams As UIElementDrawParams) As Boolean Implements IUIElementDrawFilter.DrawElement
        If _dropNode Is Nothing OrElse _dropNode.TreeView IsNot _tree OrElse Not _dropNode.Bounds.IntersectsWith(drawParams.ElementBounds) Then Return False
        drawParams.Graphics.FillRectangle(SystemBrushes.Highlight, drawParams.ElementBounds)
        TextRenderer.DrawText(drawParams.Graphics, _dropNode.Text, _tree.Font, drawParams.ElementBounds, SystemColors.HighlightText, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        Return True
    End Function

    Private Sub OnDragOver(ByVal sender As Object, ByVal e As DragEventArgs)
        Dim node As TreeNode = _tree.GetNodeAt(_tree.PointToClient(New Point(e.X, e.Y)))
        If node IsNot _dropNode Then
            _dropNode = node
            _tree.Invalidate()
        End If
    End Sub

    Private Sub OnDragEnd(ByVal sender As Object, ByVal e As EventArgs)
        _dropNode = Nothing
        _tree.Invalidate()
    End Sub

End Class

''' <summary>
''' The navigation bar's creation filter (frmCurve.LoadAndTools). The bar makes its own header, item and
''' overflow elements; the filter leaves them as made.
''' </summary>
Public Class ExplorerBarCreationFilter
    Implements IUIElementCreationFilter

    Public Function BeforeCreateChildElements(ByVal parent As UIElement) As Boolean Implements IUIElementCreationFilter.BeforeCreateChildElements
        Return False
    End Function

    Public Sub AfterCreateChildElements(ByVal parent As UIElement) Implements IUIElementCreationFilter.AfterCreateChildElements
    End Sub

End Class
