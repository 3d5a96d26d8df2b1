' Fills a one-sheet Excel report template with one apology record, looked up by ID, and passes the
' finished document back through objDocument. PrintXlsE01 picks the template, starts the report,
' applies margins, reads the record and writes the submission date in Japanese era form. It then
' chooses the addressee cells and drawn lines from the Licensee text and writes the body fields.
' The report must be started before cells are written and ended before ErrorNo is checked. Any
' exception is passed to gErrMsg and the function returns False.
Option Strict Off
Option Explicit On

Imports System.IO
Imports AdvanceSoftware.VBReport8
Imports GrapeCity.Win.MultiRow
Imports System.Globalization
Partial Public Class clsPrintDocment

    '------------------------------------------------------------------------------------------------------------------------
    '　機能：始末書
    '引数　：objDocument-帳票出力情報
    '　　　　lngCompanyCD-会社コード
    '　　　　strFileName-ファイル名
    '　　　　lngID-対象ID
    '戻値　：True-成功、False－失敗
    '------------------------------------------------------------------------------------------------------------------------
    Public Function PrintXlsE01(ByRef objDocument As Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean
        Try
            Dim dv As DataView

            Dim p_lngApplyNo As ArrayList = New ArrayList
            Dim p_strApplicantCD As ArrayList = New ArrayList
            Dim p_intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies)
            Dim p_dateAddDate As Date = gPrtOption.dateAddDate
            Dim p_strWorkCD As String = gPrtOption.strWorkCD
            Dim p_blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim p_blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim p_lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim p_blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim p_lngUserInfoID As Long = gPrtOption.lngUserInfoID


            ' The template is normally the shared form folder plus the given name with ".xls"
            ' added.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls" 'テンプレートExcel名設定

            ' A user layout name replaces the whole path and is used as it stands, with no
            ' extension added.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Start, File and Page.Start must run in this order before any Cell call can write to
            ' the sheet.
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")
            'セル位置調整値(単位：mm)設定
            Using clsA As New clsApplication
                ' Cell offsets come from the document settings stored under the same name as the
                ' template.
                setMargin(clsA.GetTBDocData(strFileName))
            End Using

            Using clsA As New clsApplication


                ' Only row 0 of this view is read from here on, so an empty result throws, is
                ' caught below, and the function returns False.
                dv = clsA.GetApologyData(CInt(lngID))

                ' A cancel request seen after the fetch returns False before any cell is filled.
                If gPrintCancel Then
                    Return False
                End If
                If Not IsDBNull(dv(0)("Date")) Then
                    ' CDate(Nothing) is Date.MinValue, so a stored minimum date also leaves the
                    ' date cells blank.
                    If CDate(Nz(dv(0)("Date"), "")) <> CDate(Nothing) Then

                        Dim systemDate = CDate(Nz(dv(0)("Date"), ""))
                        Dim ReceiptDay As String = String.Empty
                        ' With the Japanese calendar, "gg" gives the era name and "yy" the year
                        ' within the era. For example, 2020-04-01 gives the era 令和, year 2, month
                        ' 4 and day 1. CInt turns "02" into 2.
                        Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                        ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                        XlsReport1.Cell("**提出日_元号").Value = systemDate.ToString("gg", ci)
                        XlsReport1.Cell("**提出日_年").Value = CInt(systemDate.ToString("yy", ci))
                        XlsReport1.Cell("**提出日_月").Value = CInt(systemDate.ToString("MM", ci))
                        XlsReport1.Cell("**提出日_日").Value = CInt(systemDate.ToString("dd", ci))
                    End If
                End If


                Dim Break As Boolean = False
                If Not Break Then
                    Dim LicenseeBranch As String = String.Empty
                    LicenseeBranch = mclsCP.gvarNullToEmpty(dv(0)("Licensee"))
                    ' Only the last character of Licensee selects the branch below.
                    LicenseeBranch = Strings.Right(LicenseeBranch, 1)

                    ' The exact-name test must come first, because this name also ends in 局 and
                    ' would otherwise fall into the 局 branch.
                    If mclsCP.gvarNullToEmpty(dv(0)("Licensee")) = "北海道開発局" Then
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                        ' Each pair of AddLine calls draws two parallel bold horizontal lines at
                        ' offsets 2.5 and 3.5 within the named cell.
                        XlsReport1.Cell("E8").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 2.5, 27, 2.5)
                        XlsReport1.Cell("E8").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 3.5, 27, 3.5)
                        XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 2.5, 15, 2.5)
                        XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 3.5, 15, 3.5)
                    ElseIf LicenseeBranch = "長" Then
                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv(0)("Licensee"))
                        XlsReport1.Cell("E9").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 2.5, 27, 2.5)
                        XlsReport1.Cell("E9").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 3.5, 27, 3.5)
                        XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 2.5, 15, 2.5)
                        XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 3.5, 15, 3.5)
                    ElseIf LicenseeBranch = "局" Then
                        XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dv(0)("Licensee")) & "長"
                        XlsReport1.Cell("E9").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 2.5, 27, 2.5)
                        XlsReport1.Cell("E9").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 3.5, 27, 3.5)
                        XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 2.5, 15, 2.5)
                        XlsReport1.Cell("H10").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 3.5, 15, 3.5)
                    Else
                        XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dv(0)("Licensee"))
                        XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"

                        XlsReport1.Cell("E8").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 2.5, 27, 2.5)
                        XlsReport1.Cell("E8").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 2, 3.5, 27, 3.5)
                        XlsReport1.Cell("E9").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 2.5, 30, 2.5)
                        XlsReport1.Cell("E9").Drawing.AddLine(ShapeType.ST_BOLD_LINE_CONTINUOUS, 0, 3.5, 30, 3.5)
                    End If
                End If

            End Using

            ' These fields are written after the Using block has ended, still from the row held in
            ' dv. Nz turns nulls into empty text.
            XlsReport1.Cell("**内容").Value = Nz(dv(0)("Sentence"), "")
            XlsReport1.Cell("**所在地").Value = Nz(dv(0)("Address"), "")
            XlsReport1.Cell("**商号又は名称").Value = Nz(dv(0)("TRN"), "")
            XlsReport1.Cell("**役職").Value = Nz(dv(0)("DaihyouExecutive"), "")
            XlsReport1.Cell("**代表氏名").Value = Nz(dv(0)("Name"), "")

            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' objDocument is set only when the report reports Success; on failure the caller's
            ' reference is left as it was.
            If XlsReport1.ErrorNo = ErrorNo.Success Then
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Call gErrMsg("clsPrintDocment - PrintXlsE01", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        Finally
        End Try
    End Function

End Class
