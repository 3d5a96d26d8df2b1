' Prepares the staff, business, group and stockholder pages of the company-info form and writes
' staff grid edits back to the database. Each page setup routine first calls its Set_AllData_*
' loader, then binds the first table of a form-level data set (mdsStaff, mdsStock) to a grid and
' adjusts its columns, so the loader must run before binding. updStaffMst walks the staff grid and
' sends one UPDATE per row through mclsCP.Exec_SQL, quoting text values with EscapeSql. Setup
' routines report unexpected errors through gErrMsg and raise CompanyInfoException, while
' updStaffMst and InsertBusinessHistory report and return.
Option Explicit On

Imports System.Data.OleDb
Imports System.Collections.Generic
Imports System.Security.Cryptography
Imports MultiColumnCC
Imports MultiColumnCC.Extentions
Imports GrapeCity.Win.MultiRow
Imports Aldevo.Extensions

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    '****************************************************************************
    '
    '   名称：
    '         グローバル変数宣言部
    '
    '   機能：
    '
    '   備考：
    '
    '****************************************************************************
    '****************************************************************************
    '   機能：スタッフマスター情報ページ初期設定
    '   返値：なし
    '****************************************************************************
    Private Sub Set_StaffMstPage()
        '------------
        '宣言部------
        '------------
        Try
            '------------------------
            'スタッフマスター情報一覧
            '------------------------
            Set_AllData_Staff()
            '列の自動生成を行わない
            dgvStaffMst.AutoGenerateColumns = False
            ' With AutoGenerateColumns off, the grid keeps only its predefined columns, so columns
            ' named StaffCD, Birthday, JoinedDate, OfficeNM, Sex and Note must already exist; a
            ' missing name makes Columns(...) return Nothing and the following lines throw.
            dgvStaffMst.DataSource = mdsStaff.Tables(0)
            '最初のデータを選択して、クリックされたと同じように書き換える
            If dgvStaffMst.RowCount > 0 Then
                ' The row count is checked first because Rows(0) on an empty grid throws.
                dgvStaffMst.Rows(0).Selected = True
            End If
            ' The whole grid is made editable first, then the code, date and office columns are
            ' locked one by one; a column's ReadOnly setting takes effect on top of the grid's.
            dgvStaffMst.ReadOnly = False
            dgvStaffMst.Columns("StaffCD").ReadOnly = True
            dgvStaffMst.Columns("Birthday").ReadOnly = True
            dgvStaffMst.Columns("JoinedDate").ReadOnly = True
            dgvStaffMst.Columns("OfficeNM").ReadOnly = True
            '------------------------------------------------
            'スタッフマスター情報一覧（スタッフ区分を選択不可
            '------------------------------------------------
            'DataSourceのテーブル作成
            Dim tableSource As New DataTable("DataSource")
            ' This two-row table is the full list of choices for the Sex combo column; ValueMember
            ' and DisplayMember both name Value, so the stored value and the shown text are the
            ' same string.
            tableSource.Columns.Add("Value", GetType(String))
            tableSource.Rows.Add("男")
            tableSource.Rows.Add("女")
            'ComboBoxColumnの作成
            Dim cmbSexColumn As New DataGridViewComboBoxColumn()
            'DataSourceの設定
            cmbSexColumn.DataPropertyName = "Sex"
            cmbSexColumn.DataSource = tableSource
            cmbSexColumn.ValueMember = "Value"
            cmbSexColumn.DisplayMember = "Value"
            'DataGridView1に追加
            dgvStaffMst.Columns.Insert(dgvStaffMst.Columns("Sex").Index, cmbSexColumn)
            dgvStaffMst.Columns.Remove("Sex")
            cmbSexColumn.HeaderText = "性別"
            cmbSexColumn.Name = "Sex"
            cmbSexColumn.Width = 50
            cmbSexColumn.ReadOnly = False
            dgvStaffMst.Columns("Note").DefaultCellStyle.Font = New System.Drawing.Font("ＭＳ ゴシック", 11, FontStyle.Regular)

        Catch oExcept As CompanyInfoException
            ' A CompanyInfoException is passed on as a new one without another gErrMsg call; other
            ' exceptions are reported with errStop first and then converted, so callers receive
            ' CompanyInfoException in both cases.
            Throw New CompanyInfoException

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_StaffMstPage", ex.StackTrace, mdlMassage.enmErrMsg.errStop)
            Throw New CompanyInfoException
        Finally
        End Try
    End Sub
    '****************************************************************************
    '   機能：事業マスター情報ページ初期設定
    '   返値：なし
    '****************************************************************************
    Private Sub Set_Business()
        '------------
        '宣言部------
        '------------
        Try
            ' The loader runs before the lookup query, so a loader failure stops the routine
            ' before MB_Business is read.
            Set_AllData_BusinessMst()

            '----------------------------------------ChangeTable
            mrowBusiness.ReadOnly = False
            Dim cmbCode As New ComboBoxColumnData(2)
            '----------
            'DB接続情報
            '----------
            Dim conCode As New OleDbConnection
            Dim adpCode As New OleDbDataAdapter
            Dim dstCode As New DataSet

            conCode.ConnectionString = gstrCon
            ' The adapter opens the closed connection for Fill and closes it again afterwards, so
            ' no explicit Open or Close is needed.
            adpCode.SelectCommand = New OleDbCommand("SELECT ID, Code, Name FROM MB_Business", conCode)
            adpCode.Fill(dstCode)
            Dim tbCode As DataTable = dstCode.Tables(0)
            Dim viCode As DataView = tbCode.DefaultView

        Catch oExcept As CompanyInfoException
            Throw New CompanyInfoException

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_Business", ex.StackTrace, mdlMassage.enmErrMsg.errStop)
            Throw New CompanyInfoException
        Finally
        End Try
    End Sub
    '****************************************************************************
    '   機能：組織マスター情報ページ初期設定
    '   返値：なし
    '****************************************************************************
    Private Sub Set_Group()
        '------------
        '宣言部------
        '------------
        Try
            ' Same sequence as Set_Business, but the lookup rows come from MB_Group.
            Set_AllData_GroupMst()

            '----------------------------------------ChangeTable
            mrowBusiness.ReadOnly = False
            Dim cmbCode As New ComboBoxColumnData(2)
            '----------
            'DB接続情報
            '----------
            Dim conCode As New OleDbConnection
            Dim adpCode As New OleDbDataAdapter
            Dim dstCode As New DataSet

            conCode.ConnectionString = gstrCon
            adpCode.SelectCommand = New OleDbCommand("SELECT ID, Code, Name FROM MB_Group", conCode)
            adpCode.Fill(dstCode)
            Dim tbCode As DataTable = dstCode.Tables(0)
            Dim viCode As DataView = tbCode.DefaultView

        Catch oExcept As CompanyInfoException
            Throw New CompanyInfoException

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_Group", ex.StackTrace, mdlMassage.enmErrMsg.errStop)
            Throw New CompanyInfoException
        Finally
        End Try
    End Sub
    '****************************************************************************
    '   機能：SQL文字列リテラル用に単一引用符をエスケープ
    '   返値：エスケープ済み文字列
    '****************************************************************************
    Private Function EscapeSql(ByVal value As Object) As String
        ' Doubles every single quote so the text can sit inside a quoted SQL literal: O'Neil
        ' becomes O''Neil and is stored as O'Neil.
        Return Replace(CStr(value), "'", "''")
    End Function
    '****************************************************************************
    '   機能：スタッフマスター情報変更のデータセットの書き換え
    '   返値：なし
    '****************************************************************************
    Private Sub updStaffMst()
        '------------
        '宣言部------
        '------------
        Try
            ' Every grid row is written, changed or not, each as its own statement. If one throws,
            ' the loop ends in the Catch, and statements for earlier rows have already been sent
            ' through Exec_SQL.
            For row As Integer = 0 To dgvStaffMst.Rows.Count - 1
                Dim strSQL As String = "UPDATE TB_StaffMST SET "
                ' Each text fragment starts with the quote that closes the previous value, and the
                ' last value's quote is closed before WHERE. After a branch that writes NULL, a
                ' bare number or a self-closed date, the next fragment must start with a plain
                ' comma instead.
                strSQL &= " StaffCD = '" & EscapeSql(mclsCP.gvarNullToZero(dgvStaffMst.Rows(row).Cells("StaffCD").Value))
                strSQL &= "',NM = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("NM").Value))
                strSQL &= "',StaffKana = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("StaffKana").Value))
                ' A DBNull date becomes SQL NULL. Otherwise the cell text is parsed with the
                ' current culture and rewritten in yyyy/MM/dd with the invariant culture, so a
                ' cell holding 1985-04-03 is written as '1985/04/03'.
                If dgvStaffMst.Rows(row).Cells("Birthday").Value Is DBNull.Value Then
                    strSQL &= "',Birthday = NULL"
                Else
                    strSQL &= "',Birthday = '" &
                      DateTime.Parse(CStr(dgvStaffMst.Rows(row).Cells("Birthday").Value)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "'"
                End If
                strSQL &= ",Sex = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("Sex").Value))
                strSQL &= "',ZipCD = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("ZipCD").Value))
                strSQL &= "',Address1 = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("Address1").Value))
                strSQL &= "',Address2 = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("Address2").Value))
                strSQL &= "',JobTitle = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("JobTitle").Value))
                If dgvStaffMst.Rows(row).Cells("JoinedDate").Value Is DBNull.Value Then
                    strSQL &= "',JoinedDate = NULL"
                Else
                    ' JoinedDate follows the same rule as Birthday; both branches leave no quote
                    ' open, so EmployeeNo begins with a plain comma.
                    strSQL &= "',JoinedDate = '" &
                      DateTime.Parse(CStr(dgvStaffMst.Rows(row).Cells("JoinedDate").Value)).ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture) & "'"
                End If
                strSQL &= ",EmployeeNo = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("EmployeeNo").Value))
                strSQL &= "',EmployeeNumber2 = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("EmployeeNumber2").Value))
                strSQL &= "',ExecutiveFlg = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("ExecutiveFlg").Value))
                ' FullTimeFlg is written as a bare number rather than a quoted string: a cell that
                ' converts to 0 writes 0, and any other value writes -1, the value VB uses for
                ' True.
                If mclsCP.gvarNullToZero(dgvStaffMst.Rows(row).Cells("FullTimeFlg").Value) = 0 Then
                    strSQL &= "',FullTimeFlg = 0"
                Else
                    strSQL &= "',FullTimeFlg = -1"
                End If
                strSQL &= ",DecreeNo2ServantFlag = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("DecreeNo2ServantFlag").Value))
                strSQL &= "',ResidentBuildingTradingChiefFlag = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("ResidentBuildingTradingChiefFlag").Value))
                strSQL &= "',FullTimeTradingChiefFlag = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("FullTimeTradingChiefFlag").Value))
                strSQL &= "',AdviserFlag = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("AdviserFlag").Value))
                strSQL &= "',StockHolderFlag = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("StockHolderFlag").Value))
                strSQL &= "',EmployeeFlag = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("EmployeeFlag").Value))
                strSQL &= "',Note = '" & EscapeSql(mclsCP.gvarNullToEmpty(dgvStaffMst.Rows(row).Cells("Note").Value))
                strSQL &= "' WHERE"
                ' A row is matched by ID, company and office together. These values are
                ' concatenated without quotes, so they must be numeric, and a null OfficeCD is
                ' turned into zero before matching.
                strSQL &= " ID = " & dgvStaffMst.Rows(row).Cells("ID").Value
                strSQL &= " AND BelongCompanyCD = " & dgvStaffMst.Rows(row).Cells("BelongCompanyCD").Value
                strSQL &= " AND OfficeCD = " & mclsCP.gvarNullToZero(dgvStaffMst.Rows(row).Cells("OfficeCD").Value)

                '------------------------
                'SQLの作成及びデータの書き換え
                '------------------------
                Call mclsCP.Exec_SQL(strSQL)
            Next
        Catch ex As Exception
            ' Errors are reported with errResumeNext and the routine returns without rethrowing,
            ' so the caller gets no exception after a failed row.
            gErrMsg("frmCompanyInfo - updStaffMst", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext)
            Exit Sub
        Finally
        End Try
    End Sub
    '****************************************************************************
    '   機能：株主情報ページ初期設定
    '   返値：なし
    '****************************************************************************
    Private Sub Set_Stock()
        '------------
        '宣言部------
        '------------
        Try
            ' mdsStock must be filled before its first table can be bound below.
            Set_AllData_Stock()
            '列の自動生成を行わない
            dgvStockHolder.AutoGenerateColumns = False
            dgvStockHolder.DataSource = mdsStock.Tables(0)
            '最初のデータを選択して、クリックされたと同じように書き換える
            If dgvStockHolder.RowCount > 0 Then
                dgvStockHolder.Rows(0).Selected = True
            End If
            ' Sorting is turned off on every column, so rows keep the StaffCD order set by the
            ' loader's ORDER BY.
            For Each column As DataGridViewColumn In dgvStockHolder.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgvStockHolder.ReadOnly = True


            ' "#,0" groups thousands and drops decimals, e.g. 1234567 is shown as 1,234,567 with
            ' the culture's separator; it applies only when the cell holds a number.
            dgvStockHolder.Columns("InvestmentAmount").DefaultCellStyle.Format = "#,0"

            '----------------------------------------ChangeTable
            Dim cmbCode As New ComboBoxColumnData(2)
            '----------
            'DB接続情報
            '----------
            Dim conCode As New OleDbConnection
            Dim adpCode As New OleDbDataAdapter
            Dim dstCode As New DataSet

        Catch oExcept As CompanyInfoException
            Throw New CompanyInfoException

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_StockPage", ex.StackTrace, mdlMassage.enmErrMsg.errStop)
            Throw New CompanyInfoException
        Finally
        End Try
    End Sub
    '****************************************************************************
    '   機能：株主情報ページデータ初期設定
    '   返値：なし
    '****************************************************************************
    Private Sub Set_AllData_Stock()
        '---------
        '宣言-----
        '---------
        Dim con As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Try
            con.ConnectionString = gstrCon
            ' ORDER BY is appended to mstrTB_STOCKHOLDERSQL, so that query text must end where an
            ' ORDER BY clause can follow.
            adp.SelectCommand = New OleDbCommand(mstrTB_STOCKHOLDERSQL & " ORDER BY TB_STOCKHOLDER.StaffCD", con)
            ' OleDb binds parameters by position, not by name, so this single company parameter
            ' fills the first placeholder in the base query.
            Dim prmBelongCompanyCD As New OleDbParameter("@BelongCompanyCD", CObj(mlngCompanyCD))
            adp.SelectCommand.Parameters.Add(prmBelongCompanyCD)
            ' Clearing first makes a reload replace the rows; Fill into a data set that already
            ' holds rows would otherwise add to them.
            mdsStock.Clear()
            adp.Fill(mdsStock)
        Catch oExcept As Exception
            gErrMsg("frmCompanyInfo - Set_AllData_Stock", oExcept.StackTrace, mdlMassage.enmErrMsg.errStop)
            Throw New CompanyInfoException
        Finally
            ' The connection and adapter are disposed whether the fill succeeded or threw.
            con.Dispose()
            adp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one TB_WORK row for the current company under a newly numbered ID, with all seven
    ''' date and history pairs left null.
    ''' </summary>
    Private Sub InsertBusinessHistory()
        Try
            Dim clsDB As New clsDatabase

            'SQL
            Dim sql As String = "INSERT INTO TB_WORK (ID,BelongCompanyCD,Date1,History1,Date2,History2,Date3,History3,Date4,History4,Date5,
                                          History5,Date6,History6,Date7,History7) VALUES (@ID,@BelongCompanyCD,@Date1,@History1,@Date2,@History2,@Date3,
                                          @History3,@Date4,@History4,@Date5,@History5,@Date6,@History6,@Date7,@History7)"

            '採番
            Dim intSearchNoID As Long = GetBusinessHistoryID(False)

            ' These SqlClient parameters are matched to the @names in the INSERT text. Each is
            ' added through AddSqlParameter, and its Value is set on the same line.
            Dim objValue As New List(Of SqlClient.SqlParameter)()

            objValue.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = intSearchNoID
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            ' The Date and History columns 1 to 7 all get DBNull, so the new row carries only ID
            ' and BelongCompanyCD.
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date1", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History1", SqlDbType.NVarChar)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date2", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History2", SqlDbType.NVarChar)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date3", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History3", SqlDbType.NVarChar)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date4", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History4", SqlDbType.NVarChar)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date5", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History5", SqlDbType.NVarChar)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date6", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History6", SqlDbType.NVarChar)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@Date7", SqlDbType.DateTime)).Value = DBNull.Value
            objValue.AddSqlParameter(New SqlClient.SqlParameter("@History7", SqlDbType.NVarChar)).Value = DBNull.Value

            '事業経歴情報登録
            clsDB.ExecuteScalar(sql, objValue)

        Catch ex As DBConcurrencyException
            ' A concurrency failure is reported with gstrDBConcurrencyException before the stack
            ' trace. Both catch paths report with errStop and return without rethrowing.
            gErrMsg("frmBusinessHistory - cmdSaveClose_Click", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, mdlMassage.enmErrMsg.errStop)
            Exit Sub
        Catch ex As Exception
            gErrMsg("frmBusinessHistory - cmdSaveClose_Click", ex.StackTrace, mdlMassage.enmErrMsg.errStop)
            Exit Sub
        Finally
        End Try
    End Sub
End Class
