Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment


    ''' <summary>
    ''' Fills the change-notification template and hands the finished document back through
    ''' objDocument. It returns True only when the report engine ends with no error. objDocument is
    ''' assigned only in that case; on False it keeps whatever the caller passed in.
    ''' </summary>
    Public Function PrintXlsD01_0(ByRef objDocument As AdvanceSoftware.VBReport8.Document,
                                      lngCompanyCD As Long,
                                      strFileName As String, lngID As Long) As Boolean

        ' Everything from choosing the template to handing back the document sits inside this Try.
        ' A failed lookup, a missing row 0, an out-of-range Substring or a bad conversion anywhere
        ' below therefore ends in the Catch, and the function returns False instead of throwing to
        ' the caller.
        Try
            Dim arAColList As New ArrayList
            Dim arAColList2 As New ArrayList
            ' The print options are copied into locals once, before the report starts. Of these,
            ' DateAddDate decides whether the filing date is printed, and lngSenderProxyApply
            ' decides whether the agent block is printed.
            Dim intCopies As Integer = gPrtOption.intPrintCopies
            Dim DateAddDate As DateTime = gPrtOption.dateAddDate
            Dim strSenderWorkCD As String = gPrtOption.strWorkCD
            Dim SenderApplicant As Boolean = gPrtOption.blnApplicant
            Dim lngSenderProxyApply As Long = gPrtOption.blnProxyApply
            Dim SenderPrefForm As Boolean = gPrtOption.blnPrefForm
            Dim lngSenderPrefID As Long = gPrtOption.lngPrefCD
            Dim blnFormalityAgent As Boolean = gPrtOption.blnFormalityAgent
            Dim lngUserInfoID As Long = gPrtOption.lngUserInfoID

            ' These views are filled from clsApplication lookups inside the Using block. dvTBCity
            ' and dvLicenseHoldersDefine are reassigned on each row that needs them, so each one
            ' holds only the lookup for the row being handled.
            Dim dvTBRegist As DataView
            Dim dvTBPrintSeq As DataView
            Dim dvUser As DataView
            Dim dvStaff As DataView
            Dim dvTBCity As DataView
            Dim dvLicenseHoldersDefine As DataView


            ' The default template is the form name plus ".xls". A user layout replaces it, and
            ' its name is appended as-is with no extension added, so it must carry its own.
            Me.XlsReport1.FileName = gstrFromFilePath & strFileName & ".xls"
            ' An empty layout name keeps the default template path built just above.
            If gPrtOption.strUserLayoutName <> String.Empty Then
                ' The user layout is read from the configured user-form folder rather than
                ' gstrFromFilePath, so the folder and the file name both change.
                Me.XlsReport1.FileName = gConfigOption.strPathFormFileUser & gPrtOption.strUserLayoutName
            End If

            ' Start, File and Page.Start must run in this order before any cell or shape is
            ' written to "Sheet1".
            Me.XlsReport1.Report.Start()
            ' File opens the template chosen above, so FileName must already hold its final value
            ' when this runs.
            Me.XlsReport1.Report.File()
            ' Only this one page is opened. Every change row in the loop below therefore lands on
            ' the same sheet, which is why rows of the same type overwrite each other's cells.
            Me.XlsReport1.Page.Start("Sheet1", "1")

            ' Sets the page margins from this form's own settings row. It runs before any cell is
            ' filled.
            Using objApply As New clsApplication
                'TBdocData取得
                setMargin(objApply.GetTBDocData(strFileName))
            End Using

            '黒塗り座標設定
            XlsReport1.Cell("").Drawing.FillColor = Color.Black
            ' These drawing settings are applied through the empty cell reference, and the four
            ' triangles below are drawn with them: black fill, black line and weight 3.0.
            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3.0

            ' The triangles are drawn on every run that gets this far, before any data is read, at
            ' fixed offsets inside their anchor cells. H25's box starts 1.3 further left than the
            ' other three, which all share the 3.8 to 4.7 by 1.2 to 2.0 box.
            XlsReport1.Cell("H25").Drawing.AddShape(ShapeType.Triangle, 2.5, 1.2, 3.4, 2.0)

            XlsReport1.Cell("H36").Drawing.AddShape(ShapeType.Triangle, 3.8, 1.2, 4.7, 2.0)

            XlsReport1.Cell("H44").Drawing.AddShape(ShapeType.Triangle, 3.8, 1.2, 4.7, 2.0)

            XlsReport1.Cell("H52").Drawing.AddShape(ShapeType.Triangle, 3.8, 1.2, 4.7, 2.0)

            ' Resets the fill to transparent and thins the line before the ellipses and lines
            ' added later. Without this, the suffix circles would come out as solid black blobs.
            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            ' This second clsApplication instance serves every lookup from here to the end of the
            ' row loop. It is disposed only after the loop finishes, so the city and
            ' licensing-authority lookups made inside the loop all go through it.
            Using objApplication As New clsApplication

                ' Every row of this view is one change entry. Row 0 must exist: its Yobi1 selects
                ' the licence holder and the staff record, so an empty view throws, is caught
                ' below, and the print returns False.
                dvTBRegist = objApplication.GetDocData(lngID)


                ' The licence holder lookup is keyed by row 0's Yobi1, and Nz passes Nothing when
                ' that column is DBNull. The same key is used again for the staff lookup further
                ' down, so both blocks describe the person on the first change row.
                dvTBPrintSeq = objApplication.GetLicenseHolderDataFromApply(Nz(dvTBRegist(0)("Yobi1"), Nothing))

                ' The user row is used only for the agent block. An empty view does not fail here;
                ' it fails at the first dvUser(0) read, and only when the proxy flag is set.
                dvUser = objApplication.GetUserData(gPrtOption.lngUserInfoID)

                ' Cancellation is checked after the data is read but before any field is written.
                ' The report has already been started at this point.
                If gPrintCancel = True Then
                    ' Returning here leaves objDocument exactly as the caller passed it, the same
                    ' as any other False result.
                    Return False
                End If

                ' The agent's proxy flag is held in a Long. Any non-zero value, including True
                ' stored as -1, prints the agent block; zero leaves it blank.
                If lngSenderProxyApply Then
                    ' All six agent fields are read from row 0 of the user view, and none of them
                    ' goes through Nz, so a DBNull column is assigned to its cell as DBNull.
                    Me.XlsReport1.Cell("**代理人_郵便番号").Value = dvUser(0)("ZipCD")
                    Me.XlsReport1.Cell("**代理人_所在地1").Value = dvUser(0)("Address1")
                    Me.XlsReport1.Cell("**代理人_所在地2").Value = dvUser(0)("Address2")
                    Me.XlsReport1.Cell("**代理人_氏名").Value = dvUser(0)("DaihyouNM")
                    Me.XlsReport1.Cell("**代理人_TEL").Value = dvUser(0)("TEL")
                    Me.XlsReport1.Cell("**代理人_FAX").Value = dvUser(0)("FAX")
                End If

                ' Flg is set to False right before it is tested, so the governor name below is
                ' written on every run that reaches this point.
                Dim Flg As Boolean = False

                If Flg = False Then
                    ' A licence holder view with no row 0 throws here, and the print returns
                    ' False.
                    Me.XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dvTBPrintSeq(0)("LicenseHoldersNM"))
                End If

                ' This is set to the number of change rows just before the loop starts.
                Dim intRowMax As Integer

                ' DateAddDate is a DateTime, so only the comparison with Nothing
                ' (DateTime.MinValue) can skip the filing date. An unset date leaves the era,
                ' year, month and day cells blank.
                If IsDBNull(DateAddDate) = False Then
                    If DateAddDate <> Nothing Then
                        Dim dtSakuseiDate As DateTime

                        dtSakuseiDate = CDate(mclsCP.gvarNullToEmpty(DateAddDate))
                        Dim strTodayString As String = String.Empty
                        ' With the Japanese calendar, "gg" gives the era name and "yy" the
                        ' two-digit year within that era. For example, 2020-04-01 gives 令和, "02",
                        ' "04", "01"; CInt turns these into 2, 4 and 1 for the filing date.
                        Dim culture As New Globalization.CultureInfo("ja-JP", True)
                        ' Replacing the calendar on this culture instance is what makes "gg" and
                        ' "yy" give era values. With the default calendar of a plain ja-JP
                        ' culture, "yy" would give the Western year instead.
                        culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                        ''指定された時刻を設定する
                        Me.XlsReport1.Cell("**提出日_元号").Value = dtSakuseiDate.ToString("gg", culture)
                        Me.XlsReport1.Cell("**提出日_年").Value = CInt(dtSakuseiDate.ToString("yy", culture))

                        Me.XlsReport1.Cell("**提出日_月").Value = CInt(dtSakuseiDate.ToString("MM", culture))
                        Me.XlsReport1.Cell("**提出日_日").Value = CInt(dtSakuseiDate.ToString("dd", culture))

                    End If
                End If

                ' The staff lookup reuses row 0's Yobi1. Every cell from here to the end of the
                ' registration number reads dvStaff row 0, so a key with no staff row makes the
                ' next line throw and the print return False.
                dvStaff = objApplication.GetStaffData(Nz(dvTBRegist(0)("Yobi1"), Nothing))

                ' Unlike the agent fields, the name goes through Nz, so a DBNull name prints as an
                ' empty cell.
                Me.XlsReport1.Cell("**申請者_氏名").Value = Nz(dvStaff(0)("NM"), "")
                ' A DBNull birthday leaves the era, year, month and day cells blank. No default
                ' date is printed in their place.
                If IsDBNull(dvStaff(0)("Birthday")) = False Then
                    Dim dtSakuseiDate As DateTime
                    dtSakuseiDate = CDate(mclsCP.gvarNullToEmpty(dvStaff(0)("Birthday")))
                    Dim strTodayString As String = String.Empty
                    ' A new culture with its own JapaneseCalendar is built for each date block.
                    ' The same pattern repeats in every dated section of the loop.
                    Dim culture As New Globalization.CultureInfo("ja-JP", True)
                    culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                    ''指定された時刻を設定する
                    Me.XlsReport1.Cell("**申請者_生年月日_元号").Value = dtSakuseiDate.ToString("gg", culture)
                    ' Only the birth year goes through CInt. Month and day stay as two-character
                    ' strings such as "04", so they keep their leading zero.
                    Me.XlsReport1.Cell("**申請者_生年月日_年").Value = CInt(dtSakuseiDate.ToString("yy", culture))

                    Me.XlsReport1.Cell("**申請者_生年月日_月").Value = dtSakuseiDate.ToString("MM", culture)
                    Me.XlsReport1.Cell("**申請者_生年月日_日").Value = dtSakuseiDate.ToString("dd", culture)

                End If

                ' These lengths decide how many zeros are written ahead of each part of the
                ' registration number. Both stay 0 when RegistNumber1 is DBNull, but in that case
                ' none of the number cells is written at all, including the ninth.
                Dim registNumber1Length As Integer
                Dim registNumber2Length As Integer

                ' The registration number is written one digit per cell. RegistNumber1 fills two
                ' cells, left-padded with 0 when it has one digit. Any other length leaves both
                ' cells blank.
                If IsDBNull(dvStaff(0)("RegistNumber1")) = False Then
                    ' Nz turns a DBNull part into "". A missing RegistNumber2 therefore measures 0
                    ' and, through the Select below, leaves cells 3 to 8 blank even when
                    ' RegistNumber1 printed.
                    registNumber1Length = Nz(dvStaff(0)("RegistNumber1"), "").Length
                    registNumber2Length = Nz(dvStaff(0)("RegistNumber2"), "").Length

                    If registNumber1Length = 1 Then
                        ' The padding is written as the Integer 0, while the digits are
                        ' one-character strings. A value of "7" therefore prints 0 and "7" in the
                        ' two cells.
                        Me.XlsReport1.Cell("**申請時の登録番号1").Value = 0
                        Me.XlsReport1.Cell("**申請時の登録番号2").Value = Nz(dvStaff(0)("RegistNumber1"), "").Substring(0, 1)
                    ElseIf registNumber1Length = 2 Then
                        ' A two-character RegistNumber1 is split one character per cell, exactly
                        ' as stored.
                        Me.XlsReport1.Cell("**申請時の登録番号1").Value = Nz(dvStaff(0)("RegistNumber1"), "").Substring(0, 1)
                        Me.XlsReport1.Cell("**申請時の登録番号2").Value = Nz(dvStaff(0)("RegistNumber1"), "").Substring(1, 1)
                    End If

                    ' RegistNumber2 is right-aligned into cells 3 to 8, with 0 in the unused
                    ' leading cells. For example, "1234" prints 0,0,1,2,3,4. A length of 0 or over
                    ' 6 matches no case and leaves all six cells blank.
                    Select Case registNumber2Length
                        ' Six characters fill cells 3 to 8 one-to-one with no padding. For
                        ' example, "123456" prints 1, 2, 3, 4, 5, 6.
                        Case 6
                            Me.XlsReport1.Cell("**申請時の登録番号3").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(0, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号4").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(1, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号5").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(2, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(3, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(4, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(5, 1)
                        ' Five characters need one leading 0. For example, "12345" prints 0, 1, 2,
                        ' 3, 4, 5.
                        Case 5
                            Me.XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号4").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(0, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号5").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(1, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(2, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(3, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(4, 1)
                        Case 4
                            Me.XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号5").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(0, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(1, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(2, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(3, 1)
                        ' Three characters get three zeros in front. For example, "321" prints 0,
                        ' 0, 0, 3, 2, 1.
                        Case 3
                            Me.XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号5").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号6").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(0, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(1, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(2, 1)
                        ' Two characters fill only cells 7 and 8, after four zeros.
                        Case 2
                            Me.XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号5").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号6").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号7").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(0, 1)
                            Me.XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(1, 1)
                        ' A single character lands in cell 8 after five zeros. For example, "9"
                        ' prints 0, 0, 0, 0, 0, 9.
                        Case 1
                            Me.XlsReport1.Cell("**申請時の登録番号3").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号4").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号5").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号6").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号7").Value = 0
                            Me.XlsReport1.Cell("**申請時の登録番号8").Value = Nz(dvStaff(0)("RegistNumber2"), "").Substring(0, 1)
                    End Select
                    ' RegistNumber3 goes into its single cell unsplit.
                    Me.XlsReport1.Cell("**申請時の登録番号9").Value = Nz(dvStaff(0)("RegistNumber3"), "")
                End If
                ' Each row fills only the section for its Modtype. If two rows share a type, the
                ' later row overwrites the earlier one's cells; cells it does not reach keep the
                ' earlier values.
                intRowMax = dvTBRegist.Count
                ' Rows are handled in view order, so when two rows share a Modtype the one later
                ' in dvTBRegist wins. An empty view never reaches this loop, because row 0 was
                ' already read above.
                For ix As Integer = 0 To intRowMax - 1

                    ' Modtypes 31 to 34 each fill one section of the form, in this order: name,
                    ' address, registered domicile and trade name. A row with any other numeric
                    ' Modtype writes nothing.
                    Select Case Nz(dvTBRegist(ix)("Modtype"), "")
                        Case 31
                            ' A DBNull EntryDate leaves the seven date cells of the new name
                            ' blank. The reading and the names below are still written.
                            If IsDBNull(dvTBRegist(ix)("EntryDate")) = False Then
                                Dim dtTBRegistDate As DateTime
                                ' The IsDBNull test above is what keeps a DBNull out of this CDate
                                ' conversion.
                                dtTBRegistDate = CDate(mclsCP.gvarNullToEmpty(dvTBRegist(ix)("EntryDate")))
                                Dim strTBRegistDateString As String = String.Empty
                                Dim culture As New Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                ' Only eras from Meiji on are mapped to a single letter; any other
                                ' era prints an empty letter cell. The year and month-day parts
                                ' are split into single digits. For example, 1990-07-15 gives H,
                                ' 0, 2, "0", "7", "1", "5": the year digits become Integers, while
                                ' month and day stay strings.
                                Dim strG As String = dtTBRegistDate.ToString("gg", culture)
                                Select Case strG
                                    Case "明治"
                                        strTBRegistDateString = "M"
                                    Case "大正"
                                        strTBRegistDateString = "T"
                                    Case "昭和"
                                        strTBRegistDateString = "S"
                                    Case "平成"
                                        strTBRegistDateString = "H"
                                    Case "令和"
                                        strTBRegistDateString = "R"
                                    Case Else
                                        strTBRegistDateString = ""
                                End Select
                                ' Cell 1 takes the era letter, and cells 2 to 7 take single
                                ' characters of the two-digit year, month and day. For example,
                                ' 2019-05-01 prints R, 0, 1, "0", "5", "0", "1".
                                Me.XlsReport1.Cell("**氏名_後_変更年月日1").Value = strTBRegistDateString
                                ' Each year digit is converted on its own, so a leading zero is
                                ' kept as the Integer 0 in cell 2. When the whole year goes
                                ' through CInt, as in the filing and birth dates, the leading zero
                                ' is dropped.
                                Me.XlsReport1.Cell("**氏名_後_変更年月日2").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(0, 1))

                                Me.XlsReport1.Cell("**氏名_後_変更年月日3").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(1, 1))
                                Me.XlsReport1.Cell("**氏名_後_変更年月日4").Value = dtTBRegistDate.ToString("MM", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**氏名_後_変更年月日5").Value = dtTBRegistDate.ToString("MM", culture).Substring(1, 1)
                                Me.XlsReport1.Cell("**氏名_後_変更年月日6").Value = dtTBRegistDate.ToString("dd", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**氏名_後_変更年月日7").Value = dtTBRegistDate.ToString("dd", culture).Substring(1, 1)
                            End If

                            '氏名_後フリガナ1から20まで
                            If IsDBNull(dvTBRegist(ix)("Yobi3")) = False Then
                                ' The reading is converted to half-width before counting. A voiced
                                ' kana such as ガ becomes two characters (ｶﾞ), so the 20-cell cap
                                ' applies to the converted length.
                                Dim strTemp As String = StrConv(Nz(dvTBRegist(ix)("Yobi3"), ""), VbStrConv.Narrow)
                                ' The two branches together write min(length, 20) characters;
                                ' anything past the 20th is dropped without notice.
                                If strTemp.Length <= 20 Then
                                    For i As Integer = 0 To strTemp.Length - 1
                                        ' Each character is placed four columns further from the
                                        ' named cell, so the 20 characters use every fourth
                                        ' column.
                                        Me.XlsReport1.Cell("**氏名_後_フリガナ", i * 4, 0).Value = strTemp.Chars(i)
                                    Next
                                ElseIf strTemp.Length > 20 Then
                                    ' Only indexes 0 to 19 are read. A 25-character reading
                                    ' therefore prints its first 20 characters and loses the last
                                    ' five.
                                    For i As Integer = 0 To 19
                                        Me.XlsReport1.Cell("**氏名_後_フリガナ", i * 4, 0).Value = strTemp.Chars(i)
                                    Next
                                End If
                            End If

                            ' The new name is not converted to half-width, unlike the reading, and
                            ' it is capped at 20 cells the same way.
                            If IsDBNull(dvTBRegist(ix)("AftMod")) = False Then
                                ' Full-width characters stay full-width here, so each kanji or
                                ' kana takes exactly one of the 20 cells.
                                Dim strTemp As String = Nz(dvTBRegist(ix)("AftMod"), "")
                                If strTemp.Length <= 20 Then
                                    For i As Integer = 0 To strTemp.Length - 1
                                        ' This uses the same four-column step as the reading, so
                                        ' each character of the name lands in its own box.
                                        Me.XlsReport1.Cell("**氏名_後_氏名", i * 4, 0).Value = strTemp.Chars(i)
                                    Next
                                ElseIf strTemp.Length > 20 Then
                                    For i As Integer = 0 To 19
                                        Me.XlsReport1.Cell("**氏名_後_氏名", i * 4, 0).Value = strTemp.Chars(i)
                                    Next
                                End If
                            End If

                            ' The previous reading and name each go whole into one cell, with no
                            ' split and no length cap.
                            Me.XlsReport1.Cell("**氏名_前_フリガナ").Value = StrConv(Nz(dvTBRegist(ix)("Yobi2"), Nothing), VbStrConv.Narrow)
                            ' The cell is given Nothing when BefMod is DBNull.
                            Me.XlsReport1.Cell("**氏名_前_氏名").Value = Nz(dvTBRegist(ix)("BefMod"), Nothing)


                        ' The address change section fills the change date, postal code, city
                        ' code, the prefecture, city and town with their suffix circles, the new
                        ' address and phone, and the previous address.
                        Case 32
                            ' Without an EntryDate, the seven date cells of this section stay
                            ' blank, and everything after the date block still prints.
                            If IsDBNull(dvTBRegist(ix)("EntryDate")) = False Then
                                Dim dtTBRegistDate As DateTime
                                dtTBRegistDate = CDate(mclsCP.gvarNullToEmpty(dvTBRegist(ix)("EntryDate")))
                                Dim strTBRegistDateString As String = String.Empty
                                Dim culture As New Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                Dim strG As String = dtTBRegistDate.ToString("gg", culture)
                                Select Case strG
                                    Case "明治"
                                        strTBRegistDateString = "M"
                                    Case "大正"
                                        strTBRegistDateString = "T"
                                    Case "昭和"
                                        strTBRegistDateString = "S"
                                    Case "平成"
                                        strTBRegistDateString = "H"
                                    Case "令和"
                                        strTBRegistDateString = "R"
                                    Case Else
                                        strTBRegistDateString = ""
                                End Select
                                ' This uses the same layout as the name section's date. For
                                ' example, 1999-12-31 falls in 平成 11 and prints H, 1, 1, "1", "2",
                                ' "3", "1" in cells 1 to 7.
                                Me.XlsReport1.Cell("**住所_後_変更年月日1").Value = strTBRegistDateString
                                Me.XlsReport1.Cell("**住所_後_変更年月日2").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(0, 1))

                                Me.XlsReport1.Cell("**住所_後_変更年月日3").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(1, 1))
                                Me.XlsReport1.Cell("**住所_後_変更年月日4").Value = dtTBRegistDate.ToString("MM", culture).Substring(0, 1)
                                Me.XlsReport1.Cell("**住所_後_変更年月日5").Value = dtTBRegistDate.ToString("MM", culture).Substring(1, 1)
                                Me.XlsReport1.Cell("**住所_後_変更年月日6").Value = dtTBRegistDate.ToString("dd", culture).Substring(0, 1)
                                Me.XlsReport1.Cell("**住所_後_変更年月日7").Value = dtTBRegistDate.ToString("dd", culture).Substring(1, 1)
                            End If
                            '住所_後_郵便番号1
                            If IsDBNull(dvTBRegist(ix)("Yobi2")) = False AndAlso dvTBRegist(ix)("Yobi2") <> "" Then

                                ' Indexes 0 to 2 and 4 to 7 are read and index 3 is skipped, so
                                ' the value is read as an eight-character code with a separator in
                                ' the fourth place: "123-4567" prints 1, 2, 3 and then 4, 5, 6, 7.
                                ' A non-empty value shorter than eight characters throws at the
                                ' first index past its end, and the whole print returns False.
                                Me.XlsReport1.Cell("**住所_後_郵便番号1").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(0, 1)
                                Me.XlsReport1.Cell("**住所_後_郵便番号2").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(1, 1)
                                Me.XlsReport1.Cell("**住所_後_郵便番号3").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(2, 1)
                                Me.XlsReport1.Cell("**住所_後_郵便番号4").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(4, 1)
                                Me.XlsReport1.Cell("**住所_後_郵便番号5").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(5, 1)
                                Me.XlsReport1.Cell("**住所_後_郵便番号6").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(6, 1)
                                Me.XlsReport1.Cell("**住所_後_郵便番号7").Value = Nz(dvTBRegist(ix)("Yobi2"), "").Substring(7, 1)

                            End If

                            '住所_後_市区町村コード1~6
                            Dim strCity As String = mclsCP.CalctCityCD(Nz(dvTBRegist(ix)("Yobi3"), 0), False)

                            ' Mid returns an empty string past the end of its input. A result
                            ' shorter than six characters therefore leaves the trailing cells
                            ' blank instead of throwing, and a longer one prints only its first
                            ' six characters.
                            For i As Integer = 1 To 6
                                Me.XlsReport1.Cell("**住所_後_市区町村コード" & i).Value = Mid(strCity, i, 1)
                            Next

                            ' A blank Yobi3 is replaced with 0 in the view row itself, so the
                            ' lookup gets a numeric key. The change stays in dvTBRegist after this
                            ' call.
                            If Nz(dvTBRegist(ix)("Yobi3"), "") = "" Then
                                dvTBRegist(ix)("Yobi3") = 0
                            End If
                            ' The step above ensures this key is never an empty string. dvTBCity
                            ' is replaced on each address or domicile row, so the circles below
                            ' follow this row's key.
                            dvTBCity = objApplication.GetCityCDData(Nz(dvTBRegist(ix)("Yobi3"), 0))

                            ' No matching city row leaves the prefecture, city and town fields
                            ' blank and draws no circles.
                            If dvTBCity.Count > 0 Then
                                Dim strTmp As String
                                ' A DBNull prefecture name leaves its cell blank and draws no
                                ' circle. The city and town parts are still tested on their own.
                                If IsDBNull(dvTBCity(0)("PrefName1")) = False Then
                                    ' The last character is treated as the suffix. The rest is
                                    ' printed, and the suffix is marked by circling the matching
                                    ' printed choice at a fixed offset in BS31. For example, a
                                    ' value ending in 都 prints the part before it and circles the
                                    ' first choice.
                                    strTmp = Microsoft.VisualBasic.Strings.Right(dvTBCity(0)("PrefName1"), 1)
                                    ' Right returns an empty string for an empty name. This test
                                    ' therefore keeps an empty PrefName1 away from the Substring,
                                    ' which would be asked for a length of -1.
                                    If strTmp <> String.Empty Then
                                        ' Only a suffix listed in the Select gets a circle. Any
                                        ' other last character is still stripped from the printed
                                        ' text, but nothing is circled.
                                        Dim strLengthOfFirst As String = dvTBCity(0)("PrefName1").Length
                                        Dim strValueOfFirst As String = dvTBCity(0)("PrefName1").Substring(0, strLengthOfFirst - 1)
                                        Me.XlsReport1.Cell("**住所_後_都道府県").Value = strValueOfFirst

                                        Select Case strTmp
                                            Case "都"
                                                ' The four prefecture choices sit at left offsets
                                                ' 1.1, 4.6, 7.4 and 10.5 in BS31. Every ellipse
                                                ' spans 5.0 in both directions, so moving a circle
                                                ' means shifting both of its x values together.
                                                Me.XlsReport1.Cell("BS31").Drawing.AddShape(ShapeType.Ellipse, 1.1, 1.0, 6.1, 6.0)
                                            Case "道"
                                                Me.XlsReport1.Cell("BS31").Drawing.AddShape(ShapeType.Ellipse, 4.6, 1.0, 9.6, 6.0)
                                            Case "府"
                                                Me.XlsReport1.Cell("BS31").Drawing.AddShape(ShapeType.Ellipse, 7.4, 1.0, 12.4, 6.0)
                                            Case "県"
                                                Me.XlsReport1.Cell("BS31").Drawing.AddShape(ShapeType.Ellipse, 10.5, 1.0, 15.5, 6.0)
                                        End Select
                                    End If
                                End If
                                ' The city level is handled like the prefecture: the last
                                ' character is stripped, the rest is printed, and the matching
                                ' choice is circled in CM31.
                                If IsDBNull(dvTBCity(0)("PrefName2")) = False Then
                                    strTmp = Microsoft.VisualBasic.Strings.Right(dvTBCity(0)("PrefName2"), 1)
                                    If strTmp <> String.Empty Then
                                        Dim strLengthOfSecond As String = dvTBCity(0)("PrefName2").Length
                                        Dim strValueOfSecond As String = dvTBCity(0)("PrefName2").Substring(0, strLengthOfSecond - 1)
                                        Me.XlsReport1.Cell("**住所_後_市郡区").Value = strValueOfSecond
                                        Select Case strTmp
                                            ' The city, county and ward choices start at offsets
                                            ' 1.1, 4.3 and 7.4 inside CM31.
                                            Case "市"
                                                Me.XlsReport1.Cell("CM31").Drawing.AddShape(ShapeType.Ellipse, 1.1, 1.0, 6.1, 6.0)
                                            Case "郡"
                                                Me.XlsReport1.Cell("CM31").Drawing.AddShape(ShapeType.Ellipse, 4.3, 1.0, 9.3, 6.0)
                                            Case "区"
                                                Me.XlsReport1.Cell("CM31").Drawing.AddShape(ShapeType.Ellipse, 7.4, 1.0, 12.4, 6.0)
                                        End Select
                                    End If
                                End If
                                ' The town level circles in DD31, with its three choices starting
                                ' at 2.7, 5.6 and 8.7. Because 区 is in both the city list and the
                                ' town list, which circle it gets depends on whether it ends
                                ' PrefName2 or PrefName3.
                                If IsDBNull(dvTBCity(0)("PrefName3")) = False Then
                                    strTmp = Microsoft.VisualBasic.Strings.Right(dvTBCity(0)("PrefName3"), 1)
                                    If strTmp <> String.Empty Then
                                        Dim strLengthOfThird As String = dvTBCity(0)("PrefName3").Length
                                        Dim strValueOfThird As String = dvTBCity(0)("PrefName3").Substring(0, strLengthOfThird - 1)
                                        Me.XlsReport1.Cell("**住所_後_区町村").Value = strValueOfThird
                                        Select Case strTmp
                                            Case "区"
                                                Me.XlsReport1.Cell("DD31").Drawing.AddShape(ShapeType.Ellipse, 2.7, 1.0, 7.7, 6.0)
                                            Case "町"
                                                Me.XlsReport1.Cell("DD31").Drawing.AddShape(ShapeType.Ellipse, 5.6, 1.0, 10.6, 6.0)
                                            Case "村"
                                                Me.XlsReport1.Cell("DD31").Drawing.AddShape(ShapeType.Ellipse, 8.7, 1.0, 13.7, 6.0)
                                        End Select
                                    End If
                                End If
                            End If

                            ' The new address is Yobi4 followed directly by Yobi5, one character
                            ' per cell. Only the first 40 characters are printed; the rest are
                            ' dropped.
                            Dim strAddress1 As String = Nz(dvTBRegist(ix)("Yobi4"), "") + Nz(dvTBRegist(ix)("Yobi5"), "")
                            Dim intLengthYobi As Integer = strAddress1.Length

                            ' For example, a 30-character Yobi4 followed by a 15-character Yobi5
                            ' prints all 30 characters and then the first 10 of Yobi5.
                            If intLengthYobi > 40 Then
                                intLengthYobi = 40
                            End If
                            ' Cells are numbered from 1 while characters are read from index 0,
                            ' hence Chars(i - 1). A blank address writes no cells.
                            For i As Integer = 1 To intLengthYobi
                                Me.XlsReport1.Cell("**住所_後_住所" & i).Value = strAddress1.Chars(i - 1)
                            Next

                            ' The phone number gets one character per cell, including any hyphens,
                            ' and is capped at 13.
                            Dim strYobi As String = Nz(dvTBRegist(ix)("Yobi6"), "")
                            intLengthYobi = strYobi.Length
                            ' For example, "03-1234-56789" is exactly 13 characters and fills
                            ' every cell; anything longer loses its tail.
                            If intLengthYobi > 13 Then
                                intLengthYobi = 13
                            End If
                            For i As Integer = 1 To intLengthYobi
                                Me.XlsReport1.Cell("**住所_後_電話番号" & i).Value = strYobi.Chars(i - 1)
                            Next

                            ' Note holds the previous address, which goes whole into one cell.
                            Me.XlsReport1.Cell("**住所_前_住所").Value = Nz(dvTBRegist(ix)("Note"), "")


                        ' The registered-domicile change section fills the date, the city code
                        ' with its suffix circles, the new domicile and the previous domicile. It
                        ' has no postal code or phone.
                        Case 33
                            ' This date block is the same as the address section's, but it writes
                            ' to the domicile date cells.
                            If IsDBNull(dvTBRegist(ix)("EntryDate")) = False Then
                                Dim dtTBRegistDate As DateTime
                                dtTBRegistDate = CDate(mclsCP.gvarNullToEmpty(dvTBRegist(ix)("EntryDate")))
                                Dim strTBRegistDateString As String = String.Empty
                                Dim culture As New Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                ''指定された時刻を設定する

                                Dim strG As String = dtTBRegistDate.ToString("gg", culture)
                                Select Case strG
                                    Case "明治"
                                        strTBRegistDateString = "M"
                                    Case "大正"
                                        strTBRegistDateString = "T"
                                    Case "昭和"
                                        strTBRegistDateString = "S"
                                    Case "平成"
                                        strTBRegistDateString = "H"
                                    Case "令和"
                                        strTBRegistDateString = "R"
                                    Case Else
                                        strTBRegistDateString = ""
                                End Select
                                Me.XlsReport1.Cell("**本籍_後_変更年月日1").Value = strTBRegistDateString
                                Me.XlsReport1.Cell("**本籍_後_変更年月日2").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(0, 1))

                                Me.XlsReport1.Cell("**本籍_後_変更年月日3").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(1, 1))
                                Me.XlsReport1.Cell("**本籍_後_変更年月日4").Value = dtTBRegistDate.ToString("MM", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**本籍_後_変更年月日5").Value = dtTBRegistDate.ToString("MM", culture).Substring(1, 1)
                                Me.XlsReport1.Cell("**本籍_後_変更年月日6").Value = dtTBRegistDate.ToString("dd", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**本籍_後_変更年月日7").Value = dtTBRegistDate.ToString("dd", culture).Substring(1, 1)
                            End If

                            ' This is the same city-code and suffix-circle handling as the address
                            ' section, but it writes to the row-40 anchors (BS40, CM40, DD40).
                            Dim strCity As String = mclsCP.CalctCityCD(Nz(dvTBRegist(ix)("Yobi3"), 0), False)

                            For i As Integer = 1 To 6
                                Me.XlsReport1.Cell("**本籍_後_市区町村コード" & i).Value = Mid(strCity, i, 1)
                            Next

                            ' As in the address section, a blank Yobi3 is set to 0 in the view row
                            ' before the lookup, after the city code cells have already been
                            ' printed from it.
                            If Nz(dvTBRegist(ix)("Yobi3"), "") = "" Then
                                dvTBRegist(ix)("Yobi3") = 0
                            End If
                            dvTBCity = objApplication.GetCityCDData(Nz(dvTBRegist(ix)("Yobi3"), 0))
                            ' With no city row, the domicile prefecture, city and town stay blank,
                            ' and BS40, CM40 and DD40 get no circles.
                            If dvTBCity.Count > 0 Then
                                Dim strTmp As String
                                If IsDBNull(dvTBCity(0)("PrefName1")) = False Then
                                    strTmp = Microsoft.VisualBasic.Strings.Right(dvTBCity(0)("PrefName1"), 1)
                                    If strTmp <> String.Empty Then
                                        Dim strLengthOfFirst As String = dvTBCity(0)("PrefName1").Length
                                        Dim strValueOfFirst As String = dvTBCity(0)("PrefName1").Substring(0, strLengthOfFirst - 1)
                                        Me.XlsReport1.Cell("**本籍_後_都道府県").Value = strValueOfFirst

                                        Select Case strTmp
                                            Case "都"
                                                ' These offsets are the same as the BS31 circles;
                                                ' only the anchor row differs.
                                                Me.XlsReport1.Cell("BS40").Drawing.AddShape(ShapeType.Ellipse, 1.1, 1.0, 6.1, 6.0)
                                            Case "道"
                                                Me.XlsReport1.Cell("BS40").Drawing.AddShape(ShapeType.Ellipse, 4.6, 1.0, 9.6, 6.0)
                                            Case "府"
                                                Me.XlsReport1.Cell("BS40").Drawing.AddShape(ShapeType.Ellipse, 7.4, 1.0, 12.4, 6.0)
                                            Case "県"
                                                Me.XlsReport1.Cell("BS40").Drawing.AddShape(ShapeType.Ellipse, 10.5, 1.0, 15.5, 6.0)
                                        End Select
                                    End If
                                End If
                                If IsDBNull(dvTBCity(0)("PrefName2")) = False Then
                                    strTmp = Microsoft.VisualBasic.Strings.Right(dvTBCity(0)("PrefName2"), 1)
                                    If strTmp <> String.Empty Then
                                        Dim strLengthOfSecond As String = dvTBCity(0)("PrefName2").Length
                                        Dim strValueOfSecond As String = dvTBCity(0)("PrefName2").Substring(0, strLengthOfSecond - 1)
                                        Me.XlsReport1.Cell("**本籍_後_市郡区").Value = strValueOfSecond
                                        Select Case strTmp
                                            Case "市"
                                                Me.XlsReport1.Cell("CM40").Drawing.AddShape(ShapeType.Ellipse, 1.1, 1.0, 6.1, 6.0)
                                            Case "郡"
                                                Me.XlsReport1.Cell("CM40").Drawing.AddShape(ShapeType.Ellipse, 4.3, 1.0, 9.3, 6.0)
                                            Case "区"
                                                Me.XlsReport1.Cell("CM40").Drawing.AddShape(ShapeType.Ellipse, 7.4, 1.0, 12.4, 6.0)
                                        End Select
                                    End If
                                End If
                                If IsDBNull(dvTBCity(0)("PrefName3")) = False Then
                                    strTmp = Microsoft.VisualBasic.Strings.Right(dvTBCity(0)("PrefName3"), 1)
                                    If strTmp <> String.Empty Then
                                        Dim strLengthOfThird As String = dvTBCity(0)("PrefName3").Length
                                        Dim strValueOfThird As String = dvTBCity(0)("PrefName3").Substring(0, strLengthOfThird - 1)
                                        Me.XlsReport1.Cell("**本籍_後_区町村").Value = strValueOfThird
                                        Select Case strTmp
                                            Case "区"
                                                Me.XlsReport1.Cell("DD40").Drawing.AddShape(ShapeType.Ellipse, 2.7, 1.0, 7.7, 6.0)
                                            Case "町"
                                                Me.XlsReport1.Cell("DD40").Drawing.AddShape(ShapeType.Ellipse, 5.6, 1.0, 10.6, 6.0)
                                            Case "村"
                                                Me.XlsReport1.Cell("DD40").Drawing.AddShape(ShapeType.Ellipse, 8.7, 1.0, 13.7, 6.0)
                                        End Select
                                    End If
                                End If
                            End If

                            ' Only Yobi4 is used for the new registered domicile, capped at 40
                            ' cells. This differs from the address, which joins Yobi4 and Yobi5.
                            Dim strAddress1 As String = Nz(dvTBRegist(ix)("Yobi4"), "")
                            Dim intLengthYobi As Integer = strAddress1.Length

                            If intLengthYobi > 40 Then
                                intLengthYobi = 40
                            End If
                            For i As Integer = 1 To intLengthYobi
                                ' Each of the 40 numbered domicile cells takes one character. A
                                ' shorter Yobi4 leaves the remaining cells untouched.
                                Me.XlsReport1.Cell("**本籍_後_本籍" & i).Value = strAddress1.Chars(i - 1)
                            Next

                            ' Note again carries the previous value, here the old domicile, and it
                            ' is printed whole in one cell.
                            Me.XlsReport1.Cell("**本籍_前_本籍").Value = Nz(dvTBRegist(ix)("Note"), "")

                        ' The trade-name change section fills the dates before and after, the new
                        ' name, the new licence number split into cells, the previous name, the
                        ' previous licensing authority and the previous licence number.
                        Case 34
                            ' For a trade-name change, ModDate drives the "after" date, while
                            ' EntryDate further down drives the "before" date.
                            If IsDBNull(dvTBRegist(ix)("ModDate")) = False Then
                                Dim dtTBRegistDate As DateTime
                                dtTBRegistDate = CDate(mclsCP.gvarNullToEmpty(dvTBRegist(ix)("ModDate")))
                                Dim strTBRegistDateString As String = String.Empty
                                Dim culture As New Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                ''指定された時刻を設定する

                                Dim strG As String = dtTBRegistDate.ToString("gg", culture)
                                Select Case strG
                                    Case "明治"
                                        strTBRegistDateString = "M"
                                    Case "大正"
                                        strTBRegistDateString = "T"
                                    Case "昭和"
                                        strTBRegistDateString = "S"
                                    Case "平成"
                                        strTBRegistDateString = "H"
                                    Case "令和"
                                        strTBRegistDateString = "R"
                                    Case Else
                                        strTBRegistDateString = ""
                                End Select
                                ' This uses the same era letter and digit split as the other
                                ' sections. For example, 2020-04-01 prints R, 0, 2, "0", "4", "0",
                                ' "1".
                                Me.XlsReport1.Cell("**商号_後_変更年月日1").Value = strTBRegistDateString
                                Me.XlsReport1.Cell("**商号_後_変更年月日2").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(0, 1))

                                Me.XlsReport1.Cell("**商号_後_変更年月日3").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(1, 1))
                                Me.XlsReport1.Cell("**商号_後_変更年月日4").Value = dtTBRegistDate.ToString("MM", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**商号_後_変更年月日5").Value = dtTBRegistDate.ToString("MM", culture).Substring(1, 1)
                                Me.XlsReport1.Cell("**商号_後_変更年月日6").Value = dtTBRegistDate.ToString("dd", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**商号_後_変更年月日7").Value = dtTBRegistDate.ToString("dd", culture).Substring(1, 1)
                            End If


                            '商号_後__商号1から40まで
                            Dim strAddress1 As String = StrConv(Nz(dvTBRegist(ix)("AftMod"), ""), VbStrConv.Narrow)
                            ' The name is converted to half-width before it is measured, so a
                            ' voiced kana counts as two cells toward the 40-cell cap, as with the
                            ' reading in the name section.
                            Dim intLengthYobi As Integer = strAddress1.Length

                            If intLengthYobi > 40 Then
                                intLengthYobi = 40
                            End If
                            ' Characters go one each into the numbered cells 1 to 40. This section
                            ' uses numbered cells rather than offsets from one named cell.
                            For i As Integer = 1 To intLengthYobi
                                Me.XlsReport1.Cell("**商号_後_商号" & i).Value = strAddress1.Chars(i - 1)
                            Next

                            ' Each length is taken after Nz, so a DBNull part measures 0 and
                            ' prints nothing in its cells.
                            Dim intLengthYobi5 As Integer = Nz(dvTBRegist(ix)("Yobi5"), "").Length
                            Dim intLengthYobi6 As Integer = Nz(dvTBRegist(ix)("Yobi6"), "").Length
                            Dim intLengthYobi7 As Integer = Nz(dvTBRegist(ix)("Yobi7"), "").Length

                            ' Yobi5 and Yobi6 each fill two cells, left-padded with 0 when one
                            ' digit long; any other length leaves the pair blank. Yobi7 is
                            ' right-aligned into six cells like the registration number, for
                            ' example "987" prints 0,0,0,9,8,7.
                            If intLengthYobi5 = 1 Then
                                Me.XlsReport1.Cell("**商号_後_免許証番号1").Value = 0
                                Me.XlsReport1.Cell("**商号_後_免許証番号2").Value = Nz(dvTBRegist(ix)("Yobi5"), "").Substring(0, 1)
                            ElseIf intLengthYobi5 = 2 Then
                                Me.XlsReport1.Cell("**商号_後_免許証番号1").Value = Nz(dvTBRegist(ix)("Yobi5"), "").Substring(0, 1)
                                Me.XlsReport1.Cell("**商号_後_免許証番号2").Value = Nz(dvTBRegist(ix)("Yobi5"), "").Substring(1, 1)
                            End If

                            ' Yobi6 follows the same one-or-two rule for cells 3 and 4. For
                            ' example, "5" prints 0 and "5".
                            If intLengthYobi6 = 1 Then
                                Me.XlsReport1.Cell("**商号_後_免許証番号3").Value = 0
                                Me.XlsReport1.Cell("**商号_後_免許証番号4").Value = Nz(dvTBRegist(ix)("Yobi6"), "").Substring(0, 1)
                            ElseIf intLengthYobi6 = 2 Then
                                Me.XlsReport1.Cell("**商号_後_免許証番号3").Value = Nz(dvTBRegist(ix)("Yobi6"), "").Substring(0, 1)
                                Me.XlsReport1.Cell("**商号_後_免許証番号4").Value = Nz(dvTBRegist(ix)("Yobi6"), "").Substring(1, 1)
                            End If

                            Select Case intLengthYobi7
                                ' With six characters no zero is added. For example, "123456"
                                ' prints 1 to 6 across cells 5 to 10.
                                Case 6
                                    Me.XlsReport1.Cell("**商号_後_免許証番号5").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(0, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号6").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(1, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号7").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(2, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(3, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(4, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(5, 1)
                                ' Five characters get one leading zero, in cell 5.
                                Case 5
                                    Me.XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号6").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(0, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号7").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(1, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(2, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(3, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(4, 1)
                                ' Four characters get zeros in cells 5 and 6.
                                Case 4
                                    Me.XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号7").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(0, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(1, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(2, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(3, 1)
                                Case 3
                                    Me.XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号7").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号8").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(0, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(1, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(2, 1)
                                Case 2
                                    Me.XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号7").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号8").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号9").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(0, 1)
                                    Me.XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(1, 1)
                                ' A single character lands in cell 10 after five zeros.
                                Case 1
                                    Me.XlsReport1.Cell("**商号_後_免許証番号5").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号6").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号7").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号8").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号9").Value = 0
                                    Me.XlsReport1.Cell("**商号_後_免許証番号10").Value = Nz(dvTBRegist(ix)("Yobi7"), "").Substring(0, 1)

                            End Select

                            ' EntryDate fills the before-date cells. A DBNull EntryDate leaves
                            ' them blank while the after-date from ModDate can still print.
                            If IsDBNull(dvTBRegist(ix)("EntryDate")) = False Then
                                Dim dtTBRegistDate As DateTime
                                dtTBRegistDate = CDate(mclsCP.gvarNullToEmpty(dvTBRegist(ix)("EntryDate")))
                                Dim strTBRegistDateString As String = String.Empty
                                Dim culture As New Globalization.CultureInfo("ja-JP", True)
                                culture.DateTimeFormat.Calendar = New Globalization.JapaneseCalendar()

                                ''指定された時刻を設定する

                                Dim strG As String = dtTBRegistDate.ToString("gg", culture)
                                Select Case strG
                                    Case "明治"
                                        strTBRegistDateString = "M"
                                    Case "大正"
                                        strTBRegistDateString = "T"
                                    Case "昭和"
                                        strTBRegistDateString = "S"
                                    Case "平成"
                                        strTBRegistDateString = "H"
                                    Case "令和"
                                        strTBRegistDateString = "R"
                                    Case Else
                                        strTBRegistDateString = ""
                                End Select
                                ' The before-date uses the same seven-cell layout as the
                                ' after-date, with the era letter first.
                                Me.XlsReport1.Cell("**商号_前_変更年月日1").Value = strTBRegistDateString
                                Me.XlsReport1.Cell("**商号_前_変更年月日2").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(0, 1))

                                Me.XlsReport1.Cell("**商号_前_変更年月日3").Value = CInt(dtTBRegistDate.ToString("yy", culture).Substring(1, 1))
                                Me.XlsReport1.Cell("**商号_前_変更年月日4").Value = dtTBRegistDate.ToString("MM", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**商号_前_変更年月日5").Value = dtTBRegistDate.ToString("MM", culture).Substring(1, 1)
                                Me.XlsReport1.Cell("**商号_前_変更年月日6").Value = dtTBRegistDate.ToString("dd", culture).Substring(0, 1)

                                Me.XlsReport1.Cell("**商号_前_変更年月日7").Value = dtTBRegistDate.ToString("dd", culture).Substring(1, 1)
                            End If


                            ' BefMod is the previous trade name, printed whole; the cell is given
                            ' Nothing when it is DBNull.
                            Me.XlsReport1.Cell("**商号_前_商号").Value = Nz(dvTBRegist(ix)("BefMod"), Nothing)

                            '商号_前_知事
                            If Nz(dvTBRegist(ix)("Yobi2"), "") <> String.Empty Then
                                ' A Yobi2 above 0 looks up the previous licensing authority. Codes
                                ' up to 47 print LicenseHoldersNM, and 51 to 65 print PrefNM.
                                ' Other positive codes print no name but still get the double
                                ' line.
                                If Nz(dvTBRegist(ix)("Yobi2"), Nothing) > 0 Then
                                    ' The lookup is made for every positive code, including codes
                                    ' that print no name.
                                    dvLicenseHoldersDefine = objApplication.GetLicenseHoldersNMData(Nz(dvTBRegist(ix)("Yobi2"), Nothing))
                                    ' The lookup row 0 must exist for a printing code, or the
                                    ' exception ends the print with False.
                                    If dvTBRegist(ix)("Yobi2") <= 47 Then
                                        Me.XlsReport1.Cell("**知事_前").Value = Nz(dvLicenseHoldersDefine(0)("LicenseHoldersNM"), Nothing)
                                    ElseIf dvTBRegist(ix)("Yobi2") >= 51 And dvTBRegist(ix)("Yobi2") <= 65 Then
                                        Me.XlsReport1.Cell("**知事_前").Value = Nz(dvLicenseHoldersDefine(0)("PrefNM"), Nothing)
                                    End If

                                    ' Two parallel lines one unit apart make a double line across
                                    ' AS56 when the previous authority is coded above 0.
                                    Me.XlsReport1.Cell("AS56").Drawing.AddLine(ShapeType.Line, 6.0, 2.5, 31.0, 2.5)
                                    Me.XlsReport1.Cell("AS56").Drawing.AddLine(ShapeType.Line, 6.0, 3.5, 31.0, 3.5)

                                ElseIf Nz(dvTBRegist(ix)("Yobi2"), Nothing) = 0 Then
                                    Me.XlsReport1.Cell("AS57").Drawing.AddLine(ShapeType.Line, 22.0, 2.5, 32.0, 2.5)
                                    Me.XlsReport1.Cell("AS57").Drawing.AddLine(ShapeType.Line, 22.0, 3.5, 32.0, 3.5)
                                End If
                            End If


                            ' The previous licence number parts go whole into two cells, unsplit
                            ' and unpadded.
                            Me.XlsReport1.Cell("**商号_前_免許証番号1").Value = Nz(dvTBRegist(ix)("Yobi3"), Nothing)
                            Me.XlsReport1.Cell("**商号_前_免許証番号2").Value = Nz(dvTBRegist(ix)("Yobi4"), Nothing)

                    End Select

                Next
            End Using

            ' The page and report must be ended before ErrorNo is read and before Document holds
            ' the finished output.
            XlsReport1.Page.End()
            Me.XlsReport1.Report.End()

            ' Only ErrorNo.None counts as success. Any other engine error returns False, even
            ' though every cell was written without an exception.
            If XlsReport1.ErrorNo = AdvanceSoftware.VBReport8.ErrorNo.None Then
                ' This is the only place where the finished document is handed to the caller's
                ' variable.
                objDocument = Me.XlsReport1.Document
                Return True
            Else
                ' On an engine error objDocument keeps the caller's value, so callers should check
                ' the return value before using it.
                Return False
            End If

        Catch ex As Exception
            ' Any exception, including an out-of-range Substring or a missing row 0, is logged
            ' with its stack trace and turns into a False return.
            gErrMsg("clsPrintDocment - PrintXlsD01_0", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' At the caller, a False from here looks the same as a cancellation or an engine
            ' error.
            Return False
        Finally
        End Try

    End Function

End Class
