' Splits a flat button into two click zones: a 24-pixel strip on the right, drawn with a divider
' and a down arrow, opens a context menu under the button, and clicks anywhere else raise ClickX.
' LoadDropDown fills that menu, and choosing an item raises ClickConfirm. The strip's rectangle is
' only measured during painting.
Namespace POS5
Public Class ComboButton
    Inherits Button

    Public CMS As ContextMenuStrip

    ''' <summary>
    ''' Stays empty until the first paint, so earlier clicks always raise ClickX.
    ''' </summary>
    Private R As Rectangle

    Public Sub New()
        FlatStyle = FlatStyle.Flat
        CMS = New ContextMenuStrip
        CMS.ShowCheckMargin = False
        CMS.ShowImageMargin = False
        CMS.Font = New Drawing.Font("Segoe UI Light", 16)
        Tag = 0

        AddHandler MouseClick, AddressOf MeClick
    End Sub

    Public Sub LoadDropDown(isout As Boolean)
        Dim pos As Integer = 0
        If isout Then
            CMS.Items.Add("Finalize")
            ' Tag is 1 for this first item.
            CMS.Items(pos).Tag = pos + 1
            AddHandler CMS.Items(pos).Click, AddressOf ItemClick
            pos += 1
        Else
            CMS.Items.Add("Receive")
            CMS.Items(pos).Tag = pos + 1
            AddHandler CMS.Items(pos).Click, AddressOf ItemClick
            pos += 1
        End If
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim w As Integer = 24
        R = New Rectangle(Width - w, 0, w, Height)

        Dim SF As StringFormat = New StringFormat
        SF.Alignment = StringAlignment.Center
        SF.LineAlignment = StringAlignment.Center

        Dim C As Color = ForeColor
        ' Alpha 150 of 255 keeps the arrow in the text colour but partly see-through.
        C = Color.FromArgb(150, C.R, C.G, C.B) '- this ensures that it adjusts to different colours

        e.Graphics.DrawLine(New Pen(New SolidBrush(FlatAppearance.BorderColor), 1), R.X, R.Y + 3, R.X, R.Bottom - 6)
        e.Graphics.DrawString("▼", Font, New SolidBrush(C), R, SF)
    End Sub

    Public Sub MeClick(Sender As Object, e As MouseEventArgs)
        Dim pos As Point = e.Location

        If R.Contains(pos) Then

            ' X of -1 and Y of Height drop the menu just below the button's left edge.
            CMS.Show(Me, -1, Height)
        Else
            RaiseEvent ClickX(Me, New EventArgs)
        End If
    End Sub

    Public Sub ItemClick(Sender As Object, e As EventArgs)
        ' The sender passed on is the menu item rather than the button, so handlers can read its
        ' Tag.
        RaiseEvent ClickConfirm(Sender, New EventArgs)
    End Sub

    Public Event ClickX(sender As Object, e As EventArgs)

    Public Event ClickConfirm(sender As Object, e As EventArgs)

End Class
End Namespace
