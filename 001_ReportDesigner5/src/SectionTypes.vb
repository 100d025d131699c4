''' <summary>Names for Section.SectionType, as the subclasses set it.</summary>
Partial Public Class Section
    Public Enum SectionTypeEnum
        ''' <summary>Report header/footer (ReportSection): printed once.</summary>
        Report_Section = 1
        ''' <summary>Page header/footer (PageSection): printed on every page, at top or bottom.</summary>
        Footer = 2
        detail_Section = 3
        Group_Section = 4
    End Enum
End Class
