' Loads one staff member's basic details and work-history rows, shows the history in an editable
' MultiRow grid, and writes the edited rows back to TB_HISTORY. On load, Set_AllData fills three
' DataSets (mds for the staff record, and mrmds and cntmds, each filled separately by the same
' history query), Set_Bindings copies the staff record into text boxes, and the grid is bound to
' mrmds. Saving happens in Save_Resume and in cmdSaveClose_Click, which run the same steps. They
' compare the grid's current rows with the cntmds snapshot taken at load, then issue a delete-all,
' inserts, or per-row updates, inserts and deletes. StaffCDInfo must be set before the form is
' shown, because the load path reads mlngStaffCD. Failures in the load helpers are reported where
' they occur and then rethrown as AddResumeException, so Load only has to close the form.
Option Explicit On

Imports Aldevo.Extensions
Imports GrapeCity.Win.MultiRow

Public Class frmAddResume

#Region "変数"


    ''' <summary>
    ''' mclsCP supplies the null-conversion helpers and the date builder used by the grid, and
    ''' mclsDB opens and closes the connection used by GetResumeID.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase


    'データセット
    Private mds As New DataSet
    ''' <summary>
    ''' mrmds is the grid's DataSource, so user edits, additions and deletions land in its table
    ''' rather than in the database.
    ''' </summary>
    Private mrmds As New DataSet
    ''' <summary>
    ''' cntmds is filled by the same history query but is never bound, so it keeps the rows and IDs
    ''' exactly as loaded. The save logic uses it as the baseline for deciding between UPDATE,
    ''' INSERT and DELETE.
    ''' </summary>
    Private cntmds As New DataSet


    ''' <summary>
    ''' OleDb binds the ? placeholder by position, so the parameter's name is irrelevant and only
    ''' the order of added parameters matters. The StaffCD &gt; 0 condition means a staff code of
    ''' zero or below returns no history rows. Sorting by PeriodFrom makes the grid list the oldest
    ''' entries first, and reopening the form is how cmdSort_Click re-sorts.
    ''' </summary>
    Dim mstrAddResumeSQL As String = "SELECT * FROM TB_HISTORY WHERE TB_HISTORY.StaffCD > 0 And TB_HISTORY.StaffCD = ? ORDER BY PeriodFrom ASC"
    ''' <summary>
    ''' Feeds mds. Set_Bindings reads only Rows(0), so the query must return at least one row for
    ''' the form to open.
    ''' </summary>
    Dim mstrStaffMstSQL As String = "SELECT TB_StaffMst.StaffCD, TB_StaffMst.NM, TB_StaffMst.NM,TB_StaffMst.StaffKana,TB_StaffMst.Birthday,TB_StaffMst.TEL,TB_StaffMst.ExecutiveNM,TB_StaffMst.RegistNumber1,TB_StaffMst.RegistNumber2,TB_StaffMst.RegistNumber3,TB_StaffMst.Address1,TB_StaffMst.Address2,TB_StaffMst.JobTitle FROM TB_StaffMst WHERE TB_StaffMst.StaffCD = ?"
    Dim mlngStaffCD As Long

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Must be set before Show or ShowDialog, because Load uses the value immediately. Callers in
    ''' this class assign txtStaffCD.Text, a string, which VB converts implicitly to Long, so
    ''' non-numeric text would throw at that assignment.
    ''' </summary>
    Public Property StaffCDInfo() As Long
        Get
            Return mlngStaffCD
        End Get
        Set(value As Long)
            mlngStaffCD = value
        End Set
    End Property

#Region "サブルーチン"

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAddResume_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The order matters: Set_Bindings and the DataSource line read the tables that Set_AllData
        ' fills. If the staff query returns no row, Rows(0) throws inside Set_Bindings, which
        ' surfaces here as AddResumeException and closes the form.
        Try

            '各データの取得
            Set_AllData()

            'データのセットを行う
            Set_Bindings()
            ' Binding to Tables(0) means that rows removed in the grid disappear only from mrmds.
            ' The database is changed only when a save compares the grid with cntmds.
            Me.mrowAddResume.DataSource = mrmds.Tables(0)

            ' The template is applied after the DataSource has been assigned, and a failure here
            ' also ends in AddResumeException.
            Set_TemplateControl()

            ' Escape is first unregistered and then registered again with CustomCancelAction, so
            ' inside the grid it only cancels a dirty edit.
            Me.mrowAddResume.ShortcutKeyManager.Unregister(Keys.Escape)
            Me.mrowAddResume.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)

            ' With KeyPreview on, the form's KeyDown sees Space and Enter before the focused
            ' control does, which frmAddResume_KeyDown depends on.
            KeyPreview = True


        Catch ex As AddResumeException
            ' The helper that threw AddResumeException has already shown its error through
            ' gErrMsg, so only the close happens here. This avoids a second message box.
            Me.Close()
        Catch ex As Exception
            ' Any other exception is reported once with errStop, and then the form closes.
            gErrMsg("frmAddResume - frmAddResume_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' DBの設定を行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()

        ' The connection is never opened explicitly. The data adapter's Fill opens a closed
        ' connection and closes it again after each call.
        Dim mcnDB As New OleDb.OleDbConnection '接続オブジェクト
        Dim cmdDB As New OleDb.OleDbDataAdapter '↓に内容説明あり

        Try

            mcnDB.ConnectionString = gstrCon '接続文字列
            '本人の履歴情報
            cmdDB.SelectCommand = New OleDb.OleDbCommand(mstrAddResumeSQL, mcnDB)
            Dim sParam As New OleDb.OleDbParameter("@StaffCD", mlngStaffCD)
            cmdDB.SelectCommand.Parameters.Add(sParam)
            ' Running Fill twice with the same command produces two independent tables: mrmds for
            ' editing and cntmds as the untouched baseline.
            cmdDB.Fill(mrmds)
            cmdDB.Fill(cntmds)

            '本人の基本情報
            cmdDB.SelectCommand = New OleDb.OleDbCommand(mstrStaffMstSQL, mcnDB)
            ' A new OleDbCommand starts with an empty parameter collection, so the staff code has
            ' to be added again for the second query.
            sParam = New OleDb.OleDbParameter("@StaffCD", mlngStaffCD)
            cmdDB.SelectCommand.Parameters.Add(sParam)
            cmdDB.Fill(mds)

        Catch ex As Exception
            ' Any failure is reported here and converted to AddResumeException, which tells
            ' frmAddResume_Load to close without reporting again.
            gErrMsg("frmAddResume - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddResumeException

        Finally
            ' The Finally block disposes the connection and the adapter whether or not the fills
            ' succeeded.
            mcnDB.Dispose()
            cmdDB.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' テキストボックスにデータをセットする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Bindings()


        Try

            ' Every read uses Rows(0) of mds. An empty result throws here, and the Catch turns
            ' that into AddResumeException. Each column value passes through gvarNullToEmpty
            ' before it is assigned to a text box.
            txtStaffCD.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("StaffCD"))
            txtStaffKana.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("StaffKana"))
            txtNM.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("NM"))
            txtAddress1.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Address1"))
            txtAddress2.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Address2"))
            txtRegistNumber1.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("RegistNumber1"))
            txtRegistNumber2.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("RegistNumber2"))
            txtRegistNumber3.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("RegistNumber3"))
            txtJobTitle.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("JobTitle"))
            txtTEL.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("TEL"))

            ' Birthday is checked for DBNull first, so txtBirthday keeps its designer value when
            ' no date is stored. Otherwise the value is converted implicitly to Date and shown
            ' with ToLongDateString, whose format follows the current culture.
            If IsDBNull(mds.Tables(0).Rows(0)("Birthday")) = False Then
                Dim stDate As Date = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Birthday"))
                txtBirthday.Text = stDate.ToLongDateString
            End If


        Catch ex As Exception
            gErrMsg("frmAddResume - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddResumeException
        End Try

    End Sub

    ''' <summary>
    ''' フォーム上でのキー制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmAddResume_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Try

            ' Space on a date cell opens the date builder, and SuppressKeyPress keeps the space from being
            ' typed into the cell.
            If e.KeyCode = Keys.Space And mrowAddResume.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True

                ' Handled and SuppressKeyPress are set before this column check, so Space is
                ' swallowed on every grid cell. Only PeriodFrom and PeriodTo open the date
                ' builder.
                Dim strDateColumn As String() = {"PeriodFrom", "PeriodTo"}

                If strDateColumn.Contains(mrowAddResume.CurrentCell.Name) Then
                    Dim booCancel As Boolean = False
                    ' booCancel is passed into Set_DateBuilder and checked afterwards. When it is
                    ' still False, BeginEdit and NotifyCurrentCellDirty mark the cell as changed,
                    ' so the chosen date is committed to the bound row like a typed value.
                    mclsCP.Set_DateBuilder(mrowAddResume.Rows(mrowAddResume.CurrentCell.RowIndex).Cells(mrowAddResume.CurrentCell.Name), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, booCancel, clsCommon.enmCalendarType._JpDateStr)
                    If booCancel = False Then
                        mrowAddResume.BeginEdit(True)
                        mrowAddResume.NotifyCurrentCellDirty(True)
                    End If
                End If

            End If

            ' Enter is turned into a Tab keystroke, so it moves focus forward instead of
            ' performing its default action.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If


        Catch ex As Exception
            ' errResumeNext reports the error but leaves the form open and usable.
            gErrMsg("frmAddResume - frmAddResume_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' 行削除時のエラー・メッセージ設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrowAddResume_UserDeletingRow(sender As Object, e As GrapeCity.Win.MultiRow.RowCancelEventArgs) Handles mrowAddResume.UserDeletingRow

        Try
            ' The confirmation appears only when at least one row is selected. Answering no sets
            ' e.Cancel, which keeps the row. A confirmed delete affects only mrmds until the next
            ' save removes the record.
            Dim msk As GcMultiRow = CType(sender, GcMultiRow)

            If msk.SelectedRows.Count > 0 Then
                If gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") = False Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmAddResume - mrowAddResume_UserDeletingRow", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' フォームビルダーで設定したデータエラー解決処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrowAddResume_DataError(ByVal sender As Object, ByVal e As DataErrorEventArgs) Handles mrowAddResume.DataError

        ' DataError events that carry no exception are ignored. Otherwise the exception message is
        ' shown as a stop message.
        If e.Exception Is Nothing Then
            Exit Sub
        Else
            gMsgbox(enmMsgbox.msgStop, e.Exception.Message, "")
        End If

    End Sub

    ''' <summary>
    ''' Creates a new template object named mrowAddResume and assigns it to the grid control of the
    ''' same name. Load calls this after the DataSource has been set.
    ''' </summary>
    Private Sub Set_TemplateControl()
        Try

            ' TemplateをセットするMultiRowコントロール
            ' Multirowコントロールの作成.(Mr→職歴)

            Dim ss As New mrowAddResume

            ' Multirowコントロールに作成したTemplateをセットする.
            Me.mrowAddResume.Template = ss


        Catch ex As Exception
            gErrMsg("frmAddResume - Set_TemplateControl", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddResumeException
        End Try
    End Sub

    ''' <summary>
    ''' マルチロウ内データクリック時の制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrowAddresume_CellClick(ByVal sender As Object, ByVal e As CellEventArgs) Handles mrowAddResume.CellClick

        Try
            ' Does the same as the Space path in frmAddResume_KeyDown, but takes the row and cell
            ' from the click event arguments rather than from CurrentCell.
            Dim mr As GcMultiRow = CType(sender, GcMultiRow)

            Dim strDateColumn As String() = {"PeriodFrom", "PeriodTo"}

            If strDateColumn.Contains(e.CellName) Then
                Dim booCancel As Boolean = False
                mclsCP.Set_DateBuilder(mr.Rows(e.RowIndex).Cells(e.CellName), clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._MultiRow, booCancel, clsCommon.enmCalendarType._JpDateStr)
                If booCancel = False Then
                    mr.BeginEdit(True)
                    mr.NotifyCurrentCellDirty(True)
                End If

            End If

        Catch ex As Exception
            gErrMsg("frmAddResume - mrowAddresume_CellClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub


    ''' <summary>
    ''' 行追加時の初期データ設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mrowAddresume_DefaultValuesNeeded(ByVal sender As Object, ByVal e As RowEventArgs) Handles mrowAddResume.DefaultValuesNeeded
        ' The Try block is empty, so new rows receive no default values here.
        Try


        Catch ex As Exception
            gErrMsg("frmAddResume - mrowAddresume_DefaultValuesNeeded", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Sorting works by saving and then opening a fresh instance for the same staff code. The new
    ''' instance re-queries history ORDER BY PeriodFrom. This instance is disposed only after that
    ''' dialog returns.
    ''' </summary>
    Private Sub cmdSort_Click(sender As Object, e As EventArgs) Handles cmdSort.Click

        Try
            Save_Resume()
            Dim Menu As New frmAddResume()
            Menu.StaffCDInfo = txtStaffCD.Text
            Menu.ShowDialog()
            Me.Dispose()

        Catch ex As Exception
            gErrMsg("frmAddResume - mrowAddresume_DefaultValuesNeeded", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Holds the same save steps as cmdSaveClose_Click and ends by closing the form. The grid's
    ''' last row is the empty entry row, which is why the loops stop at Rows.Count - 2 and why a
    ''' count of 1 means no data rows remain.
    ''' </summary>
    Private Sub Save_Resume()

        Try

            ' Writes go through clsDatabase.ExecuteScalar, which takes SQL with @ named
            ' placeholders and a list of SqlParameter objects.
            Dim clsDB As New clsDatabase

            '各種SQL文の設定
            Dim strAddResumeSQL_ADD As String = "INSERT INTO TB_HISTORY (StaffCD,PeriodFromNengo,PeriodFromYear,PeriodFromMonth,PeriodFromDay,PeriodToNengo,PeriodToYear,PeriodToMonth,PeriodToDay,JobDescription) " &
                " VALUES (@StaffCD,@PeriodFromNengo,@PeriodFromYear,@PeriodFromMonth,@PeriodFromDay,@PeriodToNengo,@PeriodToYear,@PeriodToMonth,@PeriodToDay,@JobDescription)"
            Dim strAddResumeSQL_UPD As String = "UPDATE TB_HISTORY SET StaffCD=@StaffCD,PeriodFromNengo=@PeriodFromNengo,PeriodFromYear=@PeriodFromYear,PeriodFromMonth=@PeriodFromMonth,PeriodFromDay=@PeriodFromDay,PeriodToNengo=@PeriodToNengo,PeriodToYear=@PeriodToYear,PeriodToMonth=@PeriodToMonth,PeriodToDay=@PeriodToDay,JobDescription=@JobDescription" _
                        & " WHERE ID=@ID"

            Dim strAddResumeSQL_DEL As String = "DELETE FROM TB_HISTORY WHERE ID = @ID"
            Dim strAddResumeSQL_DELALL As String = "DELETE FROM TB_HISTORY WHERE StaffCD = @StaffCD"


            '1明細のみの時の処理
            If mrowAddResume.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then

                ' This branch runs when the user has removed every data row but the baseline had
                ' rows. The same DELETE by StaffCD runs once for each baseline row: with 3 rows
                ' loaded it runs 3 times, and only the first removes anything.
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD

                    '更新用SQL文の実行
                    clsDB.ExecuteScalar(strAddResumeSQL_DELALL, alParamAddResume)
                Next

            ElseIf cntmds.Tables(0).Rows.Count = 0 And mrowAddResume.Rows.Count > 1 Then
                '登録済みデータが0件の時の処理

                For i As Integer = 0 To mrowAddResume.Rows.Count - 2
                    ' Runs when nothing was stored at load and at least one row was entered: every
                    ' data row is inserted. The INSERT column list contains no ID.
                    Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodFromNengo").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromYear").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromMonth").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromDay").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodToNengo").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToYear").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToMonth").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToDay").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@JobDescription", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtJobDescription").Value

                    '追加用SQL文の実行
                    clsDB.ExecuteScalar(strAddResumeSQL_ADD, alParamAddResume)
                Next

            Else

                '削除以外の処理
                For i As Integer = 0 To mrowAddResume.Rows.Count - 2

                    ' Rows added in this session have a null ID, so they get MAX(ID)+1 from
                    ' GetResumeID. That ID is not in cntmds, so such a row goes to the INSERT
                    ' branch. The assigned ID is then used only in the deletion pass below.
                    If IsDBNull(mrowAddResume.Rows(i).Cells("ID").Value) = True Then
                        mrowAddResume.Rows(i).Cells("ID").Value = GetResumeID()
                    End If

                    ' The filter text is built from the cell value, for example ID = '7'. A match
                    ' means the row existed at load and is updated, and no match means it is
                    ' inserted.
                    If cntmds.Tables(0).Select("ID = '" & mrowAddResume.Rows(i).Cells("ID").Value & "'").Length > 0 Then

                        Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                        ' @ID is added last, matching its position at the end of the UPDATE text
                        ' after the SET list.
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodFromNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodToNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@JobDescription", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtJobDescription").Value
                        '更新対象データがあれば"更新実行
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddResume.Rows(i).Cells("ID").Value

                        '更新用SQL文の実行
                        clsDB.ExecuteScalar(strAddResumeSQL_UPD, alParamAddResume)
                    Else
                        Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                        ' The INSERT receives the same ten values as the UPDATE, minus @ID.
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodFromNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodToNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@JobDescription", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtJobDescription").Value
                        '該当データがない場合は新規追加実行

                        '追加用SQL文の実行
                        clsDB.ExecuteScalar(strAddResumeSQL_ADD, alParamAddResume)

                    End If
                Next

                ' Deletion pass: each baseline ID is searched for among the grid's data rows. For
                ' example, with baseline IDs 4, 7 and 9 and grid IDs 4 and 9, the search for 7
                ' reaches the last data row without a match, and ID 7 is deleted.
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    For k As Integer = 0 To mrowAddResume.Rows.Count - 2
                        ' Both sides are Object, so = is a late-bound value comparison. A match
                        ' ends the inner loop before the last-row check can trigger a delete.
                        If cntmds.Tables(0).Rows(i)("ID") = mrowAddResume.Rows(k).Cells("ID").Value Then
                            Exit For
                        End If

                        ' The delete is issued only after the last data row has also failed to
                        ' match. A match on that row exits through the check above first.
                        If k = mrowAddResume.Rows.Count - 2 Then

                            Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                            '内容に一致データがないと削除のSQL文を実行
                            alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(i)("ID")
                            '更新用SQL文の実行
                            clsDB.ExecuteScalar(strAddResumeSQL_DEL, alParamAddResume)
                        End If
                    Next
                Next

            End If

            ' The form closes only when every statement has succeeded. Any exception skips this
            ' line and leaves the form open with the edits still in the grid.
            Me.Close()

        Catch ex As DBConcurrencyException
            ' Concurrency failures prepend gstrDBConcurrencyException to the stack trace before
            ' reporting with errStop.
            gErrMsg("frmAddResume - cmdSaveClose_Click",
             gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")

        Catch ex As Exception
            gErrMsg("frmAddResume - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub

    ''' <summary>
    ''' 保存&閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click

        ' Runs the same branches as Save_Resume, in the same order, and closes the form only on
        ' success.
        Try

            Dim clsDB As New clsDatabase

            '各種SQL文の設定
            Dim strAddResumeSQL_ADD As String = "INSERT INTO TB_HISTORY (StaffCD,PeriodFromNengo,PeriodFromYear,PeriodFromMonth,PeriodFromDay,PeriodToNengo,PeriodToYear,PeriodToMonth,PeriodToDay,JobDescription) " &
                " VALUES (@StaffCD,@PeriodFromNengo,@PeriodFromYear,@PeriodFromMonth,@PeriodFromDay,@PeriodToNengo,@PeriodToYear,@PeriodToMonth,@PeriodToDay,@JobDescription)"
            Dim strAddResumeSQL_UPD As String = "UPDATE TB_HISTORY SET StaffCD=@StaffCD,PeriodFromNengo=@PeriodFromNengo,PeriodFromYear=@PeriodFromYear,PeriodFromMonth=@PeriodFromMonth,PeriodFromDay=@PeriodFromDay,PeriodToNengo=@PeriodToNengo,PeriodToYear=@PeriodToYear,PeriodToMonth=@PeriodToMonth,PeriodToDay=@PeriodToDay,JobDescription=@JobDescription" _
                        & " WHERE ID=@ID"

            Dim strAddResumeSQL_DEL As String = "DELETE FROM TB_HISTORY WHERE ID = @ID"
            Dim strAddResumeSQL_DELALL As String = "DELETE FROM TB_HISTORY WHERE StaffCD = @StaffCD"


            '1明細のみの時の処理
            If mrowAddResume.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then

                ' Repeats the delete-all branch: one identical DELETE by StaffCD per baseline row.
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD

                    '更新用SQL文の実行
                    clsDB.ExecuteScalar(strAddResumeSQL_DELALL, alParamAddResume)
                Next

            ElseIf cntmds.Tables(0).Rows.Count = 0 And mrowAddResume.Rows.Count > 1 Then
                '登録済みデータが0件の時の処理

                For i As Integer = 0 To mrowAddResume.Rows.Count - 2
                    ' Inserts every data row when the baseline was empty. The ID column is left
                    ' out of the INSERT.
                    Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodFromNengo").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromYear").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromMonth").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromDay").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodToNengo").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToYear").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToMonth").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToDay").Value
                    alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@JobDescription", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtJobDescription").Value

                    '追加用SQL文の実行
                    clsDB.ExecuteScalar(strAddResumeSQL_ADD, alParamAddResume)
                Next

            Else

                '削除以外の処理
                For i As Integer = 0 To mrowAddResume.Rows.Count - 2

                    ' A null ID gets MAX(ID)+1 so the row can take part in the baseline
                    ' comparison. It then falls to the INSERT branch.
                    If IsDBNull(mrowAddResume.Rows(i).Cells("ID").Value) = True Then
                        mrowAddResume.Rows(i).Cells("ID").Value = GetResumeID()
                    End If

                    ' A baseline match selects UPDATE by ID, and no match selects INSERT.
                    If cntmds.Tables(0).Select("ID = '" & mrowAddResume.Rows(i).Cells("ID").Value & "'").Length > 0 Then

                        Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodFromNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodToNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@JobDescription", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtJobDescription").Value
                        '更新対象データがあれば"更新実行
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mrowAddResume.Rows(i).Cells("ID").Value

                        '更新用SQL文の実行
                        clsDB.ExecuteScalar(strAddResumeSQL_UPD, alParamAddResume)
                    Else
                        ' The insert path binds the same values as the UPDATE above, without @ID.
                        Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodFromNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodFromDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodFromDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToNengo", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("cmbPeriodToNengo").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToYear", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToYear").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToMonth", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToMonth").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@PeriodToDay", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtPeriodToDay").Value
                        alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@JobDescription", SqlDbType.NVarChar)).Value = mrowAddResume.Rows(i).Cells("txtJobDescription").Value
                        '該当データがない場合は新規追加実行

                        '追加用SQL文の実行
                        clsDB.ExecuteScalar(strAddResumeSQL_ADD, alParamAddResume)

                    End If
                Next

                ' Deletes each baseline ID that no longer appears among the grid's data rows.
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    For k As Integer = 0 To mrowAddResume.Rows.Count - 2
                        If cntmds.Tables(0).Rows(i)("ID") = mrowAddResume.Rows(k).Cells("ID").Value Then
                            Exit For
                        End If

                        ' Reached only when the final data row did not match either, so the
                        ' baseline row was removed in the grid.
                        If k = mrowAddResume.Rows.Count - 2 Then

                            Dim alParamAddResume As New List(Of SqlClient.SqlParameter)

                            '内容に一致データがないと削除のSQL文を実行
                            alParamAddResume.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(i)("ID")
                            '更新用SQL文の実行
                            clsDB.ExecuteScalar(strAddResumeSQL_DEL, alParamAddResume)
                        End If
                    Next
                Next

            End If

            Me.Close()

        Catch ex As DBConcurrencyException
            gErrMsg("frmAddResume - cmdSaveClose_Click",
             gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errStop, "")

        Catch ex As Exception
            gErrMsg("frmAddResume - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try

    End Sub

    ''' <summary>
    ''' 閉じる処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Try

            ' The form closes only after the user confirms. Nothing is saved on this path, so grid
            ' edits are discarded.
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
                Close()
            End If

        Catch ex As Exception
            gErrMsg("frmAddResume - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' IDを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetResumeID() As Long

        ' Returns MAX(ID)+1 over the whole TB_HISTORY table, and 1 when the table is empty because
        ' ISNULL turns the missing maximum into 0. For example, a stored maximum of 12 yields 13.
        Dim cmd As New OleDb.OleDbCommand
        Dim mcnDB As New OleDb.OleDbConnection
        Dim lngID As Long

        Try

            mcnDB.ConnectionString = gstrCon
            cmd.Connection = mcnDB
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_HISTORY"

            ' Unlike Fill, ExecuteScalar needs an already open connection, so dbConnect runs first
            ' and dbClose runs in Finally.
            mclsDB.dbConnect(mcnDB)
            ' The scalar comes back as Object and is converted implicitly to Long.
            lngID = cmd.ExecuteScalar

        Catch ex As Exception
            gErrMsg("frmAddResume - GetResumeID", ex.StackTrace, enmErrMsg.errStop, "")
            GetResumeID = 0
            ' Throwing AddResumeException from inside the save is caught by that method's general
            ' Exception handler, which reports again and skips the close.
            Throw New AddResumeException
        Finally
            mclsDB.dbClose(mcnDB)
            mcnDB.Dispose()
            cmd.Dispose()
        End Try

        ' The return value is assigned only after the Try block, so a failed query never returns
        ' normally.
        GetResumeID = lngID


    End Function

#Region "印刷"

    ''' <summary>
    ''' Menuに戻る
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdMenuNo1_Click(sender As Object, e As EventArgs) Handles cmdMenuNo1.Click


        ' Asks whether to save and print. Yes saves, hides this form, runs the print dialog, and
        ' then reopens the screen. No closes the form without saving.
        Dim strMsg As String
        Dim enmMsgbox As enmMsgbox
        Dim strTitle As String

        Try

            strMsg = "保存してから印刷をします。よろしいですか？"
            enmMsgbox = mdlMassage.enmMsgbox.msgQuestion
            strTitle = ""

            If gMsgbox(enmMsgbox, strMsg, strTitle) = True Then

                Save_Resume()

                '印刷帳票情報を設定する
                Dim intDocID As Integer = 214
                ' CInt throws OverflowException for a staff code above Int32.MaxValue, and the
                ' Catch below reports that.
                Dim intStaffCD As Integer = CInt(mlngStaffCD)

                '非表示
                Me.Hide()

                ' The print form receives the document number and the staff code through
                ' properties before ShowDialog. It is disposed once the dialog returns.
                Dim frm As New frmPrintLicenseApplicationForm
                frm.PrintDocID = intDocID
                frm.PrintStaffID = intStaffCD
                frm.ShowDialog()
                frm.Dispose()

                ' A new instance reloads the data that was just saved, so the reopened screen
                ' shows the stored state instead of this instance's grid.
                Dim Menu As New frmAddResume()
                Menu.StaffCDInfo = txtStaffCD.Text
                ' Mono shows no dialog called from a disposed one, so this screen goes after it
                Menu.ShowDialog()
                Me.Dispose()
            Else
                ' Declining the prompt closes the whole screen rather than returning to editing.
                Me.Close()
            End If
        Catch ex As Exception
            gErrMsg("frmMenuLicenseApply - cmdMenuNo1_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

#End Region


#End Region

#Region "定型処理"

    ''' <summary>
    ''' Only FromTmpFlg and ToTmpFlg cells are checked. gvarNullToZero converts the cell value to an
    ''' integer, so it can be compared with the enmTmpFlg values.
    ''' </summary>
    Private Sub mrowAddResume_CellFormatting(sender As Object, e As CellFormattingEventArgs) Handles mrowAddResume.CellFormatting

        Dim mr As GcMultiRow = CType(sender, GcMultiRow)

        If e.CellName = "FromTmpFlg" Or e.CellName = "ToTmpFlg" Then
            Dim intFlg As Integer = mclsCP.gvarNullToZero(e.Value)
            ' A _Shortened flag in either cell turns the whole row's text red on a white
            ' background. The _Confirm branch and any other value leave the style untouched. The
            ' style stays on the row even if the flag later changes, because nothing here resets
            ' it.
            If intFlg = clsCommon.enmTmpFlg._Shortened Then
                mr.Rows(e.RowIndex).DefaultCellStyle.ForeColor = Drawing.Color.Red
                mr.Rows(e.RowIndex).BackColor = Drawing.Color.White
            ElseIf intFlg = clsCommon.enmTmpFlg._Confirm Then
            End If
        End If

    End Sub


#End Region

#Region "マルチロウ：カスタムキャンセルアクション定義"

    ''' <summary>
    ''' Replaces the grid's Escape handling. Because CanExecute always returns True, the grid always
    ''' consumes Escape, even when there is nothing to cancel.
    ''' </summary>
    Private Class CustomCancelAction
        Implements IAction

        Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute

            '常に実行可能
            Return True

        End Function

        ''' <summary>
        ''' The edit is cancelled only when the current cell is being edited and has unsaved
        ''' changes. In every other case Escape does nothing.
        ''' </summary>
        Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute

            If target.IsCurrentCellInEditMode = True Then
                If target.IsCurrentCellDirty = True Then
                    GrapeCity.Win.MultiRow.EditingActions.CancelEdit.Execute(target)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Without an override, ToString returns the class's full type name, which becomes the
        ''' action's display name.
        ''' </summary>
        Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
            Get
                Return Me.ToString
            End Get
        End Property

    End Class

#End Region

#Region "内部クラス"

    ''' <summary>
    ''' Private marker exception: thrown after the error has already been shown, so
    ''' frmAddResume_Load can close the form without reporting again.
    ''' </summary>
    Private Class AddResumeException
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

#End Region


End Class
