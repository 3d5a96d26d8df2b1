' Stand-in for AdvanceSoftware VBReport8's CellReport (not to be had here): fills an Excel .xls
' template through NPOI. Report.Start/File/End open the template and hand the pages on as a
' Document; each Page.Start copies the named template sheet; Cell("**name"[, dx, dy]) finds the
' cell whose text is "**name" (Cell("C15") and Cell("A1:B2") take addresses) and writes values,
' borders (Attr) and shapes (Drawing). ErrorNo turns non-zero when the template, the sheet or a
' cell name is missing. Only the members that 003_Aldevo calls are here.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel
Imports NPOI.SS.Util

<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Tests")>

Namespace AdvanceSoftware.VBReport8

    Public Class CellReport
        Inherits Component

        Friend Const ERR_FILE As Integer = 1    ' template missing or not an .xls
        Friend Const ERR_SHEET As Integer = 2   ' no sheet of that name in the template
        Friend Const ERR_CELL As Integer = 3    ' no marker cell or address of that name

        Friend Book As HSSFWorkbook
        Friend Pages As New List(Of ReportPage)
        Friend CurrentPage As ReportPage
        Friend Drawing As New CellDrawing(Me)
        Private mError As Integer
        Private mDocument As Document
        Private mStyles As New Dictionary(Of String, ICellStyle)

        Public Sub New()
            Report = New ReportControl(Me)
            Page = New PageControl(Me)
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        ''' <summary>Path of the .xls template.</summary>
        Public Property FileName As String
        Public Property TemporaryPath As String
        ''' <summary>Unit of drawing coordinates and Pos().RowHeight.</summary>
        Public Property ScaleMode As ScaleMode = VBReport8.ScaleMode.Millimeter
        Public ReadOnly Property Report As ReportControl
        Public ReadOnly Property Page As PageControl

        Public ReadOnly Property ErrorNo As ErrorNo
            Get
                Return CType(mError, ErrorNo)
            End Get
        End Property

        ''' <summary>The filled pages, set by Report.End.</summary>
        Public ReadOnly Property Document As Document
            Get
                Return mDocument
            End Get
        End Property

        ''' <summary>"" gives the drawing defaults; "**name" a marker cell (every cell carrying it);
        ''' otherwise an address such as "C15" or "A1:B2". dx/dy shift by columns/rows.</summary>
        Public Function Cell(name As String, Optional dx As Integer = 0, Optional dy As Integer = 0) As CellObject
            Dim targets As New List(Of CellRangeAddress)
            If name <> "" AndAlso CurrentPage IsNot Nothing Then
                If CurrentPage.Markers.ContainsKey(name) Then
                    For Each p As CellReference In CurrentPage.Markers(name)
                        targets.Add(New CellRangeAddress(p.Row + dy, p.Row + dy, p.Col + dx, p.Col + dx))
                    Next
                ElseIf Regex.IsMatch(name, "^\$?[A-Za-z]{1,3}\$?\d+(:\$?[A-Za-z]{1,3}\$?\d+)?$") Then
                    Dim r As CellRangeAddress = CellRangeAddress.ValueOf(name)
                    targets.Add(New CellRangeAddress(r.FirstRow + dy, r.LastRow + dy, r.FirstColumn + dx, r.LastColumn + dx))
                Else
                    SetError(ERR_CELL)
                End If
            End If
            Return New CellObject(Me, targets)
        End Function

        ''' <summary>Column (X) and row (Y) of the index-th cell carrying the marker.</summary>
        Public Function GetVarNamePos(name As String, index As Integer) As PointF
            If CurrentPage IsNot Nothing AndAlso CurrentPage.Markers.ContainsKey(name) AndAlso index < CurrentPage.Markers(name).Count Then
                Dim p As CellReference = CurrentPage.Markers(name)(index)
                Return New PointF(p.Col, p.Row)
            End If
            SetError(ERR_CELL)
            Return New PointF(-1, -1)
        End Function

        Public Function Pos(col As Integer, row As Integer) As CellPos
            Dim points As Double = 0
            If CurrentPage IsNot Nothing AndAlso row >= 0 Then points = RowPoints(CurrentPage.Sheet, row)
            Return New CellPos(FromPoints(points))
        End Function

        Friend Sub SetError(no As Integer)
            If mError = 0 Then mError = no
        End Sub

        Friend Function ToPoints(v As Double) As Double
            Select Case ScaleMode
                Case VBReport8.ScaleMode.Point : Return v
                Case VBReport8.ScaleMode.Centimeter : Return v * 720 / 25.4
                Case Else : Return v * 72 / 25.4
            End Select
        End Function

        Friend Function FromPoints(v As Double) As Double
            Return v / ToPoints(1)
        End Function

        Friend Shared Function RowPoints(sheet As ISheet, row As Integer) As Double
            Dim r As IRow = sheet.GetRow(row)
            If r Is Nothing Then Return sheet.DefaultRowHeightInPoints
            If r.ZeroHeight Then Return 0
            Return r.HeightInPoints
        End Function

        Friend Function GetCell(row As Integer, col As Integer) As ICell
            Dim sheet As ISheet = CurrentPage.Sheet
            Dim r As IRow = If(sheet.GetRow(row), sheet.CreateRow(row))
            Return If(r.GetCell(col), r.CreateCell(col))
        End Function

        ''' <summary>Sets one border of a cell, sharing the new style among cells that had the same one.</summary>
        Friend Sub SetBorder(row As Integer, col As Integer, side As Char, line As BorderStyle, color As xlColor)
            If row < 0 OrElse col < 0 Then Return
            Dim c As ICell = GetCell(row, col)
            Dim npoiLine As NPOI.SS.UserModel.BorderStyle = NPOI.SS.UserModel.BorderStyle.Thin
            If line > 0 AndAlso line <= 13 Then npoiLine = CType(CInt(line), NPOI.SS.UserModel.BorderStyle)
            Dim index As Short = If(color > 7 AndAlso color < 64, CShort(color), NPOI.HSSF.Util.HSSFColor.Black.Index)
            Dim key As String = c.CellStyle.Index & side & CInt(npoiLine) & "," & index
            If Not mStyles.ContainsKey(key) Then
                Dim s As ICellStyle = Book.CreateCellStyle()
                s.CloneStyleFrom(c.CellStyle)
                Select Case side
                    Case "T"c : s.BorderTop = npoiLine : s.TopBorderColor = index
                    Case "B"c : s.BorderBottom = npoiLine : s.BottomBorderColor = index
                    Case "L"c : s.BorderLeft = npoiLine : s.LeftBorderColor = index
                    Case Else : s.BorderRight = npoiLine : s.RightBorderColor = index
                End Select
                mStyles(key) = s
            End If
            c.CellStyle = mStyles(key)
        End Sub

        ' Report.Start: forget the last report.
        Friend Sub StartReport()
            mError = 0
            mDocument = Nothing
            Book = Nothing
            Pages = New List(Of ReportPage)
            CurrentPage = Nothing
            Drawing = New CellDrawing(Me)
            mStyles.Clear()
        End Sub

        ' Report.File: open the template named by FileName.
        Friend Sub OpenTemplate()
            If String.IsNullOrEmpty(FileName) OrElse Not IO.File.Exists(FileName) Then
                SetError(ERR_FILE)
                Return
            End If
            Using fs As New FileStream(FileName, FileMode.Open, FileAccess.Read)
                Book = New HSSFWorkbook(fs)
            End Using
        End Sub

        ' Page.Start: a fresh copy of the template sheet becomes the current page.
        Friend Sub StartPage(sheetName As String)
            CurrentPage = Nothing
            If Book Is Nothing Then
                SetError(ERR_FILE)
                Return
            End If
            Dim index As Integer = Book.GetSheetIndex(sheetName)
            If index < 0 Then
                SetError(ERR_SHEET)
                Return
            End If
            Dim page As New ReportPage
            page.Sheet = Book.CloneSheet(index)
            ' The template's print area, if it has one; otherwise the cells used once the page is filled (Report.End).
            Dim area As String = Book.GetPrintArea(index)
            If Not String.IsNullOrEmpty(area) Then page.Area = CellRangeAddress.ValueOf(area.Split(","c)(0).Split("!"c).Last().Replace("$", ""))
            For Each row As IRow In page.Sheet
                For Each c As ICell In row
                    If c.CellType = CellType.String AndAlso c.StringCellValue.StartsWith("**") Then
                        Dim name As String = c.StringCellValue.Trim()
                        If Not page.Markers.ContainsKey(name) Then page.Markers(name) = New List(Of CellReference)
                        page.Markers(name).Add(New CellReference(c.RowIndex, c.ColumnIndex))
                    End If
                Next
            Next
            Pages.Add(page)
            CurrentPage = page
        End Sub

        ' Page.End: markers that got no value print blank.
        Friend Sub EndPage()
            If CurrentPage Is Nothing Then Return
            For Each kv As KeyValuePair(Of String, List(Of CellReference)) In CurrentPage.Markers
                For Each p As CellReference In kv.Value
                    Dim c As ICell = CurrentPage.Sheet.GetRow(p.Row).GetCell(p.Col)
                    If c.CellType = CellType.String AndAlso c.StringCellValue.Trim() = kv.Key Then c.SetCellValue("")
                Next
            Next
        End Sub

        ' Report.End: drop the template sheets and hand the pages on as the Document.
        Friend Sub EndReport()
            If Book Is Nothing Then Return
            For i As Integer = Book.NumberOfSheets - 1 To 0 Step -1
                Dim s As ISheet = Book.GetSheetAt(i)
                If Not Pages.Exists(Function(p) p.Sheet Is s) Then Book.RemoveSheetAt(i)
            Next
            For Each p As ReportPage In Pages
                If p.Area Is Nothing Then
                    Dim lastCol As Integer = 0
                    For Each row As IRow In p.Sheet
                        lastCol = Math.Max(lastCol, row.LastCellNum - 1)
                    Next
                    p.Area = New CellRangeAddress(0, Math.Max(p.Sheet.LastRowNum, 0), 0, lastCol)
                End If
                Book.SetPrintArea(Book.GetSheetIndex(p.Sheet), p.Area.FormatAsString())
            Next
            mDocument = New Document(FileName, Book, Pages)
        End Sub
    End Class

    ''' <summary>XlsReport1.Report: Start, File, End.</summary>
    Public Class ReportControl
        Private ReadOnly mOwner As CellReport
        Friend Sub New(owner As CellReport)
            mOwner = owner
        End Sub
        Public Sub Start()
            mOwner.StartReport()
        End Sub
        Public Sub File()
            mOwner.OpenTemplate()
        End Sub
        Public Sub [End]()
            mOwner.EndReport()
        End Sub
    End Class

    ''' <summary>XlsReport1.Page: Start(sheet, pages), End, Attr.Margin.</summary>
    Public Class PageControl
        Private ReadOnly mOwner As CellReport
        Friend Sub New(owner As CellReport)
            mOwner = owner
            Attr = New PageAttr(owner)
        End Sub
        Public ReadOnly Property Attr As PageAttr
        ''' <summary>The whole sheet makes the page, whatever page range is named.</summary>
        Public Sub Start(sheetName As String, pageRange As String)
            mOwner.StartPage(sheetName)
        End Sub
        Public Sub [End]()
            mOwner.EndPage()
        End Sub
    End Class

    Public Class PageAttr
        Private ReadOnly mOwner As CellReport
        Friend Sub New(owner As CellReport)
            mOwner = owner
        End Sub
        ''' <summary>Page margins of the current page, in millimetres.</summary>
        Public Sub Margin(left As Double, right As Double, top As Double, bottom As Double, header As Double, footer As Double)
            If mOwner.CurrentPage Is Nothing Then Return
            Dim s As ISheet = mOwner.CurrentPage.Sheet
            s.SetMargin(MarginType.LeftMargin, left / 25.4)
            s.SetMargin(MarginType.RightMargin, right / 25.4)
            s.SetMargin(MarginType.TopMargin, top / 25.4)
            s.SetMargin(MarginType.BottomMargin, bottom / 25.4)
            s.SetMargin(MarginType.HeaderMargin, header / 25.4)
            s.SetMargin(MarginType.FooterMargin, footer / 25.4)
        End Sub
    End Class

    ''' <summary>What Cell(...) names: its cells on the current page.</summary>
    Public Class CellObject
        Friend ReadOnly Owner As CellReport
        Friend ReadOnly Targets As List(Of CellRangeAddress)
        Friend Sub New(owner As CellReport, targets As List(Of CellRangeAddress))
            Me.Owner = owner
            Me.Targets = targets
            Attr = New CellAttr(Me)
        End Sub

        Public ReadOnly Property Attr As CellAttr
        Public ReadOnly Property Drawing As CellDrawing
            Get
                Owner.Drawing.Targets = Targets
                Return Owner.Drawing
            End Get
        End Property

        ''' <summary>Writes into the first cell of each target: numbers and dates as such, the rest as text.</summary>
        Public WriteOnly Property Value As Object
            Set(value As Object)
                For Each t As CellRangeAddress In Targets
                    If t.FirstRow < 0 OrElse t.FirstColumn < 0 Then
                        Owner.SetError(CellReport.ERR_CELL)
                        Continue For
                    End If
                    Dim c As ICell = Owner.GetCell(t.FirstRow, t.FirstColumn)
                    If value Is Nothing OrElse IsDBNull(value) Then
                        c.SetCellValue("")
                    ElseIf TypeOf value Is Date Then
                        c.SetCellValue(CDate(value))
                    ElseIf TypeOf value Is Boolean Then
                        c.SetCellValue(CBool(value))
                    ElseIf TypeOf value Is String OrElse Not IsNumeric(value) Then
                        c.SetCellValue(value.ToString())
                    Else
                        c.SetCellValue(CDbl(value))
                    End If
                Next
            End Set
        End Property
    End Class

    ''' <summary>Cell(range).Attr: borders on the edges of the range.</summary>
    Public Class CellAttr
        Private ReadOnly mCell As CellObject
        Friend Sub New(cell As CellObject)
            mCell = cell
        End Sub

        Public Sub LineTop(line As BorderStyle, color As xlColor)
            Edge("T"c, line, color)
        End Sub

        Public Sub LineLeft(line As BorderStyle, color As xlColor)
            Edge("L"c, line, color)
        End Sub

        Public Sub LineRight(line As BorderStyle, color As xlColor)
            Edge("R"c, line, color)
        End Sub

        ''' <summary>The outline of the range.</summary>
        Public Sub Box(type As BoxType, line As BorderStyle, color As xlColor)
            For Each side As Char In "TBLR"
                Edge(side, line, color)
            Next
        End Sub

        ''' <summary>Sets the border on one side (T, B, L or R) of each cell along that edge of the range.</summary>
        Private Sub Edge(side As Char, line As BorderStyle, color As xlColor)
            Dim across As Boolean = side = "T"c OrElse side = "B"c
            For Each t As CellRangeAddress In mCell.Targets
                For i As Integer = If(across, t.FirstColumn, t.FirstRow) To If(across, t.LastColumn, t.LastRow)
                    Select Case side
                        Case "T"c : mCell.Owner.SetBorder(t.FirstRow, i, side, line, color)
                        Case "B"c : mCell.Owner.SetBorder(t.LastRow, i, side, line, color)
                        Case "L"c : mCell.Owner.SetBorder(i, t.FirstColumn, side, line, color)
                        Case Else : mCell.Owner.SetBorder(i, t.LastColumn, side, line, color)
                    End Select
                Next
            Next
        End Sub
    End Class

    ''' <summary>Cell(...).Drawing: the drawing style, one for the whole report (Cell("") sets it), and
    ''' shapes placed from the top-left corner of the cell named last, in the ScaleMode unit.</summary>
    Public Class CellDrawing
        ''' <summary>Line width in points.</summary>
        Public LineWeight As Double = 0.75
        Public LineColor As Color = Color.Black
        Public FillColor As Color = Color.Transparent
        Public ShapeNoFill As Boolean
        Friend Targets As New List(Of CellRangeAddress)
        Private ReadOnly mOwner As CellReport

        Friend Sub New(owner As CellReport)
            mOwner = owner
        End Sub

        Public WriteOnly Property LineColor2 As xlColor
            Set(value As xlColor)
                Dim c As NPOI.HSSF.Util.HSSFColor = Nothing
                Dim rgb() As Byte = If(NPOI.HSSF.Util.HSSFColor.GetIndexHash().TryGetValue(CInt(value), c), c.GetTriplet(), New Byte() {0, 0, 0})
                LineColor = Color.FromArgb(rgb(0), rgb(1), rgb(2))
            End Set
        End Property

        Public Sub AddLine(type As ShapeType, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            AddShape(type, x1, y1, x2, y2)
        End Sub

        Public Sub AddShape(type As ShapeType, x1 As Double, y1 As Double, x2 As Double, y2 As Double)
            If mOwner.CurrentPage Is Nothing Then Return
            For Each t As CellRangeAddress In Targets
                mOwner.CurrentPage.Shapes.Add(New ShapeRecord With {
                    .Type = type, .Row = t.FirstRow, .Col = t.FirstColumn,
                    .X1 = mOwner.ToPoints(x1), .Y1 = mOwner.ToPoints(y1), .X2 = mOwner.ToPoints(x2), .Y2 = mOwner.ToPoints(y2),
                    .LineWeight = LineWeight, .LineColor = LineColor, .FillColor = If(ShapeNoFill, Color.Transparent, FillColor)})
            Next
        End Sub
    End Class

    ''' <summary>Pos(col, row): RowHeight in the ScaleMode unit.</summary>
    Public Class CellPos
        Friend Sub New(height As Double)
            RowHeight = height
        End Sub
        Public ReadOnly Property RowHeight As Double
    End Class

    ''' <summary>A shape or line, in points from the top-left corner of its cell.</summary>
    Friend Class ShapeRecord
        Public Type As ShapeType
        Public Row, Col As Integer
        Public X1, Y1, X2, Y2 As Double
        Public LineWeight As Double
        Public LineColor, FillColor As Color
    End Class

    ''' <summary>One filled page: the copied sheet, its print area, its markers and its shapes.</summary>
    Friend Class ReportPage
        Public Sheet As ISheet
        Public Area As CellRangeAddress
        Public Markers As New Dictionary(Of String, List(Of CellReference))
        Public Shapes As New List(Of ShapeRecord)
    End Class

End Namespace
