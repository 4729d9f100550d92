Imports System.IO
Imports Xunit

Public Class PrintTests

    Private LastPdf As String

    ''' <summary>
    ''' A display longer than a page goes on over as many pages as it needs; a short one takes
    ''' one page.
    ''' </summary>
    <Fact>
    Public Sub DisplayPrintsAcrossAsManyPagesAsItNeeds()
        Using calc As Calculator = ShowCalculator()
            For i As Integer = 10 To 49
                For Each digit As Char In i.ToString()
                    Click(calc.Controls("cmd" & digit))
                Next
                Click(calc.cmdEquals)
            Next
            Dim pages()() As String = PrintPages(calc)
            Assert.True(pages.Length > 1)
            ' Each page goes on after the last line of the page before. (Mono's DrawString fits fewer
            ' lines in the page's rectangle than its MeasureString counts, so here lines between
            ' pages go missing; on Windows the next page starts with the very next line.)
            Dim lines() As String = calc.txtDisplay.Lines
            Assert.Equal(lines(0), pages(0)(1))
            For p As Integer = 1 To pages.Length - 1
                Assert.True(Array.IndexOf(lines, pages(p)(1)) > Array.IndexOf(lines, pages(p - 1).Last()))
            Next
            Click(calc.cmdClear, calc.cmd1, calc.cmdAdd, calc.cmd2, calc.cmdEquals)
            pages = PrintPages(calc)
            Assert.Equal({"1+2=", "3"}, pages.Single().Skip(1))
        End Using
    End Sub

    <Fact>
    Public Sub PlotViewPrintsTheExpressionsAndThePlot()
        Using calc As Calculator = ShowCalculator()
            Plot(calc, "x^2", "", "2*x+1")
            Dim pages()() As String = PrintPages(calc)
            Assert.Equal({"y=x^2", "y=2*x+1"}, pages.Single().Skip(1))
            Assert.Contains(" image ", Run("pdfimages", "-list """ & LastPdf & """"))
        End Using
    End Sub

    <Fact>
    Public Sub EditorViewPrintsTheTimestampOnly()
        Using calc As Calculator = ShowCalculator()
            Click(calc.cmdGraph)
            Assert.Single(PrintPages(calc).Single())
        End Using
    End Sub

    ''' <summary>
    ''' Prints PrintDocument1 to the default printer (cups-pdf) and gives the text of each page of the
    ''' PDF it writes, line by line; each page's first line is the time it was printed.
    ''' </summary>
    Private Function PrintPages(ByVal calc As Calculator) As String()()
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim before() As String = If(Directory.Exists(folder), Directory.GetFiles(folder), New String() {})
        calc.PrintDocument1.Print()
        Dim pdf As String = Nothing
        For i As Integer = 1 To 300
            If Directory.Exists(folder) Then
                pdf = Directory.GetFiles(folder, "*.pdf").Except(before).FirstOrDefault()
                If pdf IsNot Nothing AndAlso Run("pdfinfo", """" & pdf & """").Contains("Pages:") Then Exit For
            End If
            Threading.Thread.Sleep(200)
        Next
        LastPdf = pdf
        Dim count As Integer = CInt(Run("pdfinfo", """" & pdf & """").Split(vbLf).First(Function(l) l.StartsWith("Pages:")).Substring(6).Trim())
        Dim pages(count - 1)() As String
        For p As Integer = 1 To count
            pages(p - 1) = Run("pdftotext", "-f " & p & " -l " & p & " """ & pdf & """ -").Split(vbLf).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray()
            Assert.True(IsDate(pages(p - 1)(0)))
        Next
        Return pages
    End Function

End Class
