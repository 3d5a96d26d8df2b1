' Shows the current company's documents from TB_NewModModDocMain (only Entry=4, newest AddDate
' first) in the upper grid, and the change rows (TB_NewModModDocSub) attached to the selected
' document in the lower grid. On load, Set_AllData fills mds and Set_SubDataset fills mdbs for the
' current row; mblnLoad stays True until loading ends, so SelectionChanged does not reload the
' lower grid early. Buttons open modal add, edit or print forms keyed by the document's sID and
' the change row's ID, then refresh through Set_DataReset or Set_SubDataset, which put the
' selection back on the row that was current. Deletes go through clsDatabase with SqlParameters,
' and a document's change rows are removed before the document itself.
Imports System
Imports System.Data.SqlClient
Imports Aldevo.Extensions


Public Class frmSelectRewriteLicense
    ''' <summary>
    ''' Used by both CellFormatting handlers to turn a ConvDataFlg cell value into a number.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' The first table of mds is the upper grid's data source; handlers check its row count before
    ''' they read CurrentRow.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the change rows of the selected document only; it is cleared and refilled on every
    ''' reload.
    ''' </summary>
    Private mdbs As New DataSet
    Private dsOffice As New DataSet

    ''' <summary>
    ''' Both SELECTs have no WHERE clause; Set_AllData and Set_SubDataset append their filters and
    ''' ordering.
    ''' </summary>
    Private mstrNewModDocMainSQL As String = "SELECT UpdateDate,ID,AddDate,Entry,Title,CompanyCD,ConvDataFlg From TB_NewModModDocMain"
    Private mstrNewModDocSubSQL As String = "SELECT UpdateDate,ModType,Submit,BefMod,AftMod,ModDate,ID,ConvDataFlg From TB_NewModModDocSub"

    ''' <summary>
    ''' SelectionChanged reloads the lower grid only while this is False; it is True during Load and
    ''' while Set_SubDataset moves the selection.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private mstrCorporateNM As String = String.Empty

    Private Sub frmSelectRewriteLicense_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            '全データセット
            Set_AllData()

            'データグリッドビュー初期化（一覧）
            dgvNewModModDocMain.AutoGenerateColumns = False
            ' With AutoGenerateColumns off, only the columns already defined on the grid are
            ' shown, so the loop below covers just those columns.
            dgvNewModModDocMain.DataSource = mds.Tables(0)

            'カラムのソートを禁止する
            For Each cls As DataGridViewColumn In dgvNewModModDocMain.Columns
                'ソート禁止
                cls.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            'サブデータセット
            If mds.Tables(0).Rows.Count > 0 Then
                ' This first detail load is explicit because mblnLoad is still True, so any
                ' SelectionChanged raised by binding loaded nothing.
                Call Set_SubDataset(dgvNewModModDocMain.CurrentRow.Cells("sID").Value)
            Else
            End If

            ' From here on, moving the selection in the upper grid reloads the lower grid.
            mblnLoad = False

        Catch oExcept As GroupCodeException
            Close()
        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - frmSelectRewriteLicense_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears mds and refills it from the main table for the current company, then rebinds the
    ''' grid. The adapter opens and closes the connection itself during Fill. On any failure it
    ''' shows the error and throws GroupCodeException so that callers stop.
    ''' </summary>
    Private Sub Set_AllData()
        Dim objCn As New OleDb.OleDbConnection
        Dim objDa As New OleDb.OleDbDataAdapter

        Try
            'データセットをクリアする
            mds.Clear()
            'rvuのコネクションストリングをオープン用にコピー
            objCn.ConnectionString = gstrCon
            ' The company comes from gCompanyInfo.lngCompanyCD, and only rows whose Entry equals 4
            ' are listed.
            objDa.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocMainSQL + " WHERE CompanyCD = " & gCompanyInfo.lngCompanyCD & " AND Entry=4 ORDER BY AddDate DESC", objCn)
            'データセットに該当レコードをセット
            objDa.Fill(mds)
            'データグリッドビュー初期化
            dgvNewModModDocMain.AutoGenerateColumns = False
            dgvNewModModDocMain.DataSource = mds.Tables(0)

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New GroupCodeException()
        Finally
            ' Both are disposed in Finally, so they are released even when Fill fails.
            objCn.Dispose()
            objDa.Dispose()
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSaveClose.Click
        ''確認メッセージ表示
        Dim blnResult As Boolean = gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle)
        ' The form is closed and disposed only if the user confirms; otherwise nothing changes.
        If blnResult Then
            'フォームクローズ
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Shared by the edit button and a double-click on the lower grid; the editor is chosen from
    ''' the row's ModType, and an empty lower grid does nothing.
    ''' </summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles cmdEdit.Click, dgvNewModModDocSub.DoubleClick
        If dgvNewModModDocSub.Rows.Count > 0 Then
            EditOpen(dgvNewModModDocSub.CurrentRow.Cells("ModType").Value)
        End If
    End Sub

    ''' <summary>
    ''' Opens the document form in edit mode for the current upper row, passing its sID and Title,
    ''' then reloads both grids so changes made in the dialog appear.
    ''' </summary>
    Private Sub dgvNewModModDocMain_DoubleClick(sender As Object, e As EventArgs) Handles cmdEditDoc.Click, dgvNewModModDocMain.DoubleClick
        If mds.Tables(0).Rows.Count > 0 Then
            Dim frm As New frmAddRewriteLicense
            frm.btnEvent = clsCommon.enmBtnEvent._Edit
            'アタッチCD
            frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value
            frm.pDocTitle = dgvNewModModDocMain.CurrentRow.Cells("Title").Value
            frm.ShowDialog()
            frm.Dispose()
            Me.Show()

            ''データリセット
            Call Set_DataReset(True)
        End If
    End Sub

    Private Sub dgvNewModModDocMain_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvNewModModDocMain.CellClick
        Try
            Dim dgv = DirectCast(sender, DataGridView)

            Dim aryColNM = {"Name"}

            ' Header cells report index -1, so clicks on the column or row headers leave the IME
            ' mode unchanged.
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then
                If aryColNM.Contains(dgv.Columns(e.ColumnIndex).Name) Then
                    ' Only a column named "Name" switches the IME to Hiragana; every other column
                    ' turns it off.
                    dgv.ImeMode = ImeMode.Hiragana              'カラム名のセル
                Else
                    dgv.ImeMode = ImeMode.Off
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - dgvNewModModDocMain_CellClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub dgvNewModModDocMain_SelectionChanged(sender As Object, e As EventArgs) Handles dgvNewModModDocMain.SelectionChanged
        ' The row-count test keeps CurrentRow from being read on an empty list.
        If mblnLoad = False And mds.Tables(0).Rows.Count > 0 Then
            Call Set_SubDataset(dgvNewModModDocMain.CurrentRow.Cells("sID").Value)
        End If
    End Sub

    ''' <summary>
    ''' Loads the change rows whose AttachCD equals intID for the current company, binds them to the
    ''' lower grid, and enables edit and delete only when there are rows. It then puts the upper
    ''' selection back on the document that was current. Failures are shown and rethrown as
    ''' GroupCodeException.
    ''' </summary>
    Private Sub Set_SubDataset(ByVal intID As Integer)
        Dim objCn As New OleDb.OleDbConnection
        Dim objDa As New OleDb.OleDbDataAdapter

        Try
            Dim lngAddCD As Long

            ' The current document's sID is read before anything is rebound, so the selection can
            ' be restored afterwards.
            lngAddCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value

            '明細データセットをクリア
            mdbs.Clear()
            'rvuのコネクションストリングをオープン用にコピー
            objCn.ConnectionString = gstrCon
            objDa.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocSubSQL + " WHERE AttachCD=" & intID & " AND CompanyCD = " & gCompanyInfo.lngCompanyCD, objCn)
            'データセットに該当レコードをセット
            objDa.Fill(mdbs)
            'データグリッドビュー初期化
            dgvNewModModDocSub.DataSource = mdbs.Tables(0)

            ' For example, a document with no change rows leaves cmdEdit and cmdDelete disabled,
            ' so the change-row handlers cannot be reached from those buttons.
            If mdbs.Tables(0).Rows.Count > 0 Then
                cmdEdit.Enabled = True      '変更内容の修正
                cmdDelete.Enabled = True    '変更内容の削除
            Else
                cmdEdit.Enabled = False     '変更内容の修正
                cmdDelete.Enabled = False   '変更内容の削除
            End If

            ' If the kept ID is no longer in the list, selection falls back to the first row.
            ' Mono's grid raises SelectionChanged again for the row already selected: the reselection must not reload.
            Dim blnLoad As Boolean = mblnLoad : mblnLoad = True
            Call Set_SelectDataGridView(lngAddCD)
            ' The previous value is restored, so during Load it stays True and afterwards it goes
            ' back to False.
            mblnLoad = blnLoad

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - Set_SubDataset", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New GroupCodeException()
        Finally
            objCn.Dispose()
            objDa.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' With blnFlg True the document list is reloaded first; then the change rows are reloaded for
    ''' the current document, or cleared if the list is empty. Errors, including GroupCodeException
    ''' from the loaders, are reported with errResumeNext and not rethrown.
    ''' </summary>
    Private Sub Set_DataReset(Optional ByVal blnFlg As Boolean = False)
        Try
            If blnFlg Then
                Set_AllData()
            End If

            If mds.Tables(0).Rows.Count > 0 Then
                Call Set_SubDataset(dgvNewModModDocMain.CurrentRow.Cells("sID").Value)
            Else
                ' With no documents there is no current row to read, so only the change-row set is
                ' emptied.
                mdbs.Clear()
            End If

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - Set_DataReset", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Selects and makes current the first row whose sID equals lngCD, keeping the current column,
    ''' or row 0 if none matches. Example: with rows of sID 12, 9, 5, lngCD 9 selects row 1, and
    ''' lngCD 7 falls back to row 0.
    ''' </summary>
    Private Sub Set_SelectDataGridView(ByVal lngCD As Long)
        Try
            Dim blnFlg As Boolean = False

            For i As Integer = 0 To dgvNewModModDocMain.RowCount - 1
                If dgvNewModModDocMain.Rows(i).Cells("sID").Value = lngCD Then
                    dgvNewModModDocMain.Rows(i).Selected = True
                    ' Setting CurrentCell moves CurrentRow, which the other handlers read; marking
                    ' the row Selected alone would not move it. This reads the existing current
                    ' cell's column, so a current cell must already exist.
                    dgvNewModModDocMain.CurrentCell = dgvNewModModDocMain(dgvNewModModDocMain.CurrentCell.ColumnIndex, i)
                    blnFlg = True
                    Exit For
                End If
            Next

            ' An empty grid has no row to fall back to, so nothing is selected.
            If dgvNewModModDocMain.RowCount > 0 And (blnFlg = False) Then
                dgvNewModModDocMain.Rows(0).Selected = True
                dgvNewModModDocMain.CurrentCell = dgvNewModModDocMain(dgvNewModModDocMain.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the document form in add mode with no ID, then reloads both grids so the new document
    ''' is listed.
    ''' </summary>
    Private Sub cmdNewDoc_Click(sender As Object, e As EventArgs) Handles cmdNewDoc.Click
        Try
            Dim frm As New frmAddRewriteLicense
            frm.btnEvent = clsCommon.enmBtnEvent._Add
            frm.ShowDialog()
            frm.Dispose()

            'データリセット
            Call Set_DataReset(True)

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - cmdNewDoc_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the current document: first every change row whose AttachCD is its sID, then the
    ''' document row itself, and then reloads both grids. Deleting in this order leaves no change
    ''' rows pointing at a missing document.
    ''' </summary>
    Private Sub cmdDeleteDoc_Click(sender As Object, e As EventArgs) Handles cmdDeleteDoc.Click
        If mds.Tables(0).Rows.Count > 0 Then        'レコードがない場合は処理を行わない
            ''確認メッセージ表示
            If gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") Then    '「削除処理を行ってよろしいですか？」
                Dim objDB As New clsDatabase

                Dim strSQL As String = "DELETE FROM TB_NewModModDocSub WHERE AttachCD=@AttachCD"
                ' パラメータの設定
                Dim prmSub As New List(Of SqlParameter)
                ' The sID is passed as an Int parameter instead of being joined into the SQL text.
                prmSub.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = dgvNewModModDocMain.CurrentRow.Cells("sID").Value
                ' ExecuteScalar runs the DELETE; its return value is not used.
                objDB.ExecuteScalar(strSQL, prmSub)

                strSQL = "DELETE FROM TB_NewModModDocMain WHERE ID=@ID"
                ' パラメータの設定
                Dim prmMain As New List(Of SqlParameter)
                prmMain.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvNewModModDocMain.CurrentRow.Cells("sID").Value
                objDB.ExecuteScalar(strSQL, prmMain)

                'データ再取得
                Call Set_DataReset(True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes only the selected change row by its ID, then reloads the lower grid without
    ''' reloading the document list. The button is enabled only while change rows exist.
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        If dgvNewModModDocMain.Rows.Count > 0 Then        'レコードがない場合は処理を行わない
            ''確認メッセージ表示
            If gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") Then    '「削除処理を行ってよろしいですか？」

                Dim objDB As New clsDatabase

                Dim strSQL As String = "DELETE FROM TB_NewModModDocSub WHERE ID=@ID"
                ' パラメータの設定
                Dim prmSub As New List(Of SqlParameter)
                prmSub.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvNewModModDocSub.CurrentRow.Cells("ID").Value
                objDB.ExecuteScalar(strSQL, prmSub)

                'データセットにて再表示
                Call Set_DataReset(False)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the editor from ModType: 41, 42 and 43 each open a different edit form with the
    ''' change row's ID and the document's sID; any other value shows a data mismatch message and
    ''' opens nothing. Afterwards it reloads the change rows and reselects the row that was being
    ''' edited. Failures are shown and rethrown as SelectRewriteLicenseException.
    ''' </summary>
    Private Sub EditOpen(ByVal intModType As Integer)
        Try
            Dim lngSubCD As Long
            Select Case intModType
                Case 41
                    Dim frm As New frmEditRewriteLicenseShogo
                    frm.btnEvent = clsCommon.enmBtnEvent._Edit
                    'サブCD
                    frm.pSubCD = dgvNewModModDocSub.CurrentRow.Cells("ID").Value
                    'アタッチCD
                    frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value
                    frm.ShowDialog()
                    frm.Dispose()

                Case 42
                    Dim frm As New frmEditRewriteLicenseName
                    frm.btnEvent = clsCommon.enmBtnEvent._Edit
                    'アタッチCD
                    frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value
                    'サブCD
                    frm.pSubCD = dgvNewModModDocSub.CurrentRow.Cells("ID").Value
                    frm.ShowDialog()
                    frm.Dispose()

                Case 43
                    Dim frm As New frmEditRewriteLicenseAddress
                    frm.btnEvent = clsCommon.enmBtnEvent._Edit
                    'アタッチCD
                    frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value
                    'サブCD
                    frm.pSubCD = dgvNewModModDocSub.CurrentRow.Cells("ID").Value
                    frm.ShowDialog()
                    frm.Dispose()

                Case Else
                    MsgBox("データ不整合エラー：ModTypeの値が不正です")
            End Select

            'データリセット
            lngSubCD = dgvNewModModDocSub.CurrentRow.Cells("ID").Value
            Call Set_DataReset(False)
            Call Set_NewModDocSub_SelectDataGridView(lngSubCD)

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - EditOpen", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New SelectRewriteLicenseException()
        End Try
    End Sub

    ''' <summary>
    ''' Same search as Set_SelectDataGridView, but on the lower grid's ID column; it falls back to
    ''' row 0 when the ID is gone, for example after the row was removed in the editor.
    ''' </summary>
    Private Sub Set_NewModDocSub_SelectDataGridView(ByVal lngCD As Long)
        Try
            Dim blnFlg As Boolean = False

            For i As Integer = 0 To dgvNewModModDocSub.RowCount - 1
                If dgvNewModModDocSub.Rows(i).Cells("ID").Value = lngCD Then
                    dgvNewModModDocSub.Rows(i).Selected = True
                    dgvNewModModDocSub.CurrentCell = dgvNewModModDocSub(dgvNewModModDocSub.CurrentCell.ColumnIndex, i)
                    blnFlg = True
                    Exit For
                End If
            Next

            If dgvNewModModDocSub.RowCount > 0 And (blnFlg = False) Then
                dgvNewModModDocSub.Rows(0).Selected = True
                dgvNewModModDocSub.CurrentCell = dgvNewModModDocSub(dgvNewModModDocSub.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - Set_NewModDocSub_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' This form is hidden while the print form runs for the current document's sID, and shown
    ''' again once it closes.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            If dgvNewModModDocMain.Rows.Count > 0 Then        'レコードがない場合は処理を行わない
                Me.Hide()

                Dim frm As New frmPrintMeiboChangeNotification
                frm.PrintDocID = Me.dgvNewModModDocMain.CurrentRow.Cells("sID").Value
                frm.ShowDialog()
                frm.Dispose()
                Me.Show()
            End If
        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same form EditOpen uses for ModType 41, in add mode with only the document's sID,
    ''' then reloads the change rows of that document.
    ''' </summary>
    Private Sub cmdTRN_Click(sender As Object, e As EventArgs) Handles cmdTRN.Click
        Try
            If dgvNewModModDocMain.Rows.Count > 0 Then
                Dim frm As New frmEditRewriteLicenseShogo
                frm.btnEvent = clsCommon.enmBtnEvent._Add
                ''アタッチCD
                frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value

                frm.ShowDialog()
                frm.Dispose()

                ''データセットにて再表示
                Call Set_SubDataset(dgvNewModModDocMain.CurrentRow.Cells("sID").Value)
            End If
        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - cmdTRN_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' The error has already been shown; the exception then leaves the click handler.
            Throw New SelectRewriteLicenseException()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern with the form EditOpen uses for ModType 43.
    ''' </summary>
    Private Sub cmdOfficeAddress_Click(sender As Object, e As EventArgs) Handles cmdOfficeAddress.Click
        Try
            If dgvNewModModDocMain.Rows.Count > 0 Then
                Dim frm As New frmEditRewriteLicenseAddress
                frm.btnEvent = clsCommon.enmBtnEvent._Add
                ''アタッチCD
                frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value

                frm.ShowDialog()
                frm.Dispose()

                ''データセットにて再表示
                Call Set_SubDataset(dgvNewModModDocMain.CurrentRow.Cells("sID").Value)
            End If

        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - cmdOfficeAddress_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Throw New SelectRewriteLicenseException()
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern with the form EditOpen uses for ModType 42.
    ''' </summary>
    Private Sub cmdNMChange_Click(sender As Object, e As EventArgs) Handles cmdNMChange.Click
        Try
            If dgvNewModModDocMain.Rows.Count > 0 Then
                ''代表者氏名の変更
                Dim frm As New frmEditRewriteLicenseName
                frm.btnEvent = clsCommon.enmBtnEvent._Add
                ''アタッチCD
                frm.pAttachCD = dgvNewModModDocMain.CurrentRow.Cells("sID").Value

                frm.ShowDialog()
                frm.Dispose()

                ''データセットにて再表示
                Call Set_SubDataset(dgvNewModModDocMain.CurrentRow.Cells("sID").Value)
            End If
        Catch ex As Exception
            Call gErrMsg("frmSelectRewriteLicense - cmdSubTRN_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Throw New SelectRewriteLicenseException()
        End Try
    End Sub

    ''' <summary>
    ''' In the sConvDataFlg column, a boxed Integer value of 1 paints the whole row's text red; 0,
    ''' DBNull and values of any other type leave the row as it is.
    ''' </summary>
    Private Sub dgvNewModModDocMain_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvNewModModDocMain.CellFormatting
        Dim dgv = DirectCast(sender, DataGridView)

        If dgv.Columns(e.ColumnIndex).Name = "sConvDataFlg" Then
            If TypeOf e.Value Is Integer Then
                Dim intFlg As Integer = CInt(mclsCP.gvarNullToZero(e.Value))
                If intFlg = 1 Then
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                ElseIf intFlg = 0 Then
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same rule for the lower grid, where the flag column is named ConvDataFlg.
    ''' </summary>
    Private Sub dgvNewModModDocSub_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles dgvNewModModDocSub.CellFormatting
        Dim dgv = DirectCast(sender, DataGridView)

        If dgv.Columns(e.ColumnIndex).Name = "ConvDataFlg" Then
            If TypeOf e.Value Is Integer Then
                Dim intFlg As Integer = CInt(mclsCP.gvarNullToZero(e.Value))
                If intFlg = 1 Then
                    dgv.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Color.Red
                ElseIf intFlg = 0 Then
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the company information editor at page number 3.
    ''' </summary>
    Private Sub cmdMenuNo4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles cmdMenuNo4.Click

        ''32:職員（宅建士等）情報編集
        Go_FormEdit(Int(3))

    End Sub

#Region "各ページのForm起動"
    ' ***************************************************/
    ' * 機能   : 各ページのForm起動
    ' ***************************************************/
    Private Sub Go_FormEdit(ByVal intPageNo As Integer)
        ' The error label stays fixed whichever button calls this method.
        Dim strMethodNM As String = "frmCompanyInfoList - Go_FormEdit"

        Try
            ' The company form opens in edit mode at the given page for the current company, and
            ' errors are reported and not rethrown.
            Dim frm As New frmCompanyInfo
            frm.btnEvent = clsCommon.enmBtnEvent._Edit

            frm.PageNo = intPageNo
            'フォーカス設定予定値
            frm.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            frm.ShowDialog()

            frm.Dispose()       'FORMのリソースを開放

        Catch ex As Exception
            Call gErrMsg(strMethodNM, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Thrown by the handlers above after they have already shown their error; all three
    ''' constructors simply pass on to ApplicationException.
    ''' </summary>
    Private Class SelectRewriteLicenseException
        Inherits ApplicationException

        Public Sub New()
        End Sub


        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub


        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

    End Class
End Class
