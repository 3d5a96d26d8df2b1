Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Reflection

''' <summary>
''' 共通処理クラス。画面・帳票・モジュールが mclsCP として持つ共通の関数群。
''' The Null/Empty helpers come from clsPublic (002_AutoUpdate\src\clsPublic.vb, built into this
''' program too); gvarNullToOne is the one more that this program needs.
''' </summary>
Public Class clsCommonProc
    Inherits clsPublic

    ''' <summary>和暦（ja-JP の JapaneseCalendar）。日付ビルダと同じ「ggyy年MM月dd日」で書く</summary>
    Private mciJapan As CultureInfo
    ''' <summary>
    ''' Output always uses the first, zero-padded pattern, while both patterns are accepted when
    ''' parsing, so "令和7年1月5日" reads back as well as "令和07年01月05日".
    ''' </summary>
    Private ReadOnly mstrJpFormats() As String = {"ggyy年MM月dd日", "ggy年M月d日"}

    Public Sub New()
        mciJapan = New CultureInfo("ja-JP", True)
        ' The calendar must be replaced before any formatting, because ja-JP defaults to the
        ' Gregorian calendar; only with JapaneseCalendar do "gg" give the era name and "yy" the
        ' year within the era.
        mciJapan.DateTimeFormat.Calendar = New JapaneseCalendar()
    End Sub

#Region "Null・空白変換"

    ''' <summary>DBNull は 1 に、それ以外はそのまま返す（シート数など、既定が 1 の値）</summary>
    Public Function gvarNullToOne(ByVal objValue) As Object
        ' A Null count becomes 1, while a real 0 or any other value passes through unchanged.
        If IsDBNull(objValue) Then
            Return 1
        Else
            Return objValue
        End If
    End Function

#End Region

#Region "日付変換"

    ''' <summary>日付を和暦文字列（令和07年12月14日）にする。空白・Null は空白を返す</summary>
    Public Function DatetoJpDateStr(ByVal varDate As Object) As String
        If IsNothing(varDate) OrElse IsDBNull(varDate) OrElse CStr(varDate) = String.Empty Then Return String.Empty
        ' CDate reads strings by the current culture. With the Japanese calendar, 2025-12-14
        ' formats as "令和07年12月14日".
        Return CDate(varDate).ToString(mstrJpFormats(0), mciJapan)
    End Function

    ''' <summary>日付を西暦文字列（2025/12/14）にする。空白・Null は空白を返す</summary>
    Public Function DatetoEuDateStr(ByVal varDate As Object) As String
        If IsNothing(varDate) OrElse IsDBNull(varDate) OrElse CStr(varDate) = String.Empty Then Return String.Empty
        ' The invariant format info keeps "/" as the separator whatever the machine's date
        ' settings, e.g. "2025/12/14".
        Return CDate(varDate).ToString("yyyy/MM/dd", DateTimeFormatInfo.InvariantInfo)
    End Function

    ''' <summary>日時を西暦文字列（2025/12/14 09:05:00）にする</summary>
    Public Function DatetoGrDateStr(ByVal varDate As Object) As String
        ' Unlike the two methods above, Null is not filtered here, and CDate of DBNull throws.
        Return CDate(varDate).ToString("yyyy/MM/dd HH:mm:ss", DateTimeFormatInfo.InvariantInfo)
    End Function

    ''' <summary>和暦文字列を日付にする。日付にならない文字列は例外</summary>
    Public Function JpDateStrtoDate(ByVal strJpDate As String) As Date
        ' Leading and trailing blanks are trimmed, and either pattern in mstrJpFormats is
        ' accepted. A string matching neither, or a day that does not exist, throws instead of
        ' returning.
        Return Date.ParseExact(Trim(strJpDate), mstrJpFormats, mciJapan, DateTimeStyles.None)
    End Function

    ''' <summary>和暦文字列が実在する日付なら True</summary>
    Public Function JpDateStrCheck_ResultBoolean(ByVal strJpDate As String) As Boolean
        Dim datWork As Date
        ' The parsed date is discarded; only whether it parsed matters, so an unreal date such as
        ' 令和07年02月30日 gives False without an exception.
        Return Date.TryParseExact(Trim(strJpDate), mstrJpFormats, mciJapan, DateTimeStyles.None, datWork)
    End Function

    ''' <summary>
    ''' 日付ビルダを開き、選んだ日付を対象（TextBox・Label などの Text、DataGridView・MultiRow の
    ''' セルの Value）に書き戻す。キャンセルしたときは blnCancel が True になり、対象は変わらない。
    ''' </summary>
    Public Sub Set_DateBuilder(ByVal objTarget As Object,
                               Optional ByVal enmMode As clsCommon.DateBuilderModeEnum = clsCommon.DateBuilderModeEnum.dbmYYYYMMDD,
                               Optional ByVal enmObject As clsCommon.enmObjectType = clsCommon.enmObjectType._TextBox,
                               Optional ByRef blnCancel As Boolean = False,
                               Optional ByVal enmCalendar As clsCommon.enmCalendarType = clsCommon.enmCalendarType._JpDateStr)

        Dim frm As New frmDateBuilder
        Try
            ' Grid and MultiRow cells expose Value, while other controls expose Text. The target
            ' is late-bound, so a wrong enmObject only fails at run time and lands in the Catch.
            Dim blnCell As Boolean = (enmObject = clsCommon.enmObjectType._DataGridView Or enmObject = clsCommon.enmObjectType._MultiRow)
            Dim varValue As Object
            If blnCell Then
                varValue = objTarget.Value
            Else
                varValue = objTarget.Text
            End If

            frm.varDateType = enmMode
            ' The current value is tried as a Date object first, then as a Japanese-era string,
            ' then as anything IsDate accepts. Text matching none of these leaves varDate unset.
            If Not IsNothing(varValue) AndAlso Not IsDBNull(varValue) AndAlso CStr(varValue) <> String.Empty Then
                If TypeOf varValue Is Date Then
                    frm.varDate = varValue
                ElseIf JpDateStrCheck_ResultBoolean(CStr(varValue)) Then
                    frm.varDate = JpDateStrtoDate(CStr(varValue))
                ElseIf IsDate(varValue) Then
                    frm.varDate = CDate(varValue)
                End If
                ' The raw text is passed on even when none of the three readings above succeeded.
                frm.varDateJP = CStr(varValue)
            End If

            frm.ShowDialog()
            blnCancel = frm.IsCancel
            ' Exiting here still runs Finally, so the form is disposed and the target keeps its
            ' old value.
            If blnCancel Then Exit Sub

            Dim varResult As Object
            ' _Date writes a real Date. Every other calendar type writes the builder's
            ' Japanese-era text.
            If enmCalendar = clsCommon.enmCalendarType._Date Then
                varResult = frm.ResultDate
            Else
                varResult = frm.ResultDateJP
            End If

            If blnCell Then
                objTarget.Value = varResult
            Else
                ' A Null result becomes an empty string for text controls, while cells receive the
                ' value as it is.
                objTarget.Text = gvarNullToEmpty(varResult)
            End If

        Catch ex As Exception
            gErrMsg("clsCommonProc - Set_DateBuilder", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            ' Disposal sits in Finally, so the dialog is released on cancel, on success and after
            ' a logged error.
            frm.Dispose()
        End Try
    End Sub

#End Region

#Region "データ操作"

    ''' <summary>SQL をそのまま実行する。失敗はエラーログに残し False を返す</summary>
    Public Function Exec_SQL(ByVal strSQL As String) As Boolean
        Using objCon As New OleDbConnection(gstrCon)
            objCon.Open()
            ' gstrDoSQL reports failure through a non-empty message rather than an exception.
            ' Returning inside Using still closes the connection, but an exception from Open is
            ' not caught here.
            Dim strErr As String = gstrDoSQL(strSQL, objCon)
            If strErr <> String.Empty Then
                gErrMsg("clsCommonProc - Exec_SQL", strErr, enmErrMsg.errResumeNext, "")
                Return False
            End If
        End Using
        Return True
    End Function

    ''' <summary>strTable から strKeyField = varKey の行を削除する</summary>
    Public Sub Exec_Delete(ByVal varKey As Object, ByVal strKeyField As String, ByVal strTable As String)
        Dim sqlParameters As New List(Of SqlParameter)
        sqlParameters.Add(New SqlParameter("@Key", varKey))
        Using clsDB As New clsDatabase
            ' Only the key value travels as the @Key parameter. The table and column names are
            ' pasted into the SQL text, so they must be valid identifiers.
            clsDB.ExecuteScalar("DELETE FROM " & strTable & " WHERE " & strKeyField & " = @Key", sqlParameters)
        End Using
    End Sub

    ''' <summary>
    ''' 親テーブルの行と子テーブルの行を削除する。hshChild は キー＝子テーブルでの値、値＝子テーブルの列名
    ''' </summary>
    Public Sub Exec_DeleteWithChild(ByVal varKey As Object, ByVal strKeyField As String, ByVal strTable As String,
                                    ByVal strChildTable As String, ByVal hshChild As Hashtable)
        ' Each entry deletes the child-table rows whose column (the entry's value) equals the
        ' entry's key, and all of them run before the parent row is deleted. Hashtable enumeration
        ' order is not defined, so the child deletes may run in any order.
        For Each de As DictionaryEntry In hshChild
            Exec_Delete(de.Key, CStr(de.Value), strChildTable)
        Next
        Exec_Delete(varKey, strKeyField, strTable)
    End Sub

    ''' <summary>職員（TB_StaffMst の ID）と、その職員コードの職歴（TB_HISTORY）を削除する</summary>
    Public Sub Exec_Delete_StaffMstRelation(ByVal lngID As Long, ByVal lngStaffCD As Long)
        ' History rows are matched by staff code and the master row by ID, so both keys are
        ' needed. Each delete runs as a separate statement.
        Exec_Delete(lngStaffCD, "StaffCD", "TB_HISTORY")
        Exec_Delete(lngID, "ID", "TB_StaffMst")
    End Sub

    ''' <summary>
    ''' マスタの 1 項目を取得する。該当なし・Null は strDefault（呼出側は空白と比べる）。
    ''' blnErrMsg が True のときは、取得エラーを画面にも出す。
    ''' </summary>
    Public Function Get_MstData(ByVal strTable As String, ByVal strKeyField As String, ByVal varKey As Object,
                                ByVal strField As String, Optional ByVal strDefault As String = "",
                                Optional ByVal blnErrMsg As Boolean = False) As String
        Try
            Dim varValue As Object = Get_MstDataAsObject(strTable, strKeyField, varKey, strField)
            ' A missing row arrives as DBNull from Get_MstDataAsObject, so both a missing row and
            ' a Null field yield strDefault.
            If IsNothing(varValue) OrElse IsDBNull(varValue) Then Return strDefault
            Return CStr(varValue)
        Catch ex As Exception
            ' blnErrMsg only changes how the error is reported; either way the caller receives
            ' strDefault.
            gErrMsg("clsCommonProc - Get_MstData", ex.StackTrace, IIf(blnErrMsg, enmErrMsg.errStop, enmErrMsg.errResumeNext), "")
            Return strDefault
        End Try
    End Function

    ''' <summary>マスタの 1 項目を型のまま取得する。該当なしは DBNull</summary>
    Public Function Get_MstDataAsObject(ByVal strTable As String, ByVal strKeyField As String, ByVal varKey As Object,
                                        ByVal strField As String) As Object
        Using objCon As New OleDbConnection(gstrCon)
            ' OLE DB binds "?" by position, so the parameter name "@Key" plays no part in the
            ' match.
            Dim objCmd As New OleDbCommand("SELECT " & strField & " FROM " & strTable & " WHERE " & strKeyField & " = ?", objCon)
            objCmd.Parameters.AddWithValue("@Key", varKey)
            objCon.Open()
            Dim varValue As Object = objCmd.ExecuteScalar()
            ' ExecuteScalar gives Nothing when no row matches. Mapping that to DBNull lets callers
            ' test a single value for both "no row" and "Null field".
            If IsNothing(varValue) Then Return DBNull.Value
            Return varValue
        End Using
    End Function

    ''' <summary>
    ''' 市区町村コードの名称を strCityNM に入れる。該当する市区町村が無いときに True を返す。
    ''' </summary>
    Public Function IsExistCityCD(ByVal strCityCD As String, ByRef strCityNM As String) As Boolean
        strCityNM = String.Empty
        ' The return is inverted: True means the code was not found. A non-numeric code counts as
        ' not found and leaves the name empty.
        If Not IsNumeric(strCityCD) Then Return True
        Using clsApp As New clsApplication
            Dim dv As DataView = clsApp.GetCityCDData(CInt(strCityCD))
            ' Only the first row of the view is used for the name.
            If dv.Count = 0 Then Return True
            strCityNM = gvarNullToEmpty(dv(0)("CityName"))
        End Using
        Return False
    End Function

    ''' <summary>
    ''' 5 桁の市区町村コードに検査数字を付けた 6 桁（全国地方公共団体コード）を返す。
    ''' blnDigitOnly が True なら検査数字だけ。0・空白は空白。
    ''' </summary>
    Public Function CalctCityCD(ByVal varCityCD As Object, ByVal blnDigitOnly As Boolean) As String
        Dim strCD As String = Trim(CStr(gvarNullToEmpty(varCityCD)))
        ' Val reads the leading number, so "0", "00000" and text such as "abc" all return an empty
        ' string.
        If strCD = String.Empty OrElse Val(strCD) = 0 Then Return String.Empty
        ' Short codes are zero-padded on the left and long ones cut to their first five
        ' characters, e.g. "1101" becomes "01101". A non-digit within those five makes CInt throw
        ' below.
        strCD = Left(strCD.PadLeft(5, "0"c), 5)
        Dim intSum As Integer = 0
        For i As Integer = 0 To 4
            ' The digits are weighted 6, 5, 4, 3 and 2 from left to right. For "13101" the sum is
            ' 6+15+4+0+2 = 27.
            intSum += CInt(strCD.Substring(i, 1)) * (6 - i)
        Next
        ' With 27, 27 Mod 11 = 5 and 11-5 = 6, so the result is "131016". A remainder of 0 gives
        ' 11 Mod 10 = 1, and a remainder of 1 gives 0.
        Dim strDigit As String = CStr((11 - intSum Mod 11) Mod 10)
        If blnDigitOnly Then Return strDigit
        Return strCD & strDigit
    End Function

    ''' <summary>業種コードの名称（MB_Business）</summary>
    Public Function GetBusinessNM(ByVal varCode As Object) As String
        If IsNothing(varCode) OrElse IsDBNull(varCode) OrElse CStr(varCode) = String.Empty Then Return String.Empty
        Return Get_MstData("MB_Business", "Code", varCode, "Name", "", False)
    End Function

    ''' <summary>免許権者の名称。blnPrefNM が True なら都道府県名</summary>
    Public Function getLicenseHolders(ByVal varCD As Object, ByVal blnPrefNM As Boolean) As String
        If Not IsNumeric(varCD) Then Return String.Empty
        Using clsApp As New clsApplication
            Dim dv As DataView = clsApp.GetLicenseHoldersNMData(CInt(varCD))
            If dv.Count = 0 Then Return String.Empty
            ' The flag picks between two columns of the same first row. An unknown code gives an
            ' empty string, not an error.
            Return gvarNullToEmpty(dv(0)(IIf(blnPrefNM, "PrefNM", "LicenseHoldersNM")))
        End Using
    End Function

    ''' <summary>免許証番号「免許権者(更新回数)第番号号」。番号は intDigits 桁まで 0 を補う</summary>
    Public Function getLicenseNumber(ByVal varNumber1 As Object, ByVal varNumber2 As Object, ByVal varNumber3 As Object,
                                     ByVal intDigits As Integer) As String
        ' For example, holder "X", renewal count 3, number 123 and intDigits 6 give
        ' "X(3)第000123号". PadLeft never shortens a longer number, and a non-numeric holder code
        ' leaves the text starting at "(".
        Return getLicenseHolders(varNumber1, False) & "(" & gvarNullToEmpty(varNumber2) & ")第" &
               CStr(gvarNullToEmpty(varNumber3)).PadLeft(intDigits, "0"c) & "号"
    End Function

    ''' <summary>法人個人区分の名称</summary>
    Public Function getCorporatePrivateName(ByVal varCorporatePrivate As Object) As String
        ' Null is read as 0. Any value other than the two members gives an empty name.
        Select Case CInt(gvarNullToZero(varCorporatePrivate))
            Case clsCommon.enmCorporateprivate._Corporate
                Return "法人"
            Case clsCommon.enmCorporateprivate._Private
                Return "個人"
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>商号に法人種別を、CorporateTypePos（前・後）に従って付ける</summary>
    Public Function CreateAppendCorporateNM(ByVal drCompany As DataRow, ByVal strCorporateType As String) As String
        Return AppendByPos(drCompany, strCorporateType)
    End Function

    ''' <summary>商号に法人種別の略称を、CorporateTypePos（前・後）に従って付ける</summary>
    Public Function CreateAppendShortNM(ByVal drCompany As DataRow, ByVal strShortNM As String) As String
        Return AppendByPos(drCompany, strShortNM)
    End Function

    Private Function AppendByPos(ByVal drCompany As DataRow, ByVal strType As String) As String
        Dim strTRN As String = gvarNullToEmpty(drCompany("TRN"))
        ' A Null position is read as 0, and every value other than _After puts the type in front,
        ' e.g. TRN "ABC" with "株式会社" gives "株式会社ABC". _After gives "ABC株式会社".
        If CInt(gvarNullToZero(drCompany("CorporateTypePos"))) = clsCommon.enmCorporateTypePos._After Then
            Return strTRN & strType
        Else
            Return strType & strTRN
        End If
    End Function

    ''' <summary>
    ''' パネル内の、Tag に列名を持つ入力欄から検索条件を足す。テキストは部分一致（LIKE ?）、
    ''' チェックボックスはチェック時に「列 = ?」。値はパラメータで渡す（OLE DB は順番どおり）。
    ''' </summary>
    Public Sub Set_SearchWhereTextParameter_UseTag(ByVal objPanel As Control, ByVal objAdapter As OleDbDataAdapter, ByVal strFormName As String)
        Try
            For Each ctl As Control In objPanel.Controls
                Dim strField As String = CStr(gvarNullToEmpty(ctl.Tag))
                ' Only direct children of the panel are scanned. Controls without a Tag are not
                ' search fields.
                If strField = String.Empty Then Continue For
                If TypeOf ctl Is CheckBox Then
                    If DirectCast(ctl, CheckBox).Checked Then
                        ' Conditions are appended with AND, so the caller's command text must
                        ' already end in a WHERE clause. An unchecked box adds no condition.
                        objAdapter.SelectCommand.CommandText &= " AND " & strField & " = ?"
                        objAdapter.SelectCommand.Parameters.AddWithValue("@" & strField, True)
                    End If
                ElseIf TypeOf ctl Is TextBox AndAlso ctl.Text <> String.Empty Then
                    objAdapter.SelectCommand.CommandText &= " AND " & strField & " LIKE ?"
                    ' Parameters are added in the same order as their "?" marks, which is what
                    ' positional OLE DB binding needs. For example, "山田" becomes "%山田%".
                    objAdapter.SelectCommand.Parameters.AddWithValue("@" & strField, "%" & ctl.Text & "%")
                End If
            Next
        Catch ex As Exception
            gErrMsg("clsCommonProc - Set_SearchWhereTextParameter_UseTag " & strFormName, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' パネル内で選ばれている五十音ボタンの Tag（頭文字）で、strField の前方一致条件を足す。
    ''' Tag の無いボタン（すべて）は条件なし。フリガナは半角で入る（clsGetKana）ので、頭文字も半角にして比べる。
    ''' </summary>
    Public Sub Set_SearchWhereTextParameterJapaneseAlphabet_UseTag(ByVal objPanel As Control, ByVal objAdapter As OleDbDataAdapter, ByVal strField As String)
        For Each ctl As Control In objPanel.Controls
            ' Only the first checked radio button is used.
            If TypeOf ctl Is RadioButton AndAlso DirectCast(ctl, RadioButton).Checked Then
                Dim strHead As String = CStr(gvarNullToEmpty(ctl.Tag))
                If strHead <> String.Empty Then
                    objAdapter.SelectCommand.CommandText &= " AND " & strField & " LIKE ?"
                    ' The initial is made half-width before the prefix match, e.g. Tag "ア" becomes
                    ' "ｱ%", so it matches readings stored by clsGetKana.
                    objAdapter.SelectCommand.Parameters.AddWithValue("@" & strField, StrConv(strHead, VbStrConv.Narrow, 1041) & "%")
                End If
                ' The loop stops at the checked button even when its Tag is empty, which is the
                ' "all" case and adds no condition.
                Exit For
            End If
        Next
    End Sub

#End Region

#Region "チェック・計算"

    ''' <summary>
    ''' 入力文字列の書式チェック。書式に合わないとき（エラー）に True を返し、メッセージを出す。空白は正しい。
    ''' </summary>
    Public Function Chk_TextFormat(ByVal strText As String, ByVal enmFormat As clsCommon.enmFormatType) As Boolean
        ' An empty entry counts as valid, so optional fields pass.
        If strText = String.Empty Then Return False
        Dim decWork As Decimal
        Dim blnOK As Boolean
        Select Case enmFormat
            Case clsCommon.enmFormatType._Money
                ' No white-space flags are given, so surrounding blanks fail. Money allows "1,234"
                ' but rejects "-5" and "1.5".
                blnOK = Decimal.TryParse(strText, NumberStyles.AllowThousands, CultureInfo.InvariantCulture, decWork)
            Case clsCommon.enmFormatType._MoneySign
                blnOK = Decimal.TryParse(strText, NumberStyles.AllowThousands Or NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, decWork)
            Case clsCommon.enmFormatType._Float, clsCommon.enmFormatType._Decimal
                ' Float and Decimal accept a sign and a decimal point but not thousands
                ' separators, e.g. "-1.5" passes and "1,000.5" fails.
                blnOK = Decimal.TryParse(strText, NumberStyles.AllowDecimalPoint Or NumberStyles.AllowLeadingSign, CultureInfo.InvariantCulture, decWork)
            Case Else
                ' Every other format must be ASCII digits only, so full-width "１２" and "-1" both
                ' fail.
                blnOK = System.Text.RegularExpressions.Regex.IsMatch(strText, "^[0-9]+$")
        End Select
        If Not blnOK Then gMsgbox(enmMsgbox.msgInfo, "入力した値が不正です。", "")
        ' The result is inverted for callers that test for an error: True means invalid, after the
        ' message has been shown.
        Return Not blnOK
    End Function

    ''' <summary>
    ''' 完成工事高の結果保存：当期から 5 期前までの売上高（decTotal）と各期の月数（lngFiscalTerm）から、
    ''' 直前 3 年の各 12 か月分（decSales(1)～(3)、1 が最新）を月割りで求める。
    ''' 1 年が 12 か月の 1 期そのままのときは strCalc が空白、月割りしたときは「按分」。
    ''' blnRoundDown が True なら切り捨て、False なら四捨五入。
    ''' </summary>
    Public Function Get_KankoudkResultSave(ByVal lngFiscalTerm() As Long, ByVal decTotal() As Decimal,
                                           ByVal blnRoundDown As Boolean) As clsCommon.StructKankoudkResultSave
        Dim udtResult As New clsCommon.StructKankoudkResultSave
        ' The structure's arrays are prepared before decSales and strCalc are filled by year
        ' index.
        udtResult.initResultSave()

        '月ごとに、その月を含む期を並べる（1 が最新の月）
        Dim lngMonthTerm(gintLastYearCnt * 12) As Long
        ' lngSlot counts the months placed so far. Slot 0 of lngMonthTerm is never used, and slot
        ' 1 is the latest month of term 0.
        Dim lngSlot As Long = 0
        For lngTerm As Long = 0 To UBound(lngFiscalTerm)
            For lngMonth As Long = 1 To lngFiscalTerm(lngTerm)
                ' Filling stops once gintLastYearCnt×12 months are placed, so older terms beyond
                ' that window are ignored. A term of 0 months places nothing.
                If lngSlot = gintLastYearCnt * 12 Then Exit For
                lngSlot += 1
                lngMonthTerm(lngSlot) = lngTerm
            Next
        Next

        For lngYear As Long = 1 To gintLastYearCnt
            Dim decSum As Decimal = 0
            Dim blnProrate As Boolean = False
            ' For example, terms {6, 12, …} with totals {600, 1200, …} give year 1 months 1–6 from
            ' term 0 at 100 each and months 7–12 from term 1 at 100 each, so decSales(1) = 1200,
            ' flagged 按分.
            For lngMonth As Long = (lngYear - 1) * 12 + 1 To lngYear * 12
                ' If the terms supply fewer months than the window, the last years are summed only
                ' over the months that exist.
                If lngMonth > lngSlot Then Exit For
                Dim lngTerm As Long = lngMonthTerm(lngMonth)
                ' Each month takes its term's monthly average, total ÷ months, so the division
                ' stays in Decimal.
                decSum += decTotal(lngTerm) / lngFiscalTerm(lngTerm)
                ' The year is marked 按分 as soon as any month comes from a term that is not 12
                ' months long, or from a term other than the one holding the year's first month.
                If lngFiscalTerm(lngTerm) <> 12 Or lngMonthTerm((lngYear - 1) * 12 + 1) <> lngTerm Then blnProrate = True
            Next
            If blnRoundDown Then
                udtResult.decSales(lngYear) = Decimal.Truncate(decSum)
            Else
                ' AwayFromZero rounds 1234.5 up to 1235, while Truncate would give 1234.
                udtResult.decSales(lngYear) = Math.Round(decSum, MidpointRounding.AwayFromZero)
            End If
            udtResult.strCalc(lngYear) = IIf(blnProrate, "按分", String.Empty)
        Next

        Return udtResult
    End Function

#End Region

#Region "住所"

    ''' <summary>
    ''' 郵便番号（sender の Text、123-4567）の住所を Address.mdb から引き、txtAddress に入れる。
    ''' Address.mdb の郵便番号はハイフンなしの 7 桁なので、ハイフンを除いて引く。
    ''' </summary>
    Public Sub Set_ZipAddress(ByVal sender As Object, ByVal txtAddress As TextBox, ByRef strBefZip As String)
        ' The hyphen is removed because the lookup uses seven plain digits, e.g. "123-4567"
        ' becomes "1234567".
        Dim strAddress As String = gstrLoadAddressFromMDB(Replace(sender.Text, "-", ""))
        If strAddress <> String.Empty Then
            txtAddress.Text = strAddress
            ' The remembered postcode is updated only when an address was found. An unknown
            ' postcode leaves both the address box and strBefZip as they were.
            strBefZip = sender.Text
        End If
    End Sub

    ''' <summary>
    ''' 郵便番号（sender の Text）から市区町村コードと町域（strAddress）を引く。strSearchWord には
    ''' 都道府県からの住所全体が入る。txtCityCD は呼出側が値を入れる。
    ''' </summary>
    Public Sub Set_ZipAddress3(ByVal sender As Object, ByVal txtCityCD As TextBox, ByRef strSearchWord As String,
                               ByRef strCityCode As String, ByRef strAddress As String)
        ' strCityCode and strAddress are passed by reference to gstrLoadAddressFromMDB2, and its
        ' return value becomes strSearchWord.
        strSearchWord = gstrLoadAddressFromMDB2(Replace(sender.Text, "-", ""), strCityCode, strAddress)
    End Sub

#End Region

#Region "印刷"

    ''' <summary>直前に OpenPrintOption で開いた書類コード（テンプレート名の選択に使う）</summary>
    Private mlngPrintDocCD As Long

    ''' <summary>
    ''' 印刷オプション画面を開く。［決定］なら True、［キャンセル］なら False。
    ''' 画面が返戻情報（FromFileList）を持つときは drFromFileList をそれに替える。
    ''' </summary>
    Public Function OpenPrintOption(ByVal lngDocCD As Long, ByRef drFromFileList As DataRow,
                                    Optional ByVal blnPreview As Boolean = False) As Boolean
        ' ExecPrint later reads this document code to choose the template, so OpenPrintOption has
        ' to run before ExecPrint.
        mlngPrintDocCD = lngDocCD
        gPrtOption.blnPrtPreview = blnPreview
        ' ユーザー帳票の名前は書類の帳票名から（frmPrintOption がテンプレート名に直す）
        If drFromFileList IsNot Nothing Then gPrtOption.strUserLayoutName = CStr(gvarNullToEmpty(drFromFileList("Form"))) & ".xls"
        Using frm As New frmPrintOption
            frm.DocCD = lngDocCD
            frm.ShowDialog()
            If frm.FromFileList IsNot Nothing Then drFromFileList = frm.FromFileList
            ' A cancelled dialog clears the user layout name, so a later PrintXls method such as
            ' PrintXls_0000_0701 falls back to its standard template.
            If frm.IsCancel Then gPrtOption.strUserLayoutName = String.Empty
            Return Not frm.IsCancel
        End Using
    End Function

    ''' <summary>
    ''' 書類行（drFromFileList("Form") が帳票コード、"DocName" が書類名）の帳票を作り、プレビューに出す。
    ''' 帳票コード Z09 なら clsPrintDocment.PrintXlsZ09 を、その引数名に合わせて呼ぶ：
    ''' lngID はレコード ID（lngStaffID が 0 以外ならそれ）、dt 等の表は objData、
    ''' blnTemp 等は blnFlag、strSort は並び順。テンプレート名は mdlFormFileList.gstrFormFileName で選ぶ。
    ''' </summary>
    Public Function ExecPrint(ByVal drFromFileList As DataRow, ByVal lngID As Long,
                              Optional ByVal strSort As String = "", Optional ByVal blnFlag As Boolean = False,
                              Optional ByVal objData As Object = Nothing, Optional ByVal lngStaffID As Long = 0) As Boolean
        Try
            If drFromFileList Is Nothing Then Return False
            gPrintCancel = False
            Dim strForm As String = CStr(gvarNullToEmpty(drFromFileList("Form")))
            Dim strTemplate As String = strForm
            ' strTemplate starts as the form code and is passed to gstrFormFileName along with the
            ' print options and the stored document code, while strForm keeps the plain code.
            gstrFormFileName(strTemplate, mlngPrintDocCD, gPrtOption.lngPrefCD, gPrtOption.blnFormalityAgent, gPrtOption.blnH27, False)

            Dim prtXls As New clsPrintDocment
            ' The printing method is found by name, e.g. Form "Z09" resolves to PrintXlsZ09. An
            ' unknown code shows the viewer error and returns False.
            Dim objMethod As MethodInfo = GetType(clsPrintDocment).GetMethod("PrintXls" & strForm)
            If objMethod Is Nothing Then
                gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
                Return False
            End If

            Dim strASC As String = String.Empty
            Dim dtData As DataTable = Nothing
            ' A DataSet contributes only its first table. Any other object leaves dtData as
            ' Nothing.
            If TypeOf objData Is DataSet Then
                dtData = DirectCast(objData, DataSet).Tables(0)
            ElseIf TypeOf objData Is DataTable Then
                dtData = objData
            End If

            Dim objParams() As ParameterInfo = objMethod.GetParameters()
            Dim objArgs(objParams.Length - 1) As Object
            ' Arguments are matched by parameter name, not by position. Values changed inside the
            ' loop, such as blnFlag and strASC, only reach parameters that come later in the
            ' method's list.
            For i As Integer = 0 To objParams.Length - 1
                Select Case objParams(i).Name
                    Case "objDocument"
                        objArgs(i) = Nothing
                    Case "lngCompanyCD"
                        objArgs(i) = gCompanyInfo.lngCompanyCD
                    Case "strFormFileNM", "strFormFileName"
                        objArgs(i) = strTemplate
                    Case "strFileName"
                        ' Z99 は strFormFileNM がテンプレート、strFileName が TB_Doc の帳票コード
                        objArgs(i) = IIf(objParams(1).Name = "strFormFileNM", strForm, strTemplate)
                    Case "lngID"
                        ' A DataTable-typed lngID receives the table itself.
                        If objParams(i).ParameterType Is GetType(DataTable) Then
                            objArgs(i) = dtData
                            ' 略歴書は、表が渡されなければ印刷する職員を選ばせる（現職のみは blnCurrent へ）
                            If dtData Is Nothing Then
                                Using frm As New frmPrintResume With {.PrintStaffID = lngStaffID}
                                    frm.ShowDialog()
                                    ' Cancelling the staff choice, or choosing nobody, ends the
                                    ' print with False before anything is generated.
                                    If frm.IsCancel OrElse frm.PrintList Is Nothing Then Return False
                                    objArgs(i) = frm.PrintList
                                    ' This overrides blnFlag only for flag parameters that come
                                    ' after lngID.
                                    blnFlag = frm.Current
                                End Using
                            End If
                        Else
                            ' A non-zero lngStaffID replaces the record ID.
                            objArgs(i) = IIf(lngStaffID <> 0, lngStaffID, lngID)
                        End If
                    Case "dr", "drFromFileList"
                        objArgs(i) = drFromFileList
                    Case "dt", "dtOfficeTitle"
                        objArgs(i) = dtData
                        ' 事務所を選ぶ帳票（案内図、写真）は、表が渡されなければ印刷する事務所を選ばせる
                        If dtData Is Nothing AndAlso objParams(i).Name = "dtOfficeTitle" Then
                            Using frm As New frmPrintOfficeTitle With {.FormTitle = CStr(drFromFileList("DocName"))}
                                frm.ShowDialog()
                                ' Closing the office choice without a list ends the print with
                                ' False.
                                If frm.PrintList Is Nothing Then Return False
                                objArgs(i) = frm.PrintList
                            End Using
                        End If
                    Case "blnTemp", "blnCurrent", "blnDairi"
                        objArgs(i) = blnFlag
                    Case "strSort"
                        ' 並び順が渡されなければ frmPrintSort で選ばせる（変更届 B02 は変更事項の一覧 1、従業者名簿 A16 は職員の一覧 3）
                        If strSort = String.Empty Then
                            Using frm As New frmPrintSort With {.intSort = IIf(strForm = "B02", 1, 3)}
                                frm.ShowDialog()
                                If frm.IsCancel Then Return False
                                ' The chosen direction is kept for a later strASC parameter.
                                ' Cancelling returns False.
                                strSort = frm.strSort & "" : strASC = frm.IsASC
                            End Using
                        End If
                        objArgs(i) = strSort
                    Case "strASC"
                        ' No sort gives no direction. A sort supplied by the caller gets " ASC",
                        ' and a sort picked in frmPrintSort gets that form's direction.
                        objArgs(i) = IIf(strSort = String.Empty, String.Empty, IIf(strASC = String.Empty, " ASC", strASC))
                    Case Else
                        ' Parameters with unknown names still need a value for Invoke: strings get
                        ' an empty string and all others get 0.
                        objArgs(i) = IIf(objParams(i).ParameterType Is GetType(String), String.Empty, 0)
                End Select
            Next

            ' Invoke writes ByRef parameters back into objArgs, which is how the generated
            ' document comes back.
            Dim blnRtn As Boolean = objMethod.Invoke(prtXls, objArgs)
            ' Element 0 is read as the document, so this relies on objDocument being the method's
            ' first parameter.
            Dim rd As AdvanceSoftware.VBReport8.Document = objArgs(0)
            If blnRtn And Not rd Is Nothing Then
                With New frmPrintViewer
                    ' Spaces in the document name become underscores in the file name the viewer
                    ' offers, e.g. "変更 届" becomes "変更_届".
                    .SaveFileNMInfo = CStr(gvarNullToEmpty(drFromFileList("DocName"))).Replace(" ", "_")
                    .ReportDocument = rd
                    .ShowDialog()
                    .Dispose()
                End With
            Else
                Call gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
            End If
            Return blnRtn

        Catch ex As Exception
            ' Any failure, including one thrown inside the invoked method, is logged and returned
            ' as False instead of an exception.
            gErrMsg("clsCommonProc - ExecPrint", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Return False
        End Try
    End Function

#End Region

End Class
