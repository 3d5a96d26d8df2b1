''' <summary>
''' Imports a Shift-JIS CSV file into one of the five tables named in its fields. Choosing a table
''' fills dgvDB from the catalog, and opening a CSV fills dgvCSV from its header line. Links between
''' the two come from manual picks, name matching or a saved XML file. cmdImport_Click builds one
''' DataRow per data line through get_CSVData and the typed check functions, which pass the current
''' row, field and column through shared fields, and it stops at the first rejected value. One
''' adapter Update inside a TransactionScope inserts the rows, and for the office and staff masters
''' AttachOfficeStaffCode then links generated codes to the CSV codes before the scope completes.
''' </summary>
Public Class frmCSVImport2
    Dim mclsCP As New clsCommonProc
    ''' <summary>
    ''' Its dbConnect is handed mobjCon at the start of each import, before the Fill, ExecuteScalar
    ''' and Update calls that run on that connection.
    ''' </summary>
    Dim mclsDB As New clsDatabase
    ''' <summary>
    ''' Shared by cmdImport_Click and the two GetMax functions, so the maximum codes are read on the
    ''' same connection and inside the same TransactionScope as the inserts. It is disposed in the
    ''' Finally of every import run.
    ''' </summary>
    Private mobjCon As New OleDb.OleDbConnection 'DBコネクション共通
    ''' <summary>
    ''' Company codes already met in the current CSV, kept and compared as strings. It is filled
    ''' only for TB_CompanyInfo and emptied in cmdImport_Click's Finally, so each run starts with no
    ''' codes.
    ''' </summary>
    Private mCompanyCds As New ArrayList              '配列先行定義
    ''' <summary>
    ''' The row being built for the current CSV line. get_CSVData and the check functions write its
    ''' fields, and cmdImport_Click adds it to the table only when every mapped field passed.
    ''' </summary>
    Private mInsertRow As DataRow
    ''' <summary>
    ''' Also read by get_CSVData's exception message, which shows mGridIndex + 1 as the item number.
    ''' </summary>
    Private mGridIndex As Integer                     'DBグリッドインデックス(FOR文用)
    ''' <summary>
    ''' Zero-based position in the filled DataTable, taken as dgvDB column 5 (the sys.columns
    ''' column_id) minus one, so column_id 4 addresses Columns(3). The check functions read this and
    ''' mCsvIndex instead of taking parameters.
    ''' </summary>
    Private mColumnId As Integer                      'DataTableカラムインデックス
    ''' <summary>
    ''' Fields of the current line after splitting on commas; mCsvIndex picks the one being
    ''' converted.
    ''' </summary>
    Private mCsvData() As String = Nothing            'CSV読込値格納用
    ''' <summary>
    ''' Zero-based field index: the 1-based CSV number in dgvDB column 2 minus one, so CSV number 3
    ''' reads mCsvData(2).
    ''' </summary>
    Private mCsvIndex As Integer                      'CSV読込値インデックス
    Private mErrIndex As Integer                      'エラーメッセージ用CSV行番号
    ''' <summary>
    ''' Set from the combo at the start of each import and compared against the ReadOnly names below
    ''' to choose table-specific rules.
    ''' </summary>
    Private mTableName As String                      'テーブル名格納用
    ''' <summary>
    ''' CSV header name of the field being checked, taken from dgvDB column 3 and used only in
    ''' messages.
    ''' </summary>
    Private mErrName As String                        'エラーメッセージ用CSV項目名
    ''' <summary>
    ''' Written by a check function just before it returns False; get_CSVData shows it in a message
    ''' box.
    ''' </summary>
    Private mErrMessage As String                     'エラーメッセージ
    ''' <summary>
    ''' Despite the name, it holds the next OfficeCD to hand out. GetMaxOfficeCD returns MAX + 1,
    ''' and checkIntColumnData assigns the value and then adds one for each office row.
    ''' </summary>
    Private mMaxOfficeCode As Long                    '【営業所】バルクコピー開始時最大事務所CD格納変数
    ''' <summary>
    ''' Same pattern for StaffCD: GetMaxStaffCD gives MAX + 1, and each imported staff row takes the
    ''' current value before it is raised by one.
    ''' </summary>
    Private mMaxStaffCode As Long                     '【職員】バルクコピー開始時最大職員CD格納変数

    ''' <summary>
    ''' These five names are the only tables Set_cmbTableData lets into the combo, and CreateInQuery
    ''' and checkMustItem have one branch for each of them.
    ''' </summary>
    Private ReadOnly CompanyInfoName As String = "TB_CompanyInfo"
    Private ReadOnly StaffMstName As String = "TB_StaffMst"
    Private ReadOnly OfficeMstName As String = "TB_OfficeMst"
    Private ReadOnly UserStaffName As String = "TB_UserStaff"
    Private ReadOnly UserInfoName As String = "TB_UserInfo"

    Private Sub frmCSVImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim DBds As New DataSet
        Try
            lblSintyoku.Text = ""

            'テーブル名コンボボックスセット
            Call Set_cmbTableData(DBds)
            ' ValueMember and DisplayMember are set before DataSource, so once the table is bound
            ' SelectedValue already yields TABLE_NAME (column 0) while the list shows the COMMENT
            ' text (column 1) with TB_ removed.
            cmbTable.ValueMember = DBds.Tables(0).Columns(0).ColumnName
            cmbTable.DisplayMember = DBds.Tables(0).Columns(1).ColumnName
            cmbTable.DataSource = DBds.Tables(0)

        Catch ex As Exception
            ' If Set_cmbTableData failed, it has already logged its own error and DBds may hold no
            ' table; Tables(0) then throws, and this handler logs again and closes the form.
            gErrMsg("frmCSVImport2 - frmCSVImport_Load", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Me.Close()
        Finally
            DBds.Dispose()

        End Try
    End Sub
    '20240524 ブラックアウト対応
    '実行ボタンプロシージャ
    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click

        Dim objReader As System.IO.StreamReader 'CSV読込用
        Dim strCSV As String 'CSV読込値格納用
        Dim objda As New OleDb.OleDbDataAdapter() 'dataAdopter
        ' The builder derives the INSERT command that objda.Update uses for the added rows from
        ' the SELECT command set further down.
        Dim objcb As New OleDb.OleDbCommandBuilder(objda) 'コマンドビルダー
        Dim dsTemp As New DataSet 'データセット
        Dim Tscope As System.Transactions.TransactionScope
        ' Starts True and becomes False at the first rejected field; it ends the read loop and
        ' decides whether Update runs at all.
        Dim result As Boolean = True

        '入力チェック①(CSVファイルの指定と拡張子を確認)
        If Not (checkCsvFile()) Then
            Exit Sub
        End If

        '入力チェック②(必須チェック)
        If Not checkMustItem() Then
            Exit Sub
        End If

        'グローバル変数にテーブル名を格納
        mTableName = cmbTable.SelectedValue.ToString
        ' Everything below runs inside this scope. mobjCon and the second connection in
        ' AttachOfficeStaffCode are both opened while it is ambient, so their work belongs to its
        ' transaction.
        Tscope = New Transactions.TransactionScope()
        Try
            ' Two ReadLine calls skip the header and fetch the first data line. On an empty or
            ' header-only file that line is Nothing, and the check below reports that the file has
            ' no data.
            Try
                'CSVファイルを開く
                objReader = New System.IO.StreamReader(lblCSVPath.Text, System.Text.Encoding.GetEncoding("shift_jis"))

                '先頭行項目ヘッダー行が存在するフォーマットを想定
                'ヘッダー行を読み飛ばす
                strCSV = objReader.ReadLine()

                '読み込み開始位置を先頭にする。
                strCSV = objReader.ReadLine()

                'エラー出力行位置を指定
                mErrIndex = 2

                'コネクションオープン
                mclsDB.dbConnect(mobjCon)

                'データセットにテーブルへの新行を作成
                objda.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM " & mTableName, mobjCon)
                ' Fill loads every existing row, so dsTemp.Tables(0) gives NewRow the table's
                ' column order and types and lets get_CSVData find company codes already stored.
                ' Update later writes only the rows added here, because the filled rows stay
                ' unchanged.
                objda.Fill(dsTemp)

                '一部テーブルはバルクコピー前に最大事務所CD、職員CDを取得する
                If mTableName = OfficeMstName Then
                    ' The next free code is read once per run, before any row is built, because
                    ' checkIntColumnData numbers the new office rows from it in CSV order.
                    mMaxOfficeCode = GetMaxOfficeCD()
                ElseIf mTableName = StaffMstName Then
                    ' Same for TB_StaffMst; the other three tables keep the codes exactly as read
                    ' from the CSV.
                    mMaxStaffCode = GetMaxStaffCD()
                End If

                'CSVファイルの行が終了するまで繰り返す
                If strCSV <> String.Empty Then
                    lblSintyoku.Text = "データインポート中"
                    result = True
                    ' ReadLine returns Nothing at end of file, and in VB Nothing equals "", so the
                    ' loop stops there. It also stops at the first blank line, and rows after a
                    ' blank line are not imported. It stops as well after the first rejected row.
                    Do Until strCSV = "" Or Not result
                        'カーソル表示設定
                        Cursor.Current = Cursors.WaitCursor

                        'インポート元CSV行をセット
                        mCsvData = Split(strCSV, ",")

                        'インポート先テーブル行作成
                        mInsertRow = dsTemp.Tables(0).NewRow

                        'インポート元CSVと紐づいているカラムデータセット
                        For mGridIndex = 0 To dgvDB.RowCount - 1
                            'CSVと紐づいているか否か
                            If dgvDB(0, mGridIndex).Value = "*" Then
                                'CSV読込値インデックス
                                mCsvIndex = dgvDB(2, mGridIndex).Value - 1

                                '項目名称
                                mErrName = dgvDB(3, mGridIndex).Value

                                'DBデータグリッドビューから、カラムインデックス取得
                                mColumnId = (CInt(dgvDB(5, mGridIndex).Value)) - 1

                                'CSVの値をデータテーブルにセット
                                result = get_CSVData(dsTemp)

                                ' One rejected field ends the field loop at once, so the later
                                ' fields of that line are never checked.
                                If result = False Then
                                    Exit For
                                End If
                            End If
                        Next

                        ' A row whose conversion failed is not added, and the loop stops after it,
                        ' so result stays False and nothing is written.
                        If result Then
                            'データテーブルの行追加
                            dsTemp.Tables(0).Rows.Add(mInsertRow)
                        End If

                        'CSV読み込み行(エラーメッセージ出力用)
                        strCSV = objReader.ReadLine()

                        'エラー出力行位置を セット
                        mErrIndex += 1

                    Loop

                    'ストリームを閉じる
                    objReader.Close()

                    ' Update sends one INSERT per added row on mobjCon inside the scope. For the
                    ' two masters the inserted rows must exist before AttachOfficeStaffCode reads
                    ' them back through its own connection.
                    If result Then
                        'データセットの内容でデータベースを更新 
                        objda.Update(dsTemp)

                        '事務所マスタ、職員マスタ登録
                        If (mTableName = OfficeMstName) Or (mTableName = StaffMstName) Then
                            ' Complete is called only after the codes are linked, so a failure in
                            ' the link pass also drops the inserted rows when the scope is
                            ' disposed.
                            If Not AttachOfficeStaffCode() Then
                                lblSintyoku.Text = "異常終了"
                            Else
                                lblSintyoku.Text = "正常終了"
                                ' For the two masters, success needs both the Update and the link
                                ' pass. The message box appears after Complete, while the commit
                                ' itself happens when the scope is disposed in the Finally.
                                Tscope.Complete()
                                MsgBox("インポートが終了しました。", MsgBoxStyle.OkOnly, "処理の終了")
                            End If
                        Else
                            ' For the other three tables the Update alone decides success.
                            Tscope.Complete()

                            lblSintyoku.Text = "正常終了"
                            MsgBox("インポートが終了しました。", MsgBoxStyle.OkOnly, "処理の終了")
                        End If
                    End If

                    'カーソル表示設定
                    Cursor.Current = Cursors.Default

                Else
                    MsgBox("CSVファイル内にデータがありません。", MsgBoxStyle.OkOnly, "処理の中止")
                End If
                ' Exit Try leaves the inner Try without entering its Catch blocks, and control
                ' goes on to the outer Finally.
                Exit Try

            Catch excFNF As System.IO.FileNotFoundException
                'ファイル未選択 > OK押下
                MsgBox(excFNF.Message & "存在するCSVファイルを選択してください。", MsgBoxStyle.OkOnly, "処理の中止")
                ' Clearing the path makes the next import, select or auto-match click stop at
                ' checkCsvFile until a file is chosen again.
                lblCSVPath.Text = ""
            Catch excOra As OleDb.OleDbException

                'SQLエラーハンドリング
                Select Case excOra.ErrorCode
                    ' The two listed error codes only show the provider message, with a
                    ' date-format hint for the first one. Any other code is also logged through
                    ' gErrMsg.
                    Case -2147217887 '日付
                        MsgBox(excOra.Message & vbNewLine & "日付項目が西暦(YYYY/MM/DD HH:MM:SS)であることを確認してください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Case -2147217873 '文字列切り捨て
                        MsgBox(excOra.Message, MsgBoxStyle.OkOnly, "処理の中止")
                    Case Else
                        MsgBox(excOra.Message, MsgBoxStyle.OkOnly, "処理の中止")
                        gErrMsg("frmCSVImport2 - cmdImport_Click", excOra.StackTrace, mdlMassage.enmErrMsg.errStop, "")
                End Select

                ' For every database error the provider message stays on the progress label.
                lblSintyoku.Text = excOra.Message
            Catch exc As Exception
                gErrMsg("frmCSVImport2 - cmdImport_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
                ' Any other exception, including one thrown in the read loop, leaves the scope
                ' uncompleted, so nothing from this run is kept.
                lblSintyoku.Text = "異常終了"
            End Try

        Finally
            'コネクションクローズ
            mobjCon.Dispose()
            'データセット破棄
            objda.Dispose()
            objcb.Dispose()
            'データセット破棄
            dsTemp.Dispose()

            '会社コード重複チェック用配列クリア
            mCompanyCds.Clear()

            ' Disposing the scope commits only if Complete was called. On every other path the
            ' INSERTs of Update and the UPDATEs of AttachOfficeStaffCode are rolled back.
            If Tscope IsNot Nothing Then
                CType(Tscope, IDisposable).Dispose()
            End If
        End Try
    End Sub
    'エラーハンドリング
    Private Function get_CSVData(ds As DataSet) As Boolean
        ' Converts one mapped CSV field into mInsertRow, dispatching on the column's .NET type
        ' name. Only Int32, Boolean, Decimal and DateTime have their own check. Every other type,
        ' Int16, Int64 and Double among them, goes through the text rules of checkCharColumnData.
        ' It returns False after showing its message, and the caller then stops the import.
        Dim CsvImportConnection As New OleDb.OleDbConnection
        Dim CsvImportDataAdopter As New OleDb.OleDbDataAdapter
        Dim result As Boolean = True

        Try
            'テーブル限定エラーリスト(会社情報テーブルの会社コード)
            If mTableName = CompanyInfoName Then
                ' The duplicate checks run only for TB_CompanyInfo's CompanyCD and only on a value
                ' that parses as Integer. An empty or non-numeric code skips them and is left to
                ' the type check below.
                If mInsertRow.Table.Columns(mColumnId).ColumnName = "CompanyCD" Then
                    '必須項目チェック
                    If mCsvData(mCsvIndex).ToString <> String.Empty Then
                        Dim intValue As Integer
                        If Integer.TryParse(mCsvData(mCsvIndex).ToString, intValue) Then
                            ' The CSV-side check compares text, so 7 and 007 count as different
                            ' codes here. The table check below also sees rows added earlier in
                            ' this run, because they are already in ds.Tables(0).
                            If mCompanyCds.Count > 0 Then
                                If mCompanyCds.IndexOf(mCsvData(mCsvIndex).ToString) > -1 Then
                                    MsgBox("CSVデータ内にて重複する会社コードが存在します。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName, MsgBoxStyle.OkOnly, "処理の中止")
                                    lblSintyoku.Text = "CSVファイル内の値に不備あり"
                                    Return False
                                Else
                                    mCompanyCds.Add(mCsvData(mCsvIndex).ToString)
                                End If
                            Else
                                mCompanyCds.Add(mCsvData(mCsvIndex).ToString)
                            End If

                            ' The code has passed Integer.TryParse, so the filter text is a plain
                            ' number. The filter runs against the filled table plus the rows
                            ' already added in this run.
                            Dim expression As String = String.Format("CompanyCD = {0}", mCsvData(mCsvIndex).ToString)
                            Dim arrRows() As DataRow
                            arrRows = ds.Tables(0).Select(expression)

                            If arrRows.Length > 0 Then
                                MsgBox("データベースに重複する会社コードが存在します。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName, MsgBoxStyle.OkOnly, "処理の中止")
                                lblSintyoku.Text = "CSVファイル内の値に不備あり"
                                Return False
                            End If
                        End If
                    End If
                End If
            End If

            '最終型チェックの為の型分岐処理へ

            Select Case mInsertRow.Table.Columns(mColumnId).DataType.Name
                '整数型(単・長整数)
                Case "Int32"
                    'レコード内容セット
                    result = checkIntColumnData()
                    '論理型
                Case "Boolean"
                    'レコード内容セット
                    result = checkBooleanColumnData()
                    '小数点数
                Case "Decimal"
                    'レコード内容セット
                    result = checkDecimalColumnData()
                    '日付型
                Case "DateTime"
                    'レコード内容セット
                    result = checkDateTimeColumnData()
                    '文字列
                Case Else
                    'レコード内容セット
                    result = checkCharColumnData()
            End Select

            ' Each check function leaves its reason in mErrMessage before returning False, so the
            ' message shown here belongs to this field and line.
            If result = False Then
                MsgBox(mErrMessage, MsgBoxStyle.OkOnly, "処理の中止")
                lblSintyoku.Text = "CSVファイル内の値に不備あり"
                Return False
            End If

            Return True

        Catch exc As Exception
            ' Exceptions raised while storing a field arrive here. For example, a raw string from
            ' checkCharColumnData such as abc cannot be stored in an Int16 column. The message
            ' numbers the item as mGridIndex + 1, so grid row index 4 shows as item 5.
            MsgBox(exc.Message & "(" & (mGridIndex + 1).ToString & "項目め) " & mCsvData(mCsvIndex).ToString, MsgBoxStyle.OkOnly, "処理の中止")
            lblSintyoku.Text = "CSVファイル内の値に不備あり"
            Return False
        Finally
            CsvImportConnection.Dispose()
            CsvImportDataAdopter.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Checks and stores one Int32 field. An empty value is refused only for the listed code
    ''' columns and is otherwise stored as DBNull. A number must pass Integer.TryParse and then a
    ''' per-column range or digit-count rule. After that, the code columns of the two masters are
    ''' redirected into Csv* columns or given generated numbers.
    ''' </summary>
    Private Function checkIntColumnData() As Boolean
        Dim setValue As Integer
        Dim columnname As String
        'フラグ初期化
        Dim checkFlg As Boolean = True

        columnname = mInsertRow.Table.Columns(mColumnId).ColumnName

        Select Case mCsvData(mCsvIndex).ToString
            Case String.Empty
                ' A required code that is empty fails here, before any parse is tried.
                If (mTableName = CompanyInfoName And columnname = "CompanyCD") Or
                        (mTableName = OfficeMstName And columnname = "CompanyCD") Then
                    mErrMessage = "会社コードが入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                If mTableName = StaffMstName And columnname = "BelongCompanyCD" Then
                    mErrMessage = "所属会社コードが入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                If mTableName = UserStaffName And columnname = "UserStaffCD" Then
                    mErrMessage = "事務所職員コードが入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                ' Other empty Int32 fields become DBNull. An empty OfficeCD or StaffCD therefore
                ' takes no number from the counters and leaves the Csv* columns as NewRow set
                ' them.
                mInsertRow(mColumnId) = DBNull.Value
            Case Else
                ' TryParse uses the current culture and accepts surrounding spaces and a leading
                ' sign, so " -1" passes as -1. Values beyond Int32, such as 3000000000, and
                ' decimals such as 1.5 fail and get the not-a-number message.
                If Integer.TryParse(mCsvData(mCsvIndex).ToString,
                                        setValue) Then
                    ' Only the names listed below have a rule; any other Int32 column accepts
                    ' every value that parsed.
                    Select Case columnname
                        Case "FullTimeFlg" '常勤
                            ' FullTimeFlg accepts only -1 and 0, so 1 fails here while it would
                            ' pass for AttendLecture1.
                            If setValue < -1 Or setValue > 0 Then
                                checkFlg = False
                            End If
                        Case "AttendLecture1", "AttendLecture2" '講習1受講,講習2受講
                            If setValue < 0 Or setValue > 1 Then
                                checkFlg = False
                            End If
                        Case "CorporatePrivate", '会社区分
                             "CorporateTypePos", '会社種別（接頭）
                             "KengyouUmu", '兼業有無
                             "EntrustType", '委託先区分
                             "BusinessArea1", '業務区分1
                             "BusinessArea2", '業務区分2
                             "BusinessArea3", '業務区分3
                             "BusinessArea4", '業務区分4
                             "BusinessArea5", '業務区分5
                             "BusinessArea6", '業務区分6
                             "BusinessArea7", '業務区分7
                             "BusinessArea8", '業務区分8
                             "BusinessArea9", '業務区分9
                             "BusinessArea10", '業務区分10
                             "BusinessArea11", '業務区分11
                             "BusinessArea12", '業務区分12
                             "BusinessArea13", '業務区分13
                             "BusinessArea14", '業務区分14
                             "BusinessArea15", '業務区分15
                             "BusinessArea16", '業務区分16
                             "BusinessArea17", '業務区分17
                             "BusinessArea18", '業務区分18
                             "BusinessArea19", '業務区分19
                             "BusinessArea20", '業務区分20
                             "BusinessArea21", '業務区分21
                             "BusinessArea22", '業務区分22
                             "BusinessArea23", '業務区分23
                             "BusinessArea24", '業務区分24
                             "BusinessArea25", '業務区分25
                             "BusinessArea26", '業務区分26
                             "BusinessArea27", '業務区分27
                             "BusinessArea28", '業務区分28
                             "MotoukeShitauke" '元請下請区分
                            ' These codes accept 0, 1 and 2; 3 or -1 fails the range check.
                            If setValue < 0 Or setValue > 2 Then
                                checkFlg = False
                            End If
                        Case "FirstApplyHantoku", '初回申請時の防災協定締結数
                             "Hantoku",
                             "DMSendType", 'DM送付区分
                             "HealthType", '会員区分
                             "PublicType", '公共種別
                             "WorkType" '工種
                            If setValue < 0 Or setValue > 3 Then
                                checkFlg = False
                            End If
                        Case "CorporateType" '会社種別（本体）
                            If setValue < 0 Or setValue > 9 Then
                                checkFlg = False
                            End If
                        Case "RegionalBureauCD" '地方整備局CD
                            If setValue < 0 Or setValue > 10 Then
                                checkFlg = False
                            End If
                        Case "WorkExpWorkTypeCD1", '工事経験工種CD1～2
                             "WorkExpWorkTypeCD2",
                             "KeisinCalcWorkType1", '経審算定工種1
                             "KeisinCalcWorkType2" '経審算定工種2
                            If setValue < 0 Or setValue > 29 Then
                                checkFlg = False
                            End If
                        Case "WorkTypeCD" '工種CD
                            If setValue < 0 Or setValue > 30 Then
                                checkFlg = False
                            End If
                        Case "WorkPref" '0～47:工事実施都道府県
                            If setValue < 0 Or setValue > 47 Then
                                checkFlg = False
                            End If
                        Case "FirstApplyGovernorCD", '初回申請建設業知事CD
                             "LicenseGovernment" '許可行政庁
                            ' 0 to 48, one more than the WorkPref limit of 47.
                            If setValue < 0 Or setValue > 48 Then
                                checkFlg = False
                            End If
                        Case "SubPrefCD",
                             "RegistrySeq", '登録 連番
                             "EngineerSeq", '技術者 連番
                             "FullTimeSeq", '常勤役員 連番
                             "NationalSeq", '工事実績 連番
                             "KeisinCalcQuali1", '経審算定資格1
                             "KeisinCalcQuali2" '経審算定資格2
                            ' Digit rules use setValue.ToString, the parsed number, so leading
                            ' zeros are dropped and a minus sign counts. 0042 is checked as 42 (2
                            ' characters), and -100 as 4 characters, which fails.
                            If setValue.ToString.Length > 3 Then
                                checkFlg = False
                            End If
                        Case "OfficeCityCD", '営業所在地市町村CD
                             "CityCD" '市町村CD
                            ' City codes need 4 or 5 digits after leading zeros are lost: 01234
                            ' becomes 1234 and passes, while 0123 becomes 123 and fails.
                            If (setValue.ToString.Length <> 4) And (setValue.ToString.Length <> 5) Then
                                checkFlg = False
                            End If
                        Case "OfficeCD" '事務所CD
                            ' At most five characters of the parsed value, so 99999 passes and
                            ' 100000 fails. For TB_OfficeMst this limits the CSV code, not the
                            ' generated OfficeCD.
                            If setValue.ToString.Length > 5 Then
                                checkFlg = False
                            End If
                        Case "StaffCD", 'TB_StaffMst.StaffCD
                             "DirectorCD", 'TB_OfficeMst.DirectorCD
                             "EngineerCnt1", 'TB_StaffMst.EngineerCnt1
                             "EngineerCnt2", 'TB_StaffMst.EngineerCnt2
                             "OfficeStaffCnt", 'TB_OfficeMst.OfficeStaffCnt
                             "EmployeeCnt", 'TB_OfficeMst.EmployeeCnt
                             "EmployeeSubCnt", 'TB_OfficeMst.EmployeeSubCnt
                             "SortNo", 'TB_UserInfo.SortNo
                             "UserStaffCD" ' TB_UserStaff.UserStaffCD
                                ' At most eight characters: 99999999 passes and 100000000 fails.
                                ' As with OfficeCD, this limits the CSV value, not the generated
                                ' StaffCD.
                                If setValue.ToString.Length > 8 Then
                                    checkFlg = False
                                End If

                    End Select

                    ' The range rules apply to the CSV value, and the redirect below runs only
                    ' after they pass. For a staff row the CSV OfficeCD goes only into
                    ' CsvOfficeCD, and OfficeCD stays empty until AttachOfficeStaffCode fills it.
                    ' DirectorCD likewise goes only to CsvDirectorCD.
                    If Not (checkFlg) Then
                        mErrMessage = "数値が範囲エラーです。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                        Return False
                    Else
                        '特殊処理
                        'CSVインポート時「事務所CD」「職員CD」をそれぞれ「CsvOfficeCD」「CsvStaffCD」に変換してセットする
                        If (mTableName = StaffMstName) And (columnname = "OfficeCD") Then
                            'CSVインポート時「事務所CD」「職員CD」をそれぞれ「CsvOfficeCD」「CsvStaffCD」に変換してセットする
                            mInsertRow("CsvOfficeCD") = setValue
                        ElseIf (mTableName = OfficeMstName) And (columnname = "OfficeCD") Then
                            'CSVインポート時「事務所CD」を「CsvOfficeCD」に変換し最大事務所CDをセットしてカウントアップさせておく
                            mInsertRow("CsvOfficeCD") = setValue
                            ' The CSV office code is kept in CsvOfficeCD for
                            ' AttachOfficeStaffCode, and OfficeCD gets the next number from a
                            ' counter that starts at the table's maximum plus one. Example: if
                            ' MAX(OfficeCD) is 120, three imported offices get 121, 122 and 123.
                            mInsertRow(mColumnId) = mMaxOfficeCode
                            mMaxOfficeCode += 1
                        ElseIf (mTableName = OfficeMstName) And (columnname = "CompanyCD") Then
                            'CSVインポート時「会社CD」は、他画面が事務所を探す「BelongCompanyCD」にもセットする
                            mInsertRow("BelongCompanyCD") = setValue
                            ' The office row gets the CSV company code in both CompanyCD and
                            ' BelongCompanyCD. AttachOfficeStaffCode matches a staff row's
                            ' BelongCompanyCD against the office's CompanyCD.
                            mInsertRow(mColumnId) = setValue
                        ElseIf (columnname = "StaffCD") Then
                            'CSVインポート時「職員CD」を「CsvStaffCD」に変換し最大職員CDをセットしてをカウントアップさせておく
                            mInsertRow("CsvStaffCD") = setValue
                            ' This test does not check the table, unlike the OfficeCD branches.
                            ' The CSV code goes to CsvStaffCD, which AttachOfficeStaffCode matches
                            ' against an office's CsvDirectorCD, and StaffCD takes the counter.
                            ' Example: an empty TB_StaffMst gives staff rows with CSV codes 7, 8
                            ' and 9 the StaffCDs 1, 2 and 3.
                            mInsertRow(mColumnId) = mMaxStaffCode
                            mMaxStaffCode += 1
                        ElseIf (columnname = "DirectorCD") Then
                            'CSVインポート時「DirectorCD」を「CsvDirectorCD」に変換してセットする。
                            mInsertRow("CsvDirectorCD") = setValue
                        Else
                            'データテーブルの行に値をセット
                            mInsertRow(mColumnId) = setValue
                        End If
                    End If

                Else
                    ' Non-numeric text, fractions and values outside the Int32 range all end here
                    ' with the same message.
                    mErrMessage = "数値以外が入力されています。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False

                End If
        End Select

        Return True

    End Function
    'Boolean型
    Private Function checkBooleanColumnData() As Boolean
        ' Only the exact texts 0 and 1 are accepted, with an empty value meaning False. true,
        ' TRUE, or 1 with a surrounding space are rejected, because nothing is trimmed.
        Select Case mCsvData(mCsvIndex).ToString
            Case String.Empty
                mInsertRow(mColumnId) = False
            Case "0"
                mInsertRow(mColumnId) = False
            Case "1"
                mInsertRow(mColumnId) = True
            Case Else
                mErrMessage = "値(bit型)が範囲エラーです。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName

                Return False
        End Select


        Return True

    End Function
    'Decimal型
    Private Function checkDecimalColumnData() As Boolean
        Dim setValue As Decimal
        Dim columnname As String
        'フラグ初期化
        Dim checkFlg As Boolean = True

        columnname = mInsertRow.Table.Columns(mColumnId).ColumnName

        ' Unlike the Int32 check, an empty Decimal field is stored as 0, not DBNull.
        Select Case mCsvData(mCsvIndex).ToString
            Case String.Empty
                mInsertRow(mColumnId) = 0
            Case Else
                ' Decimal.TryParse uses the current culture, and no limit is put on the number of
                ' fraction digits.
                If Decimal.TryParse(mCsvData(mCsvIndex).ToString, setValue) Then
                    Select Case columnname
                        Case "Shihonkin" ''資本金
                            ' Only the integer part is measured, and VB Int rounds toward minus
                            ' infinity. So 123456789.99 gives 123456789 (9 digits, passes),
                            ' 1234567890 fails, and -0.5 gives -1 (2 characters).
                            If Int(setValue).ToString.Length > 9 Then
                                checkFlg = False
                            End If
                        Case "UkeoiExpense", "KankouListUkeoiExpense",
                             "UkeoiBreakdown", 'TB_CompanyInfo.UkeoiBreakdown
                             "UkeoiWorkProgress",
                             "UkeoiBreakdownWorkProgress" 'TB_CompanyInfo.請負内訳進捗率
                            ' Eight digits for the integer part here: 99999999.5 passes, while
                            ' 100000000 fails.
                            If Int(setValue).ToString.Length > 8 Then
                                checkFlg = False
                            End If
                    End Select
                    If Not (checkFlg) Then

                        mErrMessage = "数値が範囲エラーです。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                        Return False
                    Else
                        'データテーブルの行に値をセット
                        mInsertRow(mColumnId) = setValue
                    End If

                Else
                    mErrMessage = "数値以外が入力されています。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
        End Select

        Return True
    End Function
    'DateTIme型
    Private Function checkDateTimeColumnData() As Boolean
        Dim setValue As Date

        Select Case mCsvData(mCsvIndex).ToString
            ' An empty date returns True without writing, so the field keeps what NewRow gave it.
            ' Empty Decimal fields, by contrast, get 0.
            Case String.Empty
                Return True
            Case Else
                '日付の書式にそろえる
                Dim gregorian As New System.Globalization.CultureInfo("ja-JP", True)
                ' The culture is built with user overrides, and the calendar is then fixed to
                ' Gregorian, so yyyy is read as a Western year whatever calendar the user's
                ' settings choose.
                gregorian.DateTimeFormat.Calendar = New System.Globalization.GregorianCalendar
                ' ParseExact takes only year/month/day with a two-digit month and day. 2024/05/01
                ' passes, while 2024/5/1 and 2024/05/01 10:00 are rejected.
                If Date.TryParseExact(mCsvData(mCsvIndex).ToString, "yyyy/MM/dd", gregorian, Globalization.DateTimeStyles.None, setValue) Then

                    mInsertRow(mColumnId) = setValue
                Else
                    mErrMessage = "日付（yyyy/MM/dd）形式以外が入力されています。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
        End Select
        Return True

    End Function
    'TEXT型
    Private Function checkCharColumnData() As Boolean
        'String型 TEXT型
        Dim columnname As String
        ' Over-long text is cut to the column's limit rather than rejected. Lengths count .NET
        ' characters, so "東京都" has length 3. A column name matched by none of the branches below,
        ' Note among them, is stored as it is.
        Dim setValue As String
        '"セットする値"がおかしくなるので型はString
        setValue = mCsvData(mCsvIndex).ToString

        '値に対する判断処理
        columnname = mInsertRow.Table.Columns(mColumnId).ColumnName
        ' The value is used as read, with no trimming, so a single space is not empty and is
        ' stored as it stands.
        Select Case setValue
            Case String.Empty
                ' These five name columns are required whatever the table; the check does not look
                ' at mTableName.
                If columnname = "TRN" Then
                    mErrMessage = "商号又は名称が入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                If columnname = "NM" Then
                    mErrMessage = "氏名が入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                If columnname = "OfficeNM" Then
                    mErrMessage = "営業所名が入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                If columnname = "UserStaffNM" Then
                    mErrMessage = "事務所職員名が入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                If columnname = "UserNM" Then
                    mErrMessage = "ユーザ名が入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                    Return False
                End If
                ' Other empty text is stored as an empty string rather than DBNull.
                mInsertRow(mColumnId) = String.Empty
            Case Else
                ' Branches are tried in order, and the first match sets the limit. A name found in
                ' two lists keeps the earlier one, so OfficeAddress is cut at 40 characters and
                ' never at 255.
                Select Case columnname
                    Case "FirstApplyJpEra", "JpEra", "TotalNend1", "TotalNend2"
                        ' Too-long values are cut, not refused. A 5-character value here keeps its
                        ' first 2, and the next branches cut the same way at 6, 8 and 10
                        ' characters.
                        If setValue.Length > 2 Then
                            mInsertRow(mColumnId) = setValue.Substring(0, 2)
                        Else
                            mInsertRow(mColumnId) = setValue
                        End If
                    Case "LicenseNo"
                        If setValue.Length > 6 Then
                            mInsertRow(mColumnId) = setValue.Substring(0, 6)
                        Else
                            mInsertRow(mColumnId) = setValue
                        End If
                    Case "ZipCD", "DiffRegistryAddressZipCD", "FirstApplyGou", "ContactZipCD"
                        If setValue.Length > 8 Then
                            mInsertRow(mColumnId) = setValue.Substring(0, 8)
                        Else
                            mInsertRow(mColumnId) = setValue
                        End If
                    Case "KankouListContractDocType", "Pass"
                        If setValue.Length > 10 Then
                            mInsertRow(mColumnId) = setValue.Substring(0, 10)
                        Else
                            mInsertRow(mColumnId) = setValue
                        End If
                    Case Else
                        'テーブル限定エラーリスト(事務所職員テーブルの電話,fax)
                        If (mTableName = UserStaffName And columnname = "Tel") Or
                            (mTableName = UserStaffName And columnname = "Fax") Then
                            ' Tel and Fax are limited by table: 14 characters in TB_UserStaff, and
                            ' 20 in the three tables named in the next branch.
                            If setValue.Length > 14 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 14)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                            'テーブル限定エラーリスト 20 桁
                        ElseIf (mTableName = CompanyInfoName And columnname = "DaihyouKana") Or
                            (mTableName = CompanyInfoName And columnname = "Tel") Or
                            (mTableName = CompanyInfoName And columnname = "Fax") Or
                            (mTableName = OfficeMstName And columnname = "Tel") Or
                            (mTableName = OfficeMstName And columnname = "Fax") Or
                            (mTableName = UserInfoName And columnname = "DaihyouNM") Or
                            (mTableName = UserInfoName And columnname = "Tel") Or
                            (mTableName = UserInfoName And columnname = "Fax") Or
                            (mTableName = UserInfoName And columnname = "MfacMemberID") Or
                             columnname = "ManagerNM" Or
                             columnname = "ManagerKana" Or
                             columnname = "SerialNo" Or
                             columnname = "DiffRegistryAddressTel" Or
                             columnname = "ContactTEL" Or
                             columnname = "ContactFax" Or
                             columnname = "LicenseApplyStaffTel" Or
                             columnname = "LicenseApplyStaffFax" Or
                             columnname = "StaffKana" Or
                             columnname = "QualiIssueNo2" Or
                             columnname = "TimeRequired" Or
                             columnname = "UserStaffNM" Or
                             columnname = "MemberNo1" Then '業者番号1
                            ' A 25-character value keeps its first 20 characters. The
                            ' table-specific names only match in their own table, while the plain
                            ' names match in any table.
                            If setValue.Length > 20 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 20)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf (columnname = "LicenseWorkType") Or
                        (columnname = "FullTimeWorkType") Or
                        (columnname = "ChiefWorkType") Or
                        (columnname = "WorkExpWorkTypeQuali001") Or
                        (columnname = "WorkExpWorkTypeQuali002") Or
                        (columnname = "WorkExpWorkTypeQuali003") Or
                        (columnname = "WorkExpWorkTypeQuali004") Or
                        (columnname = "WorkExpWorkTypeQuali099") Or
                        (columnname = "WorkExpWorkTypeQuali064") Or
                        (columnname = "Const") Then
                            ' These fields must be exactly 29 characters, each of them 0 or 1,
                            ' checked one character at a time. A 28-character string, or one
                            ' containing a 2, is refused and never cut.
                            If setValue.Length <> 29 Then
                                mErrMessage = "桁数が範囲エラー（29桁固定以外）です。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                                Return False
                            Else
                                For i As Integer = 0 To setValue.Length - 1
                                    If setValue.Substring(i, 1) <> "0" And setValue.Substring(i, 1) <> "1" Then
                                        mErrMessage = "入力値が範囲エラー（0 or 1以外の値が存在）です。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                                        Return False
                                    End If
                                Next i
                                mInsertRow(mColumnId) = setValue
                            End If

                        ElseIf (columnname = "WorkPlaceNM") Then
                            If setValue.Length > 30 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 30)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf (columnname = "AssignEngineer") Then
                            If setValue.Length > 36 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 36)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If

                        ElseIf (mTableName = CompanyInfoName And columnname = "DaihyouNM") Or
                            (mTableName = CompanyInfoName And columnname = "Address1") Or
                            (mTableName = CompanyInfoName And columnname = "Address2") Or
                            (mTableName = StaffMstName And columnname = "Address1") Or
                            (mTableName = StaffMstName And columnname = "Address2") Or
                            (mTableName = UserInfoName And columnname = "Address1") Or
                            (mTableName = UserInfoName And columnname = "Address2") Or
                            (columnname = "TRN") Or
                            (columnname = "OfficeAddress") Or
                            (columnname = "DiffRegistryAddress1") Or
                            (columnname = "DiffRegistryAddress2") Or
                            (columnname = "KengyouWorkType") Or
                            (columnname = "LicenseApplyStaffDeptNM") Or
                            (columnname = "LicenseApplyStaffNM") Or
                            (columnname = "Address1Kana") Or
                            (columnname = "Address2Kana") Or
                            (columnname = "NM") Or
                            (columnname = "JobType") Or
                            (columnname = "ExecutiveNM") Or
                            (columnname = "OfficeNM") Or
                            (columnname = "Address") Or
                            (columnname = "UserNM") Then
                            ' Names and addresses in this list are cut at 40, so a 45-character
                            ' address keeps its first 40 characters.
                            If setValue.Length > 40 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 40)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf (mTableName = CompanyInfoName And columnname = "DaihyouExecutive") Or
                            (mTableName = StaffMstName And columnname = "PublicNo") Or
                            (mTableName = OfficeMstName And columnname = "Address1") Or
                            (mTableName = OfficeMstName And columnname = "Address2") Or
                            (mTableName = UserInfoName And columnname = "DaihyouKana") Or
                            (columnname = "MailAddress") Or
                             (columnname = "FullTimeQualiKbn") Or
                             (columnname = "ChiefQualiKbn") Or
                             (columnname = "SocialNo") Then
                            If setValue.Length > 50 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 50)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf (mTableName = CompanyInfoName And columnname = "MfacMemberID") Or
                            (mTableName = CompanyInfoName And columnname = "MfacMemberPass") Then
                            ' An exact length of 8 applies only in TB_CompanyInfo. In TB_UserInfo,
                            ' MfacMemberID is cut at 20 and MfacMemberPass at 255 by other
                            ' branches.
                            If setValue.Length <> 8 Then
                                mErrMessage = "桁数が範囲エラー（8桁固定以外）です。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                                Return False
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                            '性別
                        ElseIf columnname = "Sex" Then
                            ' Sex must be exactly 男 or 女. Anything else, including either value
                            ' with a surrounding space, is refused.
                            If setValue <> "男" And setValue <> "女" Then
                                mErrMessage = "入力内容が範囲エラーです。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = " & mErrIndex & " 、エラー項目名 = " & mErrName
                                Return False
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf columnname = "Transport" Or columnname = "Station" Or columnname = "StructureName" Then
                            If setValue.Length > 80 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 80)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf columnname = "Orderer" Or
                            columnname = "WorkNM" Then
                            If setValue.Length > 100 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 100)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        ElseIf (mTableName = OfficeMstName And columnname = "PublicNo") Or
                                (mTableName = UserInfoName And columnname = "DaihyouExecutive") Or
                                (mTableName = UserInfoName And columnname = "MfacMemberPass") Or
                                (columnname = "TRNKana") Or
                                (columnname = "ContactAddress1") Or
                                (columnname = "ContactAddress2") Or
                                (columnname = "ContactName") Or
                                (columnname = "EmployeeNo") Or
                                (columnname = "QualiIssueNoMargin") Or
                                (columnname = "SchoolNMSubjectNM") Or
                                (columnname = "Seq") Or
                                (columnname = "LisenceGetDateEtc") Or
                                (columnname = "OfficeNMKana") Or
                                (columnname = "OfficeAddress") Or
                                (columnname = "HealthNo") Or
                                (columnname = "WorkNo") Or
                                (columnname = "HomeAddress1") Or
                                (columnname = "HomeAddress2") Then
                            ' Up to 255 characters; a 300-character value keeps its first 255.
                            If setValue.Length > 255 Then
                                mInsertRow(mColumnId) = setValue.Substring(0, 255)
                            Else
                                mInsertRow(mColumnId) = setValue
                            End If
                        Else
                            mInsertRow(mColumnId) = setValue
                        End If
                End Select
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Turns the CSV-side codes into the generated ones. It reads every row of both masters, not
    ''' only this run's rows, so links left open by an earlier import of the other table are filled
    ''' in now. Staff rows with null OfficeCD and a CsvOfficeCD get the OfficeCD of the first office
    ''' with the same company and the same CsvOfficeCD. Offices with null DirectorCD and a
    ''' CsvDirectorCD get the StaffCD of the first staff row with the same company whose CsvStaffCD
    ''' equals their CsvDirectorCD. Rows without a CSV code or a match stay null. Any exception
    ''' is logged and gives False, and the caller then leaves the transaction uncompleted.
    ''' </summary>
    Private Function AttachOfficeStaffCode() As Boolean
        Dim dsConnection As New OleDb.OleDbConnection
        Dim daAdapter As New OleDb.OleDbDataAdapter
        Dim dtStaff As New DataTable
        Dim dtOffice As New DataTable

        AttachOfficeStaffCode = False

        Try
            ' It uses its own connection from gstrCon rather than mobjCon, but it is still opened
            ' inside the import's scope.
            dsConnection.ConnectionString = gstrCon
            dsConnection.Open()

            'CSVインポート時「事務所CD」「職員CD」をそれぞれ「CsvOfficeCD」「CsvStaffCD」に変換してセットしているので、
            ''メインテーブルのインポート終了後、
            ''「CsvOfficeCD」「CsvStaffCD」をクエリして事務所CD「OfficeCD」「DirectorCD」を確定します。

            ''クエリ：事務所CD「OfficeCD」を確定する。

            '職員マスタのデータセットを設定
            Dim sqlstr As String
            sqlstr = "SELECT * FROM TB_StaffMst;"

            daAdapter.SelectCommand = New OleDb.OleDbCommand(sqlstr, dsConnection)
            ' Both masters are read whole into memory. The Csv* columns the import wrote are what
            ' the two passes below match on.
            daAdapter.Fill(dtStaff)

            '事務所
            sqlstr = "SELECT * FROM TB_OfficeMst;"

            daAdapter.SelectCommand = New OleDb.OleDbCommand(sqlstr, dsConnection)
            daAdapter.Fill(dtOffice)

            '職員マスタからまだ事務所コードがセットされていない行を抽出
            Dim dtStaffOfcCnd = "OfficeCD IS NULL AND CsvOfficeCD IS NOT NULL"
            ' Staff rows whose CSV office code has not been resolved yet. A row imported with an
            ' empty office code has a null CsvOfficeCD and is skipped.
            Dim drStaff() As DataRow = dtStaff.Select(dtStaffOfcCnd)
            For Each drs As DataRow In drStaff
                '抽出した職員レコードから事務所レコードを検索
                Dim dtOfficeStaffCnd = String.Format("CompanyCD = {0} AND CsvOfficeCD = {1}", drs("BelongCompanyCD").ToString, drs("CsvOfficeCD").ToString)
                ' Example: a staff row with BelongCompanyCD 10 and CsvOfficeCD 3 matches the
                ' office with CompanyCD 10 and CsvOfficeCD 3. If that office was numbered 121 on
                ' import, the staff OfficeCD becomes 121.
                Dim drOffice() As DataRow = dtOffice.Select(dtOfficeStaffCnd)
                If drOffice.Length > 0 Then
                    '会社コードが同じで、職員マスタの事務所CDが事務所マスタのCsvOfficeCDの場合、UPDATE

                    sqlstr = "UPDATE TB_StaffMst SET OfficeCD = ? WHERE ID = ?"
                    ' Each match runs its own UPDATE by ID through ExecuteNonQuery; the adapter's
                    ' Update method plays no part here.
                    daAdapter.UpdateCommand = New OleDb.OleDbCommand(sqlstr, dsConnection)

                    ' OleDb binds ? markers by position, so the parameters must be added in the
                    ' order OfficeCD, then ID. Their names are not used for binding.
                    Dim paramT01 As New OleDb.OleDbParameter("@OfficeCD", drOffice(0)("OfficeCD"))
                    daAdapter.UpdateCommand.Parameters.Add(paramT01)

                    Dim paramT02a As New OleDb.OleDbParameter("@ID", drs("ID"))
                    daAdapter.UpdateCommand.Parameters.Add(paramT02a)

                    'SQL文を実行
                    daAdapter.UpdateCommand.ExecuteNonQuery()

                End If
            Next
            'クエリ用に再度職員マスタを取得
            dtStaff.Clear()
            ' Fill appends to the rows a table already holds, so dtStaff is cleared first to keep
            ' each staff row once. The refill also carries the OfficeCD values just written.
            sqlstr = "SELECT * FROM TB_StaffMst;"
            daAdapter.SelectCommand = New OleDb.OleDbCommand(sqlstr, dsConnection)
            daAdapter.Fill(dtStaff)

            ''クエリ：代表者CD「DirectorCD」を確定する。
            '事務所マスタからまだ代表者がセットされていない行を抽出
            Dim dtOfficeStaffDrctrCnd = "DirectorCD IS NULL AND CsvDirectorCD IS NOT NULL"
            ' dtOffice is not refilled. The staff pass changed only TB_StaffMst, so the office
            ' rows read earlier still show their current DirectorCD and CsvDirectorCD.
            Dim drOfc() As DataRow = dtOffice.Select(dtOfficeStaffDrctrCnd)
            For Each drOf As DataRow In drOfc
                '抽出した事務所レコードから職員レコードを検索
                Dim dtOfficeStaffCnd = String.Format("BelongCompanyCD = {0} AND CsvStaffCD = {1}", drOf("CompanyCD").ToString, drOf("CsvDirectorCD").ToString)
                ' Example: an office of company 10 with CsvDirectorCD 7 takes the StaffCD, say
                ' 503, of the company-10 staff row whose CsvStaffCD is 7.
                Dim drOffice() As DataRow = dtStaff.Select(dtOfficeStaffCnd)
                If drOffice.Length > 0 Then
                    '会社コードが同じで、事務所マスタのCsvDirectorCDが職員マスタのCsvStaffCDの場合、UPDATE
                    sqlstr = "UPDATE TB_OfficeMst SET DirectorCD = ? WHERE ID = ?"
                    daAdapter.UpdateCommand = New OleDb.OleDbCommand(sqlstr, dsConnection)

                    ' Same positional binding as above: DirectorCD first, then ID.
                    Dim paramA01 As New OleDb.OleDbParameter("@DirectorCD", drOffice(0)("StaffCD"))
                    daAdapter.UpdateCommand.Parameters.Add(paramA01)

                    Dim paramA02 As New OleDb.OleDbParameter("@ID", drOf("ID"))
                    daAdapter.UpdateCommand.Parameters.Add(paramA02)

                    'SQL文を実行
                    daAdapter.UpdateCommand.ExecuteNonQuery()

                End If
            Next

            ' True is set only after both passes ran without an exception. A run with nothing to
            ' link also returns True.
            AttachOfficeStaffCode = True

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - AttachOfficeStaffCode", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Finally
            dtOffice.Dispose()
            dtStaff.Dispose()
            dsConnection.Close()
            dsConnection.Dispose()
            daAdapter.Dispose()

        End Try

    End Function
    'CSVファイルパス選択プロシージャ
    Private Sub cmdOpenPath_Click(sender As Object, e As EventArgs) Handles cmdOpenPath.Click

        Dim fileDialog As OpenFileDialog = New OpenFileDialog()

        Try
            'ダイアログのオプション
            'ファイル名初期値
            fileDialog.FileName = "*.csv"
            '初期表示するフォルダパスをセット
            fileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            'CSVファイルをフィルタ
            fileDialog.Filter = "CSVファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            fileDialog.FilterIndex = 1
            fileDialog.Title = "ファイルを選択してください"
            'ダイアログを閉じる前に現在選択フォルダを復元するかどうか
            fileDialog.RestoreDirectory = True
            'ファイルもしくはフォルダのパスが存在しない場合、警告表示を行う
            fileDialog.CheckFileExists = True
            fileDialog.CheckPathExists = True

            ' A new file resets dgvCSV. The DB grid keeps its links until the reconciliation loop
            ' below.
            If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                lblCSVPath.Text = fileDialog.FileName
                dgvCSV.Rows.Clear()

            Else 'キャンセルの場合
                fileDialog.Dispose()

                Exit Sub
            End If

            'ファイル読込 Shift JIS - 1 行目はヘッダーと想定
            Dim reader As New System.IO.StreamReader(fileDialog.FileName, System.Text.Encoding.GetEncoding("shift_jis"))
            ' Only the first line is read, as the header, and each comma-separated name becomes a
            ' dgvCSV row numbered from 1. An empty file yields one row with an empty name, because
            ' Split of an empty or Nothing string returns one empty element.
            Dim record As String = reader.ReadLine
            Dim strRecord() As String = Split(record, ",")

            For intA As Integer = 0 To UBound(strRecord)
                dgvCSV.Rows.Add(intA + 1, strRecord(intA))
            Next
            'ファイルを閉じる
            reader.Close()

            '20231004 仕様変更 新旧CSV項目の一致を考慮
            'DBグリッドにチェックがついている項目に対して、CSVとすでに紐づけられている場合(取込パターン選択後）の処理
            '初期設定としてCSVの所定の列番と項目名が一致する場合は紐づいているとみなす
            For intB As Integer = 0 To dgvDB.RowCount - 1
                ' A link survives a new file only when the same CSV number still carries the same
                ' header name. Example: a row linked to CSV 5 named Name stays linked if column 5
                ' of the new header is Name. It loses its mark, number and name if column 5 is Tel
                ' or the file has only 4 columns.
                If dgvDB(0, intB).Value = "*" Then
                    '紐づく行番号がCSV項目数より大きい場合紐づきをはずす
                    If dgvDB(2, intB).Value > dgvCSV.RowCount Then
                        dgvDB(0, intB).Value = ""
                        dgvDB(2, intB).Value = ""
                        dgvDB(3, intB).Value = ""
                    Else
                        '紐づく行番号と項目内容（=CSV項目名）が一致する場合は紐づきをキープする
                        If dgvCSV(0, dgvDB(2, intB).Value - 1).Value = dgvDB(2, intB).Value And
                            dgvCSV(1, dgvDB(2, intB).Value - 1).Value = dgvDB(3, intB).Value Then
                        Else
                            'CSVと紐づくCSV(data)の項目名称が同一でない場合
                            dgvDB(0, intB).Value = ""
                            dgvDB(2, intB).Value = ""
                            dgvDB(3, intB).Value = ""
                        End If
                    End If
                Else
                    ' Unmarked rows have any leftover number and name cleared, so no stale link
                    ' text remains on them.
                    dgvDB(2, intB).Value = ""
                    dgvDB(3, intB).Value = ""
                End If
            Next


        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdOpenPath_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Finally
            fileDialog.Dispose()
        End Try

    End Sub
    'エンターを無効
    Private Sub dgvCompanyInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles dgvDB.KeyDown

        Try

            '2018/02/09 修正
            If e.KeyData = Keys.Enter Then
                e.Handled = True
            End If

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - dgvCompanyInfo_KeyDown", exc.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try

    End Sub
    Private Sub frmCSVImport_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Try
            'ENTERキーで、次の項目にフォーカス ※SendKeys.SendはSHIFTキーも反応。
            If e.KeyCode = Keys.Enter Then
                'ENTERキーでTAB処理
                e.Handled = True
                ' Enter is turned into a Tab keystroke, so it moves focus to the next control in
                ' tab order.
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - frmCSVImport_KeyDown", exc.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try


    End Sub
    'クリック時保存して閉じるプロシージャ
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        ' Only closes the form; in this form, links are written out only by cmdParSave_Click.
        Me.Close()
    End Sub
    '入力するテーブルを変更した時
    Private Sub cmbImport_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTable.SelectedIndexChanged

        Dim objCon As New OleDb.OleDbConnection
        Dim objDa As New OleDb.OleDbDataAdapter
        'テーブル情報取得用データテーブル
        Dim dtb_TableData As New DataTable

        Try
            ' Changing the table drops every DB row, and with it all links; dgvCSV is left as it
            ' is.
            dgvDB.Rows.Clear()

            If Not (cmbTable.SelectedValue.ToString = String.Empty) Then
                Dim sqlstr As String
                Dim str_in As String

                'プロパティ持ちフィールドリストの検索用クエリ：INクエリ条件
                str_in = CreateInQuery()

                'プロパティ持ちフィールドリストの検索文字列を生成                
                sqlstr = "SELECT ISNULL(ep.value,'') AS 'PropertyValue' , c.name as 'Column_NAME', c.column_id as 'Column_ID'"
                ' Lists the chosen table's columns from the catalog views, keeps only the names in
                ' CreateInQuery's IN list, and orders them by column_id. A column without an
                ' extended property gets an empty caption through ISNULL.
                sqlstr = sqlstr & " FROM sys.tables t"
                sqlstr = sqlstr & " INNER JOIN sys.columns c ON c.object_id = t.object_id"
                sqlstr = sqlstr & " LEFT JOIN sys.extended_properties ep ON ep.major_id = c.object_id AND ep.minor_id = c.column_id"
                ' The table name is bound to the ? parameter, while the IN list is pasted in as
                ' text from CreateInQuery's fixed strings.
                sqlstr = sqlstr & " WHERE t.name = ? AND c.name " & str_in
                sqlstr = sqlstr & " order by c.column_id;"

                '変換後、レコードの検索を行う
                objCon.ConnectionString = gstrCon
                objDa.SelectCommand = New OleDb.OleDbCommand(sqlstr, objCon)
                objDa.SelectCommand.Parameters.AddWithValue("@TableName", cmbTable.SelectedValue.ToString)
                objDa.Fill(dtb_TableData)

                '抽出レコード数分ループを行う
                For i As Integer = 0 To (dtb_TableData.Rows.Count - 1)
                    '"PropertyValue"カラムの値を分割
                    Dim CSV_Prop As String = dtb_TableData.Rows(i)("PropertyValue")
                    ' The caption is split at the first 【. The text before it goes to column 1 as
                    ' the display name, and the rest, bracket included, goes to column 6 as the
                    ' explanation. For example, 氏名【必須】 gives 氏名 and 【必須】.
                    Dim ind As Long = CSV_Prop.IndexOf("【")

                    '抽出レコードを行に追加
                    'チェックボックス/CSV_Number/DB_Item/DBID
                    If ind > 0 Then
                        ' With ind > 0, a caption that starts with 【 is not split; it is shown
                        ' whole in column 1 with no explanation. Column 5 keeps column_id, which
                        ' cmdImport_Click turns into the DataTable position.
                        dgvDB.Rows.Add("", CSV_Prop.Substring(0, ind), "", "", dtb_TableData.Rows(i)("Column_NAME"), dtb_TableData.Rows(i)("Column_ID"), CSV_Prop.Substring(ind, CSV_Prop.Length - ind))
                    Else
                        dgvDB.Rows.Add("", dtb_TableData.Rows(i)("PropertyValue"), "", "", dtb_TableData.Rows(i)("Column_NAME"), dtb_TableData.Rows(i)("Column_ID"), "")
                    End If
                Next

                dtb_TableData.Dispose()

            End If

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmbTable_SelectedIndexChanged", exc.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        Finally
            objCon.Dispose()
            objDa.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the IN clause of importable columns for the selected table. Columns outside a list
    ''' never reach dgvDB, so they cannot be imported. The grid still follows column_id order, not
    ''' the order written here, and checkMustItem's fixed row positions depend on that order. A
    ''' table name outside the five gives an empty string.
    ''' </summary>
    Private Function CreateInQuery() As String
        Dim inQuery As String = String.Empty
        Dim tableName As String = cmbTable.SelectedValue.ToString

        If tableName = CompanyInfoName Then
            inQuery = "IN('CompanyCD', 'CorporatePrivate', 'CorporateType', 'CorporateTypePos', 'TRN', 'DaihyouExecutive', 'DaihyouNM', 'DaihyouKana', 'OfficeCityCD', 'OfficeAddress', 'ZipCD', 'Address1', 'Address2', 'FormationDate', 'KessanDate', 'InitiationDate', 'Address1Kana', 'Address2Kana', 'MailAddress', 'RegionalBureauCD', 'ManagerKana', 'TRNKana', 'Tel', 'Fax', 'LicenseNumber1', 'LicenseNumber2', 'LicenseNumber3', 'ExpirationDate', 'LicenseHoldersCD', 'LicenseType', 'AfterLicenseHoldersCD', 'SearchKey', 'CurUnit', 'ClosedFlg')"
        ElseIf tableName = StaffMstName Then
            inQuery = "IN('BelongCompanyCD', 'StaffCD', 'NM', 'StaffKana', 'Sex', 'JobType', 'EngineerFlg', 'ExecutiveFlg', 'FullTimeFlg', 'FullTimeEngineerFlg', 'FullTimeWorkType', 'CheifEngineerFlg', 'ChiefWorkType', 'ExecutiveNM', 'OfficeCD', 'ZipCD', 'Address1', 'Address2', 'Birthday', 'JoinedDate', 'LeaveDate', 'Note', 'EmployeeNo', 'JoinedNend', 'Seq', 'FullTimeTradingChiefFlag', 'AdviserFlag', 'EmployeeFlag', 'StockHolderFlag', 'RosterRanking', 'ShootingDate', 'BiographyPrintingFlag', 'EmployeeNumber2', 'CityCD', 'ExecutiveCD', 'Tel', 'Fax', 'JobTitle', 'JobTitle2')"
        ElseIf tableName = OfficeMstName Then
            inQuery = "IN('CompanyCD', 'OfficeCD', 'OfficeNM', 'CityCD', 'ZipCD', 'Address1', 'Address2', 'CentralOfficeFlg', 'Seq', 'Tel', 'Fax', 'OfficeNMKana', 'OfficeCityCD', 'OfficeAddress', 'Transport', 'Station', 'StructureName', 'TimeRequired', 'OwnerType', 'Owner', 'CountractPartner', 'ContractDate', 'ContractFrom', 'ContractTo', 'AutoUpdate', 'Used', 'ApplicantAddress', 'ApplicantCityCD')"
        ElseIf tableName = UserStaffName Then
            inQuery = "IN('UserStaffCD', 'UserStaffNM', 'ZipCD', 'Address', 'Tel', 'Fax', 'Pass')"
        ElseIf tableName = UserInfoName Then
            inQuery = "IN('UserNM', 'ZipCD', 'Address1', 'Address2', 'DaihyouNM', 'MemberNo1', 'DaihyouExecutive', 'Tel', 'Fax', 'HomeAddress1', 'HomeAddress2', 'DaihyouKana')"
        End If

        Return inQuery
    End Function

    ''' <summary>
    ''' Reads every table with a table-level extended property (minor_id 0), then keeps only the
    ''' five import tables. They are sorted by the property text, and TB_ is removed from that text
    ''' for display.
    ''' </summary>
    Private Sub Set_cmbTableData(DBds As DataSet)
        'プロパティ持ちテーブルリストの検索用クエリ
        Dim SelectPropertyQuery As String = "SELECT t.name AS TABLE_NAME, ep.value AS COMMENT FROM sys.tables t, sys.extended_properties ep WHERE t.object_id = ep.major_id AND ep.minor_id = 0"
        Dim SelectOrderQuery As String = " ORDER BY ep.value"
        'プロパティ持ちテーブルリストの検索用クエリ
        Dim objCon As New OleDb.OleDbConnection
        Dim objDa As New OleDb.OleDbDataAdapter

        Try
            '接続文字列セット
            objCon.ConnectionString = gstrCon

            objDa.SelectCommand = New OleDb.OleDbCommand(SelectPropertyQuery & SelectOrderQuery, objCon)

            'データセットのデータをクリア
            DBds.Clear()
            ' The first Fill gives DBds its TABLE_NAME and COMMENT columns. Its rows are cleared
            ' further down and replaced by the filtered copies.
            objDa.Fill(DBds)

            'プロパティ持ちテーブルの絞込/ソートを行うための情報を取得する               
            Dim ds As New DataSet
            ' A second Fill into ds supplies the rows that are filtered and sorted in memory.
            objDa.Fill(ds)

            '表示対象のテーブルがプロパティ持ちテーブルの抽出処理
            '抽出条件作成
            Dim RowSelect As String = String.Format("TABLE_NAME IN('{0}','{1}','{2}','{3}','{4}')", CompanyInfoName, StaffMstName, OfficeMstName, UserStaffName, UserInfoName)
            'ソート条件作成
            Dim Sort As String = "COMMENT"
            '取得レコードソート
            DBds.Tables(0).Clear()
            ' Select keeps the five table names and sorts by COMMENT, the property text, before
            ' the TB_ prefix is removed.
            Dim dr() As DataRow = ds.Tables(0).Select(RowSelect, Sort)
            '抽出レコード分ループ
            For Each rowObj As DataRow In dr
                ' Every TB_ in the caption is removed, so a caption TB_会社 shows as 会社. The change
                ' is made on the ds row before ImportRow copies it into DBds.
                rowObj(1) = Replace(rowObj(1), "TB_", "")
                DBds.Tables(0).ImportRow(rowObj)
            Next

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - Set_cmbTableData", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")

        Finally
            'コネクションクローズ
            objCon.Dispose()
            objDa.Dispose()

        End Try

    End Sub
    'チェックボックスのチェック処理
    Private Sub cmdSelect_Click(sender As Object, e As EventArgs) Handles cmdSelect.Click
        Try
            'CSVファイル選択チェック
            If Not (checkCsvFile()) Then
                Exit Sub
            End If

            'CSVグリッドの選択項目数が１つである前提とする
            Dim strCSVNum As String
            Dim strCSVItem As String

            strCSVNum = dgvCSV.SelectedCells(0).Value
            strCSVItem = dgvCSV.SelectedCells(1).Value
            'かぶらずに選択されたCSV項目　チェックOK
            If dgvDB.SelectedCells(0).Value <> "" Then
                If MsgBox("上書きします。よろしいですか？", MsgBoxStyle.YesNo, "上書き") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
            dgvDB.SelectedCells(2).Value = strCSVNum
            dgvDB.SelectedCells(3).Value = strCSVItem
            ' The mark is set last. cmdImport_Click converts only rows whose first column holds *.
            dgvDB.SelectedCells(0).Value = "*"
        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdSelect_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdRelease_Click(sender As Object, e As EventArgs) Handles cmdRelease.Click
        Try
            '紐付けなしならメッセージだし終了
            If dgvDB.SelectedCells(0).Value = "" Then
                MsgBox("紐付けがされていません。処理を中止します。", MsgBoxStyle.OkOnly, "処理の中止")
                Exit Sub
            End If

            '紐付け確認
            If MsgBox("紐付けを解除します。よろしいですか？", MsgBoxStyle.YesNo, "解除") = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The cells are set to Nothing rather than an empty string. In the late-bound
            ' comparisons elsewhere, Nothing equals "", so the row counts as unlinked.
            dgvDB.SelectedCells(0).Value = Nothing
            dgvDB.SelectedCells(2).Value = Nothing
            dgvDB.SelectedCells(3).Value = Nothing

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdRelease_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdAutoSelect_Click(sender As Object, e As EventArgs) Handles cmdAutoSelect.Click
        Try
            Dim DbHenkan As String = ""
            'CSVファイル選択チェック
            If Not (checkCsvFile()) Then
                Exit Sub
            End If

            'CSV側とDB側の項目の突合せ
            Dim strCSVNum As String
            Dim strCSVItem As String

            ' All links are cleared first, so automatic matching replaces any manual links instead
            ' of adding to them.
            Call AllRelease()

            For i As Integer = 0 To dgvCSV.RowCount - 1
                strCSVNum = dgvCSV.Item("CsvNumBer", i).Value
                strCSVItem = dgvCSV.Item("CsvItem", i).Value

                For j As Integer = 0 To dgvDB.RowCount - 1
                    ' Each CSV column links to the first DB row whose DbItem or DbItem_E equals
                    ' its header exactly. A DB row can be taken again by a later CSV column: if
                    ' CSV 3 and CSV 7 share a header, that row ends up with number 7.
                    If (strCSVItem = dgvDB.Item("DbItem", j).Value) Or (strCSVItem = dgvDB.Item("DbItem_E", j).Value) Then
                        dgvDB.Item("DbCheck", j).Value = "*"
                        dgvDB.Item("DbCsvNumBer", j).Value = strCSVNum
                        dgvDB.Item("DbCsvItem", j).Value = strCSVItem
                        Exit For
                    End If
                Next
            Next

            MsgBox("自動確定が終了しました。", MsgBoxStyle.OkOnly, "処理の終了")

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdAutoSelect_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdAllRelease_Click(sender As Object, e As EventArgs) Handles cmdAllRelease.Click
        Try
            Dim blnCheck As Boolean = False

            For j As Integer = 0 To dgvDB.RowCount - 1
                ' Any row with a CSV name counts as linked, and only then is the confirmation
                ' asked.
                If dgvDB.Item("DbCsvItem", j).Value <> "" Then
                    blnCheck = True
                    Exit For
                End If
            Next

            '紐付けなしならメッセージだし終了
            If Not (blnCheck) Then
                MsgBox("紐付けがされていません。処理を中止します。", MsgBoxStyle.OkOnly, "処理の中止")
                Exit Sub
            End If

            '紐付け確認
            If MsgBox("紐付けを全て解除します。よろしいですか？", MsgBoxStyle.YesNo, "解除") = MsgBoxResult.No Then
                Exit Sub
            End If

            Call AllRelease()


        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdAllRelease_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub
    ' 入力値チェック
    Private Function checkCsvFile() As Boolean
        'チェックボックス指定はいらない
        'CSVファイル選択後のチェック
        If lblCSVPath.Text = "" Then
            ' An empty path stops the import, select and auto-match buttons, and clears the CSV
            ' grid so nothing from an earlier file stays on screen.
            MsgBox("読み込み元となるCSVファイルを指定してください。", MsgBoxStyle.OkOnly, "処理の中止")
            dgvCSV.Rows.Clear()
            Return False
        End If

        '拡張子チェック
        If Strings.Right(lblCSVPath.Text, 3).ToLower = "csv" Then
        Else
            ' Only the last three characters are compared, ignoring case, so data.CSV passes and
            ' data.txt lands here.
            MsgBox("CSV以外のファイルが指定されています。" & vbNewLine & "CSVファイルを指定してください。", MsgBoxStyle.OkOnly, "処理の中止")
            dgvCSV.Rows.Clear()
            Return False
        End If

        Return True

    End Function

    Private Function checkMustItem() As Boolean

        Dim blnFlag As Boolean

        'DB項目とCSV項目の紐付け状況を退避
        blnFlag = False

        ' At least one row must have a linked CSV name before the required columns are checked.
        For i As Integer = 0 To dgvDB.RowCount - 1
            If dgvDB.Item("DbCsvItem", i).Value <> "" Then
                blnFlag = True
                Exit For
            End If
        Next

        If Not blnFlag Then
            MsgBox("紐付けが0件です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
            Return False
        End If

        Dim strName As String
        strName = cmbTable.SelectedValue.ToString

        Select Case strName
            Case CompanyInfoName
                ' Required columns are checked by fixed dgvDB row positions, which follow
                ' column_id order among the listed columns. For TB_CompanyInfo these are rows 0
                ' and 5, and the messages name the company code and the trade name.
                If dgvDB.Item("DbCsvItem", 0).Value = "" Then
                    MsgBox("会社コードは必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

                If dgvDB.Item("DbCsvItem", 5).Value = "" Then
                    MsgBox("商号又は名称は必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

            Case StaffMstName
                If dgvDB.Item("DbCsvItem", 0).Value = "" Then
                    MsgBox("所属会社コードは必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

                If dgvDB.Item("DbCsvItem", 2).Value = "" Then
                    MsgBox("氏名は必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

            Case OfficeMstName
                If dgvDB.Item("DbCsvItem", 0).Value = "" Then
                    MsgBox("会社コードは必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

                If dgvDB.Item("DbCsvItem", 2).Value = "" Then
                    MsgBox("営業所名は必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

            Case UserStaffName
                If dgvDB.Item("DbCsvItem", 0).Value = "" Then
                    MsgBox("事務所職員コードは必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If
                If dgvDB.Item("DbCsvItem", 1).Value = "" Then
                    MsgBox("事務所職員名は必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If

            Case UserInfoName
                If dgvDB.Item("DbCsvItem", 0).Value = "" Then
                    MsgBox("ユーザー名は必須項目です。紐付けを行ってください。", MsgBoxStyle.OkOnly, "処理の中止")
                    Return False
                End If
        End Select

        Return True

    End Function

    Private Sub AllRelease()
        Try
            For j As Integer = 0 To dgvDB.RowCount - 1
                dgvDB.Item("DbCheck", j).Value = ""
                dgvDB.Item("DbCsvNumBer", j).Value = ""
                dgvDB.Item("DbCsvItem", j).Value = ""
            Next j
        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdAllRelease_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on mobjCon, so it must be called after dbConnect and inside the import's scope. ISNULL
    ''' turns an empty table into 0, so the first office then gets 1.
    ''' </summary>
    Private Function GetMaxOfficeCD() As Long
        Dim objCom As New OleDb.OleDbCommand
        Dim MaxOfficeCd As Long = 0

        objCom.Connection = mobjCon

        objCom.CommandText = "SELECT ISNULL(MAX(OfficeCD),0) + 1 FROM TB_OfficeMst ;"
        MaxOfficeCd = CLng(objCom.ExecuteScalar())

        objCom.Dispose()

        Return MaxOfficeCd

    End Function

    ''' <summary>
    ''' Same query shape for StaffCD: an empty TB_StaffMst gives 1, and a MAX of 500 gives 501.
    ''' </summary>
    Private Function GetMaxStaffCD() As Long
        Dim objCom As New OleDb.OleDbCommand
        Dim MaxStaffCd As Long = 0

        objCom.Connection = mobjCon

        objCom.CommandText = "SELECT ISNULL(MAX(StaffCD),0) + 1 FROM TB_StaffMst ;"
        MaxStaffCd = CLng(objCom.ExecuteScalar())

        objCom.Dispose()

        Return MaxStaffCd

    End Function

    Private Sub cmdParSave_Click(sender As Object, e As EventArgs) Handles cmdParSave.Click
        Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()

        Try
            ' Saving needs a selected CSV path, which is written to the file together with the
            ' table name and both grids.
            If lblCSVPath.Text = "" Then
                MsgBox("CSVファイルを選択してください。", MsgBoxStyle.OkOnly, "処理の中止")
                Exit Sub
            End If
            'デフォルトのファイル名に取込先テーブル名を使用
            saveFileDialog.FileName = "CSV取込パターン_" & cmbTable.Text.ToString() & ".xml"
            'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
            saveFileDialog.RestoreDirectory = True
            'パスが存在しない場合の警告表示は行わない
            saveFileDialog.CheckPathExists = False
            'ファイルが存在しない場合の警告表示は行わない
            saveFileDialog.CheckFileExists = False
            '新規作成時の確認表示は行わない
            saveFileDialog.CreatePrompt = False
            'ファイルが既に存在する場合、警告表示を行う
            saveFileDialog.OverwritePrompt = True
            '拡張子が省略された場合は自動的に付加する
            saveFileDialog.AddExtension = True
            '初期表示するフォルダパスをセット
            saveFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            'ファイルフィルタ
            saveFileDialog.Filter = "xmlファイル(*.xml)|*.xml"
            saveFileDialog.FilterIndex = 1
            saveFileDialog.Title = "保存先ファイルを選択してください"

            If saveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                Dim xmlDoc As System.Xml.Linq.XDocument = New System.Xml.Linq.XDocument
                'エンコードを指定してXML宣言を追加
                Dim xmldcl As System.Xml.Linq.XDeclaration = New System.Xml.Linq.XDeclaration("1.0", "UTF-8", True)
                xmlDoc.Declaration = xmldcl
                'ルート要素「root」を作成 
                Dim xmlRoot As XElement = New XElement("root")
                xmlDoc.Add(xmlRoot)

                'CSV読込パス
                Dim xmlCSVFILE As XElement = New XElement("CSVFP")
                ' CSVFP and TName carry their value in an attr attribute. dgvCSV and dgvDB hold
                ' one ItemN child per grid row, with N counting from 1, and each child's text
                ' joins the cells with commas. cmdParRead_Click reads these back by element name
                ' and comma position.
                Dim xmlCSVFILEAttrs As XAttribute = New XAttribute("attr", lblCSVPath.Text)
                xmlCSVFILE.Add(xmlCSVFILEAttrs)
                xmlRoot.Add(xmlCSVFILE)

                'DBテーブル選択値
                Dim xmlTNAME As XElement = New XElement("TName")
                Dim xmlTNAMEAttrs As XAttribute = New XAttribute("attr", cmbTable.SelectedValue.ToString)
                xmlTNAME.Add(xmlTNAMEAttrs)
                xmlRoot.Add(xmlTNAME)

                Dim xmlCSVGridRow As XElement
                'csv一覧行数 
                Dim xmlCSVGrid As XElement = New XElement("dgvCSV")
                Dim xmlCSVGridAttrs As XAttribute = New XAttribute("attr", "dgvcsv")
                xmlCSVGrid.Add(xmlCSVGridAttrs)
                xmlRoot.Add(xmlCSVGrid)

                For i = 0 To dgvCSV.RowCount - 1
                    xmlCSVGridRow = New XElement("Item" & CStr(i + 1))
                    ' Two values per CSV row: the number, then the header name.
                    xmlCSVGridRow.Value = dgvCSV(0, i).Value & "," & dgvCSV(1, i).Value
                    xmlCSVGrid.Add(xmlCSVGridRow)
                Next i

                Dim xmlDBGridRow As XElement
                'DB一覧行数 
                Dim xmlDBGrid As XElement = New XElement("dgvDB")
                Dim xmlDBGridAttrs As XAttribute = New XAttribute("attr", "dgvdb")
                xmlDBGrid.Add(xmlDBGridAttrs)
                xmlRoot.Add(xmlDBGrid)

                For i = 0 To dgvDB.RowCount - 1
                    xmlDBGridRow = New XElement("Item" & CStr(i + 1))
                    ' All seven DB grid columns are written in order: mark, caption, CSV number,
                    ' CSV name, column name, column_id and explanation. Empty cells become empty
                    ' fields.
                    xmlDBGridRow.Value = dgvDB(0, i).Value & "," & dgvDB(1, i).Value & "," & dgvDB(2, i).Value & "," & dgvDB(3, i).Value & "," & dgvDB(4, i).Value & "," & dgvDB(5, i).Value & "," & dgvDB(6, i).Value
                    xmlDBGrid.Add(xmlDBGridRow)
                Next i

                'パラメータを保存
                xmlDoc.Save(saveFileDialog.FileName)

                MsgBox("パラメータファイルを保存しました。", MsgBoxStyle.OkOnly, "処理の終了")

            End If

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdParSave_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Finally
            saveFileDialog.Dispose()
        End Try

    End Sub

    Private Sub cmdParRead_Click(sender As Object, e As EventArgs) Handles cmdParRead.Click

        Dim fileDialog As OpenFileDialog = New OpenFileDialog()
        Try
            'ダイアログのオプション
            fileDialog.FileName = "*.xml"
            fileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            fileDialog.Filter = "xmlファイル(*.xml)|*.xml|すべてのファイル(*.*)|*.*"
            fileDialog.FilterIndex = 1
            fileDialog.Title = "ファイルを選択してください"
            fileDialog.RestoreDirectory = True
            fileDialog.CheckFileExists = True
            fileDialog.CheckPathExists = True

            'パラメータフォルダ内のxmlファイルを開く
            If fileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

                'csv一覧 初期化
                dgvCSV.Rows.Clear()

                Dim xmlDoc As System.Xml.XmlDocument = New System.Xml.XmlDocument()
                ' With no resolver, the document loads without fetching any external DTD or entity
                ' the file may name.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(fileDialog.FileName)

                Dim xmlRoot As System.Xml.XmlElement = xmlDoc.DocumentElement

                'CSVファイルパス
                Dim xmlCSVPATH As System.Xml.XmlElement = CType(xmlRoot("CSVFP"), System.Xml.XmlElement)
                ' Only the path is restored; the CSV file itself is not read again, and dgvCSV is
                ' rebuilt from the saved header below.
                lblCSVPath.Text = xmlCSVPATH.GetAttribute("attr").ToString


                'インポート先選択値
                Dim xmlTName As System.Xml.XmlElement = CType(xmlRoot("TName"), System.Xml.XmlElement)
                '選択値設定中はイベントを無効にする
                RemoveHandler cmbTable.SelectedIndexChanged, AddressOf cmbImport_SelectedIndexChanged
                ' The handler is detached while the table is set, so the DB grid is not rebuilt
                ' from the catalog. Its rows, links included, come from the file instead.
                cmbTable.SelectedValue = xmlTName.GetAttribute("attr").ToString
                AddHandler cmbTable.SelectedIndexChanged, AddressOf cmbImport_SelectedIndexChanged


                'テーブル一覧再表示
                dgvDB.Rows.Clear()

                Dim str() As String = Nothing

                'csv一覧のデータを読込
                For i = 0 To xmlRoot("dgvCSV").ChildNodes.Count - 1
                    str = Split(xmlRoot("dgvCSV").ChildNodes(i).InnerText.ToString(), ",")
                    dgvCSV.Rows.Add(str(0).ToString(), str(1).ToString())
                Next

                'DB一覧のデータを読込
                For i = 0 To xmlRoot("dgvDB").ChildNodes.Count - 1
                    str = Split(xmlRoot("dgvDB").ChildNodes(i).InnerText.ToString(), ",")
                    ' Each DB item needs seven comma-separated parts. A shorter one throws, the
                    ' error is logged, and the grids keep only the rows added before it.
                    dgvDB.Rows.Add(str(0).ToString(), str(1).ToString(), str(2).ToString(), str(3).ToString(), str(4).ToString(), str(5).ToString(), str(6).ToString())
                Next

            End If

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdParRead_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Finally
            fileDialog.Dispose()
        End Try
    End Sub

    Private Sub dgvDB_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvDB.CellDoubleClick

        ' Row 0 is excluded along with the header row (-1), so its mark changes only through the
        ' buttons.
        If e.RowIndex > 0 Then
            If dgvDB.Item(0, e.RowIndex).Value = "*" Then
                dgvDB.Item(0, e.RowIndex).Value = ""
            Else
                ' A mark is set only when both the CSV number and the CSV name are present, so a
                ' double click never marks a row that has no link.
                If (dgvDB.Item(2, e.RowIndex).Value <> "") And (dgvDB.Item(3, e.RowIndex).Value <> "") Then
                    dgvDB.Item(0, e.RowIndex).Value = "*"
                End If
            End If
        End If

    End Sub

    Private Sub cmdTmpWrite_Click(sender As Object, e As EventArgs) Handles cmdTmpWrite.Click
        Dim dlg As SaveFileDialog = New SaveFileDialog()

        Try
            'ダイアログのオプション
            'ファイル名初期値
            dlg.FileName = cmbTable.Text & ".csv"
            '初期表示するフォルダパスをセット
            dlg.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
            'CSVファイルをフィルタ
            dlg.Filter = "csvファイル(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            dlg.FilterIndex = 1
            dlg.Title = "ファイルを選択してください"
            'ダイアログを閉じる前に現在選択フォルダを復元するかどうか
            dlg.RestoreDirectory = True
            '存在しないファイルも指定できるようにする
            dlg.CheckFileExists = False
            'ファイルもしくはフォルダのパスが存在しない場合、警告表示を行う
            dlg.CheckPathExists = True

            If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim i_cnt As Boolean = False
                ' Writes a single line: the column-1 caption of every DB row, in grid order,
                ' separated by commas, with no line break at the end. A caption that is exactly ID
                ' is written as 'ID', and an empty cell gives an empty field.
                Dim sw As New System.IO.StreamWriter(dlg.FileName, False, System.Text.Encoding.GetEncoding("SHIFT-JIS"))
                For intA As Integer = 0 To dgvDB.Rows.Count - 1
                    Dim vCell As DataGridViewCell = dgvDB.Rows(intA).Cells(1)
                    Dim value As Object = vCell.Value
                    Dim temp As String = ""
                    'CSVデータ出力時の項目補正対応
                    If i_cnt Then
                        temp = ","
                    End If
                    If value IsNot Nothing Then
                        If value = "ID" Then
                            temp = temp + "'"
                            temp = temp + value.ToString()
                            temp = temp + "'"
                        Else
                            temp = temp + value.ToString()
                        End If
                    End If
                    sw.Write(temp)
                    i_cnt = True
                Next intA

                sw.Close()

            Else 'キャンセルの場合
                Exit Sub
            End If

            MsgBox("テンプレートを出力しました。", MsgBoxStyle.OkOnly, "処理の終了")

        Catch exc As Exception
            gErrMsg("frmCSVImport2 - cmdTmpWrite_Click", exc.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Finally
            dlg.Dispose()
        End Try
    End Sub

    Private Sub dgvDB_SelectionChanged(sender As Object, e As EventArgs) Handles dgvDB.SelectionChanged
        ' Column 6 holds the explanation split off in cmbImport_SelectedIndexChanged. Mono raises this
        ' while Rows.Add selects a new row, before its values are set.
        Me.txtItemExplanation.Text = CStr(dgvDB.Item(6, dgvDB.CurrentRow.Index).Value)
    End Sub

End Class
