' Shows a VBReport8 report in a viewer control, with the printer, paper source, copy count and
' save file name supplied by the caller through properties. Order matters: PrinterInfo,
' PaperSourceInfo and CopiesInfo are read when ReportDocument is assigned, because that setter
' applies them to the viewer before attaching the document, and SaveFileNMInfo is read only at
' Load. Closing the form clears the viewer. Resizing scales every top-level control and its font
' by the change in client size.
Imports System.Drawing.Printing
Imports AdvanceSoftware.VBReport8

Public Class frmPrintViewer

#Region "メンバ"
    Private mstrPrintDocumentName As String

    Private originalSize As Size                '画面サイズ
    Private strPrinterName As String = String.Empty
    ''' <summary>
    ''' Index into the chosen printer's paper source list; 0 means the first source the printer
    ''' reports.
    ''' </summary>
    Private intPaperSources As Integer = 0
    ''' <summary>
    ''' One copy is applied unless CopiesInfo is set before ReportDocument is assigned.
    ''' </summary>
    Private intCopies As Integer = 1
#End Region

    Private strSaveFileNM As String = "Aldevo"

#Region "プロパティ"
    Public Property PrinterInfo() As String
        Get
            Return strPrinterName
        End Get
        Set(ByVal value As String)
            strPrinterName = value
        End Set
    End Property
    Public Property PaperSourceInfo() As Integer
        Get
            Return intPaperSources
        End Get
        Set(ByVal value As Integer)
            intPaperSources = value
        End Set
    End Property
    Public Property CopiesInfo() As Integer
        Get
            Return intCopies
        End Get
        Set(ByVal value As Integer)
            intCopies = value
        End Set
    End Property

    '出力する帳票
    Public WriteOnly Property ReportDocument() As Document
        Set(ByVal value As Document)
            Try
                If value IsNot Nothing Then
                    ' Keeps only the part after the last backslash, e.g. "C:\rep\list.xls" gives
                    ' "list.xls", which becomes the print job name.
                    Dim aryName() As String = Split(value.FileName, "\")

                    ' The last element is the file name part; a name without any backslash yields
                    ' itself.
                    If aryName.Count > 0 Then
                        mstrPrintDocumentName = aryName(aryName.Count - 1)
                    Else
                        mstrPrintDocumentName = aryName(0)
                    End If

                    ' Printer settings are applied before the document is attached, using whatever
                    ' printer, source and copy values have been set up to this point.
                    set_PrinterSetting()

                    ViewerControlReport.Document = value
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Set
    End Property
    '保存ファイル名
    Public WriteOnly Property SaveFileNMInfo() As String
        Set(ByVal value As String)
            strSaveFileNM = value
        End Set
    End Property
#End Region

    Private Sub frmReportView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Read at Load, so SaveFileNMInfo must be set before the form is shown. Otherwise
            ' "Aldevo" is used.
            ViewerControlReport.SaveFileName = strSaveFileNM
            ViewerControlReport.ShowSaveButton = True
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub frmReportView_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            ViewerControlReport.Clear()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '----------------------------
    'プリンター設定
    '----------------------------
    Private Sub set_PrinterSetting()
        '----------------------------
        'プリンター
        '----------------------------
        ViewerControlReport.PrintDocumentName = mstrPrintDocumentName

        ' A new PrintDocument starts on the system default printer, so the paper source list below
        ' comes from that printer unless a name was given.
        Dim objPrintDocument As New PrintDocument

        If strPrinterName <> String.Empty Then
            ViewerControlReport.SetPrinter(False, strPrinterName)
            objPrintDocument.PrinterSettings.PrinterName = strPrinterName
        End If

        ' The source index is applied only when it is in range, e.g. index 2 with three sources
        ' picks the third, while index 3 leaves the viewer's current source unchanged.
        If objPrintDocument.PrinterSettings.PaperSources.Count > 0 And objPrintDocument.PrinterSettings.PaperSources.Count > intPaperSources Then
            ViewerControlReport.Printer.PaperSource = objPrintDocument.PrinterSettings.PaperSources(intPaperSources)
        End If

        '----------------------------
        '部数
        '----------------------------
        ViewerControlReport.Printer.Copies = intCopies
    End Sub

    Private Sub frmPrintViewer_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' Layout is suspended for the loop and resumed in Finally, so it is restored even if
            ' scaling throws.
            Me.SuspendLayout()

            ' A minimized form has a zero-sized client area, which would scale every control down
            ' to nothing.
            If Me.WindowState <> FormWindowState.Minimized Then
                ' Ratios are relative to the last recorded size, e.g. widening from 800 to 1000
                ' pixels gives 1.25.
                Dim scaleWidth As Single = Me.ClientSize.Width / originalSize.Width
                Dim scaleHeight As Single = Me.ClientSize.Height / originalSize.Height

                Dim scaleValue As New SizeF(scaleWidth, scaleHeight)

                For Each ctl As Control In Me.Controls

                    If TypeOf ctl Is ListBox Then
                        ' Turning off IntegralHeight lets list and combo boxes take the scaled
                        ' height exactly instead of snapping to whole item rows.
                        DirectCast(ctl, ListBox).IntegralHeight = False
                    End If

                    If TypeOf ctl Is ComboBox Then
                        DirectCast(ctl, ComboBox).IntegralHeight = False
                    End If

                    'フォントサイズの設定
                    Dim newFontSize As Single = ctl.Font.Size * scaleValue.Height
                    ctl.Font = New Font(ctl.Font.FontFamily, newFontSize, ctl.Font.Style, ctl.Font.Unit)

                    'サイズの変更
                    ctl.Scale(scaleValue)
                Next

                ' Storing the new size makes the next resize scale from the current layout rather
                ' than the first one.
                originalSize = Me.ClientSize
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Me.ResumeLayout()
        End Try
    End Sub

End Class
