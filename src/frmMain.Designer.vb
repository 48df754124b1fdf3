Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents mnuMain As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrint As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintTitle As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintAuthor As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintGenre As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintBinding As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
    Friend WithEvents grdBooks As System.Windows.Forms.DataGrid
    Friend WithEvents DsBooks1 As DsBooks

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.mnuMain = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem()
        Me.mnuFileExit = New System.Windows.Forms.MenuItem()
        Me.mnuPrint = New System.Windows.Forms.MenuItem()
        Me.mnuPrintTitle = New System.Windows.Forms.MenuItem()
        Me.mnuPrintAuthor = New System.Windows.Forms.MenuItem()
        Me.mnuPrintGenre = New System.Windows.Forms.MenuItem()
        Me.mnuPrintBinding = New System.Windows.Forms.MenuItem()
        Me.mnuHelp = New System.Windows.Forms.MenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.MenuItem()
        Me.grdBooks = New System.Windows.Forms.DataGrid()
        Me.DsBooks1 = New DsBooks()
        CType(Me.grdBooks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuPrint, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileExit})
        Me.mnuFile.Text = "&File"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 0
        Me.mnuFileExit.Text = "E&xit"
        '
        'mnuPrint
        '
        Me.mnuPrint.Index = 1
        Me.mnuPrint.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPrintTitle, Me.mnuPrintAuthor, Me.mnuPrintGenre, Me.mnuPrintBinding})
        Me.mnuPrint.Text = "&Print"
        '
        'mnuPrintTitle
        '
        Me.mnuPrintTitle.Index = 0
        Me.mnuPrintTitle.Text = "By &Title"
        '
        'mnuPrintAuthor
        '
        Me.mnuPrintAuthor.Index = 1
        Me.mnuPrintAuthor.Text = "By &Author"
        '
        'mnuPrintGenre
        '
        Me.mnuPrintGenre.Index = 2
        Me.mnuPrintGenre.Text = "By &Genre"
        '
        'mnuPrintBinding
        '
        Me.mnuPrintBinding.Index = 3
        Me.mnuPrintBinding.Text = "By &Binding"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 2
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpAbout})
        Me.mnuHelp.Text = "&Help"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Index = 0
        Me.mnuHelpAbout.Text = "&About"
        '
        'grdBooks
        '
        Me.grdBooks.CaptionText = "Book Collection"
        Me.grdBooks.DataSource = Me.DsBooks1
        Me.grdBooks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grdBooks.Location = New System.Drawing.Point(0, 0)
        Me.grdBooks.Name = "grdBooks"
        Me.grdBooks.Size = New System.Drawing.Size(640, 420)
        Me.grdBooks.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(640, 420)
        Me.Controls.Add(Me.grdBooks)
        Me.Menu = Me.mnuMain
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Book Collection"
        CType(Me.grdBooks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
