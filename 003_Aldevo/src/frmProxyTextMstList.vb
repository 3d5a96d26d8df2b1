' Shows every TB_ProxyTextMst row in a grid and lets the user add, edit or delete rows, or rewrite
' the stored text of the row with code 10. Set_AllData fills the shared DataSet mds, and the grid
' is bound to its first table at load, so each later refill also refreshes the grid. Go_Form opens
' frmProxyTextMst as a dialog and passes it a ProxyTextCD. After the dialog closes it reads that
' value back, reloads the data and reselects the row. mblnLoad is True only until loading ends,
' and it chooses how severe a load error is.
Imports System.Data.OleDb

Public Class frmProxyTextMstList
    ''' <summary>
    ''' Helper used for the delete and for the direct SQL update that rewrites the stored text.
    ''' </summary>
    Dim mclsCP As New clsCommonProc
    'データセット
    Dim mds As New DataSet
    'ロードフラグ
    Dim mblnLoad As Boolean = True
    '一覧用SQL
    Dim mstrSQL As String = "SELECT TB_ProxyTextMst.* FROM TB_ProxyTextMst"
    ''' <summary>
    ''' Set_AllData appends this to mstrSQL, so the rows always come back ordered by ID.
    ''' </summary>
    Dim mstrOrderby As String = " ORDER BY TB_ProxyTextMst.ID"

    ''' <summary>
    ''' Set_AllData throws this after it has already shown its own error message, so callers that
    ''' catch it can stop without reporting again.
    ''' </summary>
    Private Class ProxyTextMstListException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    '***************************************************************************
    '* @Function Name    :frmProxyTextMstList_Load
    '* <Abstract>        :フォーム読込み処理
    '***************************************************************************
    Private Sub frmProxyTextMstList_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try
            'データの一覧取得
            Set_AllData()
            ' Only the columns set up in the designer are shown. Binding to the table itself lets
            ' later calls to mds.Clear and Fill update the grid in place.
            dgvList.AutoGenerateColumns = False
            dgvList.DataSource = mds.Tables(0)
            ' Header clicks never re-sort the grid, so the row order stays the ID order from the
            ' query.
            For Each dgvC As DataGridViewColumn In dgvList.Columns
                dgvC.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If

            ' From here on, a failure in Set_AllData is reported with errResumeNext instead of
            ' errStop.
            mblnLoad = False

        Catch ex As ProxyTextMstListException
            ' The error was already shown inside Set_AllData, so the form only closes.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmProxyTextMstList - frmProxyTextMstList_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
        End Try

    End Sub

    Private Sub frmProxyTextMstList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter is swallowed and sent on as Tab, which moves focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmProxyTextMstList - frmProxyTextMstList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    '***************************************************************************
    '* @Function Name    :dgvList_DoubleClick
    '* <Abstract>        :DataGridViewのダブルクリックを処理
    '***************************************************************************
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick

        ' Without this check, an empty grid would have no CurrentRow for Go_Form to read.
        If dgvList.RowCount > 0 Then
            Go_Form(clsCommon.enmBtnEvent._Edit)
        End If

    End Sub

    '***************************************************************************
    '* @Function Name    :cmdAdd_Click
    '* <Abstract>        :新規作成ボタン
    '***************************************************************************
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

        Go_Form(clsCommon.enmBtnEvent._Add)

    End Sub

    '***************************************************************************
    '* @Function Name    :cmdDelete_Click
    '* <Abstract>        :削除ボタン
    '***************************************************************************
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If dgvList.RowCount > 0 Then
            If (gMsgbox(enmMsgbox.msgQuestion, gstrDelete) = True) Then
                Delete_Data()
            End If
        End If

    End Sub

    '***************************************************************************
    '* @Function Name    :cmdNext_Click
    '* <Abstract>        :決定ボタン
    '***************************************************************************
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        If dgvList.RowCount > 0 Then
            Go_Form(clsCommon.enmBtnEvent._Edit)
        End If

    End Sub

    '***************************************************************************
    '* @Function Name    :cmdClose_Click
    '* <Abstract>        :戻るボタン
    '***************************************************************************
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub

    '***************************************************************************
    '* @Function Name    :Go_Form
    '* <Abstract>        :明細画面へ
    '***************************************************************************
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        ' This code is sent to the detail form and read back afterwards to choose which row to
        ' reselect.
        Dim lngProxyTextCDInfo As Long


        Try
            Dim frmNext As New frmProxyTextMst

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngProxyTextCDInfo = dgvList.CurrentRow.Cells("ProxyTextCD").Value
            ElseIf intBtnEvent = clsCommon.enmBtnEvent._Add Then
                ' Proposes a new code as ten times the next row count. For example, with 3 rows
                ' the new code is 40.
                lngProxyTextCDInfo = (dgvList.RowCount + 1) * 10
                frmNext.lngProxyTextCDInfo = lngProxyTextCDInfo
            End If

            frmNext.btnEvent = intBtnEvent
            frmNext.lngProxyTextCDInfo = lngProxyTextCDInfo
            frmNext.ShowDialog()

            ' Read back before Dispose, because the detail form may have changed the code of the
            ' row it saved.
            lngProxyTextCDInfo = frmNext.lngProxyTextCDInfo

            frmNext.Dispose()

            ' Reloads even if the dialog was cancelled, so the grid matches the table either way.
            Call Set_AllData()

            Call Set_SelectDataGridView(lngProxyTextCDInfo)

        Catch ex As ProxyTextMstListException
        Catch ex As Exception
            gErrMsg("frmProxyTextMstList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    '***************************************************************************
    '* @Function Name    :Set_AllData
    '* <Abstract>        :Dataの取得
    '***************************************************************************
    Private Sub Set_AllData()

        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim prm As OleDbParameter

        Try
            cn.ConnectionString = gstrCon
            ' The ORDER BY clause is joined on after the base SELECT.
            da.SelectCommand = New OleDbCommand(mstrSQL & mstrOrderby, cn)

            '会社コード
            prm = New OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prm)

            ' Clearing first makes the fill replace the earlier rows rather than add to them.
            mds.Clear()
            da.Fill(mds)

        Catch ex As Exception
            ' IIf picks errStop during the initial load and errResumeNext for reloads after that.
            gErrMsg("frmProxyTextMstList - Set_AllData", ex.StackTrace, IIf(mblnLoad, enmErrMsg.errStop, enmErrMsg.errResumeNext))
            ' Rethrows so that Load closes the form and Go_Form stops before reselecting.
            Throw New ProxyTextMstListException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    '***************************************************************************
    '* @Function Name    :Set_SelectDataGridView
    '* <Abstract>        :指定されたPK情報の行へカーソルを移動
    '***************************************************************************
    Private Sub Set_SelectDataGridView(ByVal lngID As Long)

        Dim i As Integer
        Dim blnSelect As Boolean

        Try
            '追加時の選択セルへの移動
            blnSelect = False
            ' Linear search for the first row whose ProxyTextCD equals lngID.
            For i = 0 To dgvList.RowCount - 1
                If dgvList.Rows(i).Cells("ProxyTextCD").Value = lngID Then
                    dgvList.Rows(i).Selected = True
                    ' Keeps the current column and moves the current cell to the matched row, so
                    ' keyboard focus follows the selection.
                    dgvList.CurrentCell = dgvList(dgvList.CurrentCell.ColumnIndex, i)
                    blnSelect = True
                    Exit For
                End If
            Next

            ' Falls back to the first row when no row matches. For example, after adding is
            ' cancelled, the proposed new code is not in the table.
            If dgvList.RowCount > 0 And blnSelect = False Then
                dgvList.Rows(0).Selected = True
                dgvList.CurrentCell = dgvList(dgvList.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            gErrMsg("frmProxyTextMstList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    '***************************************************************************
    '* @Function Name    :Delete_Data
    '* <Abstract>        :削除処理
    '***************************************************************************
    Private Sub Delete_Data()

        Dim intCD As Long

        Try
            'Primary Key値を取得
            intCD = dgvList.CurrentRow.Cells("ID").Value

            'データの削除
            mclsCP.Exec_Delete(intCD, "ID", "TB_ProxyTextMst")

            ' Refills mds so the deleted row disappears from the bound grid.
            Call Set_AllData()

        Catch ex As Exception
            gErrMsg("frmProxyTextMstList - Delete_Data", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    '***************************************************************************
    '* @Function Name    :cmdReadMst_Click
    '* <Abstract>        :マスタ再読込みボタン
    '***************************************************************************
    Private Sub cmdReadMst_Click(sender As Object, e As EventArgs) Handles cmdReadMst.Click
        Try
            If gMsgbox(enmMsgbox.msgQuestion, "登録Ｎｏ１０の委任状文章マスタの再読込み（改行位置調整）を行います。" & vbCrLf &
                   "よろしいですか？", "マスタ更新確認") = True Then

                ' A one-element array holding the full text with vbCrLf line breaks. Element i is
                ' written to the row with code i + 10.
                Dim strProxyText = {
                    "１．宅地建物取引業者免許申請に係る、書類作成・資料収集・申請" & vbCrLf &
                    "　　・補正・申立・免許証の受領等の免許申請に関する一切の件。" & vbCrLf &
                    "１．宅地建物取引業法第九条の規定による、宅建業者名簿登載事項" & vbCrLf &
                    "　　変更届出に係る、書類作成・資料収集・申請・補正・申立等の" & vbCrLf &
                    "　　変更届に関する一切の件｡" & vbCrLf &
                    "　　類作成・申請代理・補正・申立等、変更届出に関する一切の件" & vbCrLf &
                    "１．宅地建物取引業者免許証換え交付申請に係る、書類作成・資料" & vbCrLf &
                    "　　収集・申請・補正・申立・免許証の受領の書換申請に関する一" & vbCrLf &
                    "　　切の件｡" & vbCrLf &
                    "１．所得税・法人税納税証明書交付申請に関する一切の件。" & vbCrLf &
                    "１．上記事項に関する官公署、上級の官公署、監督の官公署に対す" & vbCrLf &
                    "　　る協議出頭及び意思表示の受領並びに答弁に関する一切の件｡" & vbCrLf &
                    vbCrLf &
                    "１．復代理人の選任及び解任に関する一切の件。" & vbCrLf &
                    "１．原本還付請求並びに受領の件。"
                }

                ' Runs only for i = 0, so only the row with ProxyTextCD 10 is updated. This
                ' matches the code number given in the confirmation message.
                For i = 0 To 0
                    mclsCP.Exec_SQL("UPDATE TB_ProxyTextMst SET ProxyText = '" & strProxyText(i) & "' WHERE ProxyTextCD = " & CStr(i + 10))
                Next

                ' The grid is not reloaded here, so the list shows the earlier text until the next
                ' Set_AllData call.
                gMsgbox(enmMsgbox.msgInfo, "登録Ｎｏ１０の委任状文章マスタの再読込み（改行位置調整）が完了しました。", "マスタ更新完了")

            End If

        Catch ex As Exception
            gErrMsg("frmProxyTextMstList - cmdReadMst_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

End Class
