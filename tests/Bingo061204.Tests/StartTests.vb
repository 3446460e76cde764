''' <summary>
''' Checks the state of a new install, which FormTest's constructor creates by deleting the registry
''' keys. The form must open in demo mode with the Register button, a speed of 4, and a 10-row board
''' whose 90 cells all read " n ". A second test loads a three-line temporary file into
''' PlainVanillaTextPrinter, closes the one preview dialog, and expects a LinesPerPage of 3.
''' </summary>
Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub NewInstallOpensInDemoWithTheBoardUncalled()
        Dim Main = Open()
        Assert.Equal("Demo Version Please Register", Main.Label1.Text)
        Assert.True(Main.Button6.Visible)
        Assert.True(Main.Button2.Enabled)
        Assert.Equal("4", Main.TextBox9.Text)
        Assert.Equal(10, CType(Main.DataGrid1.DataSource, DataTable).Rows.Count)
        For Ball = 1 To 90
            Assert.Equal(" " & Ball & " ", Cell(Main, Ball))
        Next
    End Sub

    <Fact>
    Public Sub TextFileLoadsOnlyTheLinesReadAndPreviews()
        Dim Path = IO.Path.GetTempFileName()
        IO.File.WriteAllLines(Path, {"one", "two", "three"})
        Dim Printer As New Bingo061204.PlainVanillaTextPrinter With {.RemoveCR = True, .Banner = "Banner", .UseBorder = False}
        Printer.TextFile = Path
        Dim Titles = Answer("Close")
        Printer.PreView()
        Assert.Single(Titles)
        Assert.Equal(3, Printer.LinesPerPage)
    End Sub
End Class
