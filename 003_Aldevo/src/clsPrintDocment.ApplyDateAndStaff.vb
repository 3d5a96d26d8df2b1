' Fills cells and drawn marks on the XlsReport1 sheet for a construction-business permit
' application form, using OLE DB queries against gstrCon. Each data method builds an adapter and a
' SELECT, lets Fill load the first table, and reads rows through that table's default view.
' mMakeApplyDate builds up to four change dates with their work-type names in class fields; the
' staff printers write names, Japanese-era birth dates and checkbox marks into cells. Errors are
' passed to gErrMsg with errResumeNext and the method simply ends. The helpers at the end trim
' strings by character count or by Shift_JIS byte count.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports AdvanceSoftware.VBReport8

Imports System.Runtime.InteropServices


Partial Public Class clsPrintDocment


    '==============================================================================================================
    '   許認可申請（権限変更）書（建設業法施行規則様式第二号）（第７条関係）-18（２枚目）
    '==============================================================================================================

    '地　方　整　備　局　長　殿
    Private Function GetRB_DrcNM(prmRegionalBureauCD As Integer) As String

        ' Looks up the director text for a regional bureau code. The connection is never opened
        ' here because the adapter's Fill opens a closed connection and closes it again
        ' afterwards.
        Dim CON As New Data.OleDb.OleDbConnection
        Dim DA As New Data.OleDb.OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim DS As New DataSet
        Dim DV As DataView
        Dim DT As DataTable

        CON.ConnectionString = gstrCon

        strSQL = "select RegionalBureauDirector from T_RegionalBureau where RegionalBureauCD = " & prmRegionalBureauCD

        DA.SelectCommand = New Data.OleDb.OleDbCommand(strSQL, CON)

        DS.Clear()
        DA.Fill(DS)
        DT = DS.Tables(0)
        DV = DT.DefaultView

        ' When no bureau row matches, the caller gets an empty string. For a matching row, the
        ' column value goes through Nz with Nothing as the second argument.
        If DV.Count = 0 Then
            Return String.Empty
        Else
            Return Nz(DV(0)("RegionalBureauDirector"), Nothing)
        End If
    End Function

    '　　　　　　　殿
    Private Function GetPrefGovernNM(prefCD As Integer) As String

        ' Same single-column lookup pattern as the bureau query, here keyed by prefecture code. It
        ' returns an empty string when no row exists.
        Dim CON As New Data.OleDb.OleDbConnection
        Dim DA As New Data.OleDb.OleDbDataAdapter

        Dim strSQL As String = String.Empty

        Dim DS As New DataSet
        Dim DV As DataView
        Dim DT As DataTable

        CON.ConnectionString = gstrCon

        strSQL = "select GovernorNM from T_PrefMST where PrefCD = " & prefCD

        DA.SelectCommand = New Data.OleDb.OleDbCommand(strSQL, CON)

        DS.Clear()
        DA.Fill(DS)
        DT = DS.Tables(0)
        DV = DT.DefaultView

        If DV.Count = 0 Then
            Return String.Empty
        Else
            Return Nz(DV(0)("GovernorNM"), Nothing)
        End If
    End Function
    '　変更があった年月日

    Private Sub mMakeApplyDate(lngCompanyCD As Long)

        '使い方 mMakeCommonDAta()を事前に実行してください
        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP")
        ' With the Japanese calendar attached to this culture, "gg" formats as the era name and
        ' "yy" as the year within that era.
        jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        ' All four date and name slots are reset first, so a company with fewer distinct change
        ' dates leaves the later slots at the default Date and an empty string.
        mdtMakeApplyDate1 = CDate(Nothing)
        mdtMakeApplyDate2 = CDate(Nothing)
        mstrMakeApply1 = String.Empty
        mstrMakeApply2 = String.Empty

        mdtMakeApplyDate3 = CDate(Nothing)
        mdtMakeApplyDate4 = CDate(Nothing)
        mstrMakeApply3 = String.Empty
        mstrMakeApply4 = String.Empty

        Dim CON As New Data.OleDb.OleDbConnection
        Dim DA As New Data.OleDb.OleDbDataAdapter

        Dim strSQL As String = String.Empty

        Dim DS As New DataSet
        Dim DT As DataTable
        Dim DV As DataView

        Dim datRBirthDay1 As Date = Nothing
        Dim intWork1 As Integer = 0
        Dim intWork2 As Integer = 0
        Dim mstrWorkTypeDefault As String

        Try
            CON.ConnectionString = gstrCon
            strSQL = "SELECT * FROM T_CompanyInfo WHERE CompanyCD = " & lngCompanyCD
            DA.SelectCommand = New Data.OleDb.OleDbCommand(strSQL, CON)
            DS.Clear()
            DA.Fill(DS)
            DT = DS.Tables(0)
            DV = DT.DefaultView
            If DV.Count > 0 Then

                ' The company's own LicenseWorkType replaces the global default when it is
                ' non-empty. The string is read as one digit per work-type position, positions 1
                ' to 29.
                mstrWorkTypeDefault = gstrWorkTypeDefault
                If mclsCP.gvarNullToEmpty(DV(0)("LicenseWorkType")) <> String.Empty Then
                    mstrWorkTypeDefault = DV(0)("LicenseWorkType")
                End If

                Dim dicWorkType As Dictionary(Of String, String)
                dicWorkType = New Dictionary(Of String, String)
                ' For each position whose digit is not 0 and whose DateWorkType column is not
                ' null, the date and digit form a key such as "20210401_1" for 2021-04-01 and
                ' digit 1. The work-type name is then added under that key. The same date with
                ' different digits gives separate keys.
                For i As Integer = 1 To 29
                    ' A character that cannot be converted by CDbl, including the empty result Mid
                    ' gives past the end of a shorter string, raises an exception. That exception
                    ' ends the whole method through the Catch.
                    If CDbl(Mid(mstrWorkTypeDefault, i, 1)) = 0 Then
                    Else
                        If IsDBNull(DV(0)("DateWorkType" & i)) = False Then
                            datRBirthDay1 = CDate(DV(0)("DateWorkType" & i))
                            Dim strDic As Dictionary(Of String, String)
                            ' strDic refers to the same dictionary object as dicWorkType, so every
                            ' write through strDic changes dicWorkType.
                            strDic = dicWorkType
                            ' A stored date equal to the default Date value is treated as no date
                            ' and skipped.
                            If datRBirthDay1 <> CDate(Nothing) Then
                                Dim strDate As String = CStr(datRBirthDay1.Year) & datRBirthDay1.Month.ToString.PadLeft(2, CChar("0")) & datRBirthDay1.Day.ToString.PadLeft(2, CChar("0"))
                                If dicWorkType.ContainsKey(strDate & "_" & Mid(mstrWorkTypeDefault, i, 1)) Then
                                    'あった場合
                                    Dim strValue As String = 0
                                    ' The number of names already stored is the comma count plus
                                    ' one. For example, "A,B,C" loses 2 characters when commas are
                                    ' removed, giving 3. strValue is a String, so Option Strict
                                    ' Off converts the count to text here and back to a number for
                                    ' Mod.
                                    Dim v As String = ","
                                    '配列に変換します
                                    strValue = (strDic(strDate & "_" & Mid(mstrWorkTypeDefault, i, 1)).Length - strDic(strDate & "_" & Mid(mstrWorkTypeDefault, i, 1)).Replace(v.ToString, "").Length) + 1
                                    ' Once a key holds a multiple of eight names, a line break
                                    ' goes before the next comma. For example, with 8 names (7
                                    ' commas) the ninth starts a new line.
                                    If strValue Mod 8 = 0 Then
                                        strDic(strDate & "_" & Mid(mstrWorkTypeDefault, i, 1)) &= ControlChars.CrLf & "," & GetWorkTypeNM(i, 1, True)
                                    Else
                                        strDic(strDate & "_" & Mid(mstrWorkTypeDefault, i, 1)) &= "," & GetWorkTypeNM(i, 1, True)
                                    End If
                                Else
                                    'なかった場合
                                    strDic.Add(strDate & "_" & Mid(mstrWorkTypeDefault, i, 1), GetWorkTypeNM(i, 1, True))
                                End If
                            End If
                        End If
                    End If
                Next
                Dim j As Integer = 1
                ' Sorting the fixed-width "yyyyMMdd_digit" keys orders them by date, then by
                ' digit. Only the first four keys fill slots 1 to 4, and the fifth ends the loop.
                For Each p In dicWorkType.OrderBy(Function(kv) kv.Key)
                    Dim intP As Integer = 0
                    intP = p.Key.IndexOf("_")
                    Select Case j
                        Case 1
                            Dim strDte As String = p.Key.Substring(0, intP)
                            ' Year, month and day are read back from the first eight characters of
                            ' the key, before the underscore.
                            mdtMakeApplyDate1 = New Date(CInt(Mid(strDte, 1, 4)), CInt(Mid(strDte, 5, 2)), CInt(Mid(strDte, 7, 2)))
                            ' The date is formatted as Japanese-era text and parsed back.
                            ' Date.Parse uses the current thread culture, not jpCalendar.
                            mdtMakeApplyDate1 = Date.Parse(mdtMakeApplyDate1.ToString("ggyy年M月d日", jpCalendar))
                            ' Commas are removed, so the names run together with no separator. The
                            ' inserted line breaks stay in the text.
                            mstrMakeApply1 = p.Value.Replace(",", "")
                        Case 2
                            Dim strDte As String = p.Key.Substring(0, intP)
                            mdtMakeApplyDate2 = New Date(CInt(Mid(strDte, 1, 4)), CInt(Mid(strDte, 5, 2)), CInt(Mid(strDte, 7, 2)))
                            mdtMakeApplyDate2 = Date.Parse(mdtMakeApplyDate2.ToString("ggyy年M月d日", jpCalendar))
                            mstrMakeApply2 = p.Value.Replace(",", "")
                        Case 3
                            Dim strDte As String = p.Key.Substring(0, intP)
                            mdtMakeApplyDate3 = New Date(CInt(Mid(strDte, 1, 4)), CInt(Mid(strDte, 5, 2)), CInt(Mid(strDte, 7, 2)))
                            mdtMakeApplyDate3 = Date.Parse(mdtMakeApplyDate3.ToString("ggyy年M月d日", jpCalendar))
                            mstrMakeApply3 = p.Value.Replace(",", "")
                        Case 4
                            Dim strDte As String = p.Key.Substring(0, intP)
                            mdtMakeApplyDate4 = New Date(CInt(Mid(strDte, 1, 4)), CInt(Mid(strDte, 5, 2)), CInt(Mid(strDte, 7, 2)))
                            mdtMakeApplyDate4 = Date.Parse(mdtMakeApplyDate4.ToString("ggyy年M月d日", jpCalendar))
                            mstrMakeApply4 = p.Value.Replace(",", "")
                        Case Is >= 5
                            Exit For
                    End Select
                    j = j + 1
                Next
            End If
        Catch ex As Exception
            ' Slots already filled before an exception keep their values.
            gErrMsg("clsPrintDocument - mMakeApplyDate", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Draws a checkbox into the named cell as four lines forming the square from (2,2) to (6,6).
    ''' When the flag is true, two more lines form a tick inside it. Callers pass database flags
    ''' that Option Strict Off converts to Boolean implicitly.
    ''' </summary>
    Private Sub SetCheckBox(ByVal SetString As String, ByVal checkflg As Boolean)
        Dim minX As Integer
        Dim maxX As Integer
        Dim minY As Integer
        Dim maxY As Integer

        minX = 2
        maxX = 6

        minY = 2
        maxY = 6
        ' (2 + 6) / 2 is the Double 4, and it is stored as Integer 4. The tick therefore runs from
        ' (3,3) to (4,5) and then up to (6,3).
        Dim intV As Integer = (minX + maxX) / 2
        Try
            XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, minX, minY, maxX, minY)
            XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, minX, minY, minX, maxY)

            XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, minX, maxY, maxX, maxY)
            XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, maxX, minY, maxX, maxY)
            If checkflg = True Then
                XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, intV - 1, intV - 1, intV, intV + 1)
                XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, intV, intV + 1, maxX, intV - 1)
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocument - SetCheckBox", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' Draws only a tick, with no box, and draws nothing when the flag is false. With maxX = 2 and
    ''' minX = 4 as set below, the lines go from (2,0) to (2,3) and from (2,3) to (4,1).
    ''' </summary>
    Private Sub SetCheck(ByVal SetString As String, ByVal checkflg As Boolean)
        Dim minX As Integer
        Dim maxX As Integer

        minX = 4
        maxX = 2

        Try

            If checkflg = True Then
                XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, maxX, 0, maxX, maxX + 1)
                XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, maxX, maxX + 1, minX, maxX - 1)
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocument - SetCheck", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '======================================================================
    '　専任の技術者
    '======================================================================
    Private Sub pPrintEngineer(ByVal lngCompany As Long, ByVal lngOffice As Long, ByVal mde As Integer, Optional ByVal blnH28 As Boolean = False, Optional ByVal blnMain As Boolean = True)
        ' Writes up to three full-time engineers of one company and office, taken in FullTimeSeq
        ' order. blnH28 chooses between two layouts, and mde shifts the checkbox rows of the first
        ' layout.
        Dim CON As New Data.OleDb.OleDbConnection
        Dim DA As New Data.OleDb.OleDbDataAdapter

        Dim strSQL As String = String.Empty

        Dim DS As New DataSet
        Dim DT As DataTable
        Dim DV As DataView

        Dim datBirthday As Date
        Dim intI As Integer = 0
        Dim intR As Integer = 0

        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP")
        jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        Try
            CON.ConnectionString = gstrCon

            strSQL = "SELECT * FROM T_StaffMst WHERE BelongCompanyCD= " & lngCompany & "AND OfficeCD = " & lngOffice & " AND FullTimeEngineerFlg=1 ORDER BY FullTimeSeq"
            DA.SelectCommand = New Data.OleDb.OleDbCommand(strSQL, CON)

            DS.Clear()
            DA.Fill(DS)
            DT = DS.Tables(0)
            DV = DT.DefaultView

            ' intI is the zero-based row index that advances together with i. Each engineer block
            ' sits four rows below the previous one. With mde = 0, engineer 1 uses rows 37 to 39,
            ' engineer 2 uses rows 41 to 43, and engineer 3 uses rows 45 to 47, all in column G.
            ' Column M shares the third row of each block.
            If blnH28 = False Then
                If DV.Count > 0 Then
                    For i As Integer = 1 To 3
                        If DV.Count >= i Then
                            '氏名
                            XlsReport1.Cell("**専任技術者" & i.ToString).Value = mclsCP.gvarNullToEmpty(DV(intI)("NM"))
                            '生年月日
                            If IsDBNull(DV(intI)("Birthday")) = False Then
                                datBirthday = CDate(DV(intI)("Birthday"))
                                ' This writes the era name plus the two-digit era year; month and
                                ' day go to separate cells.
                                XlsReport1.Cell("**専生年" & i.ToString).Value = datBirthday.ToString("ggyy", jpCalendar)
                                XlsReport1.Cell("**専生月" & i.ToString).Value = datBirthday.Month.ToString
                                XlsReport1.Cell("**専生日" & i.ToString).Value = datBirthday.Day.ToString
                            End If
                            intR = 37 - mde + intI * 4
                            '外国人登録済証明書又は外生カード
                            SetCheckBox("G" & intR.ToString, mclsCP.gvarNullToZero(DV(intI)("ResidentCardFlg")))
                            XlsReport1.Cell("**住資料専" & i.ToString).Value = mclsCP.gvarNullToEmpty(DV(intI)("ResidentCard"))
                            '健康保険被保険者
                            intR = 38 - mde + intI * 4
                            SetCheckBox("G" & intR.ToString, mclsCP.gvarNullToZero(DV(intI)("HealthCardFlg")))
                            XlsReport1.Cell("**健証明専" & i.ToString).Value = mclsCP.gvarNullToEmpty(DV(intI)("HealthCard"))
                            '在籍確認申請・届出 または 暴力団員といった欄に対する誓約
                            intR = 39 - mde + intI * 4
                            SetCheckBox("G" & intR.ToString, mclsCP.gvarNullToZero(DV(intI)("EnablingAckFlg")))
                            ''20200610 書式変更（押印 ⇒ 巻末添付確認シート）
                            SetCheckBox("M" & intR.ToString, mclsCP.gvarNullToZero(DV(intI)("ContractFlg")))
                        Else
                            ' Slots beyond the number of engineers found still get empty boxes, so
                            ' the printed form always shows all three blocks.
                            intR = 37 - mde + intI * 4
                            SetCheckBox("G" & intR.ToString, False)
                            intR = 38 - mde + intI * 4
                            SetCheckBox("G" & intR.ToString, False)
                            intR = 39 - mde + intI * 4
                            SetCheckBox("G" & intR.ToString, False)
                            SetCheckBox("M" & intR.ToString, False)
                        End If
                        intI += 1
                    Next
                Else
                    ' With no engineers at all, all three blocks receive empty checkboxes.
                    For i As Integer = 1 To 3
                        intR = 37 - mde + intI * 4
                        SetCheckBox("G" & intR.ToString, False)
                        intR = 38 - mde + intI * 4
                        SetCheckBox("G" & intR.ToString, False)
                        intR = 39 - mde + intI * 4
                        SetCheckBox("G" & intR.ToString, False)
                        SetCheckBox("M" & intR.ToString, False)
                        intI += 1
                    Next
                End If
            Else
                '（変更）専任の技術者
                Dim strWorkType As String = String.Empty
                ' In this layout blnMain selects the main-office or other-office cells. Only the
                ' name and work types are written, and slots beyond the row count are left
                ' untouched.
                Dim intW As Integer = 0
                Dim strValue As String = String.Empty
                If DV.Count > 0 Then
                    For i As Integer = 1 To 3
                        If DV.Count >= i Then
                            If blnMain = True Then
                                '氏名
                                XlsReport1.Cell("**主専任技術者" & i.ToString).Value = mclsCP.gvarNullToEmpty(DV(intI)("NM"))
                                '許可を受けようとする建設業
                                strWorkType = mclsCP.gvarNullToEmpty(DV(intI)("FullTimeWorkType"))
                                If Not strWorkType = String.Empty Then
                                    intW = 1
                                    Do
                                        ' Work-type digits are read the same way as in
                                        ' mMakeApplyDate, positions 1 to 29 with 0 meaning not
                                        ' selected. Each selected name is appended with no
                                        ' separator.
                                        If CDbl(Mid(strWorkType, intW, 1)) = 0 Then
                                        Else
                                            strValue &= GetWorkTypeNM(intW, 1, True)
                                        End If
                                        intW += 1
                                        If intW > 29 Then Exit Do
                                    Loop
                                    XlsReport1.Cell("**業種" & i.ToString).Value = strValue
                                End If
                            Else
                                '氏名
                                XlsReport1.Cell("**他専任技術者" & i.ToString).Value = mclsCP.gvarNullToEmpty(DV(intI)("NM"))
                                '許可を受けようとする建設業
                                strWorkType = mclsCP.gvarNullToEmpty(DV(intI)("FullTimeWorkType"))
                                If Not strWorkType = String.Empty Then
                                    intW = 1
                                    Do
                                        If CDbl(Mid(strWorkType, intW, 1)) = 0 Then
                                        Else
                                            strValue &= GetWorkTypeNM(intW, 1, True)
                                        End If
                                        intW += 1
                                        If intW > 29 Then Exit Do
                                    Loop
                                    XlsReport1.Cell("**他業種" & i.ToString).Value = strValue
                                End If
                            End If
                        End If
                        ' strValue is cleared after each engineer, so names from one person do not
                        ' carry into the next person's cell.
                        intI += 1
                        strWorkType = String.Empty
                        strValue = String.Empty
                    Next
                End If
            End If

        Catch ex As Exception
            gErrMsg("clsPrintDocument - pPrintEngineer", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    '======================================================================
    '　令３臨時使用人
    '======================================================================
    Private Sub pPrintDirector(ByVal lngCompany As Long, ByVal lngOffice As Long, ByVal lngDirector As Long, Optional ByVal blnH28 As Boolean = False)
        ' Writes the director staff member selected by lngDirector. The non-H28 layout gets name,
        ' birth date, reference text and three checkboxes at fixed cells G32 to G34; the H28
        ' layout gets the name only.
        Dim CON As New Data.OleDb.OleDbConnection
        Dim DA As New Data.OleDb.OleDbDataAdapter

        Dim strSQL As String = String.Empty

        Dim DS As New DataSet
        Dim DT As DataTable
        Dim DV As DataView

        Dim datBirthday As Date
        Dim intI As Integer = 0
        Dim intR As Integer = 0

        Dim jpCalendar As New System.Globalization.CultureInfo("ja-JP")
        jpCalendar.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()

        Try
            '令３臨時使用人
            If lngDirector > 0 Then
                '氏名　営業所
                CON.ConnectionString = gstrCon
                strSQL = "SELECT * FROM T_StaffMst WHERE BelongCompanyCD = " & lngCompany & "AND OfficeCD = " & lngOffice & " AND StaffCD=" & lngDirector
                DA.SelectCommand = New Data.OleDb.OleDbCommand(strSQL, CON)
                DS.Clear()
                DA.Fill(DS)
                DT = DS.Tables(0)
                DV = DT.DefaultView

                ' When the staff row is missing, the non-H28 layout still draws the three empty
                ' boxes.
                If blnH28 = False Then
                    If DV.Count > 0 Then
                        XlsReport1.Cell("**令３使用人").Value = DV(0)("NM")
                        '生年月日
                        If IsDBNull(DV(0)("Birthday")) = False Then
                            datBirthday = CDate(DV(0)("Birthday"))
                            XlsReport1.Cell("**令生年").Value = datBirthday.ToString("ggyy", jpCalendar)
                            XlsReport1.Cell("**令生月").Value = datBirthday.Month.ToString
                            XlsReport1.Cell("**令生日").Value = datBirthday.Day.ToString
                        End If
                        '外国人登録済証明書又は外生カード
                        SetCheckBox("G32", mclsCP.gvarNullToZero(DV(0)("ResidentCardFlg")))
                        XlsReport1.Cell("**住資料令").Value = mclsCP.gvarNullToEmpty(DV(0)("ResidentCard"))
                        '健康保険被保険者
                        SetCheckBox("G33", mclsCP.gvarNullToZero(DV(0)("HealthCardFlg")))
                        XlsReport1.Cell("**健証明令").Value = mclsCP.gvarNullToEmpty(DV(0)("HealthCard"))
                        '在籍確認申請・届出 または 暴力団員といった欄に対する誓約
                        SetCheckBox("G34", mclsCP.gvarNullToZero(DV(0)("LetterAttoFlg")))
                    Else
                        SetCheckBox("G32", False)
                        SetCheckBox("G33", False)
                        SetCheckBox("G34", False)
                    End If
                Else
                    If DV.Count > 0 Then
                        XlsReport1.Cell("**令３使用人").Value = DV(0)("NM")
                    End If
                End If
            Else
                ' With no director code (zero or less), the non-H28 layout still draws empty
                ' boxes, and the H28 layout writes nothing.
                If blnH28 = False Then
                    SetCheckBox("G32", False)
                    SetCheckBox("G33", False)
                    SetCheckBox("G34", False)
                End If
            End If
        Catch ex As Exception
            gErrMsg("clsPrintDocument - pPrintDirector", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns the text with every character equal to " " under vbTextCompare removed, so "A B C"
    ''' becomes "ABC". Len of an empty string or of Nothing is 0, and both give "".
    ''' </summary>
    Function Space_Delete(ByVal strTemp As String) As String
        Dim i As Integer
        Dim ret As String

        ret = String.Empty

        If Len(strTemp) = 0 Then
            Return ""
        End If

        For i = 1 To Len(strTemp)
            If StrComp(Mid(strTemp, i, 1), " ", vbTextCompare) <> 0 Then
                ret = ret & Mid(strTemp, i, 1)
            End If
        Next
        Return ret
    End Function
    ''' <summary>
    ''' Shortens text to at most intByte bytes in Shift_JIS, where a full-width character takes two
    ''' bytes. The text is cut one character at a time from the end until the remainder fits. For
    ''' example, "あいう" (6 bytes) with a limit of 5 becomes "あい" (4 bytes).
    ''' </summary>
    Private Function GetByteText(ByRef strText As String, ByVal intByte As Integer) As String
        Dim strReturn As String = String.Empty
        Dim intlen As Integer = 0

        Dim encShift_JIS As Encoding = Encoding.GetEncoding("Shift_JIS")

        ' Text already within the limit is returned unchanged. If no non-empty prefix fits, the
        ' loop ends at the empty string. strText is passed ByRef but never assigned here.
        If encShift_JIS.GetByteCount(strText) > intByte Then
            intlen = Len(strText)
            For i As Integer = 1 To intlen
                strReturn = strText.Substring(0, intlen - i)
                If encShift_JIS.GetByteCount(strReturn) > intByte Then
                    Continue For
                Else
                    Exit For
                End If
            Next
        Else
            Return strText
        End If
        Return strReturn

    End Function
    ''' <summary>
    ''' Returns the first intLength characters, or the whole text when it is not longer than that. A
    ''' negative intLength makes Substring throw.
    ''' </summary>
    Private Function GetLengthText(ByRef strText As String, ByVal intLength As Integer) As String
        Dim strReturn As String = String.Empty

        If Len(strText) > intLength Then
            strReturn = strText.Substring(0, intLength)
        Else
            Return strText
        End If
        Return strReturn

    End Function
End Class
