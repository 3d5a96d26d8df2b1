' Backs the company-information form's grids and their master lists. It inserts a zero-filled
' asset row for the current company, loads office and group lists into tables that MultiRow combo
' cells bind to, and keeps a name column in step with the code column of the business grid. Staff,
' office and shareholder buttons open a modal editor, reload the form's data, then reselect a row
' by its code. State shared across methods includes mlngCompanyCD, mds, mdtOfficeMst and
' mdtGroupMst, so the loaders must run before the cells that bind to their tables. Failures go to
' gErrMsg; the loaders also throw CompanyInfoException, while grid handlers stop there.
Imports GrapeCity.Win.MultiRow
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one asset row in TB_FORTUNE for the company in mlngCompanyCD, with every Money column
    ''' set to 0 and every summary to an empty string, so that later edits update an existing row
    ''' instead of inserting one.
    ''' </summary>
    Private Sub insertAssetRecord()
        Try
            Dim database As New clsDatabase
            Dim sqlCommand As String
            Dim FORTUNEID As Long
            Dim param As List(Of SqlParameter)

            ' The column list and the VALUES list must stay in the same order and count, and each
            ' @name here needs a matching parameter added below; adding a column means changing
            ' all three places.
            sqlCommand = "INSERT INTO TB_FORTUNE (ID,BelongCompanyCD,CashDepositPrice,CashDepositSummary,SecuritiesPrice,SecuritiesSummary,AccountsReceivablePrice,
                                          AccountsReceivableSummary,LandPrice,LandSummary,BuildingPrice,BuildingSummary,FixturesPrice,FixturesSummary,RightPrice,RightSummary,
                                          OtherPrice,OtherSummary,LoanPrice,LoanSummary,AccountsPayablePrice,AccountsPayableSummary,DepositPrice,DepositSummary,AdvancePaymentPrice,
                                          AdvancePaymentSummary,OtherPrice2,OtherSummary2) VALUES (@ID,@BelongCompanyCD,@CashDepositPrice,@CashDepositSummary,@SecuritiesPrice,@SecuritiesSummary,@AccountsReceivablePrice,
                                          @AccountsReceivableSummary,@LandPrice,@LandSummary,@BuildingPrice,@BuildingSummary,@FixturesPrice,@FixturesSummary,@RightPrice,@RightSummary,
                                          @OtherPrice,@OtherSummary,@LoanPrice,@LoanSummary,@AccountsPayablePrice,@AccountsPayableSummary,@DepositPrice,@DepositSummary,@AdvancePaymentPrice,
                                          @AdvancePaymentSummary,@OtherPrice2,@OtherSummary2)"
            ' The ID is read before the insert runs, in a separate step, so the row takes whatever
            ' GetFORTUNEID returns at that moment.
            FORTUNEID = GetFORTUNEID(False)
            param = New List(Of SqlParameter)
            ' GetFORTUNEID(False) already returns MAX(ID)+1, which is the new ID. The parameter
            ' is Int, so a value outside the Int32 range fails when the command runs.
            param.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = FORTUNEID
            ' Ties the new row to the company being edited on this form; with a company code of
            ' 12, the row's BelongCompanyCD is 12.
            param.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            param.AddSqlParameter(New SqlParameter("@CashDepositPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@CashDepositSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@SecuritiesPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@SecuritiesSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@AccountsReceivablePrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@AccountsReceivableSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@LandPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@LandSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@BuildingPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@BuildingSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@FixturesPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@FixturesSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@RightPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@RightSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@OtherPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@OtherSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@LoanPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@LoanSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@AccountsPayablePrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@AccountsPayableSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@DepositPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@DepositSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@AdvancePaymentPrice", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@AdvancePaymentSummary", SqlDbType.NVarChar)).Value = ""
            param.AddSqlParameter(New SqlParameter("@OtherPrice2", SqlDbType.Money)).Value = 0
            param.AddSqlParameter(New SqlParameter("@OtherSummary2", SqlDbType.NVarChar)).Value = ""
            ' The INSERT returns no result set, so the value from ExecuteScalar is not used; any
            ' SQL error is raised here and handled by the Catch blocks below.
            database.ExecuteScalar(sqlCommand, param)

        Catch ex As DBConcurrencyException
            ' A concurrency error gets the shared concurrency text shown ahead of the stack trace;
            ' every other error shows only the stack trace.
            gErrMsg("frmAddAssetRecord - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        Catch ex As Exception
            gErrMsg("frmAddAssetRecord - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub


    ''' <summary>
    ''' Runs when a combo drop-down in the business grid closes. It commits the picked code and then
    ''' refreshes the name held in the column to its left.
    ''' </summary>
    Private Sub dataGridViewComboBox_DropDownClosed(sender As Object, e As EventArgs)
        Try
            Dim cmb As DataGridViewComboBoxEditingControl = CType(sender, DataGridViewComboBoxEditingControl)
            ' Marks the cell dirty so the grid commits the combo's selected value now rather than
            ' when the cell loses focus; without it, column 3 could still hold the previous code
            ' when it is read below.
            cmb.EditingControlDataGridView.NotifyCurrentCellDirty(True)
            ' Column 2 holds the name and column 3 the code. The name is filled from the code only
            ' when column 2 already has a non-DBNull value; a row whose name is DBNull is left
            ' alone here.
            If Not IsDBNull(Me.mrowBusiness(2, cmb.EditingControlRowIndex).Value) Then
                Me.mrowBusiness(2, cmb.EditingControlRowIndex).Value = mclsCP.GetBusinessNM(Me.mrowBusiness(3, cmb.EditingControlRowIndex).Value)
            End If
            ' Ends the edit so the new value is written to the row and the grid leaves edit mode.
            Me.mrowBusiness.EndEdit()
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - dataGridViewComboBox_DropDownClosed", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' 営業所名をComboBoxに追加する
    ''' </summary>
    Private Sub Set_CmbBusiness()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        ' The connection is never opened here; OleDbDataAdapter.Fill opens and closes it itself.
        Try
            cn.ConnectionString = gstrCon
            ' Clearing the dataset first keeps a second call from appending the same rows again to
            ' the table that Fill reuses.
            Me.mdb.Clear()
            ' NM joins the code, four spaces and the name in parentheses: Code 5 with Name "Tokyo"
            ' gives "5    (Tokyo)". Code stays a separate column so the combo can store the number
            ' while showing NM.
            da.SelectCommand = New OleDb.OleDbCommand("SELECT Code,CAST(Code AS VARCHAR(10)) + '    (' + Name + ')' AS NM FROM MB_BUSINESS", cn)
            da.Fill(Me.mdb)
            Dim dtb As DataTable = Me.mdb.Tables(0)
            ' Cached for Set_ComboBoxCell, which binds each office combo cell to this table.
            mdtOfficeMst = dtb

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - CmbBusiness", ex.StackTrace, enmErrMsg.errStop, "")
            ' Throws after showing the message, so the caller must catch CompanyInfoException; the
            ' Finally block still disposes the connection and adapter.
            Throw New CompanyInfoException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' グループ名をComboBoxに追加する
    ''' </summary>
    Private Sub Set_CmbGroup()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon
            Me.mdg.Clear()
            ' Same pattern as the office list, using the group master table and the mdg dataset;
            ' Set_ComboBoxCellGroup binds to the result.
            da.SelectCommand = New OleDb.OleDbCommand("SELECT Code,CAST(Code AS VARCHAR(10)) + '    (' + Name + ')' AS NM FROM MB_Group", cn)
            da.Fill(Me.mdg)
            Dim dtg As DataTable = Me.mdg.Tables(0)
            mdtGroupMst = dtg

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - CmbGroup", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 単位のComboboxを設定する
    ''' </summary>
    Private Sub Set_ComboBox_CurUnit()
        ' Fills the unit combo and selects its current value from the first row of the company
        ' data in mds, so mds must already be loaded with at least one row.
        Try
            Me.cmbCurUnit.Items.Add("千円")
            Me.cmbCurUnit.Items.Add("円")

            ' A stored "0" selects 千円 (thousands of yen); any other value selects 円.
            If mds.Tables(0).Rows(0).Item("CurUnit") = "0" Then
                Me.cmbCurUnit.SelectedItem = "千円"
            Else
                Me.cmbCurUnit.SelectedItem = "円"
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_ComboBox_CurUnit", ex.StackTrace, enmErrMsg.errStop, "")
            ' Any failure, including an empty company table, is shown and then rethrown as
            ' CompanyInfoException.
            Throw New CompanyInfoException
        End Try
    End Sub

    ''' <summary>
    ''' Binds the office combo in a MultiRow row to the cached office list: the cell stores Code and
    ''' shows NM. If Set_CmbBusiness has not run yet, mdtOfficeMst is unset and the cell has no
    ''' items.
    ''' </summary>
    Private Sub Set_ComboBoxCell(ByVal tmp As mrowBusinessCode)
        ' The row is cast to Section so its cells can be reached by name; the template must
        ' contain a ComboBoxCell named "cmbOffice", or the cast fails.
        Dim mcb As GrapeCity.Win.MultiRow.ComboBoxCell = CType(CType(tmp.Row, GrapeCity.Win.MultiRow.Section).Cells("cmbOffice"), GrapeCity.Win.MultiRow.ComboBoxCell)
        mcb.DataSource = mdtOfficeMst
        mcb.ValueMember = "Code"
        mcb.DisplayMember = "NM"
    End Sub

    ''' <summary>
    ''' Group counterpart of Set_ComboBoxCell, bound to mdtGroupMst and the "cmbGroup" cell.
    ''' </summary>
    Private Sub Set_ComboBoxCellGroup(ByVal tmp As mrowGroup)
        Dim mg As GrapeCity.Win.MultiRow.ComboBoxCell = CType(CType(tmp.Row, GrapeCity.Win.MultiRow.Section).Cells("cmbGroup"), GrapeCity.Win.MultiRow.ComboBoxCell)
        mg.DataSource = mdtGroupMst
        mg.ValueMember = "Code"
        mg.DisplayMember = "NM"
    End Sub

    ''' <summary>
    ''' DataGridView reuses one editing control across cells, so the handler is removed before it is
    ''' added. Without the removal, each new edit would attach another copy and DropDownClosed would
    ''' run several times.
    ''' </summary>
    Private Sub dgvBusiness_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs)
        Dim cmb As DataGridViewComboBoxEditingControl = TryCast(e.Control, DataGridViewComboBoxEditingControl)
        If cmb IsNot Nothing Then
            RemoveHandler cmb.DropDownClosed, New EventHandler(AddressOf dataGridViewComboBox_DropDownClosed)
            AddHandler cmb.DropDownClosed, New EventHandler(AddressOf dataGridViewComboBox_DropDownClosed)
        End If
    End Sub

    ''' <summary>
    ''' Acts only on the code column; every other column is ignored.
    ''' </summary>
    Private Sub gridComboHandle(ByVal dgv As DataGridView, ByVal e As DataGridViewCellEventArgs)
        '1.セルが未選択でもコンボボックス開けるようになる
        '2.セルを選択してEDITキー(Enter or F2)を押すと、コンボボックスにフォーカスが移る
        '上記2つはコンボボックスを開きっぱなしにするようにF4（閉じる） を送信する
        If dgv.Columns(e.ColumnIndex).Name = "DataGridViewCode" Then System.Windows.Forms.SendKeys.SendWait("{F4}")
    End Sub

    ''' <summary>
    ''' Opens the drop-down as soon as a code combo cell is entered. Send, unlike SendWait, returns
    ''' at once, so F4 is handled after the grid finishes entering the cell and starting the edit.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If dgv.Columns(e.ColumnIndex).Name = "DataGridViewCode" AndAlso TypeOf dgv.Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            System.Windows.Forms.SendKeys.Send("{F4}")
        End If
    End Sub

    ''' <summary>
    ''' Keeps the name in step with the code after any commit to the code column, including ones
    ''' made outside the drop-down.
    ''' </summary>
    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
        Try
            If Me.mrowBusiness.Columns(e.ColumnIndex).Name = "DataGridViewCode" Then
                ' The name is written one column to the left of the code, so the grid layout must
                ' keep the two adjacent: a code in column 3 writes its name into column 2.
                Me.mrowBusiness(e.ColumnIndex - 1, e.RowIndex).Value = mclsCP.GetBusinessNM(Me.mrowBusiness(e.ColumnIndex, e.RowIndex).Value)
            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - DataGridView1_CellValueChanged", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

#Region "スタッフ情報"
    ''' <summary>
    ''' 新規ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdAddStaffMast_Click(sender As Object, e As EventArgs) Handles cmdAddStaffMast.Click
        ' Holds gMsgBox's answer; a true result means the user agreed.
        Dim Result As Object
        Result = gMsgBox(enmMsgBox.msgQuestion, "一度データを追加した後" & vbCrLf & "新規作成します。よろしいですか？", "")
        If Result Then
            ' Saves the current staff grid before opening the editor, so that unsaved edits are
            ' not lost when Set_AllData reloads the grids afterwards.
            Me.updStaffMst()
            Go_FormStaffMst(clsCommon.enmBtnEvent._Add)
        End If
    End Sub


    ''' <summary>
    ''' スタッフマスタ画面へ移動する
    ''' </summary>
    ''' <param name="intBtnEvent"></param>
    Private Sub Go_FormStaffMst(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        ' Shared by Add and Edit. It passes the company and staff codes to the editor, shows it
        ' modally, then reloads and reselects the returned staff code.
        Try
            Dim lngCD As Long

            Dim frmAddStaff As New frmAddStaff

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                ' Edit needs a current row; if there is none this throws and is reported by the
                ' Catch below with errResumeNext.
                lngCD = Me.dgvStaffMst.CurrentRow.Cells.Item("StaffCD").Value
                frmAddStaff.StaffCDInfo = lngCD
            End If

            '情報を表すようのブランチコードをAddStaffへ渡します
            frmAddStaff.btnEvent = intBtnEvent
            frmAddStaff.CompanyCDInfo = mlngCompanyCD
            'モーダル表示
            frmAddStaff.ShowDialog()

            ' The code is read back after the dialog closes and before Dispose, so the code of a
            ' record added or changed in the editor can be reselected. In Add mode it stays 0
            ' unless the editor sets it.
            lngCD = frmAddStaff.StaffCDInfo

            frmAddStaff.Dispose()

            ' Reload comes before selection, because the rows being searched are the refreshed
            ' ones.
            Me.Set_AllData()

            Me.Set_StaffMst_SelectDataGridView(lngCD)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Go_FormStaffMst", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    '再描画後に引数lngBCDのデータグリッドビュー選択
    Private Sub Set_StaffMst_SelectDataGridView(ByVal lngCD As Long)

        ' Selects the staff row whose StaffCD equals lngCD and keeps the current column; if no row
        ' matches, the first row is selected instead.
        Try
            Dim blnCheck As Boolean = False
            Dim i As Integer

            ' Linear search, stopping at the first match; with duplicate codes the topmost row
            ' wins.
            For i = 0 To dgvStaffMst.RowCount - 1

                If dgvStaffMst.Rows(i).Cells.Item("StaffCD").Value = lngCD Then
                    Me.dgvStaffMst.Rows(i).Selected = True
                    ' Reuses the current cell's column index, so the grid must already have a
                    ' current cell; if it has none, the Catch below shows the error.
                    Me.dgvStaffMst.CurrentCell = dgvStaffMst(dgvStaffMst.CurrentCell.ColumnIndex, i)
                    blnCheck = True
                    Exit For
                End If

            Next

            ' Fallback for a code not found, such as 0 from a cancelled Add. The RowCount check
            ' leaves an empty grid untouched.
            If Me.dgvStaffMst.RowCount > 0 And blnCheck = False Then
                Me.dgvStaffMst.Rows(0).Selected = True
                Me.dgvStaffMst.CurrentCell = dgvStaffMst(dgvStaffMst.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_StaffMst_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 編集ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdEditStaffMast_Click(sender As Object, e As EventArgs) Handles cmdEditStaffMast.Click

        '選択された行のCDをセットする
        Me.updStaffMst()
        ' Saving happens even when the grid is empty; only opening the editor depends on there
        ' being a row.
        If Me.dgvStaffMst.RowCount > 0 Then
            Go_FormStaffMst(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    ''' <summary>
    ''' 削除ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdDeleteStaffMst_Click(sender As Object, e As EventArgs) Handles cmdDeleteStaffMst.Click
        ' Deletes the selected staff member and related data after a confirmation, but refuses the
        ' row flagged as the applicant.
        Try
            Dim Result As Object
            If Me.dgvStaffMst.RowCount < 1 Then Exit Sub
            ' The flag passes through gvarNullToZero before it is compared, and only rows where
            ' the result equals True are protected from deletion.
            If mclsCP.gvarNullToZero(dgvStaffMst.CurrentRow.Cells("ApplicantFlag").Value) = True Then
                gMsgbox(enmMsgBox.msgStop, "この職員は申請者欄記載者(代表者)です。削除できません", "")
                Exit Sub
            End If

            ' The confirmation warns that existing documents may no longer display correctly, and
            ' that the current data is saved before deleting.
            Result = gMsgBox(enmMsgBox.msgQuestion, "削除すると作成済の届出書等が正常に表示されない場合あります。" & vbCrLf & "一度データを追加した後" & gstrDelete, "")
            If Result Then
                ' Saved first; the ID and StaffCD are read after this from the current row, so
                ' they must still point to the row the user chose.
                Me.updStaffMst()
                Dim lngID As Long
                lngID = dgvStaffMst.CurrentRow.Cells("ID").Value
                Dim lngStaffCD As Long
                lngStaffCD = dgvStaffMst.CurrentRow.Cells("StaffCD").Value

                ' Both the row ID and the staff code are passed, so the call can remove the master
                ' row and records keyed by the staff code.
                mclsCP.Exec_Delete_StaffMstRelation(lngID, lngStaffCD)
                Me.Set_AllData()
                ' After a reload the first row is selected, because the deleted row cannot be
                ' reselected.
                If Me.dgvStaffMst.RowCount > 0 Then
                    Me.dgvStaffMst.Rows(0).Selected = True
                End If
            Else
                Exit Sub
            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - cmdDeleteStaffMst_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

#End Region

#Region "営業所情報"

    ''' <summary>
    ''' 一覧をダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub dgvOfficeMst_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvOfficeMst.DoubleClick
        ' Double-click edits the current office, but only when the grid has rows.
        If Me.dgvOfficeMst.RowCount > 0 Then
            Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    ''' <summary>
    ''' 営業所情報画面へ移動する
    ''' </summary>
    ''' <param name="intBtnEvent"></param>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        ' Same modal edit flow as Go_FormOfficeMst, except that after Set_AllData no row is
        ' reselected, so the grid keeps whatever selection the reload gives it.
        Try
            Dim lngCD As Long

            Dim frm As New frmAddOffice

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                ' Reads the code from the column named "OfficeMst_OfficeCD"; Edit assumes a
                ' current row exists.
                lngCD = Me.dgvOfficeMst.CurrentRow.Cells.Item("OfficeMst_OfficeCD").Value
                frm.OfficeCDInfo = lngCD
            End If

            frm.CompanyCDInfo = mlngCompanyCD
            frm.btnEvent = intBtnEvent
            'モーダル表示
            frm.ShowDialog()

            lngCD = frm.OfficeCDInfo

            frm.Dispose()

            Me.Set_AllData()

        Catch ex As Exception
            gErrMsg("frmAddOfficeList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 新規ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdAddOfficeMst_Click(sender As Object, e As EventArgs) Handles cmdAddOfficeMst.Click
        Go_FormOfficeMst(clsCommon.enmBtnEvent._Add)

    End Sub
    ''' <summary>
    ''' 編集ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdEditOfficeMst_Click(sender As Object, e As EventArgs) Handles cmdEditOfficeMst.Click
        ' Guarded by Rows.Count rather than RowCount; with an empty list the editor is not opened.
        If Me.dgvOfficeMst.Rows.Count > 0 Then
            Go_FormOfficeMst(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub
    ''' <summary>
    ''' 削除ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub cmdDeleteOfficeMst_Click(sender As Object, e As EventArgs) Handles cmdDeleteOfficeMst.Click

        Dim Result As Object
        ' With an empty grid there is no current row to check, so it returns before reading the
        ' flag.
        If Me.dgvOfficeMst.RowCount < 1 Then Exit Sub

        '本社なら削除できない
        If Me.dgvOfficeMst.CurrentRow.Cells("CentralOfficeFlg").Value = True Then
            ' The head office row, CentralOfficeFlg = True, cannot be deleted.
            gMsgBox(enmMsgBox.msgStop, "この営業所は本社です。削除できません", "")
            Exit Sub
        End If

        ' Only a true answer from gMsgBox leads to the delete.
        Result = gMsgBox(enmMsgBox.msgQuestion, gstrDelete, "")
        If Result Then
            Call Delete_OfficeMst()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' 選択されている営業所情報を削除する
    ''' </summary>
    Private Sub Delete_OfficeMst()

        ' Deletes by the grid's OfficeMst_ID value, matched against the ID column of TB_OfficeMst,
        ' then reloads every grid.
        Try
            Dim lngID As Long
            lngID = Me.dgvOfficeMst.CurrentRow.Cells("OfficeMst_ID").Value
            mclsCP.Exec_Delete(lngID, "ID", "TB_OfficeMst")

            Me.Set_AllData()

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Delete_OfficeMst", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Office counterpart of Go_FormStaffMst: it opens the editor, reads back the office code
    ''' before Dispose, reloads, then reselects that code.
    ''' </summary>
    Private Sub Go_FormOfficeMst(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        Try
            Dim lngCD As Long

            Dim frmAddOffice As New frmAddOffice

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngCD = Me.dgvOfficeMst.CurrentRow.Cells.Item("OfficeMSt_OfficeCD").Value
                frmAddOffice.OfficeCDInfo = lngCD
            End If

            frmAddOffice.btnEvent = intBtnEvent
            frmAddOffice.CompanyCDInfo = mlngCompanyCD
            'モーダル表示
            frmAddOffice.ShowDialog()

            lngCD = frmAddOffice.OfficeCDInfo

            frmAddOffice.Dispose()

            Me.Set_AllData()
            ' A code that no longer exists, or 0 after a cancelled Add, falls back to the first
            ' row.
            Me.Set_OfficeMst_SelectDataGridView(lngCD)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Go_FormStaffMst", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    '再描画後に引数lngBCDのデータグリッドビュー選択
    Private Sub Set_OfficeMst_SelectDataGridView(ByVal lngCD As Long)

        ' Same search-and-fallback as the staff version, matching on the OfficeMSt_OfficeCD
        ' column.
        Try
            Dim blnCheck As Boolean = False
            Dim i As Integer

            For i = 0 To dgvOfficeMst.RowCount - 1

                If dgvOfficeMst.Rows(i).Cells.Item("OfficeMSt_OfficeCD").Value = lngCD Then
                    Me.dgvOfficeMst.Rows(i).Selected = True
                    ' Needs an existing current cell for its column index; otherwise the Catch
                    ' reports the error.
                    Me.dgvOfficeMst.CurrentCell = dgvOfficeMst(dgvOfficeMst.CurrentCell.ColumnIndex, i)
                    blnCheck = True
                    Exit For
                End If

            Next

            If Me.dgvOfficeMst.RowCount > 0 And blnCheck = False Then
                Me.dgvOfficeMst.Rows(0).Selected = True
                Me.dgvOfficeMst.CurrentCell = dgvOfficeMst(dgvOfficeMst.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_OfficeMst_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

#End Region

#Region "株主・出資者情報"
    ''' <summary>
    ''' 更新フォームへ飛ぶ
    ''' </summary>
    ''' <param name="intBtnEvent"></param>
    Private Sub Go_FormStockHolder(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        ' Opens the shareholder editor; after it closes only the stock data is reloaded, through
        ' Set_Stock, not every grid.
        Try
            Dim lngCD As Long

            Dim frmAddStockholder As New frmAddStockholder

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                ' Unlike the staff and office flows, Edit checks for a current row first and
                ' disposes the unused form before returning.
                If IsNothing(dgvStockHolder.CurrentRow) Then
                    frmAddStockholder.Dispose()
                    Exit Sub
                End If
                lngCD = Me.dgvStockHolder.CurrentRow.Cells("StockID").Value
                ' The shareholder's StockID is passed through the editor's StaffCDInfo property
                ' and read back from the same property after the dialog closes.
                frmAddStockholder.StaffCDInfo = lngCD
            End If

            frmAddStockholder.btnEvent = intBtnEvent
            frmAddStockholder.CompanyCDInfo = mlngCompanyCD
            'モーダル表示
            frmAddStockholder.ShowDialog()

            lngCD = frmAddStockholder.StaffCDInfo

            frmAddStockholder.Dispose()

            Me.Set_Stock()
            ' Reselects the shareholder returned by the editor in the reloaded grid.
            Me.Set_StockHolder_SelectDataGridView(lngCD)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Go_FormStockHolder", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub


#End Region
End Class
