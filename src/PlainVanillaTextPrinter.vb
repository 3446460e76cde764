' A Windows Forms control that prints or previews a list of text lines through one PrintDocument,
' with an optional centred banner and a "Page n of m" footer. When the banner and the border are
' both on, each page also gets a column of 3-by-9 numbered card grids, filled from a
' comma-separated string. Lines reach _Text through the constructors, AddLine or TextFile. Print
' and PreView can first strip line feeds and rewrap long lines to the page width, then start the
' document. Its PrintPage handler draws each page and carries the next line and the page number
' across pages in static locals. The card grids use CardCount (set by Cards), Demo (set by Bingo)
' and ThePrint (set by DataToPrint), which RemoveCommer splits into ArrayCard on every page.
Imports System.Drawing.Printing
Imports System.IO

Public Class PlainVanillaTextPrinter
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' PrintPage draws only in TextPrinter mode; for the other two values the handler returns at
    ''' once and draws nothing.
    ''' </summary>
    Enum PrinterMode As Integer
        TextPrinter = 0
        LinePrinter = 1
        TicketPrinter = 2
    End Enum

    ''' <summary>
    ''' InitializeMe binds the preview dialog to this document, so Print and PreView both render
    ''' through the same PrintPage handler below.
    ''' </summary>
    WithEvents _PrintDocument As Printing.PrintDocument = New Printing.PrintDocument
    WithEvents _PrintPreview As PrintPreviewDialog = New PrintPreviewDialog

    ''' <summary>
    ''' InitializeMe sizes this to one empty slot, and AddLine takes an empty slot 0 to mean no
    ''' lines have been added yet.
    ''' </summary>
    Private _Text() As String
    Private _Banner As String
    Private _Footer As String
    ''' <summary>
    ''' Starts at 1 so that TotalPages never divides by zero; PrintPage raises it to the largest
    ''' number of lines drawn on any page.
    ''' </summary>
    Private _LinesPerPage As Integer = 1

    ''' <summary>
    ''' The Height of the banner font and the data font sets the vertical spacing in PrintPage, and
    ''' the data font also sets the measured width in NeedWrap.
    ''' </summary>
    Private _BannerFont As Font = New Font("Arial", 18, FontStyle.Bold, GraphicsUnit.Point)
    Private _DataFont As Font = New Font("Courier New", 18, FontStyle.Bold, GraphicsUnit.Point)
    Private _FooterFont As Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point)

    Private _UseBanner As Boolean = True
    Private _UseFooter As Boolean = True
    Private _UseBorder As Boolean = True
    ''' <summary>
    ''' These initializers need _PrintDocument to exist first; that holds because field initializers
    ''' run in textual order and it is declared above them.
    ''' </summary>
    Private _MarginTop As Integer = _PrintDocument.DefaultPageSettings.Margins.Top
    Private _MarginBottom As Integer = _PrintDocument.DefaultPageSettings.Margins.Bottom
    Private _MarginLeft As Integer = _PrintDocument.DefaultPageSettings.Margins.Left
    Private _MarginRight As Integer = _PrintDocument.DefaultPageSettings.Margins.Right
    Private _NameOfPrinter As String
    ''' <summary>
    ''' Moves body text right of the left margin in PrintPage and is subtracted from the wrap width
    ''' in DoWrapText.
    ''' </summary>
    Private _TextOffset As Integer = 0
    Private _PrinterMode As Integer = PrinterMode.TextPrinter
    Private _WordWrap As Boolean = False

    ' Text variables
    Private _PageSettings As PageSettings
    Private _PageBounds As Rectangle
    Private _PageMargins As Printing.Margins
    ''' <summary>
    ''' Declared as Object, so MeasureString, DpiX and Dispose are bound at run time; it holds a
    ''' Graphics only while DoWrapText runs.
    ''' </summary>
    Private _Graphics As Object
    ''' <summary>
    ''' Usable line width in hundredths of an inch, the unit of PageSettings bounds and margins.
    ''' </summary>
    Private _PrintWidth As Integer
    Private _TextFile As String
    Private _RemoveCR As Boolean = False

    ''' <summary>
    ''' Slots 1 to 900 hold card values, and slot 0 is never read. Each card reads 27 slots in a
    ''' row, so the last slot read is 27 × CardCount, which stays within 900 only up to 33 cards.
    ''' </summary>
    Dim ArrayCard(900) As String
    ''' <summary>
    ''' Comma-separated card values stored by DataToPrint and split again by RemoveCommer on each
    ''' page.
    ''' </summary>
    Dim ThePrint As String
    Dim Demo As Boolean
    Dim CardCount As Integer

    Sub New()
        MyBase.New()
        InitializeMe()
    End Sub

    Sub New(ByVal cText As String)
        MyBase.New()
        InitializeMe()
        AddLine(cText)
    End Sub

    ''' <summary>
    ''' Each element is passed through AddLine in order, so the empty-first-slot rule there applies
    ''' to this array as well.
    ''' </summary>
    Sub New(ByVal cText() As String)
        MyBase.New()
        InitializeMe()

        Dim I As Integer
        For I = 0 To cText.Length - 1
            AddLine(cText(I))
        Next
    End Sub

    ''' <summary>
    ''' When Demo is true, the third and fourth cards (KK = 2 and 3) are drawn with grey frames and
    ''' grey labels, and all of their cells are blank.
    ''' </summary>
    Public Sub Bingo(ByVal BingoD As Boolean)
        Demo = BingoD
    End Sub

    ''' <summary>
    ''' The number of card grids drawn on every page; zero or less draws none.
    ''' </summary>
    Public Sub Cards(ByVal CardsD As Integer)
        CardCount = CardsD
    End Sub

    ''' <summary>
    ''' Both constructors call this before adding any lines, because AddLine indexes _Text(0) and
    ''' needs the one-slot array set up here.
    ''' </summary>
    Private Sub InitializeMe()
        _PrintPreview.Document = _PrintDocument

        With _PrintPreview
            .Location = New Point(13, 14)
            .MinimumSize = New Size(375, 250)
            .Name = "MyPrintPreviewDialog"
            .TransparencyKey = Color.Empty
            .WindowState = FormWindowState.Maximized
            .Enabled = True
            .Visible = False
        End With

        ReDim _Text(0)
        _PrinterMode = PrinterMode.TextPrinter
    End Sub

    ''' <summary>
    ''' Fills slot 0 while it is vacant, and otherwise grows the array by one and appends. VB string
    ''' comparison treats Nothing and "" as equal, so an empty first line counts as vacant:
    ''' AddLine("") followed by AddLine("a") leaves the single element "a".
    ''' </summary>
    Public Sub AddLine(ByVal cText As String)
        If _Text(0) = Nothing Then
            _Text(0) = cText
        Else
            ReDim Preserve _Text(_Text.Length)
            _Text(_Text.Length - 1) = cText
        End If
    End Sub

    ''' <summary>
    ''' PrintPage reads this on every page when the banner and border are on, so it must be set
    ''' before then; RemoveCommer calls IndexOf on it.
    ''' </summary>
    Public Sub DataToPrint(ByVal MyPrText As String)
        ThePrint = MyPrText
    End Sub

    ''' <summary>
    ''' Line feeds are removed before wrapping so that the widths are measured on the final text.
    ''' Both steps rewrite _Text in place, and those changes stay for later calls.
    ''' </summary>
    Public Sub Print()
        If _RemoveCR Then
            ReplaceCRs()
        End If

        If _WordWrap Then
            DoWrapText()
        End If

        ' Sends the document to the printer set through NameOfPrinter, or to the default printer
        ' when none was set.
        _PrintDocument.Print()
    End Sub

    Public Sub PreView()
        If _RemoveCR Then
            ReplaceCRs()
        End If

        If _WordWrap Then
            DoWrapText()
        End If

        ' The modal dialog runs PrintPage for each preview page, so the same static paging state
        ' is used here as in Print.
        _PrintPreview.ShowDialog()
    End Sub

    Private Function ReplaceCRs()
        Dim I As Integer

        For I = 0 To _Text.Length - 1
            ' This removes line-feed characters only, changing _Text in place.
            _Text(I) = _Text(I).Replace(ControlChars.Lf, "")
        Next I
    End Function


    ''' <summary>
    ''' Takes its DPI from _Graphics, so it is only valid while DoWrapText holds a Graphics in that
    ''' field.
    ''' </summary>
    Private Function ConvertPixelToPrintUnit(ByRef nVal As Integer) As Integer

        ' Screen pixels become hundredths of an inch, the units of _PrintWidth. For example,
        ' 240 pixels at 96 dpi give 250.
        Return CInt(nVal * 100 / _Graphics.DpiX)
    End Function


    ''' <summary>
    ''' Measures with the data font on the control's screen Graphics, converts the result to
    ''' hundredths of an inch, and reports a wrap once the width comes within one unit of
    ''' _PrintWidth. For example, with _PrintWidth = 650, a width of 649 returns True.
    ''' </summary>
    Private Function NeedWrap(ByVal cText As String) As Boolean
        Dim TextSize As New SizeF

        TextSize = _Graphics.MeasureString(cText, _DataFont)

        TextSize.Width = ConvertPixelToPrintUnit(TextSize.Width)

        If (TextSize.Width >= (_PrintWidth - 1)) Then
            NeedWrap = True
        Else
            NeedWrap = False
        End If
    End Function


    ''' <summary>
    ''' Cuts one string into pieces that fit. Each pass scans forward and records in nRet the
    ''' position just after the last space, hyphen, period, comma or semicolon. It stops at the
    ''' first prefix that is too wide, cuts there, and repeats on the rest. For "one two three", if
    ''' the prefix "one two t" (iText = 9) is too wide, nRet = 8 from the space at index 7, so the
    ''' piece is "one two " and "three" carries on.
    ''' </summary>
    Private Function WordWrapText(ByVal cText As String)
        Dim cRetArray(0) As String
        Dim nRet As Integer = 0
        Dim cTextLine As String = ""
        Dim iText As Integer = 0
        Dim TempChar As Char

        While Not (cText Is Nothing)
            nRet = 0
            ' The prefix tested excludes the current character, so the scan stops one character
            ' past the last point where the text still fit.
            For iText = 0 To cText.Length - 1
                TempChar = cText.Substring(iText, 1)
                Select Case TempChar

                    Case " "
                        nRet = iText + 1

                    Case "-"
                        nRet = iText + 1

                    Case "."
                        nRet = iText + 1

                    Case ","
                        nRet = iText + 1

                    Case ";"
                        nRet = iText + 1

                    Case Environment.NewLine
                        nRet = iText + 1
                End Select

                If NeedWrap(cText.Substring(0, iText)) Then
                    Exit For
                End If
            Next

            ' A VB For loop that runs to the end leaves iText at cText.Length, which marks the
            ' case where the whole remainder fits.
            If iText >= cText.Length Then
                nRet = iText
                cTextLine = cText
            ElseIf nRet = 0 Then
                cTextLine = cText.Substring(0, iText)
                nRet = iText
            Else
                cTextLine = cText.Substring(0, nRet)
            End If

            ' Once the last piece has been taken, the remainder is "", the For loop does not run,
            ' and the loop exits here, so no empty trailing piece is added.
            If cText.Length = 0 Then
                cText = Nothing
                Exit While
            End If

            cText = cText.Substring(nRet, (cText.Length - nRet))

            ' Uses Is Nothing rather than =, so an empty-string piece still counts as filling slot
            ' 0.
            If cRetArray(0) Is Nothing Then
                cRetArray(0) = cTextLine
            Else
                ReDim Preserve cRetArray(cRetArray.Length)
                cRetArray(cRetArray.Length - 1) = cTextLine
            End If
        End While

        WordWrapText = cRetArray
    End Function

    ''' <summary>
    ''' Works out the usable width from the default page bounds minus the left and right margins and
    ''' TextOffset; for example, 850 − (100 + 100 + 0) = 650. It then rebuilds _Text, copying lines
    ''' that fit and splitting the rest with WordWrapText.
    ''' </summary>
    Private Sub DoWrapText()
        Dim cOldText() As String
        Dim [cStr] As String
        Dim iStr As Integer
        Dim aStr() As String

        _PageSettings = _PrintDocument.DefaultPageSettings
        _PageBounds = _PageSettings.Bounds
        _PageMargins = _PageSettings.Margins
        _PrintWidth = _PageSettings.Bounds.Width - (_PageMargins.Left + _PageMargins.Right + _TextOffset)
        ' CreateGraphics gives a Graphics for this control, so the measurement uses screen DPI and
        ' not printer DPI.
        _Graphics = CreateGraphics()

        cOldText = _Text
        ' cOldText keeps the old array while _Text is reset to one empty slot, so AddLine starts
        ' the list afresh.
        ReDim _Text(0)

        For iStr = 0 To cOldText.Length - 1
            [cStr] = cOldText(iStr)

            If (Not NeedWrap([cStr])) Then
                AddLine([cStr])
            Else
                aStr = WordWrapText([cStr])
                For Each [cStr] In aStr
                    AddLine([cStr])
                Next
            End If

        Next
        ' Disposed here because the Graphics is needed only for the measuring above.
        _Graphics.Dispose()

    End Sub

    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles _PrintDocument.PrintPage
        ' These Static locals keep their values between PrintPage calls on this instance,
        ' which is what carries the next text line and the page number from one page to the
        ' next. The last page of a document sets them back for the next Print or PreView.
        Static nPage As Integer = 1
        Static iStr As Integer = 0

        Dim nLine As Integer
        Dim nPageLines As Integer = 0
        Dim fNeedNewPage As Boolean = False

        Select Case _PrinterMode
            Case Is = PrinterMode.LinePrinter
                Exit Sub

            Case Is = PrinterMode.TicketPrinter
                Exit Sub

            Case Is = PrinterMode.TextPrinter

                Dim iStartX As Integer
                Dim iStartY As Integer
                Dim TextSize As New SizeF

                ' The banner is measured before _UseBanner is checked, so Banner must be set
                ' before printing in this mode.
                TextSize = e.Graphics.MeasureString(_Banner.Trim, _BannerFont)

                ' Centres the banner between the margins. For example, with margins at 100 and 750
                ' and a banner 200 wide, iStartX = 100 + 325 − 100 = 325. iStartY puts the banner
                ' one font height above the top margin.
                iStartX = e.MarginBounds.Left + ((e.MarginBounds.Right - e.MarginBounds.Left) / 2) - (TextSize.Width / 2)
                iStartY = e.MarginBounds.Top - _BannerFont.Height

                If _UseBanner Then


                    e.Graphics.DrawString(_Banner, _BannerFont, Brushes.Black, iStartX, iStartY)
                    ' The card grids are drawn only when the banner and the border are both on.
                    If _UseBorder Then

                        'this part draws the rectangle. 
                        Dim iGridLeft As Integer = 230
                        Dim iGridTop As Integer = 70
                        Dim iCellSize As Integer = 40

                        Dim iTextLeft As Integer = 193
                        Dim iTextTop As Integer = 75

                        Dim iIndent As Short = 0

                        Dim Counter As Integer
                        ' Slots 0 to 26 take the 27 cells and slot 27 takes the outer frame; the
                        ' remaining slots keep their default value.
                        Dim rectin(40) As Rectangle
                        Dim j As Integer
                        Dim KK As Integer

                        Dim ChVar As String

                        ' Card KK sits 180 units below card KK − 1. Cell (row j, column i) is a
                        ' 40-unit square at x = 230 + 40i, y = 70 + 40j + 180KK. For example, KK =
                        ' 1, j = 2, i = 3 gives (350, 330).
                        For KK = 0 To CardCount - 1

                            Counter = -1
                            Dim i As Integer
                            For j = 0 To 2
                                For i = 0 To 8
                                    Counter += 1 'Incremets the value
                                    rectin(Counter) = New Rectangle(iGridLeft + (i * iCellSize), iGridTop + (j * iCellSize) + (KK * 180), iCellSize, iCellSize)

                                Next
                            Next

                            Counter += 1 'Incremets the value
                            ' The frame reaches 10 units beyond the cell block on each side: 380
                            ' wide and 140 high.
                            rectin(Counter) = New Rectangle(iGridLeft - 10, KK * 180 + (iGridTop - 10), (iCellSize * 9) + 20, (iCellSize * 3) + 20)

                            If Demo = True And (KK = 2 Or KK = 3) Then
                                e.Graphics.DrawRectangles(Pens.LightGray, rectin)
                            Else
                                e.Graphics.DrawRectangles(Pens.Black, rectin)
                            End If
                        Next


                        ' RemoveCommer reads ThePrint afresh on every page, so each page and
                        ' each run prints the same cards.
                        RemoveCommer() ' this fills the array.

                        Dim fStop As Boolean = False
                        ' Starts at 1 to match RemoveCommer, which fills from slot 1. Card KK, row
                        ' j, column i reads slot 1 + 27KK + 9j + i; for example, the first cell of
                        ' the second card reads slot 28.
                        Counter = 1
                        For KK = 0 To CardCount - 1
                            For j = 0 To 2
                                Dim x As Integer = 0

                                Dim i As Integer
                                For i = 0 To 8

                                    ' One-character values are moved 8 units right so that they
                                    ' sit nearer the middle of the cell than two-digit values.
                                    If ArrayCard(Counter).Length = 1 Then
                                        iIndent = 8
                                    Else
                                        iIndent = 0
                                    End If

                                    ' The string is compared with a number, so each slot read must
                                    ' hold numeric text. A value of zero, including the "0" that
                                    ' RemoveCommer puts in unfilled slots, prints as a blank.
                                    If ArrayCard(Counter) = 0 Then
                                        ChVar = " "
                                    Else
                                        ChVar = ArrayCard(Counter)
                                    End If

                                    ' Together these checks blank every cell in all three rows of
                                    ' the third and fourth cards (KK = 2 and 3); all other cards
                                    ' keep their values.
                                    If Demo = True Then

                                        If i = 0 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 1 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 2 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 3 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 4 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 5 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 6 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 7 And KK = 2 Then
                                            ChVar = " "
                                        End If
                                        If i = 8 And KK = 2 Then
                                            ChVar = " "
                                        End If


                                        If i = 0 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 1 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 2 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 3 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 4 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 5 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 6 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 7 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 8 And KK = 2 And j = 1 Then
                                            ChVar = " "
                                        End If


                                        If i = 0 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 1 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 2 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 3 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 4 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 5 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 6 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 7 And KK = 3 Then
                                            ChVar = " "
                                        End If
                                        If i = 8 And KK = 3 Then
                                            ChVar = " "
                                        End If


                                        If i = 0 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 1 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 2 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 3 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 4 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 5 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 6 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 7 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If
                                        If i = 8 And KK = 3 And j = 1 Then
                                            ChVar = " "
                                        End If

                                    End If

                                    ' The "Card n" label is drawn at column 0 of every row, at x =
                                    ' 93, so it appears once on each of a card's three rows.
                                    If Demo = True And (KK = 2 Or KK = 3) Then
                                        If i = 0 Then
                                            e.Graphics.DrawString("Card " & KK + 1, _DataFont, Brushes.LightGray, iTextLeft - 100, iTextTop + (iCellSize * j) + (KK * 180))
                                        End If
                                    Else
                                        If i = 0 Then
                                            e.Graphics.DrawString("Card " & KK + 1, _DataFont, Brushes.Black, iTextLeft - 100, iTextTop + (iCellSize * j) + (KK * 180))
                                        End If
                                    End If
                                    ' The value for column i is drawn at x = 233 + 40i + indent, 3
                                    ' units inside the cell's left edge, and 5 units below the
                                    ' cell's top.
                                    e.Graphics.DrawString(ChVar, _DataFont, Brushes.Black, iTextLeft + iIndent + x + iCellSize, iTextTop + (iCellSize * j) + (KK * 180))
                                    x += iCellSize
                                    Counter = Counter + 1 'Incremets the value

                                Next
                                If fStop Then
                                    Exit For
                                End If

                            Next
                            If fStop Then
                                Exit For
                            End If

                        Next

                        ' The box around the banner is drawn after the cards. It starts 1 unit
                        ' outside the left margin and is 20 units narrower than the margin width.
                        e.Graphics.DrawRectangle(Pens.Black, e.MarginBounds.Left - 1, iStartY - 1, e.MarginBounds.Right - e.MarginBounds.Left - 20, _BannerFont.Height + 4)
                    End If

                    ' Moves the body start below the banner and its box, plus one blank data-font
                    ' line.
                    iStartY = iStartY + _BannerFont.Height + 4
                    iStartY = iStartY + _DataFont.Height
                End If

                ' nPageLines holds the lowest y that body text may reach; it leaves room for the
                ' footer font plus 3 units.
                If _UseFooter Then
                    nPageLines = e.MarginBounds.Bottom - (_FooterFont.Height + 3)
                Else
                    nPageLines = e.MarginBounds.Bottom
                End If

                While Not fNeedNewPage

                    ' A line is drawn only while its top is more than one data-font height above
                    ' the limit; each line then moves down by the font height plus 8.
                    If iStartY < (nPageLines - _DataFont.Height) Then
                        If (iStr < _Text.Length) Then
                            e.Graphics.DrawString(_Text(iStr), _DataFont, Brushes.Black, e.MarginBounds.Left + _TextOffset, iStartY)
                            iStartY = iStartY + _DataFont.Height + 8
                            iStr += 1
                            nLine += 1
                        Else
                            ' All lines are drawn, so this is the last page.
                            fNeedNewPage = True
                            e.HasMorePages = False
                        End If
                    Else
                        ' Out of room with lines still left; the document asks for another page
                        ' and iStr resumes there.
                        fNeedNewPage = True
                        e.HasMorePages = True
                    End If

                End While

                ' Only grows, and TotalPages depends on it, so page counts reflect the fullest
                ' page drawn so far in this run or earlier runs.
                _LinesPerPage = Math.Max(_LinesPerPage, nLine)

                If _UseFooter Then
                    TextSize = e.Graphics.MeasureString(_Footer, _FooterFont)

                    iStartX = e.MarginBounds.Right - TextSize.Width - 175
                    iStartY = e.MarginBounds.Bottom
                    ' Overwrites the Footer property with, for example, "Page 2 of 3". TotalPages
                    ' is evaluated at this point, so it uses _LinesPerPage as known so far.
                    _Footer = "Page " & nPage.ToString & " of " & TotalPages.ToString

                    If _UseBorder Then
                    End If

                End If

                nPage += 1
                ' In a single-line If, every statement after Then that is separated by colons
                ' belongs to the If. Both resets therefore happen only on the last page, ready for
                ' the next Print or PreView.
                If Not e.HasMorePages Then nPage = 1 : iStr = 0

        End Select

    End Sub

    ''' <summary>
    ''' Splits ThePrint at commas into ArrayCard starting at slot 1, after filling slots 1 to 900
    ''' with "0". ThePrint must not be Nothing.
    ''' </summary>
    Private Sub RemoveCommer()
        Dim I As Int16
        Dim cData As String = ThePrint
        ' Every slot is reset to "0" so that cells not supplied in ThePrint print blank.
        For I = 1 To ArrayCard.Length - 1
            ArrayCard(I) = 0
        Next

        Dim L As Int16
        Dim Count As Int16 = 1

        ' Only text followed by a comma is taken, and anything after the last comma is left.
        ' For example, "5,0,12," gives 5, 0 and 12 in slots 1 to 3.
        For I = 0 To 500
            L = cData.IndexOf(",")
            If L = -1 Then
                Exit For
            End If
            ArrayCard(Count) = cData.Substring(0, L)
            cData = cData.Substring(L + 1)
            Count += 1
        Next
    End Sub

    ''' <summary>
    ''' Used for body lines, card values and labels, and by NeedWrap when measuring, so changing it
    ''' changes where lines wrap.
    ''' </summary>
    Property DataFont() As Font
        Get
            DataFont = _DataFont
        End Get
        Set(ByVal Value As Font)
            _DataFont = Value
        End Set
    End Property

    Property BannerFont() As Font
        Get
            BannerFont = _BannerFont
        End Get

        Set(ByVal Value As Font)
            _BannerFont = Value
        End Set
    End Property

    Property FooterFont() As Font
        Get
            FooterFont = _FooterFont
        End Get

        Set(ByVal Value As Font)
            _FooterFont = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before printing in TextPrinter mode, because PrintPage trims and measures it
    ''' even when UseBanner is False.
    ''' </summary>
    Property Banner() As String
        Get
            Banner = _Banner
        End Get

        Set(ByVal Value As String)
            _Banner = Value
        End Set
    End Property

    ''' <summary>
    ''' PrintPage replaces this value with the page text on each page while UseFooter is on.
    ''' </summary>
    Property Footer() As String
        Get
            Footer = _Footer
        End Get

        Set(ByVal Value As String)
            _Footer = Value
        End Set
    End Property

    ''' <summary>
    ''' Stays 1 until a page has been drawn, and after that only grows.
    ''' </summary>
    ReadOnly Property LinesPerPage() As Integer
        Get
            LinesPerPage = _LinesPerPage
        End Get
    End Property

    ''' <summary>
    ''' Rounds lines ÷ LinesPerPage up by adding 0.499 before rounding: 10 lines at 4 per page give
    ''' 2.5 + 0.499 → 3, and 8 lines at 4 per page give 2.499 → 2.
    ''' </summary>
    ReadOnly Property TotalPages() As Integer
        Get
            Dim nDiv As Double = _Text.Length / _LinesPerPage

            If Convert.ToInt32(nDiv) = Convert.ToInt32(_Text.Length / _LinesPerPage) Then
                TotalPages = Math.Round(nDiv + 0.499, 0)
            Else
                TotalPages = nDiv + 1
            End If
        End Get
    End Property

    Property UseBanner() As Boolean
        Get
            UseBanner = _UseBanner
        End Get
        Set(ByVal Value As Boolean)
            _UseBanner = Value
        End Set
    End Property

    Property UseFooter() As Boolean
        Get
            UseFooter = _UseFooter
        End Get
        Set(ByVal Value As Boolean)
            _UseFooter = Value
        End Set
    End Property

    Property UseBorder() As Boolean
        Get
            UseBorder = _UseBorder
        End Get
        Set(ByVal Value As Boolean)
            _UseBorder = Value
        End Set
    End Property

    ''' <summary>
    ''' The margin properties read and write DefaultPageSettings directly, in hundredths of an inch.
    ''' They change both the MarginBounds seen in PrintPage and the wrap width in DoWrapText.
    ''' </summary>
    Property MarginTop() As Integer
        Get
            MarginTop = _PrintDocument.DefaultPageSettings.Margins.Top
        End Get
        Set(ByVal Value As Integer)
            _PrintDocument.DefaultPageSettings.Margins.Top = Value
        End Set
    End Property

    Property MarginBottom() As Integer
        Get
            MarginBottom = _PrintDocument.DefaultPageSettings.Margins.Bottom
        End Get
        Set(ByVal Value As Integer)
            _PrintDocument.DefaultPageSettings.Margins.Bottom = Value
        End Set
    End Property

    ''' <summary>
    ''' Also sets the document's PrinterSettings, so Print and PreView use this printer from then
    ''' on.
    ''' </summary>
    Property NameOfPrinter() As String
        Get
            NameOfPrinter = _NameOfPrinter
        End Get
        Set(ByVal Value As String)
            _NameOfPrinter = Value
            _PrintDocument.PrinterSettings.PrinterName = Value
        End Set
    End Property

    Property MarginLeft() As Integer
        Get
            MarginLeft = _PrintDocument.DefaultPageSettings.Margins.Left
        End Get
        Set(ByVal Value As Integer)
            _PrintDocument.DefaultPageSettings.Margins.Left = Value
        End Set
    End Property

    Property MarginRight() As Integer
        Get
            MarginRight = _PrintDocument.DefaultPageSettings.Margins.Right
        End Get
        Set(ByVal Value As Integer)
            _PrintDocument.DefaultPageSettings.Margins.Right = Value
        End Set
    End Property

    ''' <summary>
    ''' Applied at print time to the left edge of the text and, when wrapping is on, subtracted from
    ''' the wrap width.
    ''' </summary>
    Property TextOffset() As Integer
        Get
            TextOffset = _TextOffset
        End Get
        Set(ByVal Value As Integer)
            _TextOffset = Value
        End Set
    End Property

    ''' <summary>
    ''' Read by Print and PreView, which wrap _Text in place just before printing.
    ''' </summary>
    Property WordWrap() As Boolean
        Get
            WordWrap = _WordWrap
        End Get
        Set(ByVal Value As Boolean)
            _WordWrap = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting a path reads the file at once and replaces _Text with its lines. A missing file
    ''' throws from the StreamReader constructor.
    ''' </summary>
    Property TextFile() As String
        Get
            TextFile = _TextFile
        End Get

        Set(ByVal Value As String)

            _TextFile = Value

            ' Seeded with a non-Nothing value so that the loop runs at least once; ReadLine
            ' returns Nothing at end of file.
            Dim cLineText As String = "@"
            Dim sr As StreamReader = New StreamReader(_TextFile)

            ReDim _Text(0)

            While (Not (cLineText Is Nothing))
                cLineText = sr.ReadLine()
                ' Lines go through AddLine, so leading empty lines collapse: a file with lines "",
                ' "" and "x" leaves only "x".
                If cLineText IsNot Nothing Then AddLine(cLineText)
            End While

            sr.Close()

        End Set
    End Property

    ''' <summary>
    ''' Read by Print and PreView; when it is True, line feeds are removed from every line before
    ''' any wrapping.
    ''' </summary>
    Property RemoveCR() As Boolean
        Get
            RemoveCR = _RemoveCR
        End Get

        Set(ByVal Value As Boolean)
            _RemoveCR = Value
        End Set
    End Property


End Class
