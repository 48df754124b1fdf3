Imports System.Drawing.Printing

' The forms all run on the test thread's message loop, so the tests must not run side by side.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers

    ''' <summary>
    ''' Runs actForm once on the first visible open form whose type is named strTypeName: from
    ''' inside the message loop of the ShowDialog or MsgBox that the test's next call opens.
    ''' actForm closes the form. What it throws is kept and thrown by Rethrow.
    ''' </summary>
    Public Class FormWatcher
        Private WithEvents tmrPoll As New Timer With {.Interval = 50}
        Private ReadOnly mstrTypeName As String
        Private ReadOnly mactForm As Action(Of Form)
        Private mexCaught As Exception
        Public Seen As Boolean

        Public Sub New(ByVal strTypeName As String, ByVal actForm As Action(Of Form))
            mstrTypeName = strTypeName
            mactForm = actForm
            tmrPoll.Start()
        End Sub

        Private Sub tmrPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPoll.Tick
            Dim frmOpen As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(
                Function(f) f.GetType().Name = mstrTypeName AndAlso f.Visible)
            If frmOpen Is Nothing Then Exit Sub
            tmrPoll.Stop()
            Seen = True
            Try
                mactForm(frmOpen)
            Catch ex As Exception
                mexCaught = ex
                frmOpen.Close()
            End Try
        End Sub

        Public Sub Rethrow()
            tmrPoll.Stop()
            If mexCaught IsNot Nothing Then Throw New Exception("in " & mstrTypeName, mexCaught)
        End Sub
    End Class

    ''' <summary>
    ''' Fills a collection with four authors, three genres and three bindings, the last of each
    ''' with no books, and with intBooks books, added in falling title order.
    ''' </summary>
    Sub FillCollection(ByVal ds As DsBooks, ByVal intBooks As Integer)
        For Each strName As String In {"Jane Austen", "Charles Dickens", "Leo Tolstoy", "Nobody Yet"}
            ds.tblAuthor.Rows.Add(Nothing, strName)
        Next
        For Each strName As String In {"Novel", "Satire", "Poetry"}
            ds.tblGenre.Rows.Add(Nothing, strName)
            ds.tblBinding.Rows.Add(Nothing, strName & " Binding")
        Next
        For intBook As Integer = intBooks To 1 Step -1
            ds.tblBooks.Rows.Add(Nothing, "Book " & intBook.ToString("000"), intBook Mod 3 + 1, intBook Mod 2 + 1,
                                 (intBook + 1) Mod 2 + 1, CStr(intBook), 1)
        Next
    End Sub

    ''' <summary>
    ''' The pages of the document, rendered by a preview controller as the preview does.
    ''' </summary>
    Function RenderPages(ByVal frmP As frmPrintDocuments) As Bitmap()
        Dim ppcPages As New PreviewPrintController
        frmP.pdPreview.PrintController = ppcPages
        frmP.pdPreview.Print()
        Return ppcPages.GetPreviewPageInfo().Select(Function(p) CType(p.Image, Bitmap)).ToArray()
    End Function

    ''' <summary>
    ''' Counts the bands of pixel rows with a dark pixel between columns intLeft and intRight,
    ''' below the logo and above the page number (one unit is one pixel). At the right edge of
    ''' the page only the rule lines cross; left of the title column only the group headings.
    ''' </summary>
    Function CountBands(ByVal bmpPage As Bitmap, ByVal intLeft As Integer, ByVal intRight As Integer) As Integer
        Dim intBands As Integer
        Dim blnInBand As Boolean
        For intY As Integer = 90 To bmpPage.Height - 51
            Dim blnDark As Boolean = False
            For intX As Integer = intLeft To intRight
                If bmpPage.GetPixel(intX, intY).GetBrightness() < 0.5 Then blnDark = True
            Next
            If blnDark AndAlso Not blnInBand Then intBands += 1
            blnInBand = blnDark
        Next
        Return intBands
    End Function

    Function CountRules(ByVal bmpPage As Bitmap) As Integer
        Return CountBands(bmpPage, bmpPage.Width - 64, bmpPage.Width - 64)
    End Function

    Function CountHeadings(ByVal bmpPage As Bitmap) As Integer
        Return CountBands(bmpPage, 36, 47)
    End Function

End Module
