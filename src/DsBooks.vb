''' <summary>
''' The typed data set of the collection: books, with the author, genre and binding each one
''' points at. Every table is keyed by an auto-increment id, so new rows need no id typed by
''' hand, and the three relations give each book its parent rows.
''' </summary>
Public Class DsBooks
    Inherits DataSet

    ''' <summary>
    ''' Each table gets its name and key column here. The column names are also looked up as strings
    ''' by the relations in New and by the typed row getters, so renaming a column means renaming
    ''' every such lookup.
    ''' </summary>
    Public ReadOnly tblAuthor As New BooksTable(Of tblAuthorRow)("tblAuthor", "fldAuthorID")
    Public ReadOnly tblGenre As New BooksTable(Of tblGenreRow)("tblGenre", "fldGenreID")
    Public ReadOnly tblBinding As New BooksTable(Of tblBindingRow)("tblBinding", "fldBindingID")
    Public ReadOnly tblBooks As New BooksTable(Of tblBooksRow)("tblBooks", "fldBookID")

    Public Sub New()
        MyBase.New("DsBooks")
        ' The name columns default to an empty string, so a parent row added without a name still
        ' passes the not-null rule.
        tblAuthor.AddColumn("fldAuthor", GetType(String), "")
        tblGenre.AddColumn("fldGenre", GetType(String), "")
        tblBinding.AddColumn("fldBinding", GetType(String), "")
        tblBooks.AddColumn("fldTitle", GetType(String), "")
        ' A book must name its author, genre and binding: the reports print their parent rows.
        tblBooks.AddColumn("fldAuthor", GetType(Integer), DBNull.Value)
        ' As with fldAuthor, a DBNull default on a column that refuses nulls means a book added
        ' without a genre or binding id is refused, not filled in.
        tblBooks.AddColumn("fldGenre", GetType(Integer), DBNull.Value)
        tblBooks.AddColumn("fldBinding", GetType(Integer), DBNull.Value)
        tblBooks.AddColumn("fldISBN", GetType(String), "")
        ' A book added without a quantity counts as one copy.
        tblBooks.AddColumn("fldQuantity", GetType(Integer), 1)
        ' The tables must belong to this data set before the relations below can join their
        ' columns, so this step has to come first.
        Tables.AddRange(New DataTable() {tblAuthor, tblGenre, tblBinding, tblBooks})
        ' Each relation also puts a foreign-key constraint on the book column, so a book whose
        ' fldAuthor matches no fldAuthorID is refused. tblBooksRow passes these relation names to
        ' GetParentRow as strings.
        Relations.Add("tblAuthortblBooks", tblAuthor.Columns("fldAuthorID"), tblBooks.Columns("fldAuthor"))
        Relations.Add("tblGenretblBooks", tblGenre.Columns("fldGenreID"), tblBooks.Columns("fldGenre"))
        Relations.Add("tblBindingtblBooks", tblBinding.Columns("fldBindingID"), tblBooks.Columns("fldBinding"))
    End Sub

    ''' <summary>
    ''' A table whose rows are of the typed row class TRow, keyed by an auto-increment id.
    ''' </summary>
    Public Class BooksTable(Of TRow As DataRow)
        Inherits DataTable

        Public Sub New(ByVal strName As String, ByVal strKey As String)
            MyBase.New(strName)
            Dim colKey As DataColumn = Columns.Add(strKey, GetType(Integer))
            ' With seed 1 and the default step of 1, rows get ids 1, 2, 3 in the order they are
            ' added, and a row given Nothing for the id takes the next number. After rows with ids
            ' 1 to 4 are read in, the next new row gets 5.
            colKey.AutoIncrement = True
            colKey.AutoIncrementSeed = 1
            ' The key keeps ids unique, so a duplicate id from a file or an import is refused. It
            ' is also the parent column each relation points at.
            PrimaryKey = New DataColumn() {colKey}
        End Sub

        ''' <summary>
        ''' A column that every row must fill; the default, where there is one, fills it.
        ''' </summary>
        Friend Sub AddColumn(ByVal strName As String, ByVal typColumn As Type, ByVal objDefault As Object)
            With Columns.Add(strName, typColumn)
                .AllowDBNull = False
                ' A DBNull default gives nothing to fill with, so such a column needs a value on
                ' every row added.
                .DefaultValue = objDefault
            End With
        End Sub

        ''' <summary>
        ''' The table reports TRow as its row type, so the row arrays it builds are typed as TRow.
        ''' </summary>
        Protected Overrides Function GetRowType() As Type
            Return GetType(TRow)
        End Function

        ''' <summary>
        ''' New rows are built here, whether they come from NewRow, Rows.Add, ImportRow or ReadXml.
        ''' TRow needs a public constructor taking a DataRowBuilder; a row class without one fails
        ''' only at run time, when its first row is made.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return CType(Activator.CreateInstance(GetType(TRow), builder), DataRow)
        End Function
    End Class

    ''' <summary>
    ''' These are read-only typed views: each getter looks up its column by name and converts it
    ''' with CInt or CStr.
    ''' </summary>
    Public Class tblAuthorRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property fldAuthorID() As Integer
            Get
                Return CInt(Me("fldAuthorID"))
            End Get
        End Property

        Public ReadOnly Property fldAuthor() As String
            Get
                Return CStr(Me("fldAuthor"))
            End Get
        End Property
    End Class

    Public Class tblGenreRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property fldGenreID() As Integer
            Get
                Return CInt(Me("fldGenreID"))
            End Get
        End Property

        Public ReadOnly Property fldGenre() As String
            Get
                Return CStr(Me("fldGenre"))
            End Get
        End Property
    End Class

    Public Class tblBindingRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property fldBindingID() As Integer
            Get
                Return CInt(Me("fldBindingID"))
            End Get
        End Property

        Public ReadOnly Property fldBinding() As String
            Get
                Return CStr(Me("fldBinding"))
            End Get
        End Property
    End Class

    Public Class tblBooksRow
        Inherits DataRow

        Public Sub New(ByVal builder As DataRowBuilder)
            MyBase.New(builder)
        End Sub

        Public ReadOnly Property fldTitle() As String
            Get
                Return CStr(Me("fldTitle"))
            End Get
        End Property

        ''' <summary>
        ''' This returns the author id stored in the book, not the name; tblAuthorRow follows the id
        ''' to the author row.
        ''' </summary>
        Public ReadOnly Property fldAuthor() As Integer
            Get
                Return CInt(Me("fldAuthor"))
            End Get
        End Property

        Public ReadOnly Property fldGenre() As Integer
            Get
                Return CInt(Me("fldGenre"))
            End Get
        End Property

        Public ReadOnly Property fldBinding() As Integer
            Get
                Return CInt(Me("fldBinding"))
            End Get
        End Property

        Public ReadOnly Property fldISBN() As String
            Get
                Return CStr(Me("fldISBN"))
            End Get
        End Property

        Public ReadOnly Property fldQuantity() As Integer
            Get
                Return CInt(Me("fldQuantity"))
            End Get
        End Property

        Public ReadOnly Property tblAuthorRow() As tblAuthorRow
            Get
                ' The parent is found through the relation named in DsBooks.New. While constraints
                ' are on, a book in the table always has one.
                Return CType(GetParentRow("tblAuthortblBooks"), tblAuthorRow)
            End Get
        End Property

        Public ReadOnly Property tblGenreRow() As tblGenreRow
            Get
                Return CType(GetParentRow("tblGenretblBooks"), tblGenreRow)
            End Get
        End Property
    End Class

End Class
