Namespace POS5
''' <summary>
''' Metro-style slide control: a TabControl without visible tabs whose pages fill the control.
''' When another page is selected, a picture of the page being left slides out to the left,
''' Speed pixels every 10 ms, uncovering the new page (Speed 0 switches at once).
''' </summary>
Public Class MetroSlideControl
    Inherits TabControl

    Private _Speed As Integer = 10
    Private WithEvents slideTimer As New Timer With {.Interval = 10}
    Private slide As PictureBox
    Private oldPage As Bitmap

    Property Speed As Integer
        Get
            Return _Speed
        End Get
        Set(value As Integer)
            _Speed = Math.Max(0, value)
        End Set
    End Property

    Sub New()
        MyBase.New()
        ' Tabs one pixel high, so only the pages show.
        Appearance = TabAppearance.FlatButtons
        SizeMode = TabSizeMode.Fixed
        ItemSize = New Size(0, 1)
    End Sub

    Public Overrides ReadOnly Property DisplayRectangle As Rectangle
        Get
            Return New Rectangle(0, 0, Width, Height)
        End Get
    End Property

    Protected Overrides Sub OnDeselecting(e As TabControlCancelEventArgs)
        MyBase.OnDeselecting(e)
        oldPage = Nothing
        If e.Cancel OrElse e.TabPage Is Nothing OrElse Speed = 0 OrElse Parent Is Nothing Then Exit Sub
        If Width <= 0 OrElse Height <= 0 Then Exit Sub
        oldPage = New Bitmap(Width, Height)
        e.TabPage.DrawToBitmap(oldPage, New Rectangle(0, 0, Width, Height))
    End Sub

    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        MyBase.OnSelectedIndexChanged(e)
        If oldPage Is Nothing OrElse Parent Is Nothing Then Exit Sub
        EndSlide()
        ' The picture sits over the control in the parent, since a TabControl only takes pages.
        slide = New PictureBox With {.Image = oldPage, .Bounds = Bounds}
        oldPage = Nothing
        Parent.Controls.Add(slide)
        slide.BringToFront()
        slideTimer.Start()
    End Sub

    Private Sub SlideTimerTick(sender As Object, e As EventArgs) Handles slideTimer.Tick
        If slide Is Nothing Then
            slideTimer.Stop()
            Exit Sub
        End If
        ' Only the part still over the control is shown, so the picture never covers its neighbours.
        Dim shown As Integer = slide.Width - Speed
        If shown <= 0 Then
            EndSlide()
        Else
            slide.Width = shown
            slide.SizeMode = PictureBoxSizeMode.Normal
            Dim img As Image = slide.Image
            Dim cut As New Bitmap(shown, img.Height)
            Using g As Graphics = Graphics.FromImage(cut)
                g.DrawImage(img, New Rectangle(0, 0, shown, img.Height), New Rectangle(img.Width - shown, 0, shown, img.Height), GraphicsUnit.Pixel)
            End Using
            slide.Image = cut
            img.Dispose()
        End If
    End Sub

    Private Sub EndSlide()
        slideTimer.Stop()
        If slide IsNot Nothing Then
            If slide.Parent IsNot Nothing Then slide.Parent.Controls.Remove(slide)
            If slide.Image IsNot Nothing Then slide.Image.Dispose()
            slide.Dispose()
            slide = Nothing
        End If
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            EndSlide()
            slideTimer.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
End Namespace
