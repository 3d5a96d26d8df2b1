' Lists the apology records of the current company in a grid, newest first, and lets the user add,
' edit, delete or print them. On load the shared DataSet is filled by Set_AllData_Deposit and then
' bound to the grid by Set_Bindings, in that order. Add and Edit both open
' frmEditOtherDocManuscript modally through Go_Form. After an edit or a delete, the grid is
' refilled from the database. When a load fails, the error is shown once and then raised again as
' ManuscriptListException, so that callers can react without showing a second message.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Public Class frmEditOtherDocManuscriptList
  Private mclsCP As New clsCommonProc
  Private mclsDB As New clsDatabase
  Private mdrv As DataRowView
  ''' <summary>
  ''' The one DataSet behind the grid. It is refilled in place, so the grid binding made once on
  ''' load keeps working after each reload.
  ''' </summary>
  Private mdsDeath As New DataSet

  ''' <summary>
  ''' The ? placeholder is positional under OleDb, so it takes the single parameter added in
  ''' Set_AllData_Deposit whatever name that parameter has.
  ''' </summary>
  Private mstrApologySQL As String = "SELECT * FROM TB_Apology WHERE BelongCompanyCD = ?"
  ''' <summary>
  ''' Newest AddDate comes first, and ID breaks ties between rows added on the same date.
  ''' </summary>
  Private mstrApologyOrderby As String = " ORDER BY AddDate DESC, ID DESC"

  ''' <summary>
  ''' フォームロード
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub frmEditOtherDocDepositList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim objCol As DataGridViewColumn

    Try
      '全データの取得
      Call Set_AllData_Deposit()
      Call Set_Bindings()
      'リストを１行目で選択する
      If dgvList.RowCount > 0 Then
        dgvList.Rows(0).Selected = True
      End If
      '列ソートが出来なくしておく
      For Each objCol In dgvList.Columns
        objCol.SortMode = DataGridViewColumnSortMode.NotSortable
      Next
    Catch ex As ManuscriptListException
      Me.Close()
    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - frmEditOtherDocDepositList_Load", ex.StackTrace, enmErrMsg.errStop, "")
      Me.Close()
    End Try
  End Sub

  ''' <summary>
  ''' キー押下イベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub frmEditOtherDocDepositList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    Try
      ' Enter is turned into Tab so it moves focus to the next control instead of acting on the
      ' focused one.
      If e.KeyCode = Keys.Enter Then
        e.Handled = True
        SendKeys.Send(vbTab)
      End If
    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - frmEditOtherDocDepositList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
    End Try
  End Sub

  ''' <summary>
  ''' リストダブルクリック
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
    If dgvList.RowCount > 0 Then
      Call Go_Form(clsCommon.enmBtnEvent._Edit)
    End If
  End Sub

  ''' <summary>
  ''' 新規作成ボタンイベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
    '画面遷移
    Call Go_Form(clsCommon.enmBtnEvent._Add)
  End Sub

  ''' <summary>
  ''' 編集ボタンイベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
    If dgvList.RowCount > 0 Then
      '画面遷移
      Call Go_Form(clsCommon.enmBtnEvent._Edit)
    End If
  End Sub

  ''' <summary>
  ''' 削除ボタンイベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDel.Click
    Try
      If dgvList.RowCount > 0 Then
        ' The delete runs only when the user confirms. The row is removed by its ID, and the grid
        ' is then reloaded to drop it.
        If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") = True Then
          mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_Apology")

          '全データの取得
          Call Set_AllData_Deposit()
        End If
      End If
    Catch ex As ManuscriptListException
      ' Set_AllData_Deposit has already shown the error.
    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
    End Try
  End Sub

  ''' <summary>
  ''' 印刷ボタンイベント
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
    Dim dt As DataTable
    Dim dr As DataRow
    Try
      If dgvList.RowCount = 0 Then
        Return
      End If

      dt = New DataTable("table")
      dr = Nothing

      '帳票より--------------------------------------------------------------------------------------------------
      dt.Columns.Add("Form")
      dt.Columns.Add("DocName")
      dt.Columns.Add("2")
      dt.Columns.Add("3")
      dr = dt.NewRow()
      dr.Item("Form") = "E01"
      dr.Item("DocName") = "始末書"
      dr.Item("2") = "始末書"
      dr.Item("3") = "E01"

      ' Printing happens only if the print option dialog returns True. It prints the record of the
      ' current grid row.
      If mclsCP.OpenPrintOption(3003, dr, True) = True Then
        Call mclsCP.ExecPrint(dr, CLng(dgvList.CurrentRow.Cells("ID").Value), "", False, Nothing, 0)
      End If

    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
    End Try
  End Sub

  ''' <summary>
  ''' 各フォームに移動する
  ''' </summary>
  ''' <param name="intBtnEvent"></param>
  ''' <remarks></remarks>
  Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)
    Dim frmObj As frmEditOtherDocManuscript
    Dim lngID As Long

    Try
      'オブジェクト作成
      frmObj = New frmEditOtherDocManuscript()

      'デフォルト値設定
      lngID = 0

      '編集の場合は選択中のIDを設定
      If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
        lngID = CLng(dgvList.CurrentRow.Cells("ID").Value)
        frmObj.SelectID = lngID
      End If

      'ボタンイベントを設定
      frmObj.btnEvent = intBtnEvent

      'ダイアログ表示
      frmObj.ShowDialog()

      'オブジェクト破棄
      frmObj.Dispose()

      'データ再取得
      Call Set_AllData_Deposit()

      'データグリッド行を選択状態にする
      If lngID > 0 Then
        Call Set_SelectDataGridView(lngID)
      End If

    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
    End Try
  End Sub

  ''' <summary>
  ''' すべてのデータを取得する
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub Set_AllData_Deposit()
    Dim objCon As New OleDbConnection
    Dim objDataAdapter As New OleDbDataAdapter
    Dim objParam As OleDbParameter

    Try
      objCon.ConnectionString = gstrCon
      objDataAdapter.SelectCommand = New OleDbCommand(mstrApologySQL & mstrApologyOrderby, objCon)

      ' The company code limits the list to records of the current company.
      objParam = New OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
      objDataAdapter.SelectCommand.Parameters.Add(objParam)

      ' Clearing first stops rows from piling up on a reload, while the same table object stays
      ' bound to the grid.
      mdsDeath.Clear()
      objDataAdapter.Fill(mdsDeath)
    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - Set_AllData_Deposit", ex.StackTrace, enmErrMsg.errStop, "")
      ' The exception is raised again as a marker that the message was already shown. Load closes
      ' the form on it, and the delete handler ignores it.
      Throw New ManuscriptListException()
    Finally
      ' The connection and adapter are disposed whether the fill works or fails.
      objCon.Dispose()
      objDataAdapter.Dispose()
    End Try

  End Sub

  ''' <summary>
  ''' データのバインド
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub Set_Bindings()
    Try

      ' With auto generation off, only the designer columns Title, AddDate and ID show. Each is
      ' mapped to its field by DataPropertyName.
      dgvList.AutoGenerateColumns = False

      dgvList.Columns("Title").DataPropertyName = "Title"
      dgvList.Columns("AddDate").DataPropertyName = "AddDate"
      dgvList.Columns("ID").DataPropertyName = "ID"
      dgvList.DataSource = mdsDeath.Tables(0)

    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
      Throw New ManuscriptListException()
    End Try
  End Sub

  ''' <summary>
  ''' 指定のIDのDataGridViewの行を選択する
  ''' </summary>
  ''' <param name="lngID"></param>
  ''' <remarks></remarks>
  Private Sub Set_SelectDataGridView(ByVal lngID As Long)
    Dim intIndex As Integer

    Try
      'IDと同じデータがある場合
      For intIndex = 0 To dgvList.RowCount - 1

        If dgvList.Rows(intIndex).Cells("ID").Value = lngID Then
          dgvList.Rows(intIndex).Selected = True
          dgvList.CurrentCell = dgvList(0, intIndex)
        End If
      Next
    Catch ex As Exception
      gErrMsg("frmEditOtherDocManuscriptList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
    End Try
  End Sub

  ''' <summary>
  ''' 戻るボタンクリック
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  ''' <remarks></remarks>
  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  '=====================================================================================================
  '内部クラス
  '-----------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' 例外クラス
  ''' </summary>
  ''' <remarks></remarks>
  Private Class ManuscriptListException
    Inherits System.ApplicationException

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

End Class
