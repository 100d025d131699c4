Namespace POS5
''' <summary>
''' Metro-style text box: a borderless TextBox inside a flat one-pixel frame, which turns blue
''' while the box has the focus. The TextBox members the designer sets are passed through.
''' </summary>
Public Class MetroTextBox
    Inherits Control

    Private WithEvents box As New TextBox

    Sub New()
        MyBase.New()
        ' UserPaint with AllPaintingInWmPaint makes OnPaint draw the whole background and frame
        ' itself, and ResizeRedraw repaints after each resize so the frame's right and bottom
        ' edges follow the new size.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        BackColor = Color.White
        Padding = New Padding(3)
        box.BorderStyle = BorderStyle.None
        box.BackColor = Color.White
        Controls.Add(box)
        LayoutBox()
    End Sub

    Property MaxLength As Integer
        Get
            Return box.MaxLength
        End Get
        Set(value As Integer)
            box.MaxLength = value
        End Set
    End Property
    Property Multiline As Boolean
        Get
            Return box.Multiline
        End Get
        Set(value As Boolean)
            box.Multiline = value
            ' Only a multiline box takes its height from the control, so switching Multiline needs
            ' a new layout.
            LayoutBox()
        End Set
    End Property
    Property [ReadOnly] As Boolean
        Get
            Return box.ReadOnly
        End Get
        Set(value As Boolean)
            box.ReadOnly = value
        End Set
    End Property
    Property TextAlign As HorizontalAlignment
        Get
            Return box.TextAlign
        End Get
        Set(value As HorizontalAlignment)
            box.TextAlign = value
        End Set
    End Property
    Property UseSystemPasswordChar As Boolean
        Get
            Return box.UseSystemPasswordChar
        End Get
        Set(value As Boolean)
            box.UseSystemPasswordChar = value
        End Set
    End Property

    Public Overrides Property Text As String
        Get
            ' The base constructor may ask before the inner box exists.
            If box Is Nothing Then Return MyBase.Text
            Return box.Text
        End Get
        Set(value As String)
            If box Is Nothing Then
                MyBase.Text = value
            Else
                box.Text = value
            End If
        End Set
    End Property

    Private Sub LayoutBox()
        If box Is Nothing Then Exit Sub
        ' The box sits one pixel inside the frame plus the padding: with Padding 3 and Width 100
        ' it goes to (4,4) with width 100 − 6 − 2 = 92.
        box.Location = New Point(Padding.Left + 1, Padding.Top + 1)
        ' Math.Max keeps the width from going negative when the control is narrower than its
        ' padding and frame.
        box.Width = Math.Max(0, Width - Padding.Horizontal - 2)
        ' A single-line box keeps the height the TextBox gives it, so only multiline boxes are
        ' stretched.
        If box.Multiline Then box.Height = Math.Max(0, Height - Padding.Vertical - 2)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        LayoutBox()
    End Sub
    Protected Overrides Sub OnPaddingChanged(e As EventArgs)
        MyBase.OnPaddingChanged(e)
        LayoutBox()
    End Sub
    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        ' Focus given to this control is passed on to the inner box, where typing happens.
        box.Focus()
    End Sub

    Private Sub BoxTextChanged(sender As Object, e As EventArgs) Handles box.TextChanged
        ' Raises this control's own TextChanged, so handlers attached to it see edits made in the
        ' box.
        OnTextChanged(e)
    End Sub
    Private Sub BoxFocusChanged(sender As Object, e As EventArgs) Handles box.GotFocus, box.LostFocus
        ' Repaints so the frame colour follows the box's focus.
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.Clear(BackColor)
        Using p As New Pen(If(box.Focused, Color.SteelBlue, Color.Silver))
            ' A one-pixel pen covers Width + 1 pixels, so the frame is drawn to Width - 1 and
            ' Height - 1 to stay inside the control.
            e.Graphics.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
        End Using
        MyBase.OnPaint(e)
    End Sub

End Class
End Namespace
