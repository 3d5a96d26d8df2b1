''' <summary>
''' Brings an existing database's rows up to date by running fix-up SQL chosen from the version
''' number passed to gUpdateRecordCDE. That method opens one OleDb connection from gstrCon and runs,
''' in order, every version block whose threshold the given version is at or below, so an older
''' version gets all later blocks too. Each statement goes through gstrDoSQL, which swallows
''' failures and returns the failing SQL text after an error marker. mDoSelectSQL reads one column
''' of a table and rewrites its 28-character values. All returned error texts are concatenated, and
''' if any exist they are reported once through gErrMsg with stop severity before the connection is
''' closed.
''' </summary>
Module mdlDBUpdate

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    ''' <summary>
    ''' Example: decAppVersion 2.6 skips the first block and runs the 2.7, 3.2 and 3.8 blocks, while
    ''' 3.9 runs none, leaves strErr empty and raises nothing.
    ''' </summary>
    Public Sub gUpdateRecordCDE(decAppVersion As Decimal)

        Dim strSQLDB As String = String.Empty                          ' SQL文保存用
        Dim strErr As String = String.Empty                            ' エラー保存

        Dim cnCon As New OleDb.OleDbConnection(gstrCon)
        cnCon.Open()

        Try
            'Ver2.5より前の場合の処理
            If Convert.ToDouble(decAppVersion) <= 2.5 Then

                '帳票名称マスターの変更
                strSQLDB = "UPDATE T_PrtDocList SET DocNM = '役員等の一覧表' WHERE PrtDocListCD = 121;"
                ' The statements are sent as one command text, so a failure in any of them is
                ' reported as a single error entry holding the whole batch.
                strSQLDB = strSQLDB & "UPDATE T_PrtDocList SET DocNM = '許可申請者の住所、生年月日等に関する調書' WHERE PrtDocListCD = 112;"
                strSQLDB = strSQLDB & "UPDATE T_PrtDocList SET DocNM = '建設業法施行令第３条に規定する使用人の住所、生年月日等に関する調書' WHERE PrtDocListCD = 111;"


                '工事種類ごとの政令第３条に規定する使用人マスタ(081020)の変更
                strSQLDB = strSQLDB & "UPDATE T_PrtDocList SET MustApplyKbn12 = '',MustApplyKbn37 = '',MustApplyKbn5 = '',MustApplyKbn4689 = '',ApplyKbnCorporate='×',ApplyKbnPrivate='×' WHERE PrtDocListCD = 108;"

                ' gstrDoSQL returns an empty string on success, so appending its result collects
                ' only failures.
                strErr &= gstrDoSQL(strSQLDB, cnCon)

            End If

            'Ver2.7より前の場合の処理
            If Convert.ToDouble(decAppVersion) <= 2.7 Then

                '販売代理証明書の帳票名称の変更
                strSQLDB = "UPDATE T_AD_MakeDocMst SET DocNM = '販売証明書' WHERE FromFileNM='F208T33';"
                strErr &= gstrDoSQL(strSQLDB, cnCon)

                '代理申請者マスターの変更
                strSQLDB = "UPDATE T_ApplicantRelation SET ApplicantRelation = '法定代理人の役員等' WHERE ID = 4;"
                strErr &= gstrDoSQL(strSQLDB, cnCon)

            End If

            'Ver3.3より前の場合の処理
            If Convert.ToDouble(decAppVersion) <= 3.2 Then

                '県・政令指定都市マスター(0504)の内容修正
                strSQLDB = "UPDATE T_PrefMst SET GovernorNM = '太田　昭宏',UpdDate='2015/06/03' WHERE PrefCD=0;"
                ' The block condition compares with 3.2, so a version such as 3.25 does not run
                ' these updates; the leading space keeps each appended statement separate from the
                ' previous semicolon.
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '内堀　雅雄',UpdDate='2015/06/03' WHERE PrefCD=7;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '舛添　要一',UpdDate='2015/06/03' WHERE PrefCD=13;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '後藤　斎',UpdDate='2015/06/03' WHERE PrefCD=19;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '三日月　大造',UpdDate='2015/06/03' WHERE PrefCD=25;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '伊原木　隆太',UpdDate='2015/06/03' WHERE PrefCD=33;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '村岡　嗣政',UpdDate='2015/06/03' WHERE PrefCD=35;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '山口　祥義',UpdDate='2015/06/03' WHERE PrefCD=41;"
                strSQLDB = strSQLDB & " UPDATE T_PrefMst SET GovernorNM = '翁長　雄志',UpdDate='2015/06/03' WHERE PrefCD=47;"

                strErr &= gstrDoSQL(strSQLDB, cnCon)

            End If

            'Ver3.9より前の処理(Aldevo)
            If Convert.ToDouble(decAppVersion) <= 3.8 Then

                'データの更新処理
                strErr &= mDoSelectSQL(cnCon, "T_CompanyInfo", "LicenseWorkType")
                ' Each call pads qualifying codes in one table column; a failure in one column is
                ' collected and the remaining calls still run.
                strErr &= mDoSelectSQL(cnCon, "T_LicenseApply", "ApplyCD")
                strErr &= mDoSelectSQL(cnCon, "T_LicenseApply", "AftApplyCD")
                strErr &= mDoSelectSQL(cnCon, "T_LicenseApply", "UpdCD")
                strErr &= mDoSelectSQL(cnCon, "T_ManageAdminCert", "ApplyWorkTypeCD")
                strErr &= mDoSelectSQL(cnCon, "T_ManageReviewApply", "ReviewTargetConst")
                strErr &= mDoSelectSQL(cnCon, "T_OfficeMst", "Const")
                strErr &= mDoSelectSQL(cnCon, "T_OfficeMst", "AddApplyConst")
                strErr &= mDoSelectSQL(cnCon, "T_NewModModDocSub2", "BefModWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_NewModModDocSub2", "AftModWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "FullTimeWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "ChiefWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "WorkExpWorkTypeQuali001")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "WorkExpWorkTypeQuali002")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "WorkExpWorkTypeQuali003")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "WorkExpWorkTypeQuali004")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "WorkExpWorkTypeQuali099")
                strErr &= mDoSelectSQL(cnCon, "T_StaffMst", "WorkExpWorkTypeQuali064")
                strErr &= mDoSelectSQL(cnCon, "T_NewModFullTimeEngineerSub", "BefModWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_NewModFullTimeEngineerSub", "AftModWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_NewModNationalQualiSub", "BefModWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_NewModNationalQualiSub", "AftModWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_ModManegeAdminModAdd", "ApplyWorkTypeCD")
                strErr &= mDoSelectSQL(cnCon, "T_NewModCloseDoc", "ClosedWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_NewModCloseDoc", "LicenseWorkType")
                strErr &= mDoSelectSQL(cnCon, "T_OfficeList", "ConstPrtData")

                '申請者関係マスターの設定(Insert)
                strSQLDB = "DELETE FROM T_ApplicantRelation;"
                ' All rows are removed first so that inserting fixed IDs 1 to 4 below cannot
                ' collide with existing keys.
                strErr &= gstrDoSQL(strSQLDB, cnCon)

                ' IDENTITY_INSERT must be ON to write explicit values into an identity column, and
                ' it is turned OFF again at the end of the same batch.
                strSQLDB = "SET IDENTITY_INSERT T_ApplicantRelation ON;"
                strSQLDB = strSQLDB & "INSERT INTO T_ApplicantRelation(ID,ApplicantRelation) VALUES (1,'法定代理人の役員等'),"
                strSQLDB = strSQLDB & "(2,'本人'),"
                strSQLDB = strSQLDB & "(3,'法定代理人'),"
                strSQLDB = strSQLDB & "(4,'法定代理人の役員等');"
                strSQLDB = strSQLDB & "SET IDENTITY_INSERT T_ApplicantRelation OFF;"
                strErr &= gstrDoSQL(strSQLDB, cnCon)

            End If

            ' Throwing here sends any collected failure text to the Catch block, so it is reported
            ' once after every block has run.
            If strErr <> String.Empty Then Throw New ApplicationException(strErr)

        Catch ex As Exception
            ' strErr holds the failing SQL text of every step that failed, each after
            ' "UPDATE文エラー:", or is empty when the exception came from elsewhere.
            Call gErrMsg("mdlDBUpdate - gUpdateRecordCDE", strErr & "エラーが発生しました。処理を中断します", mdlMassage.enmErrMsg.errStop, "")
        Finally
            ' Runs whether or not an error occurred.
            cnCon.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Runs one non-query command on the caller's already open connection and returns an empty
    ''' string on success, or the error marker followed by the SQL text; exceptions from the command
    ''' never reach the caller.
    ''' </summary>
    Public Function gstrDoSQL(strSQL As String, objCon As OleDb.OleDbConnection) As String

        Dim strSQLDB As String = String.Empty

        Try
            Dim cmdCom As New OleDb.OleDbCommand(strSQL, objCon)
            cmdCom.ExecuteNonQuery()
        Catch ex As Exception
            strSQLDB = "UPDATE文エラー:" & strSQL
        End Try


        Return strSQLDB

    End Function


    ''' <summary>
    ''' データ取得処理構文
    ''' </summary>
    ''' <param name="objCon">コネクション(接続情報)</param>
    ''' <param name="strTableName">テーブル名</param>
    ''' <param name="strFieldName">変換項目名</param>
    ''' <returns></returns>
    Private Function mDoSelectSQL(objCon As OleDb.OleDbConnection, strTableName As String, strFieldName As String) As String

        Dim strSQLDB As String = String.Empty                          ' SQL文保存用
        Dim strSQL As String = String.Empty

        Dim daDat As New OleDb.OleDbDataAdapter
        Dim dsDat As New DataSet

        Try

            Dim dtDat As DataTable                                         ' データテーブル
            Dim dvDat As DataView                                          ' データ ビュー
            Dim strKigon As String = String.Empty                          ' 変換項目値
            Dim intCount As Integer = 0                                    ' ループカウンター

            ' The table must have an ID column; rows come back ordered by ID and are updated one
            ' at a time by that key.
            strSQL = "SELECT ID," & strFieldName & " FROM " & strTableName & " Order By ID;"

            daDat.SelectCommand = New OleDb.OleDbCommand(strSQL, objCon)
            dsDat.Clear()
            daDat.Fill(dsDat)

            dtDat = dsDat.Tables(0)
            dvDat = dtDat.DefaultView

            ' データセットからデータビューを取得 
            If dtDat.Rows.Count <> 0 Then
                ' The view is the table's unsorted, unfiltered DefaultView, so index intCount
                ' addresses the same row in both.
                For intCount = 0 To dtDat.Rows.Count - 1

                    ' 変換項目値取得
                    strKigon = mclsCP.gvarNullToZero(dvDat.Item(intCount).Item(strFieldName))

                    ' Only values exactly 28 characters long are changed. For example, a
                    ' 28-character code becomes 29 characters by appending "0", while a value that
                    ' is already 29 characters is skipped, so running the block again does not pad
                    ' twice.
                    If Len(strKigon) = 28 Then

                        strKigon = strKigon & "0"

                        ' The padded value is written as a quoted string literal, and the row is
                        ' matched by the ID read from the same view row.
                        strSQL = "UPDATE " & strTableName & " SET " & strFieldName & " = '" & strKigon & "' WHERE ID = " & mclsCP.gvarNullToZero(dvDat.Item(intCount).Item("ID")) & ";"
                        ' Per-row failures are appended without stopping the loop, so one bad row
                        ' does not block the rest of the column.
                        strSQLDB &= gstrDoSQL(strSQL, objCon)

                    End If

                Next intCount
            End If

            ' Reached only when the select and loop finish without an exception.
            dtDat.Clear()                                                  ' テーブルクリア
            dvDat.Dispose()                                                ' ビュー破棄

        Catch ex As Exception

            ' On an exception, any per-row errors collected so far are replaced by the last SQL
            ' text built, which is either the SELECT or the latest UPDATE.
            strSQLDB = "UPDATE文エラー:" & strSQL

        End Try

        Return strSQLDB

    End Function

End Module
