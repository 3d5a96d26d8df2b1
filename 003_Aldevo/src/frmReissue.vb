' Adds or edits one TB_Reissue record, which holds a title, a date, a reason code chosen with four
' radio buttons and a reason text. The caller sets btnEvent, and for editing also SelectID, before
' the form loads. Load then runs Set_SubData, Set_ComboBox_Office and Set_Bindings in that order,
' because Set_Bindings reads dsBGB and Set_AllData fills it only in Edit mode. Each error is
' reported where it occurs and then passed upward as ReissueException, so Load closes the form and
' saving stops without showing a second message. Saving builds SqlClient parameters from the
' controls and sends one update or insert through clsDatabase.
Imports GrapeCity.Win.MultiRow
Imports Aldevo.Extensions

Public Class frmReissue


    '------------------------------------------------------------------------
    ' 保存処理中に発生する例外
    '------------------------------------------------------------------------
    Private Class ReissueException
        Inherits ApplicationException
        '************************************************************************
        ' 機能      : コンストラクタ(メッセージ指定なし)
        ' 返り値    : なし
        ' 機能説明  : 
        ' 備考      :
        '************************************************************************
        Public Sub New()
        End Sub

        '************************************************************************
        ' 機能      : コンストラクタ(メッセージ指定あり)
        ' 返り値    : なし
        ' 機能説明  : 
        ' 備考      :
        '************************************************************************
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        '************************************************************************
        ' 機能      : コンストラクタ(メッセージ指定あり)
        ' 返り値    : なし
        ' 機能説明  : 
        ' 備考      :
        '************************************************************************
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the TB_Reissue row that Set_AllData fetches in Edit mode; Set_Bindings reads its first
    ''' table and first row, so it must be filled before binding.
    ''' </summary>
    Private dsBGB As New DataSet

    ''' <summary>
    ''' Three separate copies of the same office list; Set_ComboBox_Office fills each one and gives
    ''' each its own blank leading row.
    ''' </summary>
    Private ds1 As New DataSet
    Private ds2 As New DataSet
    Private ds3 As New DataSet
    Private dsReason As New DataSet
    Private dsOfficeInfo As New DataSet

    Private mdrvOfficeMst As DataRowView
    ''' <summary>
    ''' Starts True and is cleared only at the end of a successful load.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private mobjCentralOfficeCD As Object

    Private mlngAttachCD As Long
    ''' <summary>
    ''' Chooses the mode: _Edit loads and then updates an existing record, _Add prefills today's
    ''' date and inserts, and _Guest loads nothing; any value other than _Edit saves as an insert.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent

    Private mlngMainAttachCD As Long
    Private mlngSubCD As Long
    Private mlngOfficeCD As Long

    Private mlngSelectID As Long = -1

    ''' <summary>
    ''' Set by the caller before the form is shown, because Load reads it to decide what to fetch
    ''' and bind.
    ''' </summary>
    Public WriteOnly Property btnEvent As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Public WriteOnly Property pAttachCD As Long
        Set(ByVal Value As Long)
            mlngMainAttachCD = Value
        End Set
    End Property
    Public WriteOnly Property pSubCD As Long
        Set(ByVal Value As Long)
            mlngSubCD = Value
        End Set
    End Property

    Public WriteOnly Property pOfficeCD As Long
        Set(ByVal Value As Long)
            mlngOfficeCD = Value
        End Set
    End Property

    Public WriteOnly Property SelectID As Long
        Set(ByVal Value As Long)
            mlngSelectID = Value
        End Set
    End Property

#Region "フォームロード時処理"
    Private Sub frmReissue_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            'コンボボックス設定            
            Set_SubData()

            '事務所用コンボボックス設定,コード設定をのぞいてコントロールのコンボ設定


            Set_ComboBox_Office(True)


            'コントロールにTBのデータをセット
            Set_Bindings()

            '宣言した時点でフォームのプロパティ「KeyPreview」がTrueになる
            KeyPreview = True

            ' Reached only when every step succeeded; any failure jumps to a catch and the form
            ' closes.
            mblnLoad = False

        Catch ex1 As ReissueException
            ' The method that threw has already reported the error, so the form just closes
            ' without another message.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmReissue - frmReissue_Load", ex.StackTrace)
            Me.Close()
        End Try

    End Sub
#End Region

#Region "コンボボックス設定処理"
    Private Sub Set_SubData()

        Try

            ' Edit fetches the stored row; Add only prefills the date with today's long date
            ' string; Guest does nothing and leaves every field blank.
            Select Case mintEventValue
                '主キーがある場合
                Case clsCommon.enmBtnEvent._Edit
                    'コントロールにTBのデータをセット
                    Set_AllData()
                Case clsCommon.enmBtnEvent._Add
                    txtAddDate.Text = Date.Today.ToLongDateString

                Case clsCommon.enmBtnEvent._Guest
            End Select

        Catch ex1 As ReissueException
            ' Passed on unchanged so the message is shown only once; any other error is reported
            ' here and replaced by ReissueException.
            Throw
        Catch ex As Exception
            gErrMsg("frmReissue - Set_SubData", ex.StackTrace)
            Throw New ReissueException
        End Try

    End Sub
#End Region

#Region "事務所一覧セット"


    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)

        Dim OleDbCnct As New OleDb.OleDbConnection
        Dim Adapter1 As New OleDb.OleDbDataAdapter

        Dim row As DataRow

        Try

            ' Cleared first because Fill adds rows to tables that already exist, so a second run
            ' would otherwise duplicate the list.
            ds1.Clear()
            ds2.Clear()
            ds3.Clear()

            OleDbCnct.ConnectionString = gstrCon


            ' OleDb binds ? placeholders by position, so the parameter name below only labels it;
            ' the single value is the current company code.
            Adapter1.SelectCommand = New OleDb.OleDbCommand("Select ID, OfficeCD, OfficeNM" & _
                                                                " FROM TB_OfficeMst" &
                                                                " WHERE TB_OfficeMst.BelongCompanyCD = ?" &
                                                                " ORDER BY TB_OfficeMst.BelongCompanyCD", OleDbCnct)

            Dim prmBelongCompanyCD As New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            Adapter1.SelectCommand.Parameters.Add(prmBelongCompanyCD)


            ' The same command fills three DataSets so each holds its own copy of the list; the
            ' adapter opens and closes the connection itself.
            Adapter1.Fill(ds1)
            Adapter1.Fill(ds2)
            Adapter1.Fill(ds3)

            'Add Start 2020/04/20 事務所コード状態を追加
            Dim dt1 As DataTable
            Dim dt2 As DataTable
            Dim dt3 As DataTable
            ' Each table below gets a row inserted at index 0 with ID 0, OfficeCD 0 and an empty
            ' name, giving the list an empty first entry ahead of the offices read from
            ' TB_OfficeMst.
            dt1 = ds1.Tables(0)
            dt2 = ds2.Tables(0)
            dt3 = ds3.Tables(0)

            'DataRow?の作成
            row = dt1.NewRow

            'データをセット
            row("ID") = 0
            row("OfficeCD") = 0
            row("OfficeNM") = ""
            'DataTableに挿入()
            dt1.Rows.InsertAt(row, 0)

            'DataRow?の作成
            row = dt2.NewRow
            'データをセット
            row("ID") = 0
            row("OfficeCD") = 0
            row("OfficeNM") = ""
            'DataTableに挿入()
            dt2.Rows.InsertAt(row, 0)

            'DataRow?の作成
            row = dt3.NewRow

            'データをセット
            row("ID") = 0
            row("OfficeCD") = 0
            row("OfficeNM") = ""
            'DataTableに挿入()
            dt3.Rows.InsertAt(row, 0)
            'Add End 2020/04/20

        Catch ex As Exception
            gErrMsg("frmReissue - Set_ComboBox_Office", ex.StackTrace)
            Throw New ReissueException
        Finally
            ' Runs whether or not the query failed.
            OleDbCnct.Dispose()
            Adapter1.Dispose()
        End Try

    End Sub
#End Region

#Region "テーブルのデータをセットする処理"
    Private Sub Set_AllData()

        Try

            Dim OleDbCnct As New OleDb.OleDbConnection
            Dim Adapter1 As New OleDb.OleDbDataAdapter

            Try
                dsBGB.Clear()

                OleDbCnct.ConnectionString = gstrCon

                ' Fetches every column of the record whose ID equals mlngSelectID; an ID that
                ' matches nothing leaves the table empty instead of raising an error here.
                Adapter1.SelectCommand = New OleDb.OleDbCommand("SELECT * FROM TB_Reissue WHERE ID=?", OleDbCnct)
                Adapter1.SelectCommand.Parameters.Add(New OleDb.OleDbParameter("@ID", mlngSelectID))
                Adapter1.Fill(dsBGB)

            Catch ex As Exception
                gErrMsg("frmProxy - Set_AllData", ex.StackTrace)
                Throw New ReissueException
            Finally
                OleDbCnct.Dispose()
                Adapter1.Dispose()
            End Try

        Catch ex1 As ReissueException
            Throw
        Catch ex As Exception
            ' The inner catch's ReissueException is passed on to the caller. An empty query only
            ' surfaces later, when Set_Bindings reads dsBGB.
            gErrMsg("frmReissue - Set_AllData", ex.StackTrace, enmErrMsg.errResumeNext)

        End Try

    End Sub
#End Region

#Region "コントロールにTBのデータをセット"
    Private Sub Set_Bindings()
        Try

            Select Case mintEventValue

                Case clsCommon.enmBtnEvent._Edit
                    ' Both text boxes are bound to columns of the fetched table, so they show its
                    ' current row.
                    txtTitle.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "Title")
                    txtReason.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(dsBGB.Tables(0)), "ReasonContent")
                    Dim dt As Date
                    ' A null AddDate leaves txtAddDate empty; otherwise the date is shown in the
                    ' same long format that Add mode uses.
                    If Not IsDBNull(dsBGB.Tables(0).Rows(0)("AddDate")) Then
                        dt = dsBGB.Tables(0).Rows(0)("AddDate")
                        txtAddDate.Text = dt.ToLongDateString
                    End If

                    Dim intCaseType As Object
                    ' Codes 1 to 4 check the matching radio button, while 0 or any other code
                    ' leaves all four unchecked. Example: a stored 3 checks radType3, and
                    ' updateExec maps that back to 3 when saving.
                    intCaseType = mclsCP.gvarNullToZero(dsBGB.Tables(0).Rows(0)("Reason"))

                    If intCaseType = 0 Then

                    ElseIf intCaseType = 1 Then
                        Me.radType1.Checked = True
                    ElseIf intCaseType = 2 Then
                        Me.radType2.Checked = True
                    ElseIf intCaseType = 3 Then
                        Me.radType3.Checked = True
                    ElseIf intCaseType = 4 Then
                        Me.radType4.Checked = True
                    End If

            End Select


        Catch ex As Exception
            gErrMsg("frmReissue - Set_Bindings", ex.StackTrace)
            Throw New ReissueException

        End Try

    End Sub
#End Region

    Private Sub frmEditOtherDocDeath_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Try
            ' KeyPreview lets the form see the key before the control does; Space in the date box
            ' opens the pulldown date picker and is swallowed so no space is typed.
            If e.KeyCode = Keys.Space And txtAddDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum.mPulldown, clsCommon.enmObjectType.mTextBox)
            End If

            ' Enter acts as Tab and moves to the next control, except in txtReason, where the key
            ' is left to the box.
            If e.KeyCode = Keys.Enter Then
                If txtReason.Focused = False Then
                    e.Handled = True
                    System.Windows.Forms.SendKeys.Send(vbTab)
                End If
            End If

        Catch ex As Exception
            gErrMsg("frmReissue - frmReissue_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)

        End Try

    End Sub

    ' ヘッダー情報の更新終了
    '************************************************************************
    Private Sub cmdSaveClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdSaveClose.Click

        Try

            ' updateExec reports a failed save and throws ReissueException, so this Close is
            ' skipped after a failed save.
            updateExec()
            Me.Close()

        Catch ex1 As ReissueException
        Catch ex As Exception
            gErrMsg("frmReissue - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click

        ' Closes and disposes the form only when gMsgbox returns True for the confirmation;
        ' otherwise the form stays open with its edits.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub updateExec()
        Try
            Try
                Dim clsADO As New clsDatabase

                Dim strSQL As String
                ' Only _Edit updates by ID; every other mode inserts a new row.
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    strSQL = "update TB_Reissue set Title=@Title,AddDate=@AddDate,BelongCompanyCD=@BelongCompanyCD,Reason=@Reason,ReasonContent=@ReasonContent where ID=@ID"
                Else
                    strSQL = "insert into TB_Reissue(Title,AddDate,Reason,ReasonContent,BelongCompanyCD) 
                                            values(@Title,@AddDate,@Reason,@ReasonContent,@BelongCompanyCD)"
                End If

                Dim intReason As Integer = 0

                ' The first checked button wins; with none checked, the reason is saved as 0.
                If radType1.Checked Then
                    intReason = 1
                ElseIf radType2.Checked Then
                    intReason = 2
                ElseIf radType3.Checked Then
                    intReason = 3
                ElseIf radType4.Checked Then
                    intReason = 4
                End If

                '新しく１レコードを追加する場合
                '------------------------------
                Dim listParam = New List(Of SqlClient.SqlParameter)
                ' @ID is added in both cases, though only the update statement refers to it;
                ' AddSqlParameter returns the parameter, so its Value is set on the same line.
                listParam.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mlngSelectID
                listParam.AddSqlParameter(New SqlClient.SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                ' IIf evaluates both branches. Text that IsDate accepts, such as the long date
                ' prefilled in Add mode, is passed as the string itself, and any other text,
                ' including empty, stores NULL.
                listParam.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, DBNull.Value)
                listParam.AddSqlParameter(New SqlClient.SqlParameter("@Reason", SqlDbType.Int)).Value = intReason
                listParam.AddSqlParameter(New SqlClient.SqlParameter("@ReasonContent", SqlDbType.NVarChar)).Value = txtReason.Text
                listParam.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

                clsADO.ExecuteScalar(strSQL, listParam)

                Me.Close()

            Catch oExcept As ReissueException

            Catch oExcept As DBConcurrencyException
                '排他制御エラー
                Call gErrMsg("frmReissue - cmdSaveClose_Click", _
                             gstrDBConcurrencyException & vbCrLf & oExcept.StackTrace, _
                             enmErrMsg.errStop)
                ' Both failure branches report with errStop and then throw ReissueException, which
                ' the outer handler passes on unchanged.
                Throw New ReissueException
            Catch oExcept As Exception
                '想定外のエラー
                Call gErrMsg("frmReissue - cmdSaveClose_Click", _
                             oExcept.StackTrace, _
                             enmErrMsg.errStop)
                Throw New ReissueException
            End Try

        Catch ex1 As ReissueException
            Throw
        Catch ex As Exception
            gErrMsg("frmReissue - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)

        End Try

    End Sub

    Private Sub DateBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddDate.Click
        Try
            ' Clicking the date box opens the date builder through the single-argument call,
            ' unlike the pulldown mode that the Space key requests.
            Call mclsCP.Set_DateBuilder(sender)
        Catch ex As Exception
            gErrMsg("frm502 - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

End Class
