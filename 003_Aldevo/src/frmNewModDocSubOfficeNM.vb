' Records a change to an office's name as a row in TB_NewModModDocSub, either by inserting a new
' row or by updating an existing one. When the user confirms with Yes, it also writes the new name
' and kana into TB_OfficeMst. The caller must set btnEvent, pAttachCD and pSubCD before the form
' loads, because Load reads them. In Edit mode, Load fills mds with the stored row first and then
' fills the office combo from TB_OfficeMst with a blank first row, so the stored office can be
' preselected. Failures during load are reported once and surface as the private exception, which
' closes the form.
Option Explicit On

Imports System.Transactions
Imports Microsoft.Win32
Imports Aldevo.Extensions

Public Class frmNewModDocSubOfficeNM
    ''' <summary>
    ''' Marks a failure that has already been reported through gErrMsg, so outer handlers can
    ''' rethrow it or close the form without showing a second message.
    ''' </summary>
    Private Class NewModDocSubOfficeNMException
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

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Holds the office list for the combo; it is cleared and refilled on every call to
    ''' Set_ComboBox_Office.
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Holds the TB_NewModModDocSub row for mlngSubCD and is filled only in Edit mode;
    ''' Set_ComboBox_Office and updateExec read Rows(0) from it in that mode.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the name and kana of the office currently selected in the combo, as read by
    ''' cmbOfficeNM_SetDate.
    ''' </summary>
    Private dsOfficeInfo As New DataSet

    Private mdrvOfficeMst As DataRowView
    Private mdrSetOfficeMst As DataRow

    ''' <summary>
    ''' Declared WithEvents so that its Converted event reaches clsGetKana_Converted; Load creates
    ''' it bound to txtOfficeNMAft.
    ''' </summary>
    Private WithEvents clsNM As IMEComp.clsGetKana

    ''' <summary>
    ''' Stays True until Load finishes, so that SelectedIndexChanged does not copy master values
    ''' over the AftMod and kana just loaded for an edited record while the combo is bound and
    ''' preselected.
    ''' </summary>
    Private mblnLoad As Boolean = True
    Private mlngAttachCD As Long
    Private mstrBefZipCD As String = String.Empty

    Private Const HENKOU_LINE As String = "────────────"
    ''' <summary>
    ''' Set_ModDocSub appends a WHERE ID clause to this query.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,EntryDate From TB_NewModModDocSub"

    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' Chooses between Edit and Add; Load, Set_Controls and updateExec all branch on it.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Private mlngMainAttachCD As Long
    ''' <summary>
    ''' Written to the AttachCD column on save.
    ''' </summary>
    Public WriteOnly Property pAttachCD As Long
        Set(ByVal value As Long)
            mlngMainAttachCD = value
        End Set
    End Property

    Private mlngSubCD As Long
    ''' <summary>
    ''' ID of the record to load and, in Edit mode, to update.
    ''' </summary>
    Public WriteOnly Property pSubCD As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property

#Region "フォームロード"
    Private Sub frmNewModDocSubOfficeNM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Binds the kana helper to the after-change name box before any text is loaded into
            ' it.
            clsNM = New IMEComp.clsGetKana(txtOfficeNMAft)

            ' Runs before Set_Controls so that mds already holds the row whose Yobi1 is used to
            ' preselect the combo.
            Set_DataSetTableData()

            'コントロールに値セット
            Set_Controls()

            txtSubmit.Text = "事務所の名称"

            ' Lets the form's KeyDown see Space and Enter before the focused control does.
            Me.KeyPreview = True

            ' From here on, combo selection changes refresh the after-change name and kana.
            mblnLoad = False
        Catch ex As NewModDocSubOfficeNMException
            ' Already reported where it was raised, so the form only closes.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmNewModDocSubOfficeNM - frmNewModDocSubOfficeNM_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
#End Region

#Region "キー入力処理"
    ''' <summary>
    ''' キー入力処理
    ''' </summary>
    Private Sub frmNewModDocSubOfficeNM_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' While txtSubmit has focus, Space and Enter keep their normal behaviour.
            If txtSubmit.Focused = True Then Exit Sub

            ' Space in a date box opens the date builder instead of typing a space.
            If e.KeyCode = Keys.Space And txtModDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtModDate)
            ElseIf e.KeyCode = Keys.Space And TxtBefDate.Focused = True Then
                e.Handled = True
                mclsCP.Set_DateBuilder(TxtBefDate)
            End If

            ' Enter is turned into Tab so that it moves focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubOfficeNM - frmNewModDocSubOfficeNM_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking either date box also opens the date builder.
    ''' </summary>
    Private Sub TxtBefDate_Click(sender As System.Object, e As System.EventArgs) Handles TxtBefDate.Click
        mclsCP.Set_DateBuilder(TxtBefDate)
    End Sub

    Private Sub txtModDate_Click(sender As System.Object, e As System.EventArgs) Handles txtModDate.Click
        mclsCP.Set_DateBuilder(txtModDate)
    End Sub


#End Region

#Region "ボタン押下"

#Region "事務所登録"
    Private Sub cmdOfficeMst_Click(sender As System.Object, e As System.EventArgs) Handles cmdOfficeMst.Click
        Const METHOD_NAME As String = "frmNewModDocSubOfficeNM - cmdOfficeMstList_Click"
        Try
            Dim wCurrentID As Long
            ' Remembered so the same office can be reselected after the office list is rebuilt.
            wCurrentID = CType(cmbOfficeNM.SelectedValue, Long)

            Dim frm As New frmAddOfficeList
            frm.FormInfo = clsCommon.enmForm._StaffMst
            frm.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            ' The dialog may add offices, so the combo is reloaded after it closes.
            frm.ShowDialog()
            frm.Dispose()

            ' False keeps the stored Yobi1 from being reapplied, so the user's current choice is
            ' restored instead.
            Call Set_ComboBox_Office(False)

            'コンボボックスの中にフォーカスを合わせてあげる
            cmbOfficeNM.SelectedValue = wCurrentID

        Catch ex As Exception
            gErrMsg(METHOD_NAME, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#End Region

#Region "登録"
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Const METHOD_NAME As String = "frmNewModDocSubOfficeNM - cmdSaveClose_Click"
        Try
            Dim intRtn As Integer

            '事務所の選択されていない場合には登録を行わない
            If cmbOfficeNM.SelectedValue = 0 Then
                MsgBox("変更する事務所が選択されていません", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If

            'シリアルの中にSubが入っている場合書き込み不可
            If Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then Me.Close() : Exit Sub

            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel button set, so the
            ' result can be Yes, No or Cancel.
            intRtn = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore, "確認")
            ' Yes writes the change record and then updates the office master; No writes only the
            ' change record; Cancel writes nothing.
            If intRtn = vbYes Or intRtn = vbNo Then
                Call updateExec(intRtn)
                ' updateExec closes the dialog once the change record is written; when that
                ' write fails the dialog stays open.
            End If
        Catch ex As Exception
            gErrMsg(METHOD_NAME, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region "キャンセル ボタン及び メニュー処理"
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim msg As enmMsgbox = enmMsgbox.msgQuestion
        ' Closes only after gMsgbox confirms.
        If gMsgbox(msg, gstrCancelClose, gstrCancelCloseTitle) Then Me.Close()
    End Sub
#End Region

#End Region

#Region "DataSetTableDefaultSet"
    ''' <summary>
    ''' DataSetTableDefaultSet
    ''' </summary>
    Private Sub Set_DataSetTableData()
        Try
            ' Edit fills the controls from the stored record, Add defaults both dates to today,
            ' and any other event value leaves the controls empty.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then

                Call Set_ModDocSub()

                ' If no row exists for mlngSubCD, Rows(0) throws; the error is reported below and
                ' Load closes the form.
                If IsDBNull(mds.Tables(0).Rows(0)("ModDate")) = False Then
                    Dim dtModDate As DateTime
                    dtModDate = CType(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("ModDate")), DateTime)
                    ' ToLongDateString writes the date in the current culture's long form, which
                    ' the IsDate checks in updateExec parse back on save.
                    txtModDate.Text = dtModDate.ToLongDateString
                End If

                ' EntryDate is shown in TxtBefDate, and updateExec writes TxtBefDate back to
                ' EntryDate.
                If IsDBNull(mds.Tables(0).Rows(0)("EntryDate")) = False Then
                    Dim dtModDate As DateTime
                    dtModDate = CType(mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("EntryDate")), DateTime)
                    TxtBefDate.Text = dtModDate.ToLongDateString
                End If

                ' Yobi2 holds the kana and AftMod the new name, mirroring the columns that
                ' updateExec writes.
                txtOfficeNMKanaAft.Text = CStr(mds.Tables(0).Rows(0)("Yobi2"))
                txtOfficeNMAft.Text = CStr(mds.Tables(0).Rows(0)("AftMod"))

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                TxtBefDate.Text = DateTime.Now.ToLongDateString
                txtModDate.Text = DateTime.Now.ToLongDateString
            Else
                'そのまま
            End If

        Catch ex2 As NewModDocSubOfficeNMException
            ' Rethrown unchanged because it has already been reported.
            Throw
        Catch ex As Exception
            gErrMsg("frmNewModDocSubOfficeNM - Set_DataSetTableData", ex.StackTrace, enmErrMsg.errStop, "")
            ' Any other error is reported once here and then wrapped, so callers only close the
            ' form.
            Throw New NewModDocSubOfficeNMException
        End Try
    End Sub

    Private Sub Set_ModDocSub()
        Const METHOD_NAME As String = "frmNewModDocSubOfficeNM - Set_OfficeMst"

        Try
            Dim cn As New OleDb.OleDbConnection
            Dim da As New OleDb.OleDbDataAdapter

            Try
                ' Clearing first keeps a repeated call from stacking rows in mds.
                mds.Clear()

                '接続文字列を設定
                cn.ConnectionString = gstrCon

                '新規変更法令を取得
                da.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & CStr(mlngSubCD), cn)
                ' Fill opens and closes the connection itself, so no explicit Open is needed.
                da.Fill(mds)

            Catch ex As Exception
                gErrMsg(METHOD_NAME, ex.StackTrace, enmErrMsg.errStop, "")
                Throw New NewModDocSubOfficeNMException
            Finally
                ' Disposed in Finally, so the connection and adapter are released on both success
                ' and failure.
                cn.Dispose()
                da.Dispose()
            End Try
        Catch ex2 As NewModDocSubOfficeNMException
            Throw
        Catch ex As Exception
            gErrMsg(METHOD_NAME, ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocSubOfficeNMException
        End Try
    End Sub
#End Region

#Region "ユーザーコントロールセット"
    Private Sub Set_Controls()
        ' True lets Set_ComboBox_Office preselect the office stored in the record when editing; in
        ' Edit mode the office registration button is hidden.
        Try

            '事所所コンボボックスセット
            Call Set_ComboBox_Office(True)

            '編集の場合には事務所の登録ボタンを押下不可とする
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then cmdOfficeMst.Visible = False

        Catch ex2 As NewModDocSubOfficeNMException
            Throw New NewModDocSubOfficeNMException
        Catch ex As Exception
            gErrMsg("frmNewModDocSubOfficeNM - Set_Controls", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocSubOfficeNMException
        End Try
    End Sub
#End Region

#Region "事務所コンボボックスのセット"
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)

        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Try
            ' The whole list is rebuilt on each call, including after the office dialog closes.
            ds.Clear()

            '接続文字列を設定
            cn.ConnectionString = gstrCon

            ' OleDb binds ? markers by position, so the parameter name is not used for matching.
            da.SelectCommand = New OleDb.OleDbCommand("Select ID,OfficeCD, OfficeNM FROM TB_OfficeMst WHERE TB_OfficeMst.BelongCompanyCD = ? ORDER BY TB_OfficeMst.OfficeCD", cn)
            Dim d1 As New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(d1)
            da.Fill(ds)

            Dim wkMode As DataTable = ds.Tables(0)
            Dim mydr As DataRow = wkMode.NewRow

            ' Inserted at index 0 with OfficeCD 0, which is the value the save check treats as no
            ' selection.
            mydr("ID") = 0 : mydr("OfficeCD") = 0 : mydr("OfficeNM") = "" : wkMode.Rows.InsertAt(mydr, 0)

            cmbOfficeNM.DataSource = wkMode
            ' SelectedValue is therefore the office code, not the ID, and it is stored in Yobi1
            ' and used to match TB_OfficeMst.OfficeCD.
            cmbOfficeNM.ValueMember = "OfficeCD"
            cmbOfficeNM.DisplayMember = "OfficeNM"

            ' Only the first bind in Edit mode selects the stored office; at that point mblnLoad
            ' still suppresses the change handler.
            If blnBindFlg And (mintEventValue = clsCommon.enmBtnEvent._Edit) Then
                '項目の入力にセット
                cmbOfficeNM.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi1"))
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubOfficeNM - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            ' Reported here, then wrapped so that Set_Controls and Load close the form.
            Throw New NewModDocSubOfficeNMException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
#End Region

#Region "法人属性コンボ変更時に事務所属性をセットする"
    Private Sub cmbOfficeNM_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbOfficeNM.SelectedIndexChanged
        ' Ignored during load so that a loaded record's values survive the initial binding.
        If mblnLoad = True Then Exit Sub
        Call cmbOfficeNM_SetDate()
    End Sub

    ''' <summary>
    ''' 変更元の部分をセットする
    ''' </summary>
    Private Sub cmbOfficeNM_SetDate()
        Const METHOD_NAME As String = "frmNewModDocSubOfficeNM - cmbOfficeNM_selectIndexChanged"

        Try
            Dim cn As New OleDb.OleDbConnection
            Dim da As New OleDb.OleDbDataAdapter

            Try
                ' Cleared so that a lookup returning nothing leaves no earlier office's values
                ' behind.
                dsOfficeInfo.Clear()
                cn.ConnectionString = gstrCon

                da.SelectCommand = New OleDb.OleDbCommand("Select OfficeNM,OfficeNMKana FROM TB_OfficeMst WHERE OfficeCD = ?", cn)
                ' Parameters are positional, so this value fills the single ? in the query.
                Dim p1 As New OleDb.OleDbParameter("@OfficeCD", cmbOfficeNM.SelectedValue)
                da.SelectCommand.Parameters.Add(p1)

                da.Fill(dsOfficeInfo)
            Catch ex As Exception
                gErrMsg(METHOD_NAME, ex.StackTrace, enmErrMsg.errStop, "")
                Throw New GroupCodeException
            Finally
                cn.Dispose()
                da.Dispose()
            End Try


            ' With no matching row, for example when the blank entry with code 0 is chosen and no
            ' office has that code, both after-change boxes are cleared.
            If dsOfficeInfo.Tables(0).Rows.Count > 0 Then
                txtOfficeNMAft.Text = CStr(mclsCP.gvarNullToEmpty(dsOfficeInfo.Tables(0).Rows(0)("OfficeNM")))
                txtOfficeNMKanaAft.Text = CStr(mclsCP.gvarNullToEmpty(dsOfficeInfo.Tables(0).Rows(0)("OfficeNMKana")))
            Else
                txtOfficeNMAft.Text = ""
                txtOfficeNMKanaAft.Text = ""
            End If

        Catch ex As Exception
            gErrMsg(METHOD_NAME, ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub
#End Region

#Region "採番されているGroupCodeを取得する"
    ''' <summary>
    ''' Returns the highest OfficeCD plus one, for example 8 when the highest code is 7, or 1 for an
    ''' empty table; any error gives 0.
    ''' </summary>
    Private Function GetOfficeCD() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection

        Try

            cn.ConnectionString = gstrCon
            cmd.Connection = cn

            ' ISNULL turns the MAX of an empty table into 0, so the result starts at 1.
            cmd.CommandText = "SELECT ISNULL(MAX(OfficeCD),0)+1 FROM TB_OfficeMst"
            'select max和+1

            mclsDB.dbConnect(cn)

            GetOfficeCD = CLng(cmd.ExecuteScalar)

        Catch ex As Exception
            gErrMsg("frmNewModDocSubOfficeNM - GetOfficeCD", ex.StackTrace, enmErrMsg.errResumeNext, "")
            GetOfficeCD = 0
        Finally
            ' Closed and disposed in Finally, so the connection is released even when the query
            ' fails.
            mclsDB.dbClose(cn)
            cn.Dispose()
            cmd.Dispose()
        End Try
    End Function
#End Region

#Region "フリガナTEXT入力制御"
    ''' <summary>
    ''' Each reading the IME helper reports for the name box is appended to the kana box, but only
    ''' when IsNarrow accepts it; wider characters are dropped.
    ''' </summary>
    Private Sub clsGetKana_Converted(ByVal sender As Object, ByVal e As IMEComp.ConvertedEventArgs) Handles clsNM.Converted
        If (IsNarrow(e.FuriganaString) = True) Then
            txtOfficeNMKanaAft.Text += e.FuriganaString
        End If
    End Sub

    ''' <summary>
    ''' Returns True unless some character's Asc code falls outside 0 to 255; an empty string
    ''' returns True because the loop never runs.
    ''' </summary>
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim i As Integer
        Dim intCode As Integer

        IsNarrow = True
        For i = 1 To Len(s)
            intCode = Asc(Mid(s, i, 1))
            ' Stops at the first character outside 0 to 255, since one such character decides the
            ' result.
            If intCode < 0 Or intCode > 255 Then
                IsNarrow = False
                Exit For
            End If
        Next
    End Function

    Private Sub txtNM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOfficeNMAft.TextChanged
        ' Emptying the name also empties the kana, so readings of deleted text do not remain.
        If Len(txtOfficeNMAft.Text) = 0 Then txtOfficeNMKanaAft.Text = String.Empty
    End Sub

    Private Sub txtStaffKana_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOfficeNMKanaAft.TextChanged
        ' Trims the kana to the box's MaxLength after every change, including after appended IME
        ' readings.
        txtOfficeNMKanaAft.Text = gTextCut(txtOfficeNMKanaAft.Text, txtOfficeNMKanaAft.MaxLength)
    End Sub
#End Region

#Region "なんか更新"
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Try
            ' Becomes True only after the change record is written; the master update below
            ' depends on it.
            Dim Transaction As Boolean = False

            If intMsgResult = vbYes Or intMsgResult = vbNo Then
                Dim cn As New clsDatabase
                Dim sql As String

                ' Edit updates the row for mlngSubCD; otherwise a new row is inserted, and that
                ' statement does not use the ID column.
                Try

                    'SQL作成
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        '変更の場合
                        sql = "update TB_NewModModDocSub set ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note," & vbCrLf & _
                              "                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry," & vbCrLf & _
                              "                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg" & vbCrLf & _
                              "                                                       where ID=@ID"
                    Else
                        '新規の場合
                        sql = "insert into TB_NewModModDocSub(ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) " & vbCrLf & _
                              "                                            values(@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If

                    'コマンドを設定
                    Dim cmd As New List(Of SqlClient.SqlParameter)()
                    ' Added in both modes, but only the update statement refers to @ID.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 7
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = System.DBNull.Value
                    ' Carries the fixed caption that Load puts in txtSubmit.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = txtSubmit.Text
                    ' BefMod takes the name shown in the combo at save time, i.e. the name before
                    ' the change; editing a record for the same office keeps its stored BefMod.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = If(mintEventValue = clsCommon.enmBtnEvent._Edit AndAlso mds.Tables(0).Rows(0)("Yobi1").ToString() = CStr(cmbOfficeNM.SelectedValue), mds.Tables(0).Rows(0)("BefMod"), cmbOfficeNM.Text)
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = txtOfficeNMAft.Text
                    ' Text that IsDate cannot parse is stored as NULL.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, System.DBNull.Value)
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Note", SqlDbType.NVarChar)).Value = "名称"
                    ' Unlike ModDate, an unparseable entry date falls back to the current time.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(TxtBefDate.Text), TxtBefDate.Text, System.DateTime.Now)
                    ' The office code stored here is what Set_ComboBox_Office reselects when the
                    ' record is edited.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbOfficeNM.SelectedValue
                    ' The kana is stored in Yobi2, which Set_DataSetTableData reads back into the
                    ' kana box.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = txtOfficeNMKanaAft.Text
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@PrtNo", SqlDbType.Int)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = System.DBNull.Value
                    ' Comes from pAttachCD, so the caller must set it before saving.
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@KbnType", SqlDbType.Int)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = System.DBNull.Value
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = System.DBNull.Value

                    'コマンド実行
                    cn.ExecuteScalar(sql, cmd)
                    ' Reached only if the statement above did not throw.
                    Transaction = True

                    ' Closing happens only on success; the catch branches below report the error
                    ' and leave the form open.
                    Me.Close()

                Catch ex2 As NewModDocSubOfficeNMException
                    '20080514
                Catch ex3 As DBConcurrencyException
                    '20080514
                    gErrMsg("frmNewModDocSubOfficeNM - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex3.StackTrace, enmErrMsg.errStop, "")
                Catch ex As Exception
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    '例外処理が発生したときの処理
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    gErrMsg("frmNewModDocSubOfficeNM - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                End Try

            End If

            '名称の場合には事務所マスタに書き込む
            If intMsgResult = vbYes And Transaction Then
                ' Runs as a separate statement after the change record is saved, so a failure here
                ' is reported but the change record stays written.
                Try
                    Dim cn As New clsDatabase
                    Dim sql As String

                    ' Copies the new name and kana onto the office whose code is selected in the
                    ' combo.
                    sql = "update TB_OfficeMst set OfficeNM=@OfficeNM,OfficeNMKana=@OfficeNMKana where OfficeCD=@OfficeCD"

                    Dim cmd As New List(Of SqlClient.SqlParameter)()
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@OfficeNM", SqlDbType.NVarChar)).Value = txtOfficeNMAft.Text
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@OfficeNMKana", SqlDbType.NVarChar)).Value = txtOfficeNMKanaAft.Text
                    cmd.AddSqlParameter(New SqlClient.SqlParameter("@OfficeCD", SqlDbType.Int)).Value = cmbOfficeNM.SelectedValue

                    'コマンド実行
                    cn.ExecuteScalar(sql, cmd)

                Catch ex2 As NewModDocSubOfficeNMException
                    '20080514
                Catch ex3 As DBConcurrencyException
                    '20080514
                    gErrMsg("frmNewModDocSubOfficeNM - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex3.StackTrace, enmErrMsg.errStop, "")
                Catch ex As Exception
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    '例外処理が発生したときの処理
                    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
                    gErrMsg("frmNewModDocSubOfficeNM - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                End Try
            End If

        Catch ex As Exception
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            '例外処理が発生したときの処理
            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            gErrMsg("frmNewModDocSubOfficeNM - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region
End Class
