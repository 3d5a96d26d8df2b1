' Converts split year, month and day text columns into DateTime period columns for one company,
' and fills two multi-column combo boxes from master tables. Each conversion method reads its rows
' through OleDb with the form's mstrAdd…PerformanceSQL query and mlngCompanyCD. For each row it
' rebuilds an era-prefixed date string from the parts. It then writes the string's converted value
' back through clsDatabase.ExecuteScalar, one UPDATE per date column. The combo methods read
' master rows, attach a shared two-column layout, append IDName items and then set DisplayMember
' and ValueMember. Any failure is passed to gErrMsg and surfaces as CompanyInfoException.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Aldevo.Extensions
Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

#Region "Declaration area"

#End Region

#Region "Procedure area"

    ''' <summary>
    ''' 斡旋データ変換
    ''' 
    ''' 20201216
    ''' </summary>
    Private Sub Convert_MediationData()
        ' Reads the mediation rows, then fills PeriodFrom from PeriodYear1/Month1/Day1 and
        ' PeriodTo from PeriodYear2/Month2/Day2 wherever the date column is still DBNull. Reads go
        ' through OleDb on gstrCon, and writes go through cls with SqlParameter lists.
        Dim cls As New clsDatabase
        Dim cnn As New OleDbConnection
        Dim dap As New OleDbDataAdapter
        Dim txt As OleDbParameter
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim strTempDate As String
        Dim strTempValue As String
        Dim strUpdateSQL As String
        Dim objParam As List(Of SqlParameter)
        Try
            cnn.ConnectionString = gstrCon
            ' OleDb binds parameters by position, so this one parameter fills the first
            ' placeholder in mstrAddMediationPerformanceSQL, whatever name the query gives it.
            dap.SelectCommand = New OleDbCommand(mstrAddMediationPerformanceSQL, cnn)
            txt = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            dap.SelectCommand.Parameters.Add(txt)
            ' Fill opens and closes the closed connection by itself. Only the first result table
            ' is used.
            dap.Fill(ds)
            dt = ds.Tables(0)
            Dim dv As DataView = dt.DefaultView
            ' An empty result gives no iterations and no updates. The three strings are reset per
            ' row so no text carries over from the previous row.
            For i = 0 To dv.Count - 1
                strUpdateSQL = String.Empty
                strTempDate = ""
                strTempValue = ""
                ' Only a row whose PeriodFrom is still DBNull is converted. A row that already has
                ' a date keeps it, so running the conversion again leaves earlier results alone.
                If IsDBNull(dv.Item(i).Item("PeriodFrom")) = True Then
                    If IsDBNull(dv.Item(i).Item("PeriodYear1")) = True Then
                        ' Continue For skips only this row. A row with a missing or non-numeric
                        ' part is left unconverted and later rows still are, but that row's
                        ' PeriodTo is skipped too.
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodMonth1")) = True Then
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodDay1")) = True Then
                        Continue For
                    End If
                    ' The DBNull checks come before IsNumeric, so a null part skips the row before
                    ' any numeric test runs.
                    If Not IsNumeric(dv.Item(i).Item("PeriodYear1")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodMonth1")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodDay1")) Then
                        Continue For
                    End If
                    ' A part whose length is not 2 gets one "0" in front. For example, year "5"
                    ' becomes "05", while "12" is kept as is.
                    If dv.Item(i).Item("PeriodYear1").Length = 2 Then
                        strTempValue = dv.Item(i).Item("PeriodYear1")
                    Else
                        strTempValue = "0" + dv.Item(i).Item("PeriodYear1")
                    End If
                    ' Builds the era-prefixed string part by part. Year "5", month "3" and day
                    ' "12" give 平成05年03月12日.
                    strTempDate = "平成" & strTempValue & "年"
                    If dv.Item(i).Item("PeriodMonth1").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodMonth1")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodMonth1")
                    End If
                    strTempDate = strTempDate & "月"
                    If dv.Item(i).Item("PeriodDay1").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodDay1")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodDay1")
                    End If
                    strTempDate = strTempDate & "日"
                    ' The UPDATE also sets BelongCompanyCD to mlngCompanyCD. A converted row
                    ' therefore always carries the current company code, whatever it held before.
                    strUpdateSQL = "UPDATE TB_MediationInfo SET BelongCompanyCD=@BelongCompanyCD,PeriodFrom=@PeriodFrom " & _
                                        " WHERE ID=@ID"
                    objParam = New List(Of SqlParameter)
                    objParam.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dv.Item(i).Item("ID")
                    objParam.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    ' The assembled string goes through mclsCP.JpDateStrtoDate, and its result is
                    ' bound as a DateTime parameter.
                    objParam.AddSqlParameter(New SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = mclsCP.JpDateStrtoDate(strTempDate)
                    ' Each date column of each row is written by its own ExecuteScalar call, and
                    ' nothing here groups these calls. If a later row throws, the updates already
                    ' made are not undone by this method.
                    cls.ExecuteScalar(strUpdateSQL, objParam)
                End If

                ' This block runs whether or not the PeriodFrom block wrote anything, provided
                ' that block did not skip the row. It repeats the same checks and padding on the
                ' "2" parts for PeriodTo.
                If IsDBNull(dv.Item(i).Item("PeriodTo")) = True Then
                    If IsDBNull(dv.Item(i).Item("PeriodYear2")) = True Then
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodMonth2")) = True Then
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodDay2")) = True Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodYear2")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodMonth2")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodDay2")) Then
                        Continue For
                    End If
                    If dv.Item(i).Item("PeriodYear2").Length = 2 Then
                        strTempValue = dv.Item(i).Item("PeriodYear2")
                    Else
                        strTempValue = "0" + dv.Item(i).Item("PeriodYear2")
                    End If
                    strTempDate = "平成" & strTempValue & "年"
                    If dv.Item(i).Item("PeriodMonth2").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodMonth2")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodMonth2")
                    End If
                    strTempDate = strTempDate & "月"
                    If dv.Item(i).Item("PeriodDay2").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodDay2")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodDay2")
                    End If
                    strTempDate = strTempDate & "日"
                    ' Same statement shape as the PeriodFrom update, but it sets PeriodTo, so the
                    ' two date columns are written by separate statements.
                    strUpdateSQL = "UPDATE TB_MediationInfo SET BelongCompanyCD=@BelongCompanyCD,PeriodTo=@PeriodTo " & _
                                        " WHERE ID=@ID"
                    objParam = New List(Of SqlParameter)
                    objParam.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dv.Item(i).Item("ID")
                    objParam.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    objParam.AddSqlParameter(New SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = mclsCP.JpDateStrtoDate(strTempDate)
                    cls.ExecuteScalar(strUpdateSQL, objParam)
                End If
            Next
        Catch ex As Exception
            ' Only the stack trace reaches gErrMsg. The caller gets a new CompanyInfoException
            ' with no inner exception attached.
            gErrMsg("frmCompanyInfo - Convert_MediationData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoException
        Finally
            ' The connection and adapter are disposed on every path. The DataSet and cls are left
            ' to go out of scope.
            cnn.Dispose()
            dap.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 仲介広告データ変換
    ''' 
    ''' 20220414
    ''' </summary>
    Private Sub Convert_TradeData()
        ' Same steps as Convert_MediationData, with two differences: rows come from
        ' mstrAddTradePerformanceSQL and updates go to TB_Trade_Info. A change to the
        ' date-building rules must be made in both methods to keep them alike.
        Dim cls As New clsDatabase
        Dim cnn As New OleDbConnection
        Dim dap As New OleDbDataAdapter
        Dim txt As OleDbParameter
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim strTempDate As String
        Dim strTempValue As String
        Dim strUpdateSQL As String
        Dim objParam As List(Of SqlParameter)
        Try
            cnn.ConnectionString = gstrCon
            ' Positional OleDb binding again: mlngCompanyCD fills the first placeholder of the
            ' trade query.
            dap.SelectCommand = New OleDbCommand(mstrAddTradePerformanceSQL, cnn)
            txt = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            dap.SelectCommand.Parameters.Add(txt)
            dap.Fill(ds)
            dt = ds.Tables(0)
            Dim dv As DataView = dt.DefaultView
            For i = 0 To dv.Count - 1
                strUpdateSQL = String.Empty
                strTempDate = ""
                strTempValue = ""
                ' As with mediation, only rows with a DBNull PeriodFrom are rebuilt, so existing
                ' trade dates are never overwritten here.
                If IsDBNull(dv.Item(i).Item("PeriodFrom")) = True Then
                    If IsDBNull(dv.Item(i).Item("PeriodYear1")) = True Then
                        ' As in the mediation conversion, a missing or non-numeric part skips
                        ' only this row.
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodMonth1")) = True Then
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodDay1")) = True Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodYear1")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodMonth1")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodDay1")) Then
                        Continue For
                    End If
                    ' Same padding rule as above. Year "5", month "3" and day "12" give
                    ' 平成05年03月12日.
                    If dv.Item(i).Item("PeriodYear1").Length = 2 Then
                        strTempValue = dv.Item(i).Item("PeriodYear1")
                    Else
                        strTempValue = "0" + dv.Item(i).Item("PeriodYear1")
                    End If
                    strTempDate = "平成" & strTempValue & "年"
                    If dv.Item(i).Item("PeriodMonth1").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodMonth1")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodMonth1")
                    End If
                    strTempDate = strTempDate & "月"
                    If dv.Item(i).Item("PeriodDay1").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodDay1")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodDay1")
                    End If
                    strTempDate = strTempDate & "日"
                    ' Sets BelongCompanyCD to mlngCompanyCD along with the date, so every
                    ' converted trade row carries the current company code.
                    strUpdateSQL = "UPDATE TB_Trade_Info SET BelongCompanyCD=@BelongCompanyCD,PeriodFrom=@PeriodFrom " &
                                        " WHERE ID=@ID"
                    objParam = New List(Of SqlParameter)
                    objParam.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dv.Item(i).Item("ID")
                    objParam.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    objParam.AddSqlParameter(New SqlParameter("@PeriodFrom", SqlDbType.DateTime)).Value = mclsCP.JpDateStrtoDate(strTempDate)
                    cls.ExecuteScalar(strUpdateSQL, objParam)
                End If

                ' Runs independently of the PeriodFrom step, unless that step skipped the row.
                If IsDBNull(dv.Item(i).Item("PeriodTo")) = True Then
                    If IsDBNull(dv.Item(i).Item("PeriodYear2")) = True Then
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodMonth2")) = True Then
                        Continue For
                    End If
                    If IsDBNull(dv.Item(i).Item("PeriodDay2")) = True Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodYear2")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodMonth2")) Then
                        Continue For
                    End If
                    If Not IsNumeric(dv.Item(i).Item("PeriodDay2")) Then
                        Continue For
                    End If
                    If dv.Item(i).Item("PeriodYear2").Length = 2 Then
                        strTempValue = dv.Item(i).Item("PeriodYear2")
                    Else
                        strTempValue = "0" + dv.Item(i).Item("PeriodYear2")
                    End If
                    strTempDate = "平成" & strTempValue & "年"
                    If dv.Item(i).Item("PeriodMonth2").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodMonth2")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodMonth2")
                    End If
                    strTempDate = strTempDate & "月"
                    If dv.Item(i).Item("PeriodDay2").Length = 2 Then
                        strTempDate = strTempDate + dv.Item(i).Item("PeriodDay2")
                    Else
                        strTempDate = (strTempDate & "0") + dv.Item(i).Item("PeriodDay2")
                    End If
                    strTempDate = strTempDate & "日"
                    strUpdateSQL = "UPDATE TB_Trade_Info SET BelongCompanyCD=@BelongCompanyCD,PeriodTo=@PeriodTo " &
                                        " WHERE ID=@ID"
                    objParam = New List(Of SqlParameter)
                    objParam.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dv.Item(i).Item("ID")
                    objParam.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                    objParam.AddSqlParameter(New SqlParameter("@PeriodTo", SqlDbType.DateTime)).Value = mclsCP.JpDateStrtoDate(strTempDate)
                    ' One ExecuteScalar per date column per row, with no grouping of the calls in
                    ' this method.
                    cls.ExecuteScalar(strUpdateSQL, objParam)
                End If
            Next
        Catch ex As Exception
            ' Logged under the trade method's name, then rethrown as a bare CompanyInfoException.
            gErrMsg("frmCompanyInfo - Convert_TradeData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoException
        Finally
            cnn.Dispose()
            dap.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Business項目のセット
    ''' </summary>
    Private Sub Set_MultiColumnCC_Business()
        ' Fills mcmbCorporateType from MB_Business. The layout object defines two columns, 40 and
        ' 100 wide, headed ID and Name.
        Dim objComboBoxColumnData As New MultiColumnCC.Extentions.ComboBoxColumnData(2)
        Dim cnn As New OleDbConnection
        Dim dap As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As DataTable

        Try
            objComboBoxColumnData.Width(0) = 40
            objComboBoxColumnData.Width(1) = 100

            'ヘッダーがある場合は使う
            objComboBoxColumnData.DisplayName(0) = "ID"
            objComboBoxColumnData.DisplayName(1) = "Name"

            cnn.ConnectionString = gstrCon
            ' All MB_Business rows are read with no filter or ORDER BY, so the items appear in
            ' whatever order the database returns.
            dap.SelectCommand = New OleDbCommand("SELECT ID, Code, Name FROM MB_Business", cnn)
            dap.Fill(ds)
            dt = ds.Tables(0)
            Dim dv As DataView = dt.DefaultView

            ' The column layout is attached before the items are added.
            Me.mcmbCorporateType.ColumnData = objComboBoxColumnData
            For i = 0 To dv.Count - 1
                ' Each item is built from the Code and Name columns; the ID column is not passed.
                ' Items are appended without clearing, so a second call adds a second full set.
                Me.mcmbCorporateType.Items.Add(New MultiColumnCC.Extentions.IDName(dv.Item(i).Item("Code"), dv.Item(i).Item("Name")))
            Next

            'コンボボックス表示設定
            Me.mcmbCorporateType.DisplayMember = "ID"
            ' DisplayMember and ValueMember both name the IDName "ID" member. The box therefore
            ' shows and returns the first constructor argument, which here is Code.
            Me.mcmbCorporateType.ValueMember = "ID"

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_MultiColumnCC_Business", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoException
        Finally
            cnn.Dispose()
            dap.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' LicenseeCodeコンボボックス
    ''' </summary>
    Private Sub Set_MultiColumnCC_LicenseeCode(Optional ByVal blnChangeNew As Boolean = False)
        ' Fills the licensee combo boxes from MB_LicenseHolders, two columns 30 and 300 wide. With
        ' blnChangeNew left False, both mcmbLicenseeCode and mcmbLicenseeCodeChangeNew get every
        ' row. With True, only mcmbLicenseeCodeChangeNew is filled and configured.
        Dim objComboBoxColumnData As New MultiColumnCC.Extentions.ComboBoxColumnData(2)
        Dim cnn As New OleDbConnection
        Dim dap As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As DataTable

        Try
            objComboBoxColumnData.Width(0) = 30
            objComboBoxColumnData.Width(1) = 300

            'ヘッダーがある場合は使う
            objComboBoxColumnData.DisplayName(0) = "ID"
            objComboBoxColumnData.DisplayName(1) = "Name"

            cnn.ConnectionString = gstrCon
            ' The ID column is selected, but the items use LicenseHoldersCD and LicenseHoldersNM.
            dap.SelectCommand = New OleDbCommand("SELECT ID, LicenseHoldersCD, LicenseHoldersNM FROM MB_LicenseHolders", cnn)
            dap.Fill(ds)
            dt = ds.Tables(0)
            Dim dv As DataView = dt.DefaultView

            ' Both boxes get the same ColumnData instance, even when blnChangeNew is True. A later
            ' change to that object's widths or names would reach both boxes.
            Me.mcmbLicenseeCode.ColumnData = objComboBoxColumnData
            Me.mcmbLicenseeCodeChangeNew.ColumnData = objComboBoxColumnData

            For i = 0 To dv.Count - 1
                ' When blnChangeNew is True, the main box keeps its current items and settings
                ' untouched.
                If blnChangeNew = False Then
                    Me.mcmbLicenseeCode.Items.Add(New MultiColumnCC.Extentions.IDName(dv.Item(i).Item("LicenseHoldersCD"), dv.Item(i).Item("LicenseHoldersNM")))
                End If
                ' The ChangeNew box is appended to on every call and never cleared first. Calling
                ' this twice with True therefore doubles its list.
                Me.mcmbLicenseeCodeChangeNew.Items.Add(New MultiColumnCC.Extentions.IDName(dv.Item(i).Item("LicenseHoldersCD"), dv.Item(i).Item("LicenseHoldersNM")))
            Next

            ' Display settings are applied to the main box only when it was filled in this call,
            ' matching the item loop above.
            If blnChangeNew = False Then
                'コンボボックス表示設定
                Me.mcmbLicenseeCode.DisplayMember = "ID"
                Me.mcmbLicenseeCode.ValueMember = "ID"
            End If

            'コンボボックス表示設定
            Me.mcmbLicenseeCodeChangeNew.DisplayMember = "ID"
            ' As with the business combo, the box shows and returns the first IDName argument,
            ' here LicenseHoldersCD.
            Me.mcmbLicenseeCodeChangeNew.ValueMember = "ID"

        Catch ex As Exception
            ' Failures while reading or filling either box end here and are rethrown as
            ' CompanyInfoException. Items already appended before the failure stay in the boxes.
            gErrMsg("frmCompanyInfo - Set_MultiColumnCC_LicenseeCode", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoException
        Finally
            cnn.Dispose()
            dap.Dispose()
        End Try
    End Sub

#End Region

End Class
