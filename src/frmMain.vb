''' <summary>
''' The main window loads the collection from an XML file when the form loads and writes it back
''' when the form closes, so changes made between the two are kept. Each Print menu item passes a
''' data set and a sort kind to ShowReport. ShowReport fills a new preview dialog through PrintBooks
''' and only then shows it modally. The title report gets a copy whose books were imported sorted by
''' title; the other reports get the live data set. Exit only closes the form, and closing is what
''' triggers the save.
''' </summary>
Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ' The collection is kept between runs in one file beside the program, like Unlock.fbm.
    Friend mstrBooksPath As String = Application.StartupPath & "\Books.xml"

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With no file yet, the collection simply starts empty.
        If IO.File.Exists(mstrBooksPath) Then
            DsBooks1.ReadXml(mstrBooksPath)
        End If
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' This runs on every close, Exit included, and overwrites the whole file with the current
        ' rows.
        DsBooks1.WriteXml(mstrBooksPath)
    End Sub

    ''' <summary>
    ''' PrintPage prints the books in table order, so the title report gets a copy of the
    ''' collection whose books stand in title order.
    ''' </summary>
    Private Sub mnuPrintTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintTitle.Click
        ' The new DsBooks has the same tables and relations. ImportRow keeps the ids, so each book
        ' still points at its own author, genre and binding.
        Dim dsSorted As New DsBooks
        Dim drRow As DataRow
        ' The parent tables are copied first, so that every id a book refers to already exists
        ' when the book arrives.
        For Each tblParent As DataTable In New DataTable() {DsBooks1.tblAuthor, DsBooks1.tblGenre, DsBooks1.tblBinding}
            For Each drRow In tblParent.Rows
                dsSorted.Tables(tblParent.TableName).ImportRow(drRow)
            Next
        Next
        ' An empty filter selects all books, sorted by title; the zero-padded titles put "Book
        ' 009" before "Book 010".
        For Each drRow In DsBooks1.tblBooks.Select("", "fldTitle")
            dsSorted.tblBooks.ImportRow(drRow)
        Next
        ShowReport(dsSorted, SortType.Alpha)
    End Sub

    Private Sub mnuPrintAuthor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintAuthor.Click
        ShowReport(DsBooks1, SortType.Author)
    End Sub

    Private Sub mnuPrintGenre_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintGenre.Click
        ShowReport(DsBooks1, SortType.Genre)
    End Sub

    Private Sub mnuPrintBinding_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintBinding.Click
        ShowReport(DsBooks1, SortType.Binding)
    End Sub

    Private Sub ShowReport(ByVal dsReport As DsBooks, ByVal SortType As SortType)
        Dim frmP As New frmPrintDocuments
        frmP.PrintBooks(dsReport, SortType)
        frmP.ShowDialog()
    End Sub

    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Dim frmA As New frmAbout
        frmA.ShowDialog()
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

End Class
