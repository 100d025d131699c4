Namespace POS5
' The column titles over the sitem lines (label6 is the price column).
Public Class saleHeader
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' The text colour of every column title.
    ''' </summary>
    Public Property FontColor As Color
        Get
            Return label1.ForeColor
        End Get
        Set(ByVal value As Color)
            For Each c As Control In Me.Controls
                c.ForeColor = value
            Next
        End Set
    End Property
End Class
End Namespace
