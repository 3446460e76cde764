Imports System.Reflection

Public Class GameTests
    Inherits FormTest

    ''' <summary>
    ''' Returns the eight display boxes in a fixed order so one assertion can compare the whole
    ''' display. As the tests below use them, TextBox1 to TextBox3 hold the latest three balls.
    ''' TextBox8 holds the call count, and TextBox5 and TextBox6 hold the count minus one and minus
    ''' two.
    ''' </summary>
    Private Shared Function Boxes(ByVal Main As Bingo061204.Form1) As String()
        Return {Main.TextBox1.Text, Main.TextBox2.Text, Main.TextBox3.Text, Main.TextBox4.Text,
                Main.TextBox5.Text, Main.TextBox6.Text, Main.TextBox7.Text, Main.TextBox8.Text}
    End Function

    <Fact>
    Public Sub ResetYesDealsANewGameAndNoKeepsTheCurrentOne()
        Dim Main = Open()
        Main.Button2.PerformClick()
        Main.Button2.PerformClick()
        Dim Before = Boxes(Main)
        ' The reply timer must be armed before the click, because PerformClick does not return
        ' until the modal question has been answered.
        Dim Titles = Answer("No")
        Main.Button1.PerformClick()
        Assert.Equal({"RESET NUMBERS?"}, Titles)
        Assert.Equal(Before, Boxes(Main))
        ' Answering No keeps the board as well as the display, so both earlier calls are still
        ' painted as called.
        Assert.Equal(2, Called(Main).Count)
        Answer("Yes")
        Main.Button1.PerformClick()
        Assert.All(Boxes(Main), Sub(Box) Assert.Equal("", Box))
        Assert.Empty(Called(Main))
        ' After Yes, the next pick shows a count of 1, which shows that the count restarted along
        ' with the board.
        Main.Button2.PerformClick()
        Assert.Equal("1", Main.TextBox8.Text)
    End Sub

    <Fact>
    Public Sub PickCallsEachBallOnceAndShowsThePreviousCalls()
        Dim Main = Open()
        Dim Balls As New List(Of Integer)
        For Pick = 1 To 3
            Main.Button2.PerformClick()
            Balls.Add(CInt(Main.TextBox1.Text))
        Next
        ' Worked case for picks b1, b2, b3: the boxes read b3, b2, b1, "", "2", "1", "", "3".
        Assert.Equal({Balls(2).ToString(), Balls(1).ToString(), Balls(0).ToString(), "", "2", "1", "", "3"}, Boxes(Main))
        Assert.Equal(Balls.OrderBy(Function(n) n), Called(Main))
        ' Once the remaining 87 picks are made, the sorted list must equal 1 to 90, so no ball was
        ' called twice.
        For Pick = 4 To 90
            Main.Button2.PerformClick()
            Balls.Add(CInt(Main.TextBox1.Text))
        Next
        Assert.Equal(Enumerable.Range(1, 90), Balls.OrderBy(Function(n) n))
        ' After 90 calls TextBox5 reads 89, one below the count, just as it read "2" after three
        ' calls.
        Assert.Equal("89", Main.TextBox5.Text)
        Dim Last = Boxes(Main)
        ' A 91st click finds nothing left to call, so neither the display nor the board may
        ' change.
        Main.Button2.PerformClick()
        Assert.Equal(Last, Boxes(Main))
        Assert.Equal(90, Called(Main).Count)
    End Sub

    <Fact>
    Public Sub BoardPaintsCalledBallsInTheCalledColours()
        Dim Main = Open()
        Main.Button2.PerformClick()
        Application.DoEvents()
        Dim Ball = CInt(Main.TextBox1.Text)
        ' Chooses a ball that cannot be the one just called: 2 when the called ball is 1,
        ' otherwise 1.
        Dim Other = If(Ball = 1, 2, 1)
        Using Picture As New Bitmap(Main.DataGrid1.Width, Main.DataGrid1.Height)
            Main.DataGrid1.DrawToBitmap(Picture, New Rectangle(Point.Empty, Picture.Size))
            Dim Yellow = Function(n As Integer)
                             ' Ball to cell, as in Cell: ball 25 gives row 24 Mod 10 = 4 and
                             ' column 24 \ 10 = 2.
                             Dim Bounds = Main.DataGrid1.GetCellBounds((n - 1) Mod 10, (n - 1) \ 10)
                             ' The sample point sits 3 pixels inside the cell's corner, so it
                             ' reads the cell's background and not its edge.
                             Return Picture.GetPixel(Bounds.Left + 3, Bounds.Top + 3).ToArgb() = Color.Yellow.ToArgb()
                         End Function
            Assert.True(Yellow(Ball))
            Assert.False(Yellow(Other))
        End Using
    End Sub

    <Fact>
    Public Sub BackTakesBackTheLastCall()
        Dim Main = Open()
        ' Back with nothing called must leave every box empty.
        Main.Button3.PerformClick()
        Assert.All(Boxes(Main), Sub(Box) Assert.Equal("", Box))
        Dim Balls As New List(Of String)
        For Pick = 1 To 3
            Main.Button2.PerformClick()
            Balls.Add(Main.TextBox1.Text)
        Next
        Main.Button3.PerformClick()
        ' Back removes the third ball, so the two earlier balls move back up and the count falls
        ' to 2.
        Assert.Equal({Balls(1), Balls(0), "", "", "1", "", "", "2"}, Boxes(Main))
        ' The undone ball's cell returns to the uncalled " n " form.
        Assert.Equal(" " & Balls(2) & " ", Cell(Main, CInt(Balls(2))))
        Main.Button2.PerformClick()
        ' The next pick shows a count of 3, so Back really lowered the count rather than only the
        ' display.
        Assert.Equal("3", Main.TextBox8.Text)
    End Sub

    <Fact>
    Public Sub AutoCallsOnTheTimerUntilStop()
        Dim Main = Open()
        ' With an empty speed box, Auto makes no call within 1.5 seconds.
        Main.TextBox9.Text = ""
        Main.Button4.PerformClick()
        Pump(1500)
        Assert.Equal("", Main.TextBox8.Text)
        Main.TextBox9.Text = "1"
        Main.Button4.PerformClick()
        ' While Auto runs, Back, Reset, Set speed and the speed box must all be disabled.
        Assert.False(Main.Button3.Enabled Or Main.Button1.Enabled Or Main.Button10.Enabled Or Main.TextBox9.Enabled)
        ' Messages are pumped for up to 5 seconds until at least two calls have been made at speed
        ' 1.
        Pump(5000, Function() Val(Main.TextBox8.Text) >= 2)
        Assert.True(Val(Main.TextBox8.Text) >= 2)
        Assert.Equal("1", Main.TextBox10.Text)
        Main.Button5.PerformClick()
        Dim Count = Main.TextBox8.Text
        Assert.Equal("", Main.TextBox10.Text)
        Assert.True(Main.Button3.Enabled And Main.Button1.Enabled And Main.Button10.Enabled And Main.TextBox9.Enabled)
        ' The count is unchanged 1.5 seconds after Stop, which shows that the call timer was
        ' stopped.
        Pump(1500)
        Assert.Equal(Count, Main.TextBox8.Text)
    End Sub

    <Fact>
    Public Sub SetAutoSpeedStoresOneToTenAndRefusesTheRest()
        Dim Main = Open()
        Main.TextBox9.Text = "7"
        Main.Button10.PerformClick()
        Assert.Equal("14", TrialKey().GetValue("Shell").ToString())
        ' A second form opened afterwards reads the stored speed back as 7.
        Assert.Equal("7", Open().TextBox9.Text)
        Main.TextBox9.Text = "11"
        ' A speed of 11 is refused with a single message box. The box is reset to "3" and the
        ' stored value stays "14".
        Dim Titles = Answer("OK")
        Main.Button10.PerformClick()
        Assert.Single(Titles)
        Assert.Equal("3", Main.TextBox9.Text)
        Assert.Equal("14", TrialKey().GetValue("Shell").ToString())
    End Sub

    <Fact>
    Public Sub FlashBlinksTheLatestBallOnlyWhileChecked()
        Dim Main = Open()
        Main.Button2.PerformClick()
        ' The pump returns as soon as the latest ball blinks yellow, or after 2 seconds.
        Pump(2000, Function() Main.TextBox1.ForeColor = Color.Yellow)
        Assert.Equal(Color.Yellow, Main.TextBox1.ForeColor)
        Main.CheckBox1.Checked = False
        Pump(500)
        Assert.Equal(Color.Black, Main.TextBox1.ForeColor)
    End Sub

    <Fact>
    Public Sub KeyPressedOnTheFormShowsInTextBox11()
        Dim Main = Open()
        ' OnKeyPress is protected, so reflection calls it to deliver a "g" keypress straight to
        ' the form.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, {New KeyPressEventArgs("g"c)})
        Assert.Equal("g", Main.TextBox11.Text)
    End Sub

    <Fact>
    Public Sub PrintCardsPrintsAFreshStripForEachCopyWithBannerAndDemoLines()
        Dim Main = Open()
        Main.TextBox17.Text = "Friday Club Night"
        Main.PrintDocument1.PrinterSettings.Copies = 2
        Dim Titles As List(Of String) = Nothing
        Dim Texts = Printed(2, Sub()
                                   ' The replies come in dialog order: Yes to the print question,
                                   ' "2" typed as cards per sheet, then OK on the print dialog.
                                   Titles = Answer("Yes", "2|OK", "OK")
                                   Main.Print_Button.PerformClick()
                               End Sub)
        Assert.Equal({"Print BINGO", "CARDS/SHEET", "Print"}, Titles)
        Assert.Equal(2, Texts.Count)
        For Each Page In Texts
            Assert.Contains("Friday Club Night", Page)
            Assert.Contains("Card 1", Page)
            Assert.Contains("Card 2", Page)
            ' With two cards per sheet, no page may show a third card.
            Assert.DoesNotContain("Card 3", Page)
            ' Splitting on the text and subtracting one counts how often it occurs, so each page
            ' must carry exactly one demo line.
            Assert.Equal(1, Page.Split({"DEMO VERSION"}, StringSplitOptions.None).Length - 1)
        Next
    End Sub

    <Theory>
    <InlineData("No")>
    <InlineData("Yes", "|OK")>
    <InlineData("Yes", "7|OK")>
    Public Sub PrintCardsCancelsOnNoOrABadCount(ByVal ParamArray Replies() As String)
        Dim Main = Open()
        ' "Cancel" is added for any further dialog. The assertion requires that none appears, so
        ' No, an empty count or a count of 7 each end printing at once.
        Dim Titles = Answer(Replies.Concat({"Cancel"}).ToArray())
        Main.Print_Button.PerformClick()
        Assert.Equal(Replies.Length, Titles.Count)
    End Sub

    <Fact>
    Public Sub DoCardsDealsAStripOfSixTickets()
        Dim Main = Open()
        ' CardsReal is private, so reflection reads it. It is indexed (row, ticket, column) from
        ' 1.
        Dim Field = GetType(Bingo061204.Form1).GetField("CardsReal", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The deal is random, so the strip rules are checked over 20 deals.
        For Deal = 1 To 20
            Main.DoCards()
            Dim Cards = CType(Field.GetValue(Main), Short(,,))
            Dim Seen As New List(Of Integer)
            For Ticket = 1 To 6
                For Row = 1 To 3
                    Dim InRow = 0
                    For Column = 1 To 9
                        Dim Number = Cards(Row, Ticket, Column)
                        If Number = 0 Then Continue For
                        InRow += 1
                        Seen.Add(Number)
                        ' Column ranges: column 1 holds 1 to 9, column 9 holds 80 to 90, and
                        ' column c between them holds (c-1)*10 to c*10-1; for example, column 4
                        ' holds 30 to 39.
                        Assert.InRange(Number, If(Column = 1, 1, (Column - 1) * 10), If(Column = 9, 90, Column * 10 - 1))
                        For Above = 1 To Row - 1
                            ' Within a ticket's column, the numbers must rise from top to bottom.
                            If Cards(Above, Ticket, Column) <> 0 Then Assert.True(Cards(Above, Ticket, Column) < Number)
                        Next
                    Next
                    Assert.Equal(5, InRow)
                Next
            Next
            ' Six tickets of three rows with five numbers each give 90 numbers, and together they
            ' must cover 1 to 90 exactly once.
            Assert.Equal(Enumerable.Range(1, 90), Seen.OrderBy(Function(n) n))
        Next
    End Sub

    <Fact>
    Public Sub TrialLocksTheGameOnTheSixthLoad()
        Dim Main = Open()
        ' Open is the first load, and each Register-then-Exit cycle counts as one more load, up to
        ' the sixth.
        For Load = 2 To 6
            Assert.True(Main.Button2.Enabled)
            Main.Button6.PerformClick()
            Main.Button9.PerformClick()
        Next
        ' After the sixth load every game button is disabled, the label demands registration, and
        ' Timer2 is running.
        Assert.False(Main.Button1.Enabled Or Main.Button2.Enabled Or Main.Button3.Enabled Or Main.Button4.Enabled Or Main.Button5.Enabled)
        Assert.Equal("YOU MUST REGISTER NOW", Main.Label1.Text)
        Assert.True(Main.Timer2.Enabled)
    End Sub
End Class
