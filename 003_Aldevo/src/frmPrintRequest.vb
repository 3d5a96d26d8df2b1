' Edits one support inquiry record in TB_BUG_REPORT, which holds a date, symptom text, four
' category checkboxes and printed/sent flags, and then prints it or sends it as mail text in an
' HTTP form post. The caller sets BugIDInfo and btnEvent before the form loads. In Edit mode, Load
' fills mds, binds the controls through TPrintRequestBindingSource, then reloads the table into
' the updatable dt and moves the binding to the requested ID. SaveData is the write path for form
' content and flags: Edit updates through the adapter, Add numbers a new ID as MAX+1 and inserts,
' and flag modes 1 and 2 mark the record printed or sent. Print, mail and close all save first and
' stop while mblnSaveFailed is True.
Imports System.Data.SqlClient
Imports System.IO
Imports Aldevo.Extensions

Public Class frmPrintRequest

    ''' <summary>
    ''' Thrown after a step has already shown its error through gErrMsg, so outer handlers can abort
    ''' without reporting it again; Load catches it and closes the form.
    ''' </summary>
    Private Class PrintRequestException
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

#Region "クラス変数領域"
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    ''' <summary>
    ''' Replaced in Set_DataSetTableData by an adapter with a command builder over the whole table;
    ''' SaveData's Edit path calls Update on it, so an Edit-mode load must have run first.
    ''' </summary>
    Private da As New OleDb.OleDbDataAdapter
    ''' <summary>
    ''' Updatable copy of TB_BUG_REPORT that the controls end up bound to in Edit mode; edits land
    ''' in its rows and go back through da.Update.
    ''' </summary>
    Private dt As New DataTable

    ''' <summary>
    ''' Report rows loaded by Set_AllData; the binding source points at its first table until
    ''' Set_DataSetTableData clears, refills and then leaves it for dt.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Per-click reload of the current record for print and mail; it is cleared before each Fill so
    ''' that Rows(0) is this record and not a row appended by an earlier click.
    ''' </summary>
    Private flgds As New DataSet
    ''' <summary>
    ''' User profile rows used to build the mail body.
    ''' </summary>
    Private uds As New DataSet
    ''' <summary>
    ''' Initial select for Set_AllData; Set_DataSetTableData overwrites it with a select of the
    ''' whole table.
    ''' </summary>
    Private mstrPrintRequestSQL As String = "SELECT TB_BUG_REPORT.* From TB_BUG_REPORT WHERE TB_BUG_REPORT.BUG_ID > 0"
    Private mblnLoad As Boolean = True
    Dim objCon As New OleDb.OleDbConnection
    Dim bd As OleDb.OleDbCommandBuilder
    Private mdrv As DataRowView
    '<<< SaveDataが完了しなかった場合True >>>
    Private mblnSaveFailed As Boolean = False

    '<<< ﾊﾟﾗﾒｰﾀｰ受け渡し用 >>>
    Private mlngBugID As Long

    '<<< Event判別、格納用 >>>
    Private mintEventValue As clsCommon.enmBtnEvent

    '<<< Form判別、格納用 >>>
    Private mintForm As clsCommon.enmForm = clsCommon.enmForm._None
#End Region

#Region "外部設定用プロパティー"
    ''' <summary>
    ''' ID of the record to open in Edit mode; after an Add save it holds the newly numbered ID.
    ''' </summary>
    Public Property BugIDInfo As Long
        Set(ByVal value As Long)
            mlngBugID = value
        End Set
        Get
            Return mlngBugID
        End Get
    End Property

    ''' <summary>
    ''' Must be set before Load: _Edit binds and loads the record, every other value gets the blank
    ''' defaults, and SaveData writes rows only for _Edit or _Add.
    ''' </summary>
    Public WriteOnly Property btnEvent As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property FormInfo As clsCommon.enmForm
        Set(ByVal value As clsCommon.enmForm)
            mintForm = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Order matters: mds must be filled before Set_Bindings reads mds.Tables(0), and the bindings
    ''' must exist before Set_DataSetTableData changes the binding source's data so the controls
    ''' follow it onto dt. Any failure in these steps closes the form.
    ''' </summary>
    Private Sub frmPrintRequest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'Formを中央に
            Using clsAapp As New clsApplication
            End Using

            ''TBの内容を表示
            Call Set_AllData()

            '常に表示データの場合
            '登録?変更?
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                '<<< EDIT >>>
                Call Set_Bindings()
            Else
                '<<< ADD >>>
                txtContent.Text = ""
                ' A new inquiry starts with empty content and today's date as a Japanese date
                ' string from the common helper.
                txtDate.Text = mclsCP.DatetoJpDateStr(Now.Date)
            End If
            '詳細表示用Dataset
            Call Set_DataSetTableData()

            ' The printed and sent flags are shown for reference only; they change only through
            ' SaveData(1) and SaveData(2).
            chkFlgPrint.Enabled = False
            chkFlgSend.Enabled = False

        Catch ex As Exception
            gErrMsg("frmPrintRequest - frmPrintRequest_Load",
                     ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills mds with every report row whose BUG_ID is above zero. The adapter opens and closes the
    ''' local connection itself during Fill, and Finally disposes both.
    ''' </summary>
    Private Sub Set_AllData()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            '接続文字列を設定
            cn.ConnectionString = gstrCon
            'SQL文(SELECT)を設定
            da.SelectCommand = New OleDb.OleDbCommand(mstrPrintRequestSQL, cn)
            'パラメーターのセット
            Dim param As OleDb.OleDbParameter = New OleDb.OleDbParameter("@BUG_ID", mlngBugID)
            da.SelectCommand.Parameters.Add(param)

            'データセットに追加
            da.Fill(mds)
        Catch ex As Exception
            gErrMsg("frmPrintRequest - Set_AllData",
                     ex.StackTrace, enmErrMsg.errStop, "")
            ' The error has already been shown, so only the marker exception goes up to Load.
            Throw New PrintRequestException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds each control to TPrintRequestBindingSource rather than to a table, so later changes of
    ''' the source's DataSource and Position carry over to the controls without rebinding.
    ''' </summary>
    Private Sub Set_Bindings()
        Try
            'データをバインド
            TPrintRequestBindingSource.DataSource = mds.Tables(0)

            '<<< 特定のコントロールと項目をバインド >>>
            'textbox
            txtBugID.DataBindings.Add(
                        New Binding(
                            "Text",
                            TPrintRequestBindingSource,
                            "BUG_ID",
                            True,
                            DataSourceUpdateMode.OnValidation,
                            String.Empty))

            ' Formatting is enabled, so the date column is shown as era, year, month and day using
            ' the custom format string, and edits are pushed back when the box validates.
            txtDate.DataBindings.Add(
                        New Binding(
                            "Text",
                            TPrintRequestBindingSource,
                            "Date",
                            True,
                            DataSourceUpdateMode.OnValidation,
                            String.Empty,
                            "ggyy""年""MM""月""dd""日"""))

            txtContent.DataBindings.Add(
                        New Binding(
                            "Text",
                            TPrintRequestBindingSource,
                            "Symptom",
                            True))

            'CheckBox
            chkOpe.DataBindings.Add(
                        New Binding(
                            "Checked",
                            TPrintRequestBindingSource,
                            "Operation",
                            True))

            chkDisp.DataBindings.Add(
                        New Binding(
                            "Checked",
                            TPrintRequestBindingSource,
                            "Display",
                            True))

            chkPrint.DataBindings.Add(
                        New Binding(
                            "Checked",
                            TPrintRequestBindingSource,
                            "Printer",
                            True))

            chkOther.DataBindings.Add(
                        New Binding(
                            "Checked",
                            TPrintRequestBindingSource,
                            "Other",
                            True))

            ' The flags are bound so their stored state is visible, even though the boxes are
            ' disabled in Load.
            chkFlgPrint.DataBindings.Add(
                        New Binding(
                            "Checked",
                            TPrintRequestBindingSource,
                            "flgPrint",
                            True))

            chkFlgSend.DataBindings.Add(
                        New Binding(
                            "Checked",
                            TPrintRequestBindingSource,
                            "flgSend",
                            True))

        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_Bindings",
                    ex.StackTrace, enmErrMsg.errStop, "")
            Throw New PrintRequestException
        End Try
    End Sub

    ''' <summary>
    ''' Only Edit mode does work here: it positions the binding on mlngBugID and keeps the current
    ''' row in mdrv; Add leaves everything as Load set it.
    ''' </summary>
    Private Sub Set_DataSetTableData()
        Try
            '<<< 
            '<<< EDIT
            '<<< 
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Try
                    'コネクションオブジェクトの生成
                    Dim cn As New OleDb.OleDbConnection
                    'データアダプタオブジェクトの生成
                    Dim daSelect As New OleDb.OleDbDataAdapter
                    Dim strSQL As String

                    '前の問い合わせのデータが残っている場合があります。
                    'これを解消する。DataSetをClear()
                    mds.Clear()

                    Try
                        '接続文字列を設定
                        cn.ConnectionString = gstrCon
                        'SQL文(SELECT)を設定
                        mstrPrintRequestSQL = "SELECT * FROM TB_BUG_REPORT"
                        daSelect.SelectCommand = New OleDb.OleDbCommand(mstrPrintRequestSQL, cn)

                        'データセットに追加
                        daSelect.Fill(mds)

                        'データをバインド
                        TPrintRequestBindingSource.DataSource = mds.Tables(0)

                        '<<< データをバインドした後に行う必要なくなったが一応残しておく >>>
                        BindingNavigator1.BindingSource = TPrintRequestBindingSource
                        ' Find gives the index of the first row whose BUG_ID equals mlngBugID, or
                        ' -1 when none does; for rows with IDs 3, 5 and 8 and mlngBugID 5 it gives
                        ' 1.
                        TPrintRequestBindingSource.Position = TPrintRequestBindingSource.Find("BUG_ID", mlngBugID)

                    Catch ex As Exception
                        gErrMsg("frmCompanyInfoList - Set_AllData",
                        ex.StackTrace, enmErrMsg.errStop, "")
                        Throw New PrintRequestException
                    Finally
                        cn.Dispose()
                        daSelect.Dispose()
                    End Try
                    '接続文字列を設定
                    cn.ConnectionString = gstrCon
                    ' Loads the same table a second time into dt, this time through the
                    ' class-level adapter with a command builder, so that edits made in the bound
                    ' controls can be written back by da.Update in SaveData.
                    strSQL = "SELECT * FROM TB_BUG_REPORT"
                    'データアダプタオブジェクトの生成
                    da = New OleDb.OleDbDataAdapter(strSQL, gstrCon)
                    '<<< UpdateするためにはCommandBuilderが必要　OleDbでも可能
                    '<<< 単一テーブルの場合、複数はマニュアル
                    bd = New OleDb.OleDbCommandBuilder(da)
                    'フィルする
                    da.Fill(dt)

                    'データをバインド
                    TPrintRequestBindingSource.DataSource = dt
                    '<<< データをバインドした後に行う必要なくなったが一応残しておく >>>
                    BindingNavigator1.BindingSource = TPrintRequestBindingSource

                    '<<< Find後、カレントを変更した場合FindすれFindするほど位置が変わる！
                    '<<< コントロールとかのデータにバインドした場合にこの状況になるようだsql
                    '<<< 変更した位置を比較するための"BUG_ID"の変更だけを行う

                    TPrintRequestBindingSource.Position = TPrintRequestBindingSource.Find("BUG_ID", mlngBugID)

                Catch ex As Exception
                    gErrMsg("frmPrintRequest - Set_DataSetTableData",
                        ex.StackTrace, enmErrMsg.errStop, "")
                    Throw New PrintRequestException
                End Try
                '
                'Findは前回と違う位置を返す　つまり正常にFineできない場合の対応
                '一度でも変更、追加があった場合に起きるようだ!!!
                'そのため、再起動とか必要になる
                'まず、この程度で対応可能かためそう
                '
                If TPrintRequestBindingSource.Find("BUG_ID", mlngBugID) = -1 Then
                    Call gMsgbox(enmMsgbox.msgStop, gstrDataNothing, "")
                    Throw New PrintRequestException
                End If
                ' Keeps the row view that the controls are now editing.
                mdrv = CType(TPrintRequestBindingSource.Current, DataRowView)

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                '<<< 
                '<<< ADD
                '<<<
            End If

        Catch ex As PrintRequestException
            ' Already reported inside; it is rethrown without gErrMsg so the message appears only
            ' once.
            Throw New PrintRequestException
        Catch ex As Exception
            gErrMsg("frmPrintRequest - Set_DataSetTableData",
                        ex.StackTrace, enmErrMsg.errStop, "")
            Throw New PrintRequestException
        End Try
    End Sub

    ''' <summary>
    ''' Saves, warns before a reprint, marks the record printed, then hands a one-row description of
    ''' the document to the common print routine.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Dim strSQL As String

        Try
            Dim cn As New OleDb.OleDbConnection
            Dim da As New OleDb.OleDbDataAdapter

            '保存する
            SaveData()
            ' Stops when the save did not finish, so printing never uses unsaved content.
            If mblnSaveFailed Then Exit Sub

            'フラグを取得
            flgds.Clear()

            cn.ConnectionString = gstrCon
            ' Reads the flag back by the ID shown in txtBugID, which an Add save has just set to
            ' the new ID.
            strSQL = "SELECT flgPrint,BUG_ID FROM TB_BUG_REPORT WHERE BUG_ID=?"
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            da.SelectCommand.Parameters.AddWithValue("@BUG_ID", txtBugID.Text)
            da.Fill(flgds)

            ' NULL means never printed and goes straight to printing; True asks first, and
            ' answering no ends the click without setting the flag again or printing.
            If IsDBNull(flgds.Tables(0).Rows(0)("flgPrint")) Then
                '初印刷の場合
            Else
                If flgds.Tables(0).Rows(0)("flgPrint") Then
                    If gMsgbox(enmMsgbox.msgQuestion, "すでに印刷済みですが、もう一度印刷しますか？", "") Then
                    Else
                        Exit Sub
                    End If
                End If
            End If

            '印刷済みフラグを立てる
            SaveData(1)

            '一覧表印刷
            Dim ds As DataSet = New DataSet
            ds = Nothing
            ds = New DataSet
            ' One-row table giving the form code, document name and record ID; ExecPrint receives
            ' only that row and the ID.
            Dim dt As DataTable = ds.Tables.Add("Print")
            dt.Columns.Add("Form", System.Type.GetType("System.String"))
            dt.Columns.Add("DocName", System.Type.GetType("System.String"))
            dt.Columns.Add("BUG_ID", System.Type.GetType("System.Int32"))
            Dim dr As DataRow = dt.NewRow
            dr("Form") = "Z01"
            dr("DocName") = "お問合せ"
            dr("BUG_ID") = mlngBugID
            dt.Rows.Add(dr)
            mclsCP.ExecPrint(dr, mlngBugID, "", False, Nothing, 0)
        Catch ex As Exception
            gErrMsg("frmPrintRequest - cmdPrint_Click",
                   ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' If the save fails, the form stays open so the entered content is not lost.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Call SaveData()     '保存してから閉じる
        If mblnSaveFailed Then Exit Sub
        Me.Close()
    End Sub

    ''' <summary>
    ''' intFlg 0 saves the form contents: update in Edit, insert in Add. 1 sets flgPrint and 2 sets
    ''' flgSend, both keyed on txtBugID.Text. Errors are reported and swallowed; mblnSaveFailed is
    ''' left True when the save did not complete.
    ''' </summary>
    Private Sub SaveData(Optional intFlg As Integer = 0)
        Try
            ' Set to True first so every early exit and every caught exception counts as a
            ' failure; it becomes False only at the last step.
            mblnSaveFailed = True
            Dim clsDB As New clsDatabase
            Dim strSQL As String

            If intFlg = 0 Then
                ' Commits pending edits from the bound controls into the current row before
                ' Update, so a value still being edited is included.
                TPrintRequestBindingSource.EndEdit()

                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    ' The command builder derives the UPDATE from the full-table select; Update
                    ' writes only rows whose state changed.
                    da.Update(dt)
                ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                    ' A result of 0 means numbering failed; the exit below leaves mblnSaveFailed
                    ' True.
                    Dim lngID As Long = Me.GetBugID
                    '発番取得できなかったらそのまま戻る
                    If lngID = 0 Then Exit Sub

                    mlngBugID = lngID

                    ' The new ID is shown so that later flag updates and re-reads keyed on
                    ' txtBugID.Text target the inserted row.
                    txtBugID.Text = lngID
                    '追加SQL
                    '引数の生成
                    strSQL = "insert into TB_BUG_REPORT(BUG_ID,Date,Type,Operation,Display,Printer,Symptom,flgSend,flgPrint,Other) 
                                           values(@BUG_ID,@Date,@Type,@Operation,@Display,@Printer,@Symptom,@flgSend,@flgPrint,@Other)"

                    Dim sqlParams As New List(Of SqlParameter)
                    sqlParams.AddSqlParameter(New SqlParameter("@Bug_ID", SqlDbType.Int)).Value = mlngBugID
                    ' Text that IsDate cannot parse, an empty box included, is stored as NULL.
                    sqlParams.AddSqlParameter(New SqlParameter("@Date", SqlDbType.Date)).Value = IIf(IsDate(txtDate.Text) = True, txtDate.Text, DBNull.Value)
                    ' Type is always stored as 1, and both flags start as False for a new row.
                    sqlParams.AddSqlParameter(New SqlParameter("@Type", SqlDbType.Bit)).Value = 1
                    sqlParams.AddSqlParameter(New SqlParameter("@Operation", SqlDbType.Bit)).Value = chkOpe.Checked
                    sqlParams.AddSqlParameter(New SqlParameter("@Display", SqlDbType.Bit)).Value = chkDisp.Checked
                    sqlParams.AddSqlParameter(New SqlParameter("@Printer", SqlDbType.Bit)).Value = chkPrint.Checked
                    sqlParams.AddSqlParameter(New SqlParameter("@Other", SqlDbType.Bit)).Value = chkOther.Checked
                    sqlParams.AddSqlParameter(New SqlParameter("@Symptom", SqlDbType.NVarChar)).Value = txtContent.Text
                    sqlParams.AddSqlParameter(New SqlParameter("@flgSend", SqlDbType.Bit)).Value = False
                    sqlParams.AddSqlParameter(New SqlParameter("@flgPrint", SqlDbType.Bit)).Value = False

                    '追加
                    clsDB.ExecuteScalar(strSQL, sqlParams)
                End If
                ' The Edit and Add paths close the form after writing; the flag modes leave it
                ' open.
                Me.Close()
            ElseIf intFlg = 1 Then
                '印刷用のフラグを立てる
                strSQL = "UPDATE TB_BUG_REPORT SET flgPrint=@flgPrint WHERE Bug_ID=@Bug_ID"
                Dim sqlParams As New List(Of SqlParameter)
                ' Sets only the printed flag, for the row whose ID is shown in txtBugID.
                sqlParams.AddSqlParameter(New SqlParameter("@flgPrint", SqlDbType.Int)).Value = True
                sqlParams.AddSqlParameter(New SqlParameter("@Bug_ID", SqlDbType.Int)).Value = txtBugID.Text
                clsDB.ExecuteScalar(strSQL, sqlParams)
            ElseIf intFlg = 2 Then
                '送信済みのフラグを立てる
                strSQL = "UPDATE TB_BUG_REPORT SET flgSend=@flgSend WHERE Bug_ID=@Bug_ID"
                Dim sqlParams As New List(Of SqlParameter)
                ' Sets only the sent flag, for the row whose ID is shown in txtBugID.
                sqlParams.AddSqlParameter(New SqlParameter("@flgSend", SqlDbType.Int)).Value = True
                sqlParams.AddSqlParameter(New SqlParameter("@Bug_ID", SqlDbType.Int)).Value = txtBugID.Text
                clsDB.ExecuteScalar(strSQL, sqlParams)
            End If
            mblnSaveFailed = False
        Catch ex As Exception
            gErrMsg("frmPrintRequest - SaveData",
                       ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' ID発番
    ''' </summary>
    ''' <returns>発番ID（Long型）</returns>
    ''' <remarks></remarks>
    Private Function GetBugID() As Long
        ' Numbers the next ID as one above the current maximum: an empty table gives 1, and a
        ' maximum of 41 gives 42. After reporting any error it returns 0, which SaveData treats as
        ' a failed save.
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Try
            cn.ConnectionString = gstrCon    '接続文字列を設定
            cmd.Connection = cn                     'Commandオブジェクトにコネクションを設定
            cmd.CommandText = "SELECT ISNULL(MAX(BUG_ID),0)+1 FROM TB_BUG_REPORT"

            mclsDB.dbConnect(cn)                      'データベースに接続
            Dim IDNO = cmd.ExecuteScalar()          '値を返す

            Return CLng(IDNO)
        Catch ex As Exception
            gErrMsg("frmPrintRequest - GetBugID",
                    ex.StackTrace, enmErrMsg.errStop, "")
            Return 0
        Finally
            ' Runs on both success and failure, so the connection opened through mclsDB is always
            ' closed before disposal.
            mclsDB.dbClose(cn)                      'データベースの接続を閉じる
            cn.Dispose()
            cmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' A click on the date box opens the common date builder for that textbox, which writes the
    ''' chosen date back as a Japanese date string.
    ''' </summary>
    Private Sub DateBuilder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.Click
        Try
            mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum._jyun,
                                   clsCommon.enmObjectType._TextBoxObj, False, clsCommon.enmCalendarType._JpDateStr)
        Catch ex As Exception
            gErrMsg("frmAddStaff - DateBuilder_Click",
                    ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves, reloads the stored row, asks before a resend, marks the record sent, builds a text
    ''' body from the record and the user profile, appends it to a local file and posts it as a
    ''' form.
    ''' </summary>
    Private Sub cmdMail_Click(sender As Object, e As EventArgs) Handles cmdMail.Click
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strSQL As String
        If gMsgbox(enmMsgbox.msgQuestion, "(株)jalmeto　サポートセンター宛に入力した内容でメール送信しますか？", "") Then
            ' Prepared up front because the Finally below shows it whether or not the send
            ' succeeded.
            Dim Msg As String = "(株)jalmeto　サポートセンター宛にメールを送信しました。" & vbNewLine & "１営業日以上経過しても回答がない場合は、メール送信に失敗している可能性がございます。" & vbNewLine & "お手数ですが、再度お問い合わせをお願いします。" & vbNewLine & "（保守契約に加入していないお客様については電話でのお問い合わせは承っておりませんので、ご了承ください。）"
            Dim SQL As String

            SaveData()
            If mblnSaveFailed Then Exit Sub

            'フラグ情報を取得
            flgds.Clear()
            cn.ConnectionString = gstrCon
            ' Loads the whole saved row, so the body uses stored values rather than the current
            ' control contents.
            strSQL = "SELECT * FROM TB_BUG_REPORT WHERE BUG_ID=?"
            da.SelectCommand = New OleDb.OleDbCommand(strSQL, cn)
            da.SelectCommand.Parameters.AddWithValue("@BUG_ID", txtBugID.Text)
            da.Fill(flgds)
            If flgds.Tables(0).Rows.Count = 0 Then
                Call gMsgbox(enmMsgbox.msgStop, gstrDataNothing, "")
                Exit Sub
            End If

            ' NULL counts as not sent; AndAlso keeps the Boolean test away from DBNull.
            If Not IsDBNull(flgds.Tables(0).Rows(0)("flgSend")) AndAlso flgds.Tables(0).Rows(0)("flgSend") Then
                If gMsgbox(enmMsgbox.msgQuestion, "すでに送信済みですが、もう一度送信しますか？", "") Then
                Else
                    Exit Sub
                End If
            End If

            '送信済フラグを立てる
            SaveData(2)

            'ユーザー情報からメール情報を記述
            Try
                ' The sent flag has already been written by SaveData(2) above, before anything in
                ' this block runs.
                Dim oDa As New OleDb.OleDbDataAdapter
                cn.ConnectionString = gstrCon
                SQL = "SELECT * FROM TB_UserInfo"
                oDa.SelectCommand = New OleDb.OleDbCommand(SQL, cn)
                ' uds is not cleared, so each send appends the user rows again, and Rows(0) stays
                ' the first row loaded.
                oDa.Fill(uds)

                Dim userNM As String
                Dim DaihyouNM As String
                Dim DaihyouKana As String
                Dim ZipCD As String
                Dim Address1 As String
                Dim Address2 As String
                Dim wTel As String
                Dim Fax As String
                Dim Mail As String

                ' Each field is converted from the first user row to String; a NULL in any of
                ' these columns throws here and ends the send in the Catch.
                userNM = uds.Tables(0).Rows(0)("UserNM")
                DaihyouNM = uds.Tables(0).Rows(0)("DaihyouNM")
                DaihyouKana = uds.Tables(0).Rows(0)("DaihyouKana")
                ZipCD = uds.Tables(0).Rows(0)("ZipCD")
                Address1 = uds.Tables(0).Rows(0)("Address1")
                Address2 = uds.Tables(0).Rows(0)("Address2")
                wTel = uds.Tables(0).Rows(0)("Tel")
                Fax = uds.Tables(0).Rows(0)("Fax")
                Mail = uds.Tables(0).Rows(0)("Mail")

                'チェックボックスの値取得
                Dim strOperation As String
                Dim strDisplay As String
                Dim strPrinter As String
                Dim strOther As String
                Dim mContent As String

                strOperation = ""
                strDisplay = ""
                strPrinter = ""
                strOther = ""
                mContent = flgds.Tables(0).Rows(0)("Symptom")

                ' Each checked category adds its label, so Operation and Other together give
                ' "・操作上の問題 ・その他 " after 【種類】.
                If flgds.Tables(0).Rows(0)("Operation") Then
                    strOperation = "・操作上の問題 "
                End If
                If flgds.Tables(0).Rows(0)("Display") Then
                    strDisplay = "・表示上の問題 "
                End If
                If flgds.Tables(0).Rows(0)("Printer") Then
                    strPrinter = "・印刷上の問題 "
                End If
                If flgds.Tables(0).Rows(0)("Other") Then
                    strOther = "・その他 "
                End If

                Dim systemInfo = Environment.OSVersion

                'マウスポインタを砂時計にする
                Cursor.Current = Cursors.WaitCursor
                ' Lets the wait cursor appear before the blocking file write and HTTP request.
                Application.DoEvents()

                Dim Msg2
                ' The body has an inquiry section with categories and symptom, then a user section
                ' with office, contact, address, phone, fax and mail.
                Msg2 = "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━" & vbNewLine
                Msg2 = Msg2 & "■宅建業.NET お問合せ  " & vbNewLine
                Msg2 = Msg2 & "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━" & vbNewLine
                Msg2 = Msg2 & "" & vbNewLine
                Msg2 = Msg2 & "【種類】" & strOperation & strDisplay & strPrinter & strOther & vbNewLine
                Msg2 = Msg2 & "【症状】" & mContent & vbNewLine
                Msg2 = Msg2 & "" & vbNewLine
                Msg2 = Msg2 & "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━" & vbNewLine
                Msg2 = Msg2 & "■宅建業.NET ユーザー情報  " & vbNewLine
                Msg2 = Msg2 & "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━" & vbNewLine
                Msg2 = Msg2 & "" & vbNewLine
                Msg2 = Msg2 & "【事務所】" & DaihyouNM & vbNewLine
                Msg2 = Msg2 & "【担当者】" & userNM & vbNewLine
                Msg2 = Msg2 & "【担当者かな】" & DaihyouKana & vbNewLine
                Msg2 = Msg2 & "【郵便番号】〒" & ZipCD & vbNewLine
                Msg2 = Msg2 & "【住　所】" & Address1 & Address2 & vbNewLine
                Msg2 = Msg2 & "【電　話】" & wTel & vbNewLine
                Msg2 = Msg2 & "【ＦＡＸ】" & Fax & vbNewLine
                Msg2 = Msg2 & "【E-MAIL】" & Mail & vbNewLine

                Dim sw As StreamWriter
                ' Appends the body to a file beside the executable in the system default encoding,
                ' creating the file if it does not exist.
                sw = New StreamWriter(Application.StartupPath & "\MacAddress.txt", True, System.Text.Encoding.Default)
                sw.WriteLine(Msg2)
                'ライターを閉じる
                sw.Close()

                ' データ送信
                Dim enc As System.Text.Encoding
                enc = System.Text.Encoding.UTF8
                Dim requestUriString As String = "http://www.support-desk.example/aldevo/sendmailaldevos.php"
                Dim postData As String = ""

                'サーバーに送信するデータのペアを作成する
                Dim ht As New Hashtable
                'タイトル設定
                ht("title") = System.Uri.EscapeDataString("【宅建業.NET】お問合せ")
                'メッセージ
                ht("text") = System.Uri.EscapeDataString(Msg2)
                ' Title, text and sender address are percent-escaped as UTF-8, so the body is
                ' pure ASCII.
                ht("from") = System.Uri.EscapeDataString(Mail)

                ' Hashtable key order is not defined, so the field order can vary; every pair ends
                ' with "&", giving for example "title=...&text=...&from=...&".
                For Each pair As String In ht.Keys

                    postData += String.Format("{0}={1}&", pair, ht(pair))
                Next

                'データをバイト型配列に変換
                Dim byteData As Byte() = System.Text.Encoding.ASCII.GetBytes(postData)

                'WebRequestの作成
                Dim req As Net.HttpWebRequest = CType(Net.WebRequest.Create(requestUriString), Net.HttpWebRequest)

                'POST送信設定
                req.Method = "POST"
                ' The content type tells the server to decode the pairs as a URL-encoded form.
                req.ContentType = "application/x-www-form-urlencoded"
                ' ContentLength must equal the number of bytes written to the request stream.
                req.ContentLength = byteData.Length

                'データをPOST送信するためのStreamを取得
                Dim reqStream As System.IO.Stream = req.GetRequestStream()
                'データを送信する
                reqStream.Write(byteData, 0, byteData.Length)
                reqStream.Close()

                'サーバーからの応答を受信するためのWebResponseを取得
                Dim ressponse As Net.WebResponse = req.GetResponse()
                'WebResponseからデータを取得するためのStreamを取得
                Dim respStr As IO.Stream = ressponse.GetResponseStream()
                'StreamReaderの作成
                Dim sr As New IO.StreamReader(respStr, enc)
                '受信
                Dim resultStr As String = sr.ReadToEnd()
                '閉じる
                sr.Close()
                ' The response text is read and not used; only an exception is treated as failure.
                respStr.Close()
                'マウスポインタを戻す
                Cursor.Current = Cursors.Default

            Catch ex As Exception
                ' The cursor reset above is skipped on this path.
                gErrMsg("frmSupportUserEntry - cmdSend_Click",
                    ex.StackTrace, enmErrMsg.errStop, "")

            Finally
                ' The completion notice is shown after both success and error.
                MsgBox(Msg, vbQuestion, "確認")
            End Try
        Else
        End If
    End Sub
End Class
