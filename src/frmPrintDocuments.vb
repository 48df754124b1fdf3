' Previews and prints a book inventory report from a DsBooks data set, either as one flat list or
' grouped under author, binding or genre headings. PrintBooks stores the data set and report kind,
' and the print document's BeginPrint handler resets the page, row and group counters before each
' run. The PrintPage handler then draws one page per call, resuming from those counters and asking
' for more pages until every book has been drawn, and it sets the final page count as the page
' selector's maximum. Toolbar buttons and zoom menu items change the preview layout, zoom and
' printing, and updatemenu keeps the zoom checkmarks in step with the preview control.
Partial Public Class frmPrintDocuments

    ''' <summary>
    ''' InitializeComponent must run first, because the print dialog and print document exist only
    ''' after it; the dialog then starts from the document's printer settings.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PrintDialogPreview.PrinterSettings = pdPreview.PrinterSettings

    End Sub

    'Private Variables
    Private mdsBooks As DsBooks
    ''' <summary>
    ''' Index into tblBooks of the next book to draw. It is kept between PrintPage calls so a page
    ''' resumes where the previous one stopped. In the grouped reports, zero also means the current
    ''' group's heading has not been drawn yet.
    ''' </summary>
    Private mintCurrentRow As Integer = 0
    ''' <summary>
    ''' Number printed at the foot of the current page; after the last page it becomes the page
    ''' selector's maximum.
    ''' </summary>
    Private mintCurrentPage As Integer = 1
    ''' <summary>
    ''' Index of the author, binding or genre row being printed in the grouped reports; the flat
    ''' list ignores it.
    ''' </summary>
    Private mintCurrentGroup As Integer = 0
    ''' <summary>
    ''' Selects which report layout PrintPage draws.
    ''' </summary>
    Private mSortType As SortType

    ''' <summary>
    ''' Stores the data set and report kind for later PrintPage calls; nothing is drawn here. It
    ''' must be called before the document is previewed or printed, since PrintPage reads mdsBooks
    ''' and mSortType directly.
    ''' </summary>
    Overloads Sub PrintBooks(ByVal DsBooks1 As DsBooks, ByVal SortType As SortType)
        mdsBooks = DsBooks1
        mSortType = SortType
        ' Auto zoom fits the whole page into the preview control.
        ppcPreview.AutoZoom = True
    End Sub

    ''' <summary>
    ''' Draws one page of the chosen report. Each page repeats the image, the date and the column
    ''' headings, then lays out rows from the top by advancing tempLine. It stops once tempLine
    ''' reaches 35 units above intPageBottom while books remain. Resume state lives in the form's
    ''' fields, so the calls must come in page order after BeginPrint has reset them.
    ''' </summary>
    Private Sub pdPreview_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pdPreview.PrintPage

        Dim intI As Integer
        Dim intSideMargin As Integer = 50
        Dim intTopMargin As Integer = 35
        ' PageBounds covers the whole sheet, so the margins are measured from its edges; with a
        ' page 1100 units tall the bottom is 1065 and the rows stop at 1030.
        Dim intPageBottom As Integer = e.PageBounds.Bottom - 35
        ' intPageRight is used only to place the date and to size the page-number box.
        Dim intPageRight As Integer = e.PageBounds.Width - intSideMargin
        Dim tempLine As Integer = intTopMargin
        ' fntHeader draws the book rows; fntTitle draws the headings, date, group names, total and
        ' page number.
        Dim fntHeader As New Font("Arial", 9)
        Dim fntTitle As New Font("Arial", 12)
        Dim penRule As New Pen(Color.Black, 2)
        ' Columns run left to right as Title 300, gap 20, Author 200, gap 20, ISBN 100, gap 20,
        ' Qty 50. With the 50 margin they start at x = 50, 370, 590 and 710 and end at 760.
        Dim intColumnGap As Integer = 20
        Dim intTitleWidth As Integer = 300
        Dim intAuthorWidth As Integer = 200
        Dim intISBNWidth As Integer = 100
        Dim intQtyWidth As Integer = 50
        ' Character counts taken as one line of the title and author columns. They drive the
        ' estimate of each row's height, which is worked out from string length rather than by
        ' measuring the text.
        Dim intCharTitle As Integer = 50
        Dim intCharAuthor As Integer = 33
        ' Set when the page fills up while rows remain; it decides between drawing the total and
        ' asking for another page.
        Dim bolNewPage As Boolean
        Dim dsAuthorRow As DsBooks.tblAuthorRow
        Dim dsBindingRow As DsBooks.tblBindingRow
        Dim dsBooksRow As DsBooks.tblBooksRow
        Dim dsGenreRow As DsBooks.tblGenreRow
        Dim FmtStr As New StringFormat
        Dim intBookLoop As Integer
        ' intAuthorHeight holds the height of whichever middle column is printed, author or genre;
        ' intTempHeight is the taller of the title and middle column and sets the row pitch.
        Dim intAuthorHeight As Integer
        Dim intTitleHeight As Integer
        Dim intTempHeight As Integer

        FmtStr.Alignment = StringAlignment.Center
        ' The second assignment wins, so text drawn with FmtStr is right-aligned in its rectangle;
        ' titles and ISBNs are drawn without it and stay left-aligned.
        FmtStr.Alignment = StringAlignment.Far
        Select Case mSortType
            Case SortType.Alpha

                ' Every report kind repeats this page header: the first image at the top left, and
                ' today's date 50 units in from intPageRight at the top margin.
                e.Graphics.DrawImage(ImageList1.Images.Item(0), New Point(intSideMargin, intTopMargin))
                e.Graphics.DrawString(Today, fntTitle, Brushes.Black, _
                CType(intPageRight - 50, Single), CType(intTopMargin, Single))

                ' The headings start 15 units below the image, so the image height sets where the
                ' table begins.
                tempLine = tempLine + ImageList1.Images.Item(0).Height + 15

                'Draw column headings
                e.Graphics.DrawString("Title", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                    CType(intTitleWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Author", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intAuthorWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("ISBN", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intISBNWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Qty", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intQtyWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                tempLine = tempLine + fntTitle.Height
                ' The rule runs the full width between the side margins, past the right edge of
                ' the Qty column.
                e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                tempLine = tempLine + 5

                ' Starts at the first book not yet drawn, so a continued page picks up after the
                ' last row of the previous one.
                For intI = mintCurrentRow To mdsBooks.tblBooks.Rows.Count - 1
                    dsBooksRow = CType(mdsBooks.tblBooks.Rows(intI), DsBooks.tblBooksRow)
                    ' The title is taken to wrap every 50 characters, so a 120-character title
                    ' gives Ceiling(2.4) = 3 lines times the font height.
                    intTitleHeight = CType(Math.Ceiling(dsBooksRow.fldTitle.Length / intCharTitle) * fntHeader.Height, Integer)
                    intTempHeight = intTitleHeight

                    'Draw Title
                    e.Graphics.DrawString(dsBooksRow.fldTitle, fntHeader, Brushes.Black, _
                        New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                        CType(intTitleWidth, Single), CType(intTitleHeight, Single)))

                    'Draw Author
                    intAuthorHeight = CType(Math.Ceiling(dsBooksRow.tblAuthorRow.fldAuthor.Length / intCharAuthor) * fntHeader.Height, Integer)
                    ' The row pitch follows the taller of the two wrapped columns; a 40-character
                    ' author gives Ceiling(40 / 33) = 2 lines, which beats a 1-line title.
                    If intAuthorHeight > intTempHeight Then
                        intTempHeight = intAuthorHeight
                    End If
                    ' The author comes through the data set relation from the book row, so each
                    ' book is expected to have a related author row.
                    e.Graphics.DrawString(dsBooksRow.tblAuthorRow.fldAuthor, fntHeader, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intAuthorWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                    'Draw ISBN
                    e.Graphics.DrawString(dsBooksRow.fldISBN, fntHeader, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intISBNWidth, Single), CType(intAuthorHeight, Single)))

                    'Draw Qty
                    e.Graphics.DrawString(CStr(dsBooksRow.fldQuantity), fntHeader, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intQtyWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                    ' The 2-unit pad plus the 5 units below the rule give each row 7 units beyond
                    ' its text. If the font height is 14, a 3-line title moves tempLine by 42 + 2
                    ' + 5 = 49.
                    tempLine = tempLine + (intTempHeight + 2)
                    e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                    tempLine = tempLine + 5

                    ' Advanced before the page test, so the next page starts with the following
                    ' book. The test runs after the row is drawn, so the last row on a page may
                    ' reach below the threshold; after the last book no page follows.
                    mintCurrentRow += 1

                    ' The 35-unit reserve keeps rows clear of the page number, which is drawn at
                    ' intPageBottom - 15.
                    If tempLine >= intPageBottom - 35 AndAlso mintCurrentRow < mdsBooks.tblBooks.Rows.Count Then
                        bolNewPage = True
                        Exit For
                    End If

                Next intI

            ' Groups the books under each author heading, in tblAuthor row order, with the genre
            ' in the middle column.
            Case SortType.Author

                e.Graphics.DrawImage(ImageList1.Images.Item(0), New Point(intSideMargin, intTopMargin))
                e.Graphics.DrawString(Today, fntTitle, Brushes.Black, _
                CType(intPageRight - 50, Single), CType(intTopMargin, Single))

                tempLine = tempLine + ImageList1.Images.Item(0).Height + 15

                'Draw column headings
                e.Graphics.DrawString("Title", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                    CType(intTitleWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Genre", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intAuthorWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("ISBN", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intISBNWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Qty", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intQtyWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                tempLine = tempLine + fntTitle.Height
                e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                tempLine = tempLine + 5

                ' mintCurrentGroup is the resume index into whichever group table is printed:
                ' authors here, bindings and genres below. Each group scans all of tblBooks, so
                ' the work grows as groups times books, and books keep table order within a group.
                For intI = mintCurrentGroup To mdsBooks.tblAuthor.Rows.Count - 1
                    dsAuthorRow = CType(mdsBooks.tblAuthor.Rows(intI), DsBooks.tblAuthorRow)
                    ' A zero book index marks the start of a group, and the heading is drawn only
                    ' then. A group continued on a new page therefore gets no repeated heading.
                    If mintCurrentRow = 0 Then
                        ' Checked before the heading so that no heading is drawn below the
                        ' threshold; mintCurrentGroup is unchanged, so the next page starts with
                        ' this heading.
                        If tempLine >= intPageBottom - 35 Then
                            bolNewPage = True
                            Exit For
                        End If
                        ' Group headings sit 15 units left of the margin, so they stand out from
                        ' the book rows.
                        e.Graphics.DrawString(dsAuthorRow.fldAuthor, fntTitle, Brushes.Black, CType(intSideMargin - 15, Single), CType(tempLine, Single))
                        tempLine = tempLine + (fntTitle.Height + 2)

                        e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                        tempLine = tempLine + 5

                    End If

                    ' After a page break inside the book loop below, this outer loop still moves
                    ' on to the next group with mintCurrentRow above zero. The heading block is
                    ' then skipped, and this check is what ends the page. mintCurrentGroup was
                    ' not advanced, so the next page resumes the same group.
                    If tempLine >= intPageBottom - 35 Then
                        bolNewPage = True
                        Exit For
                    End If

                    ' Scans every book from the resume index and advances mintCurrentRow even for
                    ' books of other groups. The index is therefore a position in the scan, not a
                    ' count of books printed.
                    For intBookLoop = mintCurrentRow To mdsBooks.tblBooks.Rows.Count - 1
                        dsBooksRow = CType(mdsBooks.tblBooks.Rows(intBookLoop), DsBooks.tblBooksRow)
                        mintCurrentRow += 1

                        ' A book's fldAuthor holds its author's ID, which is compared with the
                        ' heading row's fldAuthorID.
                        If dsBooksRow.fldAuthor = dsAuthorRow.fldAuthorID Then

                            intTitleHeight = CType(Math.Ceiling(dsBooksRow.fldTitle.Length / intCharTitle) * fntHeader.Height, Integer)
                            intTempHeight = intTitleHeight

                            'Draw Title
                            e.Graphics.DrawString(dsBooksRow.fldTitle, fntHeader, Brushes.Black, _
                                New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                                CType(intTitleWidth, Single), CType(intTitleHeight, Single)))

                            'Draw Genre
                            intAuthorHeight = CType(Math.Ceiling(dsBooksRow.tblGenreRow.fldGenre.Length / intCharAuthor) * fntHeader.Height, Integer)
                            ' The genre column reuses the author column's width and character
                            ' count, so a 34-character genre takes two lines.
                            If intAuthorHeight > intTempHeight Then
                                intTempHeight = intAuthorHeight
                            End If
                            e.Graphics.DrawString(dsBooksRow.tblGenreRow.fldGenre, fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intAuthorWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                            'Draw ISBN
                            e.Graphics.DrawString(dsBooksRow.fldISBN, fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intISBNWidth, Single), CType(intAuthorHeight, Single)))

                            'Draw Qty
                            e.Graphics.DrawString(CStr(dsBooksRow.fldQuantity), fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intQtyWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                            tempLine = tempLine + (intTempHeight + 2)
                            e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                            tempLine = tempLine + 5

                            ' Breaks whenever more books remain in the scan, even if none of them
                            ' belongs to this author; the next page then resumes the same scan and
                            ' group.
                            If tempLine >= intPageBottom - 35 AndAlso mintCurrentRow < mdsBooks.tblBooks.Rows.Count Then
                                bolNewPage = True
                                Exit For
                            End If
                        End If
                    Next
                    ' Only a full scan of tblBooks finishes a group. The book index then restarts
                    ' at 0, which makes the next group draw its heading. The very last book never
                    ' breaks the page, so the next group's heading check decides whether it ends.
                    If mintCurrentRow >= mdsBooks.tblBooks.Rows.Count Then
                        mintCurrentRow = 0
                        mintCurrentGroup += 1
                    End If
                Next

            ' Groups the books by binding, in tblBinding row order, with the author in the middle
            ' column.
            Case SortType.Binding

                e.Graphics.DrawImage(ImageList1.Images.Item(0), New Point(intSideMargin, intTopMargin))
                e.Graphics.DrawString(Today, fntTitle, Brushes.Black, _
                CType(intPageRight - 50, Single), CType(intTopMargin, Single))

                tempLine = tempLine + ImageList1.Images.Item(0).Height + 15

                'Draw column headings
                e.Graphics.DrawString("Title", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                    CType(intTitleWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Author", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intAuthorWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("ISBN", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intISBNWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Qty", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intQtyWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                tempLine = tempLine + fntTitle.Height
                e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                tempLine = tempLine + 5

                ' Same paging scheme as the author report, with mintCurrentGroup indexing
                ' tblBinding rows.
                For intI = mintCurrentGroup To mdsBooks.tblBinding.Rows.Count - 1
                    dsBindingRow = CType(mdsBooks.tblBinding.Rows(intI), DsBooks.tblBindingRow)
                    ' As in the author report, the heading is drawn only when the scan for this
                    ' binding starts at book zero.
                    If mintCurrentRow = 0 Then
                        If tempLine >= intPageBottom - 35 Then
                            bolNewPage = True
                            Exit For
                        End If
                        e.Graphics.DrawString(dsBindingRow.fldBinding, fntTitle, Brushes.Black, CType(intSideMargin - 15, Single), CType(tempLine, Single))
                        tempLine = tempLine + (fntTitle.Height + 2)

                        e.Graphics.DrawLine(penRule, intSideMargin, tempLine, _
                        e.PageBounds.Width - intSideMargin, tempLine)

                        tempLine = tempLine + 5

                    End If

                    ' Ends the page when the heading, or a break inside the scan below, has left
                    ' tempLine past the threshold; the same binding resumes next time.
                    If tempLine >= intPageBottom - 35 Then
                        bolNewPage = True
                        Exit For
                    End If

                    For intBookLoop = mintCurrentRow To mdsBooks.tblBooks.Rows.Count - 1
                        dsBooksRow = CType(mdsBooks.tblBooks.Rows(intBookLoop), DsBooks.tblBooksRow)
                        mintCurrentRow += 1

                        ' A book's fldBinding holds its binding's ID, which is compared with
                        ' fldBindingID.
                        If dsBooksRow.fldBinding = dsBindingRow.fldBindingID Then
                            intTitleHeight = CType(Math.Ceiling(dsBooksRow.fldTitle.Length / intCharTitle) * fntHeader.Height, Integer)
                            intTempHeight = intTitleHeight
                            'Draw Title
                            e.Graphics.DrawString(dsBooksRow.fldTitle, fntHeader, Brushes.Black, _
                                New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                                CType(intTitleWidth, Single), CType(intTitleHeight, Single)))

                            'Draw Author
                            intAuthorHeight = CType(Math.Ceiling(dsBooksRow.tblAuthorRow.fldAuthor.Length / intCharAuthor) * fntHeader.Height, Integer)
                            If intAuthorHeight > intTempHeight Then
                                intTempHeight = intAuthorHeight
                            End If
                            e.Graphics.DrawString(dsBooksRow.tblAuthorRow.fldAuthor, fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intAuthorWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                            'Draw ISBN
                            e.Graphics.DrawString(dsBooksRow.fldISBN, fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intISBNWidth, Single), CType(intAuthorHeight, Single)))

                            'Draw Qty
                            e.Graphics.DrawString(CStr(dsBooksRow.fldQuantity), fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intQtyWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                            tempLine = tempLine + (intTempHeight + 2)
                            e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                            tempLine = tempLine + 5

                            ' Breaks only while books remain in the scan, so the last book of the
                            ' table never forces a page by itself.
                            If tempLine >= intPageBottom - 35 AndAlso mintCurrentRow < mdsBooks.tblBooks.Rows.Count Then
                                bolNewPage = True
                                Exit For
                            End If
                        End If
                    Next
                    ' A finished scan moves on to the next binding and brings back its heading.
                    If mintCurrentRow >= mdsBooks.tblBooks.Rows.Count Then
                        mintCurrentRow = 0
                        mintCurrentGroup += 1
                    End If
                Next

            ' Groups the books by genre, in tblGenre row order.
            Case SortType.Genre

                e.Graphics.DrawImage(ImageList1.Images.Item(0), New Point(intSideMargin, intTopMargin))
                e.Graphics.DrawString(Today, fntTitle, Brushes.Black, CType(intPageRight - 50, Single), CType(intTopMargin, Single))

                tempLine = tempLine + ImageList1.Images.Item(0).Height + 15

                'Draw column headings
                e.Graphics.DrawString("Title", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                    CType(intTitleWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Author", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intAuthorWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("ISBN", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intISBNWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                e.Graphics.DrawString("Qty", fntTitle, Brushes.Black, _
                    New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                    CType(intQtyWidth, Single), CType(fntTitle.Height, Single)), FmtStr)

                tempLine = tempLine + fntTitle.Height
                e.Graphics.DrawLine(penRule, intSideMargin, tempLine, e.PageBounds.Width - intSideMargin, tempLine)

                tempLine = tempLine + 5

                ' Same paging scheme, with mintCurrentGroup indexing tblGenre rows. Here the
                ' middle column shows the author.
                For intI = mintCurrentGroup To mdsBooks.tblGenre.Rows.Count - 1
                    dsGenreRow = CType(mdsBooks.tblGenre.Rows(intI), DsBooks.tblGenreRow)
                    ' The heading is drawn only at the start of a genre's scan, never on a page
                    ' that continues it.
                    If mintCurrentRow = 0 Then
                        If tempLine >= intPageBottom - 35 Then
                            bolNewPage = True
                            Exit For
                        End If
                        e.Graphics.DrawString(dsGenreRow.fldGenre, fntTitle, Brushes.Black, CType(intSideMargin - 15, Single), CType(tempLine, Single))
                        tempLine = tempLine + (fntTitle.Height + 2)

                        e.Graphics.DrawLine(penRule, intSideMargin, tempLine, _
                        e.PageBounds.Width - intSideMargin, tempLine)

                        tempLine = tempLine + 5

                    End If

                    ' Ends the page without moving on, so the next page resumes this genre.
                    If tempLine >= intPageBottom - 35 Then
                        bolNewPage = True
                        Exit For
                    End If

                    For intBookLoop = mintCurrentRow To mdsBooks.tblBooks.Rows.Count - 1
                        dsBooksRow = CType(mdsBooks.tblBooks.Rows(intBookLoop), DsBooks.tblBooksRow)
                        mintCurrentRow += 1

                        ' A book's fldGenre holds its genre's ID, which is compared with
                        ' fldGenreID.
                        If dsBooksRow.fldGenre = dsGenreRow.fldGenreID Then
                            intTitleHeight = CType(Math.Ceiling(dsBooksRow.fldTitle.Length / intCharTitle) * fntHeader.Height, Integer)
                            intTempHeight = intTitleHeight
                            'Draw Title
                            e.Graphics.DrawString(dsBooksRow.fldTitle, fntHeader, Brushes.Black, _
                                New RectangleF(CType(intSideMargin, Single), CType(tempLine, Single), _
                                CType(intTitleWidth, Single), CType(intTitleHeight, Single)))

                            'Draw Author
                            intAuthorHeight = CType(Math.Ceiling(dsBooksRow.tblAuthorRow.fldAuthor.Length / intCharAuthor) * fntHeader.Height, Integer)
                            If intAuthorHeight > intTempHeight Then
                                intTempHeight = intAuthorHeight
                            End If
                            e.Graphics.DrawString(dsBooksRow.tblAuthorRow.fldAuthor, fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intAuthorWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                            'Draw ISBN
                            e.Graphics.DrawString(dsBooksRow.fldISBN, fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intISBNWidth, Single), CType(intAuthorHeight, Single)))

                            'Draw Qty
                            e.Graphics.DrawString(CStr(dsBooksRow.fldQuantity), fntHeader, Brushes.Black, _
                            New RectangleF(CType(intSideMargin + intTitleWidth + intColumnGap + intAuthorWidth + intColumnGap + intISBNWidth + intColumnGap, Single), CType(tempLine, Single), _
                            CType(intQtyWidth, Single), CType(intAuthorHeight, Single)), FmtStr)

                            tempLine = tempLine + (intTempHeight + 2)
                            e.Graphics.DrawLine(penRule, intSideMargin, tempLine, _
                            e.PageBounds.Width - intSideMargin, tempLine)

                            tempLine = tempLine + 5

                            ' Same break rule as the other reports: only while books remain in the
                            ' scan.
                            If tempLine >= intPageBottom - 35 AndAlso mintCurrentRow < mdsBooks.tblBooks.Rows.Count Then
                                bolNewPage = True
                                Exit For
                            End If
                        End If
                    Next
                    ' A full scan of tblBooks completes this genre and moves to the next.
                    If mintCurrentRow >= mdsBooks.tblBooks.Rows.Count Then
                        mintCurrentRow = 0
                        mintCurrentGroup += 1
                    End If
                Next


        End Select

        'Draw total number
        If bolNewPage = False Then
            ' Only the final page gets the total, which is the row count of tblBooks whatever the
            ' report kind.
            tempLine = tempLine + 10
            e.Graphics.DrawString("Total Titles: " & CStr(mdsBooks.tblBooks.Rows.Count), fntTitle, Brushes.Black, CType(intSideMargin, Single), CType(tempLine, Single))
        End If

        ' The page number is placed near the bottom wherever the rows ended. FmtStr right-aligns
        ' it in a box spanning from the left margin to intPageRight.
        tempLine = intPageBottom - 15
        'Print page #
        e.Graphics.DrawString(CType(mintCurrentPage, String), fntTitle, _
            Brushes.Black, _
            New RectangleF(CType(intSideMargin, Single), _
            CType(tempLine, Single), _
            CType(intPageRight - intSideMargin, Single), _
            CType(fntTitle.Height, Single)), FmtStr)

        ' HasMorePages makes the document raise PrintPage again, and the counters left in the
        ' fields tell the next call where to resume.
        If bolNewPage = True Then
            bolNewPage = False
            mintCurrentPage += 1
            e.HasMorePages = True
        Else
            e.HasMorePages = False
            ' On the last page the page count becomes the selector's upper bound, so it offers
            ' only pages that were drawn.
            numPage.Maximum = mintCurrentPage
        End If

        ' The fonts, pen and format are created for each page and released here, at the end of the
        ' call.
        fntHeader.Dispose()
        fntTitle.Dispose()
        penRule.Dispose()
        FmtStr.Dispose()
    End Sub

    ''' <summary>
    ''' Fires at the start of each preview render and each Print call, so every run starts again at
    ''' row 0, group 0 and page 1. Without it, a second run would resume from the values left by the
    ''' first.
    ''' </summary>
    Private Sub pdPreview_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles pdPreview.BeginPrint
        mintCurrentPage = 1
        mintCurrentRow = 0
        mintCurrentGroup = 0
    End Sub

    Private Sub numPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numPage.ValueChanged
        ' StartPage counts from zero while the selector shows page numbers from one, so choosing
        ' page 3 sets StartPage to 2.
        ppcPreview.StartPage = CInt(numPage.Value - 1)
    End Sub

    ''' <summary>
    ''' Acts on the clicked button's Tag string; a tag not listed here does nothing.
    ''' </summary>
    Private Sub tlbPreview_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlbPreview.ButtonClick
        Dim dlgResult As System.Windows.Forms.DialogResult
        Dim intCopies As Integer
        Select Case e.Button.Tag
            Case "Print"
                dlgResult = PrintDialogPreview.ShowDialog()
                If dlgResult = DialogResult.OK Then
                    ' Puts the chosen printer and options back on the document so the print calls
                    ' below use them.
                    pdPreview.PrinterSettings = PrintDialogPreview.PrinterSettings
                    ' Under Mono the preview control leaves its own preview controller on the
                    ' document, so printing needs a controller that sends the pages to the printer.
                    pdPreview.PrintController = New System.Drawing.Printing.StandardPrintController
                    ' Each Print call fires BeginPrint, so every copy restarts from the first row
                    ' and page 1. Each call is one copy, so the printer is asked for one per job.
                    Dim intCopyCount As Short = PrintDialogPreview.PrinterSettings.Copies
                    pdPreview.PrinterSettings.Copies = 1
                    For intCopies = 1 To intCopyCount
                        pdPreview.Print()
                    Next
                    ' Puts back the requested copy count after the loop, so the settings still
                    ' hold what the user chose.
                    pdPreview.PrinterSettings.Copies = intCopyCount
                End If
            Case "Zoom"
                ' Returns to fit-to-window and refreshes the zoom menu checks to match.
                ppcPreview.AutoZoom = True
                ppcPreview.Invalidate()
                updatemenu()

            Case "1x1"
                ' Rows and Columns set how many pages the preview tiles at once, and auto zoom
                ' fits that grid into the control.
                ppcPreview.Rows = 1
                ppcPreview.Columns = 1
                ppcPreview.AutoZoom = True
                ppcPreview.Invalidate()
            Case "1x2"
                ppcPreview.Rows = 1
                ppcPreview.Columns = 2
                ppcPreview.AutoZoom = True
                ppcPreview.Invalidate()

            Case "1x3"
                ppcPreview.Rows = 1
                ppcPreview.Columns = 3
                ppcPreview.AutoZoom = True
                ppcPreview.Invalidate()

            Case "2x2"
                ppcPreview.Rows = 2
                ppcPreview.Columns = 2
                ppcPreview.AutoZoom = True
                ppcPreview.Invalidate()

            Case "2x3"
                ppcPreview.Rows = 2
                ppcPreview.Columns = 3
                ppcPreview.AutoZoom = True
                ppcPreview.Invalidate()
        End Select
    End Sub
    ''' <summary>
    ''' Each zoom item sets a fixed factor, where 1 is actual size, then repaints and refreshes the
    ''' checks. Setting Zoom turns auto zoom off in the preview control, which lets updatemenu tick
    ''' this item.
    ''' </summary>
    Private Sub mnuZoom500_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom500.Click
        ppcPreview.Zoom = 5
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    ''' <summary>
    ''' Clears every zoom check, then ticks the one that matches the preview: auto if auto zoom is
    ''' on, otherwise the item whose factor equals Zoom. A factor not in the list leaves nothing
    ''' ticked.
    ''' </summary>
    Private Sub updatemenu()
        mnuZoomAuto.Checked = False
        mnuZoom500.Checked = False
        mnuZoom200.Checked = False
        mnuZoom150.Checked = False
        mnuZoom100.Checked = False
        mnuZoom75.Checked = False
        mnuZoom50.Checked = False
        mnuZoom25.Checked = False
        mnuZoom10.Checked = False

        If ppcPreview.AutoZoom = False Then
            ' The cases compare the zoom factor exactly; they match because each menu handler sets
            ' these same values.
            Select Case ppcPreview.Zoom
                Case 5
                    mnuZoom500.Checked = True
                Case 2
                    mnuZoom200.Checked = True
                Case 1.5
                    mnuZoom150.Checked = True
                Case 1
                    mnuZoom100.Checked = True
                Case 0.75
                    mnuZoom75.Checked = True
                Case 0.5
                    mnuZoom50.Checked = True
                Case 0.25
                    mnuZoom25.Checked = True
                Case 0.1
                    mnuZoom10.Checked = True
            End Select
        Else
            mnuZoomAuto.Checked = True
        End If
    End Sub

    Private Sub mnuZoom200_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom200.Click
        ppcPreview.Zoom = 2
        ppcPreview.Invalidate()
        updatemenu()
    End Sub
    Private Sub mnuZoom150_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom150.Click
        ppcPreview.Zoom = 1.5
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    Private Sub mnuZoom100_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom100.Click
        ppcPreview.Zoom = 1
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    Private Sub mnuZoom75_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom75.Click
        ppcPreview.Zoom = 0.75
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    Private Sub mnuZoom50_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom50.Click
        ppcPreview.Zoom = 0.5
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    Private Sub mnuZoom25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom25.Click
        ppcPreview.Zoom = 0.25
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    Private Sub mnuZoom10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoom10.Click
        ppcPreview.Zoom = 0.1
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    ''' <summary>
    ''' Returns to fit-to-window, like the toolbar Zoom button.
    ''' </summary>
    Private Sub mnuZoomAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZoomAuto.Click
        ppcPreview.AutoZoom = True
        ppcPreview.Invalidate()
        updatemenu()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
