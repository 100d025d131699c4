Namespace POS5
''' <summary>
''' TabControl with its tabs stacked down the left side and their captions drawn level, as the
''' settings page uses it (pages are looked up and removed by name through TabPages).
''' </summary>
Public Class DotNetBarTabcontrol
    Inherits TabControl

    Sub New()
        MyBase.New()
        ' With Alignment Left, ItemSize.Width is the height of a tab and ItemSize.Height its width.
        Alignment = TabAlignment.Left
        SizeMode = TabSizeMode.Fixed
        ItemSize = New Size(40, 160)
        DrawMode = TabDrawMode.OwnerDrawFixed
    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        Dim g As Graphics = e.Graphics
        Dim r As Rectangle = GetTabRect(e.Index)
        Dim selected As Boolean = (e.Index = SelectedIndex)
        Using b As New SolidBrush(If(selected, Color.White, Color.FromArgb(240, 240, 240)))
            g.FillRectangle(b, r)
        End Using
        ' A bar on the left edge marks the open page.
        If selected Then g.FillRectangle(Brushes.SteelBlue, r.X, r.Y, 4, r.Height)
        Dim textRect As New Rectangle(r.X + 12, r.Y, r.Width - 14, r.Height)
        TextRenderer.DrawText(g, TabPages(e.Index).Text, Font, textRect, If(selected, Color.Black, Color.DimGray),
                              TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        MyBase.OnDrawItem(e)
    End Sub

End Class
End Namespace
