' Fills a government office-change form from an Excel template with the VBReport8 engine and
' returns the finished document through objDocument. PrintXlsB03_12_1 opens the template or the
' chosen user layout, applies margins and prints the header, then reads the change rows for lngID
' and writes each row into named template cells. Every row after the first gets a fresh page with
' its own margins and header. Each change type takes its values from the office record, from the
' change row itself or from a city lookup. Dates, postal codes, city codes, names, addresses,
' phone numbers and worker counts are split into one-character cells. The method returns True only
' when the engine reports no error and no exception was raised; any exception is logged and turns
' into False.
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Runtime.InteropServices.Marshal
Imports GrapeCity.Win.MultiRow
Imports System.IO
Imports System.Drawing.Text

Partial Public Class clsPrintDocment
    ''' <summary>
    ''' B03_12
    ''' 測量業者の登録（様式第６号）（エクセル様式）印刷処理
    ''' </summary>
    ''' <param name="objDocument"></param>
    ''' <param name="lngCompanyCD"></param>
    ''' <param name="strFileName"></param>
    ''' <param name="lngID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function PrintXlsB03_12_1(ByRef objDocument As AdvanceSoftware.VBReport8.Document,
                                      ByVal lngCompanyCD As Long, ByVal strFileName As String, ByVal lngID As Long) As Boolean
        ' DtData holds the change rows for lngID. DtDataOffice and DtDataOfficeNum are reloaded
        ' for each row from that row's Yobi1 value. cityData1 and cityData2 hold city lookups used
        ' by the name-change and other-change cases.
        Dim DtData As DataView
        Dim DtDataOffice As DataView
        Dim DtDataOfficeNum As DataView
        Dim cityData1 As DataView
        Dim cityData2 As DataView
        Dim i As Integer
        ' shosasei starts at 0, and the shown code only ever sets it back to 0. Its clause in the
        ' page-break test is therefore never true, so page breaks depend on AllData alone.
        Dim shosasei As Integer = 0
        ' AllData holds the Yobi1 value of the last row that was printed. It stays 0 until the
        ' first Modtype 5–8 row is handled, which is what keeps that first row on the page opened
        ' before the loop.
        Dim AllData As Integer = 0
        Try
            Dim prtOption                 '印刷オプション

            Dim ayofficeNames As New ArrayList()    '事務所名称。所在地
            Dim aOfficeGyoushus As New ArrayList()    '業種入力用変数
            '印刷オプションより取得
            Dim intPrintCopies As Integer             '印刷部数
            Dim dateAddDate As Date                   '請求日付
            Dim strWorkCD As String                   '作成者コード
            Dim blnApplicant As Boolean               '申請者印刷
            Dim blnPrefForm As Boolean                '都道府県提出先
            Dim lngPrefCD As Long                     '都道府県コード
            Dim blnFormalityAgent As Boolean          '法定代理人印刷
            Dim lngUserInfoID As Long               '利用者ID

            '印刷オプション取得
            intPrintCopies = gPrtOption.intPrintCopies                '印刷部数
            dateAddDate = gPrtOption.dateAddDate                      '請求日付
            strWorkCD = gPrtOption.strWorkCD                          '作成者コード
            blnApplicant = gPrtOption.blnApplicant                    '申請者印刷
            blnPrefForm = gPrtOption.blnPrefForm                      '都道府県提出先
            lngPrefCD = gPrtOption.lngPrefCD                          '都道府県コード
            blnFormalityAgent = gPrtOption.blnFormalityAgent          '法定代理人印刷
            lngUserInfoID = gPrtOption.lngUserInfoID                '利用者ID

            ' The default template path is the shared form folder plus the document name plus
            ' ".xls". This must be set before Report.Start so that the engine loads the right
            ' workbook.
            XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' When a user layout name is set, the user form folder is used instead. The layout
            ' name is taken as the whole file name, with no extension added, so it must already
            ' carry one.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                'ユーザー帳票レイアウトを選択時は差し替え 20200703 Add ST
                XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
                'ここまで 20200703 Add ED
            End If

            ' Report.Start, File and Page.Start must run in this order before any Cell write.
            ' Every cell and shape written below lands on the page that is currently open, which
            ' is copied from "Sheet1".
            XlsReport1.Report.Start()
            XlsReport1.Report.File()
            XlsReport1.Page.Start("Sheet1", "1")

            ' Margins are read from the document settings keyed by strFileName through a
            ' short-lived clsApplication. That instance is disposed before the data query opens
            ' its own.
            Using selectQuery As New clsApplication

                setMargin(selectQuery.GetTBDocData(strFileName))

            End Using

            ' Prints the company header for the first page. Each page break below repeats this
            ' call, together with setMargin, so every page carries the same setup.
            Print_HeaderB03_12(lngCompanyCD, 1)

            Using selectQuery As New clsApplication
                ' Loads the change rows for this request. The cancel flag is checked right after,
                ' and a set flag returns False without assigning objDocument, so the caller keeps
                ' whatever it passed in.
                DtData = selectQuery.GetDocData(lngID)
                If gPrintCancel = True Then
                    Return False
                End If
                ' Each row is one change entry. The row's Modtype picks how the office fields are
                ' filled, and Yobi1 identifies the office that the entry refers to.
                For i = 0 To DtData.Count - 1
                    ' Modtype 5 adds an office, 6 changes its name, 7 changes its location and 8
                    ' covers other changes. A row with any other value writes nothing and does not
                    ' start a page.
                    Select Case Nz(DtData(i).Item("Modtype"), "")
                        Case 5  '１　事務所追加
                            ' The office record is fetched by the row's Yobi1, and only its first
                            ' row is read. An empty result makes DtDataOffice(0) throw, which ends
                            ' in the outer Catch and a False return.
                            DtDataOffice = selectQuery.GetOfficeData(DtData(i).Item("Yobi1"))
                            ' And binds tighter than Or, so the test reads AllData > 0 Or
                            ' (shosasei differs And shosasei > 0). For example, with rows whose
                            ' Yobi1 values are 12 and 15: on row 12, AllData is 0, so there is no
                            ' break and AllData becomes 12. On row 15, AllData is 12, so the
                            ' current page ends and a new one starts.
                            If AllData > 0 Or shosasei <> Nz(DtData(i).Item("Yobi1"), "") And shosasei > 0 Then
                                ' Ends the filled page and opens a new copy of Sheet1. It then
                                ' repeats the margin and header setup that the first page received
                                ' before the loop.
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                setMargin(selectQuery.GetTBDocData(strFileName))
                                Print_HeaderB03_12(lngCompanyCD, 1)
                                shosasei = 0
                                ' Both branches store the row's Yobi1 through Nz into the Integer
                                ' AllData. From then on, every later row triggers a break.
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            Else
                                AllData = Nz(DtData(i).Item("Yobi1"), "")

                            End If
                            ''変更年月日
                            If Not IsDBNull(DtData(i).Item("ModDate")) Then
                                Dim dteCalDay As Date
                                ' The change date feeds the "after" date cells of a new office. A
                                ' null ModDate skips the whole block, leaving those seven cells as
                                ' the template has them.
                                dteCalDay = mclsCP.gvarNullToEmpty(DtData(i).Item("ModDate"))
                                '　年号を返す
                                Dim yearhinshu As String = String.Empty      '和暦判定用
                                ' A ja-JP culture whose calendar is switched to JapaneseCalendar
                                ' makes "gg" return the era name and "yy" return the two-digit
                                ' year within that era, not the Gregorian year.
                                Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                                Dim intDocTypeCD As String = dteCalDay.ToString("gg", ci)

                                ' The era name is reduced to the single letter the form expects.
                                ' An era outside these five leaves the era cell blank, while the
                                ' year, month and day digits are still written.
                                Select Case intDocTypeCD
                                    Case "明治"
                                        yearhinshu = "M"
                                    Case "大正"
                                        yearhinshu = "T"
                                    Case "昭和"
                                        yearhinshu = "S"
                                    Case "平成"
                                        yearhinshu = "H"
                                    Case "令和"
                                        yearhinshu = "R"
                                    Case Else
                                        yearhinshu = ""
                                End Select
                                ' The date goes into seven cells: era letter, year tens, year
                                ' units, month tens, month units, day tens, day units. For
                                ' example, Reiwa year 6, month 3, day 9 gives "06", "03" and "09",
                                ' so the cells get R, 0, 6, 0, 3, 0, 9. The year digits pass
                                ' through CInt and the month and day digits stay strings.
                                XlsReport1.Cell("**事務所_後_変更年月日1").Value = yearhinshu
                                XlsReport1.Cell("**事務所_後_変更年月日2").Value = CInt(dteCalDay.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日3").Value = CInt(dteCalDay.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日4").Value = dteCalDay.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日5").Value = dteCalDay.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日6").Value = dteCalDay.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日7").Value = dteCalDay.ToString("dd", ci).Substring(1, 1)
                            End If
                            '事務所_変更区分(1:事務所_後_)
                            XlsReport1.Cell("**事務所_変更区分").Value = "1"
                            '事務所_後_事務所の別(1:主たる事務所)(2:従たる事務所)
                            If DtDataOffice(0).Item("CentralOfficeFlg") Then
                                ' CentralOfficeFlg True marks the main office (1) and False a
                                ' secondary office (2). The value goes both to the "after"
                                ' office-kind cell and to the plain office-kind cell. The
                                ' change-kind cell above is set to 1, which this case shares with
                                ' the name change.
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "1"
                                'add st 2024.01.29
                                XlsReport1.Cell("**事務所の別").Value = "1"

                                'add ed 2024.01.29

                            Else
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "2"
                                'add st 2024.01.29
                                XlsReport1.Cell("**事務所の別").Value = "2"
                                'add ed 2024.01.29

                            End If
                            '10.事務所の名称
                            Dim strZimusyoMei As String = Nz(DtDataOffice(0).Item("OfficeNM"), "")
                            ' The office name is spread one character per cell, up to 20 cells.
                            ' For example, a 23-character name prints its first 20 characters and
                            ' drops the last 3. A null name yields an empty string, so the loop
                            ' does not run.
                            Dim intZimusyoMei As Integer = strZimusyoMei.Length
                            If intZimusyoMei > 20 Then
                                intZimusyoMei = 20
                            End If
                            For j As Integer = 1 To intZimusyoMei
                                XlsReport1.Cell("**事務所_後_名称" & j).Value = strZimusyoMei(j - 1)
                            Next

                            'add st 2024.01.29
                            XlsReport1.Cell("**事務所の名称").Value = strZimusyoMei
                            'add ed 2024.01.29
                            If Not IsDBNull(DtDataOffice(0).Item("ZipCD")) AndAlso DtDataOffice(0).Item("ZipCD") <> "" Then
                                ' The postal code is read as seven digits around a separator at
                                ' position 3. Characters 0–2 and 4–7 are used, so "123-4567" gives
                                ' 1, 2, 3, 4, 5, 6, 7. A non-empty code shorter than 8 characters
                                ' makes Substring throw, which ends in the Catch and a False
                                ' return.
                                XlsReport1.Cell("**事務所_後_郵便番号1").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号2").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号3").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(2, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号4").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(4, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号5").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(5, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号6").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(6, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号7").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(7, 1)
                            End If
                            '６の２　市区町村コード
                            Dim strPrefCD As String
                            ' A null CityCD is passed as 0. Mid returns an empty string past the
                            ' end of the returned code, so a code shorter than six characters
                            ' leaves the trailing city-code cells blank.
                            strPrefCD = mclsCP.CalctCityCD(Nz(DtDataOffice(0).Item("CityCD"), 0), False)
                            For j As Integer = 1 To 6
                                XlsReport1.Cell("**事務所_後_市区町村コード" & j).Value = Mid(strPrefCD, j, 1)
                            Next

                            ''所在地
                            If Not IsDBNull(DtDataOffice(0).Item("PrefName1")) And Nz(DtDataOffice(0).Item("PrefName1"), "") <> String.Empty Then
                                ' The last character of the prefecture name is the suffix the form
                                ' offers as a choice. The rest of the name is printed in the
                                ' prefecture cell. For example, a name ending in 県 prints
                                ' everything before 県 and adds the shape at the 県 position.
                                Dim strPrefNM01 As String = Right(DtDataOffice(0).Item("PrefName1"), 1)
                                If strPrefNM01 <> String.Empty Then
                                    ' The length is held in a String variable and converted back
                                    ' to a number for Substring. Length − 1 drops exactly the
                                    ' suffix character.
                                    Dim zimusyoBudou1 As String = DtDataOffice(0).Item("PrefName1").Length
                                    Dim zimusyoBudou3 As String = DtDataOffice(0).Item("PrefName1").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_都道府県").Value = zimusyoBudou3
                                    Select Case strPrefNM01
                                        Case "都"
                                            ' Each suffix gets a shape anchored in cell T36, with
                                            ' the left and right offsets stepping by 3 (6–11,
                                            ' 9–14, 12–17, 15–20) and the same top and bottom (1
                                            ' to 6). A suffix outside the four listed still prints
                                            ' the name but adds no shape.
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 6, 1, 11, 6)
                                        Case "道"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 9, 1, 14, 6)
                                        Case "府"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 12, 1, 17, 6)
                                        Case "県"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 15, 1, 20, 6)
                                    End Select
                                End If
                            End If
                            ' The second name part uses the same rule with suffixes 市, 郡 and 区.
                            ' Its shape is anchored in Z36 at left offsets 7.5, 10.5 and 13.5.
                            ' Both sides of this And are evaluated, and Nz keeps the null case
                            ' from failing.
                            If Not IsDBNull(DtDataOffice(0).Item("PrefName2")) And Nz(DtDataOffice(0).Item("PrefName2"), "") <> String.Empty Then
                                Dim strPrefNM02 As String = Right(DtDataOffice(0).Item("PrefName2"), 1)
                                If strPrefNM02 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = DtDataOffice(0).Item("PrefName2").Length
                                    Dim zimusyoBudou3 As String = DtDataOffice(0).Item("PrefName2").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_市郡区").Value = zimusyoBudou3
                                    Select Case strPrefNM02
                                        Case "市"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 7.5, 1, 12.5, 6)
                                        Case "郡"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 10.5, 1, 15.5, 6)
                                        Case "区"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 13.5, 1, 18.5, 6)
                                    End Select
                                End If
                            End If
                            ' The third name part uses suffixes 区, 町 and 村, anchored in AF36 at
                            ' left offsets 6.5, 9.5 and 12.5. Each part is checked on its own, so
                            ' a missing part leaves only its own cell and shape empty.
                            If Not IsDBNull(DtDataOffice(0).Item("PrefName3")) And Nz(DtDataOffice(0).Item("PrefName3"), "") <> String.Empty Then
                                Dim strPrefNM03 As String = Right(DtDataOffice(0).Item("PrefName3"), 1)
                                If strPrefNM03 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = DtDataOffice(0).Item("PrefName3").Length
                                    Dim zimusyoBudou3 As String = DtDataOffice(0).Item("PrefName3").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_区町村").Value = zimusyoBudou3
                                    Select Case strPrefNM03
                                        Case "区"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 6.5, 1, 11.5, 6)
                                        Case "町"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 9.5, 1, 14.5, 6)
                                        Case "村"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 12.5, 1, 17.5, 6)
                                    End Select
                                End If
                            End If
                            Dim strZimusyoLocation As String
                            ' The location is Address1 followed by Address2, and either one may be
                            ' null. It is printed one character per cell up to 40. For example, 45
                            ' combined characters lose the last 5.
                            strZimusyoLocation = Nz(DtDataOffice(0).Item("Address1"), "") & Nz(DtDataOffice(0).Item("Address2"), "")
                            Dim intZimusyoLocation As Integer = strZimusyoLocation.Length
                            If intZimusyoLocation > 40 Then
                                intZimusyoLocation = 40
                            End If
                            For j As Integer = 1 To intZimusyoLocation
                                XlsReport1.Cell("**事務所_後_所在地" & j).Value = strZimusyoLocation(j - 1)
                            Next

                            '11.電話
                            Dim strFTel As String = Nz(DtDataOffice(0).Item("TEL"), "")
                            ' A null TEL prints nothing. Numbers longer than 13 characters are cut
                            ' to 13.
                            Dim intFTel As Integer = strFTel.Length
                            If intFTel > 13 Then
                                intFTel = 13
                            End If
                            For j As Integer = 1 To intFTel
                                XlsReport1.Cell("**事務所_後_電話番号" & j).Value = strFTel(j - 1)
                            Next

                            Dim strWorkerCount As String             '従事者数

                            ' The worker count is the first column of the first row returned for
                            ' this office. A null value becomes an empty string, and the count
                            ' cells are then left alone.
                            DtDataOfficeNum = selectQuery.GetOfficeBelongNumData(DtData(i).Item("Yobi1"))
                            strWorkerCount = Nz(DtDataOfficeNum(0)(0), "")
                            Dim intCount As Integer = strWorkerCount.ToString.Length
                            ' The count is right-aligned into four digit cells with leading cells
                            ' blanked. For example, "12" gives "", "", "1", "2". A count longer
                            ' than four characters matches no case and writes nothing.
                            If intCount > 0 Then
                                Select Case intCount
                                    Case 1
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount
                                    Case 2
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(1)
                                    Case 3
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(1)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(2)
                                    Case 4
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = strWorkerCount(1)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(2)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(3)
                                End Select
                            End If

                            ' A new office has no previous name or location, so both "before"
                            ' cells are cleared.
                            XlsReport1.Cell("**事務所_前_名称").Value = ""
                            XlsReport1.Cell("**事務所_前_所在地").Value = ""



                        ' A name change fills the plain office-kind and office-name cells from the
                        ' current office record. Its dates, previous name and previous location go
                        ' to the "before" side.
                        Case 6  '２　事務所変更　名称
                            DtDataOffice = selectQuery.GetOfficeData(DtData(i).Item("Yobi1"))
                            ' This uses the same page-break rule as the office addition: any row
                            ' after the first that has a positive Yobi1 opens a fresh page with
                            ' margins and header.
                            If AllData > 0 Or shosasei <> Nz(DtData(i).Item("Yobi1"), "") And shosasei > 0 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                setMargin(selectQuery.GetTBDocData(strFileName))
                                Print_HeaderB03_12(lngCompanyCD, 1)
                                shosasei = 0
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            Else
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            End If
                            'add st 2024.01.29
                            If DtDataOffice(0).Item("CentralOfficeFlg") Then
                                ' Here only the plain office-kind cell is set. The "after"
                                ' office-kind cell is left as the template has it.
                                XlsReport1.Cell("**事務所の別").Value = "1"
                            Else
                                XlsReport1.Cell("**事務所の別").Value = "2"
                            End If

                            ' The name printed here is the office's stored name, read through Nz,
                            ' so a null name prints as an empty string.
                            XlsReport1.Cell("**事務所の名称").Value = Nz(DtDataOffice(0).Item("OfficeNM"), "")
                            'add ed 2024.01.29
                            '変更年月日
                            If Not IsDBNull(DtData(i).Item("ModDate")) Then
                                ' For a name change, ModDate is written to the "before" date
                                ' cells, using the same seven-cell era split as for a new office.
                                ' The change-kind cell is then set to 1, and the previous name
                                ' comes from BefMod without Nz.
                                Dim dteCalDay As Date
                                dteCalDay = mclsCP.gvarNullToEmpty(DtData(i).Item("ModDate"))
                                '　年号を返す
                                Dim yearhinshu As String = String.Empty      '和暦判定用
                                Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                                Dim intDocTypeCD As String = dteCalDay.ToString("gg", ci)

                                Select Case intDocTypeCD
                                    Case "明治"
                                        yearhinshu = "M"
                                    Case "大正"
                                        yearhinshu = "T"
                                    Case "昭和"
                                        yearhinshu = "S"
                                    Case "平成"
                                        yearhinshu = "H"
                                    Case "令和"
                                        yearhinshu = "R"
                                    Case Else
                                        yearhinshu = ""
                                End Select
                                XlsReport1.Cell("**事務所_前_変更年月日1").Value = yearhinshu
                                XlsReport1.Cell("**事務所_前_変更年月日2").Value = CInt(dteCalDay.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日3").Value = CInt(dteCalDay.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日4").Value = dteCalDay.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日5").Value = dteCalDay.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日6").Value = dteCalDay.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日7").Value = dteCalDay.ToString("dd", ci).Substring(1, 1)
                            End If
                            '事務所_変更区分
                            XlsReport1.Cell("**事務所_変更区分").Value = "1"
                            '変更前名称
                            XlsReport1.Cell("**事務所_前_名称").Value = DtData(i).Item("BefMod")
                            '変更前所在地
                            cityData1 = selectQuery.GetCityCDData(Nz(DtDataOffice(0).Item("CityCD"), 0))
                            ' The previous location is assembled from the city lookup for the
                            ' office's CityCD (prefecture name plus city name) followed by
                            ' Address1 and Address2. The lookup must return at least one row, or
                            ' cityData1(0) throws and the method returns False.
                            XlsReport1.Cell("**事務所_前_所在地").Value = Nz(cityData1(0).Item("PrefName1"), "") + Nz(cityData1(0).Item("CityName"), "") + Nz(DtDataOffice(0).Item("Address1"), "") + Nz(DtDataOffice(0).Item("Address2"), "")

                        ' A location change takes its "after" address data from the current office
                        ' record and its new name from the row's AftMod. It fills both date groups
                        ' and sets the change kind to 2.
                        Case 7  '３　事務所変更　所在地
                            DtDataOffice = selectQuery.GetOfficeData(DtData(i).Item("Yobi1"))
                            If AllData > 0 Or shosasei <> Nz(DtData(i).Item("Yobi1"), "") And shosasei > 0 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                setMargin(selectQuery.GetTBDocData(strFileName))
                                Print_HeaderB03_12(lngCompanyCD, 1)
                                shosasei = 0
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            Else
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            End If
                            ' ModDate goes to the "after" date cells here.
                            If Not IsDBNull(DtData(i).Item("ModDate")) Then
                                Dim dteCalDay As Date
                                dteCalDay = mclsCP.gvarNullToEmpty(DtData(i).Item("ModDate"))
                                '　年号を返す
                                Dim yearhinshu As String = String.Empty      '和暦判定用
                                Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                                Dim intDocTypeCD As String = dteCalDay.ToString("gg", ci)

                                Select Case intDocTypeCD
                                    Case "明治"
                                        yearhinshu = "M"
                                    Case "大正"
                                        yearhinshu = "T"
                                    Case "昭和"
                                        yearhinshu = "S"
                                    Case "平成"
                                        yearhinshu = "H"
                                    Case "令和"
                                        yearhinshu = "R"
                                    Case Else
                                        yearhinshu = ""
                                End Select
                                XlsReport1.Cell("**事務所_後_変更年月日1").Value = yearhinshu
                                XlsReport1.Cell("**事務所_後_変更年月日2").Value = CInt(dteCalDay.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日3").Value = CInt(dteCalDay.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日4").Value = dteCalDay.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日5").Value = dteCalDay.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日6").Value = dteCalDay.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日7").Value = dteCalDay.ToString("dd", ci).Substring(1, 1)
                            End If
                            ' EntryDate fills the "before" date cells with the same seven-cell
                            ' split. Either date may be null on its own, which skips only its own
                            ' group.
                            If Not IsDBNull(DtData(i).Item("EntryDate")) Then
                                Dim dteCalDay As Date
                                dteCalDay = mclsCP.gvarNullToEmpty(DtData(i).Item("EntryDate"))
                                '　年号を返す
                                Dim yearhinshu As String = String.Empty      '和暦判定用
                                Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                                Dim intDocTypeCD As String = dteCalDay.ToString("gg", ci)

                                Select Case intDocTypeCD
                                    Case "明治"
                                        yearhinshu = "M"
                                    Case "大正"
                                        yearhinshu = "T"
                                    Case "昭和"
                                        yearhinshu = "S"
                                    Case "平成"
                                        yearhinshu = "H"
                                    Case "令和"
                                        yearhinshu = "R"
                                    Case Else
                                        yearhinshu = ""
                                End Select
                                ' The same layout applies here: era letter, two year digits, two
                                ' month digits and two day digits, taken from EntryDate instead of
                                ' ModDate.
                                XlsReport1.Cell("**事務所_前_変更年月日1").Value = yearhinshu
                                XlsReport1.Cell("**事務所_前_変更年月日2").Value = CInt(dteCalDay.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日3").Value = CInt(dteCalDay.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日4").Value = dteCalDay.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日5").Value = dteCalDay.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日6").Value = dteCalDay.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日7").Value = dteCalDay.ToString("dd", ci).Substring(1, 1)
                            End If
                            '事務所_変更区分(2:事務所_前_)
                            XlsReport1.Cell("**事務所_変更区分").Value = "2"


                            ' The office kind is again written to both the "after" and the plain
                            ' office-kind cells, based on CentralOfficeFlg. The change-kind cell
                            ' above was set to 2.
                            If DtDataOffice(0).Item("CentralOfficeFlg") Then
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "1"
                                'add st 2024.01.29
                                XlsReport1.Cell("**事務所の別").Value = "1"

                            Else
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "2"
                                'add st 2024.01.29
                                XlsReport1.Cell("**事務所の別").Value = "2"

                            End If
                            ' The 20-cell name row comes from the change row's AftMod. The plain
                            ' office-name cell below gets BefMod instead.
                            Dim strZimusyoMei As String = Nz(DtData(i).Item("AftMod"), "")
                            Dim intZimusyoMei As Integer = strZimusyoMei.Length
                            If intZimusyoMei > 20 Then
                                intZimusyoMei = 20
                            End If
                            For j As Integer = 1 To intZimusyoMei
                                XlsReport1.Cell("**事務所_後_名称" & j).Value = strZimusyoMei(j - 1)

                            Next

                            'add st 2024.01.29
                            XlsReport1.Cell("**事務所の名称").Value = Nz(DtData(i).Item("BefMod"), "")
                            'add ed 2024.01.29
                            If Not IsDBNull(DtDataOffice(0).Item("ZipCD")) AndAlso DtDataOffice(0).Item("ZipCD") <> "" Then
                                ' The postal code comes from the office record and follows the
                                ' same eight-character rule as for a new office: positions 0–2 and
                                ' 4–7, with at least 8 characters required.
                                XlsReport1.Cell("**事務所_後_郵便番号1").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号2").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号3").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(2, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号4").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(4, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号5").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(5, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号6").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(6, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号7").Value = Nz(DtDataOffice(0).Item("ZipCD"), "").Substring(7, 1)
                            End If
                            '６の２　市区町村コード
                            '市区町村コード
                            Dim strPrefCD As String
                            ' The city code and the three name parts below are taken from the
                            ' office record, with the same offsets and suffix rules as in the
                            ' office addition.
                            strPrefCD = mclsCP.CalctCityCD(Nz(DtDataOffice(0).Item("CityCD"), 0), False)
                            For j As Integer = 1 To 6
                                XlsReport1.Cell("**事務所_後_市区町村コード" & j).Value = Mid(strPrefCD, j, 1)
                            Next

                            ''所在地
                            If Not IsDBNull(DtDataOffice(0).Item("PrefName1")) And Nz(DtDataOffice(0).Item("PrefName1"), "") <> String.Empty Then
                                ' The same suffix split applies to the prefecture part as for a
                                ' new office, with shapes anchored in T36.
                                Dim strPrefNM01 As String = Right(DtDataOffice(0).Item("PrefName1"), 1)
                                If strPrefNM01 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = DtDataOffice(0).Item("PrefName1").Length
                                    Dim zimusyoBudou3 As String = DtDataOffice(0).Item("PrefName1").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_都道府県").Value = zimusyoBudou3
                                    Select Case strPrefNM01
                                        Case "都"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 6, 1, 11, 6)
                                        Case "道"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 9, 1, 14, 6)
                                        Case "府"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 12, 1, 17, 6)
                                        Case "県"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 15, 1, 20, 6)
                                    End Select
                                End If
                            End If
                            If Not IsDBNull(DtDataOffice(0).Item("PrefName2")) And Nz(DtDataOffice(0).Item("PrefName2"), "") <> String.Empty Then
                                Dim strPrefNM02 As String = Right(DtDataOffice(0).Item("PrefName2"), 1)
                                If strPrefNM02 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = DtDataOffice(0).Item("PrefName2").Length
                                    Dim zimusyoBudou3 As String = DtDataOffice(0).Item("PrefName2").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_市郡区").Value = zimusyoBudou3
                                    Select Case strPrefNM02
                                        Case "市"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 7.5, 1, 12.5, 6)
                                        Case "郡"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 10.5, 1, 15.5, 6)
                                        Case "区"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 13.5, 1, 18.5, 6)
                                    End Select
                                End If
                            End If
                            If Not IsDBNull(DtDataOffice(0).Item("PrefName3")) And Nz(DtDataOffice(0).Item("PrefName3"), "") <> String.Empty Then
                                Dim strPrefNM03 As String = Right(DtDataOffice(0).Item("PrefName3"), 1)
                                If strPrefNM03 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = DtDataOffice(0).Item("PrefName3").Length
                                    Dim zimusyoBudou3 As String = DtDataOffice(0).Item("PrefName3").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_区町村").Value = zimusyoBudou3
                                    Select Case strPrefNM03
                                        Case "区"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 6.5, 1, 11.5, 6)
                                        Case "町"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 9.5, 1, 14.5, 6)
                                        Case "村"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 12.5, 1, 17.5, 6)
                                    End Select
                                End If
                            End If

                            Dim strZimusyoLocation As String
                            ' The "after" location is Address1 and Address2 capped at 40 cells.
                            ' The "before" location at the end of this case is set from the same
                            ' two fields, without the cap.
                            strZimusyoLocation = Nz(DtDataOffice(0).Item("Address1"), "") & Nz(DtDataOffice(0).Item("Address2"), "")
                            Dim intZimusyoLocation As Integer = strZimusyoLocation.Length
                            If intZimusyoLocation > 40 Then
                                intZimusyoLocation = 40
                            End If
                            For j As Integer = 1 To intZimusyoLocation
                                XlsReport1.Cell("**事務所_後_所在地" & j).Value = strZimusyoLocation(j - 1)
                            Next

                            '11.電話
                            Dim strFTel As String = Nz(DtDataOffice(0).Item("TEL"), "")
                            ' Same null and 13-cell rule as for a new office.
                            Dim intFTel As Integer = strFTel.Length
                            If intFTel > 13 Then
                                intFTel = 13
                            End If
                            For j As Integer = 1 To intFTel
                                XlsReport1.Cell("**事務所_後_電話番号" & j).Value = strFTel(j - 1)
                            Next
                            Dim strWorkerCount As String             '従事者数

                            ' The worker count is reloaded for this office and right-aligned into
                            ' four cells, using the same four-digit rule.
                            DtDataOfficeNum = selectQuery.GetOfficeBelongNumData(DtData(i).Item("Yobi1"))
                            strWorkerCount = Nz(DtDataOfficeNum(0)(0), "")
                            Dim intCount As Integer = strWorkerCount.ToString.Length
                            If intCount > 0 Then
                                Select Case intCount
                                    Case 1
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount
                                    Case 2
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(1)
                                    Case 3
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(1)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(2)
                                    Case 4
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = strWorkerCount(1)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(2)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(3)
                                End Select
                            End If
                            '変更前名称
                            XlsReport1.Cell("**事務所_前_名称").Value = Nz(DtData(i).Item("BefMod"), "")
                            '変更前所在地
                            XlsReport1.Cell("**事務所_前_所在地").Value = Nz(DtDataOffice(0).Item("Address1"), "") + Nz(DtDataOffice(0).Item("Address2"), "")


                        ' An "other" change takes its "after" values from the change row itself
                        ' rather than the office record. Yobi3 holds the postal code, Yobi4 the
                        ' city code, Yobi5 and Yobi2 the address and Yobi6 the phone number.
                        Case 8  '４　その他
                            DtDataOffice = selectQuery.GetOfficeData(DtData(i).Item("Yobi1"))
                            ' The page-break rule is the same as in the other cases and is keyed
                            ' on this row's Yobi1.
                            If AllData > 0 Or shosasei <> Nz(DtData(i).Item("Yobi1"), "") And shosasei > 0 Then
                                XlsReport1.Page.End()
                                XlsReport1.Page.Start("Sheet1", "1")
                                setMargin(selectQuery.GetTBDocData(strFileName))
                                Print_HeaderB03_12(lngCompanyCD, 1)
                                shosasei = 0
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            Else
                                AllData = Nz(DtData(i).Item("Yobi1"), "")
                            End If

                            '変更年月日
                            If Not IsDBNull(DtData(i).Item("ModDate")) Then
                                ' ModDate fills the "after" dates. EntryDate below fills the
                                ' "before" dates, and the change kind is set to 2.
                                Dim dteCalDay As Date
                                dteCalDay = mclsCP.gvarNullToEmpty(DtData(i).Item("ModDate"))
                                '　年号を返す
                                Dim yearhinshu As String = String.Empty      '和暦判定用
                                Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                                Dim intDocTypeCD As String = dteCalDay.ToString("gg", ci)

                                Select Case intDocTypeCD
                                    Case "明治"
                                        yearhinshu = "M"
                                    Case "大正"
                                        yearhinshu = "T"
                                    Case "昭和"
                                        yearhinshu = "S"
                                    Case "平成"
                                        yearhinshu = "H"
                                    Case "令和"
                                        yearhinshu = "R"
                                    Case Else
                                        yearhinshu = ""
                                End Select
                                XlsReport1.Cell("**事務所_後_変更年月日1").Value = yearhinshu
                                XlsReport1.Cell("**事務所_後_変更年月日2").Value = CInt(dteCalDay.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日3").Value = CInt(dteCalDay.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**事務所_後_変更年月日4").Value = dteCalDay.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日5").Value = dteCalDay.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日6").Value = dteCalDay.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_変更年月日7").Value = dteCalDay.ToString("dd", ci).Substring(1, 1)
                            End If
                            ' A null EntryDate leaves the "before" date cells untouched on this
                            ' page.
                            If Not IsDBNull(DtData(i).Item("EntryDate")) Then
                                Dim dteCalDay As Date
                                dteCalDay = mclsCP.gvarNullToEmpty(DtData(i).Item("EntryDate"))
                                '　年号を返す
                                Dim yearhinshu As String = String.Empty      '和暦判定用
                                Dim ci As CultureInfo = New CultureInfo("ja-JP", True)
                                ci.DateTimeFormat.Calendar = New JapaneseCalendar()
                                Dim intDocTypeCD As String = dteCalDay.ToString("gg", ci)

                                Select Case intDocTypeCD
                                    Case "明治"
                                        yearhinshu = "M"
                                    Case "大正"
                                        yearhinshu = "T"
                                    Case "昭和"
                                        yearhinshu = "S"
                                    Case "平成"
                                        yearhinshu = "H"
                                    Case "令和"
                                        yearhinshu = "R"
                                    Case Else
                                        yearhinshu = ""
                                End Select
                                ' These use the same seven-cell layout as above, filled from
                                ' EntryDate.
                                XlsReport1.Cell("**事務所_前_変更年月日1").Value = yearhinshu
                                XlsReport1.Cell("**事務所_前_変更年月日2").Value = CInt(dteCalDay.ToString("yy", ci).Substring(0, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日3").Value = CInt(dteCalDay.ToString("yy", ci).Substring(1, 1))
                                XlsReport1.Cell("**事務所_前_変更年月日4").Value = dteCalDay.ToString("MM", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日5").Value = dteCalDay.ToString("MM", ci).Substring(1, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日6").Value = dteCalDay.ToString("dd", ci).Substring(0, 1)
                                XlsReport1.Cell("**事務所_前_変更年月日7").Value = dteCalDay.ToString("dd", ci).Substring(1, 1)
                            End If
                            '事務所_変更区分(2:事務所_後_)
                            XlsReport1.Cell("**事務所_変更区分").Value = "2"

                            '事務所_後_事務所の別(1:主たる事務所)(2:従たる事務所)
                            If DtDataOffice(0).Item("CentralOfficeFlg") Then
                                ' The office kind still comes from the office record's
                                ' CentralOfficeFlg, even though the address fields come from the
                                ' change row.
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "1"
                                'add st 2024.01.29
                                XlsReport1.Cell("**事務所の別").Value = "1"
                                'add ed 2024.01.29
                            Else
                                XlsReport1.Cell("**事務所_後_事務所の別").Value = "2"
                                'add st 2024.01.29
                                XlsReport1.Cell("**事務所の別").Value = "2"
                                'add ed 2024.01.29
                            End If

                            '10.事務所の名称
                            Dim strZimusyoMei As String = Nz(DtData(i).Item("AftMod"), "")
                            ' The new name comes from AftMod, capped at 20 characters. The plain
                            ' office-name cell gets BefMod.
                            Dim intZimusyoMei As Integer = strZimusyoMei.Length
                            If intZimusyoMei > 20 Then
                                intZimusyoMei = 20
                            End If
                            For j As Integer = 1 To intZimusyoMei
                                XlsReport1.Cell("**事務所_後_名称" & j).Value = strZimusyoMei(j - 1)
                            Next
                            'add st 2024.01.29
                            XlsReport1.Cell("**事務所の名称").Value = Nz(DtData(i).Item("BefMod"), "")
                            'add ed 2024.01.29

                            ''変更後郵便番号
                            If Not IsDBNull(DtData(i).Item("Yobi3")) AndAlso DtData(i).Item("Yobi3") <> "" Then
                                ' The postal code is taken from Yobi3 with the same position rule
                                ' as the office postal code. A non-empty value shorter than 8
                                ' characters throws and ends in a False return.
                                XlsReport1.Cell("**事務所_後_郵便番号1").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(0, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号2").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(1, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号3").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(2, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号4").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(4, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号5").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(5, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号6").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(6, 1)
                                XlsReport1.Cell("**事務所_後_郵便番号7").Value = Nz(DtData(i).Item("Yobi3"), "").Substring(7, 1)
                            End If

                            '市区町村コード
                            Dim strPrefCD As String
                            ' The city code comes from Yobi4, with null treated as 0, and it is
                            ' split into six single-character cells.
                            strPrefCD = mclsCP.CalctCityCD(Nz(DtData(i).Item("Yobi4"), 0), False)
                            For j As Integer = 1 To 6
                                XlsReport1.Cell("**事務所_後_市区町村コード" & j).Value = Mid(strPrefCD, j, 1)

                            Next

                            ''所在地
                            cityData2 = selectQuery.GetCityCDData(Nz(DtData(i).Item("Yobi4"), 0))

                            ' The three name parts come from the city lookup for Yobi4, and that
                            ' lookup must return a row. Only DBNull is tested here. An empty name
                            ' still passes, but Right returns an empty string, so the inner check
                            ' skips it.
                            If Not IsDBNull(cityData2(0).Item("PrefName1")) Then
                                Dim strPrefNM01 As String = Right(cityData2(0).Item("PrefName1"), 1)
                                If strPrefNM01 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = cityData2(0).Item("PrefName1").Length
                                    Dim zimusyoBudou3 As String = cityData2(0).Item("PrefName1").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_都道府県").Value = zimusyoBudou3
                                    Select Case strPrefNM01
                                        Case "都"
                                            ' In this case the shapes sit half a unit lower (top
                                            ' 1.5, bottom 6.5) than in the addition and location
                                            ' cases. The left offsets are unchanged.
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 6, 1.5, 11, 6.5)
                                        Case "道"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 9, 1.5, 14, 6.5)
                                        Case "府"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 12, 1.5, 17, 6.5)
                                        Case "県"
                                            XlsReport1.Cell("T36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 15, 1.5, 20, 6.5)
                                    End Select
                                End If
                            End If
                            ' The second name part uses the same 市, 郡 and 区 suffix rule and
                            ' offsets, with the same 1.5 to 6.5 vertical span.
                            If Not IsDBNull(cityData2(0).Item("PrefName2")) Then
                                Dim strPrefNM02 As String = Right(cityData2(0).Item("PrefName2"), 1)
                                If strPrefNM02 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = cityData2(0).Item("PrefName2").Length
                                    Dim zimusyoBudou3 As String = cityData2(0).Item("PrefName2").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_市郡区").Value = zimusyoBudou3

                                    Select Case strPrefNM02
                                        Case "市"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 7.5, 1.5, 12.5, 6.5)
                                        Case "郡"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 10.5, 1.5, 15.5, 6.5)
                                        Case "区"
                                            XlsReport1.Cell("Z36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 13.5, 1.5, 18.5, 6.5)
                                    End Select
                                End If
                            End If
                            ' The third name part uses the same 区, 町 and 村 suffix rule as the
                            ' other cases.
                            If Not IsDBNull(cityData2(0).Item("PrefName3")) Then
                                Dim strPrefNM03 As String = Right(cityData2(0).Item("PrefName3"), 1)
                                If strPrefNM03 <> String.Empty Then
                                    Dim zimusyoBudou1 As String = cityData2(0).Item("PrefName3").Length
                                    Dim zimusyoBudou3 As String = cityData2(0).Item("PrefName3").Substring(0, zimusyoBudou1 - 1)
                                    XlsReport1.Cell("**事務所_区町村").Value = zimusyoBudou3
                                    Select Case strPrefNM03
                                        Case "区"
                                            ' The AF36 offsets here are 7.5, 10.5 and 13.5, one
                                            ' unit right of the 6.5, 9.5 and 12.5 used in the
                                            ' addition and location cases.
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 7.5, 1.5, 12.5, 6.5)
                                        Case "町"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 10.5, 1.5, 15.5, 6.5)
                                        Case "村"
                                            XlsReport1.Cell("AF36").Drawing.AddShape(CType(35, AdvanceSoftware.VBReport8.ShapeType), 13.5, 1.5, 18.5, 6.5)
                                    End Select
                                End If
                            End If


                            Dim strZimusyoLocation As String
                            ' The address is Yobi5 followed by Yobi2, capped at 40 cells.
                            strZimusyoLocation = Nz(DtData(i).Item("Yobi5"), "") & Nz(DtData(i).Item("Yobi2"), "")
                            Dim intZimusyoLocation As Integer = strZimusyoLocation.Length
                            If intZimusyoLocation > 40 Then
                                intZimusyoLocation = 40
                            End If
                            For j As Integer = 1 To intZimusyoLocation
                                XlsReport1.Cell("**事務所_後_所在地" & j).Value = strZimusyoLocation(j - 1)
                            Next
                            '電話
                            Dim strFTel As String = Nz(DtData(i).Item("Yobi6"), "")
                            ' The phone number from Yobi6 fills at most 13 cells. A null value
                            ' writes nothing.
                            Dim intFTel As Integer = strFTel.Length
                            If intFTel > 13 Then
                                intFTel = 13
                            End If
                            For j As Integer = 1 To intFTel
                                XlsReport1.Cell("**事務所_後_電話番号" & j).Value = strFTel(j - 1)
                            Next

                            Dim strWorkerCount As String             '従事者数

                            ' The worker count still comes from the office's own data through
                            ' Yobi1, using the same right-aligned four-cell rule. The previous
                            ' name comes from BefMod and the previous location from the row's
                            ' Note.
                            DtDataOfficeNum = selectQuery.GetOfficeBelongNumData(DtData(i).Item("Yobi1"))
                            strWorkerCount = Nz(DtDataOfficeNum(0)(0), "")
                            Dim intCount As Integer = strWorkerCount.ToString.Length
                            If intCount > 0 Then
                                Select Case intCount
                                    Case 1
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount
                                    Case 2
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(1)
                                    Case 3
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = ""
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(1)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(2)
                                    Case 4
                                        XlsReport1.Cell("**事務所_後_従事者数1").Value = strWorkerCount(0)
                                        XlsReport1.Cell("**事務所_後_従事者数2").Value = strWorkerCount(1)
                                        XlsReport1.Cell("**事務所_後_従事者数3").Value = strWorkerCount(2)
                                        XlsReport1.Cell("**事務所_後_従事者数4").Value = strWorkerCount(3)
                                End Select
                            End If
                            '変更前名称
                            XlsReport1.Cell("**事務所_前_名称").Value = Nz(DtData(i).Item("BefMod"), "")
                            '変更前所在地
                            XlsReport1.Cell("**事務所_前_所在地").Value = Nz(DtData(i).Item("Note"), "")

                    End Select

                Next
            End Using

            ' Closes the last page and then the report. This must happen after the loop so the
            ' final row's page is kept. It also runs when no row matched, leaving a single page
            ' with only the header.
            XlsReport1.Page.End()
            XlsReport1.Report.End()

            ' レポートの印刷処理
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.NoError Then
                ' The document is handed back only when the engine reports NoError. Otherwise
                ' objDocument keeps the caller's value and the method returns False.
                objDocument = XlsReport1.Document
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' Any exception, including a missing office row, city row or a short postal code, is
            ' logged with its stack trace. The method then returns False, and objDocument is not
            ' assigned.
            gErrMsg("clsPrintDocment - PrintXlsB03_12_1", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try

    End Function
End Class
