' Picks the template file name for a form from its form number, the prefecture code and several
' layout flags. The single function gstrFormFileName first looks up the company's regional bureau
' code. It then walks a nested Select Case on the form number and, inside that, on the prefecture
' code and the H27, agent and Kumamoto OCR flags. It writes the chosen name into its ByRef
' argument and returns the same string. Besides its parameters it reads the globals gPrtOption,
' gPrtOptionLast3Year and gCompanyInfo, and for a few combinations it asks the user with a message
' box unless blnLoad is True.
Option Strict Off
Option Explicit On

Imports VBReport8.Document

''' <summary>
''' The module's only state is the two helper instances below. They are created once for the module
''' and shared by every call, so nothing here is reset between calls.
''' </summary>
Module mdlFormFileList

    ''' <summary>
    ''' Within this module it is used only to read RegionalBureauCD from T_CompanyInfo for the
    ''' current company, at the start of each gstrFormFileName call.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' DB のフォーム番号からtemplate ファイル名を取得する
    ''' </summary>
    ''' <param name="strFileName">template ファイル名</param>
    ''' <param name="lngDocCD">DB 上のフォーム番号</param>
    ''' <param name="opPrefCD">出力対象都道府県番号</param>
    ''' <param name="opFormalityAgent">外部作成フォームの場合：True</param>
    ''' <param name="blnH27">平成27年以降のフォームの場合：True</param>
    ''' <param name="blnOCRKumamoto">OCR(熊本)版を指定する場合：True</param>
    ''' <param name="blnLoad">テンプレートファイルをロード中の場合：True</param>
    ''' <returns>テンプレートファイル名</returns>
    Public Function gstrFormFileName(ByRef strFileName As String, _
                                ByVal lngDocCD As Long, _
                                ByVal opPrefCD As Long, _
                                ByVal opFormalityAgent As Boolean, _
                                ByVal blnH27 As Boolean, _
                                ByVal blnOCRKumamoto As Boolean, _
                                Optional ByVal blnLoad As Boolean = False) As String
        ' Everything runs inside this Try, including the master-data lookup, the CLng conversion
        ' and the message boxes. A failure anywhere therefore returns whatever strFileName held at
        ' that moment instead of letting the exception reach the caller.
        Try
            ' The bureau code is read on every call, even for form numbers that never use it. Only
            ' cases 122 and 505 consult it, and in both they consult it only when opPrefCD is 0.
            Dim lngBureau = mclsCP.Get_MstData("T_CompanyInfo", "CompanyCD", gCompanyInfo.lngCompanyCD, "RegionalBureauCD", "", False)
            Dim lngRegionalBureauCD As Long = 0
            ' An empty lookup result leaves the bureau code at 0, which matches neither 6 nor 7,
            ' so cases 122 and 505 fall back to their default templates. A non-numeric result
            ' would make CLng throw and jump to the Catch with strFileName still as the caller
            ' passed it.
            If lngBureau <> "" Then
                lngRegionalBureauCD = CLng(lngBureau)
            End If

            ' The outer switch is on the form number, and most branches then choose a
            ' prefecture-specific variant. Most names are a four-character variant prefix, an
            ' underscore and the four-digit form number, and in most branches the first two
            ' characters repeat opPrefCD. For example, form 505 with prefecture 28 in H27 mode
            ' gives 28A0_0505, while prefixes starting with 00 are the defaults reached through
            ' Case Else.
            Select Case lngDocCD

                Case 101       '宅地建物取引士免許申請書　表紙
                    Select Case opPrefCD
                        Case 1
                            ' Unlike most cases, this one tests the global gPrtOption.blnH27
                            ' rather than the blnH27 argument, so the value a caller passes for
                            ' blnH27 does not change the choice for form 101. Case 606 reads the
                            ' same global.
                            If gPrtOption.blnH27 = True Then   '平成27年以降のフォーム
                                strFileName = "01H0_0101"
                            Else
                                ' The agent flag is consulted only when the H27 layout is off. For
                                ' prefecture 1 and the default, True selects a DD-lettered name
                                ' and False selects a D0-lettered name.
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "01DD_0101"
                                Else
                                    strFileName = "01D0_0101"
                                End If
                            End If
                        Case 25
                            If gPrtOption.blnH27 = True Then   '平成27年以降のフォーム
                                strFileName = "25H0_0101"
                            Else
                                ' For prefectures 25 and 34, both outcomes of the agent test give
                                ' the same D0 name. Only prefecture 1 and the default therefore
                                ' have agent-specific templates for form 101.
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "25D0_0101"
                                Else
                                    strFileName = "25D0_0101"
                                End If
                            End If
                        Case 34
                            If gPrtOption.blnH27 = True Then   '平成27年以降のフォーム
                                strFileName = "34H0_0101"
                            Else
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "34D0_0101"
                                Else
                                    strFileName = "34D0_0101"
                                End If
                            End If
                        Case Else
                            If gPrtOption.blnH27 = True Then   '平成27年以降のフォーム
                                strFileName = "00H0_0101"
                            Else
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "00DD_0101"
                                Else
                                    strFileName = "00D0_0101"
                                End If
                            End If
                    End Select

                ' The prefix does not repeat the prefecture code here: prefecture 35 selects
                ' 1600_0103 and 38 selects 3300_0103. The prefix cannot be derived from opPrefCD,
                ' so each variant has to be listed explicitly.
                Case 103      '   申請者(宣誓書)
                    Select Case opPrefCD
                        Case 35
                            strFileName = "1600_0103"
                        Case 38
                            strFileName = "3300_0103"
                        Case Else
                            strFileName = "0000_0103"
                    End Select

                Case 104        '実務経験証明書　表紙
                    ' Form 104 depends on the global gPrtOptionLast3Year.blnOtherOpt3 option
                    ' rather than on the H27 flag. With that option set, prefecture 4 gets
                    ' 000U_0104 and every other prefecture gets a template carrying form number
                    ' 0902 instead of 0104.
                    If gPrtOptionLast3Year.blnOtherOpt3 Then
                        Select Case opPrefCD
                            Case 4
                                strFileName = "000U_0104"
                            Case Else
                                strFileName = "0000_0902"
                        End Select
                    Else
                        strFileName = "0000_0104"
                    End If

                Case 105        '誓約書_1

                Case 106        '誓約書_2（１項）
                    ' Prefecture 43 has its own 0106 layout only when the blnH27 argument is True.
                    ' Every other combination, including prefecture 43 in the older mode, uses
                    ' 0000_0106.
                    If opPrefCD = 43 And blnH27 = True Then
                        strFileName = "43A0_0106"
                    Else
                        strFileName = "0000_0106"
                    End If

                Case 107       '住所に関する申立書（宅建業法第４条第２項）
                    ' Forms 107 and 118 share one shape. In H27 mode prefectures 1 and 25 get
                    ' D0-lettered names, while in the older mode prefecture 1 gets an A0 name and
                    ' 25 gets a 2500 name. Cases 502 and 503 reuse file names carrying 0107 and
                    ' 0118.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01D0_0107"
                            Case 25
                                strFileName = "25D0_0107"
                            Case Else
                                strFileName = "00D0_0107"
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01A0_0107"
                            Case 25
                                strFileName = "2500_0107"
                            Case Else
                                strFileName = "0000_0107"
                        End Select
                    End If

                Case 108        '外国居住者の申請に係る誓約書

                ' In this case, prefecture 25 is the only one where the user picks between two
                ' templates. Prefecture 1 has a fixed variant, and all others use 0000_0109.
                Case 109        '実務経験経歴書（宅建業）のひな形を編集します。よろしいですか？
                    Select Case opPrefCD
                        Case 1
                            strFileName = "0100_0109"
                        Case 25
                            ' While templates are being loaded (blnLoad True), no dialog is shown
                            ' and 0000_0109 is chosen, so loading does not stop for a question.
                            If blnLoad = False Then
                                ' Yes selects F202T25, a name outside the usual prefix_number
                                ' pattern. No selects the standard 0000_0109.
                                If (MsgBox("実務経験経歴書のひな形を編集します。よろしいですか？" & Chr(13) & Chr(10) & "［いいえ］を選択すると実務経験証明書を編集します。", vbQuestion + vbYesNo, "確認")) = vbYes Then
                                    strFileName = "F202T25"
                                Else
                                    strFileName = "0000_0109"
                                End If
                            Else
                                strFileName = "0000_0109"
                            End If

                        Case Else
                            strFileName = "0000_0109"
                    End Select

                Case 110     '実務経験を納めた期間中のすべての事務所一覧
                    ' Only prefecture 1 has its own template for form 110; all others use
                    ' 0000_0110.
                    Select Case opPrefCD
                        Case 1
                            strFileName = "0100_0110"
                        Case Else
                            strFileName = "0000_0110"
                    End Select

                Case 111       '成年被後見人等でない旨の後見人の登記事項証明書（身分証明書）

                Case 112        '登記されていないことの証明書　法人
                    ' In H27 mode the prefecture is ignored and 00D0_0112 is used for every
                    ' prefecture. Only the older layout has a prefecture 22 variant, and form 113
                    ' below follows the same rule.
                    If blnH27 Then
                        strFileName = "00D0_0112"
                    Else
                        Select Case opPrefCD
                            Case 22
                                strFileName = "2200_0112"
                            Case Else
                                strFileName = "0000_0112"
                        End Select
                    End If

                Case 113        '法人の登記事項都証明書
                    If blnH27 Then
                        strFileName = "00D0_0113"
                    Else
                        Select Case opPrefCD
                            Case 22
                                strFileName = "2200_0113"
                            Case Else
                                strFileName = "0000_0113"
                        End Select
                    End If

                Case 114       '住民票の写し
                    ' Prefecture 23 has its own variant for forms 114, 116, 117 and 126, and every
                    ' other prefecture falls back to the matching 0000 name. The H27 flag plays no
                    ' part in these four forms.
                    Select Case opPrefCD
                        Case 23
                            strFileName = "2300_0114"
                        Case Else
                            strFileName = "0000_0114"
                    End Select
                Case 115       '成年被後見人等でない旨の登記事項証明書（身分証明書）

                Case 116       '身分証明書  本人
                    If opPrefCD = 23 Then
                        strFileName = "2300_0116"
                    Else
                        strFileName = "0000_0116"
                    End If

                Case 117       '身分証明書  法人
                    If opPrefCD = 23 Then
                        strFileName = "2300_0117"
                    Else
                        strFileName = "0000_0117"
                    End If

                Case 118       '誓約書_2（５項）
                    ' Form 118 selects exactly like form 107 but with 0118 names. Case 503 later
                    ' reuses 2500_0118 and 0000_0118.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01D0_0118"
                            Case 25
                                strFileName = "25D0_0118"
                            Case Else
                                strFileName = "00D0_0118"
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01A0_0118"
                            Case 25
                                strFileName = "2500_0118"
                            Case Else
                                strFileName = "0000_0118"
                        End Select
                    End If

                Case 120     '本店・支店一覧表
                    ' Only prefecture 1 changes between the modes here (01D0_0120 versus
                    ' 01A0_0120). Prefecture 25 and the default give the same names in both modes,
                    ' and case 504 reuses those two names.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01D0_0120"
                            Case 25
                                strFileName = "2500_0120"
                            Case Else
                                strFileName = "0000_0120"
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01A0_0120"
                            Case 25
                                strFileName = "2500_0120"
                            Case Else
                                strFileName = "0000_0120"
                        End Select
                    End If

                Case 121     '外国居住者等の申請に係る住民票の記載事項に準ずる事項を記載した書で政令で定めるもの
                    ' Forms 121 and 125 differ only by mode, 00D0 in H27 and 0000 otherwise, and
                    ' have no prefecture variants.
                    If blnH27 Then
                        strFileName = "00D0_0121"
                    Else
                        strFileName = "0000_0121"
                    End If

                Case 122      '成年後見制度の利用に係る登記がなされていないことの証明書
                    ' This is one of the two places where the regional bureau code matters. In
                    ' both modes prefecture 0 combined with bureau 6 yields 06A0_0122, and every
                    ' other unlisted combination gets that mode's default.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01H0_0122"
                            Case 25
                                strFileName = "25D0_0122"
                            Case Else
                                ' The opPrefCD = 0 test is needed because Case Else also receives
                                ' every unlisted nonzero prefecture. For example, opPrefCD 13 with
                                ' bureau 6 still yields 00D0_0122, and only opPrefCD 0 with bureau
                                ' 6 yields 06A0_0122.
                                If opPrefCD = 0 And lngRegionalBureauCD = 6 Then
                                    strFileName = "06A0_0122"
                                Else
                                    strFileName = "00D0_0122"
                                End If
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 25
                                strFileName = "2500_0122"
                            Case Else
                                ' In the older mode, prefecture 1 is not listed and so also passes
                                ' through this test; it gets 0000_0122 unless opPrefCD is 0.
                                If opPrefCD = 0 And lngRegionalBureauCD = 6 Then
                                    strFileName = "06A0_0122"
                                Else
                                    strFileName = "0000_0122"
                                End If
                        End Select
                    End If

                Case 123       '兼業をしていない旨の確認書（宅建業法第５条第１項）
                    ' Prefecture 25 alone has a variant of form 123, and the flags are not
                    ' consulted.
                    Select Case opPrefCD
                        Case 25
                            strFileName = "2500_0123"
                        Case Else
                            strFileName = "0000_0123"
                    End Select

                Case 124       '宅地建物取引士資格　登録消除　依頼書（その２）
                    ' Form 124 has variants for prefectures 21, 23 and 34, each named by its code
                    ' followed by 00, and ignores every flag.
                    Select Case opPrefCD
                        Case 21
                            strFileName = "2100_0124"
                        Case 23
                            strFileName = "2300_0124"
                        Case 34
                            strFileName = "3400_0124"
                        Case Else
                            strFileName = "0000_0124"
                    End Select

                Case 125      '登記されていないことの証明書（個人）
                    If blnH27 Then
                        strFileName = "00D0_0125"
                    Else
                        strFileName = "0000_0125"
                    End If

                Case 126      '所持免許証コピー
                    Select Case opPrefCD
                        Case 23
                            strFileName = "2300_0126"
                        Case Else
                            strFileName = "0000_0126"
                    End Select

                Case 127      '健康保険・厚生年金保険被保険者標準報酬決定通知書
                    ' Prefecture 22 alone has a variant of form 127, independent of mode.
                    Select Case opPrefCD
                        Case 22
                            strFileName = "2200_0127"
                        Case Else
                            strFileName = "0000_0127"
                    End Select

                Case 201      '宅地建物取引士証交付申請書　表紙
                    ' In H27 mode prefecture 23 is listed but maps to the same default as unlisted
                    ' prefectures, 00H0_0201. Prefecture 43 without the OCR flag gets that default
                    ' too. In the older mode, prefecture 43 keeps its own 43D0_0201 even without
                    ' OCR.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 23
                                strFileName = "00H0_0201"
                            Case 24
                                strFileName = "24H0_0201"
                            Case 25
                                strFileName = "25H0_0201"
                            Case 34
                                strFileName = "34H0_0201"
                            Case 42
                                strFileName = "42H0_0201"
                            Case 43
                                ' The Kumamoto OCR flag is read only for prefecture 43, here and
                                ' in forms 202, 203 and 204. For any other prefecture its value
                                ' has no effect on the chosen name.
                                If blnOCRKumamoto Then
                                    strFileName = "43D0_0201_OCR"
                                Else
                                    strFileName = "00H0_0201"
                                End If
                            Case Else
                                strFileName = "00H0_0201"
                        End Select
                    Else
                        ' In the older mode the agent flag is checked only for unlisted
                        ' prefectures. Prefectures 40, 42 and 43 ignore it.
                        Select Case opPrefCD
                            Case 40
                                strFileName = "40D0_0201"
                            Case 42
                                strFileName = "42D0_0201"
                            Case 43
                                If blnOCRKumamoto Then
                                    strFileName = "43D0_0201_OCR"
                                Else
                                    strFileName = "43D0_0201"
                                End If
                            Case Else
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "00DD_0201"
                                Else
                                    strFileName = "00D0_0201"
                                End If
                        End Select
                    End If

                Case 202      '宅地建物取引士証の交付を受ける日前１年以内に全ての事務所一覧表
                    ' Form 202 does not depend on the H27 flag. The name 43A0_0202_OCR is picked
                    ' whenever prefecture 43 and the OCR flag are both set.
                    Select Case opPrefCD
                        Case 11
                            strFileName = "1100_0202"
                        Case 21
                            strFileName = "2100_0202"
                        Case 22
                            strFileName = "2200_0202"
                        Case 24
                            strFileName = "2400_0202"
                        Case 34
                            strFileName = "3400_0202"
                        Case 40
                            strFileName = "40A0_0202"
                        Case 43
                            If blnOCRKumamoto Then
                                strFileName = "43A0_0202_OCR"
                            Else
                                strFileName = "43A0_0202"
                            End If
                        Case Else
                            strFileName = "0000_0202"
                    End Select

                Case 203      '住民票の写し
                    ' The two modes list different prefectures. H27 mode has variants only for 8,
                    ' 12 and 43, so prefecture 11 in H27 mode falls to 0000_0203, while the older
                    ' mode gives it 1100_0203.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 8
                                strFileName = "08A0_0203"
                            Case 12
                                strFileName = "12A0_0203"
                            Case 43
                                If blnOCRKumamoto Then
                                    strFileName = "43A0_0203_OCR"
                                Else
                                    strFileName = "43A0_0203"
                                End If
                            Case Else
                                strFileName = "0000_0203"
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 11
                                strFileName = "1100_0203"
                            Case 12
                                strFileName = "1200_0203"
                            Case 13
                                strFileName = "1300_0203"
                            Case 20
                                strFileName = "2000_0203"
                            Case 21
                                strFileName = "2100_0203"
                            Case 22
                                strFileName = "2200_0203"
                            Case 24
                                strFileName = "2400_0203"
                            Case 34
                                strFileName = "3400_0203"
                            Case 43
                                If blnOCRKumamoto Then
                                    strFileName = "43A0_0203_OCR"
                                Else
                                    strFileName = "43A0_0203"
                                End If
                            Case Else
                                strFileName = "0000_0203"
                        End Select
                    End If

                Case 204    '成年被後見人等でない旨の登記事項証明書
                    ' As with form 203, the prefecture lists differ per mode. For example,
                    ' prefecture 40 maps to 40A0_0204 in H27 mode and to 4000_0204 otherwise, and
                    ' prefecture 21 has a variant only in the older mode.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 12
                                strFileName = "12A0_0204"
                            Case 40
                                strFileName = "40A0_0204"
                            Case 43
                                If blnOCRKumamoto Then
                                    strFileName = "43A0_0204_OCR"
                                Else
                                    strFileName = "43A0_0204"
                                End If
                            Case Else
                                strFileName = "0000_0204"
                        End Select

                    Else
                        Select Case opPrefCD
                            Case 21
                                strFileName = "2100_0204"
                            Case 22
                                strFileName = "2200_0204"
                            Case 24
                                strFileName = "2400_0204"
                            Case 34
                                strFileName = "3400_0204"
                            Case 40
                                strFileName = "4000_0204"
                            Case 43
                                If blnOCRKumamoto Then
                                    strFileName = "43A0_0204_OCR"
                                Else
                                    strFileName = "43A0_0204"
                                End If
                            Case Else
                                strFileName = "0000_0204"
                        End Select
                    End If

                Case 212      '願書（宅地建物取引士証）
                    ' Form 212 ignores all flags and selects by prefecture alone. Eight
                    ' prefectures have their own variant, each named by its code followed by 00.
                    Select Case opPrefCD
                        Case 3
                            strFileName = "0300_0212"
                        Case 11
                            strFileName = "1100_0212"
                        Case 12
                            strFileName = "1200_0212"
                        Case 14
                            strFileName = "1400_0212"
                        Case 20
                            strFileName = "2000_0212"
                        Case 23
                            strFileName = "2300_0212"
                        Case 33
                            strFileName = "3300_0212"
                        Case 38
                            strFileName = "3800_0212"
                        Case Else
                            strFileName = "0000_0212"
                    End Select

                Case 214    '本籍地のある市区町村の役所から送られた住民票の写し

                Case 217    '誓約書
                    ' Only the older layout has a prefecture 13 variant, and H27 mode uses
                    ' 00D0_0217 for all prefectures. The older default here is 00B0_0217 rather
                    ' than a 0000 name.
                    If blnH27 Then
                        strFileName = "00D0_0217"
                    Else
                        Select Case opPrefCD
                            Case 13
                                strFileName = "13B0_0217"
                            Case Else
                                strFileName = "00B0_0217"
                        End Select
                    End If

                ' Visual Basic Select Case does not fall through, so the Case 301, 304 and 305
                ' lines do not run the body under Case 401. For those form numbers, strFileName
                ' keeps the value the caller passed in.
                Case 301    '宅地建物取引士証亡失届出・再交付申請書
                Case 304    '宅地建物取引士証書換交付申請書
                Case 305      '宅地建物取引士証書換交付申請書
                Case 401      '宅地建物取引士資格試験受験申込書
                    ' A4_H2930 is the H27-mode name shared by forms 401, 403, 406, 409 to 413 and
                    ' 416. Changing it affects all of them.
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        If opFormalityAgent Then
                            strFileName = "A4_1K_1"
                        Else
                            strFileName = "A4_1K_1D"
                        End If
                    End If
                Case 403      '試験実施機関より送付される受験申込書及び受験手数料払戻請求書兼振込依頼書（案）
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "A4_4K"
                    End If
                Case 404      '宅地建物取引主任者資格試験　受験手数料払戻請求書兼返金先振込依頼書
                    ' Forms 404 and 405 choose between H-lettered and T-lettered names by mode
                    ' only; in 404 the H27 branch takes the T name, while in 405 it takes the H
                    ' name.
                    If blnH27 Then
                        strFileName = "A4T_05"
                    Else
                        strFileName = "A4H_05"
                    End If
                Case 405      '令和元年度宅地建物取引主任者資格試験　受験手数料払込金受取書
                    If blnH27 Then
                        strFileName = "A4H_01A"
                    Else
                        strFileName = "A4T_01A"
                    End If
                Case 406      '返信用封筒（角型2号サイズの場合）
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "0000_0406"
                    End If
                Case 408      '返信用封筒（長形3号サイズの場合）
                Case 409      '試験業務完了報告書
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "0000_0409"
                    End If
                Case 410      '合格発表資料
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "0000_0410"
                    End If
                Case 411      '合格の取消し申請書
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "0000_0411"
                    End If
                Case 412      '合格の取消し通知書
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "0000_0412"
                    End If
                Case 413      '宅地建物取引士資格登録簿
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "0000_0413"
                    End If
                Case 414      '宅地建物取引士資格証明書
                    ' Form 414 is the only form number from 401 to 416 whose assigned name is the
                    ' same in both modes.
                    strFileName = "0000_0414"
                Case 415      '宅地建物取引主任者証再交付申請書
                Case 416      '「A4縦横」を設定された場合
                    If blnH27 Then
                        strFileName = "A4_H2930"
                    Else
                        strFileName = "A4_0501"
                    End If
                Case 501
                    ' Form 501 follows the shape of form 101 but tests the blnH27 argument instead
                    ' of the global. In the older mode prefecture 34 uses 34A0_0501, and only
                    ' prefecture 1 and the default consult the agent flag.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01H0_0501"
                            Case 25
                                strFileName = "25H0_0501"
                            Case 34
                                strFileName = "34H0_0501"
                            Case Else
                                strFileName = "00H0_0501"
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 1
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "01DD_0501"
                                Else
                                    strFileName = "01D0_0501"
                                End If
                            Case 25
                                strFileName = "25D0_0501"
                            Case 34
                                strFileName = "34A0_0501"
                            Case Else
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "00DD_0501"
                                Else
                                    strFileName = "00D0_0501"
                                End If
                        End Select
                    End If
                Case 502      '証明書（ペラ）
                    ' Form 502 reuses names carrying 0107. Prefecture 1 gets 0100_0107, which is
                    ' neither of the 01D0_0107 or 01A0_0107 names that form 107 selects.
                    Select Case opPrefCD
                        Case 1
                            strFileName = "0100_0107"
                        Case 25
                            strFileName = "2500_0107"
                        Case Else
                            strFileName = "0000_0107"
                    End Select
                Case 503      '都道府県証紙はり付け用紙
                    ' Forms 503 and 504 reuse names carrying 0118 and 0120, with a variant only
                    ' for prefecture 25 and no dependence on the flags.
                    Select Case opPrefCD
                        Case 25
                            strFileName = "2500_0118"
                        Case Else
                            strFileName = "0000_0118"
                    End Select
                Case 504      '都道府県証紙
                    Select Case opPrefCD
                        Case 25
                            strFileName = "2500_0120"
                        Case Else
                            strFileName = "0000_0120"
                    End Select
                Case 505      '法定講習の修了証明書
                    ' Form 505 has the largest table. H27 mode lists every prefecture code from 3
                    ' to 47, while the older mode lists only a few and defaults to 00B0_0505.
                    ' Codes 1 and 2 are not listed for H27, so they reach Case Else and get
                    ' 0000_0505.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 3
                                strFileName = "03A0_0505"
                            Case 4
                                strFileName = "0400_0505"
                            Case 5
                                strFileName = "05A0_0505"
                            Case 6
                                strFileName = "06A0_0505"
                            Case 7
                                strFileName = "07A0_0505"
                            Case 8
                                strFileName = "08A0_0505"
                            Case 9
                                strFileName = "09A0_0505"
                            Case 10
                                strFileName = "10A0_0505"
                            Case 11
                                strFileName = "1100_0505"
                            Case 12
                                strFileName = "1200_0505"
                            Case 13
                                strFileName = "1300_0505"
                            Case 14
                                strFileName = "14A0_0505"
                            Case 15
                                strFileName = "15A0_0505"
                            Case 16
                                strFileName = "16A0_0505"
                            Case 17
                                strFileName = "17A0_0505"
                            Case 18
                                strFileName = "18A0_0505"
                            Case 19
                                strFileName = "19A0_0505"
                            Case 20
                                strFileName = "20A0_0505"
                            Case 21
                                strFileName = "21A0_0505"
                            Case 22
                                strFileName = "22A0_0505"
                            Case 23
                                strFileName = "23A0_0505"
                            Case 24
                                strFileName = "24A0_0505"
                            Case 25
                                strFileName = "25A0_0505"
                            Case 26
                                strFileName = "26A0_0505"
                            Case 27
                                strFileName = "27D0_0505"
                            Case 28
                                strFileName = "28A0_0505"
                            Case 29
                                strFileName = "29A0_0505"
                            Case 30
                                strFileName = "30A0_0505"
                            Case 31
                                strFileName = "31A0_0505"
                            Case 32
                                strFileName = "32A0_0505"
                            Case 33
                                strFileName = "33D0_0505"
                            Case 34
                                strFileName = "3400_0505"
                            Case 35
                                strFileName = "35D0_0505"
                            Case 36
                                strFileName = "36A0_0505"
                            Case 37
                                strFileName = "37A0_0505"
                            Case 38
                                strFileName = "38A0_0505"
                            Case 39
                                strFileName = "3900_0505"
                            Case 40
                                ' For prefecture 40 in H27 mode, the template depends on
                                ' gCompanyInfo.lngCorporatePrivate and on a paper-size question,
                                ' which is asked only when templates are not being loaded.
                                If Not blnLoad Then
                                    ' Only values 1 and 2 are handled; any other value leaves
                                    ' strFileName as it was passed in. Answering Yes (A3) gives
                                    ' F304T40 for 1 or F302T40 for 2, and No gives F101T40 or
                                    ' F102T40.
                                    Select Case gCompanyInfo.lngCorporatePrivate
                                        Case 1
                                            If (MsgBox("A3用紙で印刷します。よろしいですか？", vbQuestion + vbYesNo, "用紙サイズ")) = vbYes Then
                                                strFileName = "F304T40"
                                            Else
                                                strFileName = "F101T40"
                                            End If
                                        Case 2
                                            If (MsgBox("A3用紙で印刷します。よろしいですか？", vbQuestion + vbYesNo, "用紙サイズ")) = vbYes Then
                                                strFileName = "F302T40"
                                            Else
                                                strFileName = "F102T40"
                                            End If
                                    End Select
                                Else
                                    ' During loading this branch sets an empty name rather than
                                    ' choosing a paper size, so a load call for form 505 with
                                    ' prefecture 40 in H27 mode returns an empty string.
                                    strFileName = ""
                                End If
                            Case 41
                                strFileName = "41A0_0505"
                            Case 42
                                strFileName = "42D0_0505"
                            Case 43
                                strFileName = "43A0_0505"
                            Case 44
                                strFileName = "44A0_0505"
                            Case 45
                                strFileName = "45A0_0505"
                            Case 46
                                strFileName = "46A0_0505"
                            Case 47
                                strFileName = "47A0_0505"
                            Case Else
                                ' The opPrefCD = 0 test stops the bureau 7 template from applying
                                ' to unlisted nonzero codes. For example, opPrefCD 0 with bureau 7
                                ' gives 0007_0505, while opPrefCD 1 with bureau 7 gives 0000_0505.
                                If opPrefCD = 0 And lngRegionalBureauCD = 7 Then
                                    strFileName = "0007_0505"
                                Else
                                    strFileName = "0000_0505"
                                End If
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 8
                                strFileName = "0800_0505"
                            Case 22
                                strFileName = "2200_0505"
                            Case 25
                                strFileName = "2500_0505"
                            Case 27
                                strFileName = "27A0_0505"
                            Case 33
                                strFileName = "33A0_0505"
                            Case 34
                                strFileName = "3400_0505"
                            Case 35
                                strFileName = "35A0_0505"
                            Case 36
                                strFileName = "3600_0505"
                            Case 37
                                strFileName = "3700_0505"
                            Case 40
                                ' In the older mode prefecture 40 is chosen from
                                ' lngCorporatePrivate with no question asked: 1 gives F303T40, 2
                                ' gives F301T40, and any other value leaves the name unchanged.
                                Select Case gCompanyInfo.lngCorporatePrivate
                                    Case 1
                                        strFileName = "F303T40"
                                    Case 2
                                        strFileName = "F301T40"
                                End Select
                            Case 42
                                strFileName = "42A0_0505"
                            Case 45
                                strFileName = "4500_0505"
                            Case Else
                                strFileName = "00B0_0505"
                        End Select
                    End If

                Case 506      '申請に係る宅地建物取引業者名簿登載事項証明書
                    ' Forms 506 and 507 have agent-specific DD names like form 501, but here the
                    ' agent flag is consulted only in H27 mode, and only for unlisted prefectures.
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01H0_0506"
                            Case 28
                                strFileName = "28A0_0506"
                            Case 34
                                strFileName = "34D0_0506"
                            Case Else
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "00DD_0506"
                                Else
                                    strFileName = "00D0_0506"
                                End If
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 1
                                strFileName = "0100_0506"
                            Case 25
                                strFileName = "2500_0506"
                            Case Else
                                strFileName = "0000_0506"
                        End Select
                    End If

                Case 507     '宅地建物取引士証の交付を申請する場合には、次の書類
                    If blnH27 Then
                        Select Case opPrefCD
                            Case 1
                                strFileName = "01H0_0507"
                            Case 34
                                strFileName = "34D0_0507"
                            Case Else
                                If opFormalityAgent = True Then   '行政書士・司法書士作成用です。
                                    strFileName = "00DD_0507"
                                Else
                                    strFileName = "00D0_0507"
                                End If
                        End Select
                    Else
                        Select Case opPrefCD
                            Case 1
                                strFileName = "0100_0507"
                            Case 25
                                strFileName = "2500_0507"
                            Case Else
                                strFileName = "0000_0507"
                        End Select
                    End If

                Case 513      '宅地建物取引士証亡失届出・再交付申請書／宅地建物取引士証書換交付申請書
                    ' Form 513 selects by prefecture alone, with variants for prefectures 1 and
                    ' 25.
                    Select Case opPrefCD
                        Case 1
                            strFileName = "0100_0513"
                        Case 25
                            strFileName = "2500_0513"
                        Case Else
                            strFileName = "0000_0513"
                    End Select

                Case 601    '返信用封筒（角２封筒）
                Case 602    '返信用封筒（長３封筒）
                Case 606    '宅地建物取引士証交付申請書（表紙）（一般）
                    ' Like case 101, this reads the global gPrtOption.blnH27. When it is False,
                    ' the empty Else leaves strFileName unchanged.
                    If gPrtOption.blnH27 Then
                        strFileName = "00D0_0606"
                    Else
                    End If
                Case 608    '宅地建物取引士証所得交付申請書（裏面）（一般）
                Case 609    '宅地建物取引士証所得交付申請書（裏面）（法人）
                Case 610    '宅地建物取引士資格試験　受験料払戻請求書兼返金先振込依頼書
                    ' Forms 610 and 621 each have a single variant, for prefecture 3, and ignore
                    ' the flags.
                    Select Case opPrefCD
                        Case 3
                            strFileName = "0300_0610"
                        Case Else
                            strFileName = "0000_0610"
                    End Select
                Case 615    '誓約書
                Case 617    '印鑑証明書の写し
                Case 621    '宅地建物取引士証遺失届出・再交付申請書（※様式案を用いる場合）
                    Select Case opPrefCD
                        Case 3
                            strFileName = "0300_0621"
                        Case Else
                            strFileName = "0000_0621"
                    End Select
                Case 701    'A3（横）ファイル
                    ' Forms 701 and 702 map to fixed names regardless of the prefecture or any
                    ' flag.
                    strFileName = "A4REPORT1"
                Case 702    'A4（縦）ファイル
                    strFileName = "A4REPORT2"
                Case 801    '領収証(現金)
                Case 802    '領収証(振込)
                Case 902
            End Select
            ' The return value always equals the ByRef argument. For form numbers that are not
            ' listed, or whose path assigns nothing, both hold the value the caller passed in.
            gstrFormFileName = strFileName

        Catch ex As Exception
            ' No exception leaves this function. After gErrMsg reports the stack trace in
            ' errResumeNext mode, the name held at the failure point is returned, which is the
            ' incoming value if the bureau lookup or conversion failed.
            gErrMsg("mdlFormFileList - gstrFormFileName", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            gstrFormFileName = strFileName
        End Try

    End Function

End Module
