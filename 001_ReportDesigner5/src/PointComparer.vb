''' <summary>
''' Orders points by X, then by Y when X ties, so (2,9) precedes (3,1), which precedes (3,4).
''' </summary>
Friend Class PointComparer
    Implements IComparer(Of Point)

    Public Function Compare(ByVal first As Point, ByVal second As Point) As Integer Implements System.Collections.Generic.IComparer(Of System.Drawing.Point).Compare
        If first.X = second.X Then
            Return first.Y.CompareTo(second.Y)
        Else
            Return first.X.CompareTo(second.X)
        End If
    End Function

End Class
