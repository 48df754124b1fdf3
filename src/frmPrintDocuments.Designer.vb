Partial Public Class frmPrintDocuments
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

    Friend WithEvents ppdPreview As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents tlbarZoom As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlbarPrint As System.Windows.Forms.ToolBarButton
    Friend WithEvents numPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ppcPreview As System.Windows.Forms.PrintPreviewControl
    Friend WithEvents tlb1x1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb1x2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb1x3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb2x2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb2x3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents cmuZoom As System.Windows.Forms.ContextMenu
    Friend WithEvents tlbPreview As System.Windows.Forms.ToolBar
    Friend WithEvents mnuZoomAuto As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom500 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom200 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom150 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom100 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom75 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom50 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom25 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuZoom10 As System.Windows.Forms.MenuItem
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents pdPreview As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialogPreview As System.Windows.Forms.PrintDialog
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPrintDocuments))
        Me.pdPreview = New System.Drawing.Printing.PrintDocument()
        Me.ppdPreview = New System.Windows.Forms.PrintPreviewDialog()
        Me.ppcPreview = New System.Windows.Forms.PrintPreviewControl()
        Me.tlbPreview = New System.Windows.Forms.ToolBar()
        Me.tlbarPrint = New System.Windows.Forms.ToolBarButton()
        Me.tlbarZoom = New System.Windows.Forms.ToolBarButton()
        Me.cmuZoom = New System.Windows.Forms.ContextMenu()
        Me.mnuZoomAuto = New System.Windows.Forms.MenuItem()
        Me.mnuZoom500 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom200 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom150 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom100 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom75 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom50 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom25 = New System.Windows.Forms.MenuItem()
        Me.mnuZoom10 = New System.Windows.Forms.MenuItem()
        Me.sep1 = New System.Windows.Forms.ToolBarButton()
        Me.tlb1x1 = New System.Windows.Forms.ToolBarButton()
        Me.tlb1x2 = New System.Windows.Forms.ToolBarButton()
        Me.tlb1x3 = New System.Windows.Forms.ToolBarButton()
        Me.tlb2x2 = New System.Windows.Forms.ToolBarButton()
        Me.tlb2x3 = New System.Windows.Forms.ToolBarButton()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.numPage = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.PrintDialogPreview = New System.Windows.Forms.PrintDialog()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.numPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pdPreview
        '
        '
        'ppdPreview
        '
        Me.ppdPreview.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.ppdPreview.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.ppdPreview.ClientSize = New System.Drawing.Size(400, 300)
        Me.ppdPreview.Document = Me.pdPreview
        Me.ppdPreview.Enabled = True
        Me.ppdPreview.Icon = CType(resources.GetObject("ppdPreview.Icon"), System.Drawing.Icon)
        Me.ppdPreview.Location = New System.Drawing.Point(396, 17)
        Me.ppdPreview.MinimumSize = New System.Drawing.Size(375, 250)
        Me.ppdPreview.Name = "ppdPreview"
        Me.ppdPreview.TransparencyKey = System.Drawing.Color.Empty
        Me.ppdPreview.Visible = False
        '
        'ppcPreview
        '
        Me.ppcPreview.AutoZoom = False
        Me.ppcPreview.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ppcPreview.Document = Me.pdPreview
        Me.ppcPreview.Location = New System.Drawing.Point(0, 42)
        Me.ppcPreview.Name = "ppcPreview"
        Me.ppcPreview.Size = New System.Drawing.Size(938, 620)
        Me.ppcPreview.TabIndex = 0
        Me.ppcPreview.Zoom = 0.56818181818181823
        '
        'tlbPreview
        '
        Me.tlbPreview.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tlbPreview.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tlbarPrint, Me.tlbarZoom, Me.sep1, Me.tlb1x1, Me.tlb1x2, Me.tlb1x3, Me.tlb2x2, Me.tlb2x3})
        Me.tlbPreview.ButtonSize = New System.Drawing.Size(26, 26)
        Me.tlbPreview.DropDownArrows = True
        Me.tlbPreview.ImageList = Me.ImageList2
        Me.tlbPreview.Location = New System.Drawing.Point(0, 0)
        Me.tlbPreview.Name = "tlbPreview"
        Me.tlbPreview.ShowToolTips = True
        Me.tlbPreview.Size = New System.Drawing.Size(938, 37)
        Me.tlbPreview.TabIndex = 1
        '
        'tlbarPrint
        '
        Me.tlbarPrint.ImageIndex = 0
        Me.tlbarPrint.Tag = "Print"
        Me.tlbarPrint.ToolTipText = "Print Document"
        '
        'tlbarZoom
        '
        Me.tlbarZoom.DropDownMenu = Me.cmuZoom
        Me.tlbarZoom.ImageIndex = 1
        Me.tlbarZoom.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.tlbarZoom.Tag = "Zoom"
        Me.tlbarZoom.ToolTipText = "Zoom in on Document"
        '
        'cmuZoom
        '
        Me.cmuZoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuZoomAuto, Me.mnuZoom500, Me.mnuZoom200, Me.mnuZoom150, Me.mnuZoom100, Me.mnuZoom75, Me.mnuZoom50, Me.mnuZoom25, Me.mnuZoom10})
        '
        'mnuZoomAuto
        '
        Me.mnuZoomAuto.Checked = True
        Me.mnuZoomAuto.Index = 0
        Me.mnuZoomAuto.Text = "Auto"
        '
        'mnuZoom500
        '
        Me.mnuZoom500.Index = 1
        Me.mnuZoom500.Text = "500%"
        '
        'mnuZoom200
        '
        Me.mnuZoom200.Index = 2
        Me.mnuZoom200.Text = "200%"
        '
        'mnuZoom150
        '
        Me.mnuZoom150.Index = 3
        Me.mnuZoom150.Text = "150%"
        '
        'mnuZoom100
        '
        Me.mnuZoom100.Index = 4
        Me.mnuZoom100.Text = "100%"
        '
        'mnuZoom75
        '
        Me.mnuZoom75.Index = 5
        Me.mnuZoom75.Text = "75%"
        '
        'mnuZoom50
        '
        Me.mnuZoom50.Index = 6
        Me.mnuZoom50.Text = "50%"
        '
        'mnuZoom25
        '
        Me.mnuZoom25.Index = 7
        Me.mnuZoom25.Text = "25%"
        '
        'mnuZoom10
        '
        Me.mnuZoom10.Index = 8
        Me.mnuZoom10.Text = "10%"
        '
        'sep1
        '
        Me.sep1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tlb1x1
        '
        Me.tlb1x1.ImageIndex = 2
        Me.tlb1x1.Tag = "1x1"
        Me.tlb1x1.ToolTipText = "View in 1x1 grid"
        '
        'tlb1x2
        '
        Me.tlb1x2.ImageIndex = 3
        Me.tlb1x2.Tag = "1x2"
        Me.tlb1x2.ToolTipText = "View in 1x2 grid"
        '
        'tlb1x3
        '
        Me.tlb1x3.ImageIndex = 4
        Me.tlb1x3.Tag = "1x3"
        Me.tlb1x3.ToolTipText = "View in 1x3 grid"
        '
        'tlb2x2
        '
        Me.tlb2x2.ImageIndex = 5
        Me.tlb2x2.Tag = "2x2"
        Me.tlb2x2.ToolTipText = "View in 2x2 grid"
        '
        'tlb2x3
        '
        Me.tlb2x3.ImageIndex = 6
        Me.tlb2x3.Tag = "2x3"
        Me.tlb2x3.ToolTipText = "View in 2x3 grid"
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(25, 25)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'numPage
        '
        Me.numPage.Location = New System.Drawing.Point(880, 8)
        Me.numPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numPage.Name = "numPage"
        Me.numPage.Size = New System.Drawing.Size(48, 20)
        Me.numPage.TabIndex = 2
        Me.numPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(840, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 16)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Page"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnClose
        '
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Location = New System.Drawing.Point(256, 8)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close"
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(216, 54)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmPrintDocuments
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(938, 662)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.numPage)
        Me.Controls.Add(Me.tlbPreview)
        Me.Controls.Add(Me.ppcPreview)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintDocuments"
        Me.Text = "frmPrintDocuments"
        CType(Me.numPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
