' Lookup and text-assembly helpers for the print document class. Several functions read one row
' from a master or company table by a numeric code through OleDb and return a name; the others
' turn configuration flags and codes into captions or ordered lists of text lines. Every query is
' built by concatenating the code into the SQL text and runs on a new connection made from the
' shared connection string gstrCon, filled into a new DataSet through a data adapter. Settings
' come from the shared gConfigOption and gPrtOption objects, so results depend on their state at
' call time. The returned lists have no keys, so each entry's meaning rests on its position.
Imports Aldevo.clsCommon
Imports Aldevo.clsPrintCheck
Imports VBReport8.Document
Imports Aldevo.SeparateSeal
Imports System.Drawing.Printing
Imports Aldevo.ModReportDef
Imports Aldevo.ModReportCommon
Imports Aldevo.ModMyStringFormat


Partial Public Class clsPrintDocment
    'パブリック定数・パブリック変数-------------------------------------------

    Private Function GetSubPrefNM(ByVal SubPrefCD As Integer) As String

        ' Reads SubPrefNM for a code from T_SubPref. Returns an empty string when no row matches;
        ' otherwise it returns the first row's SubPrefNM passed through Nz.
        Dim objCmd As New OleDb.OleDbConnection
        Dim oadp As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As DataSet = New DataSet

        objCmd.ConnectionString = gstrCon
        strSQL = "select SubPrefNM " _
                & "from T_SubPref " _
                & "where SubPrefCD = " & SubPrefCD
        oadp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCmd)
        ds.Clear()
        ' Fill opens the closed connection itself and closes it again after reading. The result
        ' table exists even when no row matches, so Tables(0) can be read.
        oadp.Fill(ds)
        With ds
            Dim dt As DataTable = ds.Tables(0)
            With dt
                Dim dv As DataView = dt.DefaultView
                ' A zero-row result returns String.Empty, so an unknown code never reaches dv(0).
                If dv.Count = 0 Then
                    Return String.Empty
                Else
                    Return Nz(dv(0).Item("SubPrefNM"), Nothing)
                End If
            End With
        End With

    End Function
    Private Function GetOfficeNM(prmOfficeCD As Integer) As String

        ' Follows the same pattern as the SubPrefNM lookup, against T_OfficeMst keyed by OfficeCD;
        ' only the first matching row is read.
        Dim objCmd As New OleDb.OleDbConnection
        Dim oadp As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As DataSet = New DataSet

        objCmd.ConnectionString = gstrCon
        strSQL = "Select OfficeNM " _
                & "From T_OfficeMst " _
                & "Where OfficeCD =" & prmOfficeCD
        oadp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCmd)
        ds.Clear()
        oadp.Fill(ds)
        With ds
            Dim dt As DataTable = ds.Tables(0)
            With dt
                Dim dv As DataView = dt.DefaultView
                If dv.Count = 0 Then
                    Return String.Empty
                Else
                    Return Nz(dv(0).Item("OfficeNM"), Nothing)
                End If
            End With
        End With
    End Function
    ''' <summary>
    ''' Returns a work type name from T_WorkTypeMst. A p of 1 selects WorkTypeShortNM, and any other
    ''' value selects WorkTypeNM. With bln30Change left at its default True, codes 29 and 30 are
    ''' swapped before the query, so asking for 29 reads the row stored under 30 and the reverse.
    ''' Other codes pass through unchanged, and passing False queries the code as given.
    ''' </summary>
    Private Function GetWorkTypeNM(prmWorkTypeCD As Integer, p As Integer, Optional bln30Change As Boolean = True) As String

        Dim objCmd As New OleDb.OleDbConnection
        Dim oadp As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As DataSet = New DataSet

        '[Add] 2016/12/01 29⇔30補正対応

        If bln30Change = True Then
            If prmWorkTypeCD = 29 Then
                prmWorkTypeCD = 30
            ElseIf prmWorkTypeCD = 30 Then
                prmWorkTypeCD = 29
            End If
        End If
        objCmd.ConnectionString = gstrCon
        ' Selects every column so that either name column can be chosen afterwards by p.
        strSQL = "Select * " _
                & "From T_WorkTypeMst " _
                & "Where WorkTypeCD =" & prmWorkTypeCD
        oadp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCmd)
        ds.Clear()
        oadp.Fill(ds)
        With ds
            Dim dt As DataTable = ds.Tables(0)
            With dt
                Dim dv As DataView = dt.DefaultView

                Select Case p
                    Case 1
                        Return Nz(dv(0).Item("WorkTypeShortNM"), Nothing)
                    Case Else
                        Return Nz(dv(0).Item("WorkTypeNM"), Nothing)
                End Select

            End With
        End With

    End Function

    '2017/08/23　追加　会社情報用タイトル取得
    Private Function GetTitleAdd(flgTitle As String, flgCoPr As Integer) As String

        ' Chooses an address caption. flgTitle "JIJITU" or "TOUKI" combined with flgCoPr 1 or 2
        ' picks one of four captions. The captions come from configuration strings only when both
        ' blnFlagAddressTitle and blnRegistryAddress are set; otherwise fixed labels are used.
        ' Example: flgTitle "TOUKI" and flgCoPr 2, with either flag off, returns 登記上の住所.
        If gConfigOption.blnFlagAddressTitle = True And gConfigOption.blnRegistryAddress = True Then
            If flgTitle = "JIJITU" AndAlso flgCoPr = 1 Then
                Return gConfigOption.strCorpMainTitleAdd
            ElseIf flgTitle = "TOUKI" AndAlso flgCoPr = 1 Then
                Return gConfigOption.strCorpSubTitleAdd
            ElseIf flgTitle = "JIJITU" AndAlso flgCoPr = 2 Then
                Return gConfigOption.strIndiMainTitleAdd
            ElseIf flgTitle = "TOUKI" AndAlso flgCoPr = 2 Then
                Return gConfigOption.strIndiSubTitleAdd
            End If
        Else
            If flgTitle = "JIJITU" AndAlso flgCoPr = 1 Then
                Return "所在地"
            ElseIf flgTitle = "TOUKI" AndAlso flgCoPr = 1 Then
                Return "登記上の所在地"
            ElseIf flgTitle = "JIJITU" AndAlso flgCoPr = 2 Then
                Return "住所"
            ElseIf flgTitle = "TOUKI" AndAlso flgCoPr = 2 Then
                Return "登記上の住所"
            End If
        End If
        ' Any other flgTitle or flgCoPr value, in either mode, falls through to an empty string.
        Return String.Empty
    End Function

    '2017/08/24　追加　第二次産業と建設業を合成する関数
    Private Function CombineIndustry(strA As String, strB As String, strC As String) As String
        ' Builds a 29-character string position by position from three inputs.
        Dim strD As String = ""
        Dim strAM As String
        Dim strBM As String
        Dim strCM As String

        ' Each input is left-padded with "0" to 29 characters, so shorter strings align to the
        ' right. A longer string is not cut; only its first 29 characters are read. Example: strA
        ' "12" becomes 27 zeros followed by "12", so only positions 28 and 29 can come from strA.
        strAM = strA.PadLeft(29, "0"c)
        strBM = strB.PadLeft(29, "0"c)
        strCM = strC.PadLeft(29, "0"c)

        For i As Integer = 1 To 29
            Dim strQ As String = Mid(strAM, i, 1)
            Dim strR As String = Mid(strBM, i, 1)
            Dim strS As String = Mid(strCM, i, 1)
            ' At each position, a non-"0" character of strA is used. Otherwise, if strB's
            ' character there is not "0", the character at the same position in strC is appended.
            ' When both are "0", a space is appended, which keeps the result exactly 29 characters
            ' long.
            If strQ <> "0" Then
                strD &= strQ
            ElseIf strR <> "0" Then
                strD &= strS
            Else
                strD &= " "
            End If
        Next

        Return strD
    End Function

    ''' <summary>
    ''' Returns a two-element list of a prefix and a caption. With intLG = 0 and intRBCD = 0 it
    ''' yields "" and 知事. With intLG = 0 and a nonzero intRBCD it yields the GetRBNM result and
    ''' 二重線知事. Any nonzero intLG ignores intRBCD and yields "" and the GetPrefNM result for intLG
    ''' followed by 知事.
    ''' </summary>
    Private Function EditGvField(ByVal intLG As Integer,
                                 intRBCD As Integer) As ArrayList
        Dim intTitle As ArrayList = New ArrayList
        If intLG = 0 Then
            If intRBCD = 0 Then
                intTitle.Add("")
                intTitle.Add("知事")
            Else
                intTitle.Add(GetRBNM(intRBCD))
                intTitle.Add("二重線知事")
            End If
        Else
            intTitle.Add("")
            intTitle.Add(GetPrefNM(intLG, True) & "知事")
        End If
        Return intTitle

    End Function

    ''' <summary>
    ''' Builds the ordered lines for the applicant and submitter block of a form. It reads the
    ''' company's row from T_CompanyInfo and the user's row from T_UserInfo, and derives the company
    ''' name, representative, address lines and telephone text. It then appends entries in an order
    ''' chosen by gPrtOption.blnProxyApply, blnApplyAgent and blnNMOnlyPrt. The layout checks use
    ''' the lngPrefCD parameter, while the telephone formatting uses gPrtOption.lngPrefCD.
    ''' </summary>
    Private Function EditShinseiN(ByVal prmCompanyCD As Integer,
                                  Optional ByVal strSubName As String = "",
                                  Optional ByVal lngPrefCD As Long = 0,
                                  Optional ByVal lngDocCD As Long = 0) As ArrayList

        Dim objCmd As New OleDb.OleDbConnection
        Dim oadp As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim ds As DataSet = New DataSet
        Dim dsUser As DataSet = New DataSet
        Dim dt As DataTable = New DataTable
        Dim dtUser As DataTable = New DataTable
        Dim dv As DataView
        Dim dvUser As DataView
        ' These are local copies of print options; the representative title settings may be
        ' replaced below by values from the user's row.
        Dim intUserInfoID As Integer = CInt(gPrtOption.lngUserInfoID)
        Dim arrList As ArrayList = New ArrayList
        Dim blnProxyApply As Boolean = gPrtOption.blnProxyApply
        Dim blnApplyAgent As Boolean = gPrtOption.blnApplyAgent
        Dim blnNMOnlyPrt As Boolean = gPrtOption.blnNMOnlyPrt
        Dim blnDaihyouExecutiveFlg As Boolean = gPrtOption.blnDaihyouExecutiveFlg
        Dim strDaihyouExecutive As String = gPrtOption.strDaihyouExecutive
        Dim strAddress As String = String.Empty
        Dim intLength As Integer = 0
        Dim strAddress1 As String = String.Empty
        Dim strAddress2 As String = String.Empty
        Dim strTel As String = String.Empty

        objCmd.ConnectionString = gstrCon
        strSQL = "SELECT CorporateTypePos,CorporatePrivate,CorporateType,DaihyouExecutive,DaihyouNM,TRN,ZipCD, Address1,Address2,DiffRegistryAddress1,DiffRegistryAddress2, OfficeAddress, OfficeCityCD,Tel " _
                & " FROM T_CompanyInfo " _
                & " WHERE CompanyCD = " & prmCompanyCD
        oadp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCmd)
        ds.Clear()
        oadp.Fill(ds)
        dt = ds.Tables(0)
        dv = dt.DefaultView

        Dim strCompanyNM As String
        Dim strDaihyou As String

        ' Telephone text for the company block is formatted only when gPrtOption.lngPrefCD is 3,
        ' or below for document 505 when it is 19. Otherwise strTel stays empty.
        Select Case gPrtOption.lngPrefCD
            Case 3
                Dim strTelParts() As String = Nz(dt.AsEnumerable().ElementAtOrDefault(0).Item("Tel"), Nothing).Split("-"c)
                ' A UBound of 2 means exactly three hyphen-separated parts, so "03-1234-5678"
                ' becomes （03）1234－5678. Any other count, such as "0312345678" with one part,
                ' gives the blank template with full-width spaces.
                If UBound(strTelParts, 1) = 2 Then
                    strTel = "（" & strTelParts(0) & "）" & strTelParts(1) & "－" & strTelParts(2)
                Else
                    strTel = "（　　　）　　　－"
                End If
        End Select

        If lngDocCD = 505 And gPrtOption.lngPrefCD = 19 Then
            ' Applies the same three-part split for document 505 when gPrtOption.lngPrefCD is 19.
            Dim strTelParts2() As String = Nz(dt.AsEnumerable().ElementAtOrDefault(0).Item("Tel"), Nothing).Split("-"c)
            If UBound(strTelParts2, 1) = 2 Then
                strTel = "（" & strTelParts2(0) & "）" & strTelParts2(1) & "－" & strTelParts2(2)
            Else
                strTel = "（　　　）　　　－"
            End If
        End If

        ' The adapter is reused with a new SelectCommand, and its result goes into a separate
        ' DataSet so the company view dv stays intact.
        objCmd.ConnectionString = gstrCon
        strSQL = "SELECT DaihyouExecutive,DaihyouExecutiveFlg,UserNM,DaihyouNM,Tel,Fax,Address1,Address2,CorporateFlg " _
                & " FROM T_UserInfo WHERE ID = " & intUserInfoID
        oadp.SelectCommand = New OleDb.OleDbCommand(strSQL, objCmd)
        dsUser.Clear()
        oadp.Fill(dsUser)
        dtUser = dsUser.Tables(0)
        dvUser = dtUser.DefaultView
        ' When the user row exists, its DaihyouExecutiveFlg and DaihyouExecutive replace the
        ' values taken from gPrtOption.
        If dvUser.Count > 0 Then
            blnDaihyouExecutiveFlg = CBool(Nz(dvUser(0).Item("DaihyouExecutiveFlg"), False))
            strDaihyouExecutive = Nz(dvUser(0).Item("DaihyouExecutive"), "")
        End If

        strCompanyNM = String.Empty
        strDaihyou = String.Empty
        ' Company fields are derived only when the company row exists; with no row, the name,
        ' representative and addresses stay empty.
        If dv.Count > 0 Then
            ' A null CorporatePrivate leaves the name and addresses empty, but the address shift
            ' and representative steps below still run.
            If Not IsDBNull(dv(0).Item("CorporatePrivate")) Then
                Select Case dv(0).Item("CorporatePrivate")
                    Case clsCommon.enmCorporateprivate._Corporate
                        strCompanyNM = mclsCP.CreateAppendCorporateNM(dt.Rows(0), mclsCP.Get_MstData("T_CorporateType", "CorporateCD", CLng(mclsCP.gvarNullToZero(dv(0).Item("CorporateType"))), "CorporateType", "", False))
                        strAddress1 = Nz(dv(0).Item("Address1"), Nothing)
                        strAddress2 = Nz(dv(0).Item("Address2"), Nothing)
                    Case clsCommon.enmCorporateprivate._Private
                        If gConfigOption.blnFlagPersonalAddress = True Then
                            ' With blnFlagPersonalAddress set, an individual's address is the
                            ' GetCityNM result for OfficeCityCD followed by OfficeAddress. That
                            ' text is split into parts of at most 20 and 40 characters.
                            strAddress = GetCityNM(CInt(Nz(dv(0).Item("OfficeCityCD"), Nothing))) & Nz(dv(0).Item("OfficeAddress"), Nothing)
                            intLength = strAddress.Length
                            ' Example: a 25-character address gives a 20-character first part and
                            ' a 5-character second part. An address of 20 characters or fewer
                            ' stays whole in strAddress1, and characters past position 60 are
                            ' dropped.
                            Select Case intLength
                                Case Is > 20
                                    strAddress1 = Left(strAddress, 20)
                                    strAddress2 = Mid(strAddress, 21, 40)
                                Case Else
                                    strAddress1 = strAddress
                            End Select
                        Else
                            strAddress1 = Nz(dv(0).Item("Address1"), Nothing)
                            strAddress2 = Nz(dv(0).Item("Address2"), Nothing)
                        End If
                        ' For an individual, TRN supplies the name line.
                        strCompanyNM = CStr(mclsCP.gvarNullToEmpty(dv(0).Item("TRN")))
                        strDaihyou = CStr(mclsCP.gvarNullToEmpty(dv(0).Item("DaihyouNM")))
                End Select
            End If
            ' A lone address line is moved into strAddress2 because the lists below add
            ' strAddress2 before strAddress1. The single line therefore lands in the first address
            ' slot.
            If strAddress2 = String.Empty Then
                strAddress2 = strAddress1
                strAddress1 = String.Empty
            End If
            ' The representative is DaihyouExecutive, a full-width space and DaihyouNM when a
            ' title is stored, otherwise DaihyouNM alone. This replaces any value set in the
            ' individual branch.
            If IsDBNull(dv(0).Item("DaihyouExecutive")) Then
                strDaihyou = CStr(mclsCP.gvarNullToEmpty(dv(0).Item("DaihyouNM")))
            Else
                strDaihyou = CStr(dv(0).Item("DaihyouExecutive") & "　" & mclsCP.gvarNullToEmpty(dv(0).Item("DaihyouNM")))
            End If
        End If

        ' When the user is neither proxy nor agent, only company entries are written, and only
        ' when the company row exists.
        If Not blnProxyApply AndAlso Not blnApplyAgent Then
            If dv.Count > 0 Then
                ' For lngPrefCD 25 with blnH27 and lngDocCD 201, the user's telephone,
                ' representative and two address lines come before the company's representative
                ' and name.
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("電話番号 " & Nz(dvUser(0).Item("Tel"), Nothing))
                    If blnDaihyouExecutiveFlg Then
                        arrList.Add(strDaihyouExecutive & "　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                    Else
                        arrList.Add("行政書士　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                    End If
                    arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                    arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                    arrList.Add(strDaihyou)
                    arrList.Add(strCompanyNM)
                Else
                    arrList.Add(strDaihyou)
                    arrList.Add(strCompanyNM)
                End If
                ' One address line yields that line and one blank. Two lines yield both,
                ' strAddress2 first, and then one blank, so a blank entry always follows the
                ' addresses.
                If strAddress1 = String.Empty Then
                    arrList.Add(strAddress2)
                    arrList.Add("")
                Else
                    arrList.Add(strAddress2)
                    arrList.Add(strAddress1)
                    arrList.Add("")
                End If
                ' The registry address pair is appended only when DiffRegistryAddress1 has text.
                ' Two lines go out as DiffRegistryAddress2 then DiffRegistryAddress1; one line
                ' goes out followed by a blank.
                If Nz(dv(0).Item("DiffRegistryAddress1"), Nothing) <> String.Empty Then
                    If Nz(dv(0).Item("DiffRegistryAddress2"), Nothing) = String.Empty Then
                        arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                        arrList.Add("")
                    Else
                        arrList.Add(Nz(dv(0).Item("DiffRegistryAddress2"), Nothing))
                        arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                    End If
                End If
            End If
        ElseIf blnProxyApply Then
            ' In the proxy case, the user's block comes first: telephone, then the representative
            ' with the stored title or 行政書士, then name and address. The company block follows.
            If dvUser.Count > 0 Then
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("電話番号 " & Nz(dvUser(0).Item("Tel"), Nothing))
                Else
                    ' Outside the special case, the telephone line joins Tel and Fax, e.g. "TEL
                    ' 03-1111-2222 FAX 03-1111-3333".
                    arrList.Add("TEL " & Nz(dvUser(0).Item("Tel"), Nothing) & " FAX " & Nz(dvUser(0).Item("Fax"), Nothing))
                End If
                If blnDaihyouExecutiveFlg Then
                    arrList.Add(strDaihyouExecutive & "　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                Else
                    arrList.Add("行政書士　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                End If
                ' A corporate user adds UserNM (skipped in the special case) and one joined
                ' address line, or both address lines separately in the special case. A
                ' non-corporate user always adds two address entries.
                If CBool(Nz(dvUser(0).Item("CorporateFlg"), False)) Then
                    If Not (lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201) Then
                        arrList.Add(Nz(dvUser(0).Item("UserNM"), Nothing))
                    End If
                    If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                        arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                        arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                    Else
                        arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing) & Nz(dvUser(0).Item("Address2"), Nothing))
                    End If
                ElseIf Not CBool(Nz(dvUser(0).Item("CorporateFlg"), False)) Then
                    ' For a non-corporate user with Address2 filled, Address2 is written before
                    ' Address1. Otherwise, outside the special case, the joined address is
                    ' followed by a blank.
                    If Nz(dvUser(0).Item("Address2"), Nothing) <> String.Empty Then
                        arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                        arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                    Else
                        If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                            arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                            arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                        Else
                            arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing) & Nz(dvUser(0).Item("Address2"), Nothing))
                            arrList.Add("")
                        End If
                    End If
                End If
            End If
            ' The company block holds the telephone text (except in the special case),
            ' representative, name, strAddress2 and strAddress1; the special case appends one
            ' extra blank.
            If dv.Count > 0 Then
                If Not (lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201) Then
                    arrList.Add(strTel)
                End If
                arrList.Add(strDaihyou)
                arrList.Add(strCompanyNM)
                arrList.Add(strAddress2)
                arrList.Add(strAddress1)
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("")
                End If
                ' Uses the same registry rule as the first branch: nothing is added when
                ' DiffRegistryAddress1 is empty.
                If Nz(dv(0).Item("DiffRegistryAddress1"), Nothing) <> String.Empty Then
                    If Nz(dv(0).Item("DiffRegistryAddress2"), Nothing) = String.Empty Then
                        arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                        arrList.Add("")
                    Else
                        arrList.Add(Nz(dv(0).Item("DiffRegistryAddress2"), Nothing))
                        arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                    End If
                End If
            End If
        ElseIf blnApplyAgent AndAlso Not blnNMOnlyPrt Then
            ' For an agent without name-only printing, the user block matches the proxy branch.
            If dvUser.Count > 0 Then
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("電話番号 " & Nz(dvUser(0).Item("Tel"), Nothing))
                Else
                    arrList.Add("TEL " & Nz(dvUser(0).Item("Tel"), Nothing) & " FAX " & Nz(dvUser(0).Item("Fax"), Nothing))
                End If
                If blnDaihyouExecutiveFlg Then
                    arrList.Add(strDaihyouExecutive & "　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                Else
                    arrList.Add("行政書士　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                End If
                If CBool(Nz(dvUser(0).Item("CorporateFlg"), False)) Then
                    If Not (lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201) Then
                        arrList.Add(Nz(dvUser(0).Item("UserNM"), Nothing))
                    End If
                    If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                        arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                        arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                    Else
                        arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing) & Nz(dvUser(0).Item("Address2"), Nothing))
                    End If
                ElseIf Not CBool(Nz(dvUser(0).Item("CorporateFlg"), False)) Then
                    If Nz(dvUser(0).Item("Address2"), Nothing) <> String.Empty Then
                        arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                        arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                    Else
                        If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                            arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                            arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                        Else
                            arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing) & Nz(dvUser(0).Item("Address2"), Nothing))
                            arrList.Add("")
                        End If
                    End If
                End If
            End If
            If dv.Count > 0 Then
                If Not (lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201) Then
                    arrList.Add(strTel)
                End If
                arrList.Add(strDaihyou)
                arrList.Add(strCompanyNM)
                arrList.Add(strAddress2)
                arrList.Add(strAddress1)
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("")
                End If
                ' Unlike the proxy branch, this branch always appends the registry pair, so an
                ' empty DiffRegistryAddress1 still adds two entries.
                If Nz(dv(0).Item("DiffRegistryAddress2"), Nothing) = String.Empty Then
                    arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                    arrList.Add("")
                Else
                    arrList.Add(Nz(dv(0).Item("DiffRegistryAddress2"), Nothing))
                    arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                End If
            End If
        ElseIf blnApplyAgent AndAlso blnNMOnlyPrt Then
            ' For an agent with name-only printing, the user block shrinks to the representative
            ' line. The special case adds the telephone before it and two address lines after it.
            If dvUser.Count > 0 Then
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("電話番号 " & Nz(dvUser(0).Item("Tel"), Nothing))
                End If
                If blnDaihyouExecutiveFlg Then
                    arrList.Add(strDaihyouExecutive & "　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                Else
                    arrList.Add("行政書士　" & Nz(dvUser(0).Item("DaihyouNM"), Nothing))
                End If
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add(Nz(dvUser(0).Item("Address2"), Nothing))
                    arrList.Add(Nz(dvUser(0).Item("Address1"), Nothing))
                End If
            End If
            ' The company block and the registry pair follow the same order as in the agent branch
            ' above.
            If dv.Count > 0 Then
                If Not (lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201) Then
                    arrList.Add(strTel)
                End If
                arrList.Add(strDaihyou)
                arrList.Add(strCompanyNM)
                arrList.Add(strAddress2)
                arrList.Add(strAddress1)
                If lngPrefCD = 25 AndAlso gPrtOption.blnH27 AndAlso lngDocCD = 201 Then
                    arrList.Add("")
                End If
                If Nz(dv(0).Item("DiffRegistryAddress2"), Nothing) = String.Empty Then
                    arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                    arrList.Add("")
                Else
                    arrList.Add(Nz(dv(0).Item("DiffRegistryAddress2"), Nothing))
                    arrList.Add(Nz(dv(0).Item("DiffRegistryAddress1"), Nothing))
                End If
            End If
        End If

        ' For lngPrefCD 23 and document 505, the postal code prefixed with 〒 is appended after all
        ' other entries.
        If lngPrefCD = 23 And lngDocCD = 505 Then
            arrList.Add("〒" & Nz(dv(0).Item("ZipCD"), Nothing))
        End If
        ' The list is returned as built; a missing company row leaves out every company entry in
        ' all four branches.
        Return arrList

    End Function

End Class
