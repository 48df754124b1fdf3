Imports System.Reflection

Public Class MainWindowTests
    Implements IDisposable

    Private ReadOnly mstrBooks As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")

    Private Function ShownMain() As frmMain
        Dim frmM As New frmMain
        frmM.mstrBooksPath = mstrBooks
        frmM.Show()
        Return frmM
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(mstrBooks)
    End Sub

    ''' <summary>
    ''' The collection starts empty with no file; what File > Exit saves is loaded again by the
    ''' next window with its rows and parent links, and new ids go on after the loaded ones.
    ''' </summary>
    <Fact()>
    Public Sub CollectionIsKeptBetweenRuns()
        Dim frmFirst As frmMain = ShownMain()
        Assert.Equal(0, frmFirst.DsBooks1.tblBooks.Rows.Count)
        FillCollection(frmFirst.DsBooks1, 3)
        frmFirst.mnuFileExit.PerformClick()

        Using frmSecond As frmMain = ShownMain()
            Dim dsLoaded As DsBooks = frmSecond.DsBooks1
            Assert.Equal({4, 3, 3, 3}, {dsLoaded.tblAuthor.Rows.Count, dsLoaded.tblGenre.Rows.Count,
                                        dsLoaded.tblBinding.Rows.Count, dsLoaded.tblBooks.Rows.Count})
            Dim drBook As DsBooks.tblBooksRow = CType(dsLoaded.tblBooks.Rows(0), DsBooks.tblBooksRow)
            Assert.Equal("Book 003", drBook.fldTitle)
            Assert.Equal("Jane Austen", drBook.tblAuthorRow.fldAuthor)
            Assert.Equal("Satire", drBook.tblGenreRow.fldGenre)
            Assert.Equal(5, dsLoaded.tblAuthor.Rows.Add(Nothing, "New Author")("fldAuthorID"))
        End Using
    End Sub

    ''' <summary>
    ''' Help > About shows the evaluation label alone while the program is unregistered.
    ''' </summary>
    <Fact()>
    Public Sub AboutShowsTheEvaluationVersionWhenUnregistered()
        gblnActivated = False
        Using frmM As frmMain = ShownMain()
            Dim blnEvaluation, blnRegistered As Boolean
            Dim strCopyright As String = Nothing
            Dim watcher As New FormWatcher("frmAbout", Sub(f)
                                                           Dim frmA As frmAbout = CType(f, frmAbout)
                                                           blnEvaluation = frmA.lblEvaluation.Visible
                                                           blnRegistered = frmA.lblRegistered.Visible
                                                           strCopyright = frmA.lblCopyRight.Text
                                                           frmA.Close()
                                                       End Sub)
            frmM.mnuHelpAbout.PerformClick()
            watcher.Rethrow()

            Assert.True(blnEvaluation)
            Assert.False(blnRegistered)
            Assert.StartsWith("Copyright", strCopyright)
        End Using
    End Sub

    ''' <summary>
    ''' Print > By Title hands the report the books in title order; each is printed once, on
    ''' pages that all hold books, and the page spinner ends at the last page.
    ''' </summary>
    <Fact()>
    Public Sub PrintByTitlePrintsEveryBookInTitleOrder()
        Using frmM As frmMain = ShownMain()
            FillCollection(frmM.DsBooks1, 60)
            Dim bmpPages As Bitmap() = Nothing
            Dim decLastPage As Decimal
            Dim lstTitles As List(Of String) = Nothing
            Dim watcher As New FormWatcher("frmPrintDocuments", Sub(f)
                Dim frmP As frmPrintDocuments = CType(f, frmPrintDocuments)
                bmpPages = RenderPages(frmP)
                decLastPage = frmP.numPage.Maximum
                Dim dsReport As DsBooks = CType(GetType(frmPrintDocuments).GetField("mdsBooks",
                    BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frmP), DsBooks)
                lstTitles = dsReport.tblBooks.Rows.Cast(Of DsBooks.tblBooksRow)().Select(Function(r) r.fldTitle).ToList()
                frmP.Close()
            End Sub)
            frmM.mnuPrintTitle.PerformClick()
            watcher.Rethrow()

            Assert.Equal(Enumerable.Range(1, 60).Select(Function(i) "Book " & i.ToString("000")), lstTitles)
            Assert.True(bmpPages.Length > 1)
            Assert.All(bmpPages, Sub(p) Assert.True(CountRules(p) > 1))
            Assert.Equal(60, bmpPages.Sum(Function(p) CountRules(p) - 1))
            Assert.Equal(bmpPages.Length, CInt(decLastPage))
        End Using
    End Sub

    ''' <summary>
    ''' Each grouped report prints every group heading once, the group with no books too, and
    ''' every book once, though groups break across pages; a second render gives the same pages.
    ''' </summary>
    <Fact()>
    Public Sub GroupedReportsPrintEveryGroupAndBookOnce()
        Using frmM As frmMain = ShownMain()
            FillCollection(frmM.DsBooks1, 80)
            For Each mnuReport As MenuItem In {frmM.mnuPrintAuthor, frmM.mnuPrintGenre, frmM.mnuPrintBinding}
                Dim bmpFirst As Bitmap() = Nothing
                Dim bmpSecond As Bitmap() = Nothing
                Dim watcher As New FormWatcher("frmPrintDocuments", Sub(f)
                                                                        bmpFirst = RenderPages(CType(f, frmPrintDocuments))
                                                                        bmpSecond = RenderPages(CType(f, frmPrintDocuments))
                                                                        f.Close()
                                                                    End Sub)
                mnuReport.PerformClick()
                watcher.Rethrow()

                Dim intGroups As Integer = If(mnuReport Is frmM.mnuPrintAuthor, 4, 3)
                Assert.True(bmpFirst.Length > 1)
                Assert.Equal(intGroups, bmpFirst.Sum(AddressOf CountHeadings))
                Assert.Equal(80, bmpFirst.Sum(Function(p) CountRules(p) - 1 - CountHeadings(p)))
                Assert.Equal(bmpFirst.Select(AddressOf CountRules), bmpSecond.Select(AddressOf CountRules))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' After the preview has rendered, Print with two copies sends two jobs of one copy each to
    ''' the default printer, which leaves them as two PDF files in ~/PDF.
    ''' </summary>
    <Fact()>
    Public Sub PrintWithTwoCopiesSendsTwoJobsToThePrinter()
        Dim strPdf As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Dim fnCount As Func(Of Integer) = Function() If(IO.Directory.Exists(strPdf), IO.Directory.GetFiles(strPdf, "*.pdf").Length, 0)
        Dim intBefore As Integer = fnCount()
        Using frmP As New frmPrintDocuments
            Dim dsBooks As New DsBooks
            FillCollection(dsBooks, 5)
            frmP.PrintBooks(dsBooks, SortType.Alpha)
            frmP.Show()
            frmP.ppcPreview.Refresh()
            frmP.PrintDialogPreview.PrinterSettings.Copies = 2
            Dim watcher As New FormWatcher("DialogForm", Sub(f) f.AcceptButton.PerformClick())
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                frmP.tlbPreview, {New ToolBarButtonClickEventArgs(frmP.tlbarPrint)})
            watcher.Rethrow()
            Assert.True(watcher.Seen)
        End Using
        For intWait As Integer = 1 To 60
            If fnCount() >= intBefore + 2 Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.Equal(intBefore + 2, fnCount())
        ' Each job is one copy of the one-page report.
        For Each strFile As String In IO.Directory.GetFiles(strPdf, "*.pdf").OrderByDescending(Function(f) IO.File.GetLastWriteTime(f)).Take(2)
            Assert.Single(Text.RegularExpressions.Regex.Matches(IO.File.ReadAllText(strFile), "/Type\s*/Page[^s]"))
        Next
    End Sub

End Class
