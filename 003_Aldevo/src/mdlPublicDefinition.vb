Imports System.Data.OleDb
Imports Microsoft.Win32
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Aldevo.clsCommon


''' <summary>
''' Holds the application's shared state and helpers: the global option structures, registry key
''' names, connection strings and messages, plus routines that read and write the database and the
''' registry. gLoadReg resets the option structures and reloads them and gstrCon from the registry,
''' calling RegWrite on a first run to store defaults. It must therefore run before any routine that
''' opens its own connection from gstrCon, such as DLookup, mSaveJpEra or gUpdategCompanyInfo. The
''' calculation routines take an open connection from the caller, read rows for
''' gCompanyInfo.lngCompanyCD, derive counts or amounts and write them back through gstrDoSQL.
''' gblnLicenseCheck turns key parts into numbers through mlngLicenseKey and records the license
''' type in the registry and in glngLicenseType. Every routine except RegWrite catches its
''' exceptions and hands them to gErrMsg instead of rethrowing.
''' </summary>
Module mdlPublicDefinition

    'クラスのインスタンス
    Private mclsCP As New clsCommonProc 'clsCommonProc定義
    ''' <summary>
    ''' Shared instance whose GetFiscalTerm fills the six fiscal-period lengths that mCalcKankoudaka
    ''' passes to every amount series; mclsCP above supplies the value conversions and master
    ''' lookups used throughout the module.
    ''' </summary>
    Private mclsPrt As New clsPrintDocment 'clsPrintDocment定義

    'ライセンス
    Public gCompanyInfo As SelectCompanyInfo '選択会社
    '印刷設定反映系
    Public gPrtOption As StructPrtOption '帳票印刷系オプション選択
    ''' <summary>
    ''' gLoadReg resets this structure with its init method and then fills it from the PrtOptWork
    ''' registry subkey.
    ''' </summary>
    Public gPrtOptionWorkProfile As StructPrtOptionWorkProfile '帳票印刷系オプション選択
    Public gPrtOptionWorkExpCert As StructPrtOptionWorkExpCert '帳票印刷系オプション選択
    Public gPrtOptionShareholder As StructPrtOptionShareholder
    Public gPrtOptionOfficeList As StructPrtOptionOfficeList '帳票印刷系オプション選択
    ''' <summary>
    ''' gLoadReg fills this from the PrtOptLast3Year subkey; several of its Integer fields are read
    ''' with False as the default, which converts to 0.
    ''' </summary>
    Public gPrtOptionLast3Year As StructPrtOptionLast3Year '帳票 最近３年 印刷オプション選択
    Public gPrtOptionLicenseApplycantProfile As StructPrtOptionLicenseApplycantProfile
    Public gPrtOptionDoc106_34 As StructPrtOptionDoc106_34
    ''' <summary>
    ''' gLoadReg always sets blnPrtPreview to True here and reads only FormalityAgent from the
    ''' PrtOptAddon subkey; RegWrite writes both back to that subkey.
    ''' </summary>
    Public gADPrtOption As StructADPrtOption '帳票印刷系オプション選択
    Public gPrtOptionStaffList As StructPrtOptionStaffList '帳票印刷系オプション選択

    '環境設定
    Public gConfigOption As StructConfigOption

    ' 表示名、名称、タイトル
    Public Const AppName As String = "宅建業.NET"
    Public Const AppID As String = "Aldevo"
    Public Const AppEXE As String = "Aldevo.exe"
    Public Const UpdateSite As String = "http://updates.example/aldevo"
    Public Const VersionUpFile2016 As String = "http://updates.example/aldevoverup/AldevoUpdate.exe"
    Public Const VersionUpFile2018 As String = "http://updates.example/201804apply10verup/Apply10Update.exe"
    Public Const VersionUpFile2019 As String = "http://updates.example/201903aldevoverup/AldevoUpdate.exe"
    Public Const AppVersion As String = "2019.05.28.2"
    Public Const VERUP_FNAME As String = "aldevohint.ini"
    Public Const VERUP_INFO As String = "aldevoVer.ini"
    Public Const AutoUpdateExe As String = "AutoUpdate.exe"
    Public Const LocalUpdateExe As String = "AldevoUpdate.exe"
    Public Const AUTOVERUP_INFO As String = "AutoUpdateVer.ini"
    Public Const DBBACKUPEXE As String = "DBBackUp.exe"
    Public Const DBINTEGRATION As String = "DBIntegration.exe"

    Public AppPath As String = Application.StartupPath '実行パス
    ''' <summary>
    ''' Starts as the built-in update site; gLoadReg replaces it with the UpdateSite value stored
    ''' directly under gRegKeyBase, and RegWrite stores it in the same place on a first run.
    ''' </summary>
    Public gstrUpdateSite As String = UpdateSite 'UpdateSite
    Public gstrVersionUpFile As String = VersionUpFile2019
    Public Const AutoUpdateVer As Decimal = 5

    Public Const DAY_BASIC = 10

    ' ﾚｼﾞｽﾄﾘｷｰ
    Public gOldBuilderDate As String = String.Empty
    ''' <summary>
    ''' Each of these subkey names is appended to gRegKeyBase to build the full path passed to
    ''' Registry.GetValue and Registry.SetValue, which is why each one starts and ends with a
    ''' backslash.
    ''' </summary>
    Public Const REG_KEY_CONFIG = "\Config\" ' 環境設定用
    Public Const REG_KEY_PRTOPT As String = "\PrtOpt\"
    Public Const REG_KEY_PRTOPT_WORK As String = "\PrtOptWork\"
    Public Const REG_KEY_PRTOPT_LAST3YEAR As String = "\PrtOptLast3Year\"
    Public Const REG_KEY_PRTOPT_ADDON As String = "\PrtOptAddon\"
    Public Const REG_KEY_PRT_ADJUST As String = "\PrtAdjust\"
    Public Const REG_KEY_SERIAL As String = "\Serial\"
    Public Const REG_KEY_MONITOR As String = "\Monitor\"
    Public Const REG_KEY_PRTOPT_LICENSEAPPLYPROFILE As String = "\PrtOptLicenseApplycantProfile\"
    Public Const REG_KEY_PRTOPT_PROXY As String = "\PrtOptProxy\"
    Public gRegKeyHome As String = "Software\Aldevo" ' レジストリキー"Software\Aldevo"
    ''' <summary>
    ''' Built from Registry.LocalMachine.Name so that it is a full path starting with the hive name,
    ''' the form the static Registry.GetValue and Registry.SetValue methods need.
    ''' </summary>
    Public gRegKeyBase As String = Registry.LocalMachine.Name + "\" + gRegKeyHome ' レジストリキー"HKEY_LOCAL_MACHINE\Software\Aldevo"
    Public gRegKeyHomeApplyNet As String = "Software\Apply10" ' レジストリキー"Software\Apply10"
    ''' <summary>
    ''' Only read by RegWrite, which checks for a VPN value under this key's Config subkey before
    ''' writing the path and DB settings.
    ''' </summary>
    Public gRegKeyBaseApplyNet As String = Registry.LocalMachine.Name + "\" + gRegKeyHomeApplyNet ' レジストリキー"HKEY_LOCAL_MACHINE\Software\Apply10"

    Public gblnCorpPrintFlg As Boolean = False

    ' DB接続情報
    Public Const gZaim3Pass As String = "<zaimu-password>"
    ''' <summary>
    ''' Template connection string; gLoadReg uses it when the registry has no DBConStr, replacing
    ''' the server-name token with "." so the data source becomes the named instance on the local
    ''' machine.
    ''' </summary>
    Public Const DBCON_STR As String = "Provider=SQLOLEDB;Data Source=サーバー名\Apply10;Persist Security Info=True;Password=<password>;User ID=sa;Initial Catalog=Apply10"
    ''' <summary>
    ''' Default connection string that gLoadReg replaces; DLookup, mSaveJpEra and
    ''' gUpdategCompanyInfo each open a new connection from this value, so they see whatever
    ''' gLoadReg last set.
    ''' </summary>
    Public gstrCon As String = "Provider=SQLOLEDB;Data Source=.\Apply10;Persist Security Info=True;Password=<password>;User ID=sa;Initial Catalog=Apply10" ' DBMSへの接続情報
    Public gstrConOld As String = "Provider=" _
        & "Microsoft.Jet.OLEDB.4.0" _
        & ";Data Source=" & "C:\Program Files (x86)\Build2\Build2_be.mdb" & ";"           ' DBMSへの接続情報
    Public gstrIniFilePath As String = Application.StartupPath & "\UserData.ini"

    '帳票フォーム関連
    Public gstrFromFilePath As String = Application.StartupPath & "\frm\"
    ''' <summary>
    ''' Like gstrFromFilePath above and gstrPrtExcelPath below, this default under the startup
    ''' folder is replaced by gLoadReg when the registry holds a non-empty path, and is otherwise
    ''' copied into gConfigOption.
    ''' </summary>
    Public gstrFormFileUserPath As String = Application.StartupPath & "\PrtFormUser\"
    Public gstrPrtExcelPath As String = Application.StartupPath & "\PrtExcel\"

    '宅建業者区分
    Public gblnWorkBreakdownList As Boolean '業種内訳フラグ

    '保存用文字列関連
    Public gstrCommonQuali As String = "000" '共通資格
    ''' <summary>
    ''' One character per work type, so its length must equal gintWorkTypeCount (29); mSaveJpEra
    ''' reads LicenseWorkType by position in the same way, character i standing for work type i.
    ''' </summary>
    Public gstrWorkTypeDefault As String = "00000000000000000000000000000" '業種初期値
    Public gintWorkTypeCount As Integer = 29 '業種数
    Public gintQualiDetailCount As Integer = 8 '詳細資格数が8までの判定
    Public gstrHantoku3 As String = "般特" '一般・特殊判定用文字列
    Public gstrBreaddownCD01_NM As String = "プレストレストコンクリート構造物" '業種内訳CD01から対象業種判定用文字列
    Public gstrBreaddownCD05_NM As String = "法面処理" '業種内訳CD05から対象業種判定用文字列
    Public gstrBreaddownCD11_NM As String = "鋼橋上部" '業種内訳CD11から対象業種判定用文字列

    '財務諸表関連
    Public gintTermCnt As Integer = 6 '決算期数
    ''' <summary>
    ''' The six fiscal periods (indexes 0 to 5) read by mGetFiscalTerm and mCalcKankoudaka match
    ''' gintTermCnt, and the three years they keep (indexes 1 to 3) match this count.
    ''' </summary>
    Public gintLastYearCnt As Integer = 3 '最近３年数

    'グローバル変数（フォームオープン時にのみ値を設定）
    Public glngToukiID As Long          '当期のID
    Public glngZenkiID As Long          '前期のID
    Public glngZenzenkiID As Long      '前前期のID
    Public glngCurrentUserID As Long
    Public glngUserStaffID As Long = 0    '選択ユーザの担当者マスタのID
    ''' <summary>
    ''' These two flags mirror the registry values that gLoadReg reads into gConfigOption;
    ''' mCalcResult reads the division setting from gConfigOption, not from here.
    ''' </summary>
    Public gblnKankoudkTotalPattern As Boolean = False '勘業停止一括
    Public gblnKankoudkDivisionPattern As Boolean = False '勘業停止按分

    Public gstrFSNoteData As String     'FS追記用データ

    '法人・復興工事調書関連
    Public gstrFMEISAIPath As String = Application.StartupPath & "\FMEISAI\Z_Meisai.exe"
    Public gstrCityCD As String = String.Empty

    ' VPN DB接続用
    Public Const VPN_CON_SERVER As String = "172.16.0.1"

    '商工会議所関連請求書
    Public Const FS_MEISAI = "Z_Meisai.exe"

    ''' <summary>
    ''' These message and title fields have no As clause, and type inference does not apply to
    ''' module fields, so they are declared as Object though each holds a String.
    ''' </summary>
    Public gstrDBConcurrencyException = "既に他のユーザによって、変更されているため登録できません。"
    Public gstrPrintViewerError = "帳票の作成に失敗しました。"
    Public gstrCancelClose = "画面を終了します。よろしいですか？"
    Public gstrCancelCloseTitle = "キャンセルの確認"
    Public gstrDelete = "削除します。よろしいですか？"
    Public gstrDataNothing = "対象データが存在しませんでした。"
    Public gstrCancelCloseApp = "アプリケーションを終了します。よろしいですか？"
    Public glngOfficeMstList As Long = 0, gblnOpenFormWorkPro As Boolean = False, glngOpenForms As Long = 0
    Public gblnWebCheck As Boolean = True '更新データチェックフラグを変更したか否か、それに伴うチェック判断調査
    Public gblnSyoukyakuNull As Boolean = False '消却フラグがNullの場合True
    Public gblnRepresentation As Boolean = False
    Public glngSinseiType As Long = -1 ' -1=Protected Const SINSEI_TYPE_NOTSELECTED
    Public glngApplicationType As Long = 0

    'ライセンスキーの機体を保存する
    Public gstrMFACEMAIL As String = String.Empty
    Public gstrMFACPassWord As String = String.Empty
    Public gstrMFACNumber As String = String.Empty
    'ユーザーＩＤを保存する
    Public gblnIEConnect As Boolean = False
    'ライセンスキーの期限の有効
    Public gblnExpiration As Boolean = False
    'マックアドレスチェック
    Public gblnMfacNumberOK As Boolean = False
    'ライセンスキー
    Public gstrProfileLoadType As String = String.Empty
    Public glngProfileCode As Long = 0
    'ライセンスキーのタイプを保存する
    Public glngLicenseType As Long = 0
    '２名同時利用ありライセンスファイル読み込みチェック用変数
    Public gblnClientEntry As Boolean = False

    Public gblnTotalPrintAs As Boolean = False '資格プロフィールのみ強制印刷を行われる
    Public gstrWorkSubNM As String = String.Empty '施工済データより値を取得
    Public glng202T25Code As Long = 0
    Public gblnWTest As Boolean = False

    '有効期限が近づく日
    Public EXPIRATION_DATE_INTERVAL As Integer = 5
    Public gblnVPN As Boolean = False

    Public gblnVPNBuild As Boolean = False

    Public gPrintCancel As Boolean = False

    ''' <summary>
    ''' ＳＱＬデータを取得
    ''' </summary>
    ''' <param name="con">DBコネクション</param>
    ''' <param name="sql">取得するSQL</param>
    ''' <param name="prms">SQLコマンドパラメータ List(Of String)</param>
    ''' <returns>データリーダー</returns>
    ''' <remarks></remarks>
    Public Function GetDataReader(ByVal sql As String, ByRef con As OleDbConnection, Optional ByVal prms As ArrayList = Nothing) As OleDbDataReader

        ' Builds a command on the caller's open connection and returns a reader over its result;
        ' the caller owns both the connection and the returned reader and must close the reader.
        ' On any failure the error is passed to gErrMsg and Nothing is returned, so callers must
        ' test for Nothing before reading.
        Dim cmd As OleDbCommand = Nothing

        Dim logsql = ""

        GetDataReader = Nothing

        Try
            'DBコネクション
            cmd = New OleDbCommand(sql, con)

            ' Each list item becomes one parameter, named by its own text and carrying itself as
            ' its value; OLE DB binds the ? markers by position, so the list order must match the
            ' order of the markers in the SQL.
            If Not prms Is Nothing Then
                logsql += "Parameter----------" + vbCrLf
                For Each param In prms
                    Dim p As OleDbParameter = cmd.CreateParameter
                    p.ParameterName = param.ToString
                    p.Value = param
                    cmd.Parameters.Add(p)
                    logsql += param.ToString + vbCrLf
                Next
            End If
            ' The SQL and the parameter values collected in logsql are logged before execution, so
            ' a statement that then fails still appears in the log.
            mdlMassage.gLog("mdlPublicDefinition - GetDataReader" + vbCrLf + sql + vbCrLf + logsql)

            'SQL取得
            GetDataReader = cmd.ExecuteReader()

            System.Diagnostics.Debug.WriteLine("")

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - GetDataReader", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        Finally
            ' The command is disposed in every path; the reader and the connection are left to the
            ' caller.
            If Not IsNothing(cmd) Then cmd.Dispose()
        End Try

    End Function
    ''' <summary>
    ''' テーブル参照
    ''' </summary>
    ''' <param name="SearchFld">取り出すフィールド</param>
    ''' <param name="SearchTbl">テーブル</param>
    ''' <param name="SearchCriteria">抽出条件　例)ID=255</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function DLookup(
                       ByVal SearchFld As String,
                       ByVal SearchTbl As String,
                       ByVal SearchCriteria As String) As Object

        ' Runs "SELECT field FROM table WHERE criteria" on a connection of its own built from
        ' gstrCon and returns the field's value from the first row. All three arguments are pasted
        ' into the SQL text unchanged, so callers must quote and escape literals themselves, as
        ' mCalcKeisin3Engineer does by doubling single quotes.
        Dim db_Con As OleDbConnection = Nothing
        Dim db_Cmd As OleDbCommand = Nothing
        Dim db_Dr As OleDbDataReader = Nothing
        ' DBNull.Value is returned when the query yields no row, and Nothing when anything throws,
        ' so callers wrap the result, for example in clsPrintDocment.Nz with a fallback.
        Dim varRet As Object = DBNull.Value
        DLookup = Nothing

        Try

            db_Con = New OleDbConnection
            db_Con.ConnectionString = gstrCon
            db_Con.Open()

            db_Cmd = New OleDbCommand("SELECT " & SearchFld _
                   & " FROM " & SearchTbl _
                   & " WHERE " & SearchCriteria, db_Con)
            db_Dr = db_Cmd.ExecuteReader()

            ' A field may be passed in brackets for the SQL; one bracket is stripped from each end
            ' so GetOrdinal receives the bare column name, e.g. "[KeishinScore5]" becomes
            ' "KeishinScore5".
            If gLeft(SearchFld, 1) = "[" Then
                SearchFld = gRight(SearchFld, Len(SearchFld) - 1)
            End If
            If gRight(SearchFld, 1) = "]" Then
                SearchFld = gLeft(SearchFld, Len(SearchFld) - 1)
            End If

            ' Only the first row is read; any further matching rows are ignored.
            If db_Dr.Read Then
                If IsNothing(db_Dr.GetValue(db_Dr.GetOrdinal(SearchFld))) Then
                    varRet = ""
                Else
                    varRet = db_Dr.GetValue(db_Dr.GetOrdinal(SearchFld))
                End If
            End If

            DLookup = varRet

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - DLookup", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        Finally
            ' Reader, command and connection are closed in every path, so each call opens and
            ' closes one connection; calling DLookup inside a loop therefore opens one connection
            ' per lookup.
            If Not IsNothing(db_Dr) Then db_Dr.Close()
            If Not IsNothing(db_Cmd) Then db_Cmd.Dispose()
            If Not IsNothing(db_Con) Then db_Con.Close()
        End Try

    End Function

    ' 文字列の左部分取り出し
    '   ・入力値なしであればから値を返却
    Public Function gLeft(ByVal data As String, ByVal l As Integer) As String
        ' Returns "" for Nothing or an empty string; otherwise VB Left gives the whole string when
        ' l exceeds its length (gLeft("ABC", 5) = "ABC"), and a negative l throws and is reported
        ' through gErrMsg with errStop.
        gLeft = ""
        Try
            If Not String.IsNullOrEmpty(data) Then
                If data.Length > 0 Then
                    gLeft = Left(data, l)
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - gLeft", ex.Message + vbCrLf + ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Function
    ' 文字列の右部分取り出し
    '   ・入力値なしであればから値を返却
    Public Function gRight(ByVal data As String, ByVal l As Integer) As String
        ' Same contract as gLeft but keeps the right end: gRight("ABC", 2) = "BC", and Nothing or
        ' "" gives "".
        gRight = ""
        Try
            If Not String.IsNullOrEmpty(data) Then
                If data.Length > 0 Then
                    gRight = Microsoft.VisualBasic.Right(data, l)
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - gRight", ex.Message + vbCrLf + ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Function
    ' 文字列の途中取り出し
    '   ・入力値なしであればから値を返却
    Public Function gMid(ByVal data As String, ByVal p As Integer, Optional ByVal l As Integer = -1) As String
        ' p is 1-based as in VB Mid, and l = -1 (the default) returns everything from p:
        ' gMid("ABCDE", 2) = "BCDE" and gMid("ABCDE", 2, 2) = "BC". A p past the end gives "",
        ' while a p below 1 throws and goes to gErrMsg.
        gMid = ""
        Try
            If Not String.IsNullOrEmpty(data) Then
                If data.Length > 0 Then
                    If l = -1 Then
                        gMid = Mid(data, p)
                    Else
                        gMid = Mid(data, p, l)
                    End If

                End If
            End If
        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - gMid", ex.Message + vbCrLf + ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Function

    ''' <summary>
    ''' 指定した長さより長ければ指定文字数に切り取る
    ''' </summary>
    ''' <param name="data">切り取る文字列</param>
    ''' <param name="intCut">切り取る長さ</param>
    ''' <returns>切り取った文字列</returns>
    ''' <remarks></remarks>
    Public Function gTextCut(ByVal data As String, ByVal intCut As Integer) As String
        ' The input comes back unchanged unless it is longer than intCut; Len(Nothing) is 0, so
        ' Nothing passes through as Nothing. Example: gTextCut("ABCDE", 3) = "ABC".
        gTextCut = data
        Try
            If Len(data) > intCut Then
                gTextCut = gLeft(data, intCut)
            End If
        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - gTextCut", ex.Message + vbCrLf + ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Function

    ''' <summary>
    ''' ライセンスキーをMyPCに保存する
    ''' </summary>
    ''' <param name="strLicense1">ライセンスキー入力１</param>
    ''' <param name="strLicense2">ライセンスキー入力２</param>
    ''' <param name="strLicense3">ライセンスキー入力３</param>
    ''' <param name="strLicense4">ライセンスキー入力４</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function gblnLicenseCheck(ByVal strLicense1 As String, _
                                     ByVal strLicense2 As String, _
                                     ByVal strLicense3 As String, _
                                     ByVal strLicense4 As String) As Boolean

        ' Checks the four input parts of a license key and, when they are valid, records the
        ' license type under Config\LicenseType in the registry and in glngLicenseType (1, 2 or
        ' 3); True is returned only after that registry write has succeeded.
        Dim blnLicenseCheck As Boolean = False
        ' blnError triggers the single error message in Finally; it stays False when all four
        ' parts are empty, which returns False silently with glngLicenseType reset to 0.
        Dim blnError As Boolean = False

        Try
            If strLicense1 = String.Empty _
                And strLicense2 = String.Empty _
                And strLicense3 = String.Empty _
                And strLicense4 = String.Empty Then
                glngLicenseType = 0
            Else
                ' A key with some parts filled and at least one part empty is rejected as invalid.
                If strLicense1 = String.Empty _
                    Or strLicense2 = String.Empty _
                    Or strLicense3 = String.Empty _
                    Or strLicense4 = String.Empty Then
                    glngLicenseType = 0
                    blnError = True
                Else
                    '親機用ライセンス
                    If strLicense1 & strLicense2 & strLicense3 & strLicense4 = "RESH8H3KR2P5WM56" Then
                        Microsoft.Win32.Registry.SetValue(mdlPublicDefinition.gRegKeyBase & mdlPublicDefinition.REG_KEY_CONFIG, "LicenseType", "PublicServer")
                        blnLicenseCheck = True
                        MsgBox("正常に親機ライセンスキーを登録しました。", MsgBoxStyle.Information, "ライセンスキー正常登録")
                        glngLicenseType = 1
                    Else
                        '特殊システム子機用ライセンス
                        If strLicense1 & strLicense2 & strLicense3 & strLicense4 = "SPCL7M4SQ6C8WM62" Then
                            Microsoft.Win32.Registry.SetValue(mdlPublicDefinition.gRegKeyBase & mdlPublicDefinition.REG_KEY_CONFIG, "LicenseType", "SpecialClient")
                            blnLicenseCheck = True
                            MsgBox("正常に特殊子機ライセンスキーを登録しました。", MsgBoxStyle.Information, "ライセンスキー正常登録")
                            glngLicenseType = 2
                        Else

                            Dim lngKey1 As Long = 0
                            Dim lngKey2 As Long = 0
                            Dim lngKey3 As Long = 0

                            ' Otherwise every part must be exactly four characters long. The first
                            ' part is only length-checked; parts two to four are each turned into
                            ' a number by mlngLicenseKey, and the key is accepted as type 3
                            ' (PrivateClient) only when the second and third numbers add up to the
                            ' fourth.
                            If Len(strLicense1) = 4 Then
                                If Len(strLicense2) = 4 Then
                                    lngKey1 = mlngLicenseKey(gLeft(strLicense2, 1), gMid(strLicense2, 2, 1), gMid(strLicense2, 3, 1), gRight(strLicense2, 1))
                                    If Len(strLicense3) = 4 Then
                                        lngKey2 = mlngLicenseKey(gLeft(strLicense3, 1), gMid(strLicense3, 2, 1), gMid(strLicense3, 3, 1), gRight(strLicense3, 1))
                                        If Len(strLicense4) = 4 Then
                                            lngKey3 = mlngLicenseKey(gLeft(strLicense4, 1), gMid(strLicense4, 2, 1), gMid(strLicense4, 3, 1), gRight(strLicense4, 1))
                                            If lngKey1 + lngKey2 = lngKey3 Then
                                                Microsoft.Win32.Registry.SetValue(mdlPublicDefinition.gRegKeyBase & mdlPublicDefinition.REG_KEY_CONFIG, "LicenseType", "PrivateClient")
                                                MsgBox("正常に子機ライセンスキーを登録しました。", MsgBoxStyle.Information, "ライセンスキー正常登録")
                                                blnLicenseCheck = True
                                                glngLicenseType = 3

                                            Else
                                                blnError = True
                                            End If
                                        Else
                                            blnError = True
                                        End If
                                    Else
                                        blnError = True
                                    End If
                                Else
                                    blnError = True
                                End If
                            Else
                                blnError = True
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' An exception, such as a refused write under HKEY_LOCAL_MACHINE, is reported without
            ' setting blnError, so no invalid-key message follows, and the function returns False
            ' because blnLicenseCheck is set only after the registry write.
            Call gErrMsg("mdlPublicDefinition - gblnLicenseCheck", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        Finally
            ' The message is shown from Finally, so every rejection path, whichever nesting level
            ' set blnError, produces exactly one message.
            If blnError Then
                MsgBox("入力されているライセンスキーが正しくありません。" & vbCrLf & _
                       "入力している内容を確認し、解決しない場合は弊社窓口までお問い合わせください。", MsgBoxStyle.OkOnly, "ライセンス認証エラー")

            End If
        End Try
        Return blnLicenseCheck
    End Function

    ''' <summary>
    ''' ライセンスキーをチェックする
    ''' </summary>
    ''' <param name="strKey1">ライセンスキー入力１</param>
    ''' <param name="strKey2">ライセンスキー入力２</param>
    ''' <param name="strKey3">ライセンスキー入力３</param>
    ''' <param name="strKey4">ライセンスキー入力４</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function mlngLicenseKey(ByVal strKey1 As String, _
                                    ByVal strKey2 As String, _
                                    ByVal strKey3 As String, _
                                    ByVal strKey4 As String) As Long

        ' Turns four single characters into a number: each character is mapped to a digit by the
        ' table below, the digits are joined in order and the text is converted implicitly to
        ' Long. Example: "A", "E", "P", "H" map to 1, 2, 3, 4 and give 1234. The result stays -1
        ' only if something throws.
        mlngLicenseKey = -1

        Try
            Dim BefKey As String = String.Empty
            ' Only indexes 1 to 4 are filled; index 0 is never used.
            Dim NewKey(4) As String
            Dim strLicenseKey As String = String.Empty
            Dim i As Integer

            For i = 1 To 4
                Select Case i
                    Case 1
                        BefKey = strKey1
                    Case 2
                        BefKey = strKey2
                    Case 3
                        BefKey = strKey3
                    Case 4
                        BefKey = strKey4
                End Select
                ' Several characters share each digit. Any character not listed, such as O or the
                ' digit 0, becomes "11" and lengthens the number: "A", "O", "P", "H" give "1" &
                ' "11" & "3" & "4" = 11134.
                Select Case BefKey
                    Case "1", "A", "Z", "G"
                        NewKey(i) = "1"
                    Case "2", "E", "M", "K"
                        NewKey(i) = "2"
                    Case "3", "P", "W"
                        NewKey(i) = "3"
                    Case "H", "V", "Y", "9"
                        NewKey(i) = "4"
                    Case "5", "Q", "X"
                        NewKey(i) = "5"
                    Case "6", "R", "U"
                        NewKey(i) = "6"
                    Case "7", "C", "F"
                        NewKey(i) = "7"
                    Case "8", "S", "T"
                        NewKey(i) = "8"
                    Case "B", "J"
                        NewKey(i) = "9"
                    Case "4", "D", "N"
                        NewKey(i) = "0"
                    Case Else
                        NewKey(i) = "11"
                End Select
                If strLicenseKey = String.Empty Then
                    strLicenseKey = NewKey(i)
                Else
                    strLicenseKey = strLicenseKey & NewKey(i)
                End If
            Next

            ' Four mapped characters always form a digit string of four to eight digits, which
            ' fits in a Long.
            mlngLicenseKey = strLicenseKey

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mlngLicenseKey", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Function
    ''' <summary>
    ''' Accepts only the VPN keys listed in the Select Case below and re-encodes them with the same
    ''' character table as mlngLicenseKey, returning the encoded text; any other key returns "NG".
    ''' The return type is String, so the -1 start value becomes "-1", which is what a caller
    ''' receives if an exception occurs.
    ''' </summary>
    Public Function mlngVpnLicenseKey(ByVal strVPNKey As String) As String

        Dim strVpnLicenseKey As String
        Dim ChangeBefKey As String
        Dim NewKey() As String

        mlngVpnLicenseKey = -1

        Try

            ' The whole key is compared as one string. The first list is rejected explicitly, the
            ' later Case lists have empty bodies so matching keys keep their text, and Case Else
            ' rejects everything else; a new accepted key must be added to one of the accepting
            ' lists.
            Select Case strVPNKey
                '会津 NG
                Case "G6D-1R-1TT-X4", "ZU4-ZU-G8A-6", "AR4-GU-1SX-J", "1UN-AU-GSA-KNN"
                    strVPNKey = "NG"
                '上阿 OK / 下阿 OK / 茨城 OK / 栃木 OK / 群馬 OK
                Case "EC-APV-MQX-ZYK", "ZRD-AU-ZTG-AJC", "GUN-AR-G8G-GJ8", _
                     "ARD-ZU-1SG-ABJ", "GUN-AR-G8G-KN1", "GUN-AU-GTT-XK", _
                     "A64-GR-ZSS-YJ", _
                     "16N-Z6-A8X-BR", _
                     "GRN-GU-1TS-Q9"
                '中央 OK
                Case "16N-Z6-A8T-YC", "A6N-GR-ZTT-QQ", "AUN-1U-ZTT-V8", "ZUN-GU-GTT-QG", "GUN-ZU-ZTS-9U", _
                     "ARN-AU-Z88-VX", "ZUN-1R-GSS-XW", "GUN-AU-GTX-M9G", "AUD-AR-GTV-MXN", "ZUN-AR-AT7-FW"
                ' 県南 OK
                Case "ZUN-AR-ZSX-Y8", "G64-ZU-ATV-M9T", "ZUN-AR-ATF-F", "1UD-ZU-A8X-UN", _
                     "GUN-AU-GTT-XN", "AUD-1U-ZTQ-5Z", "GUN-AU-GTG-U", "A64-GR-ZSQ-B"
                '長野 OK / 岐阜 OK
                Case "G6D-1R-1TK-K3", "1RN-AU-A8F-GNN", _
                     "ZU4-A6-ZFR-J9", "G6N-ZR-AF6-GKP", "A6N-AU-GTZ-MVW"
                '滋賀 OK
                Case "GUN-AU-GJX-ZNT", "ARD-ZU-AJQ-Z4B", "1UN-ZU-AB5-A4F", "AUD-1R-AJX-A1N", "GUD-ZU-ZBX-GAG"
                ' 和歌山 OK
                Case "KF-AP9-K9N-M9N", "EC-GWY-EXV-Z1Y", "KF-1WY-M94-86"
                '高知 OK / 香川 OK
                Case "GUN-AU-GJK-MNG", _
                     "EC-GWY-E9D-M3U", "AUD-1R-AJW-A4Z"

                Case Else
                    strVPNKey = "NG"
            End Select

            Dim i As Long
            Dim intLen As Integer
            ' i is the last character index, so NewKey gets exactly one slot per character of the
            ' key.
            i = strVPNKey.Length - 1
            ChangeBefKey = String.Empty
            NewKey = New String(i) {}
            strVpnLicenseKey = String.Empty

            If strVPNKey <> "NG" Then
                For intLen = 0 To i
                    '切り分け
                    ChangeBefKey = strVPNKey.Substring(intLen, 1)
                    '置換
                    Select Case ChangeBefKey
                        Case "1", "A", "Z", "G"
                            NewKey(intLen) = "1"
                        Case "2", "E", "M", "K"
                            NewKey(intLen) = "2"
                        Case "3", "P", "W"
                            NewKey(intLen) = "3"
                        Case "H", "V", "Y", "9"
                            NewKey(intLen) = "4"
                        Case "5", "Q", "X"
                            NewKey(intLen) = "5"
                        Case "6", "R", "U"
                            NewKey(intLen) = "6"
                        Case "7", "C", "F"
                            NewKey(intLen) = "7"
                        Case "8", "S", "T"
                            NewKey(intLen) = "8"
                        Case "B", "J"
                            NewKey(intLen) = "9"
                        Case "4", "D", "N"
                            NewKey(intLen) = "0"
                        ' Hyphens become dots, so the group structure stays visible in the output:
                        ' the characters "A-E" would give "1.2", while an unlisted character
                        ' becomes "11".
                        Case "-"
                            NewKey(intLen) = "."
                        Case Else
                            NewKey(intLen) = "11"
                    End Select
                    If strVpnLicenseKey = String.Empty Then
                        strVpnLicenseKey = NewKey(intLen)
                    Else
                        strVpnLicenseKey = strVpnLicenseKey & NewKey(intLen)
                    End If
                Next
                mlngVpnLicenseKey = strVpnLicenseKey
            Else
                mlngVpnLicenseKey = strVPNKey
            End If

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mlngVpnLicenseKey", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Function
    ''' <summary>
    ''' 勘業停止処分理由書 - 要件技術者名簿用データ作成
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub mCalcEngineerCount(ByRef objCon As OleDbConnection)

        ' Rebuilds the company's rows in T_WorkTypeEngineerCnt: it counts engineers and lecture
        ' attendees per work type through mCalcKeisin3Engineer, deletes the old rows for
        ' gCompanyInfo.lngCompanyCD and inserts one row for each work-type code 1 to 30. The
        ' caller must pass an open connection.
        Dim strSQL As String = String.Empty

        Try
            Dim lngCount As Long

            ' lngEngineer(level, workType): levels 1 to 3 count the qualification scores 5, 2 and
            ' 1, and level 4 counts score 3 or the code "064"; work-type column 30 collects
            ' totals, and index 0 of both dimensions is unused.
            Dim lngEngineer(4, 30) As Long
            Dim lngLesson(30) As Long

            ' mCalcKeisin3Engineer catches its own errors, so if counting stops part-way the
            ' delete and the inserts below still run with whatever counts had been reached.
            mCalcKeisin3Engineer(lngEngineer, lngLesson, objCon)

            ' Deleting before inserting leaves exactly 30 rows for the company however often this
            ' runs.
            strSQL = "DELETE FROM T_WorkTypeEngineerCnt WHERE CompanyCD = " & gCompanyInfo.lngCompanyCD
            Call gstrDoSQL(strSQL, objCon)

            For lngCount = 1 To 30
                strSQL = "INSERT INTO T_WorkTypeEngineerCnt( " & _
                         "CompanyCD, " & _
                         "WorkTypeCD, " & _
                         "Keisin3_Engineer1, " & _
                         "Keisin3_Engineer2,  " & _
                         "Keisin3_Engineer3,  " & _
                         "Keisin3_KeyEngineer,  " & _
                         "Keisin3_Lesson) " & _
                         "VALUES (" & _
                         gCompanyInfo.lngCompanyCD & "," & _
                         lngCount & "," & _
                         lngEngineer(1, lngCount) & "," & _
                         lngEngineer(2, lngCount) & "," & _
                         lngEngineer(3, lngCount) & "," & _
                         lngEngineer(4, lngCount) & "," & _
                         lngLesson(lngCount) & ");"

                Call gstrDoSQL(strSQL, objCon)

            Next lngCount

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mCalcEngineerCount", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 勘業停止処分理由書 - 要件技術者名簿用データ取得
    ''' </summary>
    Private Sub mCalcKeisin3Engineer(ByRef lngEngineer(,) As Long, ByRef lngLesson() As Long, ByRef objCon As OleDbConnection)

        ' Counts staff per work type and qualification level. Two passes (lngLoop3 = 1 and 2) read
        ' the first and second sets of the KeisinCalcWorkType, KeisinCalcQualistr and
        ' AttendLecture columns, and for each work type 1 to 29 plus the special value 99 the
        ' company's engineers with Prt set are selected and each one is classified.
        Try

            Dim lngLoop As Long, lngPreCount As Long, lngKankoudkQualiLevel As Long, lngKeishin3QualiLevel As Long, lngLoop3 As Long
            Dim adoCmd As New OleDbDataAdapter
            Dim strSQL As String = String.Empty
            Dim adoDs As New DataSet
            Dim adoDt As DataTable
            Dim adoDv As DataView

            For lngLoop3 = 1 To 2
                ' The loop runs to 99 only so that 99 is reached; the Select Case skips the values
                ' 30 to 98.
                For lngLoop = 1 To 99

                    Select Case True
                        Case lngLoop >= 1 AndAlso lngLoop <= 29
                        Case lngLoop = 99
                        Case Else
                            Continue For
                    End Select

                    ' Work type 29 is queried as the stored value 30 through IIf, but its counts
                    ' are kept in column 29; 99 is queried as itself and spread over columns 5, 29
                    ' and 30 below.
                    strSQL = "SELECT * FROM T_StaffMst " & _
                             "WHERE BelongCompanyCD = " & gCompanyInfo.lngCompanyCD & " " & _
                             "And EngineerFlg <> 0 " & _
                             "And KeisinCalcWorkType" & lngLoop3 & "=" & IIf(lngLoop = 29, 30, lngLoop) & " " & _
                             "And Prt <> 0"

                    adoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)
                    ' The same DataSet is cleared and refilled for every query, so Tables(0) holds
                    ' only the current work type's rows.
                    adoDs.Clear()
                    adoCmd.Fill(adoDs)
                    adoDt = adoDs.Tables(0)
                    adoDv = adoDt.DefaultView

                    If adoDv.Count > 0 Then

                        For Each adoDr As DataRowView In adoDv

                            ' Qualification code "064" is counted at level 4 without any score
                            ' lookup: in column 30 for 99, otherwise in the work type's own
                            ' column.
                            If mclsCP.gvarNullToEmpty(adoDr("KeisinCalcQualistr" & lngLoop3)) = "064" Then
                                '特別教習非該当
                                If lngLoop = 99 Then
                                    lngEngineer(4, 30) += 1
                                Else
                                    lngEngineer(4, lngLoop) += 1
                                End If
                            Else
                                'レベル値取得
                                If lngLoop = 99 Then
                                    '一番下のレベルの数値に加算
                                    lngKankoudkQualiLevel = clsPrintDocment.Nz(DLookup("KeishinScore5", "T_QualiKbn", "QualiKbnCD='" & Replace(CStr(mclsCP.gvarNullToEmpty(adoDr("KeisinCalcQualistr" & lngLoop3))), "'", "''") & "'"), 0)
                                    ' For 99 the KeishinScore5 value decides the level when it is
                                    ' 5, 2 or 1, and only otherwise is KeishinScore29 used. Either
                                    ' way one match adds 1 to columns 5, 29 and 30, and any other
                                    ' score adds nothing. Single quotes in the code are doubled to
                                    ' keep the SQL literal valid.
                                    lngKeishin3QualiLevel = clsPrintDocment.Nz(DLookup("KeishinScore29", "T_QualiKbn", "QualiKbnCD='" & Replace(CStr(mclsCP.gvarNullToEmpty(adoDr("KeisinCalcQualistr" & lngLoop3))), "'", "''") & "'"), 0)
                                    Select Case lngKankoudkQualiLevel
                                        Case 5
                                            lngEngineer(1, 5) += 1
                                            lngEngineer(1, 29) += 1
                                            lngEngineer(1, 30) += 1
                                        Case 2
                                            lngEngineer(2, 5) += 1
                                            lngEngineer(2, 29) += 1
                                            lngEngineer(2, 30) += 1
                                        Case 1
                                            lngEngineer(3, 5) += 1
                                            lngEngineer(3, 29) += 1
                                            lngEngineer(3, 30) += 1
                                        Case Else
                                            Select Case lngKeishin3QualiLevel
                                                Case 5
                                                    lngEngineer(1, 5) += 1
                                                    lngEngineer(1, 29) += 1
                                                    lngEngineer(1, 30) += 1
                                                Case 2
                                                    lngEngineer(2, 5) += 1
                                                    lngEngineer(2, 29) += 1
                                                    lngEngineer(2, 30) += 1
                                                Case 1
                                                    lngEngineer(3, 5) += 1
                                                    lngEngineer(3, 29) += 1
                                                    lngEngineer(3, 30) += 1
                                            End Select
                                    End Select
                                ElseIf lngLoop = 5 Then
                                    ' Work type 5 also feeds the total column 30, and scores 5, 2,
                                    ' 1 and 3 map to levels 1, 2, 3 and 4. Example: a score of 2
                                    ' adds 1 to lngEngineer(2, 5) and 1 to lngEngineer(2, 30).
                                    lngPreCount = clsPrintDocment.Nz(DLookup("KeishinScore" & lngLoop, "T_QualiKbn", "QualiKbnCD='" & Replace(CStr(mclsCP.gvarNullToEmpty(adoDr("KeisinCalcQualistr" & lngLoop3))), "'", "''") & "'"), 0)
                                    Select Case lngPreCount
                                        Case 5
                                            lngEngineer(1, lngLoop) += 1
                                            lngEngineer(1, 30) += 1
                                        Case 2
                                            lngEngineer(2, lngLoop) += 1
                                            lngEngineer(2, 30) += 1
                                        Case 1
                                            lngEngineer(3, lngLoop) += 1
                                            lngEngineer(3, 30) += 1
                                        Case 3
                                            lngEngineer(4, lngLoop) += 1
                                            lngEngineer(4, 30) += 1
                                    End Select
                                Else
                                    ' Other work types are counted only in their own column; a
                                    ' score other than 5, 2, 1 or 3 is not counted at any level.
                                    lngPreCount = clsPrintDocment.Nz(DLookup("KeishinScore" & lngLoop, "T_QualiKbn", "QualiKbnCD='" & Replace(CStr(mclsCP.gvarNullToEmpty(adoDr("KeisinCalcQualistr" & lngLoop3))), "'", "''") & "'"), 0)
                                    Select Case lngPreCount
                                        Case 5
                                            lngEngineer(1, lngLoop) += 1
                                        Case 2
                                            lngEngineer(2, lngLoop) += 1
                                        Case 1
                                            lngEngineer(3, lngLoop) += 1
                                        Case 3
                                            lngEngineer(4, lngLoop) += 1
                                    End Select
                                End If
                            End If

                            'レッスンのカウント
                            If mclsCP.gvarNullToZero(adoDr("AttendLecture" & lngLoop3)) = "1" Then
                                If lngLoop = 99 Then
                                    If mclsCP.gvarNullToZero(adoDr("AttendLecture" & lngLoop3)) = "1" Then
                                        lngLesson(5) += 1
                                        lngLesson(29) += 1
                                        lngLesson(30) += 1
                                    End If
                                Else
                                    If lngLoop = 5 Then
                                        If mclsCP.gvarNullToZero(adoDr("AttendLecture" & lngLoop3)) = "1" Then
                                            lngLesson(5) += 1
                                            lngLesson(30) += 1
                                        End If
                                    Else
                                        lngLesson(lngLoop) += 1
                                    End If
                                End If
                            End If
                        Next adoDr

                    End If

                Next lngLoop
            Next lngLoop3

            adoCmd.Dispose()

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mCalcKeisin3Engineer", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Sub
    '
    Public Sub mCalcKankoudaka(ByRef objCon As OleDbConnection)

        ' Recomputes the three-year amounts stored on the company's T_WorkTypeKankoudkMain row and
        ' on each linked T_WorkTypeKankoudkSub row, using the open connection passed by the
        ' caller. Each series of six yearly amounts (index 0 for the current period up to 5 for
        ' five periods back) goes with the fiscal-period lengths to Get_KankoudkResultSave, and
        ' elements 1 to 3 of its decSales result are kept.
        Dim udtKK As StructKankoudkResultSave


        Try
            udtKK = New StructKankoudkResultSave

            Dim strSQL As String = String.Empty
            Dim adoCmd As New OleDbDataAdapter
            Dim adoDs As New DataSet
            Dim adoDt As DataTable
            Dim adoDv As DataView

            ' decTotal is the shared input buffer: all six slots are overwritten before each
            ' Get_KankoudkResultSave call, so no value carries over from one series to the next.
            Dim decTotal(5) As Decimal
            Dim decZenki(3) As Decimal              'その他の兼業分
            Dim decUKZenki(3) As Decimal            'その他の兼業うち請負分
            Dim decKankoudkZenki(3) As Decimal      '兼業分(子データ)
            Dim decKankoudkUKZenki(3) As Decimal    '兼業うち請負分(子データ)
            Dim decZZenki(3) As Decimal             '経審対象工事分
            Dim decUKZZenki(3) As Decimal           '経審対象工事うち請負分

            '③直前の各事業年度の工事施工金額
            Dim lngSub_ID() As Long = New Long(0) {}
            ' The per-sub-row results go into these parallel arrays, indexed from 1 by SubCnt;
            ' slot 0 only holds a placeholder and is never written back.
            Dim decKeishin_Last1Year() As Decimal = New Decimal(0) {}
            Dim decKeishin_Last2Year() As Decimal = New Decimal(0) {}
            Dim decKeishin_Last3Year() As Decimal = New Decimal(0) {}
            Dim decKeishin_Motouke1Year() As Decimal = New Decimal(0) {}
            Dim decKeishin_Motouke2Year() As Decimal = New Decimal(0) {}
            Dim decKeishin_Motouke3Year() As Decimal = New Decimal(0) {}
            lngSub_ID(0) = 0
            decKeishin_Last1Year(0) = 0
            decKeishin_Last2Year(0) = 0
            decKeishin_Last3Year(0) = 0
            decKeishin_Motouke1Year(0) = 0
            decKeishin_Motouke2Year(0) = 0
            decKeishin_Motouke3Year(0) = 0

            Dim SubCnt As Long = 0
            Dim lngLoop As Long

            ' Filled once from the main row and used for every series and every sub row, so all
            ' amounts are split over the same period lengths.
            Dim lngFiscalTerm(5) As Long

            strSQL = "SELECT * FROM T_WorkTypeKankoudkMain " & _
                     "WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD
            adoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)
            adoDs.Clear()
            adoCmd.Fill(adoDs)
            adoDt = adoDs.Tables(0)
            adoDv = adoDt.DefaultView
            Dim blnRoundDoun As Boolean

            If adoDv.Count > 0 Then

                ' The rounding flag from chkIndustryRounding is passed to every
                ' Get_KankoudkResultSave call, the sub-row calls included.
                blnRoundDoun = mclsCP.gvarNullToZero(adoDv(0).Item("chkIndustryRounding"))

                Call mclsPrt.GetFiscalTerm(lngFiscalTerm, adoDv)

                '兼業分
                'その他の兼業：当期売上高
                decTotal(0) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherWork2"))
                'その他の兼業：1年前売上高
                decTotal(1) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherZenki"))
                'その他の兼業：2年前売上高
                decTotal(2) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherZZenki"))
                'その他の兼業：3年前売上高
                decTotal(3) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherZZZenki"))
                'その他の兼業：4年前売上高
                decTotal(4) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherZZZZenki"))
                'その他の兼業：5年前売上高
                decTotal(5) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherZZZZZenki"))
                ' initResultSave is followed at once by a full reassignment from
                ' Get_KankoudkResultSave, so udtKK holds only the current series' result.
                udtKK.initResultSave()
                udtKK = mclsCP.Get_KankoudkResultSave(lngFiscalTerm, decTotal, blnRoundDoun)
                '③その他の兼業の当期事業年度分計
                For lngLoop = 1 To 3
                    decZenki(lngLoop) = udtKK.decSales(lngLoop)
                Next

                'その他の兼業：当期請負金額
                decTotal(0) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherMotouke0"))
                'その他の兼業：1年前請負金額
                decTotal(1) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherMotouke1"))
                'その他の兼業：2年前請負金額
                decTotal(2) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherMotouke2"))
                'その他の兼業：3年前請負金額
                decTotal(3) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherMotouke3"))
                'その他の兼業：4年前請負金額
                decTotal(4) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherMotouke4"))
                'その他の兼業：5年前請負金額
                decTotal(5) = mclsCP.gvarNullToZero(adoDv(0).Item("OtherMotouke5"))
                udtKK.initResultSave()
                udtKK = mclsCP.Get_KankoudkResultSave(lngFiscalTerm, decTotal, blnRoundDoun)
                '②その他の兼業のうち発注者から直接受けた分の当期事業年度分計
                For lngLoop = 1 To 3
                    decUKZenki(lngLoop) = udtKK.decSales(lngLoop)
                Next


                '経審対象工事：当期売上高
                decTotal(0) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochi0"))
                '経審対象工事：1年前売上高
                decTotal(1) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochi1"))
                '経審対象工事：2年前売上高
                decTotal(2) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochi2"))
                '経審対象工事：3年前売上高
                decTotal(3) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochi3"))
                '経審対象工事：4年前売上高
                decTotal(4) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochi4"))
                '経審対象工事：5年前売上高
                decTotal(5) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochi5"))
                udtKK.initResultSave()
                udtKK = mclsCP.Get_KankoudkResultSave(lngFiscalTerm, decTotal, blnRoundDoun)
                '①経審対象工事の当期事業年度計
                For lngLoop = 1 To 3
                    decZZenki(lngLoop) = udtKK.decSales(lngLoop)
                Next

                '経審対象工事：当期請負金額
                decTotal(0) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochiMotouke0"))
                '経審対象工事：1年前請負金額
                decTotal(1) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochiMotouke1"))
                '経審対象工事：2年前請負金額
                decTotal(2) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochiMotouke2"))
                '経審対象工事：3年前請負金額
                decTotal(3) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochiMotouke3"))
                '経審対象工事：4年前請負金額
                decTotal(4) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochiMotouke4"))
                '経審対象工事：5年前請負金額
                decTotal(5) = mclsCP.gvarNullToZero(adoDv(0).Item("KeikaSochiMotouke5"))
                udtKK.initResultSave()
                udtKK = mclsCP.Get_KankoudkResultSave(lngFiscalTerm, decTotal, blnRoundDoun)
                '②経審対象工事のうち発注者から直接受けた分の当期事業年度分計
                For lngLoop = 1 To 3
                    decUKZZenki(lngLoop) = udtKK.decSales(lngLoop)
                Next

                '------------------------------------------------------------
                '③直前の各事業年度の工事施工金額
                '------------------------------------------------------------
                '① 【経審及び注文者別に作成の場合】経営事項審査の申請の直前の各事業年度の工事種類 　　　　別施工金額（財務諸表の注文者別に作成のされてある工事に限る。）

                '------------------------------------------------------------
                '②	工事種類別年間平均 完成工事高内訳のうち発注者から請け負った 工事の完成工事高及びその計算
                '------------------------------------------------------------

                '子データ読み込み
                strSQL = "Select * From T_WorkTypeKankoudkSub " & _
                         "Where AttachCD =" & adoDv(0).Item("ID")

                ' The sub rows are those whose AttachCD equals the main row's ID. After this
                ' refill adoDv refers to the sub rows, so no main-row column can be read from it
                ' past this point.
                adoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)
                adoDs.Clear()
                adoCmd.Fill(adoDs)
                adoDt = adoDs.Tables(0)
                adoDv = adoDt.DefaultView

                If adoDv.Count > 0 Then
                    For Each adoDr As DataRowView In adoDv
                        ' SubCnt is raised before it is used, so the first sub row goes to index
                        ' 1.
                        SubCnt = SubCnt + 1

                        '兼業分
                        'その他の兼業
                        'その他の兼業0：当期事業年度
                        decTotal(0) = mclsCP.gvarNullToZero(adoDr.Item("Kankoudk2"))
                        'その他の兼業1：1年前事業年度
                        decTotal(1) = mclsCP.gvarNullToZero(adoDr.Item("Zenki"))
                        'その他の兼業2：2年前事業年度
                        decTotal(2) = mclsCP.gvarNullToZero(adoDr.Item("ZZenki"))
                        'その他の兼業3：3年前事業年度
                        decTotal(3) = mclsCP.gvarNullToZero(adoDr.Item("ZZZenki"))
                        'その他の兼業4：4年前事業年度
                        decTotal(4) = mclsCP.gvarNullToZero(adoDr.Item("ZZZZenki"))
                        'その他の兼業5：5年前事業年度
                        decTotal(5) = mclsCP.gvarNullToZero(adoDr.Item("ZZZZZenki"))

                        udtKK.initResultSave()
                        udtKK = mclsCP.Get_KankoudkResultSave(lngFiscalTerm, decTotal, blnRoundDoun)
                        '③その他の兼業のうち、当期事業年度、1年前事業年度、2年前事業年度の分
                        For lngLoop = 1 To 3
                            decKankoudkZenki(lngLoop) = udtKK.decSales(lngLoop)
                        Next

                        'その他の兼業うち発注者から直接受けた分
                        'その他の兼業：当期請負金額
                        decTotal(0) = mclsCP.gvarNullToZero(adoDr.Item("Motouke0"))
                        'その他の兼業：1年前請負金額
                        decTotal(1) = mclsCP.gvarNullToZero(adoDr.Item("Motouke1"))
                        'その他の兼業：2年前請負金額
                        decTotal(2) = mclsCP.gvarNullToZero(adoDr.Item("Motouke2"))
                        'その他の兼業：3年前請負金額
                        decTotal(3) = mclsCP.gvarNullToZero(adoDr.Item("Motouke3"))
                        'その他の兼業：4年前請負金額
                        decTotal(4) = mclsCP.gvarNullToZero(adoDr.Item("Motouke4"))
                        'その他の兼業：5年前請負金額
                        decTotal(5) = mclsCP.gvarNullToZero(adoDr.Item("Motouke5"))

                        udtKK.initResultSave()
                        udtKK = mclsCP.Get_KankoudkResultSave(lngFiscalTerm, decTotal, blnRoundDoun)
                        '②その他の兼業のうち、発注者から直接受けた分
                        For lngLoop = 1 To 3
                            decKankoudkUKZenki(lngLoop) = udtKK.decSales(lngLoop)
                        Next

                        ' ReDim Preserve grows each parallel array by one slot per row and keeps
                        ' earlier results; all seven arrays must stay the same length for the
                        ' update loop below.
                        ReDim Preserve lngSub_ID(SubCnt)
                        ReDim Preserve decKeishin_Last1Year(SubCnt)
                        ReDim Preserve decKeishin_Last2Year(SubCnt)
                        ReDim Preserve decKeishin_Last3Year(SubCnt)
                        ReDim Preserve decKeishin_Motouke1Year(SubCnt)
                        ReDim Preserve decKeishin_Motouke2Year(SubCnt)
                        ReDim Preserve decKeishin_Motouke3Year(SubCnt)

                        lngSub_ID(SubCnt) = adoDr.Item("ID")
                        decKeishin_Last1Year(SubCnt) = decKankoudkZenki(1)
                        decKeishin_Last2Year(SubCnt) = decKankoudkZenki(2)
                        decKeishin_Last3Year(SubCnt) = decKankoudkZenki(3)
                        decKeishin_Motouke1Year(SubCnt) = decKankoudkUKZenki(1)
                        decKeishin_Motouke2Year(SubCnt) = decKankoudkUKZenki(2)
                        decKeishin_Motouke3Year(SubCnt) = decKankoudkUKZenki(3)

                    Next adoDr
                End If
            End If

            '集計データ書込み サブデータ分の兼業請負計を書込み
            '兼業分1年
            strSQL = "UPDATE T_WorkTypeKankoudkMain SET " & _
            " KeishinOtherWorkLast1Year = " & decZenki(1) & "," & _
            "KeishinOtherWorkLast2Year = " & decZenki(2) & "," & _
            "KeishinOtherWorkLast3Year = " & decZenki(3) & "," & _
            "KeishinOtherWorkMotouke1Year = " & decUKZenki(1) & "," & _
            "KeishinOtherWorkMotouke2Year = " & decUKZenki(2) & "," & _
            "KeishinOtherWorkMotouke3Year = " & decUKZenki(3) & _
            " WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD & ";"
            ' These updates also run when no main row was found; the arrays then hold zeros and
            ' the WHERE clause matches no row.
            Call gstrDoSQL(strSQL, objCon)

            strSQL = "UPDATE T_WorkTypeKankoudkMain SET " & _
            " KeishinKeikaSochiWorkLast1Year = " & decZZenki(1) & "," & _
            "KeishinKeikaSochiWorkLast2Year = " & decZZenki(2) & "," & _
            "KeishinKeikaSochiWorkLast3Year = " & decZZenki(3) & "," & _
            "KeishinKeikaSochiWorkMotouke1Year = " & decUKZZenki(1) & "," & _
            "KeishinKeikaSochiWorkMotouke2Year = " & decUKZZenki(2) & "," & _
            "KeishinKeikaSochiWorkMotouke3Year = " & decUKZZenki(3) & _
            " WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD & ";"
            Call gstrDoSQL(strSQL, objCon)


            ' Each sub row is updated by its own ID, using the amounts collected for it in the
            ' loop above.
            If SubCnt <> 0 Then
                For lngLoop2 As Integer = 1 To SubCnt
                    strSQL = "UPDATE T_WorkTypeKankoudkSub SET " & _
                    " KeishinLast1Year = " & decKeishin_Last1Year(lngLoop2) & "," & _
                    "KeishinLast2Year = " & decKeishin_Last2Year(lngLoop2) & "," & _
                    "KeishinLast3Year = " & decKeishin_Last3Year(lngLoop2) & "," & _
                    "KeishinMotouke1Year = " & decKeishin_Motouke1Year(lngLoop2) & "," & _
                    "KeishinMotouke2Year = " & decKeishin_Motouke2Year(lngLoop2) & "," & _
                    "KeishinMotouke3Year = " & decKeishin_Motouke3Year(lngLoop2) & _
                    " WHERE ID =" & lngSub_ID(lngLoop2) & ";"
                    Call gstrDoSQL(strSQL, objCon)
                Next lngLoop2
            End If

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mCalcKankoudaka", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Sub


    ''' <summary>
    ''' Reads the six From/To date pairs and the month-end flags of one T_WorkTypeKankoudkMain row
    ''' and stores each period's length in months in lngFiscalTerm(0 to 5). The caller passes an
    ''' array with at least six elements and an open connection; if the row is missing the array is
    ''' left as it was.
    ''' </summary>
    Private Sub mGetFiscalTerm(ByVal lngMainID As Long, ByRef lngFiscalTerm() As Long, ByRef objCon As OleDbConnection)
        Try
            Dim lngCnt As Long
            Dim strSQL As String = String.Empty
            Dim adoCmd As New OleDbDataAdapter
            Dim adoDs As New DataSet
            Dim adoDt As DataTable
            Dim adoDv As DataView
            ' varFromTo(period, 1) holds the start date and varFromTo(period, 2) the end date;
            ' index 0 of the second dimension is unused.
            Dim varFromTo(5, 2) As Object
            Dim blnOmitEOM(5) As Boolean

            strSQL = "SELECT * FROM T_WorkTypeKankoudkMain WHERE ID =" & lngMainID
            adoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)
            adoDs.Clear()
            adoCmd.Fill(adoDs)
            adoDt = adoDs.Tables(0)
            adoDv = adoDt.DefaultView

            If adoDv.Count > 0 Then
                varFromTo(0, 1) = mclsCP.gvarNullToZero(adoDv(0).Item("KKFrom"))
                varFromTo(0, 2) = mclsCP.gvarNullToZero(adoDv(0).Item("KKTo"))
                varFromTo(1, 1) = mclsCP.gvarNullToZero(adoDv(0).Item("Zenki1"))
                varFromTo(1, 2) = mclsCP.gvarNullToZero(adoDv(0).Item("Zenki2"))
                varFromTo(2, 1) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZenki1"))
                varFromTo(2, 2) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZenki2"))
                varFromTo(3, 1) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZenki1"))
                varFromTo(3, 2) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZenki2"))
                varFromTo(4, 1) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZZenki1"))
                varFromTo(4, 2) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZZenki2"))
                varFromTo(5, 1) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZZZenki1"))
                varFromTo(5, 2) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZZZenki2"))

                ' A flag set to True means the raw month difference is used without the extra
                ' month added below.
                blnOmitEOM(0) = mclsCP.gvarNullToZero(adoDv(0).Item("KonkiOmitEOMKessan"))
                blnOmitEOM(1) = mclsCP.gvarNullToZero(adoDv(0).Item("ZenkiOmitEOMKessan"))
                blnOmitEOM(2) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZenkiOmitEOMKessan"))
                blnOmitEOM(3) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZenkiOmitEOMKessan"))
                blnOmitEOM(4) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZZenkiOmitEOMKessan"))
                blnOmitEOM(5) = mclsCP.gvarNullToZero(adoDv(0).Item("ZZZZZenkiOmitEOMKessan"))

                For lngCnt = 0 To 5
                    If Not IsDBNull(varFromTo(lngCnt, 1)) And Not IsDBNull(varFromTo(lngCnt, 2)) Then
                        ' DateDiff with "m" counts calendar-month boundaries between the two
                        ' dates, and one month is added unless the month-end flag is set. Example:
                        ' a period from the first of April to the last of March the next year
                        ' gives 11 + 1 = 12.
                        lngFiscalTerm(lngCnt) = mclsCP.gvarNullToZero(DateDiff("m", varFromTo(lngCnt, 1), varFromTo(lngCnt, 2)))
                        '月末を除かない運用で10月1日〜10月31日 はOmitEOMが設定されている
                        '期首変わって10/1スタート 9/30決算というのたまにあり
                        If blnOmitEOM(lngCnt) = False Then lngFiscalTerm(lngCnt) += 1
                    Else
                        ' A period with a null start or end date gets a length of 0.
                        lngFiscalTerm(lngCnt) = 0
                    End If
                Next

            End If

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mGetFiscalTerm", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' Adds one period's share of an amount to decResult and appends the matching formula text to
    ''' strCalcString; both are ByRef accumulators that the caller must initialise and may pass
    ''' again for the next period.
    ''' </summary>
    Private Sub mCalcResult(ByRef decResult As Decimal, _
                            ByRef strCalcString As String, _
                            ByVal lngSameTermCount As Long, _
                            ByVal decSales As Decimal, _
                            ByVal lngFiscalTerm As Long)

        Dim decKekka As Decimal

        Try
            Dim blnPattern As Boolean = gConfigOption.blnKankodakaDivisionPattern
            '前期の年数整合
            If lngSameTermCount = lngFiscalTerm Then
                ' When the matched months equal the whole period, the full amount is taken without
                ' any division.
                decKekka = decSales
            Else
                'Decimalで割り算のときはそのまま掛け算
                '対象の決算期'該当　当期売上÷対象の決算期の期間×該当の期間

                '一括のときも対象期間比で計算
                If blnPattern Then
                    ' With the division setting on, the share is computed in exact Decimal
                    ' arithmetic. Example: 1,000,000 with 7 of 12 months matched gives
                    ' 583,333.333….
                    If lngFiscalTerm <> 0 Then
                        decKekka = lngSameTermCount * decSales / lngFiscalTerm
                    End If

                Else
                    'Doubleにキャスト、不足の小数部分は0.0001の精度まで
                    If lngFiscalTerm <> 0 Then
                        ' Otherwise the monthly amount is truncated, not rounded, to four decimals
                        ' through Double and then multiplied: 1,000,000 / 12 gives 83,333.3333,
                        ' times 7 gives 583,333.3331. A zero period length adds nothing in either
                        ' branch, because decKekka stays 0.
                        decKekka = Int(CDbl(decSales / lngFiscalTerm) * 10000) / 10000 * lngSameTermCount
                    End If
                End If

            End If

            ' The share is added to decResult rather than replacing it, so repeated calls sum
            ' several periods.
            decResult = decResult + decKekka

            Dim strData As String = ""

            ' The formula text is amount×months/period followed by "+", e.g. "1,000,000×7/12+";
            ' each call leaves a trailing "+" for the caller to handle.
            strData = decSales.ToString("#,##0") & "×" & lngSameTermCount & "/" & lngFiscalTerm
            strData += "+"
            strData = strData

            strCalcString = strCalcString & strData

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mCalcResult", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' 帳票共通部（フッダー）の行政庁用コンボボックスが未選択の時にデータを登録する
    ''' </summary>
    ''' <param name="objCon"></param>
    ''' <remarks></remarks>
    Public Sub mSaveProcessedApplyNumber(ByRef objCon As OleDbConnection)
        ' Builds the current company's license number text from T_CompanyInfo and T_PrefMst and
        ' stores it in LicenseNoStr. Example: a prefecture name 〇〇 with a non-zero
        ' LicenseGovernment, Hantoku 1, JpEra 30 and LicenseNo 123 gives "〇〇知事許可 (般-30) 第123号".
        Try
            Dim strSQL As String = String.Empty
            Dim strPrefNM As String = String.Empty
            Dim iadoCmd As New OleDbDataAdapter
            Dim iadoDs As New DataSet
            Dim iadoDt As DataTable
            Dim iadoDv As DataView

            '会社情報
            strSQL = "SELECT * FROM T_CompanyInfo " & _
                  "WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD
            iadoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)
            iadoDs.Clear()
            iadoCmd.Fill(iadoDs)
            iadoDt = iadoDs.Tables(0)
            iadoDv = iadoDt.DefaultView

            If iadoDv.Count > 0 Then
                '行政庁名
                strPrefNM = DLookup("PrefNM", "T_PrefMst", "PrefCD=" & mclsCP.gvarNullToZero(iadoDv(0).Item("LicenseGovernment")))
                ' A LicenseGovernment of 0 gets no 知事 suffix after the name.
                If Not mclsCP.gvarNullToZero(iadoDv(0).Item("LicenseGovernment")) = 0 Then
                    strPrefNM = strPrefNM & "知事"
                End If
                strPrefNM = strPrefNM & "許可 "

                '一般・特殊区分（1:一般、2:特殊、3:一般特殊）
                Select Case mclsCP.gvarNullToZero(iadoDv(0).Item("Hantoku"))
                    Case 1
                        strPrefNM = strPrefNM & "(般"
                    Case 2
                        strPrefNM = strPrefNM & "(特"
                    Case 3
                        strPrefNM = strPrefNM & "(般特"
                    ' Any Hantoku other than 1, 2 or 3 writes two blanks in place of the category,
                    ' so the text keeps its layout.
                    Case Else
                        strPrefNM = strPrefNM & "(  "
                End Select
                '知事免許年月
                strPrefNM = strPrefNM & "-" & mclsCP.gvarNullToZero(iadoDv(0).Item("JpEra")) & ") "
                '免許番号
                strPrefNM = strPrefNM & "第" & mclsCP.gvarNullToZero(iadoDv(0).Item("LicenseNo")) & "号"

            End If

            '登録する
            strSQL = "UPDATE T_CompanyInfo SET " & _
                     " LicenseNoStr = '" & Replace(strPrefNM, "'", "''") & "'" & _
                     " WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD & ";"
            ' If no company row was read, strPrefNM is empty and the WHERE clause matches no row;
            ' single quotes in the text are doubled for the SQL literal.
            Call gstrDoSQL(strSQL, objCon)
        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mSaveProcessedApplyNumber", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 許可年月の登録
    ''' </summary>
    ''' <remarks>情報データのメインタブの「許可年月」を入力</remarks>
    Public Sub mSaveJpEra()
        ' Fills T_CompanyInfo.JpEra for the current company when it is empty, using the earliest
        ' license date among the work types the company holds; it opens and closes its own
        ' connection from gstrCon.
        Dim objCon As OleDbConnection = Nothing
        Try
            Dim strSQL As String = String.Empty
            Dim strJpEra As String = String.Empty
            Dim dteDateWork As Date = Date.MaxValue
            Dim blnFlg As Boolean = False

            '接続
            objCon = New OleDbConnection
            objCon.ConnectionString = gstrCon
            objCon.Open()

            Dim adoCmd As New OleDbDataAdapter
            Dim adoDs As New DataSet
            Dim adoDt As DataTable
            Dim adoDv As DataView

            '会社情報読み込み
            strSQL = "SELECT * FROM T_CompanyInfo " & _
                     "WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD
            adoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)
            adoDs.Clear()
            adoCmd.Fill(adoDs)
            adoDt = adoDs.Tables(0)
            adoDv = adoDt.DefaultView

            If adoDv.Count > 0 Then
                If clsPrintDocment.Nz(adoDv.Item(0)("JpEra"), "") = String.Empty Then
                    '和暦が登録されていなければ登録
                    For i As Integer = 1 To 29
                        '取得済かつ年月の入っているデータを判定
                        If CDate(clsPrintDocment.Nz(adoDv.Item(0)("DateWorkType" & i), Date.MaxValue)) <> Date.MaxValue Then
                            ' A work type counts only when its DateWorkTypeN column holds a date
                            ' and the Nth character of LicenseWorkType is not 0; the string has
                            ' one character per work type, in the same layout as
                            ' gstrWorkTypeDefault.
                            If Mid(adoDv.Item(0)("LicenseWorkType"), i, 1) <> 0 Then
                                '取得済み
                                If dteDateWork > CDate(clsPrintDocment.Nz(adoDv.Item(0)("DateWorkType" & i), Date.MaxValue)) Then
                                    '代入されている日付より古い日付であれば
                                    If clsPrintDocment.Nz(adoDv.Item(0)("DateWorkType" & i), "") <> "" Then
                                        ' dteDateWork starts at Date.MaxValue, so the first
                                        ' qualifying date always replaces it and later dates
                                        ' replace it only when they are earlier.
                                        dteDateWork = adoDv.Item(0)("DateWorkType" & i)
                                        blnFlg = True
                                    End If
                                End If
                            End If
                        End If
                    Next
                    '最も古い許可年月の年を取り出して和暦にする
                    If blnFlg = True Then
                        ' The two-digit year is taken from the earliest date, one year less when
                        ' the month is January to March, so the value follows an April-to-March
                        ' year. Example: a February date in a year ending in 19 gives "18", while
                        ' a May date in the same year gives "19".
                        strJpEra = IIf(dteDateWork.Month < 4, dteDateWork.AddYears(-1).ToString("yy"), dteDateWork.ToString("yy"))
                    Else
                        strJpEra = String.Empty
                    End If

                    If strJpEra <> String.Empty Then
                        '取得した値があるなら登録
                        strSQL = "UPDATE T_CompanyInfo SET " & _
                                 " JpEra = '" & strJpEra & "'" & _
                                 " WHERE CompanyCD =" & gCompanyInfo.lngCompanyCD & ";"
                        ' An existing JpEra is never overwritten, and nothing is written when no
                        ' work type qualifies.
                        Call gstrDoSQL(strSQL, objCon)
                    End If

                End If

            End If

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - mSaveJpEra", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        Finally
            If Not IsNothing(objCon) Then objCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' 会社情報の更新(一覧に即時反映のため)
    ''' </summary>
    Public Sub gUpdategCompanyInfo()
        ' Re-reads the current company's T_CompanyInfo row and refreshes the matching fields of
        ' gCompanyInfo so that lists show changes at once. The connection is never opened here;
        ' DataAdapter.Fill opens it for the query and closes it again afterwards.
        Dim objCon As New OleDbConnection
        Dim adoCmd As New OleDbDataAdapter
        Dim strSQL As String = String.Empty
        Dim adoDs As New DataSet

        Try
            ' These Debug.Print calls and the matching ones after the refresh show the old and the
            ' new values in the debug output only.
            System.Diagnostics.Debug.Print(gCompanyInfo.strTRN)
            System.Diagnostics.Debug.Print(gCompanyInfo.lngCorporatePrivate)
            System.Diagnostics.Debug.Print(gCompanyInfo.strCorporateNM)
            System.Diagnostics.Debug.Print(gCompanyInfo.strShortNM_TRN)
            System.Diagnostics.Debug.Print(gCompanyInfo.lngFirstApplyGovernorCD)

            objCon.ConnectionString = gstrCon
            strSQL = "SELECT * FROM T_CompanyInfo " & _
                     "WHERE CompanyCD = ?"
            adoCmd.SelectCommand = New OleDbCommand(strSQL, objCon)

            ' OLE DB binds ? markers by position, so this parameter's name has no effect; only its
            ' value, the company code, matters.
            Dim SearchCriteria As New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            adoCmd.SelectCommand.Parameters.Add(SearchCriteria)

            adoDs.Clear()
            adoCmd.Fill(adoDs)
            Dim adoDt As DataTable = adoDs.Tables(0)
            Dim adoDv As DataView = adoDt.DefaultView

            If adoDv.Count > 0 Then
                '登録番号
                gCompanyInfo.strTRN = mclsCP.gvarNullToEmpty(adoDv.Item(0).Item("TRN"))

                '法人＝1, 個人＝2, 未定義＝0 または　個人当初設定区分
                If Not IsDBNull(adoDv.Item(0).Item("CorporatePrivate")) Then
                    gCompanyInfo.lngCorporatePrivate = adoDv.Item(0).Item("CorporatePrivate")
                    Select Case adoDv.Item(0).Item("CorporatePrivate")
                        ' For a corporation, the trade name and the short name with registration
                        ' number are built from the row together with the CorporateType and
                        ' ShortNM texts from T_CorporateType. For a private person both are set to
                        ' the TRN text, and any other value leaves both unchanged.
                        Case clsCommon.enmCorporatePrivate._Corporate
                            '商号
                            gCompanyInfo.strCorporateNM = mclsCP.CreateAppendCorporateNM _
                            (adoDt.Rows(0), _
                             mclsCP.Get_MstData("T_CorporateType", _
                             "CorporateCD", _
                             mclsCP.gvarNullToZero(adoDv.Item(0).Item("CorporateType")), _
                             "CorporateType", _
                             "", False))
                            '商号(登録番号) 一覧抽出時のみ使用する
                            gCompanyInfo.strShortNM_TRN = mclsCP.CreateAppendShortNM( _
                             adoDt.Rows(0), _
                             mclsCP.Get_MstData("T_CorporateType", _
                             "CorporateCD", _
                             mclsCP.gvarNullToZero(adoDv.Item(0).Item("CorporateType")), _
                            "ShortNM", "", False))
                        Case clsCommon.enmCorporatePrivate._Private
                            gCompanyInfo.strCorporateNM = mclsCP.gvarNullToEmpty(adoDv.Item(0).Item("TRN"))
                            gCompanyInfo.strShortNM_TRN = mclsCP.gvarNullToEmpty(adoDv.Item(0).Item("TRN"))
                    End Select
                End If

                '初回申請機関　行政庁
                If Not IsDBNull(adoDv.Item(0).Item("FirstApplyGovernorCD")) Then
                    gCompanyInfo.lngFirstApplyGovernorCD = adoDv.Item(0).Item("FirstApplyGovernorCD")
                End If
            End If

            System.Diagnostics.Debug.Print(gCompanyInfo.strTRN)
            System.Diagnostics.Debug.Print(gCompanyInfo.lngCorporatePrivate)
            System.Diagnostics.Debug.Print(gCompanyInfo.strCorporateNM)
            System.Diagnostics.Debug.Print(gCompanyInfo.strShortNM_TRN)
            System.Diagnostics.Debug.Print(gCompanyInfo.lngFirstApplyGovernorCD)
        Catch ex As Exception

            Call gErrMsg("mdlPublicDefinition - gUpdategCompanyInfo", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Resets the global option structures and reloads them, the form paths and the connection
    ''' string from subkeys of gRegKeyBase; it must run before anything that uses gstrCon.
    ''' Registry.GetValue returns the given default when the key exists but the value is missing,
    ''' and Nothing when the key itself is missing, which converts to False, 0 or Nothing in the
    ''' target field.
    ''' </summary>
    Public Sub gLoadReg()

        Try
            gPrtOption.initPrtOption()
            gPrtOptionWorkProfile.initPrtOptionWorkProfile()
            gPrtOptionLast3Year.initPrtOptionLast3Year()
            gPrtOptionWorkExpCert.initPrtOptionWorkExpCert()
            gPrtOptionShareholder.initPrtOptionShareholder()
            gPrtOptionOfficeList.initPrtOptionOfficeList()

            gConfigOption.initConfigOption()


            ' RegWrite writes PrtPreview, so its absence marks a first run, and RegWrite then
            ' stores the freshly initialised defaults. RegWrite has no handler of its own, so an
            ' exception there jumps to the Catch below and skips every read after this point.
            If IsNothing(Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "PrtPreview", Nothing)) Then
                RegWrite()
            End If
            If IsNothing(Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "ClicksUserEntry", Nothing)) Then
                gConfigOption.blnClicksUserEntry = False
            Else
                gConfigOption.blnClicksUserEntry = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "ClicksUserEntry", False)
            End If

            ' -- 帳票プリンタオプション --
            gPrtOption.blnPrtPreview = True
            ' blnPrtPreview above is forced to True whatever the registry holds; the remaining
            ' print options come from the PrtOpt subkey.
            gPrtOption.blnApplicant = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "Applicant", True)
            gPrtOption.blnPrefForm = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "PrefForm", False)
            gPrtOption.lngPrefCD = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "PrefCD", 0)
            gPrtOption.lngUserInfoID = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "UserInfoID", 0)
            gPrtOption.blnProxyApply = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "ProxyApply", False)
            gPrtOption.blnApplyAgent = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "ApplyAgent", False)
            gPrtOption.blnNMOnlyPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "NMOnlyPrt", False)
            gPrtOption.blnFormalityAgent = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "FormalityAgent", False)
            gPrtOption.blnMarginLocal = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT, "MarginLocal", False)

            ' 資格プロフィール
            gPrtOptionWorkProfile.intSort = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "Sort", 0)
            gPrtOptionWorkProfile.blnApplyPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "ApplyPrt", True)
            gPrtOptionWorkProfile.blnUkeoi1000 = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "Ukeoi1000", False)
            gPrtOptionWorkProfile.blnTotalWindowOpen = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "TotalWindowOpen", False)
            gPrtOptionWorkProfile.blnMikanseiNotPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "MikanseiNotPrt", False)
            gPrtOptionWorkProfile.blnMotoukeShitaukeSeq = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "MotoukeShitaukeSeq", False)
            gPrtOptionWorkProfile.blnYamanashi = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "Yamanashi", False)
            gPrtOptionWorkProfile.blnSonotaKoujiPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "SonotaKoujiPrt", False)
            gPrtOptionWorkProfile.blnUchiwakeNotPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "UchiwakeNotPrt", False)
            gPrtOptionWorkProfile.blnKankoudakaMark = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "KankoudakaMark", False)
            gPrtOptionWorkProfile.blnKessanTermPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "KessanTermPrt", False)
            ' Missing period dates default to Date.MinValue.
            gPrtOptionWorkProfile.dateKessanTermFrom = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "KessanTermFrom", Date.MinValue)
            gPrtOptionWorkProfile.dateKessanTermTo = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "KessanTermTo", Date.MinValue)
            gPrtOptionWorkProfile.blnZeroNotPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "ZeroNotPrt", False)
            gPrtOptionWorkProfile.blnShoukeiInSonota = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "ShoukeiInSonota", False)
            gPrtOptionWorkProfile.strToyama = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "Toyama", String.Empty)
            gPrtOptionWorkProfile.blnPageNoPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "PageNoPrt", False)
            gPrtOptionWorkProfile.blnUkeoiKakko = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "UkeoiKakko", False)
            gPrtOptionWorkProfile.blnShoukeiPrt = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "ShoukeiPrt", True)
            gPrtOptionWorkProfile.blnSingleTax = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "SingleTax", False)
            gPrtOptionWorkProfile.intTax = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "Tax", 0)
            gPrtOptionWorkProfile.intTaxMaru = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "TaxMaru", 0)
            gPrtOptionWorkProfile.blnBlankLine = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "BlankLine", False)
            gPrtOptionWorkProfile.blnTaxPrtFlg = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "TaxPrtFlg", False)
            gPrtOptionWorkProfile.blnYohakuFlg = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_WORK, "YohakuFlg", False)

            ' 最近３年
            gPrtOptionLast3Year.intDataArea = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "DataArea", False)
            ' The Integer fields in this group use False as their default, which converts to 0;
            ' DataArea is read a second time below with the same result.
            gPrtOptionLast3Year.blnOtherOpt1 = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "OtherOpt1", False)
            gPrtOptionLast3Year.blnOtherOpt2 = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "OtherOpt2", False)
            gPrtOptionLast3Year.blnOtherOpt3 = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "OtherOpt3", False)
            gPrtOptionLast3Year.intKingaku = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "Kingaku", False)
            gPrtOptionLast3Year.intTax = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "Tax", False)
            gPrtOptionLast3Year.intKessan = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "Kessan", False)
            gPrtOptionLast3Year.intSum = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "Sum", False)
            gPrtOptionLast3Year.intOtherZero = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "OtherZero", False)
            gPrtOptionLast3Year.intUnit = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "Unit", False)
            '
            gPrtOptionLast3Year.intDataArea = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_LAST3YEAR, "DataArea", False)

            ' -- 設定（Config） --
            gConfigOption.blnFirstBoot = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "FirstBoot", False)
            ' TaxRate has False as its default, which converts to 0.
            gConfigOption.intTaxRate = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "TaxRate", False)
            '最新の税改正日
            gConfigOption.dateTaxModDate = CDate("1997/4/1")
            ' The tax change date and the previous tax rate are set in code and not read from the
            ' registry, although RegWrite stores both.
            gConfigOption.intBefTaxRate = 3
            '勘業停止処分
            gConfigOption.blnKankodakaTotalPattern = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "KankodakaTotalPattern", False)
            ' The global pattern flags copy the values just read; mCalcResult reads the division
            ' setting from gConfigOption itself.
            gblnKankoudkTotalPattern = gConfigOption.blnKankodakaTotalPattern '優先で設定
            gConfigOption.blnKankodakaDivisionPattern = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "KankodakaDivisionPattern", False)
            gblnKankoudkDivisionPattern = gConfigOption.blnKankodakaDivisionPattern '優先で設定

            gConfigOption.blnAgentTitlePattern = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "AgentTitlePattern", True)
            gConfigOption.blnFlagPersonalAddress = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "FlagPersonalAddress", False)
            gConfigOption.blnFlagAddressTitle = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "FlagAddressTitle", False)
            gConfigOption.strCorpMainTitleAdd = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "CorpMainTitleAdd", String.Empty)
            gConfigOption.strCorpSubTitleAdd = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "CorpSubTitleAdd", String.Empty)
            gConfigOption.strIndiMainTitleAdd = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "IndiMainTitleAdd", String.Empty)
            gConfigOption.strIndiSubTitleAdd = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "IndiSubTitleAdd", String.Empty)
            gConfigOption.strPathFormFile = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathFormFile", String.Empty)
            ' An empty path keeps the built-in default under the startup folder and records it in
            ' gConfigOption; a stored path replaces the global default, so later users of
            ' gstrFromFilePath get the registry value.
            If gConfigOption.strPathFormFile = String.Empty Then
                gConfigOption.strPathFormFile = gstrFromFilePath
            Else
                gstrFromFilePath = gConfigOption.strPathFormFile
            End If
            gConfigOption.strPathFormFileUser = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathFormFileUser", String.Empty)
            If gConfigOption.strPathFormFileUser = String.Empty Then
                gConfigOption.strPathFormFileUser = gstrFormFileUserPath
            Else
                gstrFormFileUserPath = gConfigOption.strPathFormFileUser
            End If

            gConfigOption.strPathFormPrtExcel = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathFormPrtExcel", String.Empty)
            If gConfigOption.strPathFormPrtExcel = String.Empty Then
                gConfigOption.strPathFormPrtExcel = gstrPrtExcelPath
            Else
                gstrPrtExcelPath = gConfigOption.strPathFormPrtExcel
            End If

            gConfigOption.strPathZaimuData = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathZaimuData", String.Empty)
            If gConfigOption.strPathZaimuData = String.Empty Then
                ' The data folders fall back to subfolders of the startup path, but unlike the
                ' form paths they have no matching global variable to update.
                gConfigOption.strPathZaimuData = System.Windows.Forms.Application.StartupPath & "\Zaimu3\"
            End If
            gConfigOption.strPathKeishinData = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathKeishinData", String.Empty)
            If gConfigOption.strPathKeishinData = String.Empty Then
                gConfigOption.strPathKeishinData = System.Windows.Forms.Application.StartupPath & "\keisin3\"
            End If
            gConfigOption.strDBConServer = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "DBConServer", String.Empty)

            gConfigOption.strVerupID = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "UpdateSiteID", String.Empty)
            gConfigOption.strVerupPass = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "UpdateSitePW", String.Empty)
            ' The update site is read directly under gRegKeyBase, not from the Config subkey.
            gstrUpdateSite = Registry.GetValue(gRegKeyBase, "UpdateSite", UpdateSite)

            gConfigOption.blnTaxType = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "TaxType", True)
            gConfigOption.intTaxRate5 = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "TaxRate5", False)
            gConfigOption.intTaxRate8 = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "TaxRate8", False)

            ' -- 帳票プリンタオプション --
            gADPrtOption.blnPrtPreview = True '常に値=True
            gADPrtOption.blnFormalityAgent = Registry.GetValue(gRegKeyBase & REG_KEY_PRTOPT_ADDON, "FormalityAgent", False)


            ' With no stored DBConStr, the built-in template is used with its server-name token
            ' replaced by "."; otherwise the stored string is used and also kept in
            ' gConfigOption.strDBConStr.
            If CStr(Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "DBConStr", Nothing)) = "" Then
                gstrCon = DBCON_STR.Replace("サーバー名", ".")
            Else
                gstrCon = Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "DBConStr", String.Empty)
                gConfigOption.strDBConStr = gstrCon
            End If

        Catch ex As Exception
            Call gErrMsg("mdlPublicDefinition - gLoadReg", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Sub
    ''' <summary>
    ''' Writes the current in-memory option values to the registry. gLoadReg calls it on a first run
    ''' right after the structures are initialised, so the values stored are the init defaults.
    ''' </summary>
    Private Sub RegWrite()

        ' -- 帳票プリンタオプション --
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "PrtPreview", gPrtOption.blnPrtPreview)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "Applicant", gPrtOption.blnApplicant)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "PrefForm", gPrtOption.blnPrefForm)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "PrefCD", gPrtOption.lngPrefCD)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "UserInfoID", gPrtOption.lngUserInfoID)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "ProxyApply", gPrtOption.blnProxyApply)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "ApplyAgent", gPrtOption.blnApplyAgent)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "NMOnlyPrt", gPrtOption.blnNMOnlyPrt)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "FormalityAgent", gPrtOption.blnFormalityAgent)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT, "MarginLocal", gPrtOption.blnMarginLocal)

        ' -- 設定（Config） --
        If Registry.GetValue(gRegKeyBaseApplyNet & REG_KEY_CONFIG, "VPN", String.Empty) Is String.Empty Then

            ' The first-boot flag, data paths and DB settings are written only when the other
            ' product's Config key has no VPN value. The Is test compares references: it holds
            ' when that key exists without a VPN value, because GetValue then returns the very
            ' String.Empty passed as default, while a missing key gives Nothing and skips this
            ' block.
            Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "FirstBoot", gConfigOption.blnFirstBoot)

            Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "PathZaimuData", gConfigOption.strPathZaimuData)
            Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "PathKeishinData", gConfigOption.strPathKeishinData)
            Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "DBConStr", gConfigOption.strDBConStr)
            Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "DBConServer", gConfigOption.strDBConServer)
        End If

        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "TaxRate", gConfigOption.intTaxRate)
        '最新の税改正日
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "TaxModDate", gConfigOption.dateTaxModDate)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "BefTaxRate", gConfigOption.intBefTaxRate)
        '勘業停止処分
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "KankodakaTotalPattern", gConfigOption.blnKankodakaTotalPattern)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "KankodakaDivisionPattern", gConfigOption.blnKankodakaDivisionPattern)

        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "PathFormFile", gConfigOption.strPathFormFile)

        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "PathZaimu", gConfigOption.strPathZaimu)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "PathKeishin", gConfigOption.strPathKeishin)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "LoginPass", gConfigOption.blnLoginPass)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "VerupID", gConfigOption.strVerupID)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "VerupPass", gConfigOption.strVerupPass)
        Registry.SetValue(gRegKeyBase & REG_KEY_CONFIG, "CheckNewVer", gConfigOption.blnCheckNewVer)
        ' UpdateSite is stored directly under gRegKeyBase, the place where gLoadReg reads it.
        Registry.SetValue(gRegKeyBase, "UpdateSite", gstrUpdateSite)

        ' -- 帳票プリンタオプション --
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT_ADDON, "PrtPreview", gADPrtOption.blnPrtPreview)
        Registry.SetValue(gRegKeyBase & REG_KEY_PRTOPT_ADDON, "FormalityAgent", gADPrtOption.blnFormalityAgent)

    End Sub

End Module
