' Lists TB_UserInfo rows in a grid and routes add, edit and delete actions from it. Add and edit
' open frmUserInfo modally with an action code and an ID, then reload the list through Set_AllData
' and reselect the ID the dialog hands back. The DataSet mds is the one store bound to the grid
' and is refilled in place, so the binding made at load stays live. At load, a registry scan of
' installed programs decides whether the import button is shown; that button appends every row of
' T_UserInfo to TB_UserInfo and reloads. Load-time failures close the form, while failures after
' loading are reported and the form stays open.
Imports System.Data.OleDb
Imports System.Globalization
Imports Aldevo.Extensions

Public Class frmUserInfoList
    Inherits System.Windows.Forms.Form

    Private mclsCP As New clsCommonProc
    Private mds As New DataSet
    ''' <summary>
    ''' Stays True until Load finishes, so Set_AllData reports a failed read with errStop during
    ''' startup and errResumeNext afterwards.
    ''' </summary>
    Private mblnLoad As Boolean = True

    ''' <summary>
    ''' Set_AllData concatenates this with mstrOrderby, so the grid is always filled in ID order.
    ''' </summary>
    Private mstrSQL As String = "SELECT * FROM TB_UserInfo"
    Private mstrOrderby As String = " ORDER BY ID"

    Private mclsDB As New clsDatabase

    'クロスライセンス
    Private mdsApply As New DataSet
    ''' <summary>
    ''' Holds the default view of the T_UserInfo rows read by the import; it is reassigned on each
    ''' import run.
    ''' </summary>
    Private dvApply As New DataView
    ''' <summary>
    ''' Set only by InstallCheck; True when any uninstall entry's DisplayName equals
    ''' mstrAppDisplayNameApply, and it controls whether cmdCnvApply is shown.
    ''' </summary>
    Private mblnAppInstApply As Boolean = False
    ''' <summary>
    ''' Compared by exact string equality against each DisplayName value under the Uninstall
    ''' registry key.
    ''' </summary>
    Private mstrAppDisplayNameApply As String = "建設業.NET"

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Order matters: the install check runs before the data load, and mds must be filled before it
    ''' is bound, because the grid takes its rows from mds.Tables(0).
    ''' </summary>
    Private Sub frmUserInfoList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            Text = "ユーザー情報登録ウィザード"

            '===【建設業】システムインストールチェック
            mblnAppInstApply = False
            ' Any exception from the registry scan falls to the general Catch below, which reports
            ' it and closes the form.
            Call InstallCheck()
            If mblnAppInstApply = True Then
                cmdCnvApply.Visible = True
            End If

            Call Set_AllData()

            ' Columns come from the designer, so only cells whose columns are bound to matching
            ' DataSet fields are filled; no extra columns appear.
            dgvList.AutoGenerateColumns = False

            dgvList.DataSource = mds.Tables(0)

            '列のソート無効
            For Each col As DataGridViewColumn In dgvList.Columns
                ' Sorting is turned off so grid row order always matches the ORDER BY ID read
                ' order.
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            If dgvList.RowCount > 0 Then
                'カーソルを先頭に
                dgvList.Rows(0).Selected = True
            End If

            ' From here on, read failures are reported as resumable instead of stopping.
            mblnLoad = False

        Catch ex As UserInfoListException

            ' Set_AllData has already reported its failure before throwing this type, so the form
            ' just closes without a second message.
            Me.Close()

        Catch ex As Exception
            gErrMsg("frmUserInfoList - frmUserInfoList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Turns Enter into Tab so Enter moves focus to the next control; at form level this fires only
    ''' when KeyPreview is set or the form itself has focus.
    ''' </summary>
    Private Sub frmUserInfoList_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Try

            If e.KeyCode = Keys.Enter Then
                'Enterでタブ移動
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmUserInfoList - frmUserInfoList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Unlike cmdNext, the list stays visible behind the modal edit dialog.
    ''' </summary>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The list is hidden while the modal dialog is open and shown again once Go_Form returns,
        ' including after a caught error.
        Me.Hide()
        Call Go_Form(clsCommon.enmBtnEvent._Add)
        Me.Show()
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click

        ' Does nothing on an empty grid; otherwise it deletes CurrentRow only after the user
        ' confirms.
        If dgvList.RowCount > 0 Then
            '削除しますか？
            If gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") = False Then
                Exit Sub
            End If
            Call Delete_Data()
        End If

    End Sub

    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click
        If dgvList.RowCount > 0 Then
            Me.Hide()
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
            Me.Show()
        End If
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' For _Edit it passes the ID of the grid's current row; for _Add it passes 0. After the dialog
    ''' closes, it reads IDInfo back, reloads the list and selects that ID. If no row matches, for
    ''' example 0 after a cancelled add, selection falls back to the first row.
    ''' </summary>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        Try

            Dim lngID As Long = 0

            Dim frmUserInfo As New frmUserInfo

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then

                ' The ID column value is late-bound into a Long, so the row must have a numeric
                ' ID.
                lngID = dgvList.CurrentRow.Cells("ID").Value

            End If

            frmUserInfo.btnEvent = intBtnEvent
            frmUserInfo.IDInfo = lngID
            frmUserInfo.ShowDialog()

            lngID = frmUserInfo.IDInfo

            ' The dialog is disposed explicitly because a form shown with ShowDialog is not
            ' disposed when it closes.
            frmUserInfo.Dispose()

            ' If this reload fails, the UserInfoListException it throws is caught below and
            ' reported a second time.
            Call Set_AllData()
            Call Set_SelectDataGridView(lngID)

        Catch ex As Exception
            gErrMsg("frmUserInfoList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' The connection is never opened here; Fill opens a closed connection itself and closes it
    ''' again, and Finally disposes both objects.
    ''' </summary>
    Private Sub Set_AllData()

        Dim objCon As New OleDbConnection
        Dim oleDA As New OleDbDataAdapter

        Try
            With objCon
                .ConnectionString = gstrCon
                'リスト再読み込み
                oleDA.SelectCommand = New OleDbCommand(mstrSQL & mstrOrderby, objCon)
                ' Clearing first stops repeated calls from piling up duplicate rows. Clear keeps
                ' the table and its columns, so the grid's DataSource binding remains valid.
                mds.Clear()
                oleDA.Fill(mds)
            End With
        Catch ex As Exception
            ' The severity depends on mblnLoad, and the rethrow below lets callers stop; during
            ' Load this ends in the form closing.
            gErrMsg("frmUserInfoList - Set_AllData", ex.StackTrace, CType(IIf(mblnLoad, enmErrMsg.errStop, enmErrMsg.errResumeNext), enmErrMsg), "")
            'データの読み込みに失敗しました。
            Throw New UserInfoListException()
        Finally
            objCon.Dispose()
            oleDA.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Finds the first row whose ID equals lngID, makes it current and keeps the cursor's column.
    ''' If none matches, the first row is used instead.
    ''' </summary>
    Private Sub Set_SelectDataGridView(lngID As Long)

        Try

            Dim blnSelectRow As Boolean = False

            For i As Integer = 0 To dgvList.RowCount - 1

                ' The comparison is late-bound between the cell value and the Long, so for example
                ' a cell holding 12 matches lngID 12 whatever numeric type the cell holds.
                If dgvList.Rows(i).Cells("ID").Value = lngID Then

                    dgvList.Rows(i).Selected = True
                    ' Setting CurrentCell is what moves the row indicator; Selected alone only
                    ' highlights the row.
                    dgvList.CurrentCell = dgvList(dgvList.CurrentCell.ColumnIndex, i)
                    blnSelectRow = True
                    Exit For

                End If

            Next

            ' "And" evaluates both sides; no row is selected when the grid is empty.
            If dgvList.RowCount > 0 And blnSelectRow = False Then
                'カーソルを先頭に
                dgvList.Rows(0).Selected = True
                dgvList.CurrentCell = dgvList(dgvList.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            gErrMsg("frmUserInfoList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the current row by its ID through Exec_Delete and reloads. It sets no selection
    ''' itself, so the grid decides which row is current after rebinding.
    ''' </summary>
    Private Sub Delete_Data()

        Try

            Dim lngID As Long = dgvList.CurrentRow.Cells("ID").Value

            mclsCP.Exec_Delete(lngID, "ID", "TB_UserInfo")

            Call Set_AllData()

        Catch ex As Exception
            gErrMsg("frmUserInfoList - Delete_Data", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

#Region "【建設業.NET】システムインストールチェック（レジストリより、インストールされているアプリケーション一覧を取得）"
    ''' <summary>
    ''' Scans every subkey of the machine-wide Uninstall key, opened read-only, and sets the flag
    ''' when a DisplayName matches. The loop does not stop at the first match.
    ''' </summary>
    Private Sub InstallCheck()

        'インストールフラグを初期化
        mblnAppInstApply = False

        Dim UninsKey As Microsoft.Win32.RegistryKey
        Dim UninsPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"

        UninsKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(UninsPath, False)

        Try

            'アンインストーラー情報のサブキー一覧を取得し、
            For Each subKey As String In UninsKey.GetSubKeyNames

                '各項目を開く
                Dim Key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(UninsPath & "\" & subKey, False)

                '表示名が、【建設業.NET】であればインストールフラグをTrue（インストール済）とする
                Try

                    ' DisplayName is found by walking the value names; subkeys without it leave
                    ' the flag unchanged.
                    For Each Name As String In Key.GetValueNames
                        If Name = "DisplayName" Then
                            Dim strDisplayName As String = Key.GetValue(Name).ToString
                            If strDisplayName = mstrAppDisplayNameApply Then
                                mblnAppInstApply = True
                            End If
                        End If
                    Next

                Catch ex As Exception
                    Throw ex
                Finally
                    ' Each subkey is closed in Finally, whether the check succeeded or threw.
                    Key.Close()
                End Try

            Next

        Catch ex As Exception
            ' Errors are passed on to the caller; Load's general handler reports them.
            Throw ex
        Finally
            UninsKey.Close()
        End Try

    End Sub
#End Region

#Region " データ変換処理（【建設業】.NETより取得） "

    ''' <summary>
    ''' After confirmation, it reads all of T_UserInfo through gstrCon and inserts each row into
    ''' TB_UserInfo one statement at a time. It adds rows and never replaces them, so running it
    ''' twice inserts every row twice. It then rebinds the grid exactly as Load does.
    ''' </summary>
    Private Sub cmdCnvApply_Click(sender As Object, e As EventArgs) Handles cmdCnvApply.Click

        Dim objLinqCon As OleDbConnection = Nothing

        Try

            'T_UserInfoテーブルのデータをTB_UserInfoテーブルに追加
            If gMsgbox(enmMsgbox.msgQuestion, "【建設業】.NETからユーザー情報を取り込みます。" & vbCrLf &
                                  "現在入力されているデータに追加されます。" & vbCrLf &
                                  "よろしいですか？", "【建設業】.NET　ユーザー情報取り込み") Then
            Else

                ' Declining the prompt leaves both tables untouched.
                Exit Sub

            End If

            Dim strSQL As String = String.Empty
            Dim da As OleDbTransaction = Nothing

            Me.Cursor = Cursors.WaitCursor

            Dim strKey1 As String = String.Empty
            Dim strKey2 As String = String.Empty
            Dim cinfo As CultureInfo
            cinfo = CultureInfo.CreateSpecificCulture("ja-JP")
            cinfo.DateTimeFormat.Calendar = New GregorianCalendar()

            'オリジナルエンティティに接続
            objLinqCon = New OleDbConnection(gstrCon)

            '接続オープン
            objLinqCon.Open()

            Dim strSQLApply As String = String.Empty

            'オリジナルエンティティのデータを全てリストに取得
            Dim olDA As New OleDbDataAdapter
            strSQLApply = "SELECT * FROM T_UserInfo"
            olDA.SelectCommand = New OleDbCommand(strSQLApply, objLinqCon)
            mdsApply.Clear()
            olDA.Fill(mdsApply)
            Dim dt As DataTable = mdsApply.Tables(0)
            ' The default view keeps the table's row order, so inserts follow the order the source
            ' query returned.
            dvApply = dt.DefaultView

            ' When the source table is empty, nothing is inserted, no completion message appears
            ' and the grid is not reloaded.
            If dvApply.Count > 0 Then

                For i As Integer = 0 To dvApply.Count - 1

                    ' A new clsDatabase is created for each row, and each INSERT is run through it
                    ' separately.
                    Dim clsDB As New clsDatabase

                    'SQLの作成
                    Dim strSql1 As String = "INSERT INTO TB_UserInfo (UserNM,ZipCD,Address1," & vbCrLf &
                                                    "                                                            Address2,OldTel,OldFax,DaihyouNM,MemberNo," & vbCrLf &
                                                    "                                                            MemberNo1,DaihyouExecutive,DaihyouExecutiveFlg,CorporateFlg,Tel,Fax," & vbCrLf &
                                                    "                                                            MfacMemberID,HomeAddress1,HomeAddress2,DaihyouKana,MfacMemberPass,DaihyouFlg," & vbCrLf &
                                                    "                                                            Mail) VALUES (@UserNM,@ZipCD,@Address1," & vbCrLf &
                                                    "                                                            @Address2,@OldTel,@OldFax,@DaihyouNM,@MemberNo," & vbCrLf &
                                                    "                                                            @MemberNo1,@DaihyouExecutive,@DaihyouExecutiveFlg,@CorporateFlg,@Tel,@Fax," & vbCrLf &
                                                    "                                                            @MfacMemberID,@HomeAddress1,@HomeAddress2,@DaihyouKana,@MfacMemberPass,@DaihyouFlg," & vbCrLf &
                                                    "                                                            @Mail)"

                    Dim ps1 As New List(Of SqlClient.SqlParameter)

                    With ps1
                        ' Text fields go through gvarNullToEmpty and the two integer fields
                        ' through gvarNullToZero, so a database null in the source does not reach
                        ' the parameter unconverted.
                        .AddSqlParameter(New SqlClient.SqlParameter("@UserNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("UserNM"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@ZipCD", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("ZipCD"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@Address1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("Address1"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@Address2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("Address2"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@DaihyouNM", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("DaihyouNM"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@MemberNo", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApply(i)("MemberNo"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@MemberNo1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("MemberNo1"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@DaihyouExecutive", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("DaihyouExecutive"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@DaihyouExecutiveFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("DaihyouExecutiveFlg"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@CorporateFlg", SqlDbType.Bit)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("CorporateFlg"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@Tel", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("Tel"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@Fax", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("Fax"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@OldTel", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("OldTel"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@OldFax", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("OldFax"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@MfacMemberID", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("MfacMemberID"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@HomeAddress1", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("HomeAddress1"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@HomeAddress2", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("HomeAddress2"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@DaihyouKana", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("DaihyouKana"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@MfacMemberPass", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("MfacMemberPass"))
                        .AddSqlParameter(New SqlClient.SqlParameter("@DaihyouFlg", SqlDbType.Int)).Value = mclsCP.gvarNullToZero(dvApply(i)("DaihyouFlg"))
                        ' The source column Email feeds the target column Mail; every other column
                        ' name is the same in both tables.
                        .AddSqlParameter(New SqlClient.SqlParameter("@Mail", SqlDbType.VarChar)).Value = mclsCP.gvarNullToEmpty(dvApply(i)("Email"))
                    End With

                    clsDB.ExecuteScalar(strSql1, ps1)

                Next

                olDA.Dispose()
                'オリジナルエンティティのデータを全てリストに取得END

                MsgBox("処理が完了しました。", MsgBoxStyle.OkOnly, "確認")

                ' Reloads mds and rebinds, so the newly appended rows appear at the end of ID
                ' order with the first row selected.
                Call Set_AllData()

                dgvList.AutoGenerateColumns = False

                dgvList.DataSource = mds.Tables(0)

                '列のソート無効
                For Each col As DataGridViewColumn In dgvList.Columns
                    col.SortMode = DataGridViewColumnSortMode.NotSortable
                Next

                If dgvList.RowCount > 0 Then
                    'カーソルを先頭に
                    dgvList.Rows(0).Selected = True
                End If

            End If

        Catch ex As Exception
            gErrMsg("frmUserInfoList - cmdCnvApply_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            ' Runs on success, cancellation after the cursor change, and error alike, restoring
            ' the cursor and disposing the source connection if one was created.
            Me.Cursor = Cursors.Default
            If objLinqCon IsNot Nothing Then
                objLinqCon.Dispose()
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Serves as a marker that Set_AllData has already reported its failure, letting Load close
    ''' quietly. Only the parameterless constructor is used in this form.
    ''' </summary>
    Private Class UserInfoListException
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
