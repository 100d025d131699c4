' Wraps a borderless RichTextBox in a white inner panel, inset by border pixels inside this black
' panel, so the black shows as a frame. Zoom and RTFont pass straight through to the RichTextBox.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math


Public Class TextEdit
    Inherits Panel
    Public rt As RichTextBox
    Private cPanel As Panel
    Public ctrl As Point
    Public prec As Rectangle
    Private border As Integer

    ''' <summary>A black frame (border wide) round a white panel holding the RichTextBox.</summary>
    Public Sub New()
        border = 1
        BackColor = Color.Black
        cPanel = New Panel
        cPanel.BackColor = Color.White
        cPanel.Location = New Point(border, border)
        rt = New RichTextBox
        rt.BorderStyle = BorderStyle.None
        rt.Location = New Point(0, 0)
        cPanel.Controls.Add(rt)
        Controls.Add(cPanel)
        ' Sizes are set only here, so the inner panel and the editor keep their default sizes
        ' until this panel first changes size.
        AddHandler SizeChanged, AddressOf RTSizeChanged
    End Sub

    Public Property Zoom As Single
        Get
            Return rt.ZoomFactor
        End Get
        Set(ByVal value As Single)
            rt.ZoomFactor = value
        End Set
    End Property

    Public Sub Reshape()
    End Sub
    Public Property RTFont As Font
        Get
            Return rt.Font
        End Get
        Set(ByVal value As System.Drawing.Font)
            rt.Font = value
        End Set
    End Property

    Sub RTSizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        cPanel.Size = New Size(Width - 2 * border, Height - 2 * border)
        ' The editor is one pixel taller than the inner panel that clips it. A 100x40 frame gives
        ' a 98x38 panel and a 98x39 editor, so its last pixel row is hidden.
        rt.Size = New Size(Width - 2 * border, Height + 1 - 2 * border)
    End Sub


End Class
