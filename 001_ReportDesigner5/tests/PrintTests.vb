Imports System.IO
Imports System.Threading
Imports ReportDesigner5

' Prints through Report.Print to the CUPS PDF printer of scripts/printer.sh (default queue PDF,
' output in ~/PDF).
Public Class PrintTests
    Private Shared Function Txt(ByVal sec As Section, ByVal id As Integer, ByVal text As String) As Shape
        Dim s As Shape = NewShape(id, New Point(10, 0))
        s.Rec.Height = 18
        If id = 4 Then s.Txt = text Else s.Dfield = text
        sec.Drawings.Add(s)
        Return s
    End Function

    <Fact>
    Public Sub GroupedDataPrintsPagesAndLines()
        Dim df As New Designer
        Dim r As Report = df.Rpt
        r.sections.Clear()
        Dim kinds() As Integer = {1, 2, 4, 3, 4, 2, 1}
        Dim hs() As Integer = {30, 20, 20, 20, 20, 20, 30}
        For i As Integer = 0 To 6
            r.sections.Add(NewSection(kinds(i)))
            r.sections(i).h = hs(i)
        Next
        r.h = 240
        r.sections(2).GrpOn = "grp" : r.sections(2).SortOn = "grp"
        r.sections(3).SortOn = "item"
        Txt(r.sections(0), 4, "Title")
        Txt(r.sections(1), 4, "Head")
        Txt(r.sections(2), 6, "grp")
        Txt(r.sections(3), 6, "item")
        Txt(r.sections(5), 4, "Page [Page] of [Pages]")
        Txt(r.sections(6), 4, "End")
        Dim DT As New DataTable
        DT.Columns.Add("grp") : DT.Columns.Add("item")
        For Each it As String In {"b1", "a2", "a1", "b2", "a3"}
            DT.Rows.Add(it.Substring(0, 1).ToUpper, it)
        Next
        r.DataSource = DT
        Dim seen As New List(Of String)
        AddHandler r.SectionPrint, Sub(ByRef g As Graphics, id As Integer, rc As Rectangle) seen.Add(id & "@" & rc.Y)
        Dim outDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before As New List(Of String)(If(Directory.Exists(outDir), Directory.GetFiles(outDir), New String() {}))

        r.Print("PDF")

        ' Page bottom 240-40 less the footer: 180. Lines go on while they fit, the rest moves on.
        Assert.Equal("1@40 5@180 0@60 2@90 3@110 3@130 3@150 " &
                     "1@40 5@180 4@60 2@80 3@100 3@120 4@140 " &
                     "1@40 5@180 6@60", String.Join(" ", seen))
        Dim pdf As String = Nothing
        For i As Integer = 1 To 60
            If Directory.Exists(outDir) Then pdf = Directory.GetFiles(outDir, "*.pdf").Except(before).FirstOrDefault
            If pdf IsNot Nothing Then Exit For
            Thread.Sleep(500)
        Next
        Assert.NotNull(pdf)
        Thread.Sleep(1000)
        Dim p As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim text As String = p.StandardOutput.ReadToEnd
        p.WaitForExit()
        Console.WriteLine(text)
        Dim pages() As String = text.Split(ChrW(12))
        Assert.Contains("Page 1 of 3", pages(0))
        Assert.Contains("a3", pages(0))
        Assert.Contains("b2", pages(1))
        Assert.Contains("End", pages(2))
    End Sub
End Class
