' Stands in for the DragNDrop library: a ListView whose items the user drags to another place.
Namespace DragNDrop

    Public Class DragAndDropListView
        Inherits ListView

        Public Sub New()
            AllowDrop = True
        End Sub

        Protected Overrides Sub OnItemDrag(e As ItemDragEventArgs)
            MyBase.OnItemDrag(e)
            DoDragDrop(e.Item, DragDropEffects.Move)
        End Sub

        Protected Overrides Sub OnDragOver(e As DragEventArgs)
            If e.Data.GetDataPresent(GetType(ListViewItem)) Then e.Effect = DragDropEffects.Move
            MyBase.OnDragOver(e)
        End Sub

        ''' <summary>
        ''' Moves the dragged item to the place of the item under the drop point (to the end below the
        ''' last item) before DragDrop is raised, so its handlers see the new order.
        ''' </summary>
        Protected Overrides Sub OnDragDrop(e As DragEventArgs)
            Dim item As ListViewItem = TryCast(e.Data.GetData(GetType(ListViewItem)), ListViewItem)
            If item IsNot Nothing AndAlso item.ListView Is Me Then
                Dim y As Integer = PointToClient(New Point(e.X, e.Y)).Y
                Dim target As ListViewItem = Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) y < i.Bounds.Bottom)
                Dim index As Integer = If(target Is Nothing, Items.Count, target.Index)
                If target IsNot item Then
                    Items.Remove(item)
                    Items.Insert(Math.Min(index, Items.Count), item)
                    item.Selected = True
                End If
            End If
            MyBase.OnDragDrop(e)
        End Sub

    End Class

    ''' <summary>Only imported (Imports DragNDrop.Structure).</summary>
    Public NotInheritable Class [Structure]
    End Class

End Namespace
