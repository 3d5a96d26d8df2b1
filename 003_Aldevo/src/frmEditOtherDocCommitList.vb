''' <summary>
''' Lists the current company's TB_Promise records in dgvList, newest first, and lets the user add,
''' edit, delete or print them. Set_AllData_Deposit refills the shared DataSet mdsDeath in place.
''' Set_Bindings binds the grid to that DataSet's first table once at load, so later refills show
''' without rebinding. Add and edit open frmEditOtherDocCommit modally, then reload the list and,
''' after an edit, reselect the edited ID. Load and binding helpers report an error and then throw
''' the nested exception, which callers catch without showing a second message.
''' </summary>
Public Class frmEditOtherDocCommitList

    'exceptionの作成
    Private Class EditOtherDocCommitListException
        Inherits ApplicationException
        ''' <summary>
        ''' Only this parameterless form is thrown in the code shown; it marks an error that gErrMsg
        ''' has already reported.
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

	'共通クラス
	Private mclsCP As New clsCommonProc

	'データベースクラス
	Private mclsDB As New clsDatabase

    '表示データ
    Private mdrv As DataRowView           '読込んだデータを格納
    ''' <summary>
    ''' Clear followed by Fill reuses the same first table, so the grid's DataSource stays valid
    ''' across reloads.
    ''' </summary>
    Private mdsDeath As New DataSet         '全データを格納

    'TB_Promise
    Private mstrPromiseSQLSel As String = "SELECT * FROM TB_Promise WHERE BelongCompanyCD = ?"     '読込用SQL
    ''' <summary>
    ''' Newest AddDate first; when two rows share an AddDate, the higher ID comes first.
    ''' </summary>
    Private mstrPromiseOrderby As String = " ORDER BY AddDate DESC, ID DESC"      '並び順

    '************************************************************************************************
    '機能      :フォームロード
    '
    '返り値    :なし
    '
    '機能説明  :
    '
    '備考      :
    '
    '************************************************************************************************
    Private Sub frmEditOtherDocCommitList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Reading must come first because Set_Bindings takes mdsDeath.Tables(0), which exists only
        ' after the first Fill.
        Try

			'データの読み込み
			Call Set_AllData_Deposit()

			'データのバインド
			Call Set_Bindings()

			'先頭行を選択
			If dgvList.RowCount > 0 Then
				dgvList.Rows(0).Selected = True
			End If

			'グリッドのソート属性をプログラム的ソートに変更
			For Each col As DataGridViewColumn In dgvList.Columns
				' Header clicks then leave rows in the SQL order.
				col.SortMode = DataGridViewColumnSortMode.NotSortable
			Next

		Catch ex As EditOtherDocCommitListException
			' The helper that threw has already reported the error, so the form only closes.
			Me.Close()

		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - frmEditOtherDocCommitList_Load", ex.StackTrace, enmErrMsg.errStop, "")
			Me.Close()
		End Try

	End Sub

	'************************************************************************************************
	'機能      :KeyDownイベント
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub frmEditOtherDocDepositList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

		Try
			If e.KeyCode = Keys.Enter Then
				e.Handled = True
				' Enter is swallowed and replaced by a Tab keystroke, moving focus to the next
				' control.
				SendKeys.Send(vbTab)
			End If

		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - frmEditOtherDocCommitList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
		End Try

	End Sub

	'************************************************************************************************
	'機能      :ダブルクリック
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick

		' Edit mode reads the ID from the current row, so an empty grid does nothing.
		If dgvList.RowCount > 0 Then

			'編集
			Call Go_Form(clsCommon.enmBtnEvent._Edit)

		End If

	End Sub

	'************************************************************************************************
	'機能      :新規作成ボタン
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

		'ADDモード
		Call Go_Form(clsCommon.enmBtnEvent._Add)

	End Sub

	'************************************************************************************************
	'機能      :編集ボタン
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click

		If dgvList.RowCount > 0 Then

			'編集モード
			Call Go_Form(clsCommon.enmBtnEvent._Edit)

		End If

	End Sub

	'************************************************************************************************
	'機能      :削除ボタン
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click

		Try
			' With no rows there is no current row ID to delete.
			If dgvList.RowCount > 0 Then

				'削除確認
				If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") Then

					'削除処理
					Call mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_Promise")

					'データの読み込み
					Call Set_AllData_Deposit()

				End If
			End If
		Catch ex As EditOtherDocCommitListException
			' The error is already shown by gErrMsg in Set_AllData_Deposit.
		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
		End Try

	End Sub

	'************************************************************************************************
	'機能      :印刷ボタン
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click

		' Printing needs the current row's ID, so an empty grid stops here.
		If dgvList.RowCount = 0 Then
			Exit Sub
		End If

		'印刷オプションフォームを開く
		Dim dt As DataTable = New DataTable("table")
		Dim dr As DataRow = Nothing

		'***ヘッダ
		'書式,DataTable名,条件1,条件2,・・・

		'***明細,書式,項目1,項目2,項目3・・・
		dt.Columns.Add("Form")
		dt.Columns.Add("DocName")	'作成する書類名
		dt.Columns.Add("2")		'タイトル
		dt.Columns.Add("3")		'書式

		'印刷データの定義
		dr = dt.NewRow()
		dr.Item("Form") = "E03"
		dr.Item("DocName") = "誓約書"
		dr.Item("2") = "誓約書"
		dr.Item("3") = "E03"

		' ExecPrint runs only when OpenPrintOption returns True, and prints the record whose ID is
		' in the current row.
		If mclsCP.OpenPrintOption(3003, dr, True) = True Then
			'印刷
			Call mclsCP.ExecPrint(dr, CLng(dgvList.CurrentRow.Cells("ID").Value), "", False, Nothing, 0)
		End If

	End Sub

	'************************************************************************************************
	'機能      :新規作成、編集ボタン
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub Go_Form(intBtnEvent As clsCommon.enmBtnEvent)

		Try
			'表示フォームのオブジェクト変数を作成する
			Dim obj As New frmEditOtherDocCommit

			Dim lngID As Long
			' Zero stands for add mode, so no ID is passed to the dialog and no row is reselected
			' afterwards.
			lngID = 0

			If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
				lngID = dgvList.CurrentRow.Cells("ID").Value
				obj.SelectID = lngID
			End If

			obj.btnEvent = intBtnEvent

			' ShowDialog blocks until the edit form closes, so the reload below sees its changes.
			' A modal form is not disposed on close, which is why Dispose follows.
			obj.ShowDialog()
			obj.Dispose()

			'データの読み込み
			Call Set_AllData_Deposit()

			'選択行を再度選択する
			If lngID > 0 Then
				' Example: editing ID 15 reloads the list, then Set_SelectDataGridView(15) finds
				' that row again even if its AddDate moved it.
				Call Set_SelectDataGridView(lngID)
			End If

		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
		End Try

	End Sub

	'************************************************************************************************
	'機能      :データの読み込み
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub Set_AllData_Deposit()

		Dim cnn As New OleDb.OleDbConnection
		Dim da As New OleDb.OleDbDataAdapter
		Dim prmBind As OleDb.OleDbParameter

		Try
			'コネクション
			cnn.ConnectionString = gstrCon

			'読込ＳＱＬを設定
			da.SelectCommand = New OleDb.OleDbCommand(mstrPromiseSQLSel & mstrPromiseOrderby, cnn)

			'条件値 - 会社コード()
			prmBind = New OleDb.OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
			' OleDb binds parameters by position to the ? placeholder, so the name @CompanyCD is
			' not used for matching.
			da.SelectCommand.Parameters.Add(prmBind)

			'一覧データ取得
			mdsDeath.Clear()
			' Clear keeps the table, so Fill loads into the table already bound to dgvList. Fill
			' opens and closes the connection itself.
			da.Fill(mdsDeath)

		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - Set_AllData_Deposit", ex.StackTrace, enmErrMsg.errStop, "")
			' Callers catch this type to stop their work without reporting the error again.
			Throw New EditOtherDocCommitListException	'エラーの場合は例外を返す
		Finally
			' Runs on success and on failure, so each call releases its connection and adapter.
			cnn.Dispose()
			da.Dispose()
		End Try

	End Sub

	'************************************************************************************************
	'機能      :DataGridViewのバインド
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub Set_Bindings()

		Try

			' Without this the grid would add a column for every field that SELECT * returns. The
			' designer columns Title, AddDate and ID must already exist.
			dgvList.AutoGenerateColumns = False

			dgvList.Columns("Title").DataPropertyName = "Title"
			dgvList.Columns("AddDate").DataPropertyName = "AddDate"
			dgvList.Columns("ID").DataPropertyName = "ID"
			dgvList.DataSource = mdsDeath.Tables(0)
		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
			Throw New EditOtherDocCommitListException	'エラーの場合は例外を返す
		End Try

	End Sub

	'************************************************************************************************
	'機能      :DataGridViewの選択
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub Set_SelectDataGridView(lngID As Long)

		Dim cnt As Integer

		Try

			' Every row is checked, so the last matching row ends up current. If nothing matches,
			' the selection is left as it is.
			For cnt = 0 To dgvList.RowCount - 1
				If dgvList.Rows(cnt).Cells("ID").Value = lngID Then
					dgvList.Rows(cnt).Selected = True
					' Setting CurrentCell moves the grid's current row here and scrolls it into
					' view.
					dgvList.CurrentCell = dgvList(0, cnt)
				End If
			Next
		Catch ex As Exception
			gErrMsg("frmEditOtherDocCommitList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
		End Try

	End Sub

	'************************************************************************************************
	'機能      :戻るボタン
	'
	'返り値    :なし
	'
	'機能説明  :
	'
	'備考      :
	'
	'************************************************************************************************
	Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

		Me.Close()

	End Sub


End Class
