' Fills an Excel report template with one company's licence number and with one block per holder
' returned by clsApplication: furigana, name, birth date, shares held, investment amount,
' proportion, city code, the three parts of the area name, and address. Each page has four holder
' blocks. When a fifth holder comes, the current page is closed and a new page of the same sheet
' is started. The calls run in a fixed order: Report.Start, File, Page.Start, the cell writes,
' Page.End, Report.End. The method returns True and passes back the finished Document only when
' XlsReport1 reports no error. A cancel, a report error or any exception gives False.
Option Strict Off
Option Explicit On

Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlMassage
Imports Aldevo.mdlFormat
Imports AdvanceSoftware.VBReport8
Imports System.IO
Imports GrapeCity.Win.MultiRow
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports System.Drawing

Partial Public Class clsPrintDocment

    '帳票出力サンプル
    Public Function PrintXlsA12(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long, ByVal blnTemp As Boolean) As Boolean

        '補正保証人書面（一時停止の特例申請用） 28.02.09
        'PrintXlsA2を参考に作成

        Dim dtUserInfo As DataTable  'ユーザー情報テーブル

        Dim PrintSheetName As String

        Dim cnDB As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Dim sql As String = String.Empty
        Dim ds As New DataSet
        Dim ds2 As New DataSet
        Dim ds3 As New DataSet
        Dim ds4 As New DataSet

        Try

            'ファイルオープン

            Dim dtCompany As DataView, dtSTOCKHOLDER As DataView, dtCityCD As DataView


            Dim ArrayCodeNo As New ArrayList        '口座番号
            Dim ArrayPrinterName As New ArrayList   '口座番号に対応するプリンタ名


            '印刷部数取得
            Dim intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies)

            '印刷日付取得
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strWorkCD As String = gPrtOption.strWorkCD
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' intCnt is the block slot (1 to 4) on the current page. Each cell name is built from
            ' it, and it picks the fixed anchor rows used for the ovals.
            Dim intCnt As Integer
            Dim i As Integer

            intCnt = 1

            ' Clears the shared proxy-apply flag on gPrtOption each time this form is printed. The
            ' flag is not otherwise read here.
            If gPrtOption.blnProxyApply Then gPrtOption.blnProxyApply = False


            '/////////////// EXCELファイル （出力Excel　テンプレートファイル名）
            'ファイルパス設定
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            ' A user layout replaces the default template path. The layout name is used as given,
            ' with no ".xls" appended, so it must carry its own extension.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' The report must be started and its template file opened before Page.Start can
            ' address "Sheet1".
            XlsReport1.Report.Start()
            XlsReport1.Report.File()

            '/////////////// Sheet情報
            XlsReport1.Page.Start("Sheet1", "1")

            '---------- 背景図の設定 ----------
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' appData is disposed at End Using. The holder loop also calls GetTBDocData and
            ' GetCityCDData, so it must stay inside this block.
            Using appData As New clsApplication
                'テキストボックス設定情報 背景図判別情報取得
                setMargin(appData.GetTBDocData(strFileName))

                '会社情報取得
                dtCompany = appData.GetCompanyData(CInt(lngCompanyCD))

                ' Cancellation is checked only here, before any holder is written. A cancel
                ' returns False without calling Page.End or Report.End.
                If gPrintCancel Then
                    Return (False)
                End If

                '役員、発行済株式総数取得　'印刷処理
                '一時的に全てを出力する場合
                If blnTemp Then
                    ' blnTemp selects which of the two holder queries feeds the loop. Everything
                    ' after this point treats both results the same way.
                    dtSTOCKHOLDER = appData.GetOver5STOCKHOLDERData(CInt(lngCompanyCD))
                Else
                    dtSTOCKHOLDER = appData.GetSTOCKHOLDERData(CInt(lngCompanyCD))
                End If

                Dim strLicenseNumber As String
                Dim intLic1, intLic2 As Integer
                Dim intLicDate As Date
                Dim strZip As String

                ' Each part is padded with zeros to its fixed width. For example, parts "5", "3"
                ' and "123" give "05" + "03" + "000123" = "0503000123". A null part becomes spaces
                ' that already fill the width, so PadLeft adds no zeros and the digit cells get
                ' blanks.
                strLicenseNumber = Nz(dtCompany(0)("LicenseNumber1"), "  ").PadLeft(2, "0") & _
                                   Nz(dtCompany(0)("LicenseNumber2"), "  ").PadLeft(2, "0") & _
                                   Nz(dtCompany(0)("LicenseNumber3"), "      ").PadLeft(6, "0")

                ' Licence type 1 gets no licence digits. For other types, ten zeros are also
                ' treated as no number on the first page.
                If Nz(dtCompany(0)("LicenseType"), 0) <> 1 Then
                    If strLicenseNumber <> "0000000000" Then
                        ' The ten-character string is spread one character per cell, numbered 1 to
                        ' 10.
                        For i = 1 To 10
                            XlsReport1.Cell("**申請時の免許証番号" & i).Value = Mid(strLicenseNumber, i, 1)
                        Next
                    End If
                End If

                '保証人の数分繰り返し
                Dim dtSTOCKHOLDER_Cnt As Integer = dtSTOCKHOLDER.Count

                ' With no holders, the loop body never runs, so a single page is produced with
                ' only the licence digits.
                For i = 0 To dtSTOCKHOLDER_Cnt - 1

                    '4人目以降も
                    If intCnt >= 5 Then
                        '2枚目から
                        '改ページも含め再出力
                        XlsReport1.Page.End()
                        ' A new page starts empty. The margins and licence digits are therefore
                        ' written again before the slot counter is reset to 1.
                        XlsReport1.Page.Start("Sheet1", "1")

                        'テキストボックス設定情報 背景図判別情報取得
                        setMargin(appData.GetTBDocData(strFileName))

                        If Nz(dtCompany(0)("LicenseType"), 0) <> 1 Then
                            For i1 As Integer = 1 To 10
                                XlsReport1.Cell("**申請時の免許証番号" & i1).Value = Mid(strLicenseNumber, i1, 1)
                            Next
                        End If


                        intCnt = 1

                    End If

                    Dim strFuri As String

                    '全角のフリガナを半角に
                    strFuri = StrConv(Nz(dtSTOCKHOLDER(i)("Furigana"), ""), VbStrConv.Narrow)


                    '役員名の設定
                    For i2 As Integer = 1 To strFuri.Length
                        ' Each character goes into its own numbered cell in this holder's slot. A
                        ' string longer than the template's cells refers to cell names beyond the
                        ' last one.
                        XlsReport1.Cell("**役" & intCnt & "_フリガナ" & i2).Value = Mid(strFuri, i2, 1)
                    Next

                    ' The name is written one character per cell, using the same numbering scheme
                    ' as the furigana.
                    For i2 As Integer = 1 To Nz(dtSTOCKHOLDER(i)("Name"), Nothing).Length
                        XlsReport1.Cell("**役" & intCnt & "_氏名" & i2).Value = Mid(dtSTOCKHOLDER(i)("Name"), i2, 1)
                    Next


                    '生年月日
                    For i2 As Integer = 1 To 7
                        ' Only the first seven characters of AdToJc's result are used, one per
                        ' cell. A null birthday is passed as Date.MinValue.
                        XlsReport1.Cell("**役" & intCnt & "_生年月日" & i2).Value = Mid(AdToJc(CDate(Nz(dtSTOCKHOLDER(i)("Birthday"), Date.MinValue)), 4, 0), i2, 1)
                    Next

                    '保有株式数
                    XlsReport1.Cell("**役" & intCnt & "_保有株式数").Value = Int(Nz(dtSTOCKHOLDER(i)("StockPossession"), ""))

                    '出資金額 2019.05.30追加
                    XlsReport1.Cell("**役" & intCnt & "_出資金額").Value = Int(Nz(dtSTOCKHOLDER(i)("InvestmentAmount"), ""))

                    '割合
                    XlsReport1.Cell("**役" & intCnt & "_割合").Value = Nz(dtSTOCKHOLDER(i)("Proportion"), "")

                    '住所(市区町村コード)
                    strZip = mclsCP.CalctCityCD(Nz(dtSTOCKHOLDER(i)("CityCode"), 0), False)

                    '市区町村コード
                    For i2 As Integer = 1 To 6
                        XlsReport1.Cell("**役" & intCnt & "_市区町村コード" & i2).Value = Mid(strZip, i2, 1)
                    Next

                    ' The city-code row supplies the prefecture, city/county/ward and
                    ' ward/town/village names used below.
                    dtCityCD = appData.GetCityCDData(CInt(Nz(dtSTOCKHOLDER(i)("CityCode"), 0)))

                    '2019.05.14 都道府県が空白だった場合ループ
                    Dim strPref As String
                    Dim strPref2 As String
                    Dim strPref3 As String
                    Dim strPref1Right As String
                    Dim strPref1Length As String
                    Dim strPref1 As String
                    Dim strPref2Right As String
                    Dim strPref2Length As String
                    Dim strPref3Right As String
                    Dim strPref3Length As String

                    ' When no row matches, the three area-name cells and their ovals are left
                    ' blank, but the address is still written.
                    If dtCityCD.Count > 0 Then

                        strPref = ""
                        strPref2 = ""
                        strPref3 = ""

                        If Not IsDBNull(dtCityCD(0)("PrefName1")) Then

                            '2019.07.11 市区町村コードが統廃合で変更のある分の住所情報 ※旧17000(金沢市)"石川県金城市"→"石川県金沢市"
                            If dtSTOCKHOLDER(i)("CityCode") = 0 Then
                                strPref1Length = dtCityCD(0)("PrefName1").Length
                                strPref1 = dtCityCD(0)("PrefName1").Substring(0, strPref1Length - 2)

                                XlsReport1.Cell("**役" & intCnt & "_都道府県").Value = strPref1

                            Else
                                '2019.07.11 市区町村コードが統合廃止でない場合
                                strPref1Right = Right(dtCityCD(0)("PrefName1"), 1)
                                strPref1Length = dtCityCD(0)("PrefName1").Length
                                strPref1 = dtCityCD(0)("PrefName1").Substring(0, strPref1Length - 1)

                                XlsReport1.Cell("**役" & intCnt & "_都道府県").Value = strPref1

                                ' Slot n uses anchor row 17 + 12 × (n − 1), so the rows are 17,
                                ' 29, 41 and 53. The oval's left edge steps by 3.5 for each choice
                                ' (0.5, 4, 7.5, 11), with the same 5 × 5 box. A suffix not in the
                                ' list writes the name but draws no oval.
                                Select Case intCnt
                                    Case 1
                                        Select Case strPref1Right
                                            Case "都"
                                                XlsReport1.Cell("R17").Drawing.AddShape(ShapeType.Oval, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R17").Drawing.AddShape(ShapeType.Oval, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R17").Drawing.AddShape(ShapeType.Oval, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R17").Drawing.AddShape(ShapeType.Oval, 11, 1.5, 16, 6.5)
                                        End Select
                                    Case 2
                                        Select Case strPref1Right
                                            Case "都"
                                                XlsReport1.Cell("R29").Drawing.AddShape(ShapeType.Oval, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R29").Drawing.AddShape(ShapeType.Oval, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R29").Drawing.AddShape(ShapeType.Oval, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R29").Drawing.AddShape(ShapeType.Oval, 11, 1.5, 16, 6.5)
                                        End Select
                                    Case 3
                                        Select Case strPref1Right
                                            Case "都"
                                                XlsReport1.Cell("R41").Drawing.AddShape(ShapeType.Oval, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R41").Drawing.AddShape(ShapeType.Oval, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R41").Drawing.AddShape(ShapeType.Oval, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R41").Drawing.AddShape(ShapeType.Oval, 11, 1.5, 16, 6.5)
                                        End Select
                                    Case 4
                                        Select Case strPref1Right
                                            Case "都"
                                                XlsReport1.Cell("R53").Drawing.AddShape(ShapeType.Oval, 0.5, 1.5, 5.5, 6.5)
                                            Case "道"
                                                XlsReport1.Cell("R53").Drawing.AddShape(ShapeType.Oval, 4, 1.5, 9, 6.5)
                                            Case "府"
                                                XlsReport1.Cell("R53").Drawing.AddShape(ShapeType.Oval, 7.5, 1.5, 12.5, 6.5)
                                            Case "県"
                                                XlsReport1.Cell("R53").Drawing.AddShape(ShapeType.Oval, 11, 1.5, 16, 6.5)
                                        End Select
                                End Select
                            End If

                        End If

                        ' Unlike PrefName1, an empty string is skipped here as well as a null. The
                        ' suffix 市, 郡 or 区 is split off the same way and circled in column Y.
                        If Not Nz(dtCityCD(0)("PrefName2"), "") = "" Then

                            strPref2Right = Right(dtCityCD(0)("PrefName2"), 1)
                            strPref2Length = dtCityCD(0)("PrefName2").Length
                            strPref2 = dtCityCD(0)("PrefName2").Substring(0, strPref2Length - 1)

                            XlsReport1.Cell("**役" & intCnt & "_市郡区").Value = strPref2

                            ' The rows per slot are the same as for the prefecture (17, 29, 41,
                            ' 53). The left edges here are 5.5, 9 and 12.5, again 3.5 apart.
                            Select Case intCnt
                                Case 1
                                    Select Case strPref2Right
                                        Case "市"
                                            XlsReport1.Cell("Y17").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y17").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y17").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 2
                                    Select Case strPref2Right
                                        Case "市"
                                            XlsReport1.Cell("Y29").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y29").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y29").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 3
                                    Select Case strPref2Right
                                        Case "市"
                                            XlsReport1.Cell("Y41").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y41").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y41").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 4
                                    Select Case strPref2Right
                                        Case "市"
                                            XlsReport1.Cell("Y53").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Y53").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Y53").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                            End Select

                        End If

                        ' The third name part is handled like the second: the suffix 区, 町 or 村 is
                        ' split off and circled in column AG, at the same slot rows and offsets.
                        If Not Nz(dtCityCD(0)("PrefName3"), "") = "" Then

                            strPref3Right = Right(dtCityCD(0)("PrefName3"), 1)
                            strPref3Length = dtCityCD(0)("PrefName3").Length
                            strPref3 = dtCityCD(0)("PrefName3").Substring(0, strPref3Length - 1)

                            XlsReport1.Cell("**役" & intCnt & "_区町村").Value = strPref3

                            Select Case intCnt
                                Case 1
                                    Select Case strPref3Right
                                        Case "区"
                                            XlsReport1.Cell("AG17").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG17").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG17").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 2
                                    Select Case strPref3Right
                                        Case "区"
                                            XlsReport1.Cell("AG29").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG29").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG29").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 3
                                    Select Case strPref3Right
                                        Case "区"
                                            XlsReport1.Cell("AG41").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG41").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG41").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                                Case 4
                                    Select Case strPref3Right
                                        Case "区"
                                            XlsReport1.Cell("AG53").Drawing.AddShape(ShapeType.Oval, 5.5, 1.5, 10.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AG53").Drawing.AddShape(ShapeType.Oval, 9, 1.5, 14, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AG53").Drawing.AddShape(ShapeType.Oval, 12.5, 1.5, 17.5, 6.5)
                                    End Select
                            End Select
                        End If
                    End If

                    ' The loop count comes from the unconverted address. Widening can merge a
                    ' half-width kana with its voiced mark, making the wide string shorter. Mid
                    ' then returns "" for the extra trailing cells.
                    For i2 As Integer = 1 To Nz(dtSTOCKHOLDER(i)("Address"), "").Length
                        XlsReport1.Cell("**役" & intCnt & "_住所" & i2).Value = Mid(StrConv(Nz(dtSTOCKHOLDER(i)("Address"), ""), VbStrConv.Wide), i2, 1)
                    Next

                    ' Moving to the next slot comes after all writes, so the page-break test at
                    ' the top of the loop sees the count of blocks already filled.
                    intCnt = intCnt + 1

                Next

            End Using

            ' This closes the last page, including a page that holds fewer than four holders.
            ' Report.End then finishes the document so ErrorNo can be checked.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' objDocument is set only on success. On failure the caller's reference is left as it
            ' was.
            If XlsReport1.ErrorNo = ErrorNo.NoError Then

                objDocument = XlsReport1.Document
                Return (True)

            Else

                Return (False)

            End If


        Catch ex As Exception
            ' The stack trace, not the message, is passed to the shared error handler. The method
            ' still returns False afterwards.
            gErrMsg("clsPrintDocment - PrintXlsA12", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return (False)

        Finally

        End Try
    End Function

End Class
