' Lets the user record a staff member's name change for one office and, if chosen, write the new
' name into the staff master. On load, Set_SubData reads the existing notice row into mds when
' editing. Set_ComboBox_Office then fills ds with the office's staff and binds the staff combo,
' and it reads the staff code saved in mds, so that order is required. Picking a staff member
' copies that person's name and kana from ds into the text boxes for editing, and saving inserts
' or updates one TB_NewModModDocSub row and, on Yes, also rewrites NM and StaffKana in
' TB_StaffMst. Failures that have already been shown or logged travel as
' EditEmployeeChangeNoticeNameException, so the handlers that catch it close or stop without a
' second message.
Imports Aldevo.Extensions

Public Class frmEditEmployeeChangeNoticeName
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    ''' <summary>
    ''' Holds the single notice row loaded by ID; Set_SubData fills the text boxes from it and
    ''' Set_ComboBox_Office reads its Yobi1 to preselect the staff member.
    ''' </summary>
    Dim mds As New DataSet   '職員データセット
    ''' <summary>
    ''' Staff list of the office with a blank row at index 0; it is the combo's data source and the
    ''' lookup table for cmbOfficeNM_SetDate and the search dialog check.
    ''' </summary>
    Dim ds As New DataSet   '職員データセット
    Dim dsOfficeInfo As New DataSet  '事務所データセット
    Dim mdrvOfficeMst As DataRowView  '事務所データロー
    ''' <summary>
    ''' Declared WithEvents so clsGetKana_Converted receives Converted; Load creates it bound to
    ''' txtStaffNM.
    ''' </summary>
    Dim WithEvents clsNM As IMEComp.clsGetKana '入力時の自動かな変換クラス

    ''' <summary>
    ''' Stays True until Load finishes, so SelectedIndexChanged raised while the combo is bound and
    ''' preselected does not overwrite the name and kana loaded from the notice row.
    ''' </summary>
    Dim mblnLoad As Boolean = True

    '親画面706用
    Dim mobjCentralOfficeCD As Object

    Dim mlngAttachCD As Long '通過している添付資料ID寄

    ''' <summary>
    ''' Marks a failure that has already been reported to the user or the log, so outer handlers
    ''' only close the form or stop.
    ''' </summary>
    Private Class EditEmployeeChangeNoticeNameException
        Inherits ApplicationException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    '履歴用データを更新する差異を表す文字列
    Private Const HENKOU_LINE = "────────────"
    ''' <summary>
    ''' Has no WHERE clause; Set_ModDocSub appends the ID filter.
    ''' </summary>
    Private mstrNewModDocSQL As String = _
                    "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,EntryDate From TB_NewModModDocSub"

    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' Set by the caller before showing: _Edit loads the existing row and saves with UPDATE, _Add
    ''' puts today's date in the date box, and any value other than _Edit saves with INSERT.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property


    Private mlngMainAttachCD As Long
    ''' <summary>
    ''' Saved unchanged as AttachCD on the notice row.
    ''' </summary>
    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal Value As Long)
            mlngMainAttachCD = Value
        End Set
    End Property

    Private mlngSubCD As Long
    Public WriteOnly Property pSubCD() As Long
        Set(ByVal Value As Long)
            mlngSubCD = Value
        End Set
    End Property
    Private mlngOfficeCD As Long
    ''' <summary>
    ''' Limits the staff list to this office and is saved as Yobi2.
    ''' </summary>
    Public WriteOnly Property pOfficeCD() As Long
        Set(ByVal Value As Long)
            mlngOfficeCD = Value
        End Set
    End Property

    Private Sub frmEditEmployeeChangeNoticeName_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Any failure in the steps below closes the form, so it is never shown half-filled.
        Try
            '入力時の変換処理設定
            clsNM = New IMEComp.clsGetKana(Me.txtStaffNM)
            '入力支援Clsの呼び出し

            '各種設定
            Call Set_SubData()

            '事務所コンボボックス設定
            Call Set_ComboBox_Office(True)


            ' Lets the form's KeyDown see Space and Enter before the focused control does.
            KeyPreview = True

            mblnLoad = False
        Catch ex As EditEmployeeChangeNoticeNameException
            ' The message was already shown, so the form only detaches the selection handler and
            ' closes.
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - frmEditEmployeeChangeNoticeName_Load", ex.StackTrace)
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        End Try
    End Sub
    '*--------------------------------------------*
    ' 機能：変更マスタデータを取得する
    '
    ' 返り：なし
    '
    ' 機能：
    ' 　　　１．TB_ModDocSub
    '
    '*--------------------------------------------*
    Private Sub Set_ModDocSub()
        Dim Com As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strMainSql As String

        Try
            ' Cleared first so a repeated call does not leave earlier rows in the set.
            mds.Clear()

            Com.ConnectionString = gstrCon

            strMainSql = mstrNewModDocSQL & " WHERE ID=" & mlngSubCD

            da.SelectCommand = New OleDb.OleDbCommand(strMainSql, Com)
            ' If no row has this ID, Rows(0) below throws; the general catch logs it and rethrows
            ' the custom exception, which closes the form.
            da.Fill(mds)


            ' updateExec writes Yobi4 True when the user answers Yes, so a notice already applied
            ' to the staff master cannot be reopened; the throw makes Load close the form.
            If mds.Tables(0).Rows(0).Item("Yobi4") Then
                MsgBox("すでにマスタデータが更新されました。" + vbCrLf + "顧客基本情報の職員データを確認してください。", _
                        MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "確認")
                Throw New EditEmployeeChangeNoticeNameException
            End If


        Catch ex As EditEmployeeChangeNoticeNameException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - Set_OfficeMst", ex.StackTrace)
            Throw New EditEmployeeChangeNoticeNameException
        Finally
            Com.Dispose()
            da.Dispose()
        End Try
    End Sub
    '*--------------------------------------------*
    ' 機能：サBGデータをセットする
    '
    ' 返り：なし
    '
    ' 機能：
    ' 　　　１．TB_ModDocSub
    '
    '*--------------------------------------------*
    Private Sub Set_SubData()

        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then

                Call Set_ModDocSub()

                'データセット
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) Then
                    txtModDate.Text = CDate(mds.Tables(0).Rows(0).Item("EntryDate")).ToLongDateString
                End If
                ' AftMod is the new name and Yobi3 the kana saved earlier; the combo preselection
                ' later does not overwrite them because mblnLoad is still True.
                txtStaffNM.Text = mds.Tables(0).Rows(0).Item("AftMod")
                txtStaffKana.Text = mds.Tables(0).Rows(0).Item("Yobi3")

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                ' A new notice starts with today's date in long date form.
                txtModDate.Text = Date.Today.ToLongDateString
            Else

            End If

        Catch ex As EditEmployeeChangeNoticeNameException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - Set_SubData", ex.StackTrace)
            Throw New EditEmployeeChangeNoticeNameException
        End Try
    End Sub

    '*--------------------------------------------*
    ' 機能：共通事務所コンボボックスを設定する
    '
    ' 返り：なし
    '
    ' 機能：
    ' 　　　１．共通事務所
    '
    '*--------------------------------------------*
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim Com As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim MyP As OleDb.OleDbParameter
        Dim MyT As DataTable
        Dim MyR As DataRow
        Dim strSql As String

        Try
            ' Cleared so rebinding starts from the current query result only.
            ds.Clear()

            Com.ConnectionString = gstrCon


            '-----------------------------------------------------------------
            ' 共通事務所コンボボックスを設定
            '-----------------------------------------------------------------

            strSql = "Select StaffCD,NM,StaffKana,TB_StaffMst.OfficeCD,TB_OfficeMst.OfficeNM" + _
                    " FROM TB_StaffMst" + _
                    " LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD" + _
                    " WHERE TB_StaffMst.BelongCompanyCD = ?" + _
                    " AND TB_StaffMst.OfficeCD = " & mlngOfficeCD & _
                    " ORDER BY TB_StaffMst.BelongCompanyCD"

            ' The company code goes in as the positional ? parameter, while the office code is
            ' already part of the SQL text.
            da.SelectCommand = New OleDb.OleDbCommand(strSql, Com)
            MyP = New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(MyP)
            da.Fill(ds)
            MyT = ds.Tables(0)

            ' An office with no staff gives nothing to choose from, so the message is shown and
            ' the throw makes Load close the form.
            If Not MyT.Rows.Count > 0 Then
                MsgBox("この事務所に従業員が存在しません。" + vbCrLf + "事務所マスタの職員データを確認してください。", _
                        MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "確認")
                Throw New EditEmployeeChangeNoticeNameException
            End If
            '１行目に空行を追加
            MyR = MyT.NewRow
            ' Blank first row with StaffCD 0: the save handler treats 0 as no selection, and
            ' selecting it clears both text boxes because its NM and StaffKana are empty.
            MyR("StaffCD") = 0
            MyR("NM") = ""
            MyR("StaffKana") = ""
            MyR("OfficeCD") = 0
            MyR("OfficeNM") = ""
            'データから値を取得
            MyT.Rows.InsertAt(MyR, 0)
            ' Binding raises SelectedIndexChanged, which is ignored while mblnLoad is True.
            cmbStaffNM.DataSource = MyT
            cmbStaffNM.ValueMember = "StaffCD"
            cmbStaffNM.DisplayMember = "NM"

            If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Yobi1 holds the staff code saved with the notice, for example "15", which CInt
                ' turns into 15 to select that staff member; the combo Text then shows the current
                ' master name, which becomes BefMod on save.
                cmbStaffNM.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi1"))
            End If

        Catch ex As EditEmployeeChangeNoticeNameException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - Set_ComboBox_Office", ex.StackTrace)
            Throw New EditEmployeeChangeNoticeNameException
        Finally
            '後処理
            Com.Dispose()
            da.Dispose()
        End Try
    End Sub
    Private Sub frmNewModModDocSubOfficeClose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try

            ' Space in the date box opens the date builder instead of typing a space.
            If e.KeyCode = Keys.Space And txtModDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder( _
                                txtModDate _
                            , clsCommon.DateBuilderModeEnum._DateBuilderMode _
                            , clsCommon.enmObjectType._txtDateBuilder _
                            , False _
                            , clsCommon.enmCalendarType._JpDateStr _
                            )
            End If

            ' Enterキーが押された場合に処理を実行
            If e.KeyCode = Keys.Enter Then
                ' Tabキーを押したものとする
                e.Handled = True
                ' Enter is turned into Tab, moving focus to the next control.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            ' Errors here are logged and the form keeps running.
            gErrMsg("frmEditEmployeeChangeNoticeName - frmNewModDocSubOfficeClose_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try


    End Sub

    Private Sub txtModDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtModDate.Click
        ' A click on the date box opens the same date builder as Space.
        mclsCP.Set_DateBuilder( _
                                       txtModDate _
                                   , clsCommon.DateBuilderModeEnum._DateBuilderMode _
                                   , clsCommon.enmObjectType._txtDateBuilder _
                                   , False _
                                   , clsCommon.enmCalendarType._JpDateStr _
                                   )
    End Sub

    Private Sub cmbOfficeNM_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        ' Skipped during Load so the values loaded from the notice row are kept.
        If Not mblnLoad Then
            '選択された職員のデータをセット
            Call cmbOfficeNM_SetDate()
        End If
    End Sub
    Private Sub cmbOfficeNM_SetDate()
        Dim drs As DataRow()

        Try
            ' The filter compares StaffCD with a quoted value, e.g. "StaffCD ='15'"; the blank row
            ' matches 0, so selecting it clears both boxes.
            drs = ds.Tables(0).Select("StaffCD ='" & cmbStaffNM.SelectedValue & "'")
            If drs.Length > 0 Then
                txtStaffNM.Text = mclsCP.gvarNullToEmpty(drs(0)("NM"))
                txtStaffKana.Text = mclsCP.gvarNullToEmpty(drs(0)("StaffKana"))
            Else
                txtStaffNM.Text = ""
                txtStaffKana.Text = ""
            End If
        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - cmbOfficeNM_selectIndexChanged", ex.StackTrace)
            Throw New EditEmployeeChangeNoticeNameException
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click

        Try
            Dim intMsgResult As Integer

            '未選択の場合
            If cmbStaffNM.SelectedValue = 0 Then
                ' SelectedValue 0 is the blank first row, meaning no staff member was chosen.
                MsgBox("職員が選択されていません", MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "確認")
                Return
            End If

            ' When the SubSerial value under gRegKeyBase\Serial is not empty, the form closes
            ' without saving; only a missing or empty value reaches the save prompt.
            If Not Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) = String.Empty Then

                Me.Close()
            Else

                '確認メッセージ
                intMsgResult = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore, "確認")

                ' The style above combines OkCancel (1) and AbortRetryIgnore (2) into 3, the
                ' Yes/No/Cancel buttons; Yes saves and updates the master, No saves the notice
                ' only, and Cancel leaves the form open.
                If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                    Call updateExec(intMsgResult)
                    Me.Close()
                End If 'キャンセルクリックまたは無応答の時は、なにも処理しない
            End If

        Catch ex As EditEmployeeChangeNoticeNameException
        Catch ex As Exception
            ' The custom exception above is swallowed because it was already reported; anything
            ' else is logged and the form stays open.
            gErrMsg("frmEditEmployeeChangeNoticeName - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub
    '*--------------------------------------------*
    ' 機能：キャンセルボタンイベント
    '
    ' 返り：なし
    '
    ' 機能：キャンセル処理
    '
    '*--------------------------------------------*
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        ' Closes only when the user confirms the cancel question.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            ' Detached before closing, so a selection change raised while the form closes does not
            ' run the lookup.
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()

        End If

    End Sub
    ''' <summary>
    ''' The furigana from an IME conversion in the name box is appended, so the kana builds up over
    ''' successive conversions; a result with any character that IsNarrow rejects is dropped.
    ''' </summary>
    Private Sub clsGetKana_Converted(ByVal sender As Object, ByVal e As Aldevo.IMEComp.ConvertedEventArgs) Handles clsNM.Converted
        '変換した文字を変換後のテキストボックスへ追加

        If IsNarrow(e.FuriganaString) Then
            '半角のみのときだけ
            Me.txtStaffKana.Text += e.FuriganaString
        End If
    End Sub
    '--------------------------------------------------------------------------------
    ' テキストボックスが8bit文字であるか調べる
    '--------------------------------------------------------------------------------
    Private Function IsNarrow(ByVal s As String) As Boolean
        ' Checks each character's Asc code; the first code outside 0 to 255 ends the loop with
        ' False, and an empty string returns True.
        Dim i, iVal As Integer
        Dim bNarrow As Boolean = True
        With s
            For i = 1 To Len(s)
                iVal = Asc(Mid(s, i, 1))  '文字コードを取得
                If iVal < 0 Or iVal > 255 Then  '文字コードが0以上256未満でない＝半角でない
                    bNarrow = False
                    Exit For
                End If
            Next
        End With
        Return bNarrow  '8bit表現可能な文字であれば、 'Trueを返す
    End Function

    'テキストボックスに入力がない場合は、使用できません。
    Private Sub txtNM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStaffNM.TextChanged
        '入力がある場合は、「ﾖｳﾁｬｶｽｵｶ 」の場合、「」を入力したことになるため
        If Len(Me.txtStaffNM.Text) = 0 Then
            ' Converted only ever appends, so clearing the name must also clear the kana or old
            ' readings would stay in front of new ones.
            Me.txtStaffKana.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Passes the text and MaxLength to gTextCut and writes the result back into the box.
    ''' </summary>
    Private Sub txtStaffKana_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStaffKana.TextChanged
        'フリガナ技術仕様項目：１１、ﾌﾘｶﾞﾅは二重に入力が可能になっているため
        'スペースを空け、再入力を行った場合に最大バイト数を超える入力になるため再入力後に制限を掛ける
        Me.txtStaffKana.Text = gTextCut(Me.txtStaffKana.Text, txtStaffKana.MaxLength)
    End Sub

    ''' <summary>
    ''' Called by cmdSaveClose_Click with the Yes or No answer; it saves the notice row and, only
    ''' for Yes, the staff master.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)

        Try
            Try
                Dim strSql As String
                Dim blnSubmit As Boolean
                Dim EditList As List(Of SqlClient.SqlParameter)

                ' Repeats the caller's check, so any other answer saves nothing.
                If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then

                    'Insert or Update
                    Dim db As New clsDatabase
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        strSql = "update TB_NewModModDocSub set ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"

                    Else
                        ' @ID is added to the parameter list in both cases, but only the UPDATE
                        ' text uses it.
                        strSql = "insert into TB_NewModModDocSub(ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If

                    blnSubmit = False
                    ' Yobi4 True records that the master was updated, which Set_ModDocSub later
                    ' uses to refuse reopening.
                    If intMsgResult = MsgBoxResult.Yes Then blnSubmit = True
                    EditList = New List(Of SqlClient.SqlParameter)
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 23
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "氏名変更"
                    ' BefMod takes the combo's display name, the name as loaded from TB_StaffMst,
                    ' and AftMod takes the edited name.
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = cmbStaffNM.Text
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = txtStaffNM.Text
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = Date.Now
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Note", SqlDbType.NVarChar)).Value = DBNull.Value
                    ' The text is the long date string written by Set_SubData or chosen in the
                    ' date builder. An empty box or text that is not a date saves the current
                    ' date and time.
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(Me.txtModDate.Text), Me.txtModDate.Text, Date.Now)
                    ' Yobi1 is the staff code that Set_ComboBox_Office reads back to reselect the
                    ' staff member when editing.
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = Me.cmbStaffNM.SelectedValue
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = mlngOfficeCD
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = Me.txtStaffKana.Text
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = blnSubmit
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    EditList.AddSqlParameter(New SqlClient.SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value
                    ' Runs the INSERT or UPDATE; the returned value is not used.
                    db.ExecuteScalar(strSql, EditList)


                    Me.Close()

                End If
                ' The master update runs only for Yes and after the notice is saved; its errors
                ' are logged but not rethrown, so the notice row stays saved with Yobi4 True even
                ' if this update fails.
                If intMsgResult = MsgBoxResult.Yes Then
                    '職員マスタ更新
                    Try
                        Dim db As New clsDatabase
                        strSql = "update TB_StaffMst set NM=@NM,StaffKana=@StaffKana where StaffCD=@StaffCD"
                        EditList = New List(Of SqlClient.SqlParameter)
                        EditList.AddSqlParameter(New SqlClient.SqlParameter("@NM", SqlDbType.NVarChar)).Value = txtStaffNM.Text
                        EditList.AddSqlParameter(New SqlClient.SqlParameter("@StaffKana", SqlDbType.NVarChar)).Value = txtStaffKana.Text
                        EditList.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbStaffNM.SelectedValue
                        db.ExecuteScalar(strSql, EditList)

                    Catch ex As EditEmployeeChangeNoticeNameException
                    Catch ex As DBConcurrencyException
                        gErrMsg("frmEditEmployeeChangeNoticeName - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
                    Catch ex As Exception
                        gErrMsg("frmEditEmployeeChangeNoticeName - cmdSaveClose_Click", ex.StackTrace)
                    End Try
                End If
            Catch ex As EditEmployeeChangeNoticeNameException
            Catch ex As DBConcurrencyException
                gErrMsg("frmEditEmployeeChangeNoticeName - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
                Throw New EditEmployeeChangeNoticeNameException
            Catch ex As Exception
                gErrMsg("frmEditEmployeeChangeNoticeName - cmdSaveClose_Click", ex.StackTrace)
                ' Wraps any other failure so cmdSaveClose_Click ends without a second message.
                Throw New EditEmployeeChangeNoticeNameException
            End Try
        Catch ex As EditEmployeeChangeNoticeNameException
            Throw
        Catch ex As Exception
            ' Only errors thrown outside the inner Try reach this handler; they are logged and
            ' execution continues.
            gErrMsg("frmEditEmployeeChangeNoticeName - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
    '********************************************************************************
    '概要：11P　新しいタブ画面表示（職員検索）要求仕様20,30
    '引数：intFrom--------呼び出し元フォーム 
    '      lngCD----------最新のスタッフCD
    '戻値：なし
    '********************************************************************************
    Private Sub btnSearchStaff_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        ' Searches staff across the signed-in company; Go_FormStaffMstSearch then checks that the
        ' result belongs to this office.
        Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub

    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)
        Try

            Dim frmDlg As New frmAddStaffSearch

            'REQ-20,30 職員検索画面の呼び出し
            '職員検索画面オープン
            frmDlg.FormInfo = intFrom
            frmDlg.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            frmDlg.ShowDialog()
            ' Nothing changes when the dialog was cancelled.
            If Not frmDlg.IsCancel Then
                '最新の職員CDをセット
                lngCD = frmDlg.StaffCDInfo
                'DataRowビューデータセットから取得

                Dim drs As DataRow() = ds.Tables(0).Select("StaffCD ='" & frmDlg.drStaffMstInfo("StaffCD") & "'")
                ' The search covers the whole company, so only a staff member present in this
                ' office's list is selected; setting SelectedValue raises SelectedIndexChanged,
                ' which fills the name and kana boxes.
                If drs.Count > 0 Then
                    cmbStaffNM.SelectedValue = frmDlg.drStaffMstInfo("StaffCD")
                Else
                    MsgBox("選択した職員はこの事務所に所属していません。" + vbCrLf + "事務所マスタの職員データを確認してください。", _
                    MsgBoxStyle.OkOnly + MsgBoxStyle.Question, "確認")
                End If


            End If

            ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
            ' closes.
            Call frmDlg.Dispose()

        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub

End Class
