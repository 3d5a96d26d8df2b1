''' <summary>
''' Lists the staff of one company from TB_StaffMst in a grid, and lets the user open frmAddStaff to
''' add or edit a staff member, delete the current row, or close the form. Set_AllData refills the
''' single DataSet that the load handler binds to dgvList, and every refresh reuses that DataSet so
''' the binding stays in place. The caller must set CompanyCDInfo, and should set FormInfo, before
''' the form loads, because the query parameter and the values passed on to frmAddStaff come from
''' those fields. StaffMstListException means the error has already been shown to the user, so its
''' handlers only close the form or stop.
''' </summary>
Public Class frmAddStaffList
    ''' <summary>
    ''' frmAddStaffList()例外クラス
    ''' </summary>
    ''' <remarks></remarks>
    Private Class StaffMstListException
        Inherits ApplicationException
        ''' <summary>
        ''' Raised by Set_AllData only after gErrMsg has reported the failure, so handlers that
        ''' catch it do not report it again.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Private mclsCP As clsCommonProc
    Private mds As DataSet
    ''' <summary>
    ''' Stays True until the first load finishes; Set_AllData reads it to use errStop during load
    ''' and errResumeNext on later refreshes.
    ''' </summary>
    Private mblnLoad As Boolean
    Private mstrSQL As String
    Private mstrOrderby As String
    ''' <summary>
    ''' Fills the positional ? parameter of the query; it stays 0 if CompanyCDInfo is never set.
    ''' </summary>
    Private mlngCompanyCD As Long
    Private mintForm As clsCommon.enmForm

    ''' <summary>
    ''' プロパティ
    ''' </summary>
    ''' <param name="lngSet">会社CD</param>
    ''' <remarks></remarks>
    Public WriteOnly Property CompanyCDInfo As Long
        Set(lngSet As Long)
            mlngCompanyCD = lngSet
        End Set
    End Property
    Public WriteOnly Property FormInfo As clsCommon.enmForm
        Set(intSet As clsCommon.enmForm)
            mintForm = intSet
        End Set
    End Property
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        '初期処理
        mclsCP = New clsCommonProc
        mds = New DataSet
        mblnLoad = True
        ' OleDb matches ? placeholders by position, so the name given to the parameter in
        ' Set_AllData does not affect binding. StaffCD > 0 drops rows whose code is zero or
        ' negative.
        mstrSQL = "SELECT TB_StaffMst.* FROM TB_StaffMst WHERE TB_StaffMst.StaffCD > 0 AND TB_StaffMst.BelongCompanyCD = ? "
        ' Kept separate from the WHERE clause and appended when the command is built.
        mstrOrderby = " ORDER BY TB_StaffMst.StaffKana, TB_StaffMst.StaffCD, TB_StaffMst.RegistrySeq"
        mintForm = clsCommon.enmForm._None

        ' この呼び出しは、Windowsフォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub frmAddStaffList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objLine As DataGridViewColumn

        Try
            'データバインド処理
            Call Set_AllData()
            ' Only columns defined on the grid are shown, and the grid must contain columns named
            ' ID and StaffCD because rows are read through those names.
            dgvList.AutoGenerateColumns = False
            ' Tables(0) exists only after a successful Fill; if the fill fails,
            ' StaffMstListException skips this line and the form closes.
            dgvList.DataSource = mds.Tables(0)

            'DataGridViewのカラムはユーザーのソート禁止
            For Each objLine In dgvList.Columns
                objLine.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            '初期表示行選択
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If

            'ロードイベント終了
            mblnLoad = False

        Catch ex As StaffMstListException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - frmAddStaffList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        Finally

        End Try

    End Sub

    Private Sub frmStaffMstList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try

            ' Turns Enter into a Tab so that focus moves to the next control instead of triggering
            ' the default action.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)

            End If

        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - frmAddStaffList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        If dgvList.RowCount > 0 Then
            'フォーム遷移
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If

    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        'フォーム遷移
        Call Go_Form(clsCommon.enmBtnEvent._Add)

    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Dim msgstyle As enmMsgbox
        Dim msgstring As String

        Try
            '削除
            If dgvList.RowCount < 1 Then Exit Sub

            msgstyle = enmMsgbox.msgQuestion
            msgstring = ""
            ' Deletion runs only when the confirmation in gMsgbox returns True.
            If gMsgbox(msgstyle, gstrDelete, msgstring) = True Then

                ' Reads the row that has the current cell, which can differ from the highlighted
                ' row.
                Dim lngID As Long = dgvList.CurrentRow.Cells("ID").Value
                Dim staffCd As Long = dgvList.CurrentRow.Cells("StaffCD").Value
                mclsCP.Exec_Delete_StaffMstRelation(lngID, staffCd)

                ' After the refill the selection goes back to the first row, not to a neighbour of
                ' the deleted row.
                Call Set_AllData()
                If dgvList.RowCount > 0 Then
                    dgvList.Rows(0).Selected = True
                End If
            End If

        Catch ex As StaffMstListException

        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        If dgvList.RowCount > 0 Then
            'フォーム遷移
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' フォームを遷移する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Go_Form(intBtnEvent As clsCommon.enmBtnEvent)

        Try
            Dim lngCD As Long
            Dim frmSub As New frmAddStaff


            ' In Add mode StaffCDInfo is never set, so frmAddStaff starts with no staff code.
            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngCD = dgvList.CurrentRow.Cells("StaffCD").Value
                frmSub.StaffCDInfo = lngCD

            End If

            frmSub.CompanyCDInfo = mlngCompanyCD
            frmSub.btnEvent = intBtnEvent
            frmSub.FormInfo = mintForm
            frmSub.ShowDialog()

            ' Reads the code back after the modal dialog closes and before Dispose, so the added
            ' or edited staff member can be selected again after the refresh.
            lngCD = frmSub.StaffCDInfo
            frmSub.Dispose()

            Call Set_AllData()
            Call Set_SelectDataGridView(lngCD)

        Catch ex As StaffMstListException

        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' データのバインド処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()
        Dim adpData As OleDb.OleDbDataAdapter
        Dim cmdData As OleDb.OleDbCommand
        Dim prmData As OleDb.OleDbParameter
        Dim objCon As OleDb.OleDbConnection

        objCon = New OleDb.OleDbConnection
        adpData = New OleDb.OleDbDataAdapter

        Try
            'データ取得
            objCon.ConnectionString = gstrCon
            cmdData = New OleDb.OleDbCommand(mstrSQL & mstrOrderby, objCon)
            prmData = New OleDb.OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            cmdData.Parameters.Add(prmData)
            adpData.SelectCommand = cmdData

            ' Clear removes the rows but keeps the table, so the grid's DataSource reference stays
            ' valid and Fill loads fresh rows into that table.
            mds.Clear()
            adpData.Fill(mds)


        Catch ex As Exception
            ' IIf picks the error mode from mblnLoad, which stops the user during the first load
            ' and lets later refreshes continue.
            Call gErrMsg("frmAddStaffList - Set_AllData", ex.StackTrace, IIf(mblnLoad = True, enmErrMsg.errStop, enmErrMsg.errResumeNext), "")

            ' Rethrown without detail so that callers can stop quietly after gErrMsg has already
            ' reported the error.
            Throw New StaffMstListException()
        Finally
            ' Fill opens and closes the connection itself, so disposing it here is enough on both
            ' success and failure.
            objCon.Dispose()
            objCon = Nothing
            adpData.Dispose()
            adpData = Nothing

        End Try
    End Sub
    ''' <summary>
    ''' DataGridViewの行選択
    ''' </summary>
    Private Sub Set_SelectDataGridView(lngCD As Long)

        Try

            Dim blnSelect = False
            ' Linear search for the first row whose StaffCD equals lngCD. For example, if lngCD is
            ' 15 and row 3 holds 15, row 3 becomes current and the search stops.
            For i = 0 To dgvList.RowCount - 1
                If dgvList.Rows(i).Cells("StaffCD").Value = lngCD Then
                    dgvList.Rows(i).Selected = True
                    ' Setting CurrentCell as well as Selected moves CurrentRow, which the edit and
                    ' delete actions read, and it keeps the same column.
                    dgvList.CurrentCell = dgvList(dgvList.CurrentCell.ColumnIndex, i)
                    blnSelect = True
                    Exit For
                End If
            Next

            ' When no row matches, for example because the returned code is no longer listed,
            ' selection falls back to the first row.
            If dgvList.RowCount > 0 And blnSelect = False Then
                dgvList.Rows(0).Selected = True
                dgvList.CurrentCell = dgvList(dgvList.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 職員情報削除
    ''' </summary>
    Private Sub Delete_StaffMstEngineer()

        Try

            Dim lngID As Long
            Dim lngStaffCD As Long
            Dim hsh As Hashtable

            lngID = dgvList.CurrentRow.Cells("ID").Value
            lngStaffCD = dgvList.CurrentRow.Cells("StaffCD").Value

            'ハッシュ設定（子テーブルのキー）
            hsh = New Hashtable
            ' The hashtable key is the child key value and its value is the child column name,
            ' which is the reverse of the usual name-to-value order.
            hsh.Add(lngStaffCD, "EngineerStaffCD")

            '親キー，親テーブル，子テーブル，子テーブルキー（ハッシュ）を渡す
            mclsCP.Exec_DeleteWithChild(lngID, "ID", "T_StaffMst", "T_EngineerQualiDetail", hsh)

            '再表示
            Call Set_AllData()

        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - Delete_StaffMstEngineer", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 職員マスタ情報削除
    ''' </summary>
    Private Sub Delete_StaffMst()

        Try

            Dim lngID As Long

            ' Only the ID of the current row is used, and child tables are not touched here.
            lngID = dgvList.CurrentRow.Cells("ID").Value

            'T_StaffMstから該当データを削除
            mclsCP.Exec_Delete(lngID, "ID", "T_StaffMst")

            '再表示
            Call Set_AllData()

        Catch ex As Exception
            Call gErrMsg("frmAddStaffList - Delete_StaffMst", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
End Class
