Namespace POS5
''' <summary>
''' Container for the securityItem rows SecurityTemplate stacks into it. SecurityTemplate sets its
''' height to the rows' total, so the scrolling panel that hosts it reaches the last row; the width
''' follows the host panel.
''' </summary>
Public Class SecurityDetail
    Inherits UserControl

    Sub New()
        MyBase.New()
        BackColor = Color.White
        Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
    End Sub

    Protected Overrides Sub OnParentChanged(e As EventArgs)
        MyBase.OnParentChanged(e)
        If Parent IsNot Nothing Then
            Location = New Point(0, 0)
            ' Leaves room for the host's vertical scroll bar.
            Width = Math.Max(0, Parent.ClientSize.Width - SystemInformation.VerticalScrollBarWidth)
        End If
    End Sub

End Class
End Namespace
