Partial Public Class Report

    ''' <summary>An empty A4 portrait report (sizes in pixels, 1/100 inch), 40 pixel margins, one column and one copy.</summary>
    Public Sub New()
        sections = New List(Of Section)
        Nm = "Report"
        Margin = New Printing.Margins(40, 40, 40, 40)
        _PaperName = "A4"
        _PaperSize = New Size(827, 1169)
        w = _PaperSize.Width - Margin.Left - Margin.Right
        h = _PaperSize.Height - Margin.Top - Margin.Bottom
        HeaderSecn = 1
        Cols = 1
        _Copies = 1
        CurrencyFormat = ""
    End Sub

    ''' <summary>
    ''' Moves the header section (HeaderSecn) to index i, and its footer (the mirror index) to the
    ''' mirror of i, so the sections above i are the ones printed on the first page only.
    ''' </summary>
    Public Sub MoveHeaders(ByVal i As Integer)
        Dim last As Integer = sections.Count - 1
        If i < 0 Or i > last / 2 Or HeaderSecn < 0 Or HeaderSecn > last / 2 Then Return
        Dim hdr As Section = sections(HeaderSecn)
        Dim ftr As Section = sections(last - HeaderSecn)
        sections.RemoveAt(last - HeaderSecn)
        sections.Insert(last - i, ftr)
        sections.Remove(hdr)
        sections.Insert(i, hdr)
    End Sub
End Class
