''' <summary>
''' Drives PlainVanillaTextPrinter directly, without the form. The first test loads 27 card values
''' where every third value n becomes n + 60, so the 27th value gives 87. It then prints the same
''' instance twice through cups-pdf and expects both PDFs to carry that number and the added line.
''' The second test previews a word-wrapped line between the set margins and expects a LinesPerPage
''' of 1.
''' </summary>
Public Class PrinterTests
    Inherits FormTest

    <Fact>
    Public Sub PrintingTwiceFromOneInstancePrintsTheSameTextAndCards()
        Dim Printer As New Bingo061204.PlainVanillaTextPrinter With {.Banner = "Banner"}
        Printer.Cards(1)
        Printer.DataToPrint(String.Concat(Enumerable.Range(1, 27).Select(Function(n) If(n Mod 3 = 0, n + 60, 0) & ",")))
        Printer.AddLine("Eyes down")
        Dim Texts = Printed(2, Sub()
                                   Printer.Print()
                                   Printer.Print()
                               End Sub)
        Assert.Equal(2, Texts.Count)
        Assert.All(Texts, Sub(Page) Assert.Contains("Eyes down", Page))
        Assert.All(Texts, Sub(Page) Assert.Contains("87", Page))
    End Sub

    <Fact>
    Public Sub WordWrapMeasuresBetweenTheMarginsSet()
        Dim Printer As New Bingo061204.PlainVanillaTextPrinter With {.Banner = "", .UseBorder = False, .WordWrap = True, .MarginLeft = 50, .MarginRight = 30, .TextOffset = 30}
        Printer.AddLine("Eyes down for the last game of the evening")
        Answer("Close")
        Printer.PreView()
        Assert.Equal(1, Printer.LinesPerPage)
    End Sub
End Class
