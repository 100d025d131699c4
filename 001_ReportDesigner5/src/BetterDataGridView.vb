''' <summary>
''' A DataGridView whose rows can be dragged to a new position when AllowUserToOrderRows is set
''' (AllowDrop must be set too).
''' </summary>
Public Class BetterDataGridView
    Inherits DataGridView
    Public Property AllowUserToOrderRows As Boolean = False
    Private dragRow As Integer = -1

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        dragRow = -1
        If AllowUserToOrderRows AndAlso e.Button = MouseButtons.Left Then
            dragRow = HitTest(e.X, e.Y).RowIndex
        End If
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        If dragRow >= 0 AndAlso e.Button = MouseButtons.Left Then
            DoDragDrop(Rows(dragRow), DragDropEffects.Move)
        End If
    End Sub

    Protected Overrides Sub OnDragOver(e As DragEventArgs)
        MyBase.OnDragOver(e)
        If AllowUserToOrderRows Then e.Effect = DragDropEffects.Move
    End Sub

    Protected Overrides Sub OnDragDrop(e As DragEventArgs)
        MyBase.OnDragDrop(e)
        If Not AllowUserToOrderRows OrElse dragRow < 0 Then Return
        Dim pt As Point = PointToClient(New Point(e.X, e.Y))
        MoveRow(dragRow, HitTest(pt.X, pt.Y).RowIndex)
        dragRow = -1
    End Sub

    ''' <summary>Moves row source to position target (the last row when target is -1).</summary>
    Public Sub MoveRow(source As Integer, target As Integer)
        If target < 0 Then target = Rows.Count - 1
        If source < 0 OrElse source = target Then Return
        Dim r As DataGridViewRow = Rows(source)
        Rows.RemoveAt(source)
        Rows.Insert(target, r)
        ClearSelection()
        Rows(target).Selected = True
    End Sub
End Class
