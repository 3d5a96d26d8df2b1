Imports Aldevo.Extensions

Partial Public Class frmCompanyInfo
    Inherits Form

#Region "Function"

#Region "【Function】Save_Trade"
    ''' <summary>
    ''' Makes the stored trade rows of company mlngCompanyCD match the grid mrowAddTradePerformance.
    ''' cntmdsTrade.Tables(0) holds the rows that were loaded. The code handles three cases: the
    ''' grid is empty, nothing was loaded, or both hold rows. For example, with loaded IDs 5, 7 and
    ''' 9 and grid rows 5, 9 and one with no ID, rows 5 and 9 are updated, the third row gets a new
    ''' ID and is inserted, and 7 is deleted.
    ''' </summary>
    Private Sub Save_Trade()
        ' Every step below runs inside this one Try, so an exception from a database call, a cell
        ' lookup or GetTradeInfoID ends the save at that point and goes to one of the two Catch
        ' blocks. cntmdsTrade.Tables(0) must exist before the first test, because And evaluates
        ' both of its sides.
        Try
            ' One clsDatabase object serves every statement of this save. Each statement is sent
            ' by its own ExecuteScalar call with a parameter list built only for it, and no call's
            ' result is ever read.
            Dim clsDb As New clsDatabase
            ' [Order] is bracketed because ORDER is a reserved word in SQL Server. The UPDATE
            ' below brackets it for the same reason.
            Dim strTradeInsertSql As String =
            "INSERT INTO TB_Trade_Info (ID,BelongCompanyCD,PeriodYear1,PeriodMonth1,PeriodDay1,PeriodYear2,PeriodMonth2,PeriodDay2,SaleLandNumber,SaleLandPrice,SaleBuildNumber,SaleBuildPrice,
                                          SaleLandBuildNumber,SaleLandBuildPrice,PurchaseLandNumber,PurchaseLandPrice,PurchaseBuildNumber,PurchaseBuildPrice,
                                          PurchaseLandBuildNumber,PurchaseLandBuildPrice,ExchangeLandNumber,ExchangeLandPrice,ExchangeBuildNumber,ExchangeBuildPrice,
                                          ExchangeLandBuildNumber,ExchangeLandBuildPrice,[Order]) VALUES (@ID,@BelongCompanyCD,@PeriodYear1,@PeriodMonth1,@PeriodDay1,@PeriodYear2,@PeriodMonth2,@PeriodDay2,@SaleLandNumber,@SaleLandPrice,@SaleBuildNumber,@SaleBuildPrice,
                                          @SaleLandBuildNumber,@SaleLandBuildPrice,@PurchaseLandNumber,@PurchaseLandPrice,@PurchaseBuildNumber,@PurchaseBuildPrice,
                                          @PurchaseLandBuildNumber,@PurchaseLandBuildPrice,@ExchangeLandNumber,@ExchangeLandPrice,@ExchangeBuildNumber,@ExchangeBuildPrice,
                                          @ExchangeLandBuildNumber,@ExchangeLandBuildPrice,@Order)"

            ' The row is found by ID alone. BelongCompanyCD is rewritten to the current company on
            ' every update.
            Dim strTradeUpdateSql As String =
            "UPDATE TB_Trade_Info SET BelongCompanyCD=@BelongCompanyCD,PeriodYear1=@PeriodYear1,PeriodMonth1=@PeriodMonth1,PeriodDay1=@PeriodDay1,PeriodYear2=@PeriodYear2,PeriodMonth2=@PeriodMonth2,PeriodDay2=@PeriodDay2,
                                          SaleLandNumber=@SaleLandNumber,SaleLandPrice=@SaleLandPrice,
                                          SaleBuildNumber=@SaleBuildNumber,SaleBuildPrice=@SaleBuildPrice,SaleLandBuildNumber=@SaleLandBuildNumber,SaleLandBuildPrice=@SaleLandBuildPrice,
                                          PurchaseLandNumber=@PurchaseLandNumber,PurchaseLandPrice=@PurchaseLandPrice,PurchaseBuildNumber=@PurchaseBuildNumber,PurchaseBuildPrice=@PurchaseBuildPrice,
                                          PurchaseLandBuildNumber=@PurchaseLandBuildNumber,PurchaseLandBuildPrice=@PurchaseLandBuildPrice,ExchangeLandNumber=@ExchangeLandNumber,
                                          ExchangeLandPrice=@ExchangeLandPrice,ExchangeBuildNumber=@ExchangeBuildNumber,ExchangeBuildPrice=@ExchangeBuildPrice,ExchangeLandBuildNumber=@ExchangeLandBuildNumber,
                                          ExchangeLandBuildPrice=@ExchangeLandBuildPrice,[Order]=@Order WHERE ID=@ID"
            ' Only the final scan uses this statement, to remove loaded rows whose IDs no longer
            ' appear in the grid. It matches a single row by ID, so the company's other rows stay
            ' as they are.
            Dim strTradeDeleteSql As String = "DELETE FROM TB_Trade_Info WHERE ID = @ID"
            ' This deletes by company, not by ID, so it also removes rows of this company that are
            ' not in the loaded table.
            Dim strTradeDeleteCompanyTrueSql As String = "DELETE FROM TB_Trade_Info WHERE BelongCompanyCD = @BelongCompanyCD"

            '先判斷所有資料需刪除之情況

            '資料只有一筆或新增的全資料都被清空
            If mrowAddTradePerformance.Rows.Count = 1 _
            And cntmdsTrade.Tables(0).Rows.Count > 0 Then
                ' A grid of one row counts as empty, because every loop below stops at Rows.Count
                ' - 2 and never writes the last row. This case has to be handled here. With no
                ' data row, the delete scan further down never reaches its delete, so a cleared
                ' grid would leave every stored row in place. The same statement runs once per
                ' loaded row, and after the first pass it finds nothing left to delete.
                For i1 = 0 To cntmdsTrade.Tables(0).Rows.Count - 1 Step 1
                    ' The list holds only @BelongCompanyCD, because the clear statement has no
                    ' other placeholder. A new list is built on each pass rather than reused.
                    Dim sqlParamsTradeClear As New List(Of SqlClient.SqlParameter)
                    ' mlngCompanyCD picks the company whose rows are removed, and the grid is not
                    ' read at all in this branch. The Value is set on what AddSqlParameter
                    ' returns, and every parameter below follows the same pattern.
                    sqlParamsTradeClear.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    ' ExecuteScalar sends a DELETE here and its return is ignored. With three
                    ' loaded rows the statement runs three times: the first run removes all of the
                    ' company's rows and the other two affect none.
                    clsDb.ExecuteScalar(strTradeDeleteCompanyTrueSql, sqlParamsTradeClear)
                Next
                ' Leaving here skips both the insert branch and the final delete scan, and with no
                ' Finally block nothing else runs. A grid with Rows.Count = 1 and nothing loaded
                ' does not take this branch. It falls through to the Else, where both loops run
                ' from 0 to -1 and no statement is sent.
                Exit Sub
                ElseIf cntmdsTrade.Tables(0).Rows.Count = 0 _
                And mrowAddTradePerformance.Rows.Count > 1 Then
                ' Nothing was loaded, so every data row is inserted without a lookup. For example,
                ' Rows.Count = 4 writes rows 0 to 2.
                For i1 = 0 To mrowAddTradePerformance.Rows.Count - 2 Step 1
                    ' IsDBNull is true only for DBNull.Value. A cell holding Nothing keeps that
                    ' value and is sent as the ID unchanged.
                    If IsDBNull(mrowAddTradePerformance.Rows(i1).Cells("ID").Value) Then
                        ' The new ID is written back into the cell, so the row keeps it after this
                        ' save.
                        mrowAddTradePerformance.Rows(i1).Cells("ID").Value = GetTradeInfoID()
                    End If
                    ' Each @name added to this list must match a placeholder in strTradeInsertSql.
                    ' 27 parameters are added, one for each column named in the INSERT.
                    Dim sqlParamsTrade_I As New List(Of SqlClient.SqlParameter)
                    ' The ID is read back from the cell after the null check above. It is either
                    ' the value the row already held or the one GetTradeInfoID just returned.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("ID").Value
                    ' Every row is stored under the current company, whatever the cell values are.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    ' The six period parts, a year, month and day for each of two dates, go in as
                    ' NVarChar with no size set. Each cell value is handed over as it is, and no
                    ' date is built or checked here.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodYear1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodYear1").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodMonth1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodMonth1").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodDay1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodDay1").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodYear2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodYear2").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodMonth2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodMonth2").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodDay2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodDay2").Value
                    ' Counts are typed Int and amounts Money. Cell values are passed on without
                    ' any parsing or range check in this method.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandPrice").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleBuildNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleBuildPrice").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandBuildNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandBuildPrice").Value
                    ' The Purchase group repeats the Sale pattern: three Number and Price pairs
                    ' for land, building and land-with-building.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandPrice").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseBuildNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseBuildPrice").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandBuildNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandBuildPrice").Value
                    ' Exchange is the third group with the same three Number and Price pairs,
                    ' which gives 18 figures per row across the three groups.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandPrice").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeBuildNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeBuildPrice").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandBuildNumber").Value
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandBuildPrice").Value
                    ' txtOrder fills the bracketed [Order] column. This method writes whatever
                    ' order value the row holds and does not renumber rows.
                    sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@Order", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtOrder").Value
                    ' One INSERT is sent per data row, in grid order starting at index 0.
                    clsDb.ExecuteScalar(strTradeInsertSql, sqlParamsTrade_I)
                Next
            Else
                ' Both stored rows and grid rows exist here. Each data row is updated when its ID
                ' is in the loaded table and inserted otherwise.
                For i1 = 0 To mrowAddTradePerformance.Rows.Count - 2 Step 1
                    ' Assigning the ID before the lookup below means the filter text is built from
                    ' a real value for every row, including rows added to the grid since the load.
                    If IsDBNull(mrowAddTradePerformance.Rows(i1).Cells("ID").Value) Then
                        ' This loop must finish before the delete scan, which compares loaded IDs
                        ' with grid IDs. A row that had no ID yet could not be matched there.
                        mrowAddTradePerformance.Rows(i1).Cells("ID").Value = GetTradeInfoID()
                    End If
                    '只要是有資料表內的資料都更改或新增
                    If cntmdsTrade.Tables(0).Select("ID = '" & mrowAddTradePerformance.Rows(i1).Cells("ID").Value & "'").Length > 0 Then
                        ' The match is made by ID against the loaded table, with the ID quoted in
                        ' the filter text. It is not checked against what the database holds at
                        ' save time.
                        Dim sqlParamsTrade_U As New List(Of SqlClient.SqlParameter)
                        ' The WHERE clause uses this ID parameter. It comes from the grid cell,
                        ' which matched a loaded row in the test above.
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("ID").Value
                        ' The 27 parameters here mirror the insert list one for one, and both
                        ' statements share the same placeholder names. A column added to one SQL
                        ' text needs a matching line in all three parameter blocks of this method.
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PeriodYear1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodYear1").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PeriodMonth1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodMonth1").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PeriodDay1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodDay1").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PeriodYear2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodYear2").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PeriodMonth2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodMonth2").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PeriodDay2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodDay2").Value
                        ' Counts and amounts use the same Int and Money types as the inserts, so a
                        ' row written by either statement gets the same parameter types.
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@SaleBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleBuildNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@SaleBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleBuildPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandBuildNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandBuildPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseBuildNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseBuildPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandBuildNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandBuildPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeBuildNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeBuildPrice").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandBuildNumber").Value
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandBuildPrice").Value
                        ' The txtOrder cell is written back on every update along with every other
                        ' field, so no field is left at its stored value.
                        sqlParamsTrade_U.AddSqlParameter(New SqlClient.SqlParameter("@Order", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtOrder").Value
                        ' ExecuteScalar sends the UPDATE and its result is dropped. If no database
                        ' row still has this ID, the statement matches nothing and this method
                        ' does not notice, because row counts are never read.
                        clsDb.ExecuteScalar(strTradeUpdateSql, sqlParamsTrade_U)
                    Else
                        ' IDs just made by GetTradeInfoID are not in the loaded table, so new rows
                        ' always take this branch.
                        Dim sqlParamsTrade_I As New List(Of SqlClient.SqlParameter)
                        ' This insert block repeats the one in the branch above field for field,
                        ' with the ID taken from the grid cell. New rows land here, and so does a
                        ' row whose ID was already set but is not among the loaded IDs; it is
                        ' inserted under that ID.
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("ID").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodYear1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodYear1").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodMonth1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodMonth1").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodDay1", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodDay1").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodYear2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodYear2").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodMonth2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodMonth2").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PeriodDay2", SqlDbType.NVarChar)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPeriodDay2").Value
                        ' Number fields are Int and Price fields are Money, matching the first
                        ' insert block, so both paths store a row the same way.
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleBuildNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleBuildPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandBuildNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@SaleLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtSaleLandBuildPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseBuildNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseBuildPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandBuildNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@PurchaseLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtPurchaseLandBuildPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeBuildNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeBuildPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandBuildNumber", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandBuildNumber").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@ExchangeLandBuildPrice", SqlDbType.Money)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtExchangeLandBuildPrice").Value
                        sqlParamsTrade_I.AddSqlParameter(New SqlClient.SqlParameter("@Order", SqlDbType.Int)).Value = mrowAddTradePerformance.Rows(i1).Cells("txtOrder").Value
                        ' cntmdsTrade is not updated with the inserted ID. That does not affect
                        ' the scan below, which walks the loaded rows and looks for each one in
                        ' the grid, not the other way round.
                        clsDb.ExecuteScalar(strTradeInsertSql, sqlParamsTrade_I)
                    End If
                Next

                '資料庫撈出之資料超過mrow者刪除
                For i1 = 0 To cntmdsTrade.Tables(0).Rows.Count - 1 Step 1
                    ' A loaded row is deleted only when the scan reaches the last data row
                    ' (Rows.Count - 2) without finding a match. The match test comes first, so a
                    ' match on that last row exits before the delete. With loaded IDs 5, 7 and 9
                    ' and grid IDs 5, 9 and 12, only 7 is deleted.
                    For i2 = 0 To mrowAddTradePerformance.Rows.Count - 2 Step 1
                        ' The loaded value and the cell value are both compared as Object with =,
                        ' so the comparison is resolved at run time. Exit For leaves only this
                        ' inner loop, so the outer loop moves on to the next loaded row and the
                        ' current one is kept.
                        If cntmdsTrade.Tables(0).Rows(i1).Item("ID") = mrowAddTradePerformance.Rows(i2).Cells("ID").Value Then Exit For
                        ' This test is reached only when the current grid row did not match. For
                        ' loaded ID 8 with grid IDs 3 and 8 and Rows.Count = 3: at i2 = 0 there is
                        ' no match, but 0 is not 1, so nothing is deleted. At i2 = 1 the IDs
                        ' match, Exit For runs, and 8 is kept.
                        If i2 = mrowAddTradePerformance.Rows.Count - 2 Then
                            ' The parameter list for the single-row delete holds only @ID.
                            Dim sqlParamsTradeDelete As New List(Of SqlClient.SqlParameter)
                            ' The ID comes from the loaded row, not the grid, because this row has
                            ' no counterpart in the grid.
                            sqlParamsTradeDelete.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = cntmdsTrade.Tables(0).Rows(i1).Item("ID")
                            ' Deleting here does not remove the row from cntmdsTrade. The outer
                            ' loop's upper bound, which was fixed when the loop started, therefore
                            ' still matches the table, and every index stays valid.
                            clsDb.ExecuteScalar(strTradeDeleteSql, sqlParamsTradeDelete)
                        End If
                    Next
                Next
            End If

        Catch ex As DBConcurrencyException
            ' DBConcurrencyException derives from Exception, so it has to be caught first. If the
            ' two catches were swapped, this branch would never run.
            Dim strFunctionName As String = "frmCompanyInfo - Save_Trade"
            ' The message joins the global gstrDBConcurrencyException text with the stack trace,
            ' passes errStop as the level, and uses the same last argument as the other Catch
            ' block.
            gErrMsg(strFunctionName, gstrDBConcurrencyException & vbCrLf & ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        Catch ex As Exception
            ' strFunctionName names the form and method so the message shows where the error came
            ' from. It is declared in each Catch block because each block has its own scope.
            Dim strFunctionName As String = "frmCompanyInfo - Save_Trade"
            ' Only the stack trace is passed, not ex.Message. The error is shown and not rethrown,
            ' so the method returns normally either way.
            gErrMsg(strFunctionName, ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
        End Try
    End Sub
#End Region

#End Region

End Class
