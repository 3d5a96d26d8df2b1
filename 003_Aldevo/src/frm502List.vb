' Shows the current company's TB_502 records in a grid, newest first, and lets the user add, edit,
' delete or print one. Load fills the shared DataSet mds502 through Set_AllData_502 and binds its
' first table to dgvList once through Set_Bindings. Later refreshes only refill that same DataSet,
' so the grid follows without being bound again. Add and edit open frm502 as a modal dialog
' through Go_Form, which then reloads the list and reselects the edited row by its ID. Errors in
' loading or binding are reported first and then raised as the private exception, which Load
' catches to close the form.
Imports System.Data.OleDb
Imports MultiRow = GrapeCity.Win.MultiRow
Imports GrapeCity.Win.MultiRow

''' <summary>
''' リストフォーム（宅建法第50条第2項の届出書）
''' </summary>
Public Class frm502List

#Region "< 内部クラス定義 >"
    ''' <summary>例外クラス(frm502List用)</summary>
    Private Class frm502ListException
        Inherits System.ApplicationException
        ''' <summary>
        ''' Carries no data of its own: Set_AllData_502 and Set_Bindings throw it only after gErrMsg
        ''' has reported the error, so handlers close or skip without showing a second message.
        ''' </summary>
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
#End Region

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mdrv As DataRowView
    Private mds502 As New DataSet
    ''' <summary>
    ''' The single ? placeholder is filled by position from the one parameter added in
    ''' Set_AllData_502, because OleDb matches parameters by order rather than by name.
    ''' </summary>
    Private mstr502SQLSel As String = "SELECT * FROM TB_502 WHERE BelongCompanyCD = ?"
    ''' <summary>
    ''' Appended after the WHERE clause, so the newest AddDate comes first and ID descending orders
    ''' rows whose AddDate is equal.
    ''' </summary>
    Private mstr502Orderby As String = " ORDER BY AddDate DESC, ID DESC"

#Region "< イベント処理 >"
    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    Private Sub frm502List_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            'データセットを取得
            Call Set_AllData_502()

            'データグリッドにバインド
            Call Set_Bindings()

            '先頭行を選択
            If dgvList.RowCount > 0 Then
                ' Given the ORDER BY, row 0 is the newest record.
                dgvList.Rows(0).Selected = True
            End If


            For Each column As DataGridViewColumn In dgvList.Columns
                ' With header sorting turned off, the grid always shows rows in the order the
                ' query returns them.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch pEx As frm502ListException
            ' The message was already shown where the exception was raised, so the form only
            ' closes.
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frm502List - frm502List_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' キー押下
    ''' </summary>
    Private Sub frm502List_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Try
            If (e.KeyCode = Keys.Enter) Then
                e.Handled = True
                ' Enter is consumed and sent on as Tab, so pressing Enter moves focus to the next
                ' control.
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frm502List - frm502List_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub


    ''' <summary>
    ''' データグリッドダブルクリック処理
    ''' </summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick

        ' The row count check stops Go_Form from reading CurrentRow when the grid is empty.
        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    ''' <summary>
    ''' 追加処理
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

        Call Go_Form(clsCommon.enmBtnEvent._Add)
    End Sub

    ''' <summary>
    ''' 編集処理
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click

        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    ''' <summary>
    ''' 削除処理
    ''' </summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click

        Try
            If dgvList.RowCount > 0 Then
                If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") Then
                    ' Deletes by the ID cell of the current row. Refilling mds502 afterwards is
                    ' enough to update the bound grid.
                    Call mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_502")
                    '再表示
                    Call Set_AllData_502()
                End If
            End If
        Catch pEx As frm502ListException
            ' The error message has already been shown.
        Catch ex As Exception
            Call gErrMsg("frm502List - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 印刷処理
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click

        Dim tblPrint As DataTable
        Dim drwPrint As DataRow

        Try
            ' A current row is required because its ID is passed to ExecPrint.
            If dgvList.RowCount = 0 Then Exit Sub

            tblPrint = New DataTable("table")
            drwPrint = Nothing

            With tblPrint
                .Columns.Add("Form")
                .Columns.Add("DocName")
                .Columns.Add("2")
                .Columns.Add("3")
            End With

            ' The same row object goes to OpenPrintOption and then to ExecPrint, and printing runs
            ' only when OpenPrintOption returns True.
            drwPrint = tblPrint.NewRow()
            drwPrint("Form") = "Z08"
            drwPrint("DocName") = "宅地建物取引業法第50条第２項の届出書"
            drwPrint("2") = "宅地建物取引業法第50条第２項の届出書"
            drwPrint("3") = "Z08"

            '印刷呼び出し
            If mclsCP.OpenPrintOption(3003, drwPrint, True) Then
                'パラメーター
                mclsCP.ExecPrint(drwPrint, CLng(dgvList.CurrentRow.Cells("ID").Value), "", False, Nothing, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frm502List - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub


    ''' <summary>
    ''' 閉じる処理
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Me.Close()
    End Sub
#End Region

#Region "< 自作関数 >"

    ''' <summary>
    ''' 編集フォーム表示
    ''' </summary>
    ''' <param name="intBtnEvent">ボタンイベント</param>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        Try
            Dim frmSave As New frm502
            Dim lngSelID As Long

            'ダイアログの呼び先で閉じれなかったときの選択位置を設定
            lngSelID = 0

            '編集時は選択位置IDを設定
            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                ' The ID is kept so the same record can be reselected after the list is reloaded.
                lngSelID = dgvList.CurrentRow.Cells("ID").Value
                frmSave.SelectID = lngSelID
            End If

            frmSave.btnEvent = intBtnEvent

            'ダイアログ表示
            Call frmSave.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' explicitly.
            Call frmSave.Dispose()

            'データセットを再取得
            Call Set_AllData_502()

            ' A value of zero, as when adding, skips restoring the selection.
            If lngSelID > 0 Then
                '選択位置を復元
                Call Set_SelectDataGridView(lngSelID)
            End If

        Catch ex As Exception
            Call gErrMsg("frm502List - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 届出書リスト取得
    ''' </summary>
    Private Sub Set_AllData_502()
        ' Each call creates its own connection. Fill opens and closes it, and the Finally block
        ' disposes both objects whether or not the query succeeded.
        Dim objCN As OleDbConnection = New OleDbConnection
        Dim objDA As New OleDbDataAdapter

        Try
            objCN.ConnectionString = gstrCon
            objDA.SelectCommand = New OleDbCommand(mstr502SQLSel & mstr502Orderby, objCN)

            '-- 引数の設定.
            'パラメーター1(会社コード)
            Dim objParam1 As New OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            objDA.SelectCommand.Parameters.Add(objParam1)

            'データセットに設定
            mds502.Clear()
            ' Clearing before Fill stops old rows from piling up and keeps the same DataTable that
            ' Set_Bindings bound, so the grid shows the new rows.
            objDA.Fill(mds502)

        Catch ex As Exception
            Call gErrMsg("frm502List - Set_AllData_502", ex.StackTrace, enmErrMsg.errStop, "")
            ' Rethrown so that Load can tell a failed load apart and close the form.
            Throw New frm502ListException
        Finally
            objCN.Dispose()
            objDA.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' データグリッドバインド処理
    ''' </summary>
    Private Sub Set_Bindings()

        Try
            With dgvList
                ' With automatic columns turned off, only the designer's Title, AddDate and ID
                ' columns appear, each mapped to the field of the same name.
                .AutoGenerateColumns = False

                .Columns("Title").DataPropertyName = "Title"
                .Columns("AddDate").DataPropertyName = "AddDate"

                .Columns("ID").DataPropertyName = "ID"
                ' Tables(0) exists only after a Fill has run, so this must follow Set_AllData_502,
                ' as it does in Load.
                .DataSource = mds502.Tables(0)
            End With
        Catch ex As Exception
            Call gErrMsg("frm502List - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New frm502ListException
        End Try

    End Sub

    ''' <summary>
    ''' IDに対応した行を選択
    ''' </summary>
    ''' <param name="lngID">指定するID</param>
    Private Sub Set_SelectDataGridView(lngID As Long)
        Dim i As Integer

        Try
            For i = 0 To dgvList.RowCount - 1
                ' On a match, the row is selected and CurrentCell moves to its first column, which
                ' also brings the row into view. If no row has the ID, nothing changes.
                If dgvList.Rows(i).Cells("ID").Value = lngID Then
                    dgvList.Rows(i).Selected = True
                    dgvList.CurrentCell = dgvList(0, i)
                End If
            Next
        Catch ex As Exception
            Call gErrMsg("frm502List - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region
    
End Class
