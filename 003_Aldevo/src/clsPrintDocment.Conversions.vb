' Private helpers for clsPrintDocment that turn database values into the text and numbers written
' to report cells: work-type digit strings, license and corporate-name text, Japanese-era dates,
' projected amounts and minus-signed digits. WorktypeConv, CheckFullTimeWorkType, TrnEdit,
' TrnEditAldevo and GetMaxID query through a fresh OleDb connection built from gstrCon, fill a
' DataSet and read its DefaultView, so no state is kept between calls. SetStrike, SetWorkType and
' Cell_SetStr write into the shared XlsReport1 object by cell name, often built from a prefix plus
' a 1-based position, so the template must define those cells. The remaining functions compute
' from their arguments, mapping DBNull or Nothing to 0, a space or the default date.
Option Strict Off
Option Explicit On

Imports AdvanceSoftware.VBReport8

Partial Public Class clsPrintDocment

#Region "グローバル定数宣言"


#End Region

#Region "経審経営状況PrivateFunction"
    ''***************************************************************
    ''*　機能：WorkTypeCD変換関数
    ''*　機能説明：
    ''*　備考：
    ''***************************************************************
    Private Function WorktypeConv(ByVal strFTWT As String) As ArrayList

        ' Reads every WorkTypeCD/WorkTypeShortNM pair once, then walks the first 29 digits of
        ' strFTWT. Each nonzero digit becomes a token "ShortName-digit", with parentheses removed
        ' from the short name, and tokens are grouped five per returned string. Example: seven
        ' nonzero digits give two entries, the first with five tokens and the second with two. An
        ' input of 28 characters or fewer gives a list holding one empty string.
        Dim oleDbAdapter As New OleDb.OleDbDataAdapter    'DataAdapterオブジェクト
        Dim oleDBconn As New OleDb.OleDbConnection        'ConnectionオブジェクトQ

        Dim strTmp As String = String.Empty
        Dim oleDs As New DataSet
        Dim oleDt As New DataTable
        Dim oleDv As DataView


        Dim ResultArrayList As New ArrayList
        Dim tmpExpression As String = String.Empty
        Dim tmpFTWT As String = String.Empty
        Dim WorkCntTemp As Integer = 0


        ' The connection is not opened here; DataAdapter.Fill opens it for the query and closes it
        ' again because it was closed on entry.
        oleDBconn.ConnectionString = gstrCon

        strTmp = "select WorkTypeCD,WorkTypeShortNM from T_WorkTypeMst"

        oleDbAdapter.SelectCommand = New OleDb.OleDbCommand(strTmp, oleDBconn)
        oleDs.Clear()
        oleDbAdapter.Fill(oleDs)
        oleDt = oleDs.Tables(0)
        oleDv = oleDt.DefaultView

        ' Shorter strings skip the loop, so WorkCntTemp stays 0 and the block below adds a single
        ' empty entry.
        If strFTWT.Length > 28 Then
            For WorkCnt As Integer = 0 To 28

                ' Each of the 29 positions must be numeric, since CDbl of a non-digit character
                ' throws; a 0 means that work type is absent.
                If CDbl(Mid(strFTWT, WorkCnt + 1, 1)) <> 0 Then

                    ' Position index maps to code index+1, except the last position (index 28),
                    ' which maps to code 30, so code 29 is never looked up. Because + binds
                    ' tighter than &, the filter reads "WorkTypeCD=1" for index 0 and
                    ' "WorkTypeCD=30" for index 28.
                    oleDt.DefaultView.RowFilter = "WorkTypeCD=" & IIf(WorkCnt = 28, 29, WorkCnt) + 1
                    oleDv = oleDt.DefaultView

                    ' Assumes the filter matched at least one row; a code missing from
                    ' T_WorkTypeMst makes oleDv(0) throw.
                    tmpFTWT = Replace(oleDv(0)("WorkTypeShortNM"), "(", "")
                    tmpFTWT = Replace(tmpFTWT, ")", "")
                    tmpFTWT = tmpFTWT & "-"

                    tmpExpression = tmpExpression + tmpFTWT + Mid(strFTWT, WorkCnt + 1, 1) + " "

                    WorkCntTemp = WorkCntTemp + 1
                    ' Every fifth token closes a group: the accumulated text is trimmed, stored
                    ' and reset.
                    If WorkCntTemp Mod 5 = 0 Then
                        ResultArrayList.Add(Trim(tmpExpression))
                        tmpExpression = String.Empty
                    End If
                End If
            Next
        End If

        ' Flushes the leftover tokens. Fewer than five tokens, including none, always adds one
        ' entry. A count that is a multiple of five adds nothing more, because the last group was
        ' already stored in the loop.
        If WorkCntTemp < 5 Then

            ResultArrayList.Add(Trim(tmpExpression))

        ElseIf WorkCntTemp Mod 5 > 0 Then
            ResultArrayList.Add(Trim(tmpExpression))
            tmpExpression = String.Empty
        End If

        WorktypeConv = ResultArrayList

    End Function
    ''***************************************************************
    ''*　機能：フルタイム技術者情報の営業所の種類を返す
    ''*　戻り値：1:営業所技術者のみ 2:営業所外技術者のみ 0:該当なし 3:営業所と営業所外
    ''*　機能説明：
    ''*　備考：
    ''***************************************************************
    Private Function CheckFullTimeWorkType(ByVal lngCompanyCD As Integer) As Integer
        ' Loads the company's full-time engineers ordered by FullTimeSeq then RegistrySeq, and
        ' scans each engineer's 29-character FullTimeWorkType. Any digit 1, 4 or 7 sets the inside
        ' flag; any of 2, 3, 5, 6, 8 or 9 sets the outside flag; 0 or any other character sets
        ' neither. The two flags then select the code documented above.
        Dim oleDbAdapter As New OleDb.OleDbDataAdapter    'DataAdapterオブジェクト
        Dim oleDBconn As New OleDb.OleDbConnection        'Connectionオブジェクト
        Dim strTmp As String = String.Empty
        Dim oleDs As New DataSet
        Dim oleDt As New DataTable
        Dim oleDv As DataView

        Dim j As Integer
        Dim strWorkType As Object
        Dim bolInside As Boolean = False     '営業所内
        Dim bolOutSIde As Boolean = False    '営業所外

        ' Stays 0 unless the Try block reaches the decision below, so any failure returns 0 after
        ' the message box.
        Dim intReturnValue As Integer

        Try
            oleDBconn.ConnectionString = gstrCon
            ' SQLコマンド作成
            strTmp = "Select * From T_StaffMst Where BelongCompanyCD=" & lngCompanyCD & _
                     " And FullTimeEngineerFlg<>0 Order By FullTimeSeq Asc, RegistrySeq Asc"
            oleDbAdapter.SelectCommand = New OleDb.OleDbCommand(strTmp, oleDBconn)

            ' クエリ実行
            oleDs.Clear()
            oleDbAdapter.Fill(oleDs)
            oleDt = oleDs.Tables(0)
            oleDv = oleDt.DefaultView

            'フルタイム技術者数分ループ
            For i As Integer = 0 To oleDv.Count - 1
                ' Empty strings are skipped; a nonempty string shorter than 29 characters makes
                ' Substring throw, which lands in the Catch.
                If oleDv(i)("FullTimeWorkType").ToString.Length > 0 Then    '空白の人
                    For j = 0 To 28
                        ' With Option Strict Off, Substring is called late-bound on the cell
                        ' value.
                        strWorkType = oleDv(i)("FullTimeWorkType").SubString(j, 1)
                        Select Case strWorkType
                            Case "1", "4", "7"
                                bolInside = True
                            Case "9", "2", "5", "8", "3", "6"
                                bolOutSIde = True
                        End Select
                    Next
                End If
            Next

            '返り値を決定する
            If bolInside = True And bolOutSIde = True Then
                ' Example: one engineer with digit 4 and another with digit 2 set both flags and
                ' give 3.
                intReturnValue = 3
            ElseIf bolInside = True And bolOutSIde = False Then
                intReturnValue = 1
            ElseIf bolInside = False And bolOutSIde = True Then
                intReturnValue = 2
            Else
                intReturnValue = 0
            End If

        Catch e As Exception
            MsgBox("SQL Error!") ' エラーメッセージの表示
        Finally
            '後処理
            oleDt.Dispose()
            oleDs.Dispose()
            oleDBconn.Close()
        End Try

        Return intReturnValue

    End Function
#End Region

    '----------------------------------------------------------------------
    '   プライベートファンクション
    '----------------------------------------------------------------------
#Region "ConvertMoney"


    '金額編集処理
    Private Function ConvertMoney(ByVal wkLF As Long,
                                  ByVal wkTF As Long,
                                  ByVal wkLastMon As Long,
                                  ByVal wkThisMon As Long,
                                  ByVal wkFlg As Integer,
                                  ByVal opBoolean As Boolean
                                  ) As Decimal

        ' Projects a partial-period amount wkLF over the remaining months, rounds or truncates it,
        ' and adds wkTF unless wkFlg is 1. When wkLastMon is 0 or negative, retLF stays 0 and no
        ' division happens. Example: wkLF 1000, wkThisMon 7 and wkLastMon 3 give wkMon 5 and retLF
        ' 1000*5/3 = 1666.666…; opBoolean True yields 1666.7 and False yields 1666, and wkTF is
        ' then added.
        Dim wkMon As Long    '12-今月
        Dim retLF As Decimal        '事業年度以？の完成工事高（1年間相当額円単位？
        Dim retAFS As Decimal       '年平均完成工事高（円単位からthousand単位）
        Dim retMoneyValue As Decimal

        '*************************************************************
        '--------    ② 年平均完成工事高LF    -------------------------
        '*************************************************************
        'Valueの作成
        '事業年度開始日から入力された年月日までの工事高

        '12 - 今月
        wkMon = 12 - wkThisMon

        '事業年度以？の完成工事高（1年間相当額円単位？
        If wkLastMon > 0 Then retLF = (wkLF * wkMon) / wkLastMon

        '年平均完成工事高（円単位からthousand単位）
        If opBoolean = True Then                             '小数点第一？四捨五入を対象とする場合
            ' Math.Round with AwayFromZero rounds half up, so 12.25 becomes 12.3.
            retAFS = Math.Round(retLF, 1, MidpointRounding.AwayFromZero)                  '第２位四捨五？ 
        Else                                                 '小数点以下切捨ての場合
            ' Fix drops the fraction toward zero, so a negative projection such as -12.7 becomes
            ' -12, not -13.
            retAFS = Fix(retLF)                            '小数点以下切り捨て（Thousand単位
        End If

        '年平均完成工事高＝年平均完成工事高＋年間平均工事高
        retMoneyValue = retAFS + wkTF

        '製造業の取り扱い 2013/03/05
        If wkFlg = 1 Then
            ' When wkFlg is 1, only the projected amount is returned and wkTF is ignored; any
            ' other flag returns the sum.
            ConvertMoney = retAFS
        Else
            ConvertMoney = retMoneyValue
        End If


    End Function
#End Region
#Region "経営状況分析申請者編集"
    '許可の編集
    Private Function KyokaEdit(ByVal LicenseGovernment As Integer, ByVal Hantoku As Integer, ByVal JpEra As String, ByVal LicenseNo As String) As String
        ' Builds the license text as prefix & "許可(" & class & "-" & JpEra & ")第" & LicenseNo &
        ' "号". Example: LicenseGovernment 13, Hantoku 3 and LicenseNo "12345" give the GetPrefNM
        ' result for 13, then "知事許可(般特-", then JpEra, then ")第12345号".
        Dim KyokaTemp As String
        Dim GovTemp As String
        Dim HantokuTemp As String

        ' Code 0 uses the GetPrefNM text alone, codes 1 to 47 append "知事", and any other code
        ' leaves a single space as the prefix.
        Select Case LicenseGovernment
            Case 0
                GovTemp = GetPrefNM(LicenseGovernment, True)
            Case 1 To 47
                GovTemp = GetPrefNM(LicenseGovernment, True) & "知事"
            Case Else
                GovTemp = " "
        End Select

        ' Hantoku values other than 1, 2 or 3 put a single space in the class slot rather than
        ' leaving it empty.
        Select Case Hantoku
            Case 1
                HantokuTemp = "般"
            Case 2
                HantokuTemp = "特"
            Case 3
                HantokuTemp = "般特"
            Case Else
                HantokuTemp = " "
        End Select

        KyokaTemp = GovTemp & "許可(" & HantokuTemp & "-" & JpEra & ")第" & LicenseNo & "号"

        KyokaEdit = KyokaTemp

    End Function

    Private Function TrnEdit(ByVal TRN As String, ByVal CorporateType As Integer, _
                             ByVal CorporateTypePos As Integer, ByVal NorS As Integer) As String
        Dim oleDbAdapter As New OleDb.OleDbDataAdapter    'DataAdapterオブジェクト
        Dim oleDBconn As New OleDb.OleDbConnection        'Connectionオブジェクト

        Dim strTmp As String = String.Empty
        Dim oleDs As New DataSet
        Dim oleDt As New DataTable
        Dim oleDv As DataView

        Dim RtnTrn As String = ""
        Dim TmpTrn As String = ""

        oleDBconn.ConnectionString = gstrCon
        ' CorporateType is an Integer, so the concatenated filter holds only digits.
        strTmp = "Select * From T_CorporateType Where CorporateCD=" & CorporateType

        oleDbAdapter.SelectCommand = New OleDb.OleDbCommand(strTmp, oleDBconn)

        oleDs.Clear()
        oleDbAdapter.Fill(oleDs)
        oleDt = oleDs.Tables(0)
        oleDv = oleDt.DefaultView

        ' The two NorS tests below work as a pair: the first picks the column and the second
        ' decides whether the space is inserted, so a change to one must match the other.
        If oleDv.Count <> 0 Then
            If NorS = 1 Then
                TmpTrn = Nz(oleDv(0).Item("CorporateType"), Nothing)
            Else
                TmpTrn = Nz(oleDv(0).Item("ShortNM"), Nothing)
            End If

            If NorS = 1 Then
                If CorporateTypePos = 1 Then
                    RtnTrn = TmpTrn & "　" & TRN
                Else
                    RtnTrn = TRN & "　" & TmpTrn
                End If
            Else
                If CorporateTypePos = 1 Then
                    RtnTrn = TmpTrn & TRN
                Else
                    RtnTrn = TRN & TmpTrn
                End If
            End If

        Else
            RtnTrn = TRN
        End If

        TrnEdit = RtnTrn
    End Function

    ''' <summary>
    ''' Same shape as TrnEdit, but reads TB_CorporateType and adds NorS 2. NorS 2 uses
    ''' CorporateTypeKana and, like NorS 1, inserts a full-width space; every other NorS uses
    ''' ShortNM with no space.
    ''' </summary>
    Private Function TrnEditAldevo(ByVal TRN As String, ByVal CorporateType As Integer,
                             ByVal CorporateTypePos As Integer, ByVal NorS As Integer) As String
        Dim oleDbAdapter As New OleDb.OleDbDataAdapter    'DataAdapterオブジェクト
        Dim oleDBconn As New OleDb.OleDbConnection        'Connectionオブジェクト

        Dim strTmp As String = String.Empty
        Dim oleDs As New DataSet
        Dim oleDt As New DataTable
        Dim oleDv As DataView        'DataView

        Dim RtnTrn As String = ""
        Dim TmpTrn As String = ""

        oleDBconn.ConnectionString = gstrCon
        strTmp = "Select * From TB_CorporateType Where CorporateCD=" & CorporateType

        oleDbAdapter.SelectCommand = New OleDb.OleDbCommand(strTmp, oleDBconn)

        oleDs.Clear()
        oleDbAdapter.Fill(oleDs)
        oleDt = oleDs.Tables(0)
        oleDv = oleDt.DefaultView


        If oleDv.Count <> 0 Then
            '法人格の情報が存在する場合

            '法人格の編集を行う（法人格か法人格カナかを選択）
            If NorS = 1 Then
                '法人格
                TmpTrn = Nz(oleDv(0).Item("CorporateType"), Nothing)
            ElseIf NorS = 2 Then
                'カナ
                TmpTrn = Nz(oleDv(0).Item("CorporateTypeKana"), Nothing)
            Else
                TmpTrn = Nz(oleDv(0).Item("ShortNM"), Nothing)
            End If

            '編集フラグ＝0の場合、スペースは挿入しない
            If NorS = 1 Or NorS = 2 Then
                '法人格の位置に合わせて空白及び法人格を追加する
                If CorporateTypePos = 1 Then
                    '前株
                    RtnTrn = TmpTrn & "　" & TRN
                Else
                    '後株
                    RtnTrn = TRN & "　" & TmpTrn
                End If
            Else
                '法人格の位置に合わせて空白及び法人格を追加する
                If CorporateTypePos = 1 Then
                    '前株
                    RtnTrn = TmpTrn & TRN
                Else
                    '後株
                    RtnTrn = TRN & TmpTrn
                End If

            End If

            '法人格区分が[0:外国会社]の場合、法人格と連結できるシステムの為、[8:無し]の場合、[法人格無し]で連結できるシステム
            '会社名称(OLD)の場合は編集は行わない
            If CorporateType = 0 Or CorporateType = 8 Then
                ' Codes 0 and 8 discard the edited text after it is built, so those codes return
                ' TRN alone even when the row exists.
                RtnTrn = TRN
            End If

        Else
            RtnTrn = TRN
        End If

        TrnEditAldevo = RtnTrn
    End Function

    ''' <summary>
    ''' Formats wkDate with the Japanese calendar as era, year, month and day, each number padded to
    ''' two characters with a leading space. lngPrintPtn picks which parts appear, and wkPT then
    ''' reshapes the text. Example with era 平成, year 5, month 4, day 1 and lngPrintPtn 0: the base
    ''' text is "平成 5年 4月 1日". wkPT 1 gives "平成05年04月01日", wkPT 3 gives "平成 5年 4月", wkPT 4 gives
    ''' "H050401" and wkPT 5 gives "H05年04月01日".
    ''' </summary>
    Private Function AdToJc(ByVal wkDate As DateTime, ByVal wkPT As Integer, Optional ByVal lngPrintPtn As Long = 0) As String

        'DATEをJapaneseCalendarの文字列（YYボックス？？？）に変換
        Dim ci As New System.Globalization.CultureInfo("ja-JP")
        Dim wkWNenGP As String = String.Empty
        Dim wkJC As String = String.Empty               '和暦　（平成）
        Dim wkYY As String = String.Empty               '年　（01）
        Dim wkMM As String = String.Empty               '月　（01）
        Dim wkDD As String = String.Empty               '日　（01）

        ' Comparing with Nothing tests for the default DateTime. An unset date returns only
        ' spaces, in the width the wkPT layout expects, and lngPrintPtn is ignored.
        If wkDate = Nothing Then                        '年月日が設定されていない？の？
            Select Case wkPT
                Case 3
                    Return wkWNenGP.PadLeft(8, " ")     'YYYYMMDDの８文？
                Case 4
                    Return wkWNenGP.PadLeft(7, " ")     'eYYMMDDの７文？
                Case 5
                    Return wkWNenGP.PadLeft(7, " ")     'XYYMMDDの７文？
                Case 16
                    Return wkWNenGP.PadLeft(16, " ")
                Case Else
                    Return wkWNenGP.PadLeft(11, " ")    'GG YY 年 MM 月 DD 日分の１１文？
            End Select
        End If

        ' Assigning JapaneseCalendar to the ja-JP culture makes "gg" yield the era name and "y"
        ' the year within the era, instead of the Gregorian year.
        ci.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
        wkJC = wkDate.ToString("gg", ci)                '明治／大正／昭和／平成
        ' Takes the characters after the two-character era name, so a two-digit era year comes
        ' back whole and a one-digit year is padded below.
        wkYY = Mid(wkDate.ToString("ggy", ci), 3, 2)    '年？取得する（01？）
        ' Month and Day are integers converted to strings implicitly, giving one or two digits.
        wkMM = wkDate.Month                             '月を取得する（12？）
        wkDD = wkDate.Day                               '日を取得する（01？）

        If wkYY.Length = 1 Then wkYY = " " & wkYY
        If wkMM.Length = 1 Then wkMM = " " & wkMM
        If wkDD.Length = 1 Then wkDD = " " & wkDD

        Select Case lngPrintPtn
            Case 1      ' 月 日 のみの表示（契約審査書）
                wkWNenGP = wkMM & "月" & wkDD & "日"
            Case 2      ' 年 月 の表示（財務諸表の登録申請書）
                wkWNenGP = wkJC & wkYY & "年" & wkMM & "月"
            Case 3      ' 年 の表示（工事経歴書）
                wkWNenGP = wkJC & wkYY & "年"
            Case Else
                wkWNenGP = wkJC & wkYY & "年" & wkMM & "月" & wkDD & "日"
        End Select

        ' wkPT 2, and any value not listed, keeps the spaced text unchanged.
        If wkPT = 1 Then                                '西暦（数字）YYYYMMDD
            wkWNenGP = Replace(wkWNenGP, " ", "0")
        ElseIf wkPT = 2 Then                            '日本暦　年月日
            'なし
        ElseIf wkPT = 3 Then                            '日本暦　年月日
            wkWNenGP = Mid(wkWNenGP, 1, 8)
        ElseIf wkPT = 4 Then                            '日本歴　Y Year
            ' Only the five era names listed are replaced. The unit characters are then removed,
            ' leaving the compact letter-plus-digits form.
            wkWNenGP = Replace(wkWNenGP, "令和", "R")
            wkWNenGP = Replace(wkWNenGP, "平成", "H")
            wkWNenGP = Replace(wkWNenGP, "昭和", "S")
            wkWNenGP = Replace(wkWNenGP, "大正", "T")
            wkWNenGP = Replace(wkWNenGP, "明治", "M")
            wkWNenGP = Replace(wkWNenGP, "年", "")
            wkWNenGP = Replace(wkWNenGP, "月", "")
            wkWNenGP = Replace(wkWNenGP, "日", "")
            wkWNenGP = Replace(wkWNenGP, " ", "0")
        ElseIf wkPT = 5 Then                            '日本歴　Y Year
            wkWNenGP = Replace(wkWNenGP, "令和", "R")
            wkWNenGP = Replace(wkWNenGP, "平成", "H")
            wkWNenGP = Replace(wkWNenGP, "昭和", "S")
            wkWNenGP = Replace(wkWNenGP, "大正", "T")
            wkWNenGP = Replace(wkWNenGP, "明治", "M")
            wkWNenGP = Replace(wkWNenGP, " ", "0")
        End If

        AdToJc = wkWNenGP

    End Function
#End Region
#Region "マイナス印対応変数"
    '***************************************************************
    '*　機能：アンダーライン描画
    '***************************************************************
    Private Sub SetStrike(ByVal SetString As String, ByVal SetNM As String,
                          ByVal yoko1 As Integer, ByVal yoko2 As Integer,
                          ByVal cbRow As Integer, ByVal flg As Boolean,
                          Optional ByVal dblTate As Double = 2)

        If flg = True Then
            ' Locates the cell holding the variable name SetString and sums the RowHeight of cbRow
            ' positions, stepping the column and row index together from that position.
            Dim getPos As PointF = XlsReport1.GetVarNamePos(SetString, 0)
            Dim dblHeight As Double = 0
            Dim intPos As Integer
            Dim dblPos As Double

            For i As Integer = 0 To cbRow - 1
                dblHeight += XlsReport1.Pos(CInt(getPos.X + i), CInt(getPos.Y + i)).RowHeight
            Next
            ' Splits the summed height by dblTate and places two horizontal lines symmetric around
            ' intPos. Example: a height of 30 with dblTate 2 gives intPos 15 and dblPos 2, so
            ' lines at 13 and 17 run from yoko1 to yoko2.
            intPos = CLng(dblHeight / dblTate)
            dblPos = dblHeight / intPos

            XlsReport1.Cell(SetString).Drawing.LineColor2 = xlColor.ColorBlack
            XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, yoko1, intPos - dblPos, yoko2, intPos - dblPos)
            XlsReport1.Cell(SetString).Drawing.AddLine(ShapeType.Line, yoko1, intPos + dblPos, yoko2, intPos + dblPos)
        End If

        ' The value is set whether or not the lines were drawn.
        XlsReport1.Cell(SetString).Value = SetNM

    End Sub

    '***************************************************************
    '*　機能：ワークタイプセット関数
    '***************************************************************
    Private Sub SetWorkType(ByVal SetString As String, ByVal RecData As String)

        ' Writes one character per cell, named SetString plus its 1-based position, turning each
        ' "0" into a space so absent work types print blank. Example: SetString "WT" and RecData
        ' "102" set WT1 to "1", WT2 to a space and WT3 to "2".
        For lngWTCount As Integer = 1 To RecData.Length
            XlsReport1.Cell(SetString & lngWTCount).Value = Replace(Mid(RecData, lngWTCount, 1), "0", " ")
        Next

    End Sub

    '***************************************************************
    '*　機能：セルに文字列を設定する
    '*　機能説明：文字列をMaxCntの桁数で右詰で表示する
    '***************************************************************
    Private Sub Cell_SetStr(ByVal SetString As String, ByVal RecData As Object, ByVal MaxCnt As Integer, ByVal Mode As Integer, Optional minusPtn As Integer = 0, Optional lngFlgJikoShihonMinusSign As Long = 0)

        ' Writes ChkVal one character per cell named SetString & n. Mode 0 fills from cell 1,
        ' left-aligned. Any other Mode fills from cell MaxCnt backwards, so the text is
        ' right-aligned and only its last MaxCnt characters fit.
        Dim ChkVal As String
        ChkVal = mclsCP.gvarNullToEmpty(RecData)
        Dim Minus_Symbol As String = String.Empty
        Dim num As Long

        ' With the flag set, a negative whole number loses its "-", and the chosen symbol is kept
        ' apart to be placed in cell 1 instead of beside the digits.
        If lngFlgJikoShihonMinusSign <> 0 Then

            If Long.TryParse(ChkVal, num) Then
                If CLng(ChkVal) < 0 Then
                    Select Case minusPtn
                        Case 1
                            Minus_Symbol = "△"
                        Case 2
                            Minus_Symbol = "▲"
                        Case Else
                            Minus_Symbol = "-"
                    End Select

                    ChkVal = ChkVal.Replace("-", "")
                End If
            End If
        End If

        ' Without the flag, the minus sign stays inline: patterns 1 and 2 swap it for △ or ▲ in
        ' place, and any other pattern keeps "-". Example: "-1234" with MaxCnt 8, Mode 1 and
        ' minusPtn 1 puts 4, 3, 2, 1 and △ into cells 8 down to 4.
        Select Case minusPtn
            Case 1
                ChkVal = ChkVal.Replace("-", "△")
            Case 2
                ChkVal = ChkVal.Replace("-", "▲")
        End Select

        If Not IsNothing(RecData) Then

            For lngSTRCnt As Integer = 1 To MaxCnt
                If ChkVal.Length < lngSTRCnt Then Exit For

                If Mode = 0 Then
                    XlsReport1.Cell(SetString & lngSTRCnt).Value = Mid(ChkVal, lngSTRCnt, 1)
                Else

                    If lngFlgJikoShihonMinusSign = 0 Then
                        XlsReport1.Cell(SetString & (MaxCnt - lngSTRCnt + 1)).Value = Mid(ChkVal, ChkVal.Length - lngSTRCnt + 1, 1)
                    Else
                        ' Cell 1 gets the symbol on the first pass; Minus_Symbol stays empty when
                        ' the value is not negative. A value with MaxCnt digits overwrites that
                        ' cell on the last pass.
                        If lngSTRCnt = 1 Then
                            XlsReport1.Cell(SetString & lngSTRCnt).Value = gLeft(Minus_Symbol, 1)
                        End If
                        XlsReport1.Cell(SetString & (MaxCnt - lngSTRCnt + 1)).Value = Mid(ChkVal, ChkVal.Length - lngSTRCnt + 1, 1)
                    End If

                End If
            Next

        End If

    End Sub

    '***************************************************************
    '*　機能：より古い日付を設定する関数
    '*　機能説明：
    '*　引数：TargetDate-Date:比較元
    '*　呼出：
    '*　備考：
    '*　抜出し条件：
    '***************************************************************
    Private Function Set_OldDate(ByVal TargetDate As Date, ByVal OldDate As Date) As Date

        ' Returns TargetDate only when it is strictly earlier than OldDate; equal dates keep
        ' OldDate.
        Set_OldDate = OldDate
        If Not IsNothing(TargetDate) Then
            If Not IsNothing(OldDate) Then
                If OldDate > TargetDate Then Set_OldDate = TargetDate
            End If
        End If

    End Function

    ''' <summary>
    ''' Replaces a leading era name with its one-letter code and returns any other text unchanged.
    ''' Only the first matching era is handled, and Replace changes every occurrence of that name in
    ''' the text.
    ''' </summary>
    Private Function WesternToJapaneseDate(ByVal stJapDate As String) As String

        Dim stReiwaSeries As String = "令和"
        Dim stHeiseiSeries As String = "平成"
        Dim stSyowaSeries As String = "昭和"
        Dim stTaisyoSeries As String = "大正"
        Dim stMeijiSeries As String = "明治"

        If stJapDate.StartsWith(stReiwaSeries) Then
            Return stJapDate.Replace(stReiwaSeries, "R")
        ElseIf stJapDate.StartsWith(stHeiseiSeries) Then
            Return stJapDate.Replace(stHeiseiSeries, "H")
        ElseIf stJapDate.StartsWith(stSyowaSeries) Then
            Return stJapDate.Replace(stSyowaSeries, "S")
        ElseIf stJapDate.StartsWith(stTaisyoSeries) Then
            Return stJapDate.Replace(stTaisyoSeries, "T")
        ElseIf stJapDate.StartsWith(stMeijiSeries) Then
            Return stJapDate.Replace(stMeijiSeries, "M")
        Else
            Return stJapDate
        End If

    End Function

    '0：昭和、1：平成、2：令和
    '2:昭和、1:平成、3 : 令和
    Private Function ValueConv(ByVal SetVal As Integer) As Integer
        ' Input values other than 0, 1 or 2 return 0, the Integer default.
        Dim RetVal As Integer

        Select Case SetVal
            Case 0
                RetVal = 2
            Case 1
                RetVal = 1
            Case 2
                RetVal = 3
        End Select

        ValueConv = RetVal

    End Function

    Private Function SetFirstDate(ByVal Date1 As Object, ByVal Date2 As Object) As Date


        ' Returns the earlier of two values that may be DBNull or Nothing. A missing side yields
        ' the other, ties yield Date2, and two DBNull values yield Nothing, which converts to the
        ' default Date.
        If Not IsDBNull(Date1) Or Not IsDBNull(Date2) Then
            If IsDBNull(Date1) Or IsNothing(Date1) Then
                SetFirstDate = Date2
            ElseIf IsDBNull(Date2) Or IsNothing(Date2) Then
                SetFirstDate = Date1
            ElseIf Date2 <= Date1 Then
                SetFirstDate = Date2
            ElseIf Date2 > Date1 Then
                SetFirstDate = Date1
            End If

        Else
            SetFirstDate = Nothing

        End If


    End Function

    '***************************************************************
    '*　機能：決算期とその日以降(以前)に経営業務の管理責任者になっている期間の内で早い日付を取得する関数
    '*　機能説明：
    '*　戻り値：決算期に対する工事経歴開始年度
    '***************************************************************
    Private Function SetBusYear(ByVal FirstDate As Object, ByVal JudgeStartDate As Object, ByVal CloseYears As Integer, ByVal CloseMonths As Integer) As Integer

        ' Returns 0 when either date is Nothing, so callers get zero years instead of an error.
        If IsNothing(FirstDate) Or IsNothing(JudgeStartDate) Then
            SetBusYear = 0
            Exit Function
        End If


        Dim BusMonth As Integer
        Dim TmpClose As Integer

        ' The closing period is counted in months; 0 means whole years are measured from
        ' FirstDate's anniversary.
        TmpClose = CloseYears * 12 + CloseMonths

        ' With no closing period, DateDiff "yyyy" counts calendar-year boundaries, so the result
        ' drops by one when FirstDate's month and day fall after JudgeStartDate in that year.
        ' Example: FirstDate month 10 day 1 and JudgeStartDate month 4 day 1 three years later
        ' give 3, corrected to 2.
        If TmpClose = 0 Then
            SetBusYear = _
            DateDiff("yyyy", FirstDate, JudgeStartDate)

            Dim TmpDate As Object
            TmpDate = DateSerial(Year(JudgeStartDate), Month(FirstDate), Microsoft.VisualBasic.Day(FirstDate))
            If TmpDate > JudgeStartDate Then SetBusYear = SetBusYear - 1
        Else
            ' Otherwise the month difference minus the closing period is divided by 12 and floored
            ' by Int. Example: 40 months with CloseYears 1 and CloseMonths 3 gives (40 - 15) / 12
            ' = 2.08, so 2.
            BusMonth = _
            DateDiff("m", FirstDate, JudgeStartDate)
            SetBusYear = Int((BusMonth - TmpClose) / 12)

        End If

        ' Int floors toward negative infinity, so a JudgeStartDate before the period gives a
        ' negative count, which is clamped to 0.
        If SetBusYear < 0 Then SetBusYear = 0

    End Function

    ''' <summary>
    ''' DBNull or Nothing become 0; any other value goes through implicit conversion, so a value not
    ''' convertible to Decimal throws.
    ''' </summary>
    Private Function DBNullToDec(ByVal ChkVal As Object) As Decimal

        If IsDBNull(ChkVal) Or IsNothing(ChkVal) Then
            DBNullToDec = 0
        Else
            DBNullToDec = ChkVal
        End If

    End Function

    ''' <summary>
    ''' Same rule as DBNullToDec but for Integer, with the implicit conversion rounding any
    ''' fraction.
    ''' </summary>
    Private Function DBNullToInt(ByVal ChkVal As Object) As Integer

        If IsDBNull(ChkVal) Or IsNothing(ChkVal) Then
            DBNullToInt = 0
        Else
            DBNullToInt = ChkVal
        End If

    End Function

    ''' <summary>
    ''' Missing values become a single space, not an empty string, so a cell written with the result
    ''' is not left empty.
    ''' </summary>
    Private Function DBNullToStr(ByVal ChkVal As Object) As String

        If IsDBNull(ChkVal) Or IsNothing(ChkVal) Then
            DBNullToStr = " "
        Else
            DBNullToStr = ChkVal
        End If


    End Function

    ''' <summary>
    ''' A nonzero lngID is returned as is, with no query. Only 0 asks for MAX(ID) in strTable for
    ''' the company, and a company with no rows yields DBNull, which is mapped to 0.
    ''' </summary>
    Private Function GetMaxID(ByVal lngCompanyCD As Long, ByVal strTable As String, ByVal lngID As Long) As Long

        Dim dbCon As System.Data.OleDb.OleDbConnection = Nothing
        Dim daSelData As System.Data.OleDb.OleDbDataAdapter = Nothing
        Dim prmData As System.Data.OleDb.OleDbParameter = Nothing
        Dim dsSelData As DataSet = Nothing
        Dim dtSelData As DataTable = Nothing
        Dim dvSelData As DataView = Nothing
        Dim strSQL As String

        GetMaxID = lngID

        Try

            If lngID = 0 Then
                ' OleDb binds ? placeholders by position, so the parameter name "@CompanyCD" plays
                ' no part in matching.
                strSQL = "SELECT MAX(ID) AS MaxID FROM " & strTable & " WHERE CompanyCD = ?"

                dbCon = New System.Data.OleDb.OleDbConnection
                dbCon.ConnectionString = gstrCon
                daSelData = New System.Data.OleDb.OleDbDataAdapter
                daSelData.SelectCommand = New System.Data.OleDb.OleDbCommand(strSQL, dbCon)
                prmData = New System.Data.OleDb.OleDbParameter("@CompanyCD", lngCompanyCD)
                daSelData.SelectCommand.Parameters.Add(prmData)
                dsSelData = New System.Data.DataSet
                daSelData.Fill(dsSelData)
                dtSelData = dsSelData.Tables(0)
                dvSelData = dtSelData.DefaultView
                If IsDBNull(dvSelData(0).Item("MaxID")) Then
                    GetMaxID = 0
                Else
                    GetMaxID = dvSelData(0).Item("MaxID")
                End If
            End If

        Catch ex As Exception
            ' Errors go back to the caller after the Finally block releases the objects created so
            ' far.
            Throw ex

        Finally
            ' Each object is checked first, because a failure or a nonzero lngID can leave any of
            ' them Nothing.
            If Not IsNothing(dvSelData) Then
                dvSelData.Dispose()
            End If
            If Not IsNothing(dtSelData) Then
                dtSelData.Dispose()
            End If
            If Not IsNothing(dsSelData) Then
                dsSelData.Dispose()
            End If
            If Not IsNothing(prmData) Then
                prmData = Nothing
            End If
            If Not IsNothing(daSelData) Then
                daSelData.Dispose()
            End If
            If Not IsNothing(dbCon) Then
                dbCon.Close()
            End If
        End Try

    End Function

#End Region

End Class
