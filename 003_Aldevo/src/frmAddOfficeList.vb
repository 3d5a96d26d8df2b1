' Shows the office master rows of one company, loaded from TB_OfficeMst into a DataSet that is
' bound to the grid. The caller sets CompanyCDInfo and FormInfo before showing the form. In
' _NewModModDocSubOfficeNew mode, choosing a row stores it for drOfficeMst and closes the form,
' and cmdClose sets IsCancel. In other modes, add and edit open frmAddOffice modally, then the
' list is reloaded and the office code the dialog returns is reselected. Set_AllData reports its
' own error and then throws OfficeMstListException, so callers catch it and stop without showing a
' second message.
Option Explicit On

Public Class frmAddOfficeList

    ''' <summary>オフィスマスタ一覧エラー例外</summary>
    Private Class OfficeMstListException : Inherits ApplicationException
        Public Sub New()
            '基本コンストラクタのコール
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            'メッセージを指定したコンストラクタのコール
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            'メッセージと内部例外を指定したコンストラクタのコール
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Used only by Delete_List to remove a row.
    ''' </summary>
    Private mclsCP As New clsCommonProc

    '最初の読み込み終了
    Private mblnLoad As Boolean = True

    'クエリー文字列
    Private mstrSQL As String = "SELECT * FROM " &
                                    "TB_OfficeMst " &
                                "WHERE " &
                                    "BelongCompanyCD = ? "
    ''' <summary>
    ''' Appended after the WHERE clause at query time. The ? placeholder is positional under OleDb,
    ''' so only the order of added parameters matters, not the parameter's name.
    ''' </summary>
    Private mstrOrderby As String = " ORDER BY OfficeCD"

    ''' <summary>
    ''' One DataSet is reused for every reload; the grid is bound to Tables(0) once in Load, and
    ''' later reloads refill that same table.
    ''' </summary>
    Private mds As New DataSet

    '会社マスタの会社コードを格納
    Private mlngCompanyCD As Long

    ''' <summary>呼出し元フォーム（新規起案 or 修正）</summary>
    Private mintForm As clsCommon.enmForm = clsCommon.enmForm._None
    ''' <summary>キャンセルボタンを押した場合、True（新規起案）</summary>
    Private mblnCancel As Boolean = False
    ''' <summary>
    ''' Stays Nothing unless a row is chosen in _NewModModDocSubOfficeNew mode.
    ''' </summary>
    Private mdrSetOfficeMst As DataRow


    ''' <summary>
    ''' Must be set before the form loads, because Set_AllData passes it as the query parameter; if
    ''' unset it stays 0.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo As Long
        Set(ByVal value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>呼出し元のフォーム</summary>
    Public WriteOnly Property FormInfo As clsCommon.enmForm
        Set(ByVal value As clsCommon.enmForm)
            mintForm = value
        End Set
    End Property

    ''' <summary>
    ''' True only after cmdClose is pressed in _NewModModDocSubOfficeNew mode; closing the form any
    ''' other way leaves it False.
    ''' </summary>
    Public ReadOnly Property IsCancel As Boolean
        Get
            Return mblnCancel
        End Get
    End Property

    ''' <summary>選択された事務所マスタのレコードを返す</summary>
    ''' <returns>選択された事務所マスタのレコード</returns>
    Public ReadOnly Property drOfficeMst As DataRow
        Get
            Return mdrSetOfficeMst
        End Get
    End Property

    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    Private Sub frmAddOfficeList_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' When the global flag equals 1, the add and delete buttons are hidden.
            If glngOfficeMstList = 1 Then
                'パスワード設定していなければ追加・削除ボタンは非表示とする
                cmdAdd.Visible = False
                cmdDelete.Visible = False
            End If

            'データセット設定
            Call Set_AllData()

            '一覧に事務所マスタを表示
            Me.dgvList.AutoGenerateColumns = False
            Me.dgvList.DataSource = mds.Tables(0)
            ' Selecting the first row gives Next, double-click and delete a current row to work
            ' on.
            If Me.dgvList.RowCount > 0 Then Me.dgvList.Rows(0).Selected = True

            ' A non-empty SubSerial registry value disables add and delete. This sets only
            ' Enabled, so buttons hidden above stay hidden.
            If Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then
                cmdAdd.Enabled = False
                cmdDelete.Enabled = False
            Else
                cmdAdd.Enabled = True
                cmdDelete.Enabled = True
            End If

            'ロード終了
            mblnLoad = False

        Catch ex As OfficeMstListException
            '初期処理でエラーの場合、フォームを閉じる。メッセージは表示済み（Set_AllData メソッド）
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddOfficeList - frmAddOfficeList_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
        End Try

    End Sub

    Private Sub frmOfficeMstList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try
            ' Enter is swallowed and sent on as Tab, so it moves focus instead of triggering
            ' anything else.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddOfficeList - frmOfficeMstList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

#Region " ボタン処理 "

    ''' <summary>グリッドダブルクリック（編集操作）</summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick

        If Me.dgvList.RowCount = 0 Then Exit Sub

        If mintForm = clsCommon.enmForm._NewModModDocSubOfficeNew Then
            '新規起案（送信先追加申請書の追加操作）
            mdrSetOfficeMst = mds.Tables(0).Select("ID = " & dgvList.CurrentRow.Cells("ID").Value)(0)
            Me.Close()
        Else
            '新規起案 or 修正
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If

    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click

        Call Go_Form(clsCommon.enmBtnEvent._Add)

    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        If Me.dgvList.RowCount < 1 Then Exit Sub

        ' A head-office row is blocked from deletion before any confirmation is asked.
        If Me.dgvList.CurrentRow.Cells("CentralOfficeFlg").Value = True Then
            Call gMsgbox(enmMsgbox.msgStop, "この事務所は本社です。削除できません")
        Else
            If gMsgbox(enmMsgbox.msgQuestion, gstrDelete) = True Then
                Call Delete_List()
            End If
        End If

    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        If Me.dgvList.RowCount < 1 Then Exit Sub

        If mintForm = clsCommon.enmForm._NewModModDocSubOfficeNew Then
            '新規起案（送信先追加申請書の追加操作）
            mdrSetOfficeMst = mds.Tables(0).Select("ID = " & dgvList.CurrentRow.Cells("ID").Value)(0)

            Me.Close()

        Else
            '新規起案 or 修正
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        If mintForm = clsCommon.enmForm._NewModModDocSubOfficeNew Then
            mblnCancel = True
        End If
        Me.Close()

    End Sub

    ''' <summary>
    ''' ボタン動作
    ''' </summary>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        Try
            ' After ShowDialog this is overwritten with the dialog's OfficeCDInfo. In edit mode it
            ' starts as the selected row's code; in add mode it holds whatever code the dialog
            ' leaves there.
            Dim lngOfficeCD As Long 'フォーカスするコード値

            Dim frm As New frmAddOffice

            '編集モードの場合、コード情報を渡す
            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngOfficeCD = dgvList.CurrentRow.Cells("OfficeCD").Value
                frm.OfficeCDInfo = lngOfficeCD
            End If
            '処理フラグをセット
            frm.CompanyCDInfo = mlngCompanyCD
            frm.btnEvent = intBtnEvent
            frm.FormInfo = mintForm

            ' Modal, so the reload below runs only after the dialog closes.
            frm.ShowDialog()

            '戻り値の取得
            lngOfficeCD = frm.OfficeCDInfo

            ' Disposed only after OfficeCDInfo has been read back.
            frm.Dispose()

            '一覧の再表示
            Call Set_AllData()

            'カーソル位置の設定
            Call Set_SelectDataGridView(lngOfficeCD)

        Catch ex As OfficeMstListException
            'メッセージは表示済み（Set_AllData メソッド）
            Exit Sub
        Catch ex As Exception
            Call gErrMsg("frmAddOfficeList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' データセット設定
    ''' </summary>
    Private Sub Set_AllData()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrSQL & mstrOrderby, cn)

            Dim p1 As New OleDb.OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            da.SelectCommand.Parameters.Add(p1)
            ' Clear removes rows but keeps the table, so the grid binding set in Load survives
            ' reloads.
            mds.Clear()
            da.Fill(mds)
        Catch ex As Exception
            ' During the first load the error uses stop severity, and afterwards resume-next. The
            ' throw then lets Load close the form, or lets Go_Form and Delete_List skip their
            ' remaining steps.
            Call gErrMsg("frmAddOfficeList - Set_AllData", ex.StackTrace, IIf(mblnLoad, enmErrMsg.errStop, enmErrMsg.errResumeNext))
            Throw New OfficeMstListException
        Finally
            ' Runs on success and on the rethrow alike.
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' 指定されたコード値の行にカーソルを設定する
    ''' </summary>
    ''' <param name="lngCD">カーソル設定するコード値</param>
    Private Sub Set_SelectDataGridView(ByVal lngCD As Long)
        Dim i As Integer
        Dim blnFound As Boolean

        Try
            blnFound = False

            'コード値による行設定
            For i = 0 To dgvList.RowCount - 1
                ' Compares by OfficeCD, not ID. For example, after editing office 5 the loop stops
                ' at the first row whose OfficeCD is 5.
                If dgvList.Rows(i).Cells("OfficeCD").Value = lngCD Then
                    dgvList.Rows(i).Selected = True
                    ' Moving CurrentCell, not just Selected, changes CurrentRow, which is what
                    ' Go_Form, cmdDelete and Delete_List read. The current column is kept.
                    dgvList.CurrentCell = dgvList.Item(dgvList.CurrentCell.ColumnIndex, i)
                    blnFound = True
                    Exit For
                End If
            Next

            'コード値に該当ない場合、１行目を選択
            If dgvList.RowCount > 0 And blnFound = False Then
                dgvList.Rows(0).Selected = True
                dgvList.CurrentCell = dgvList.Item(dgvList.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddOfficeList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' 削除
    ''' </summary>
    Private Sub Delete_List()
        Dim lngCD As Long

        Try
            ' Deletion uses the row's ID column, while reselection elsewhere uses OfficeCD.
            lngCD = dgvList.CurrentRow.Cells("ID").Value
            ' Exec_Delete is given the value, the key column name and the table name.
            mclsCP.Exec_Delete(lngCD, "ID", "TB_OfficeMst")

            '一覧再表示
            Call Set_AllData()

        Catch ex As OfficeMstListException
            'メッセージは表示済み（Set_AllData メソッド）
            Exit Sub
        Catch ex As Exception
            Call gErrMsg("frmAddOfficeList - Delete_List", ex.StackTrace, enmErrMsg.errResumeNext)
            Exit Sub
        End Try

    End Sub

End Class
