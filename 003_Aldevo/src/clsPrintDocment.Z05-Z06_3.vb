' Fills Excel-template forms through XlsReport1 and hands the finished VBReport8 document back
' through objDocument, returning True only when the report ends with ErrorNo 0. Every print method
' follows the same order: read the shared gPrtOption settings, choose the template path, start the
' report, file and first page, write cells and drawings, then end the page and the report before
' checking the error number. PrintXlsZ05 fills a single page from license-holder, company,
' loan-offer, office and applicant records fetched through one clsApplication instance.
' PrintXlsZ06_1, PrintXlsZ06_2 and PrintXlsZ06_3 run the same steps as each other, emitting one
' page per row of dtOfficeTitle that marks head or branch office and prints the office name. Any
' exception is passed to gErrMsg and makes the result False.
Imports System.IO
Imports System.Data.OleDb
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.Font
Imports AdvanceSoftware.VBReport8.Shared

Partial Public Class clsPrintDocment

#Region "Z05  許可申請書Ｚ９－５"
    ''' <summary>
    ''' 許可申請書Ｚ９－５
    ''' </summary>
    ''' <remarks>2023/011/27</remarks>
    Public Function PrintXlsZ05(ByRef objDocument As AdvanceSoftware.VBReport8.Document, ByVal lngCompanyCD As Long, ByVal strFileName As String, lngID As Long) As Boolean
        Dim cnDB As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Try
            Dim dvLicenseHolderData As DataView
            Dim dvCompanyData As DataView
            Dim dvApplicantOfficeData As DataView
            Dim dvApplicantRepData As DataView
            Dim dvCentralOfficeData As DataView
            Dim dvApplicantday As DataView
            Dim dvNoLoanOffer As DataView
            Dim alParamSyoriGyoCommand As New ArrayList
            Dim alParamSyoriGyoUpdate As New ArrayList

            ' The print options are copied from the shared gPrtOption when the call starts, so
            ' they reflect whatever the caller set before printing began.
            Dim intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies) '印刷部数
            Dim dateAddDate As Date = gPrtOption.dateAddDate    '登録日
            Dim strWorkCD As String = gPrtOption.strWorkCD      '処理者
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant   '申請者印刷
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm   '都道府県帳票適用
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD        '都道府県コード
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent   '手続案内者
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID     'ユーザーID

            Dim TrnText As String = String.Empty
            Dim TrnTextKana As String = String.Empty
            Dim tmpStr As String = String.Empty

            ' The proxy-apply flag in the shared gPrtOption is cleared on every call, so any later
            ' reader of gPrtOption sees False after this method has run, whatever the caller had
            ' set.
            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            'printFileに保管されているからファイルを開く
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '2009.03.02 都道府県別帳票対応 START
            If gPrtOption.strUserLayoutName <> String.Empty Then
                '都道府県別帳票の場合、パスが異なる友 2009.03.02
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '2009.03.02 都道府県別帳票対応 END

            '改ページマクロの指定をする
            XlsReport1.Report.Start()
            '印刷するファイル
            XlsReport1.Report.File()
            'ページ開始
            XlsReport1.Page.Start("Sheet1", "1")
            '2009.02.10 図形の設定
            ''****図形の設定****
            XlsReport1.Cell("").Drawing.FillColor = System.Drawing.Color.Transparent    '透過
            XlsReport1.Cell("").Drawing.LineWeight = 1.5    '線の太さ


            ' One clsApplication serves every lookup for this page and is disposed when the Using
            ' block ends, including when Exit Try or an exception leaves the block early.
            Using cm As New clsApplication()
                '余白設定
                Call setMargin(cm.GetTBDocData(strFileName))

                ' A ja-JP culture with the Japanese calendar makes "gg" produce the era name and
                ' "yy" the two-digit year within that era instead of the Gregorian year.
                Dim Jpcultureinfo As New System.Globalization.CultureInfo("ja-JP", True)
                ' The date cells below are filled only when dateAddDate differs from Nothing,
                ' which for a Date means Date.MinValue; otherwise those cells are left untouched.
                Jpcultureinfo.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                '提出日
                If dateAddDate <> Nothing Then
                    '2020/02/18 API出力対応 規定値で登録されるように修正 Start
                    XlsReport1.Cell("**提出日_元号").Value = gPrtOption.dateAddDate.ToString("gg", Jpcultureinfo)
                    ' CInt drops the leading zero of the era year, so an era year formatted as
                    ' "05" is written as the number 5.
                    XlsReport1.Cell("**提出日_年").Value = CInt(gPrtOption.dateAddDate.ToString("yy", Jpcultureinfo))
                    '2020/02/18 API出力対応 規定値で登録されるように修正 End
                    XlsReport1.Cell("**提出日_月").Value = gPrtOption.dateAddDate.Month
                    ' Month and day are written as plain numbers and do not depend on the era
                    ' calendar.
                    XlsReport1.Cell("**提出日_日").Value = gPrtOption.dateAddDate.Day
                End If

                '免許者
                dvLicenseHolderData = cm.GetLicenseHolderData(lngCompanyCD)
                '会社
                dvCompanyData = cm.GetCompanyData(lngCompanyCD)
                'その他登録情報
                dvNoLoanOffer = cm.GetNoLoanOffer(CInt(lngID))
                '申請者
                dvCentralOfficeData = cm.GetCentralOfficeData(lngCompanyCD)
                '代表取締役
                dvApplicantday = cm.GetApplicantData(CInt(lngCompanyCD), False)

                ' The cancel flag is checked only after all five lookups have run; when it is set,
                ' Exit Try returns False and skips Page.End, Report.End and the hand-off of the
                ' document.
                If gPrintCancel = True Then
                    PrintXlsZ05 = False
                    Exit Try
                End If

                '許可権者
                Dim blnKyoka As Boolean = False
                '許可権者
                If IsDBNull(dvLicenseHolderData.Item(0)("RegionalBureauCD")) = False Then
                    ' RegionalBureauCD picks one of three layouts: null or 0 falls through to the
                    ' LicenseHoldersNM branch below, 1 takes the Else branch, and any other value
                    ' takes this branch. Each layout draws a pair of horizontal lines, at heights
                    ' 2.5 and 3.5, in two of the three cells D18, D19 and D20 and leaves the third
                    ' cell without lines.
                    If Not dvLicenseHolderData.Item(0)("RegionalBureauCD") = 0 Then
                        If Not dvLicenseHolderData.Item(0)("RegionalBureauCD") = 1 Then
                            ' Inside this branch the code is never 0 or 1; every value except 10
                            ' gets "長" appended to RegionalBureauNM, while 10 prints the name
                            ' exactly as stored.
                            If Not dvLicenseHolderData.Item(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHolderData.Item(0)("RegionalBureauNM")) & "長"
                            ElseIf dvLicenseHolderData.Item(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHolderData.Item(0)("RegionalBureauNM"))
                            End If
                            ' ---線追加（国土交通大臣２以外） 2023/10/20
                            XlsReport1.Cell("D19").Drawing.AddLine(1, 0, 2.5, 30, 2.5)  '開始位置X/Y 終了位置X/Y
                            ' D19 is lined from x 0 to 30 and D20 from x 20 to 30, so in this case
                            ' D18 is the cell left without lines.
                            XlsReport1.Cell("D19").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                            XlsReport1.Cell("D20").Drawing.AddLine(1, 20, 2.5, 30, 2.5)  '開始位置X/Y 終了位置X/Y
                            XlsReport1.Cell("D20").Drawing.AddLine(1, 20, 3.5, 30, 3.5)
                            ' blnKyoka records that the bureau name has been written, which
                            ' suppresses the **知事 fallback below.
                            blnKyoka = True
                        Else
                            XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dvLicenseHolderData.Item(0)("RegionalBureauNM")) ' --- 北海道㎡の長を除く
                            ' ---線追加（国土交通大臣２以外） 2023/10/20
                            XlsReport1.Cell("D18").Drawing.AddLine(1, 5, 2.5, 30, 2.5)  '開始位置X/Y 終了位置X/Y
                            ' For code 1 the lines go into D18 and D20, so D19 is the cell left
                            ' without lines.
                            XlsReport1.Cell("D18").Drawing.AddLine(1, 5, 3.5, 30, 3.5)
                            ' --- 北海道・沖縄の地方整備局の横線を北海道は無しで
                            XlsReport1.Cell("D20").Drawing.AddLine(1, 20, 2.5, 30, 2.5)  '開始位置X/Y 終了位置X/Y
                            XlsReport1.Cell("D20").Drawing.AddLine(1, 20, 3.5, 30, 3.5)
                            blnKyoka = True
                        End If
                    End If
                End If
                ' Reached when RegionalBureauCD is null or 0: the license holder's name goes into
                ' **知事, the bureau cell gets fixed text, and D18 and D19 are lined, leaving D20
                ' without lines.
                If blnKyoka = False Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvLicenseHolderData.Item(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"    ' --- 国土交通大臣２のみ　長を除く
                    ' ---線追加（国土交通大臣２以外） 2023/10/20
                    XlsReport1.Cell("D18").Drawing.AddLine(1, 2, 2.5, 27, 2.5)  '開始位置X/Y 終了位置X/Y
                    XlsReport1.Cell("D18").Drawing.AddLine(1, 2, 3.5, 27, 3.5)
                    XlsReport1.Cell("D19").Drawing.AddLine(1, 0, 2.5, 30, 2.5)  '開始位置X/Y 終了位置X/Y
                    XlsReport1.Cell("D19").Drawing.AddLine(1, 0, 3.5, 30, 3.5)
                End If

                ' A null CorporatePrivate leaves TrnText empty, so 商号又は名称1 prints blank. Value
                ' 1 builds the name through TrnEditAldevo with CorporateType (default 0) and
                ' CorporateTypePos (default 1). The last argument is 1 for the name and 2 for
                ' the kana, and the kana is then made half-width with StrConv Narrow.
                If IsDBNull(dvCompanyData.Item(0)("CorporatePrivate")) = False Then
                    If Nz(dvCompanyData.Item(0)("CorporatePrivate"), "") = 1 Then
                        TrnText = TrnEditAldevo(Nz(dvCompanyData.Item(0)("TRN"), Nothing), CInt(Nz(dvCompanyData.Item(0)("CorporateType"), 0)), CInt(Nz(dvCompanyData.Item(0)("CorporateTypePos"), 1)), 1)
                        TrnTextKana = StrConv(TrnEditAldevo(Nz(dvCompanyData.Item(0)("TRNKana"), Nothing), CInt(Nz(dvCompanyData.Item(0)("CorporateType"), 0)), CInt(Nz(dvCompanyData.Item(0)("CorporateTypePos"), 1)), 2), VbStrConv.Narrow, 0)
                    Else
                        ' Any CorporatePrivate value other than 1 takes TRN and TRNKana as stored,
                        ' with null read as an empty string.
                        TrnText = Nz(dvCompanyData.Item(0)("TRN"), "")
                        TrnTextKana = StrConv(Nz(dvCompanyData.Item(0)("TRNKana"), ""), VbStrConv.Narrow, 0)
                    End If
                End If
                ' The applicant block reads gCompanyInfo.lngCompanyCD rather than the lngCompanyCD
                ' parameter, and its representative lookup passes True where the history-section
                ' lookup above passes False.
                If blnApplicant = True Then
                    '申請者の事務所
                    dvApplicantOfficeData = cm.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    '申請者の代表取締役等
                    dvApplicantRepData = cm.GetApplicantData(gCompanyInfo.lngCompanyCD, True)
                    If dvApplicantOfficeData.Count > 0 Then
                        '住所
                        tmpStr = Nz(dvApplicantOfficeData.Item(0)("ApplicantAddress"), "")
                        If tmpStr.Length <= 30 Then
                            XlsReport1.Cell("**申請者_住所1").Value = tmpStr.Substring(0, tmpStr.Length)
                        ElseIf tmpStr.Length > 30 Then
                            XlsReport1.Cell("**申請者_住所1").Value = tmpStr.Substring(0, 30)
                            XlsReport1.Cell("**申請者_住所2").Value = tmpStr.Substring(30, tmpStr.Length - 30)
                        End If
                    End If
                    ' Both applicant parts check Count first, so a company with no office or
                    ' representative row leaves that part blank instead of raising an error.
                    If dvApplicantRepData.Count > 0 Then
                        '氏名
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dvApplicantRepData.Item(0)("NM"), "")
                    End If
                End If


                '要旨の続柄
                tmpStr = Nz(dvNoLoanOffer.Item(0)("Relationship"), 0)

                ' A null Relationship becomes 0 and matches Case 0, which draws nothing. The
                ' string is compared numerically with each case, so "3" selects Case 3, and any
                ' value outside 0 to 6 also draws nothing.
                Select Case tmpStr
                    Case 0

                    Case 1
                        ' Cases 1 to 5 each add the same kind of shape over a different cell of
                        ' row 27, with offsets and width set for that cell.
                        XlsReport1.Cell("M27").Drawing.AddShape(35, 1, 0, 10.8, 7)
                    Case 2
                        XlsReport1.Cell("O27").Drawing.AddShape(35, 0.5, 0, 15.2, 7)
                    Case 3
                        XlsReport1.Cell("Q27").Drawing.AddShape(35, 4, 0, 29, 7)
                    Case 4
                        XlsReport1.Cell("V27").Drawing.AddShape(35, 0, 0, 15, 7)
                    Case 5
                        XlsReport1.Cell("X27").Drawing.AddShape(35, 4.3, 0, 19.3, 7)
                    Case 6
                        XlsReport1.Cell("AA27").Drawing.AddShape(35, 3, 0, 17.6, 7)
                        ' Only choice 6 also prints the free-text Relationother value.
                        XlsReport1.Cell("**その他").Value = Nz(dvNoLoanOffer.Item(0)("Relationother"), "")
                End Select

                '事業主体の沿革欄
                XlsReport1.Cell("**商号又は名称1").Value = TrnText
                ' The history section uses the lngCompanyCD data: TrnText from above, the
                ' representative from dvApplicantday and the address from dvCentralOfficeData.
                ' Item(0) on an empty view throws, which sends the call to the Catch block and a
                ' False result.
                XlsReport1.Cell("**代表者氏名1").Value = mclsCP.gvarNullToEmpty(Nz(dvApplicantday.Item(0)("NM"), ""))
                ' The address joins PrefName1 to PrefName3, Address1 and Address2 with no
                ' separators, and each null part adds an empty string.
                XlsReport1.Cell("**所在地1").Value = Nz(dvCentralOfficeData.Item(0)("PrefName1"), "") & Nz(dvCentralOfficeData.Item(0)("PrefName2"), "") & Nz(dvCentralOfficeData.Item(0)("PrefName3"), "") & mclsCP.gvarNullToEmpty(Nz(dvCentralOfficeData.Item(0)("Address1"), "")) & mclsCP.gvarNullToEmpty(Nz(dvCentralOfficeData.Item(0)("Address2"), ""))
            End Using

            ' The page is ended before the report, the reverse of the start order, and both end
            ' before ErrorNo is read, so errors raised while finishing the report are counted.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            'エラーがない場合
            If XlsReport1.ErrorNo = 0 Then
                ' objDocument is assigned only on success, so after a False result the caller's
                ' reference is left as it was.
                objDocument = XlsReport1.Document


                PrintXlsZ05 = True
            Else
                PrintXlsZ05 = False
            End If
        Catch oExcept As Exception
            ' The stack trace, not the exception message, is passed to gErrMsg; the function then
            ' returns False and hands back no document.
            Call gErrMsg("clsPrintDocment - PrintXlsZ05", oExcept.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsZ05 = False
        Finally
        End Try
    End Function
#End Region

#Region "Z06-1印刷（特許業者様用）"
    ''' <summary>
    '''  移送申請書印刷
    ''' </summary>
    ''' <remarks>2011/07/20</remarks>
    Public Function PrintXlsZ06_1(ByRef objDocument As AdvanceSoftware.VBReport8.Document, _
                              ByVal lngCompanyCD As Long, _
                              ByVal strFileName As String, _
                              ByVal lngID As Long, _
                              dtOfficeTitle As DataTable) As Boolean

        Dim cnDB As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty

        Dim dvCompanyData As New DataSet                '会社
        Dim dvRepresentativeTitle As New DataSet        '代表者代理者
        Dim dvCentralOfficeData As New DataSet          '本店支店
        Dim dvKankatuseiretu As New DataSet             '管轄省令

        Try

            Dim alParamSyoriGyoCommand As New ArrayList
            Dim alParamSyoriGyoUpdate As New ArrayList

            Dim intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies) '印刷部数
            Dim dateAddDate As Date = gPrtOption.dateAddDate    '登録日
            Dim strWorkCD As String = gPrtOption.strWorkCD      '処理者
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant   '申請者印刷
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm   '都道府県帳票適用
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD        '都道府県コード
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent   '手続案内者
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID     'ユーザーID
            ' intPageCount is one more than the number of rows already placed, so it is 1 for the
            ' first row and at least 2 for every later row, which is what triggers a page break.
            Dim intPageCount As Integer = 1

            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            'printFileに保管されているからファイルを開く
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '2009.03.02 都道府県別帳票対応 START
            If gPrtOption.strUserLayoutName <> String.Empty Then
                '都道府県別帳票の場合、パスが異なる友 2009.03.02
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '2009.03.02 都道府県別帳票対応 END

            '改ページマクロの指定をする
            XlsReport1.Report.Start()
            '印刷するファイル
            XlsReport1.Report.File()
            'ページ開始
            XlsReport1.Page.Start("Sheet1", "1")

            ' Each row of dtOfficeTitle becomes one page of Sheet1. With three rows, the first row
            ' fills the page started above and the loop breaks the page twice, giving three pages.
            ' With no rows the loop is skipped and the page started above is ended with no cell
            ' written.
            For i = 0 To dtOfficeTitle.Rows.Count - 1
                ' A fresh clsApplication is created and disposed for each row, so no lookup result
                ' carries over between pages.
                Using cm As New clsApplication()
                    '余白設定
                    Call setMargin(cm.GetTBDocData(strFileName))

                    ' For the second and later rows the previous page is closed and a new copy of
                    ' Sheet1 is started, and the margins are set again so they apply to that new
                    ' page.
                    If intPageCount >= 2 Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        '余白設定
                        Call setMargin(cm.GetTBDocData(strFileName))
                    End If

                    ' The row's ID column selects the office record. Only the first row of that
                    ' record is read, and a missing record throws into the Catch block.
                    Dim dvOfficeDada As DataView = cm.GetOfficeData(CInt(dtOfficeTitle.Rows(i).Item("ID")))

                    '2009.02.23 主たる事務所追加
                    '本店支店
                    If dvOfficeDada.Item(0)("CentralOfficeFlg") = True Then
                        ' Exactly one of the two boxes gets the mark on each page, chosen by
                        ' CentralOfficeFlg.
                        XlsReport1.Cell("**本店").Value = "レ"

                    Else
                        XlsReport1.Cell("**支店").Value = "レ"
                    End If

                    '事務所名
                    XlsReport1.Cell("**事務所名").Value = Nz(dvOfficeDada.Item(0)("OfficeNM"), "")
                    intPageCount += 1
                End Using
            Next

            ' This ends the last page, or the only page when dtOfficeTitle is empty, before the
            ' report itself is ended.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            'エラーがない場合
            If XlsReport1.ErrorNo = 0 Then
                ' The document is handed back only when the library reports no error; otherwise
                ' the caller's objDocument is left unchanged.
                objDocument = XlsReport1.Document


                PrintXlsZ06_1 = True
            Else
                PrintXlsZ06_1 = False
            End If
        Catch oExcept As Exception
            ' Exceptions from any row abandon the remaining rows, log the stack trace through
            ' gErrMsg and return False.
            Call gErrMsg("clsPrintDocment - PrintXlsZ06_1", oExcept.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsZ06_1 = False
        Finally
        End Try
    End Function
#End Region

#Region "Z06-2印刷（特許業者様用）"
    ''' <summary>
    '''   転入宛先不明届
    ''' </summary>
    ''' <remarks>2011/07/20</remarks>
    Public Function PrintXlsZ06_2(ByRef objDocument As AdvanceSoftware.VBReport8.Document, _
                              ByVal lngCompanyCD As Long, _
                              ByVal strFileName As String, _
                              ByVal lngID As Long, _
                              dtOfficeTitle As DataTable) As Boolean

        Dim cnDB As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty

        Dim dvCompanyData As New DataSet                '会社
        Dim dvRepresentativeTitle As New DataSet        '代表者代理者
        Dim dvCentralOfficeData As New DataSet          '本店支店
        Dim dvKankatuseiretu As New DataSet             '管轄省令

        Try

            Dim alParamSyoriGyoCommand As New ArrayList
            Dim alParamSyoriGyoUpdate As New ArrayList

            Dim intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies) '印刷部数
            Dim dateAddDate As Date = gPrtOption.dateAddDate    '登録日
            Dim strWorkCD As String = gPrtOption.strWorkCD      '処理者
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant   '申請者印刷
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm   '都道府県帳票適用
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD        '都道府県コード
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent   '手続案内者
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID     'ユーザーID
            ' dvOfficeDada is declared once outside the loop and reassigned for each row, so each
            ' page reads only the view for its own row.
            Dim dvOfficeDada As DataView

            Dim intPageCount As Integer = 1

            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            'printFileに保管されているからファイルを開く
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '2009.03.02 都道府県別帳票対応 START
            If gPrtOption.strUserLayoutName <> String.Empty Then
                '都道府県別帳票の場合、パスが異なる友 2009.03.02
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '2009.03.02 都道府県別帳票対応 END

            '改ページマクロの指定をする
            XlsReport1.Report.Start()
            '印刷するファイル
            XlsReport1.Report.File()
            'ページ開始
            XlsReport1.Page.Start("Sheet1", "1")

            ' One page per row of dtOfficeTitle; an empty table still yields the single page
            ' started above, ended with no cells written.
            For i = 0 To dtOfficeTitle.Rows.Count - 1
                Using cm As New clsApplication()
                    '余白設定
                    Call setMargin(cm.GetTBDocData(strFileName))

                    ' From the second row on, the page holding the previous office is closed
                    ' before a new Sheet1 page starts, and the margins are then applied to that
                    ' new page.
                    If intPageCount >= 2 Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        '余白設定
                        Call setMargin(cm.GetTBDocData(strFileName))
                    End If
                    ' Only the first row of the office lookup is read; a lookup with no rows
                    ' throws into the Catch block.
                    dvOfficeDada = cm.GetOfficeData(CInt(dtOfficeTitle.Rows(i).Item("ID")))

                    '2009.02.23 主たる事務所追加
                    '本店支店
                    If dvOfficeDada.Item(0)("CentralOfficeFlg") = True Then
                        ' CentralOfficeFlg chooses which single box is marked with "レ" on this
                        ' page.
                        XlsReport1.Cell("**本店").Value = "レ"

                    Else
                        XlsReport1.Cell("**支店").Value = "レ"
                    End If

                    '事務所名
                    XlsReport1.Cell("**事務所名").Value = Nz(dvOfficeDada.Item(0)("OfficeNM"), "")
                    intPageCount += 1
                End Using
            Next

            ' Closes whichever page the loop left open, then ends the report so that ErrorNo
            ' covers the whole run.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            'エラーがない場合
            If XlsReport1.ErrorNo = 0 Then
                ' The caller receives the document only when ErrorNo is 0.
                objDocument = XlsReport1.Document


                PrintXlsZ06_2 = True
            Else
                PrintXlsZ06_2 = False
            End If
        Catch oExcept As Exception
            ' An exception from any row stops the loop, is logged with its stack trace and makes
            ' the result False.
            Call gErrMsg("clsPrintDocment - PrintXlsZ06_2", oExcept.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsZ06_2 = False
        Finally
        End Try
    End Function
#End Region

#Region "Z06-3印刷（特許業者様用）"
    ''' <summary>
    '''  廃止届出書
    ''' </summary>
    ''' <remarks>2011/07/20</remarks>
    Public Function PrintXlsZ06_3(ByRef objDocument As AdvanceSoftware.VBReport8.Document, _
                              ByVal lngCompanyCD As Long, _
                              ByVal strFileName As String, _
                              ByVal lngID As Long, _
                              dtOfficeTitle As DataTable) As Boolean

        Dim cnDB As New OleDb.OleDbConnection
        Dim daTable As New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty

        Dim dvCompanyData As New DataSet                '会社
        Dim dvRepresentativeTitle As New DataSet        '代表者代理者
        Dim dvCentralOfficeData As New DataSet          '本店支店
        Dim dvKankatuseiretu As New DataSet             '管轄省令

        Try

            Dim alParamSyoriGyoCommand As New ArrayList
            Dim alParamSyoriGyoUpdate As New ArrayList

            Dim intPrintCopies As Integer = CInt(gPrtOption.intPrintCopies) '印刷部数
            Dim dateAddDate As Date = gPrtOption.dateAddDate    '登録日
            Dim strWorkCD As String = gPrtOption.strWorkCD      '処理者
            Dim blnApplicant As Boolean = gPrtOption.blnApplicant   '申請者印刷
            Dim blnPrefForm As Boolean = gPrtOption.blnPrefForm   '都道府県帳票適用
            Dim lngPrefCD As Long = gPrtOption.lngPrefCD        '都道府県コード
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent   '手続案内者
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID     'ユーザーID
            ' intPageCount starts at 1 so that the first row reuses the page opened before the
            ' loop and only later rows force a page break.
            Dim intPageCount As Integer = 1

            If gPrtOption.blnProxyApply = True Then
                gPrtOption.blnProxyApply = False
            End If

            'printFileに保管されているからファイルを開く
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"

            '2009.03.02 都道府県別帳票対応 START
            If gPrtOption.strUserLayoutName <> String.Empty Then
                '都道府県別帳票の場合、パスが異なる友 2009.03.02
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If
            '2009.03.02 都道府県別帳票対応 END

            '改ページマクロの指定をする
            XlsReport1.Report.Start()
            '印刷するファイル
            XlsReport1.Report.File()
            'ページ開始
            XlsReport1.Page.Start("Sheet1", "1")

            ' With two rows, row one fills the first page and row two closes it and opens a second
            ' page; with no rows a single page with no cells written is produced.
            For i = 0 To dtOfficeTitle.Rows.Count - 1
                Using cm As New clsApplication()
                    '余白設定
                    Call setMargin(cm.GetTBDocData(strFileName))

                    ' The previous page is ended before a new Sheet1 page starts, and the margins
                    ' are set once more for that new page.
                    If intPageCount >= 2 Then
                        XlsReport1.Page.End()
                        XlsReport1.Page.Start("Sheet1", "1")

                        '余白設定
                        Call setMargin(cm.GetTBDocData(strFileName))
                    End If
                    ' The row's ID selects the office, and only the first row of the resulting
                    ' view is used.
                    Dim dvOfficeDada As DataView = cm.GetOfficeData(CInt(dtOfficeTitle.Rows(i).Item("ID")))

                    '2009.02.23 主たる事務所追加
                    '本店支店
                    If dvOfficeDada.Item(0)("CentralOfficeFlg") = True Then
                        ' Head office and branch office are mutually exclusive here, so each page
                        ' marks exactly one of the two boxes.
                        XlsReport1.Cell("**本店").Value = "レ"

                    Else
                        XlsReport1.Cell("**支店").Value = "レ"
                    End If

                    '事務所名
                    XlsReport1.Cell("**事務所名").Value = Nz(dvOfficeDada.Item(0)("OfficeNM"), "")
                    intPageCount += 1
                End Using
            Next

            ' The last page is closed here, and the report is ended before ErrorNo is checked.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            'エラーがない場合
            If XlsReport1.ErrorNo = 0 Then
                ' objDocument is replaced only on success, so after a False result the caller
                ' keeps its previous reference.
                objDocument = XlsReport1.Document


                PrintXlsZ06_3 = True
            Else
                PrintXlsZ06_3 = False
            End If
        Catch oExcept As Exception
            ' Any exception stops the remaining rows, is logged through gErrMsg with its stack
            ' trace, and returns False without a document.
            Call gErrMsg("clsPrintDocment - PrintXlsZ06_3", oExcept.StackTrace, enmErrMsg.errResumeNext, "")
            PrintXlsZ06_3 = False
        Finally
        End Try
    End Function
#End Region

End Class
