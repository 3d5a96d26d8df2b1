' Loads the current company's business, group and staff rows into form datasets, computes next IDs
' for TB_Business and TB_Group, and writes the asset record and group memberships back through
' clsDatabase. Every query is filtered or stamped with mlngCompanyCD. The business and group
' loaders fill two datasets each: one for display, and one that keeps the rows as they stood at
' load time. SaveGroup compares the grid with that second dataset, cntmdsGroup, to decide what to
' insert, update or delete, so cntmdsGroup must already be filled when it runs. Failures while
' loading or getting an ID are logged and rethrown as CompanyInfoException; failures while saving
' are logged and not rethrown.
Imports GrapeCity.Win.MultiRow
Imports GrapeCity.Win.MultiRow.InputMan
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    '****************************************************************************************************
    'メンバー変数
    '****************************************************************************************************

    Private Function GetBusinessID() As Long
        ' Returns the next business ID as the current maximum ID plus one. For example, stored IDs
        ' 1 to 7 give 8, and an empty table gives ISNULL(NULL,0)+1 = 1. Any failure is logged and
        ' turned into CompanyInfoException, so a caller only receives a value after a successful
        ' query.
        Dim objCommand As New OleDbCommand
        Dim objConnection As New OleDbConnection
        Dim lngBusinessID As Long

        Try

            '変数にコネクション文字列をセット
            objConnection.ConnectionString = gstrCon
            'コマンドオブジェクトにコネクションをセット
            objCommand.Connection = objConnection

            'コマンドにSQL文をセットする
            objCommand.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Business"
            'コネクションをオープンする
            mclsDB.dbConnect(objConnection)

            ' The connection was opened by mclsDB.dbConnect just above, and the Finally block
            ' closes it with dbClose. The Object result of ExecuteScalar is converted implicitly
            ' to Long.
            lngBusinessID = objCommand.ExecuteScalar

        Catch ex As Exception
            'エラーログファイル書き込み処理
            gErrMsg("frmCompanyInfo - GetBusinessID", ex.StackTrace, enmErrMsg.errStop, "")
            GetBusinessID = 0
            '2012.07.12 ここから
            Throw New CompanyInfoException
            '2012.07.12 ここまで
        Finally
            'コネクションのクローズ
            mclsDB.dbClose(objConnection)
            'コネクションオブジェクトの解放
            objConnection.Dispose()
            'コマンドオブジェクトの解放
            objCommand.Dispose()
        End Try

        Return lngBusinessID

    End Function
    ''' <summary>
    ''' Puts mrowBusiness into edit mode as soon as a cell is clicked.
    ''' </summary>
    Private Sub dgvBusiness_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        mrowBusiness.BeginEdit(True)
    End Sub
    ''' <summary>
    ''' Overwrites one TB_FORTUNE row, the one whose ID sits in the first row of mrowAddAssetRecord.
    ''' Each Price and Summary column takes the grid cell of the same name with a txt prefix. Prices
    ''' are sent as Money and summaries as NVarChar. Only row 0 is read.
    ''' </summary>
    Private Sub SaveAssetRecord()

        Dim clsDB As clsDatabase
        Dim strSQL As String
        Dim prmData As List(Of SqlParameter)


        '$001  Ov 2017/006/01 edit start 
        Try
            clsDB = New clsDatabase
            strSQL = "UPDATE TB_FORTUNE SET BelongCompanyCD=@BelongCompanyCD,CashDepositPrice=@CashDepositPrice,CashDepositSummary=@CashDepositSummary,SecuritiesPrice=@SecuritiesPrice,
                                          SecuritiesSummary=@SecuritiesSummary,AccountsReceivablePrice=@AccountsReceivablePrice,AccountsReceivableSummary=@AccountsReceivableSummary,LandPrice=@LandPrice,
                                          LandSummary=@LandSummary,BuildingPrice=@BuildingPrice,BuildingSummary=@BuildingSummary,FixturesPrice=@FixturesPrice,FixturesSummary=@FixturesSummary,
                                          RightPrice=@RightPrice,RightSummary=@RightSummary,OtherPrice=@OtherPrice,OtherSummary=@OtherSummary,LoanPrice=@LoanPrice,LoanSummary=@LoanSummary,
                                          AccountsPayablePrice=@AccountsPayablePrice,AccountsPayableSummary=@AccountsPayableSummary,DepositPrice=@DepositPrice,DepositSummary=@DepositSummary,
                                          AdvancePaymentPrice=@AdvancePaymentPrice,AdvancePaymentSummary=@AdvancePaymentSummary,OtherPrice2=@OtherPrice2,OtherSummary2=@OtherSummary2 WHERE ID=@ID"
            prmData = New List(Of SqlParameter)
            ' The ID must already be in row 0 of the grid. If it matches no stored row, the UPDATE
            ' affects no rows.
            prmData.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddAssetRecord.Rows(0).Cells("ID").Value
            ' BelongCompanyCD is rewritten with the form's company code on every save, even if the
            ' row already held it.
            prmData.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            prmData.AddSqlParameter(New SqlParameter("@CashDepositPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtCashDepositPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@CashDepositSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtCashDepositSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@SecuritiesPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtSecuritiesPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@SecuritiesSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtSecuritiesSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@AccountsReceivablePrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtAccountsReceivablePrice").Value
            prmData.AddSqlParameter(New SqlParameter("@AccountsReceivableSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtAccountsReceivableSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtLandPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@LandSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtLandSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@BuildingPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtBuildingPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@BuildingSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtBuildingSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@FixturesPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtFixturesPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@FixturesSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtFixturesSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@RightPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtRightPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@RightSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtRightSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@OtherPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtOtherPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@OtherSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtOtherSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@LoanPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtLoanPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@LoanSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtLoanSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@AccountsPayablePrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtAccountsPayablePrice").Value
            prmData.AddSqlParameter(New SqlParameter("@AccountsPayableSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtAccountsPayableSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@DepositPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtDepositPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@DepositSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtDepositSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@AdvancePaymentPrice", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtAdvancePaymentPrice").Value
            prmData.AddSqlParameter(New SqlParameter("@AdvancePaymentSummary", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtAdvancePaymentSummary").Value
            prmData.AddSqlParameter(New SqlParameter("@OtherPrice2", SqlDbType.Money)).Value = mrowAddAssetRecord.Rows(0).Cells("txtOtherPrice2").Value
            prmData.AddSqlParameter(New SqlParameter("@OtherSummary2", SqlDbType.NVarChar)).Value = mrowAddAssetRecord.Rows(0).Cells("txtOtherSummary2").Value
            ' The scalar result is ignored; the call only serves to run the UPDATE.
            clsDB.ExecuteScalar(strSQL, prmData)
        Catch ex As DBConcurrencyException
            ' Neither catch block rethrows, so the caller carries on after a failed save as it
            ' would after a successful one. A concurrency failure differs from other errors only
            ' by the gstrDBConcurrencyException text placed before the stack trace.
            Dim strFuncName As String = "frmCompanyInfo - SaveAssetRecord"
            gErrMsg(strFuncName, gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")
        Catch ex As Exception
            'エラーログファイル書き込み処理
            Dim strFuncName As String = "frmCompanyInfo - SaveAssetRecord"
            gErrMsg(strFuncName, ex.StackTrace, enmErrMsg.errStop, "")
        Finally

        End Try
        ' $001   Ov 2017/006/01 edit end
    End Sub
    ''' <summary>
    ''' Brings TB_Group in line with the mrowGroup grid. Every loop stops at Count - 2, so the last
    ''' grid row is never saved, and a count of 1 means the grid holds no data rows. The rows stored
    ''' before editing come from cntmdsGroup.Tables(0). Grid rows with no group chosen (DBNull in
    ''' cmbGroup) are skipped.
    ''' </summary>
    Private Sub SaveGroup()

        Try
            Dim clsDB As New clsDatabase
            Dim strSQL_Insert As String = "INSERT INTO TB_Group (BelongCompanyCD,GroupCD,SubscribeDate) VALUES (@BelongCompanyCD,@GroupCD,@SubscribeDate)"
            Dim strSQL_Update As String = "UPDATE TB_Group SET BelongCompanyCD=@BelongCompanyCD,GroupCD=@GroupCD,SubscribeDate=@SubscribeDate WHERE ID=@ID"
            Dim strSQL_Delete As String = "DELETE FROM TB_Group WHERE ID = @ID"
            Dim strSQL_DeleteAll As String = "DELETE FROM TB_Group WHERE BelongCompanyCD = @BelongCompanyCD"

            ' Case 1: the grid has no data rows but rows were stored, so every group row of the
            ' company is deleted. DeleteAll runs once per stored row; the first run removes them
            ' all and later runs match nothing. Both sides of the non-short-circuit And are always
            ' evaluated.
            If mrowGroup.Rows.Count = 1 And cntmdsGroup.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To cntmdsGroup.Tables(0).Rows.Count - 1
                    Dim prmData As New List(Of SqlParameter)
                    prmData.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    clsDB.ExecuteScalar(strSQL_DeleteAll, prmData)
                Next
            ElseIf cntmdsGroup.Tables(0).Rows.Count = 0 And mrowGroup.Rows.Count > 1 Then
                For i As Integer = 0 To mrowGroup.Rows.Count - 2
                    If IsDBNull(mrowGroup.Rows(i).Cells("cmbGroup").Value) Then Continue For
                    Dim prmData As New List(Of SqlParameter)
                    prmData.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    prmData.AddSqlParameter(New SqlParameter("@GroupCD", SqlDbType.Int)).Value = mrowGroup.Rows(i).Cells("cmbGroup").Value
                    prmData.AddSqlParameter(New SqlParameter("@SubscribeDate", SqlDbType.DateTime)).Value = mrowGroup.Rows(i).Cells("txtSubscribeDate").Value
                    clsDB.ExecuteScalar(strSQL_Insert, prmData)
                Next
            Else
                For i As Integer = 0 To mrowGroup.Rows.Count - 2
                    If IsDBNull(mrowGroup.Rows(i).Cells("cmbGroup").Value) Then Continue For
                    ' A row is updated only if its txtID is non-blank and DataTable.Select finds
                    ' that ID among the stored rows. Otherwise it is inserted as new. For example,
                    ' txtID "12" with a stored ID 12 gives UPDATE ... WHERE ID=12, while a blank
                    ' txtID gives an INSERT.
                    If Convert.ToString(mrowGroup.Rows(i).Cells("txtID").Value) <> "" AndAlso cntmdsGroup.Tables(0).Select("ID = '" & mrowGroup.Rows(i).Cells("txtID").Value & "'").Length > 0 Then
                        Dim prmData_Update As New List(Of SqlParameter)
                        prmData_Update.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mrowGroup.Rows(i).Cells("txtID").Value
                        prmData_Update.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        prmData_Update.AddSqlParameter(New SqlParameter("@GroupCD", SqlDbType.Int)).Value = mrowGroup.Rows(i).Cells("cmbGroup").Value
                        prmData_Update.AddSqlParameter(New SqlParameter("@SubscribeDate", SqlDbType.DateTime)).Value = mrowGroup.Rows(i).Cells("txtSubscribeDate").Value
                        clsDB.ExecuteScalar(strSQL_Update, prmData_Update)
                    Else

                        Dim prmData As New List(Of SqlParameter)
                        prmData.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        prmData.AddSqlParameter(New SqlParameter("@GroupCD", SqlDbType.Int)).Value = mrowGroup.Rows(i).Cells("cmbGroup").Value
                        prmData.AddSqlParameter(New SqlParameter("@SubscribeDate", SqlDbType.DateTime)).Value = mrowGroup.Rows(i).Cells("txtSubscribeDate").Value
                        clsDB.ExecuteScalar(strSQL_Insert, prmData)

                    End If
                Next
                ' Delete pass: each stored row is removed when no grid data row carries its ID.
                ' The inner loop exits on the first match. Reaching k = Count - 2 without a match
                ' triggers the DELETE, and the match test runs first, so a match on the last data
                ' row still exits. For example, with stored IDs 5 and 6 and grid rows holding
                ' txtID 5 and blank (Count = 3), ID 5 matches at k = 0 and ID 6 reaches k = 1
                ' unmatched and is deleted.
                For j As Integer = 0 To cntmdsGroup.Tables(0).Rows.Count - 1
                    For k As Integer = 0 To mrowGroup.Rows.Count - 2
                        If cntmdsGroup.Tables(0).Rows(j).Item("ID") = mrowGroup.Rows(k).Cells("txtID").Value Then Exit For
                        If k = mrowGroup.Rows.Count - 2 Then
                            Dim prmData As New List(Of SqlParameter)
                            prmData.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = cntmdsGroup.Tables(0).Rows(j).Item("ID")
                            clsDB.ExecuteScalar(strSQL_Delete, prmData)
                        End If
                    Next
                Next
            End If

            ' The form closes only after all statements have run without an exception. On any
            ' error it stays open with the user's edits intact.
            Me.Close()
        Catch ex As DBConcurrencyException
            'エラーログファイル書き込み処理
            Dim strFuncName As String = "frmCompanyInfo - cmdSaveClose_Click"
            gErrMsg(strFuncName, gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")

        Catch ex As Exception
            'エラーログファイル書き込み処理
            Dim strFuncName As String = "frmCompanyInfo - cmdSaveClose_Click"
            gErrMsg(strFuncName, ex.StackTrace, enmErrMsg.errStop, "")

        End Try

    End Sub
    ''' <summary>
    ''' Runs mstrBusinessSQL for the current company. It fills mdsBusiness, which is cleared first,
    ''' and then cntmds, which is filled without being cleared.
    ''' </summary>
    Private Sub Set_AllData_BusinessMst()

        Dim objConnection As New OleDbConnection
        Dim objDataAdapter As New OleDbDataAdapter
        Dim objParam As OleDbParameter

        Try

            objConnection.ConnectionString = gstrCon    'DB接続文字設定
            ' The connection is never opened explicitly: DbDataAdapter.Fill opens a closed
            ' connection itself and closes it again afterwards.
            objDataAdapter.SelectCommand = New OleDbCommand(mstrBusinessSQL, objConnection)
            ' OleDb binds parameters by position rather than by name, so this single value fills
            ' the first placeholder in mstrBusinessSQL.
            objParam = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)    'パラメータの設定
            objDataAdapter.SelectCommand.Parameters.Add(objParam)
            'リストをクリア
            mdsBusiness.Clear()
            'データセットにデータをセット
            objDataAdapter.Fill(mdsBusiness)
            ' The query is executed a second time to fill cntmds separately from the display
            ' dataset.
            objDataAdapter.Fill(cntmds)

        Catch ex As Exception
            'エラーログファイル書き込み処理
            gErrMsg("frmCompanyInfo - Set_AllData_BusinessMst", ex.StackTrace, enmErrMsg.errStop, "")
            '2012.07.12 ここから
            Throw New CompanyInfoException
            '2012.07.12 ここまで
        Finally
            'コネクションオブジェクトの解放
            objConnection.Dispose()
            ' Disposing the adapter does not dispose the OleDbCommand created for it; only the
            ' connection is disposed explicitly.
            objDataAdapter.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Loads the company's group rows the same way as the business rows. mrmdsGroup is cleared and
    ''' refilled for display. cntmdsGroup receives a second copy, which SaveGroup treats as the rows
    ''' stored before editing.
    ''' </summary>
    Private Sub Set_AllData_GroupMst()

        Dim objConnection As New OleDbConnection
        Dim objDataAdapter As New OleDbDataAdapter
        Dim objParam As OleDbParameter

        Try

            objConnection.ConnectionString = gstrCon    ' DB接続文字設定
            objDataAdapter.SelectCommand = New OleDbCommand(mstrGroupSQL, objConnection)
            objParam = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)    'パラメータの設定
            objDataAdapter.SelectCommand.Parameters.Add(objParam)
            'リストをクリア
            mrmdsGroup.Clear()
            'データセットにデータをセット
            objDataAdapter.Fill(mrmdsGroup)

            ' SaveGroup reads cntmdsGroup.Tables(0), so this fill must have run before a save.
            objDataAdapter.Fill(cntmdsGroup)

        Catch ex As Exception
            'エラーログファイル書き込み処理
            gErrMsg("frmCompanyInfo - Set_AllData_GroupMst", ex.StackTrace, enmErrMsg.errStop, "")
            '2012.07.12 ここから
            Throw New CompanyInfoException
            '2012.07.12 ここまで
        Finally
            'コネクションオブジェクトの解放
            objConnection.Dispose()
            objDataAdapter.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Loads staff rows for the current company into mdsStaff only. Unlike the business and group
    ''' loaders, it fills no second copy.
    ''' </summary>
    Private Sub Set_AllData_Staff()
        Dim objConnection As New OleDbConnection
        Dim objDataAdapter As New OleDbDataAdapter
        Dim objParam As OleDbParameter

        Try


            objConnection.ConnectionString = gstrCon    '変数にコネクション文字列をセット

            objDataAdapter.SelectCommand = New OleDbCommand(mstrStaffSQL, objConnection)
            objParam = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)    'パラメータの設定
            objDataAdapter.SelectCommand.Parameters.Add(objParam)
            mdsStaff.Clear()
            objDataAdapter.Fill(mdsStaff)

        Catch ex As Exception
            'エラーログファイル書き込み処理
            gErrMsg("frmCompanyInfo - Set_AllData_Staff", ex.StackTrace, enmErrMsg.errStop, "")
            ' Converts any load failure into CompanyInfoException after logging it, matching the
            ' other loaders.
            Throw New CompanyInfoException
        Finally
            'コネクションオブジェクトの解放
            objConnection.Dispose()
            objDataAdapter.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' Returns the next TB_Group ID as MAX(ID)+1, giving 1 for an empty table. It uses the same
    ''' open, execute, close and dispose sequence as GetBusinessID.
    ''' </summary>
    Private Function GetGroupID() As Long
        Dim objCommand As New OleDbCommand
        Dim objConnection As New OleDbConnection
        Dim lngGroupID As Long

        Try

            objConnection.ConnectionString = gstrCon   '変数にコネクション文字列をセット
            'コマンドオブジェクトにコネクションをセット
            objCommand.Connection = objConnection
            'コマンドにSQL文をセットする
            objCommand.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Group"
            'コネクションをオープンする
            mclsDB.dbConnect(objConnection)
            ' The value comes from a separate connection opened only for this query, so nothing is
            ' inserted or reserved here.
            lngGroupID = objCommand.ExecuteScalar

        Catch ex As Exception
            'エラーログファイル書き込み処理
            gErrMsg("frmCompanyInfo - GetGroupD", ex.StackTrace, enmErrMsg.errStop, "")
            GetGroupID = 0
            '2012.07.12 ここから
            Throw New CompanyInfoException
            '2012.07.12 ここまで
        Finally
            'コネクションのクローズ
            mclsDB.dbClose(objConnection)
            'コネクションオブジェクトの解放
            objConnection.Dispose()
            'コマンドオブジェクトの解放
            objCommand.Dispose()
        End Try

        ' This point is reached only when no exception occurred, because the catch block always
        ' throws.
        Return lngGroupID
    End Function

End Class
