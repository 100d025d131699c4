' Implements a borderless window that draws its own caption bar, border, title text and three
' caption buttons, and hands moving and resizing back to Windows. OnMouseMove turns the pointer
' position into a resizeDir and a matching cursor. OnMouseDown then either starts a caption drag
' or passes that direction to ResizeForm. Both paths release mouse capture and send
' WM_NCLBUTTONDOWN with a hit-test code, so Windows runs its own move or size loop. The buttons
' share the BtnPaint and BtnClick handlers, which tell them apart by their Name strings, and
' BorderColor keeps the buttons' background the same as the caption.
Imports System.Drawing.Drawing2D, System.Drawing.Text

Namespace POS5
Public Class FlatTheme : Inherits Form

    Public Enum MouseState As Byte
        None = 0
        Over = 1
        Down = 2
        Block = 3
    End Enum
    Public Enum ResizeDirection
        None
        Left
        TopLeft
        Top
        TopRight
        Right
        BottomRight
        Bottom
        BottomLeft
    End Enum

    ''' <summary>
    ''' Height in pixels of the caption band. It also feeds the top Padding and the title text
    ''' rectangle, which both add BorderWidth to it.
    ''' </summary>
    Private CaptionHeight As Integer = 24

    Private _borderColorActive As Color = Color.SteelBlue
    Private _borderColorInActive As Color = Color.Gray
    Private _BorderlineColorActive As Color = Color.Blue
    Private _BorderlineColorInActive As Color = Color.DarkGray

    ''' <summary>
    ''' These hold the colours in use now: OnActivated and OnDeactivate copy the active or inactive
    ''' values into them, and OnPaint reads them.
    ''' </summary>
    Private _borderColor As Color, _BorderlineColor As Color
    Private _movable As Boolean = False

    Protected State As MouseState

    Private Cap As Boolean = False

    Public Declare Function ReleaseCapture Lib "user32.dll" Alias "ReleaseCapture" () As Boolean
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Width in pixels of the edge strip that OnMouseMove treats as a resize zone, and the inset
    ''' used for the Padding and the painted client area.
    ''' </summary>
    Private Const BorderWidth As Integer = 6

    Public Property Movable As Boolean
        Get
            Return _movable
        End Get
        Set(value As Boolean)
            _movable = value
        End Set
    End Property

    Private _resizeDir As ResizeDirection = ResizeDirection.None
    ''' <summary>
    ''' The setter also changes the form cursor, so assigning a direction is enough to give the user
    ''' feedback. Corners get diagonal cursors, and None falls back to the default cursor.
    ''' </summary>
    Public Property resizeDir As ResizeDirection
        Get
            Return _resizeDir
        End Get
        Set(value As ResizeDirection)
            _resizeDir = value
            Select Case value
                Case ResizeDirection.Left
                    Cursor = Cursors.SizeWE
                    Exit Select
                Case ResizeDirection.Right
                    Cursor = Cursors.SizeWE
                    Exit Select
                Case ResizeDirection.Top
                    Cursor = Cursors.SizeNS
                    Exit Select
                Case ResizeDirection.Bottom
                    Cursor = Cursors.SizeNS
                    Exit Select
                Case ResizeDirection.BottomLeft
                    Cursor = Cursors.SizeNESW
                    Exit Select
                Case ResizeDirection.TopRight
                    Cursor = Cursors.SizeNESW
                    Exit Select
                Case ResizeDirection.BottomRight
                    Cursor = Cursors.SizeNWSE
                    Exit Select
                Case ResizeDirection.TopLeft
                    Cursor = Cursors.SizeNWSE
                    Exit Select
                Case Else
                    Cursor = Cursors.[Default]
                    Exit Select
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Standard Win32 message and hit-test codes. Sending WM_NCLBUTTONDOWN with one of them makes
    ''' Windows act as if that part of a normal frame had been pressed.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    Private Const HTBORDER As Integer = 18
    Private Const HTBOTTOM As Integer = 15
    Private Const HTBOTTOMLEFT As Integer = 16
    Private Const HTBOTTOMRIGHT As Integer = 17
    Private Const HTCAPTION As Integer = 2
    Private Const HTLEFT As Integer = 10
    Private Const HTRIGHT As Integer = 11
    Private Const HTTOP As Integer = 12
    Private Const HTTOPLEFT As Integer = 13
    Private Const HTTOPRIGHT As Integer = 14
    ''' <summary>
    ''' Capture must be released first. While the form holds the mouse capture from the button
    ''' press, Windows will not start its move loop for the caption press.
    ''' </summary>
    Private Sub MoveForm()
        ReleaseCapture()
        SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
    End Sub


    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' No drag or resize is started while the form is maximized.
        If (e.Button = Windows.Forms.MouseButtons.Left) And Not WindowState = FormWindowState.Maximized Then
            ' The band leaves a BorderWidth margin on each side. On a 300 px wide form it covers
            ' x 6..293 and y 6..29.
            Dim rect As New Rectangle(BorderWidth, BorderWidth, Width - 2 * BorderWidth, CaptionHeight)
            If rect.Contains(e.Location) Then
                ' A press in the caption band does nothing unless Movable is set.
                If _movable Then MoveForm()

            Else
                ' Outside the caption band, the direction set by the last OnMouseMove is used. If
                ' that is None, ResizeForm sends nothing.
                ResizeForm(resizeDir)
            End If
        End If
    End Sub
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        Cap = False
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)

        ' Edge detection runs only when the form is in Normal state and Movable is set, so
        ' resizing is tied to Movable as well.
        If Me.WindowState = FormWindowState.Normal And _movable Then

            ' Corners are tested before plain edges, so a point in both strips counts as a corner.
            ' On a 300x200 form the right strip is x > 293, so the point (295, 2) becomes
            ' TopRight.
            If e.Location.X < BorderWidth And e.Location.Y < BorderWidth Then
                resizeDir = ResizeDirection.TopLeft
            ElseIf e.Location.X < BorderWidth And e.Location.Y > Height - 1 - BorderWidth Then
                resizeDir = ResizeDirection.BottomLeft
            ElseIf e.Location.X > Width - 1 - BorderWidth And e.Location.Y > Height - 1 - BorderWidth Then
                resizeDir = ResizeDirection.BottomRight
            ElseIf e.Location.X > Width - 1 - BorderWidth And e.Location.Y < BorderWidth Then
                resizeDir = ResizeDirection.TopRight
            ElseIf e.Location.X < BorderWidth Then
                resizeDir = ResizeDirection.Left
            ElseIf e.Location.X > Width - 1 - BorderWidth Then
                resizeDir = ResizeDirection.Right
            ElseIf e.Location.Y < BorderWidth Then
                resizeDir = ResizeDirection.Top
            ElseIf e.Location.Y > Height - 1 - BorderWidth Then
                resizeDir = ResizeDirection.Bottom
            Else
                resizeDir = ResizeDirection.None
            End If
        Else
            resizeDir = ResizeDirection.None
        End If
    End Sub

    ''' <summary>
    ''' Maps a ResizeDirection to its Win32 hit-test code. Unmatched values, including None, leave
    ''' the sentinel -1 and no message is sent.
    ''' </summary>
    Private Sub ResizeForm(direction As ResizeDirection)
        Dim hitCode As Integer = -1
        Select Case direction
            Case ResizeDirection.Left
                hitCode = HTLEFT
                Exit Select
            Case ResizeDirection.TopLeft
                hitCode = HTTOPLEFT
                Exit Select
            Case ResizeDirection.Top
                hitCode = HTTOP
                Exit Select
            Case ResizeDirection.TopRight
                hitCode = HTTOPRIGHT
                Exit Select
            Case ResizeDirection.Right
                hitCode = HTRIGHT
                Exit Select
            Case ResizeDirection.BottomRight
                hitCode = HTBOTTOMRIGHT
                Exit Select
            Case ResizeDirection.Bottom
                hitCode = HTBOTTOM
                Exit Select
            Case ResizeDirection.BottomLeft
                hitCode = HTBOTTOMLEFT
                Exit Select
        End Select
        If hitCode <> -1 Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, hitCode, 0)
        End If
    End Sub


    Private Max As New Button
    Private Min As New Button
    Private cls As New Button
    Public Sub New()
        ' With FormBorderStyle set to None, Windows draws no caption or frame, so OnPaint draws
        ' them all.
        FormBorderStyle = Windows.Forms.FormBorderStyle.None
        ' Limits maximizing to the primary screen's working area, so the window does not cover the
        ' taskbar.
        MaximizedBounds = Screen.PrimaryScreen.WorkingArea
        _borderColor = _borderColorActive
        _BorderlineColor = _BorderlineColorActive
        ' BtnPaint and BtnClick pick their behaviour from these Name strings, so renaming a button
        ' breaks both.
        Max.Name = "_max"
        Min.Name = "_min"
        cls.Name = "_cls"
        AddHandler Max.Paint, AddressOf BtnPaint
        AddHandler Min.Paint, AddressOf BtnPaint
        AddHandler cls.Paint, AddressOf BtnPaint

        AddHandler Max.Click, AddressOf BtnClick
        AddHandler Min.Click, AddressOf BtnClick
        AddHandler cls.Click, AddressOf BtnClick
        ' These are wired to MouseMove so the cursor goes back to the default when the pointer
        ' leaves a resize strip for a button.
        AddHandler cls.MouseMove, AddressOf btnMouseEnter
        AddHandler Max.MouseMove, AddressOf btnMouseEnter
        AddHandler Min.MouseMove, AddressOf btnMouseEnter

        formatbtn(Max)
        formatbtn(Min)
        formatbtn(cls)
        PositionControlBox()
    End Sub

    Protected Overrides Sub OnActivated(e As EventArgs)
        MyBase.OnActivated(e)
        ' Going through the BorderColor property also recolours the buttons and repaints. Only the
        ' field is set for the line colour.
        BorderColor = _borderColorActive
        _BorderlineColor = _BorderlineColorActive
    End Sub

    Protected Overrides Sub OnDeactivate(e As EventArgs)
        MyBase.OnDeactivate(e)
        BorderColor = _borderColorInActive
        _BorderlineColor = _BorderlineColorInActive
    End Sub

    Sub btnMouseEnter(sender As Object, e As MouseEventArgs)
        resizeDir = ResizeDirection.None
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)

        MyBase.OnLoad(e)
        Try

            If Me.WindowState = FormWindowState.Maximized Then
                ' Padding keeps docked child controls out of the caption band and the border. When
                ' maximized there are no side borders, so only the caption height plus BorderWidth
                ' is kept at the top.
                Padding = New Padding(0, CaptionHeight + BorderWidth, 1, 1)
            Else
                Padding = New Padding(BorderWidth, CaptionHeight + BorderWidth, BorderWidth + 1, BorderWidth + 1)
            End If
            BorderColor = _borderColorActive
        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Places the buttons from the right edge leftwards: close, then maximize, then minimize. Any
    ''' button that should not show is parked at x = -44, outside the form. On a 300 px wide form
    ''' the close button (35 px) sits at x = 261, maximize (30 px) at 231, and minimize at 201.
    ''' </summary>
    Sub PositionControlBox()
        If Not ControlBox Then
            cls.Location = New Point(-44, 1)
            Max.Location = New Point(-44, 1)
            Min.Location = New Point(-44, 1)
        Else
            Dim nullwidth As Integer = 0
            cls.Location = New Point(Width - cls.Width - 4, 1)

            If MaximizeBox Then
                ' nullwidth stays 0 when there is no maximize button, so minimize moves up to sit
                ' right next to close.
                nullwidth = Max.Width
                Max.Location = New Point(Width - cls.Width - Max.Width - 4, 1)
            Else
                Max.Location = New Point(-44, 1)
            End If

            If MinimizeBox Then
                Min.Location = New Point(Width - cls.Width - nullwidth - Min.Width - 4, 1)
            Else
                Min.Location = New Point(-44, 1)
            End If
        End If
    End Sub

    Sub formatbtn(btn As Button)
        btn.FlatStyle = FlatStyle.Flat
        btn.FlatAppearance.BorderSize = 0
        btn.Size = New Size(30, 25)
        ' The close button is made 5 px wider than the other two.
        If btn.Name = "_cls" Then btn.Size = New Size(35, 25)
        Controls.Add(btn)
    End Sub


    Sub BtnPaint(sender As Object, e As PaintEventArgs)
        ' The sender is always one of the three caption buttons, since only they have this handler
        ' attached.
        Dim tempBtn As Button = sender
        Dim sf As New StringFormat With {
            .Alignment = StringAlignment.Center,
            .LineAlignment = StringAlignment.Center
        }
        Dim G As Graphics = e.Graphics
        Select Case tempBtn.Name
            Case "_cls"
                G.DrawString("r", New Font("Marlett", 12), New SolidBrush(Color.FromArgb(255, 254, 255)), New Rectangle(0, 0, tempBtn.Width, tempBtn.Height), sf)
                Exit Select
            Case "_max"
                ' The maximize button draws a different Marlett character depending on whether the
                ' window is maximized.
                If Me.WindowState = FormWindowState.Maximized Then
                    G.DrawString("2", New Font("Marlett", 12), New SolidBrush(Color.FromArgb(255, 254, 255)), New Rectangle(0, 0, tempBtn.Width, tempBtn.Height), sf)
                Else
                    G.DrawString("1", New Font("Marlett", 12), New SolidBrush(Color.FromArgb(255, 254, 255)), New Rectangle(0, 0, tempBtn.Width, tempBtn.Height), sf)
                End If
                Exit Select
            Case Else
                G.DrawString("0", New Font("Marlett", 12), New SolidBrush(Color.FromArgb(255, 254, 255)), New Rectangle(0, 0, tempBtn.Width, tempBtn.Height), sf)
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Giving the buttons the same BackColor as the caption makes them blend into the painted
    ''' caption band.
    ''' </summary>
    Property BorderColor As Color
        Get
            Return _borderColor
        End Get
        Set(value As Color)
            _borderColor = value
            Max.BackColor = _borderColor
            Min.BackColor = _borderColor
            cls.BackColor = _borderColor
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Changes only the stored active colours. The caption on screen changes at the next
    ''' OnActivated, when BorderColor is set again.
    ''' </summary>
    Property TitleActiveBarColor As Color
        Get
            Return _borderColorActive
        End Get
        Set(value As Color)
            _borderColorActive = value
            _BorderlineColorActive = value
            Invalidate()
        End Set
    End Property
    Property TitleBarInactiveColor As Color
        Get
            Return _borderColorInActive
        End Get
        Set(value As Color)
            _borderColorInActive = value
            _BorderlineColorInActive = value
        End Set
    End Property

    Sub BtnClick(sender As Object, e As EventArgs)
        Dim tempBtn As Button = sender
        Select Case tempBtn.Name
            Case "_cls"
                Me.Close()
                Exit Select
            Case "_max"
                If Me.WindowState = FormWindowState.Maximized Then
                    ' Padding is set before WindowState, so it already matches the new state when
                    ' the layout for that state runs.
                    Padding = New Padding(BorderWidth, CaptionHeight + BorderWidth, BorderWidth + 1, BorderWidth + 1)
                    Me.WindowState = FormWindowState.Normal
                Else
                    Padding = New Padding(0, CaptionHeight + BorderWidth, 1, 1)
                    Me.WindowState = FormWindowState.Maximized
                End If
                Exit Select
            Case Else
                Me.WindowState = FormWindowState.Minimized
                Exit Select


        End Select
    End Sub

    ''' <summary>
    ''' Builds a rounded rectangle path from four arcs of diameter 2 * Curve, going clockwise from
    ''' the top-left corner, then adds a closing line up the left side. For (0, 0, 100, 50) with
    ''' Curve 5, the arc boxes start at (0,0), (90,0), (90,40) and (0,40).
    ''' </summary>
    Function RoundRect(Rectangle As Rectangle, Curve As Integer) As GraphicsPath
        Dim GP As New GraphicsPath
        Dim d As Integer = Curve * 2

        GP.AddArc(New Rectangle(Rectangle.X, Rectangle.Y, d, d), -180, 90)
        GP.AddArc(New Rectangle(Rectangle.Width - d + Rectangle.X, Rectangle.Y, d, d), -90, 90)
        GP.AddArc(New Rectangle(Rectangle.Width - d + Rectangle.X, Rectangle.Height - d + Rectangle.Y, d, d), 0, 90)
        GP.AddArc(New Rectangle(Rectangle.X, Rectangle.Height - d + Rectangle.Y, d, d), 90, 90)
        GP.AddLine(New Point(Rectangle.X, Rectangle.Height - d + Rectangle.Y), New Point(Rectangle.X, Curve + Rectangle.Y))
        Return GP
    End Function
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim G As Graphics = e.Graphics
        G.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        G.InterpolationMode = InterpolationMode.HighQualityBicubic


        ' Clearing the whole surface with the border colour produces the caption band and the side
        ' borders. The client area is painted over it afterwards.
        G.Clear(_borderColor)
        If ShowIcon Then
            G.DrawIcon(Icon, New Rectangle(BorderWidth, BorderWidth, 20, 20))
        End If

        Dim sf As New StringFormat

        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center
        sf.Trimming = StringTrimming.EllipsisWord

        Dim Recta As Rectangle

        If WindowState = FormWindowState.Maximized Then

            ' When maximized, the client fill starts right below the caption and reaches the left
            ' and right edges, because there are no side borders.
            Recta = New Rectangle(0, BorderWidth + CaptionHeight, Me.Width - 1, Me.Height - 1 - CaptionHeight)
            G.FillRectangle(New SolidBrush(BackColor), Recta)

        Else

            Recta = New Rectangle(BorderWidth, BorderWidth + CaptionHeight, Me.Width - 2 * BorderWidth - 1, Me.Height - 1 - CaptionHeight - 2 * BorderWidth)
            G.FillRectangle(New SolidBrush(BackColor), Recta)

            Recta = New Rectangle(0, 0, Me.Width - 1, Me.Height - 1)
            ' The thin outline is drawn only in Normal state.
            G.DrawRectangle(New Pen(New SolidBrush(_BorderlineColor), 0.5F), Recta)

        End If


        ' The title is centred in a box that starts at x = 100 and is Width - 200 wide, leaving
        ' 100 px on each side for the icon and the buttons. Long titles are cut at a word with an
        ' ellipsis.
        G.DrawString(Text, New Font("Arial", 12), New SolidBrush(Color.FromArgb(255, 254, 255)), New Rectangle(100, 0, Me.Width - 200, CaptionHeight + BorderWidth), sf)

        ' The buttons are placed again on every paint, so they also follow changes to ControlBox,
        ' MaximizeBox or MinimizeBox.
        PositionControlBox()
        MyBase.OnPaint(e)
    End Sub
    Protected Overrides Sub OnInvalidated(e As InvalidateEventArgs)
        MyBase.OnInvalidated(e)
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        MyBase.OnPaintBackground(e)
    End Sub


    ''' <summary>
    ''' Applies a 120x120 minimum size only in Normal state. Setting Width or Height here raises
    ''' this event again, but the second time no change is needed.
    ''' </summary>
    Protected NotOverridable Overrides Sub OnSizeChanged(e As EventArgs)
        MyBase.OnSizeChanged(e)
        If Me.WindowState = FormWindowState.Normal Then
            If Width < 120 Then Width = 120
            If Height < 120 Then Height = 120
        End If
        PositionControlBox()
        Invalidate()
    End Sub

    Protected Overrides Sub OnBackColorChanged(e As EventArgs)
        MyBase.OnBackColorChanged(e)
        Invalidate()
    End Sub
    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        Invalidate()
    End Sub
End Class
End Namespace
