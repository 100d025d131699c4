''' <summary>
''' Border lines to draw. Each flag defaults to False, which means no line.
''' </summary>
Public Structure Border
    Public Left, Top, Right, Bottom, DiagonalDown, DiagonalUp As Boolean
End Structure


Enum ZoomMode
    ActualSize
    FullPage
    PageWidth
    TwoPages
    Custom
End Enum
