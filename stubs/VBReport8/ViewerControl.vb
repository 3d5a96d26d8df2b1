' Stand-in for AdvanceSoftware VBReport8's ViewerControl (not to be had here): previews a Document
' page by page, prints it through PrintDocument to the chosen printer and saves the filled
' workbook as .xls. Only the members that frmPrintViewer and frmTest use are here.
Imports System.Drawing.Printing

Namespace AdvanceSoftware.VBReport8

    Public Class ViewerControl
        Inherits UserControl

        Private mDocument As Document
        Private mPage As Integer
        Private mFit As Char = "A"c          ' A: whole page, W: page width, H: page height, Z: 100%
        Private ReadOnly mTools As New ToolStrip()
        Private ReadOnly mScroll As New Panel() With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = SystemColors.AppWorkspace}
        Private ReadOnly mSheet As New PagePanel() With {.BackColor = Color.White}
        Private ReadOnly mPrint As New ToolStripButton("印刷")
        Private ReadOnly mSave As New ToolStripButton("保存") With {.Visible = False}
        Private ReadOnly mAll As New ToolStripButton("全体")
        Private ReadOnly mAside As New ToolStripButton("横幅")
        Private ReadOnly mLengthwise As New ToolStripButton("縦幅")
        Private ReadOnly mZoom As New ToolStripButton("100%")
        Private ReadOnly mPrev As New ToolStripButton("前へ")
        Private ReadOnly mNext As New ToolStripButton("次へ")
        Private ReadOnly mLast As New ToolStripButton("最後")
        Private ReadOnly mPageLabel As New ToolStripLabel()

        Public Sub New()
            mTools.Items.AddRange(New ToolStripItem() {mPrint, mSave, New ToolStripSeparator(), mAll, mAside, mLengthwise, mZoom,
                                                       New ToolStripSeparator(), mPrev, mNext, mLast, mPageLabel})
            mScroll.Controls.Add(mSheet)
            Controls.Add(mScroll)
            Controls.Add(mTools)
            AddHandler mPrint.Click, Sub() PrintReport()
            AddHandler mSave.Click, Sub() SaveReport()
            AddHandler mAll.Click, Sub() SetFit("A"c)
            AddHandler mAside.Click, Sub() SetFit("W"c)
            AddHandler mLengthwise.Click, Sub() SetFit("H"c)
            AddHandler mZoom.Click, Sub() SetFit("Z"c)
            AddHandler mPrev.Click, Sub() ShowPage(mPage - 1)
            AddHandler mNext.Click, Sub() ShowPage(mPage + 1)
            AddHandler mLast.Click, Sub() ShowPage(Integer.MaxValue)
            AddHandler mSheet.Paint, AddressOf PaintPage
            AddHandler mScroll.Resize, Sub() LayoutPage()
            Printer = New ViewerPrinter()
            ShowPage(0)
        End Sub

        ''' <summary>The report shown. A report makes the control usable (the forms' designers leave it
        ''' disabled); Nothing disables it again.</summary>
        Public Property Document As Document
            Get
                Return mDocument
            End Get
            Set(value As Document)
                mDocument = value
                Enabled = value IsNot Nothing
                ShowPage(0)
            End Set
        End Property

        ''' <summary>File name offered by the save button (".xls" is added).</summary>
        Public Property SaveFileName As String = ""
        ''' <summary>Name of the print job.</summary>
        Public Property PrintDocumentName As String = ""
        Public ReadOnly Property Printer As ViewerPrinter
        Public Property ShowReportFrame As ReportFrame

        Public Property ShowSaveButton As Boolean
            Get
                Return mSave.Visible
            End Get
            Set(value As Boolean)
                mSave.Visible = value
            End Set
        End Property

        Public Property ShowAllButton As Boolean
            Get
                Return mAll.Visible
            End Get
            Set(value As Boolean)
                mAll.Visible = value
            End Set
        End Property

        Public Property ShowAsideButton As Boolean
            Get
                Return mAside.Visible
            End Get
            Set(value As Boolean)
                mAside.Visible = value
            End Set
        End Property

        Public Property ShowLengthwiseButton As Boolean
            Get
                Return mLengthwise.Visible
            End Get
            Set(value As Boolean)
                mLengthwise.Visible = value
            End Set
        End Property

        Public Property ShowZoomButton As Boolean
            Get
                Return mZoom.Visible
            End Get
            Set(value As Boolean)
                mZoom.Visible = value
            End Set
        End Property

        ''' <summary>Shows or hides the previous and next page buttons.</summary>
        Public Property ShowNextButton As Boolean
            Get
                Return mNext.Visible
            End Get
            Set(value As Boolean)
                mNext.Visible = value
                mPrev.Visible = value
            End Set
        End Property

        Public Property ShowLastButton As Boolean
            Get
                Return mLast.Visible
            End Get
            Set(value As Boolean)
                mLast.Visible = value
            End Set
        End Property

        ''' <summary>Prints to the named printer; the code always passes False first and a printer name.</summary>
        Public Sub SetPrinter(showDialog As Boolean, printerName As String)
            Printer.PrinterName = printerName
        End Sub

        ''' <summary>Forgets the report.</summary>
        Public Sub Clear()
            Document = Nothing
        End Sub

        Private Sub ShowPage(index As Integer)
            Dim count As Integer = If(mDocument Is Nothing, 0, mDocument.Pages.Count)
            mPage = Math.Max(0, Math.Min(index, count - 1))
            mPageLabel.Text = If(count = 0, "", (mPage + 1) & " / " & count)
            mPrev.Enabled = mPage > 0
            mNext.Enabled = mPage < count - 1
            mLast.Enabled = mNext.Enabled
            mPrint.Enabled = count > 0
            mSave.Enabled = count > 0
            LayoutPage()
        End Sub

        Private Sub SetFit(fit As Char)
            mFit = fit
            LayoutPage()
        End Sub

        ' Sizes the white page to the zoom; 1 point of the page is Zoom pixels.
        Private Sub LayoutPage()
            Dim shown As Boolean = mDocument IsNot Nothing AndAlso mDocument.Pages.Count > 0
            mSheet.Visible = shown
            If Not shown Then Return
            Dim paper As SizeF = mDocument.PaperSize(mPage)
            Dim px As Single = 96.0F / 72.0F
            Dim room As New SizeF(Math.Max(mScroll.ClientSize.Width - 20, 50), Math.Max(mScroll.ClientSize.Height - 20, 50))
            Select Case mFit
                Case "W"c : mSheet.Zoom = room.Width / paper.Width
                Case "H"c : mSheet.Zoom = room.Height / paper.Height
                Case "Z"c : mSheet.Zoom = px
                Case Else : mSheet.Zoom = Math.Min(room.Width / paper.Width, room.Height / paper.Height)
            End Select
            mSheet.Size = New Size(CInt(paper.Width * mSheet.Zoom), CInt(paper.Height * mSheet.Zoom))
            mSheet.Location = New Point(Math.Max(10, (mScroll.ClientSize.Width - mSheet.Width) \ 2) + mScroll.AutoScrollPosition.X,
                                        10 + mScroll.AutoScrollPosition.Y)
            mSheet.Invalidate()
        End Sub

        Private Sub PaintPage(sender As Object, e As PaintEventArgs)
            If mDocument Is Nothing OrElse mDocument.Pages.Count = 0 Then Return
            e.Graphics.ScaleTransform(mSheet.Zoom, mSheet.Zoom)
            mDocument.DrawPage(e.Graphics, mPage)
        End Sub

        ' Prints every page through PrintDocument with the printer, tray and copies of Printer.
        Private Sub PrintReport()
            If mDocument Is Nothing Then Return
            Dim page As Integer = 0
            Using pd As New PrintDocument()
                pd.DocumentName = PrintDocumentName
                If Printer.PrinterName <> "" Then pd.PrinterSettings.PrinterName = Printer.PrinterName
                pd.PrinterSettings.Copies = CShort(Math.Max(Printer.Copies, 1))
                If Printer.PaperSource IsNot Nothing Then pd.DefaultPageSettings.PaperSource = Printer.PaperSource
                ' Each page on its sheet's paper (page setup codes are PaperKind's numbers) where the printer
                ' has it, and orientation; Mono takes the first page's from DefaultPageSettings.
                Dim setPaper = Sub(settings As PageSettings)
                                   Dim setup = mDocument.Pages(page).Sheet.PrintSetup
                                   Dim paper = pd.PrinterSettings.PaperSizes.Cast(Of PaperSize)().FirstOrDefault(Function(p) p.Kind = CType(setup.PaperSize, PaperKind))
                                   If paper IsNot Nothing Then settings.PaperSize = paper
                                   settings.Landscape = setup.Landscape
                               End Sub
                setPaper(pd.DefaultPageSettings)
                AddHandler pd.QueryPageSettings, Sub(s, e) setPaper(e.PageSettings)
                AddHandler pd.PrintPage,
                    Sub(s, e)
                        ' The page is drawn in points from the paper's corner.
                        e.Graphics.PageUnit = GraphicsUnit.Point
                        mDocument.DrawPage(e.Graphics, page)
                        page += 1
                        e.HasMorePages = page < mDocument.Pages.Count
                    End Sub
                pd.Print()
            End Using
        End Sub

        Private Sub SaveReport()
            If mDocument Is Nothing Then Return
            Using dlg As New SaveFileDialog() With {.Filter = "Excel 97-2003 (*.xls)|*.xls", .FileName = SaveFileName & ".xls"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then mDocument.Save(dlg.FileName)
            End Using
        End Sub

        Private Class PagePanel
            Inherits Panel
            Public Zoom As Single = 1
            Public Sub New()
                DoubleBuffered = True
            End Sub
        End Class
    End Class

    ''' <summary>ViewerControl.Printer: the printer, tray and number of copies used by the print button.</summary>
    Public Class ViewerPrinter
        Friend PrinterName As String = ""
        Public Property PaperSource As PaperSource
        Public Property Copies As Integer = 1
    End Class

End Namespace
