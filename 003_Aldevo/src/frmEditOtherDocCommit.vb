Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Aldevo.Extensions

''' <summary>
''' Edits an existing TB_Promise record or adds a new one, depending on the btnEvent and SelectID
''' values the caller sets before the form loads. On load, Set_Data either copies the selected row
''' into the text boxes or prefills the governor name from the company's licence-holder data and
''' leaves the other fields blank. cmdSaveClose runs updateExec, which builds a parameterised UPDATE
''' or INSERT from the text boxes; a new record gets its ID from GetPromiseID. Reads use OleDb with
''' gstrCon, while the write goes through clsDatabase.ExecuteScalar with SqlParameter objects.
''' Failures are reported where they occur and then rethrown as the private
''' EditOtherDocCommitException, so callers only need to close the form or stay silent.
''' </summary>
Public Class frmEditOtherDocCommit
    Inherits System.Windows.Forms.Form
    ''' <summary>操作区分</summary>
    ''' <remarks></remarks>
    Private mintEventValue As clsCommon.enmBtnEvent

    ''' <summary>選択ＩＤ</summary>
    ''' <remarks></remarks>
    Private mlngSelectID As Long

    ''' <summary>共通クラス</summary>
    ''' <remarks></remarks>
    Private mclsCP As New clsCommonProc

    ''' <summary>データベースクラス</summary>
    ''' <remarks></remarks>
    Private mclsDB As New clsDatabase

    ''' <summary>データセット</summary>
    ''' <remarks></remarks>
    Private mds As New DataSet

    ''' <summary>データセット</summary>
    ''' <remarks></remarks>
    Private ds As New DataSet

    ''' <summary>ロードフラグ</summary>
    Private mblnLoad As Boolean = True

    ''' <summary>例外クラス</summary>
    ''' <remarks></remarks>
    Private Class EditOtherDocCommitException
        Inherits ApplicationException
        ''' <summary>
        ''' The exception carries no data of its own; catch sites use only its type to tell a
        ''' failure that was already reported apart from an unexpected one.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, _
                       ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

#Region " プロパティ "

    ''' <summary>
    ''' 操作区分の設定
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    ''' <summary>
    ''' 選択ＩＤの設定
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public WriteOnly Property SelectID() As Long
        Set(ByVal Value As Long)
            mlngSelectID = Value
        End Set
    End Property

#End Region

#Region " フォームボタンメソッド "

    ''' <summary>
    ''' ロード時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmEditOtherDocCommit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set_Data runs first, so when it throws, the KeyPreview and txtID settings are skipped
        ' and the form closes.
        Try
            'データ設定
            Set_Data()

            'キープレビューをTrueにする
            KeyPreview = True

            '非表示項目
            txtID.Visible = False

            mblnLoad = False

        Catch ex As EditOtherDocCommitException
            ' The loader already reported this error through gErrMsg, so the form closes without
            ' showing a second message.
            Call Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocCommit - frmEditOtherDocCommit_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Call Me.Close()
        End Try
    End Sub

#End Region

#Region " プライベートプロシージャ "

    ''' <summary>
    ''' データの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_LicenseHolderNM()
        ' Fills ds with the current company's TB_CompanyInfo row, left-joined to
        ' MB_LicenseHolders. The row still comes back when no licence holder is linked, with both
        ' holder columns DBNull.
        Try
            Using cn As New OleDb.OleDbConnection, adp As New OleDb.OleDbDataAdapter
                Try
                    ' Clearing ds first makes sure Rows(0) refers to this query's result rather
                    ' than to rows left from an earlier fill.
                    ds.Clear()
                    cn.ConnectionString = gstrCon
                    adp.SelectCommand = New OleDb.OleDbCommand("SELECT TRN,DaihyouNM,Address1,Address2,MB_LicenseHolders.LicenseHoldersNM,MB_LicenseHolders.LicenseHoldersCD FROM TB_CompanyInfo LEFT JOIN MB_LicenseHolders ON TB_CompanyInfo.LicenseHoldersCD=MB_LicenseHolders.LicenseHoldersCD WHERE CompanyCD=" & gCompanyInfo.lngCompanyCD, cn)
                    ' Fill opens the closed connection itself and closes it again afterwards.
                    adp.Fill(ds)
                Catch ex As Exception
                    Call gErrMsg("frmEditOtherDocCommit - Set_LicenseHolderNM", ex.StackTrace, enmErrMsg.errStop)
                    Throw New GroupCodeException
                End Try
            End Using
        Catch ex As GroupCodeException
            ' An inner failure is reported, raised as GroupCodeException, and converted here, so
            ' callers only ever see EditOtherDocCommitException.
            Throw New EditOtherDocCommitException
        Catch ex As Exception
            ' Catches errors from outside the inner Try, such as creating or disposing the
            ' connection or the adapter.
            Call gErrMsg("frmEditOtherDocCommit - Set_LicenseHolderNM", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditOtherDocCommitException
        End Try
    End Sub
    ''' <summary>
    ''' Loads every column of the TB_Promise row whose ID equals mlngSelectID into mds, using the
    ''' same two-stage error conversion as Set_LicenseHolderNM.
    ''' </summary>
    Private Sub Set_PromiseData()
        Try
            Using cn As New OleDb.OleDbConnection, adp As New OleDb.OleDbDataAdapter
                Try
                    mds.Clear()
                    cn.ConnectionString = gstrCon
                    adp.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM TB_Promise" & " WHERE ID=" & mlngSelectID, cn)
                    adp.Fill(mds)
                Catch ex As Exception
                    Call gErrMsg("frmEditOtherDocCommit - Set_PromiseData", ex.StackTrace, enmErrMsg.errStop)
                    Throw New GroupCodeException
                End Try
            End Using
        Catch ex As GroupCodeException
            Throw New EditOtherDocCommitException
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocCommit - Set_PromiseData", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditOtherDocCommitException
        End Try
    End Sub
    Private Sub Set_Data()
        Try
            ' In edit mode the selected row must exist: an empty result makes Rows(0) throw, and
            ' the catch below reports it and rethrows, which closes the form.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then

                '更新データの設定
                Set_PromiseData()

                'データの設定
                If Not IsDBNull(mds.Tables(0).Rows(0)("Date")) Then
                    ' Both dates are shown in the current culture's long date format; updateExec
                    ' saves them only if IsDate accepts that text back.
                    Dim dt As Date = CDate(mds.Tables(0).Rows(0)("Date"))
                    txtDate.Text = CStr(dt.ToLongDateString)
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("AddDate")) Then
                    Dim dt As Date = CDate(mds.Tables(0).Rows(0)("AddDate"))
                    txtAddDate.Text = CStr(dt.ToLongDateString)
                End If
                txtTitle.Text = mds.Tables(0).Rows(0)("Title")  '作成書類名
                txtGovernor.Text = mds.Tables(0).Rows(0)("Licensee")  '知事名
                txtNM.Text = mds.Tables(0).Rows(0)("Name")  '氏名
                ' The hidden txtID keeps the record key, and updateExec reads it back as the
                ' UPDATE's ID.
                txtID.Text = mds.Tables(0).Rows(0)("ID")    'ID

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                '更新データの設定
                Set_LicenseHolderNM()

                ' When the company's licence-holder code compares equal to 0, the governor field
                ' is filled from RegionalBureauNM in the first row of GetLicenseHolderData, with
                ' the 長殿 suffix. Otherwise the joined LicenseHoldersNM is used with 知事殿.
                If mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("LicenseHoldersCD")) = 0 Then
                    Using clsApp As New clsApplication
                        Dim sw As DataView = clsApp.GetLicenseHolderData(gCompanyInfo.lngCompanyCD)
                        ' sw(0) requires GetLicenseHolderData to return at least one row.
                        txtGovernor.Text = sw(0)("RegionalBureauNM")  '知事名.
                        lblGov.Text = "長殿"  '知事名.
                    End Using
                Else
                    txtGovernor.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("LicenseHoldersNM"))
                    lblGov.Text = "知事殿"  '知事名.
                End If


                ' The placeholder ID of 0 is replaced with a value from GetPromiseID when the
                ' record is saved.
                txtTitle.Text = ""
                txtAddDate.Text = Date.Today.ToLongDateString()
                txtDate.Text = ""  '日付
                txtNM.Text = ""  '氏名
                txtID.Text = CStr(0)    'ID

            Else
                '何もしない
            End If

        Catch ex As EditOtherDocCommitException
            ' Rethrown unchanged because it was already reported, so Load does not report it
            ' again.
            Throw
        Catch ex As Exception
            ' Anything else, such as a missing column or a failed cast, is reported here once and
            ' then wrapped.
            Call gErrMsg("frmEditOtherDocCommit - Set_Data", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocCommitException
        End Try
    End Sub

#End Region

#Region " テキストボックスメソッド "

    ''' <summary>
    ''' キー押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' テキストボックス上でキー押下時の処理
    ''' </remarks>
    Private Sub frmEditOtherDocCommit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' ｴﾗｰﾄﾗｯﾌﾟ
        Try
            'スペースキー押下
            If e.KeyCode = Keys.Space And txtDate.Focused Then
                ' KeyPreview, set in Load, lets this form-level handler see Space before the
                ' focused box does. SuppressKeyPress keeps the space character out of txtDate,
                ' while txtAddDate only gets Handled set.
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            ElseIf e.KeyCode = Keys.Space And txtAddDate.Focused Then
                e.Handled = True
                Call mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If

            'Enterキー押下
            If e.KeyCode = Keys.Return Then
                ' Enter is turned into a Tab keystroke, which moves focus to the next control.
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            ' Key-handling errors are reported with errResumeNext and the form stays open.
            Call gErrMsg("frmEditOtherDocCommit - frmEditOtherDocCommit_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking either date box opens the same date builder as pressing Space, with the same
    ''' arguments.
    ''' </summary>
    Private Sub txtDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Click
        Call mclsCP.Set_DateBuilder(txtDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub
    Private Sub txtAddDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddDate.Click
        Call mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub
#End Region

#Region " コマンドボタンメソッド "

    ''' <summary>
    ''' 閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>フォームを閉じて前の画面へ戻る</remarks>
    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        ' A non-empty SubSerial value under gRegKeyBase\Serial\ closes the form without saving. A
        ' missing value defaults to String.Empty and leads to the save path.
        Try
            '30日体験以降はボタンが押下されたら終了する
            If Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then
                Call Me.Close()
            Else
                '更新処理
                Call updateExec()
                ' The form is closed only after updateExec returns normally. An
                ' EditOtherDocCommitException skips this line, leaving the form open with the
                ' user's input, because that error was already reported.
                Call Me.Close()
            End If

        Catch ex As EditOtherDocCommitException
        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocCommit - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' 閉じる
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>フォームを閉じて前の画面へ戻る</remarks>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form closes only when the user confirms the gstrCancelClose question; nothing is
        ' saved.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' 更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateExec()
        Try
            Dim clsDb As clsDatabase
            Dim updStr As String        'SQL文字列


            '更新処理
            Try
                Dim addPromiseID As Integer

                ' Uses its own clsDatabase instance, separate from the mclsDB field used by
                ' GetPromiseID.
                clsDb = New clsDatabase

                addPromiseID = 0

                '-------------------------------------------------------
                '値の設定
                '-------------------------------------------------------

                '●SQL設定
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    'SQL文字列の設定
                    updStr = "update TB_Promise set " & _
                                        "Title=@Title," & _
                                        "Name=@Name," & _
                                        "Licensee=@Licensee," & _
                                        "Date=@Date," & _
                                        "LicenseStation=@LicenseStation," & _
                                        "AddDate=@AddDate," & _
                                        "BelongCompanyCD=@BelongCompanyCD" & _
                                        " where ID=@ID"

                    ' The text of txtID is converted to Integer implicitly; in edit mode it holds
                    ' the loaded record's ID.
                    addPromiseID = txtID.Text

                Else
                    ' The insert supplies the ID explicitly because this code computes it rather
                    ' than the database.
                    updStr = "insert into TB_Promise(ID,Title,Name,Licensee,Date,LicenseStation,AddDate,BelongCompanyCD)" & _
                             " values(@ID,@Title,@Name,@Licensee,@Date,@LicenseStation,@AddDate,@BelongCompanyCD)"

                    ' GetPromiseID returns Int64, which CInt narrows to Integer. The new ID is
                    ' also written back to txtID.
                    addPromiseID = CInt(GetPromiseID)
                    txtID.Text = addPromiseID
                End If

                '各パラメータ設定
                Dim Parameter As New List(Of SqlParameter)
                ' Each parameter is added to the list, and the returned parameter is used to set
                ' its value. The names must match the placeholders in updStr.
                Parameter.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = addPromiseID
                Parameter.AddSqlParameter(New SqlParameter("@Title  ", SqlDbType.NVarChar)).Value = txtTitle.Text
                Parameter.AddSqlParameter(New SqlParameter("@Name", SqlDbType.NVarChar)).Value = txtNM.Text
                Parameter.AddSqlParameter(New SqlParameter("@Licensee", SqlDbType.NVarChar)).Value = txtGovernor.Text
                ' An unparseable or empty txtDate is stored as NULL.
                Parameter.AddSqlParameter(New SqlParameter("@Date", SqlDbType.DateTime)).Value = IIf(IsDate(txtDate.Text), txtDate.Text, DBNull.Value)
                ' LicenseStation is always written as NULL.
                Parameter.AddSqlParameter(New SqlParameter("@LicenseStation", SqlDbType.NVarChar)).Value = DBNull.Value  '[削除]	2013/02/28
                ' AddDate falls back to the current date and time when the text is not a date, so
                ' it is never NULL after a save.
                Parameter.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, Date.Now)
                Parameter.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

                ' Runs the UPDATE or INSERT; the scalar result is not used.
                clsDb.ExecuteScalar(updStr, Parameter)

                '終了
                Call Me.Close()

            Catch ex1 As EditOtherDocCommitException
                Throw
            Catch ex1 As DBConcurrencyException
                ' For concurrency conflicts, gstrDBConcurrencyException is placed in front of the
                ' stack trace in the report.
                Call gErrMsg("frmEditOtherDocCommit - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex1.StackTrace, enmErrMsg.errStop, "")
                Throw New EditOtherDocCommitException
            Catch ex As Exception
                Call gErrMsg("frmEditOtherDocCommit - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditOtherDocCommitException
            End Try
        Catch ex As EditOtherDocCommitException
            ' Errors that were already reported are passed on to cmdSaveClose_Click, which then
            ' keeps the form open.
            Throw
        Catch ex As Exception
            ' Errors reaching this outer handler are reported with errResumeNext and not rethrown,
            ' so the caller goes on to close the form.
            Call gErrMsg("frmEditOtherDocCommit - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Computes the next ID as MAX(ID)+1, with ISNULL giving 1 for an empty table. For example,
    ''' existing IDs 1, 2 and 5 give 6.
    ''' </summary>
    Private Function GetPromiseID() As Int64
        Dim olecmd As New OleDb.OleDbCommand
        Dim olecn As New OleDb.OleDbConnection
        Dim rtnValue As Int64

        Try
            olecn.ConnectionString = gstrCon
            olecmd.Connection = olecn

            olecmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Promise"

            ' mclsDB opens the connection. The Finally block closes it and disposes both objects
            ' whether or not the query succeeds.
            Call mclsDB.dbConnect(olecn)

            ' ExecuteScalar returns Object, which is converted implicitly to Int64.
            rtnValue = olecmd.ExecuteScalar

        Catch ex As Exception
            Call gErrMsg("frmEditOtherDocCommit - GetPromiseID", ex.StackTrace, enmErrMsg.errStop, "")
            ' Setting the value to 0 has no effect on callers, because the throw that follows
            ' means this path never returns it.
            rtnValue = 0
            Throw New EditOtherDocCommitException
        Finally
            Call mclsDB.dbClose(olecn)
            olecn.Dispose()
            olecmd.Dispose()
        End Try

        Return rtnValue

    End Function

#End Region


End Class
