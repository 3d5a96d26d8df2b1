' Writes the mediation rows edited in the mrowAddAgentPerformance grid back to TB_MediationInfo
' for the company held in mlngCompanyCD. Save_Mediation compares the grid with the first table of
' cntmdsMediation, which the code treats as the rows already stored, and takes one of three paths:
' delete everything for the company, insert every row, or update, insert and delete row by row.
' Every grid loop stops at Rows.Count - 2, so the grid's final row is never written. A row without
' an ID gets one from GetMediationInfoID, and the ID is written back into the grid cell before any
' SQL runs for that row, so the later lookup and the delete pass see it. Failures are reported
' through gErrMsg and end the method.
Option Strict Off

Imports GrapeCity.Win.MultiRow
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

#Region "保存処理"
    ''' <summary>
    ''' Reads mlngCompanyCD, the grid and cntmdsMediation.Tables(0) as they stand when called. The
    ''' table must exist, or the first test throws into the generic Catch. Each statement goes
    ''' through its own ExecuteScalar call on one clsDatabase instance, and no return value is read.
    ''' </summary>
    Private Sub Save_Mediation()
        Try

            Dim db As New clsDatabase
            ' The column list, the VALUES list and the parameter names added below must stay in
            ' step. A name added here but not to the parameter blocks makes the statement fail
            ' when it runs. Order is bracketed because ORDER is a reserved word in SQL Server.
            Dim strInsertSQL As String = "INSERT INTO TB_MediationInfo (ID,BelongCompanyCD,PeriodYear1,PeriodMonth1,PeriodDay1,PeriodYear2,PeriodMonth2,PeriodDay2,
                                          LandNumberTrade,LandNumberExchange,LandNumberLendBorrow,LandPrice,LandFeeTrade,LandFeeExchange,LandFeeLendBorrow,
                                          BuildNumberTrade,BuildNumberExchange,BuildNumberLendBorrow,BuildPrice,BuildFeeTrade,BuildFeeExchange,BuildFeeLendBorrow,
                                          LandBuildNumberTrade,LandBuildNumberExchange,LandBuildNumberLendBorrow,LandBuildPrice,LandBuildFeeTrade,LandBuildFeeExchange,
                                          LandBuildFeeLendBorrow,[Order]) VALUES (@ID,@BelongCompanyCD,@PeriodYear1,@PeriodMonth1,@PeriodDay1,@PeriodYear2,@PeriodMonth2,@PeriodDay2,
                                          @LandNumberTrade,@LandNumberExchange,@LandNumberLendBorrow,@LandPrice,@LandFeeTrade,@LandFeeExchange,
                                          @LandFeeLendBorrow,@BuildNumberTrade,@BuildNumberExchange,@BuildNumberLendBorrow,@BuildPrice,@BuildFeeTrade,@BuildFeeExchange,
                                          @BuildFeeLendBorrow,@LandBuildNumberTrade,@LandBuildNumberExchange,@LandBuildNumberLendBorrow,@LandBuildPrice,
                                          @LandBuildFeeTrade,@LandBuildFeeExchange,@LandBuildFeeLendBorrow,@Order)"

            ' Rewrites every column of the row found by ID. ID is set to its own value, so the key
            ' never changes. An UPDATE that matches no row affects nothing and raises no error,
            ' but this path only runs for IDs found in the stored table.
            Dim strUpdateSQL As String = "UPDATE TB_MediationInfo SET ID=@ID,BelongCompanyCD=@BelongCompanyCD,PeriodYear1=@PeriodYear1,PeriodMonth1=@PeriodMonth1,PeriodDay1=@PeriodDay1,PeriodYear2=@PeriodYear2,PeriodMonth2=@PeriodMonth2,PeriodDay2=@PeriodDay2,
                                          LandNumberTrade=@LandNumberTrade,LandNumberExchange=@LandNumberExchange,LandNumberLendBorrow=@LandNumberLendBorrow,LandPrice=@LandPrice,LandFeeTrade=@LandFeeTrade,
                                          LandFeeExchange=@LandFeeExchange,LandFeeLendBorrow=@LandFeeLendBorrow,BuildNumberTrade=@BuildNumberTrade,
                                          BuildNumberExchange=@BuildNumberExchange,BuildNumberLendBorrow=@BuildNumberLendBorrow,BuildPrice=@BuildPrice,BuildFeeTrade=@BuildFeeTrade,
                                          BuildFeeExchange=@BuildFeeExchange,BuildFeeLendBorrow=@BuildFeeLendBorrow,LandBuildNumberTrade=@LandBuildNumberTrade,
                                          LandBuildNumberExchange=@LandBuildNumberExchange,LandBuildNumberLendBorrow=@LandBuildNumberLendBorrow,LandBuildPrice=@LandBuildPrice,
                                          LandBuildFeeTrade=@LandBuildFeeTrade,LandBuildFeeExchange=@LandBuildFeeExchange,LandBuildFeeLendBorrow=@LandBuildFeeLendBorrow,[Order]=@Order
                                          WHERE ID=@ID"

            ' Removes one stored row by key. Used only by the delete pass, for stored IDs that no
            ' grid row carries any more.
            Dim strDeleteSQL As String = "DELETE FROM TB_MediationInfo WHERE ID = @ID"
            ' Removes every row of the company in one statement. Used only when the grid has
            ' nothing left to save.
            Dim strDeleteBelongCompanySQL As String = "DELETE FROM TB_MediationInfo WHERE BelongCompanyCD = @BelongCompanyCD"

            ' A grid of one row leaves the save loops nothing to write, since they skip the last
            ' row. If the table still holds saved rows, all of the company's rows are removed.
            ' VB's And evaluates both sides, so the table is read even when the grid test is
            ' false.
            If Me.mrowAddAgentPerformance.Rows.Count = 1 And cntmdsMediation.Tables(0).Rows.Count > 0 Then
                'グリッドに何もなくて保存されているデータを削除する場合
                For i = 0 To cntmdsMediation.Tables(0).Rows.Count - 1

                    Dim paramList As New List(Of SqlParameter)
                    ' Every pass sends the same statement with the same company code. The first
                    ' pass removes all of the company's rows, and later passes, one per stored
                    ' row, match nothing.
                    paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    db.ExecuteScalar(strDeleteBelongCompanySQL, paramList)
                Next
            ElseIf cntmdsMediation.Tables(0).Rows.Count = 0 And Me.mrowAddAgentPerformance.Rows.Count > 1 Then
                '初めて保存する場合
                For i = 0 To Me.mrowAddAgentPerformance.Rows.Count - 2
                    ' First save: nothing is stored yet and at least one data row exists, so every
                    ' grid row except the last is inserted. A DBNull ID is replaced by a value
                    ' from GetMediationInfoID and kept in the cell, so the grid and the database
                    ' hold the same key afterwards.
                    If IsDBNull(mrowAddAgentPerformance.Rows(i).Cells("ID").Value) = True Then
                        mrowAddAgentPerformance.Rows(i).Cells("ID").Value = GetMediationInfoID()
                    End If
                    Dim paramList As New List(Of SqlParameter)
                    ' Read back from the cell that was just filled, so it is not DBNull here.
                    paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("ID").Value
                    ' The owning company comes from mlngCompanyCD, not from any grid cell. Every
                    ' row saved in one call therefore belongs to the same company.
                    paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    ' The period parts go as NVarChar text exactly as the cells hold them. Nothing
                    ' here checks that they form a real date, so a month cell holding 13 is stored
                    ' as is.
                    paramList.AddSqlParameter(New SqlParameter("@PeriodYear1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodYear1").Value
                    paramList.AddSqlParameter(New SqlParameter("@PeriodMonth1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodMonth1").Value
                    paramList.AddSqlParameter(New SqlParameter("@PeriodDay1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodDay1").Value
                    paramList.AddSqlParameter(New SqlParameter("@PeriodYear2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodYear2").Value
                    paramList.AddSqlParameter(New SqlParameter("@PeriodMonth2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodMonth2").Value
                    paramList.AddSqlParameter(New SqlParameter("@PeriodDay2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodDay2").Value
                    ' Counts go as Int, and the raw cell value is handed over unconverted.
                    ' SqlClient converts it when the statement runs, and a value it cannot turn
                    ' into an Int makes that call throw, which the generic Catch reports.
                    paramList.AddSqlParameter(New SqlParameter("@LandNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberTrade").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberExchange").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberLendBorrow").Value
                    ' Prices and fees go as Money. As with the counts, the conversion happens only
                    ' when the statement executes.
                    paramList.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeTrade").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeExchange").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeLendBorrow").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberTrade").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberExchange").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberLendBorrow").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeTrade").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeExchange").Value
                    paramList.AddSqlParameter(New SqlParameter("@BuildFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeLendBorrow").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberTrade").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberExchange").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberLendBorrow").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildPrice").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeTrade").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeExchange").Value
                    paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeLendBorrow").Value
                    ' The sort position comes from the txtOrder cell, not from the row's index in
                    ' the grid, so reordering grid rows changes nothing unless that cell changes
                    ' too.
                    paramList.AddSqlParameter(New SqlParameter("@Order", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtOrder").Value
                    ' One INSERT per grid data row. ExecuteScalar is used for its side effect
                    ' only.
                    db.ExecuteScalar(strInsertSQL, paramList)
                Next
            Else
                '保存データを更新、または追加する場合
                For i = 0 To Me.mrowAddAgentPerformance.Rows.Count - 2

                    ' All other cases: stored rows exist alongside grid data rows, or the grid has
                    ' too few rows for the loops to run. A new row gets its ID here, before the
                    ' lookup below, which needs a non-null key to build its filter.
                    If IsDBNull(mrowAddAgentPerformance.Rows(i).Cells("ID").Value) = True Then
                        mrowAddAgentPerformance.Rows(i).Cells("ID").Value = GetMediationInfoID()
                    End If
                    ' The ID is quoted into a DataTable.Select filter. For ID 5 the filter is ID =
                    ' '5', and ADO.NET converts the quoted text to the column's type to compare
                    ' it. A match means the row is among the stored rows and is updated. No match
                    ' means it is inserted.
                    If cntmdsMediation.Tables(0).Select("ID = '" & mrowAddAgentPerformance.Rows(i).Cells("ID").Value & "'").Length > 0 Then
                        '更新
                        Dim paramList As New List(Of SqlParameter)
                        ' This block uses the same parameter names and types as the insert blocks,
                        ' because all the statements share them. A column change must be made in
                        ' all three blocks and in both SQL strings.
                        paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("ID").Value
                        ' Rewritten on every update, so a row is always saved under the form's
                        ' current company.
                        paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        paramList.AddSqlParameter(New SqlParameter("@PeriodYear1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodYear1").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodMonth1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodMonth1").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodDay1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodDay1").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodYear2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodYear2").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodMonth2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodMonth2").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodDay2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodDay2").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@Order", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtOrder").Value

                        ' Updates by ID. A row whose cells are unchanged is still rewritten, since
                        ' nothing compares old and new values.
                        db.ExecuteScalar(strUpdateSQL, paramList)
                    Else
                        '保存データを追加する場合
                        Dim paramList As New List(Of SqlParameter)
                        ' Not among the stored rows, so it is inserted with the same parameters as
                        ' the first-save path.
                        paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("ID").Value
                        paramList.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        paramList.AddSqlParameter(New SqlParameter("@PeriodYear1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodYear1").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodMonth1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodMonth1").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodDay1", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodDay1").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodYear2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodYear2").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodMonth2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodMonth2").Value
                        paramList.AddSqlParameter(New SqlParameter("@PeriodDay2", SqlDbType.NVarChar)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtPeriodDay2").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandNumberLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandFeeLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildNumberLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@BuildFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtBuildFeeLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberTrade", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberExchange", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildNumberLendBorrow", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildNumberLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildPrice", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildPrice").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeTrade", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeTrade").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeExchange", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeExchange").Value
                        paramList.AddSqlParameter(New SqlParameter("@LandBuildFeeLendBorrow", SqlDbType.Money)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtLandBuildFeeLendBorrow").Value
                        paramList.AddSqlParameter(New SqlParameter("@Order", SqlDbType.Int)).Value = mrowAddAgentPerformance.Rows(i).Cells("txtOrder").Value
                        ' Inserted in grid order. Each ID was already fixed at the top of the
                        ' loop.
                        db.ExecuteScalar(strInsertSQL, paramList)
                    End If
                Next

                '保存データを削除する場合
                For i = 0 To cntmdsMediation.Tables(0).Rows.Count - 1
                    ' Delete pass. Each stored row is searched for among the grid's data rows,
                    ' whose IDs were all filled in by the loop above. For example, take stored IDs
                    ' 1, 2 and 3, and a grid of four rows holding 1, 3 and a new row. ID 1 matches
                    ' at j = 0 and ID 3 at j = 1. ID 2 runs on to j = 2, which equals Rows.Count -
                    ' 2, and is deleted. With fewer than two grid rows the inner loop never runs,
                    ' so nothing is deleted.
                    For j = 0 To Me.mrowAddAgentPerformance.Rows.Count - 2

                        ' Both sides are Object, and Option Strict Off makes VB compare them by
                        ' late binding. The stored ID and the cell value are converted as needed
                        ' before equality is tested.
                        If cntmdsMediation.Tables(0).Rows(i).Item("ID") = mrowAddAgentPerformance.Rows(j).Cells("ID").Value Then
                            ' Found: the stored row is kept, and the scan moves on to the next
                            ' stored row.
                            Exit For
                        ElseIf j = Me.mrowAddAgentPerformance.Rows.Count - 2 Then
                            ' Only reached on the last data row of the grid without any match. At
                            ' that point the stored row is known to be absent from the grid.
                            Dim paramList As New List(Of SqlParameter)
                            ' The key comes from the stored table, since no grid row carries it.
                            paramList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = cntmdsMediation.Tables(0).Rows(i).Item("ID")

                            ' Deletes that stored row. The grid's remaining rows were already
                            ' saved by the loop above.
                            db.ExecuteScalar(strDeleteSQL, paramList)
                        End If
                    Next

                Next
            End If

        Catch ex As DBConcurrencyException
            ' Concurrency failures report the shared gstrDBConcurrencyException text plus the
            ' stack trace through gErrMsg with errStop. This method does not undo statements
            ' already sent before the failure.
            gErrMsg("frmCompanyInfo - Save_Mediation", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
            Exit Sub
        Catch ex As Exception
            ' Any other failure reports only the stack trace, not ex.Message. Rows after the
            ' failing one are not processed.
            gErrMsg("frmCompanyInfo - Save_Mediation", ex.StackTrace, enmErrMsg.errStop, "")
            Exit Sub
        End Try

    End Sub
#End Region

End Class
