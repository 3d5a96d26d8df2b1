' Fills the header area of a report sheet through XlsReport1 for the company given by
' intCompanyCD. It draws a marker oval chosen by intNum, writes the submission date in the
' Japanese era calendar, and fills the addressee from the license holder's regional bureau. When
' gPrtOption.blnApplicant is set, it also fills the applicant's trade name, address, contact
' numbers and representative from the central-office and applicant data of
' gCompanyInfo.lngCompanyCD. All lookups go through one clsApplication instance that lives only
' inside the Using block, and the license number is filled last through PrintLicenseNumber. Any
' exception is passed to gErrMsg and the method returns without rethrowing.
Imports GrapeCity.Win.MultiRow
Imports System.Globalization
Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

    ''' <summary>
    ''' intNum picks the oval position: 1 draws it at B42, 2 at B37, and any other value draws no
    ''' oval.
    ''' </summary>
    Private Sub Print_HeaderB03_12(ByVal intCompanyCD As Integer,
                                    ByVal intNum As Integer)
        Try

            ' 申請者が本社の場合はTrue

            Dim blnApplicant As Boolean = gPrtOption.blnApplicant
            Dim dateAddDate As Date = gPrtOption.dateAddDate
            Dim strTRN As String = String.Empty
            Dim strTRN_Kana As String = String.Empty

            ' Black fill and weight 3 are set before the oval is added and switched to transparent
            ' fill and weight 1.5 right after it, so the lines drawn later use the lighter
            ' settings.
            XlsReport1.Cell("").Drawing.FillColor = Color.Black

            XlsReport1.Cell("").Drawing.LineColor = Color.Black
            XlsReport1.Cell("").Drawing.LineWeight = 3

            If intNum = 1 Then
                XlsReport1.Cell("B42").Drawing.AddShape(ShapeType.ShapeOval, 3.2, 1.2, 4.2, 2)
            ElseIf intNum = 2 Then
                XlsReport1.Cell("B37").Drawing.AddShape(ShapeType.ShapeOval, 3.2, 1.2, 4.2, 2)
            End If

            XlsReport1.Cell("").Drawing.FillColor = Color.Transparent
            XlsReport1.Cell("").Drawing.LineWeight = 1.5

            If Not IsDBNull(dateAddDate) Then
                ' A Date compared with Nothing tests for the default date value, so an unset
                ' submission date leaves the four date cells blank.
                If dateAddDate <> Nothing Then
                    Dim dteWareki As Date
                    Dim strWareki As String
                    dteWareki = mclsCP.gvarNullToEmpty(dateAddDate)
                    strWareki = String.Empty
                    Dim ci As New CultureInfo("ja-JP", True)

                    ' 和暦計算を適用
                    ci.DateTimeFormat.Calendar = New JapaneseCalendar()

                    ' Because the culture's calendar is replaced with JapaneseCalendar, "gg" gives
                    ' the era name and "yy" the year counted within that era; year, month and day
                    ' are written as integers, so leading zeros are dropped.
                    XlsReport1.Cell("**提出日_元号").Value = dteWareki.ToString("gg", ci)
                    XlsReport1.Cell("**提出日_年").Value = CInt(dteWareki.ToString("yy", ci))
                    XlsReport1.Cell("**提出日_月").Value = CInt(dteWareki.ToString("MM", ci))
                    XlsReport1.Cell("**提出日_日").Value = CInt(dteWareki.ToString("dd", ci))

                End If

            End If


            Using cls As New clsApplication
                Dim dtlica As DataView = cls.GetLicenseHolderData(intCompanyCD)
                Dim dtcomp As DataView
                Dim blnHonsya As Boolean = False
                Dim dtHonsya As DataView
                Dim dtgyousyu As DataView

                If Not IsDBNull(dtlica(0)("RegionalBureauCD")) Then
                    If Not dtlica(0)("RegionalBureauCD") = 0 Then
                        If Not dtlica(0)("RegionalBureauCD") = 1 Then
                            If Not dtlica(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtlica(0)("RegionalBureauNM")) & "長"
                            ElseIf dtlica(0)("RegionalBureauCD") = 10 Then
                                XlsReport1.Cell("**地方整備局長").Value = mclsCP.gvarNullToEmpty(dtlica(0)("RegionalBureauNM"))
                            End If

                            XlsReport1.Cell("G10").Drawing.AddLine(ShapeType.ShapeBottomLine, 22, 2.5, 32, 2.5)
                            XlsReport1.Cell("G10").Drawing.AddLine(ShapeType.ShapeBottomLine, 22, 3.5, 32, 3.5)
                            blnHonsya = True

                        End If

                    End If

                End If

                ' On the governor path the holder name goes to **知事, the bureau cell gets fixed
                ' text, and the double line is drawn at H9 instead of G10.
                If Not blnHonsya Then
                    XlsReport1.Cell("**知事").Value = mclsCP.gvarNullToEmpty(dtlica(0)("LicenseHoldersNM"))
                    XlsReport1.Cell("**地方整備局長").Value = "地方整備局長"
                    XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.ShapeBottomLine, 0, 2.5, 25, 2.5)
                    XlsReport1.Cell("H9").Drawing.AddLine(ShapeType.ShapeBottomLine, 0, 3.5, 25, 3.5)

                End If

                dtcomp = cls.GetCompanyData(intCompanyCD)

                ' When CorporatePrivate is 1, the trade name and its kana go through TrnEditAldevo
                ' with the corporate type and its position (mode 1 for the name, 2 for the kana);
                ' otherwise the stored values are used as they are. The kana is converted to
                ' narrow (half-width) form in both branches, and a null CorporatePrivate leaves
                ' both strings empty.
                If Not IsDBNull(dtcomp(0)("CorporatePrivate")) Then
                    If Nz(dtcomp(0)("CorporatePrivate"), "") = 1.0 Then
                        strTRN = TrnEditAldevo(Nz(dtcomp(0)("TRN"), Nothing), Nz(dtcomp(0)("CorporateType"), 0), Nz(dtcomp(0)("CorporateTypePos"), 1), 1)
                        strTRN_Kana = StrConv(TrnEditAldevo(Nz(dtcomp(0)("TRNKana"), Nothing), Nz(dtcomp(0)("CorporateType"), 0), Nz(dtcomp(0)("CorporateTypePos"), 1), 2), VbStrConv.Narrow)

                    Else
                        strTRN = Nz(dtcomp(0)("TRN"), "")
                        strTRN_Kana = StrConv(Nz(dtcomp(0)("TRNKana"), ""), VbStrConv.Narrow)
                    End If

                End If

                If blnApplicant = True Then

                    ' These lookups use gCompanyInfo.lngCompanyCD, not intCompanyCD.
                    dtHonsya = cls.GetCentralOfficeData(gCompanyInfo.lngCompanyCD)
                    dtgyousyu = cls.GetApplicantData(gCompanyInfo.lngCompanyCD, True)

                    XlsReport1.Cell("**申請者_商号又は名称").Value = strTRN

                    ' If no central-office row is found, the postal code, address, phone and FAX
                    ' cells stay blank while the trade name is still written.
                    If dtHonsya.Count > 0 Then
                        XlsReport1.Cell("**申請者_郵便番号").Value = Nz(dtHonsya(0)("ApplicantZipCD"), "")

                        ' The address joins the prefecture parts and street address, then is split
                        ' into cells of 20 characters each. For example, 45 characters give 20, 20
                        ' and 5, and everything past 60 goes into the fourth cell, so a
                        ' 75-character address puts 15 there.
                        Dim strAddress As String = Nz(dtHonsya(0)("PrefName1"), "") & Nz(dtHonsya(0)("PrefName2"), "") & Nz(dtHonsya(0)("PrefName3"), "") & Nz(dtHonsya(0)("ApplicantAddress"), "")

                        If strAddress.Length <= 20 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, strAddress.Length)

                        ElseIf strAddress.Length > 20 And strAddress.Length <= 40 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, strAddress.Length - 20)

                        ElseIf strAddress.Length > 40 And strAddress.Length <= 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, strAddress.Length - 40)

                        ElseIf strAddress.Length > 60 Then
                            XlsReport1.Cell("**申請者_所在地1").Value = strAddress.Substring(0, 20)
                            XlsReport1.Cell("**申請者_所在地2").Value = strAddress.Substring(20, 20)
                            XlsReport1.Cell("**申請者_所在地3").Value = strAddress.Substring(40, 20)
                            XlsReport1.Cell("**申請者_所在地4").Value = strAddress.Substring(60, strAddress.Length - 60)

                        End If

                        XlsReport1.Cell("**申請者_電話番号").Value = Nz(dtHonsya(0)("TEL"), "")
                        XlsReport1.Cell("**申請者_FAX").Value = Nz(dtHonsya(0)("FAX"), "")

                    End If

                    ' Only the first applicant row supplies the title and name.
                    If dtgyousyu.Count > 0 Then
                        XlsReport1.Cell("**申請者_役職").Value = Nz(dtgyousyu(0)("ExecutiveNM"), "")
                        XlsReport1.Cell("**申請者_氏名").Value = Nz(dtgyousyu(0)("NM"), "")

                    End If

                End If

                ' Called while the Using block is still open, after all header fields above are
                ' set.
                PrintLicenseNumber(intCompanyCD)

            End Using

        Catch ex As Exception
            ' エラー処理
            gErrMsg("clsPrintDocment - PrintLicenseNumber", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
