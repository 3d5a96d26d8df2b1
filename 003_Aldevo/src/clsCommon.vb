' Declares the shared data shapes that the program passes around: value-type Structures carry the
' selected company, the print conditions for each document family and the saved system settings,
' and Enums give names to form, prefecture, document category and document list codes. Each
' Structure has an init Sub that writes the program's defaults into its fields. Until that Sub
' runs, a newly declared instance holds only the language defaults: 0, False, Nothing strings and
' Date.MinValue. The Enums hold no logic, and several of them give one numeric value more than one
' name.
Imports Aldevo.clsSQL
Imports Aldevo.clsReport
Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlPublicSub
Imports Aldevo.mdlPublic
Imports GrapeCity.Win.MultiRow
Imports VBReport8.CellReport
Imports System.Drawing.Printing


''' <summary>
''' Holds only nested types and no instance state, so callers use the types by qualified name, such
''' as clsCommon.StructPrtOption, without creating a clsCommon.
''' </summary>
Public Class clsCommon

    '-------------------------------------------------------------------------
    '   選択会社情報
    '-------------------------------------------------------------------------
    Public Structure SelectCompanyInfo
        ''' <summary>
        ''' Dim inside a Structure declares a public field, so any caller can read and write these
        ''' fields directly.
        ''' </summary>
        Dim lngCompanyCD As Long
        Dim strTRN As String
        Dim strShortNM_TRN As String
        Dim strCorporateNM As String
        Dim lngFirstApplyGovernorCD As Long
        Dim lngCorporatePrivate As Long

        ''' <summary>
        ''' Resets all six fields, and the strings become String.Empty rather than Nothing, so
        ''' .Length or a comparison on them needs no null check afterwards. Because the Structure is
        ''' a value type, calling this on a copy, such as an element read out of a property, leaves
        ''' the original unchanged.
        ''' </summary>
        Sub initCompanyInfo()
            lngCompanyCD = 0
            strTRN = String.Empty
            strShortNM_TRN = String.Empty
            strCorporateNM = String.Empty
            lngFirstApplyGovernorCD = 0
            lngCorporatePrivate = 0
        End Sub

    End Structure

    '-------------------------------------------------------------------------
    '   印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOption
        Dim blnPrtPreview As Boolean        'プレビュー表示
        Dim blnApplicant As Boolean         '申請者用
        Dim blnPrefForm As Boolean          '県識別用紙
        ''' <summary>
        ''' Its reset value 0 is the same number as enmPref._Common.
        ''' </summary>
        Dim lngPrefCD As Long               '現在の県コード
        Dim lngUserInfoID As Long               'ユーザーCD（印刷条件保存用）
        Dim blnProxyApply As Boolean        '代理申請_印刷可否
        Dim blnApplyAgent As Boolean        '受任者（申請者）を基準とする。
        Dim blnNMOnlyPrt As Boolean         '法人名以降のみ印刷(法人用)
        Dim blnFormalityAgent As Boolean        '法人用 - 様式第２・内１号の２のみ
        ''' <summary>
        ''' Declared Long despite the int prefix. initPrtOption sets it to 1, so a single copy is
        ''' the default.
        ''' </summary>
        Dim intPrintCopies As Long          '印刷部数
        ''' <summary>
        ''' Assigning Nothing to a VB Date yields Date.MinValue, not a null, so an unset value has
        ''' to be detected by comparing it with Date.MinValue.
        ''' </summary>
        Dim dateAddDate As Date
        Dim strWorkCD As String
        Dim blnOCRKumamoto As Boolean
        Dim intPrtPattern As Integer
        Dim intMinusPattern As Integer
        Dim intMarginTop As Integer
        Dim intMarginLeft As Integer
        Dim blnMarginLocal As Boolean   '書類別余白設定
        Dim blnGaitouNashi As Boolean   '該当なしの場合も印刷
        Dim blnExcelPrint As Boolean    'Excel印刷
        Dim strExcelFileName As String  'EXCELファイル名
        Dim strExcelSavePath As String  'EXCELパス
        Dim strCategory As String   '書類カテゴリー
        Dim strUserLayoutName As String '回覧人（ユーザーレイアウト）
        Dim blnH27 As Boolean   '建設業法による852号様式使用の際、
        Dim blnDaihyouExecutiveFlg As Boolean '申請者に代表を記載するフラグ
        Dim strDaihyouExecutive As String 'その名前
        ''' <summary>
        ''' Defaults are preview on, applicant copy on, one copy, print pattern 1, minus pattern 0
        ''' and zero margins. blnExcelPrint, strExcelFileName, strExcelSavePath, strCategory,
        ''' strUserLayoutName and blnH27 are not assigned here, so a reused instance keeps their
        ''' earlier values.
        ''' </summary>
        Sub initPrtOption()
            blnPrtPreview = True
            blnApplicant = True
            blnPrefForm = False
            lngPrefCD = 0
            lngUserInfoID = 0
            blnProxyApply = False
            blnApplyAgent = False
            blnNMOnlyPrt = False
            blnFormalityAgent = False
            intPrintCopies = 1
            dateAddDate = Nothing
            strWorkCD = String.Empty
            blnOCRKumamoto = False
            intPrtPattern = 1
            intMinusPattern = 0
            intMarginTop = 0
            intMarginLeft = 0
            blnMarginLocal = False
            blnGaitouNashi = False
            blnDaihyouExecutiveFlg = False
            strDaihyouExecutive = String.Empty
        End Sub
    End Structure

    '   （ワークプロファイル）印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionWorkProfile
        Dim datePrtTermFrom As Date
        Dim datePrtTermTO As Date
        Dim lngFormat As Long
        ''' <summary>
        ''' Holds one of the codes listed in this comment. initPrtOptionWorkProfile starts it at 1,
        ''' and 0 is the rounding mode.
        ''' </summary>
        Dim intTax As Integer         '1:端数処理　2:切り上げ　3:切り捨て　0:四捨五入（省略）
        Dim intTaxMaru As Integer 'ちょうどの時 
        ''' <summary>
        ''' initPrtOptionWorkProfile starts this at 7, the seventh entry of the sort list in this
        ''' comment.
        ''' </summary>
        Dim intSort As Integer  '1:ワークNo 2:工事名称 3:工事場所(建設業工事場所一覧用) 4:発注者 5:受注日（西暦) 
        '                       6:完成予定日(和暦) 7:事業名称 8:事業場所 9:施工区分100以降使用
        Dim strPrtWorkType As String  '印刷する施工区分 初期値は建設業
        Dim blnApplyPrt As Boolean  '"申請書"印刷 
        Dim blnUkeoi1000 As Boolean  '受注1000万円以上
        Dim blnTotalWindowOpen As Boolean '合計を窓付きに
        Dim blnMikanseiNotPrt As Boolean '未完成工事高とり
        Dim blnMotoukeShitaukeSeq As Boolean '元請５億円とり
        Dim blnYamanashi As Boolean '(山梨の場合)完成工事高欄
        Dim blnSonotaKoujiPrt As Boolean '施工区分:「その他～」を印刷とり
        Dim blnUchiwakeNotPrt As Boolean '内訳とり
        Dim blnKankoudakaMark As Boolean 'リース管理
        Dim blnKessanTermPrt As Boolean '免許証決算期印刷
        Dim dateKessanTermFrom As Date  '決算期印刷 自
        Dim dateKessanTermTo As Date    '決算期印刷  至
        Dim blnZeroNotPrt As Boolean  '金額 0とり
        Dim blnShoukeiInSonota As Boolean '小計をその他に含める
        Dim strToyama As String '富山
        Dim blnPageNoPrt As Boolean 'ページNo印刷
        Dim blnUkeoiKakko As Boolean '1000万円以上の工事内訳とる
        Dim blnShoukeiPrt As Boolean '小計を印刷う
        Dim blnBlankLine As Boolean '明細間に空白行
        Dim blnTaxPrtFlg As Boolean 'エスエス・税務対策畜産・売上に消費税額印刷
        Dim blnYohakuFlg As Boolean '余白タイプ
        Dim lng5Month As Long       '営業実績証明書決算月5
        Dim lng8Month As Long       '営業実績証明書決算月8
        Dim lngAllMonth As Long     '営業実績証明書決算月全て
        Dim blnSingleTax As Boolean '単一税率
        ''' <summary>
        ''' Sets both term dates to Date.MinValue through Nothing, the format to 33, the tax mode to
        ''' 1 and the sort to 7, takes the work type from gstrWorkTypeDefault and clears every flag
        ''' through blnUkeoiKakko. blnShoukeiPrt, blnBlankLine, blnTaxPrtFlg, blnYohakuFlg,
        ''' lng5Month, lng8Month, lngAllMonth and blnSingleTax are left as they were.
        ''' </summary>
        Public Sub initPrtOptionWorkProfile()
            datePrtTermFrom = Nothing
            datePrtTermTO = Nothing
            lngFormat = 33
            intTax = 1
            intTaxMaru = 0
            intSort = 7
            ' gstrWorkTypeDefault is read at the moment this runs, so a later change to that
            ' shared value reaches only instances initialised after the change.
            strPrtWorkType = gstrWorkTypeDefault '001:建設業
            blnApplyPrt = False
            blnUkeoi1000 = False
            blnTotalWindowOpen = False
            blnMikanseiNotPrt = False
            blnMotoukeShitaukeSeq = False
            blnYamanashi = False
            blnSonotaKoujiPrt = False
            blnUchiwakeNotPrt = False
            blnKankoudakaMark = False
            blnKessanTermPrt = False
            ' Like the term dates above, Nothing here stores Date.MinValue, so the decision to
            ' print the settlement period rests on blnKessanTermPrt and not on these dates being
            ' empty.
            dateKessanTermFrom = Nothing
            dateKessanTermTo = Nothing
            blnZeroNotPrt = False
            blnShoukeiInSonota = False
            strToyama = String.Empty
            blnPageNoPrt = False
            blnUkeoiKakko = False
        End Sub
    End Structure

    '   (工事経歴書/工事経歴書訂正差入書)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionWorkExpCert
        Dim intSort As Integer  '並び順 1:No順 2:発注者順
        Dim intTotal As Integer      '合計/1 3件以内/2 3件超/3
        ''' <summary>
        ''' Both options start at 1: number order for the sort and the first total mode listed on
        ''' intTotal.
        ''' </summary>
        Public Sub initPrtOptionWorkExpCert()
            intSort = 1
            intTotal = 1
        End Sub
    End Structure

    '   (株主構成調査票)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionShareholder
        Dim intSort As Integer '"1:役員を優先、2:個人株主を優先、3:標準株主(昇順)を優先し保有株式数の降順","4:議決権の降順"
        Dim bln0Print As Boolean '"0の場合であっても数値を記載”
        Public Sub initPrtOptionShareholder()
            ' Default 3 selects the third ordering in the comment on intSort: standard
            ' shareholders in ascending order first, then shares held in descending order.
            intSort = 3
            bln0Print = False
        End Sub
    End Structure

    '   (様式第３号その１)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionDoc106_34
        Dim blnPledgeCardOpt1 As Boolean '確約書
        Dim blnPledgeCardOpt2 As Boolean '建設工事に関する実務の経験を有する者
        Dim blnPledgeCardOpt3 As Boolean '土木、建築一式工事における許可申請について
        Dim blnPledgeCardOpt4 As Boolean
        ''' <summary>
        ''' All four pledge-card options start off, so none of the optional sections is selected
        ''' after a reset.
        ''' </summary>
        Public Sub initPrtOptionDoc106_34()
            blnPledgeCardOpt1 = False
            blnPledgeCardOpt2 = False
            blnPledgeCardOpt3 = False
            blnPledgeCardOpt4 = False
        End Sub
    End Structure

    '   (営業所一覧表)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionOfficeList
        Dim bln83_88Set As Boolean                 '現営業所使用者→現営業所使用者【窓
        Dim bln83_88DefSet As Boolean                '現営業所使用者→現営業所使用者
        Dim blnchk_main_prt As Boolean              'checkboxのNo4【窓付き】
        ''' <summary>
        ''' Clears only the two 83_88 flags, so blnchk_main_prt keeps its previous value.
        ''' </summary>
        Public Sub initPrtOptionOfficeList()
            bln83_88Set = False
            bln83_88DefSet = False
        End Sub
    End Structure

    '   (技術者一覧)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionLicenseApplycantProfile
        Dim intSort As Integer '1:保有資格順 2:資格取得順 3:氏名順
        Dim blnNmPrt As Boolean '氏名印刷
        Dim blnFullTimeDisp As Boolean '専任のみ表示
        ''' <summary>
        ''' Defaults to sorting by qualification held, with name printing and the full-time-only
        ''' filter both off.
        ''' </summary>
        Public Sub initPrtOptionLicenseApplycantProfile()
            intSort = 1
            blnNmPrt = False
            blnFullTimeDisp = False
        End Sub
    End Structure

    '-------------------------------------------------------------------------
    '   (従業員一覧)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionStaffList
        Dim intSort As Integer '1:名前 2:資格順 3:フリガナ順
        Dim intRetire As Integer '1:在籍社員すべて 2:在籍社員（忌引き、欠勤、休業以外）を印刷
        Dim intBikou As Integer '1:印刷する 2:改行なし 3:印刷しない
        ''' <summary>
        ''' Each of the three options starts at its first code: sort by name, every staff member
        ''' still on the books, and remarks printed.
        ''' </summary>
        Public Sub initPrtOptionStaffList()
            intSort = 1
            intRetire = 1
            intBikou = 1
        End Sub
    End Structure

    '   (直近3年の実績)印刷条件
    '-------------------------------------------------------------------------
    Public Structure StructPrtOptionLast3Year
        ''' <summary>
        ''' The six term slots are indexed 1 to 6 by suffix, and intTermN, blnTermN, intIDN and
        ''' intTermTaxN carry the same suffix for the same term.
        ''' </summary>
        Dim intTerm1 As Integer '第1期
        Dim intTerm2 As Integer '第2期
        Dim intTerm3 As Integer '第3期
        Dim intTerm4 As Integer '第4期
        Dim intTerm5 As Integer '第5期
        Dim intTerm6 As Integer '第6期

        Dim blnTerm1 As Boolean '第1期
        Dim blnTerm2 As Boolean '第2期
        Dim blnTerm3 As Boolean '第3期
        Dim blnTerm4 As Boolean '第4期
        Dim blnTerm5 As Boolean '第5期
        Dim blnTerm6 As Boolean '第6期

        Dim intDataArea As Integer '直近期数を挿入する枠
        Dim blnOtherOpt1 As Boolean '期中増資を含める
        Dim blnOtherOpt2 As Boolean '特別損益を含める
        Dim blnOtherOpt3 As Boolean '期中増資を除外する
        Dim intKingaku As Integer '金額(自己資本比率・工事施工金額の推移)
        Dim intTax As Integer '消費税額(工事施工金額の推移)
        Dim intKessan As Integer '決算期(工事施工金額の推移)
        Dim intSum As Integer '合計(工事施工金額の推移)
        Dim intOtherZero As Integer 'その他税を計上しない方を印刷
        ''' <summary>
        ''' Holds one of the codes in this comment, and the reset value is 1.
        ''' </summary>
        Dim intUnit As Integer '金額単位 1:百万　2:千万 3:千

        Dim strPrtWorkType As String '印刷する施工区分 初期値は建設業

        Dim intID1 As Integer   '印刷する期数
        Dim intID2 As Integer   '印刷する期数
        Dim intID3 As Integer   '印刷する期数
        Dim intID4 As Integer   '印刷する期数
        Dim intID5 As Integer   '印刷する期数
        Dim intID6 As Integer   '印刷する期数

        Dim intTermTax1 As Integer '第1期
        Dim intTermTax2 As Integer '第2期
        Dim intTermTax3 As Integer '第3期
        Dim intTermTax4 As Integer '第4期
        Dim intTermTax5 As Integer '第5期
        Dim intTermTax6 As Integer '第6期
        Dim blnYohaku As Boolean '余白
        ''' <summary>
        ''' Enables terms 1 to 3 and disables terms 4 to 6. It sets intDataArea to 2, intSum to 2
        ''' and intKingaku, intTax, intKessan, intOtherZero and intUnit to 1. The intID and
        ''' intTermTax slots and blnYohaku are not assigned, so they keep their values.
        ''' </summary>
        Public Sub initPrtOptionLast3Year()
            intTerm1 = 0
            intTerm2 = 0
            intTerm3 = 0
            intTerm4 = 0
            intTerm5 = 0
            intTerm6 = 0
            blnTerm1 = True
            blnTerm2 = True
            blnTerm3 = True
            blnTerm4 = False
            blnTerm5 = False
            blnTerm6 = False
            intDataArea = 2
            blnOtherOpt1 = False
            blnOtherOpt2 = False
            blnOtherOpt3 = False

            intKingaku = 1
            intTax = 1
            intKessan = 1
            intSum = 2
            intOtherZero = 1

            intUnit = 1

            ' The default work type comes from the same shared value used by
            ' StructPrtOptionWorkProfile, so both structures start on the same work type.
            strPrtWorkType = gstrWorkTypeDefault '001:建設業
        End Sub
    End Structure

    '-------------------------------------------------------------------------
    '   印刷条件 入力のない -> 初期設定
    '-------------------------------------------------------------------------
    Public Structure StructADPrtOption
        ''' <summary>
        ''' A smaller set of print defaults than StructPrtOption. The four option fields listed
        ''' first mirror fields of the same names there.
        ''' </summary>
        Dim blnPrtPreview As Boolean            'プレビュー表示
        Dim lngPrefCD As Long                   '現在の県コード
        Dim blnFormalityAgent As Boolean        '法人用 - 様式第２・内１号の２のみ
        Dim intPrintCopies As Long              '印刷部数

        Dim dateAddDate As Date                 '入力日（印刷NO）
        Dim blnH274 As Boolean                  'H27.4月の帳票で印刷

        '変更管理記録印刷　初期設定
        Sub initADPrtOption()
            blnPrtPreview = True
            lngPrefCD = 0
            blnFormalityAgent = False
            intPrintCopies = 1
            dateAddDate = Nothing
        End Sub
    End Structure

    '-------------------------------------------------------------------------
    '   （完成工事高の結果保存）
    '-------------------------------------------------------------------------
    Public Structure StructKankoudkResultSave
        ''' <summary>
        ''' decSales and strCalc are always sized together by initResultSave, so the same index
        ''' addresses the same slot in both arrays.
        ''' </summary>
        Dim decSales() As Decimal
        Dim strCalc() As String     '計算区分

        ''' <summary>
        ''' ReDim without Preserve builds new arrays and discards the old contents. The number given
        ''' is an upper bound, so gintLastYearCnt = 3 gives four slots, 0 to 3, filled with Decimal
        ''' 0 and Nothing strings. Before this call both fields are Nothing, and indexing them
        ''' throws NullReferenceException.
        ''' </summary>
        Sub initResultSave()
            ReDim decSales(gintLastYearCnt)
            ReDim strCalc(gintLastYearCnt)
        End Sub
    End Structure

    '-------------------------------------------------------------------------
    '   システム設定＿設定項目情報
    '-------------------------------------------------------------------------
    Public Structure StructConfigOption
        '[General]---------------------------
        Dim blnFirstBoot As Boolean             '初回起動時
        ''' <summary>
        ''' Like every field here, this is public and starts as False on a new instance.
        ''' initConfigOption does not change it.
        ''' </summary>
        Dim blnClicksUserEntry As Boolean       '初回起動時ユーザー登録（True: 登録済み
        '-- [TaxInfo]------------------------
        '処理日と消費税率
        Dim intTaxRate As Integer
        Dim dateTaxModDate As Date
        Dim intBefTaxRate As Integer
        '-- [KankoudakaPattern]--------------
        '完成工事高欄印字パターン
        Dim blnKankodakaTotalPattern As Boolean
        Dim blnKankodakaDivisionPattern As Boolean
        '-- [PrintOption NO Save]------------
        '代理人パターン
        Dim blnAgentTitlePattern As Boolean
        Dim blnFlagPersonalAddress As Boolean
        Dim blnFlagAddressTitle As Boolean
        Dim strCorpMainTitleAdd As String
        Dim strCorpSubTitleAdd As String
        Dim strIndiMainTitleAdd As String
        Dim strIndiSubTitleAdd As String
        Dim blnRegistryAddress As Boolean
        '[OPTION]----------------------------
        Dim strPathFormFile As String           '教育・登録会書式ファイルパス
        Dim strPathFormFileUser As String       'ユーザー書式フォルダパス
        Dim strPathFormPrtExcel As String       '出力エクセルテンプレートフォルダパス
        Dim strPathZaimu As String              '社内財務データフォルダパス
        Dim strPathKeishin As String            '社内経審データフォルダパス
        Dim strPathZaimuData As String          '社内財務データフォルダパス
        Dim strPathKeishinData As String        '社内経審データフォルダパス
        '[DBConString]-----------------------
        Dim strDBConStr As String               'ADOConString
        Dim strDBConServer As String            'DBConServer
        Dim intSelectConServer As Integer       'ログイン時の選択項目
        Dim blnLoginPass As Boolean             '前回ログインパスワード保存
        Dim strVerupID As String                'ログインID
        Dim strVerupPass As String              'ログインパスワード
        Dim blnCheckNewVer As Boolean           '新バージョン確認（True:しない）
        '[TaxType]-------------------------------
        '税区分　単一税率　複数税率　複数税率(2019)
        Dim blnTaxType As Boolean

        ''' <summary>
        ''' Not assigned by initConfigOption, so these keep 0 on a new instance until they are set
        ''' elsewhere.
        ''' </summary>
        Dim intTaxRate5 As Integer
        Dim intTaxRate8 As Integer

        ''' <summary>
        ''' Only the tax, completed-work pattern, path and connection fields listed below get
        ''' defaults; strDBConStr starts empty (no saved connection). Fields such as blnFirstBoot,
        ''' blnLoginPass, blnCheckNewVer and the title strings keep their current values.
        ''' </summary>
        Sub initConfigOption()
            intTaxRate = 5
            dateTaxModDate = New Date(1997, 4, 1)
            intBefTaxRate = 3
            blnKankodakaTotalPattern = False
            blnKankodakaDivisionPattern = False
            strPathFormFile = String.Empty
            strPathZaimu = String.Empty
            strPathKeishin = String.Empty
            strPathZaimuData = String.Empty
            strPathKeishinData = String.Empty
            strDBConStr = String.Empty
            strDBConServer = String.Empty
            strVerupID = String.Empty
            strVerupPass = String.Empty
        End Sub
    End Structure
    '-------------------------------------------------------------------------
    '   列挙体宣言
    '-------------------------------------------------------------------------
    '日付ビルダー｜モード
    Public Enum DateBuilderModeEnum
        ''' <summary>
        ''' Unnumbered members count up from 0, so dbmYYYYMMDD is 0, dbmYYYYMM is 1, dbmYYYYMD is 2,
        ''' dbmMMDD is 3, dbmYYMM_Slash is 4 and dbmYY is 5.
        ''' </summary>
        dbmYYYYMMDD
        dbmYYYYMM
        dbmYYYYMD
        dbmMMDD
        dbmYYMM_Slash
        dbmYY
        '呼出側の別名（年月日・年月・月日・年）
        GeneralMode = dbmYYYYMMDD : DateOnly = dbmYYYYMMDD : _Normal = dbmYYYYMMDD : Normal = dbmYYYYMMDD
        _Now = dbmYYYYMMDD : _Today = dbmYYYYMMDD : CurrentDate = dbmYYYYMMDD : _DateYMD = dbmYYYYMMDD
        FormEntry = dbmYYYYMMDD : AllDateMode = dbmYYYYMMDD : _BirthDate = dbmYYYYMMDD : Selection = dbmYYYYMMDD
        kara = dbmYYYYMMDD : mPulldown = dbmYYYYMMDD : _jyun = dbmYYYYMMDD : _Text = dbmYYYYMMDD
        DateTime_ = dbmYYYYMMDD : Empty = dbmYYYYMMDD : _DateBox = dbmYYYYMMDD : _DateBuilderMode = dbmYYYYMMDD
        MonthYearMode = dbmYYYYMM : _Month = dbmMMDD : _Year = dbmYY
    End Enum
    'オブジェクトタイプ
    Public Enum enmObjectType
        ''' <summary>
        ''' Numbering starts at 1, so an unset field of this type holds 0, which matches no member.
        ''' </summary>
        _TextBox = 1
        _DataGridView = 2
        _String = 3
        _Label = 4
        _MultiRow = 5
        '呼出側の別名（テキストボックス）
        TextBox = _TextBox : TextBoxType = _TextBox : _TextBoxObj = _TextBox : _msTextBox = _TextBox
        _txtDateBuilder = _TextBox : mTextBox = _TextBox : txt = _TextBox : Date_ = _TextBox
    End Enum
    '和暦・西暦
    Public Enum enmCalendarType
        _JpDateStr = 1
        _Date = 2
    End Enum
    '状態
    Public Enum enmBtnEvent As Integer
        ''' <summary>
        ''' Declared As Integer, and 0 is _None, which is what a field of this type holds before it
        ''' is assigned.
        ''' </summary>
        _None = 0
        _Add = 1
        _Edit = 2
        _Applicant = 3
        _Guest = 4
    End Enum
    '新規・変更・更新
    Public Enum enmCorporateLicenseType
        ''' <summary>
        ''' Unlike its siblings, Update has no leading underscore and must be written as
        ''' enmCorporateLicenseType.Update.
        ''' </summary>
        _New = 1
        _ChangeNew = 2
        Update = 3
    End Enum
    '先頭|末尾
    Public Enum enmCorporateTypePos
        _Before = 1
        _After = 2
    End Enum
    '法人|個人
    Public Enum enmCorporateprivate
        _Corporate = 1
        _Private = 2
    End Enum
    '金額の単位
    Public Enum enmCurUnit
        ''' <summary>
        ''' _Sen is 0, so an enmCurUnit field that has never been assigned reads as _Sen.
        ''' </summary>
        _Sen = 0
        _En = 1
    End Enum
    '画面名
    Public Enum enmForm
        ''' <summary>
        ''' 0 is _None, the value of an unassigned field. The codes run without gaps from 1 to 33,
        ''' and _Test follows at 34.
        ''' </summary>
        _None = 0
        _CompanyInfo_StaffMst = 1
        _CompanyInfo_StaffMstEngineer = 2
        _StaffMst = 3
        _OfficeMst = 4
        _WorkProfile = 5
        _WorkProfile_WorkType = 6
        _WorkProfile_MotoukeShitauke = 7
        _WorkProfile_Pref = 8
        _WorkProfile_AssignEngineer = 9
        _WorkProfile_AssignEngineerStaffCD = 10
        _StaffMstFullTimeEngineer = 11
        _StaffMstFullTimeEngineerCertMod = 12
        _StaffMstChiefEngineer = 13
        _WorkExpCert = 14
        _ForemanWorkExpCert = 15
        _Article3Profile = 16
        _LicenseApplycantProfile = 17
        _ShareholderDoc = 18
        _ShareholderDoc_Unit = 19
        _ManageAnalyzeApplyTerm = 20
        _ConvertReport = 21
        _ManageReviewApply = 22
        _StaffMstEngineerLedger = 23
        _WorkTypeKankoudk = 24
        _NewModModDocMain = 25
        _NewModModDocSubOfficeNew = 26
        _NewModFullTimeEngineerSub = 27
        _NewModNationalQualiSub = 28
        _Addon_StaffMst = 29
        _Addon_WrokTypeMst = 30
        _Addon_PrintSelect = 31
        _PrintOption = 32
        _ManageAdminProfile = 33

        _Test = 34
    End Enum
    'dgv入力形式
    Public Enum enmFormatType
        _Numeric = 0
        _Float = 1
        _Money = 2
        _MoneySign = 3
        _Decimal = 4
        _WorkType = 5
    End Enum
    '常勤・非常勤
    Public Enum enmFullTimeFlg
        ''' <summary>
        ''' The underlying type is Integer, and VB converts True to -1, so _FullTime is -1 and
        ''' _NotFulltime is 0. A stored flag of 1 therefore does not equal _FullTime, although CBool
        ''' of either nonzero value gives True.
        ''' </summary>
        _FullTime = True
        _NotFulltime = False
    End Enum
    '免許番号の一般特定
    Public Enum enmHantoku
        ''' <summary>
        ''' 0 is _None, so an unassigned field reads as _None. The other codes are 1 to 3.
        ''' </summary>
        _None = 0
        _General = 1
        _Specific = 2
        _Hantoku = 3
    End Enum
    '兼業
    Public Enum enmKengyouUmu
        ''' <summary>
        ''' There is no member for 0, so an unassigned field of this type holds a value that is
        ''' neither _Ari nor _Nasi.
        ''' </summary>
        _Ari = 1
        _Nasi = 2
    End Enum
    '許可申請メニュー
    Public Enum enmLicenseApplyMenu
        _MenuNo1 = 1
        _MenuNo2 = 2
        _MenuNo3 = 3
        _MenuNo4 = 4
        _MenuNo5 = 5
        _MenuNo6 = 6
        _MenuNo7 = 7
        _MenuNo8 = 8
        _MenuNo9 = 9
    End Enum
    '種別フラグ
    Public Enum enmMotoukeShitauke
        ''' <summary>
        ''' Numbering starts at 0, so an unassigned field reads as _Motouke_Authority, not as an
        ''' empty state.
        ''' </summary>
        _Motouke_Authority = 0
        _Motouke_Private = 1
        _Shitauke = 2
    End Enum
    '都道府県
    Public Enum enmPref
        ''' <summary>
        ''' 0 is _Common, the only value here that is not a prefecture. The prefectures run 1 to 47
        ''' from _Hokkaido to _Okinawa without gaps.
        ''' </summary>
        _Common = 0
        _Hokkaido = 1
        _Aomori = 2
        _Iwate = 3
        _Miyagi = 4
        _Akita = 5
        _Yamagata = 6
        _Fukusima = 7
        _Ibaraki = 8
        _Tochigi = 9
        _Gunma = 10
        _Saitama = 11
        _Chiba = 12
        _Toukyou = 13
        _Kanagawa = 14
        _Niigata = 15
        _Toyama = 16
        _Ishikawa = 17
        _Fukui = 18
        _Yamanashi = 19
        _Nagano = 20
        _Gifu = 21
        _Shizuoka = 22
        _Aichi = 23
        _Mie = 24
        _Shiga = 25
        _Kyouto = 26
        _Osaka = 27
        _Hyougo = 28
        _Nara = 29
        _Wakayama = 30
        _Tottori = 31
        _Shimane = 32
        _Okayama = 33
        _Hiroshima = 34
        _Yamaguchi = 35
        _Tokushima = 36
        _Kagawa = 37
        _Ehime = 38
        _Kouchi = 39
        _Fukuoka = 40
        _Saga = 41
        _Nagasaki = 42
        _Kumamoto = 43
        _Oita = 44
        _Miyazaki = 45
        _Kagoshima = 46
        _Okinawa = 47
    End Enum
    '変更申請用書類
    Public Enum enmModDocModType As Integer
        ''' <summary>
        ''' Codes run 1 to 13 with no member for 0. _STORE_INDUSTRY sits at 4, and the codes from
        ''' _STORE_NEW onward follow it.
        ''' </summary>
        _CORP_NAME = 1
        _STORE_NAME = 2
        _STORE_ADDRESS = 3
        _STORE_INDUSTRY = 4 '追加
        _STORE_NEW = 5
        _STORE_DELETE = 6
        _CAPITAL = 7
        _EXECUTIVE = 8
        _PRESIDENT = 9
        _STAFF_NAME = 10
        _MANAGER = 11
        _STORE_LEADER = 12
        _FULLTIME_ENGINEER = 13
    End Enum

    '印刷条件
    Public Enum enmWorkTypeContens As Integer

        ''' <summary>
        ''' Each member's value equals its suffix, 0 to 9, so converting an integer n in that range
        ''' gives _Contens followed by n, and any other number converts to an unnamed value.
        ''' </summary>
        _Contens0 = 0
        _Contens1 = 1
        _Contens2 = 2
        _Contens3 = 3
        _Contens4 = 4
        _Contens5 = 5
        _Contens6 = 6
        _Contens7 = 7
        _Contens8 = 8
        _Contens9 = 9

    End Enum

    '------------------------------------------------------------------------------------------
    '   帳票コード情報
    '------------------------------------------------------------------------------------------
    '帳票カテゴリー(PrtDocCategoryMstID)
    Public Enum enmPrtDocCategoryCD
        ''' <summary>
        ''' Categories are numbered 1 to 6, and this numbering is separate from the block numbering
        ''' of enmPrtDocListCD.
        ''' </summary>
        _LicenseApply = 1   '許可申請
        _AccountApply = 2    '財務申請
        _AnalyzeApply = 3   '社内経審
        _BitEntryApply = 4  '入札
        _ModAddPrint = 5    '変更・追加届
        _Etc1 = 6   'その他１
    End Enum
    '帳票グループ(PrtDocGroupMstID)
    Public Enum enmPrtDocGroupCD
        _LicenseApply = 1
    End Enum
    '帳票グループ(TB_Doc.GroupID)
    Public Enum enmPrtDocGroupID
        ''' <summary>
        ''' Defined through enmPrtDocGroupCD._LicenseApply, so both enums hold 1 for this group and
        ''' stay equal if that member changes.
        ''' </summary>
        LicenseApplicationDoc = enmPrtDocGroupCD._LicenseApply
    End Enum
    '職歴の仮フラグ
    Public Enum enmTmpFlg
        ''' <summary>
        ''' 0 is _Confirm, so an unassigned flag reads as confirmed.
        ''' </summary>
        _Confirm = 0
        _Shortened = 1
    End Enum
    '帳票リスト
    Public Enum enmPrtDocListCD
        ''' <summary>
        ''' Apart from _LicenseApply = 1, the codes are laid out in blocks of hundreds under the
        ''' section comments: 1xx, 2xx, 3xx, 4xx, 5xx, 6xx, 7xx, 8xx and 9xx, then 1001 to 1008,
        ''' with 3003 and 9999 outside the blocks.
        ''' </summary>
        _LicenseApply = 1
        '手入力工事経歴書
        _WorkProfile = 103      'ワークプロファイル(工事経歴書/手入力用)
        _Last3Year = 104        '直前３年の経営状況
        _OfficeMstStaffCount = 105  '建設業従業員数届出書
        _PledgeCard = 106  'ヘルプカード(法人又は個人の代表者:確約)
        _FullTimeEngineerNewMod = 107
        _FullTimeEngineerUpdate = 108
        _WorkExpCert = 109
        _ForemanWorkExpCert = 110
        _OfficeMstEmployee = 111
        _LicenseApplycantProfile = 112
        _Article3Profile = 113
        _ShareholderDoc = 114
        _BusinessHistory = 115
        _BelongConstGroup = 116
        _MainBankNM = 117
        _StaffMstChiefEngineer = 118
        _ManageAdminCert = 120
        _ExecutiveList = 121        '役員一覧
        _OfficeList = 122            '営業所一覧（新規・変更）
        _OfficeListUpdate = 123     '営業所一覧（更新）
        _Shoushi = 124              '証紙貼付用紙
        _OfficeMstHealth = 125      '第19号の6の4（健康保険等の加入状況）
        _FullTimeEngineerList = 126  '第27号の6
        _ManageAdminProfile = 127   '経営規模等

        '審査申請用
        _ManageReviewApply = 201
        ''' <summary>
        ''' Codes 201 to 204 run consecutively, and _WorkTypeKankoudkAppend jumps to 212 rather than
        ''' continuing the sequence.
        ''' </summary>
        _WorkTypeKankoudk = 202
        _StaffMstEngineerLedger = 203
        _OtherReviewItem = 204             '2022追加様式第202号その他の審査項目
        '審査申請用 その他
        _WorkTypeKankoudkAppend = 212
        '経審申請時
        _ManageAnalyzeApplyTerm = 301
        _ManageAnalyzeApplyTermSizeSelect = 303
        _ConvertReport = 305

        'BIT-CMF
        _BitCMFBitEntry = 401
        _BitCMFBitEntryOffice = 403
        _BitCMFWorkList = 406
        _BitCMFGyoutaiRec31 = 409
        _BitCMFGyoutaiRec32 = 410
        _BitCMFGyoutaiRec33 = 411
        _BitCMFGyoutaiRec34 = 412
        _BitCMFGyoutaiRec35 = 413
        _BitCMFGyoutaiRecEtc = 414
        _BitMLITFJv = 416

        ' BIT-UNITYF
        _BitUnityFWorkList = 404
        _BitUnityFBitEntry = 405

        ''' <summary>
        ''' Like 404 and 405, these sit inside the same 401 to 416 range even though they are listed
        ''' apart from that block.
        ''' </summary>
        _BitCMFMod = 408
        _BitCMFProxy = 415

        'NewModify(変更届)
        _NewModModDoc = 501
        _ManageAdminAdd = 504
        _ModKessan = 505    '決算
        _NewModDoc = 506
        _NewModCloseDoc = 507
        _NewModModDocPage2 = 513    '業種追加のような二枚目の場合

        'その他帳票
        _EtcProxy = 601             '委任状
        _EtcDoc602 = 602             'その他見本帳票
        _SendConfDoc = 606          '送受信確認書類
        _StaffList = 608             '従業員一覧
        _EngineerList = 609          '技術者一覧
        _EtcDoc = 610               'その他見本帳票
        _EtcDoc615 = 615             'その他帳票
        _EtcDoc617 = 617             '雇用確認書
        _StaffMstEngineerLedgerContinueEmploy = 621     '技術者名簿（雇用継続）

        'その他帳票（エクセル）
        _CustomerLedger = 801       '得意先台帳
        _Sender = 802

        'その他帳票（競争２人申請）
        _Last3YearWorkBreakdownList = 902       '直前３年の工事施工金額の推移 内訳書

        '財務諸表（7種類）
        _FSCover = 1001             '表紙
        _FSBS = 1002                '貸借対照表 _FSBalancesheet
        _FSSoneki = 1003            '損失計算書 _FSProfitlosssheet
        _FSKankouGenka = 1004       '完成工事原価報告書
        _FSHendou = 1005            '株主資本等変動計算書_FSStockholders
        _FSKengyou = 1006           '附属明細書（兼業事業売上原価報告書) FSAdditional
        _FSNote = 1007              '注記 _FSotes
        _FSBusinessReport = 1008    '事業報告書

        ''' <summary>
        ''' 9999 is the largest code in this enum.
        ''' </summary>
        _CLICKS_FAX = 9999

        ''''''''''''''''''''''''''''''''''''''''
        '-クリックス_入札対応版_'            '
        _TenderEntry = 701              '入札参加資格
        ''' <summary>
        ''' This has the same value, 701, as _TenderEntry, so the two names are the same code, and
        ''' turning 701 back into a name can return either one.
        ''' </summary>
        _CompanyInfoMoniterUpdate = 701 'Update
        _CompanyInfoMoniterKessan = 702 '決算報告
        ''''''''''''''''''''''''''''''''''''''''

        _OtherDoc = 3003

    End Enum

End Class
