' Edits one sub-document record in TB_NewModModDocSub that records a change of an office's
' full-time trading chief from an outgoing staff member to an incoming one. Load reads the record
' by pSubCD, fills the office list and then the two staff lists for the selected office; changing
' the office rebuilds the staff lists. On save the record is inserted or updated, the parent
' TB_NewModModDocMain row's UpdateDate is refreshed, and answering Yes also flips
' FullTimeTradingChiefFlag on both staff rows in TB_StaffMst. The mblnLoad flag suppresses the
' selection handlers while lists are being rebuilt, so those code paths fill the detail text boxes
' themselves.
Imports Aldevo.Extensions

Public Class frmNewModDocSubTrading
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    ''' <summary>
    ''' Holds the single TB_NewModModDocSub row read by Set_ModDocSub; Set_SubData,
    ''' Set_ComboBox_Office and Set_Combo_StaffMst all read Rows(0) of its first table, so in Edit
    ''' mode it must contain the record.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Office list bound to cmbOfficeNM; it is filled once at load and not cleared, so the bound
    ''' table is always Tables(0).
    ''' </summary>
    Private ds As New DataSet
    ''' <summary>
    ''' Holds two tables, "ExecutiveStaff" (all staff of the office) and "ExecutiveStaffRetire"
    ''' (only current full-time chiefs of the office), bound to the incoming and outgoing combos and
    ''' checked again by Go_FormStaffMstSearch.
    ''' </summary>
    Private dsExecutive As New DataSet
    Private mdrvOfficeMst As DataRowView
    ''' <summary>
    ''' Scratch sets for the detail lookups of the incoming (Aft) and outgoing (Bef) staff; each is
    ''' cleared before its handler refills it.
    ''' </summary>
    Private dsAftStaffInfo As New DataSet
    Private dsBefStaffInfo As New DataSet

    ''' <summary>
    ''' True while lists are being loaded or rebuilt, so the combo SelectedIndexChanged handlers
    ''' skip their queries; it starts True so binding during Load is ignored, and Load sets it False
    ''' only after everything is bound.
    ''' </summary>
    Private mblnLoad As Boolean = True
    ''' <summary>
    ''' Cleared by Set_SubData when the record may no longer be edited, which makes Load skip all
    ''' list setup.
    ''' </summary>
    Private mblnLoadable As Boolean = True
    Private mobjCentralOfficeCD As Object
    ''' <summary>
    ''' Receives the generated ID of an inserted row from RowUpdatedSetIdentity.
    ''' </summary>
    Private mlngAttachCD As Long


    ''' <summary>
    ''' Placeholder written to BefMod or AftMod when that side has no staff selected.
    ''' </summary>
    Private Const HENKOU_LINE As String = "────────────"
    ''' <summary>
    ''' Base query for the sub-document; Set_ModDocSub appends the ID condition, and the Yobi
    ''' columns carry the office code (Yobi1), outgoing StaffCD (Yobi2), incoming StaffCD (Yobi3)
    ''' and the finalised flag (Yobi4).
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,EntryDate From TB_NewModModDocSub"

    ''' <summary>
    ''' Marker exception: a method that has already reported an error through gErrMsg throws this,
    ''' so callers can close or abort without reporting the error a second time.
    ''' </summary>
    Private Class NewModDocSubTradingException
        Inherits System.ApplicationException

        Public Sub New()
            '基本クラスのコンストラクタをコールする
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            '基本クラスのコンストラクタをコールする
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
            '基本クラスのコンストラクタをコールする
            MyBase.New(message, innerException)
        End Sub
    End Class

    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' Must be set before the form loads: _Edit loads and updates an existing record, _Add inserts
    ''' a new one, and any other value leaves the dates empty and takes the insert path on save.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Private mlngMainAttachCD As Long
    ''' <summary>
    ''' ID of the parent TB_NewModModDocMain row; it is stored as AttachCD on the sub-record, and
    ''' that parent row's UpdateDate is refreshed on every save.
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

    ''' <summary>
    ''' Runs Set_SubData first because both list builders read the loaded record in Edit mode; if
    ''' the record cannot be edited, mblnLoadable is False and no lists are built.
    ''' </summary>
    Private Sub frmNewModDocSubTrading_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Set_SubData()
            If mblnLoadable Then
                Set_ComboBox_Office(True)
                Me.Set_Combo_StaffMst()
                Me.KeyPreview = True
                Me.mblnLoad = False
            End If
        Catch ex As NewModDocSubTradingException
            ' Detaches the office handler before closing so that closing cannot re-enter
            ' Set_Combo_StaffMst through an office selection change.
            RemoveHandler Me.cmbOfficeNM.SelectedIndexChanged, AddressOf Me.cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - frmNewModDocSubTrading_Load", ex.StackTrace, enmErrMsg.errStop, "")
            RemoveHandler Me.cmbOfficeNM.SelectedIndexChanged, AddressOf Me.cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the record into mds using the ID from pSubCD; the connection is opened and closed by
    ''' Fill itself, and both the connection and the adapter are disposed whether or not the read
    ''' succeeds.
    ''' </summary>
    Private Sub Set_ModDocSub()
        Dim dbConnect As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            ' Clearing first keeps mds at the single row for this ID, because Fill would otherwise
            ' append to the existing table.
            mds.Clear()
            dbConnect.ConnectionString = gstrCon
            ' mlngSubCD is numeric, so the concatenated condition contains only digits, e.g. "
            ' WHERE ID=57".
            da.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocSQL + " WHERE ID=" + CStr(mlngSubCD), dbConnect)
            da.Fill(mds)
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - Set_OfficeMst", ex.StackTrace, enmErrMsg.errStop, "")
            ' Set_SubData catches this with its general handler and rethrows
            ' NewModDocSubTradingException, which makes Load close the form.
            Throw New GroupCodeException
        Finally
            dbConnect.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Sets up the two date boxes according to the button event. In Edit mode a record already
    ''' marked finalised is refused; otherwise the stored ModDate and EntryDate are shown, and a
    ''' NULL column leaves its box untouched.
    ''' </summary>
    Private Sub Set_SubData()
        Try
            Me.Set_ModDocSub()
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Yobi4 holds "True" only after a save confirmed with Yes (see updateExec), so a
                ' finalised change cannot be reopened for editing.
                If mds.Tables(0).Rows(0).Item("Yobi4") = "True" Then
                    MsgBox("このデータはすでに更新済みです。" + vbCrLf + "対象のデータを確認してください。", MsgBoxStyle.Question, "確認")
                    ' The form is disposed here, and mblnLoadable tells Load not to touch the
                    ' controls afterwards.
                    Me.Dispose()
                    mblnLoadable = False
                    Exit Sub
                Else
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ModDate")) Then
                        Dim dtmModDate As DateTime = mds.Tables(0).Rows(0).Item("ModDate")
                        Me.txtModDate.Text = dtmModDate.ToLongDateString
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) Then
                        Dim dtmBefDate As DateTime = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("EntryDate"))
                        Me.TxtBefDate.Text = dtmBefDate.ToLongDateString
                    End If
                End If
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                ' A new record defaults both dates to today; updateExec later saves whatever date
                ' text is in the boxes at that point.
                Me.TxtBefDate.Text = Date.Today.ToLongDateString
                Me.txtModDate.Text = Date.Today.ToLongDateString
            Else
                '例外
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocSubTradingException
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds both staff lists for the office selected in cmbOfficeNM and fills the before and
    ''' after detail boxes. Callers set mblnLoad to True beforehand, so the staff combo handlers do
    ''' not fire during binding and this method writes the detail boxes directly. With no office
    ''' selected, it shows a message and disposes the form.
    ''' </summary>
    Private Sub Set_Combo_StaffMst()
        Dim dbConnect As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim daBefore As New OleDb.OleDbDataAdapter
        Dim daAfter As New OleDb.OleDbDataAdapter

        Try

            ' Clears rows from both staff tables so the Fill calls below do not append to the old
            ' office's staff.
            dsExecutive.Clear()

            dbConnect.ConnectionString = gstrCon

            'Staffマスタより職員取得
            If Not IsNothing(cmbOfficeNM.SelectedValue) Then
                'SQL作成
                da.SelectCommand = New OleDb.OleDbCommand("SELECT StaffCD, NM, RegistNumber1, RegistNumber2, RegistNumber3 ,StaffKana, Birthday FROM TB_StaffMst WHERE BelongCompanyCD = ? AND OfficeCD = ? ORDER BY StaffCD", dbConnect)

                ' OleDb binds "?" markers by position, so the parameters must be added in the same
                ' order as they appear in the SQL; the names are only labels.
                da.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
                da.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD

                da.SelectCommand.Parameters.Add("@OfficeCD", OleDb.OleDbType.Integer)
                da.SelectCommand.Parameters("@OfficeCD").Value = cmbOfficeNM.SelectedValue

                da.Fill(dsExecutive, "ExecutiveStaff")
                With dsExecutive.Tables("ExecutiveStaff")
                    '空行を追加
                    Dim dr As DataRow = .NewRow
                    ' A blank row with StaffCD 0 is placed first so each combo can show "no one";
                    ' updateExec and cmdSaveClose_Click treat 0 as not selected.
                    dr("StaffCD") = 0
                    dr("NM") = ""
                    dr("RegistNumber1") = DBNull.Value
                    dr("RegistNumber2") = ""
                    dr("RegistNumber3") = ""
                    dr("StaffKana") = ""
                    dr("Birthday") = DBNull.Value
                    .Rows.InsertAt(dr, 0)

                    Me.cmbExecutiveStaffCD.DataSource = dsExecutive.Tables("ExecutiveStaff")
                    Me.cmbExecutiveStaffCD.DisplayMember = "NM"
                    Me.cmbExecutiveStaffCD.ValueMember = "StaffCD"
                    ' Row 0 is the blank row, so these lines clear the incoming detail boxes (an
                    ' empty NM, StaffKana and numbers, and a NULL birthday).
                    Me.txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("RegistNumber1"))
                    Me.txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("RegistNumber2"))
                    Me.txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("RegistNumber3"))
                    Me.txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("StaffKana"))
                    If Not IsDBNull(.Rows(0).Item("Birthday")) Then
                        Dim dtmTemp As Date = .Rows(0).Item("Birthday")
                        Me.txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(dtmTemp).ToLongDateString
                    Else
                        Me.txtAfterBirthday.Text = ""
                    End If

                    'SQL作成
                    daBefore.SelectCommand = New OleDb.OleDbCommand("SELECT StaffCD, NM, RegistNumber1, RegistNumber2, RegistNumber3 ,StaffKana, Birthday FROM TB_StaffMst WHERE BelongCompanyCD = ? AND FullTimeTradingChiefFlag = ? AND OfficeCD = ? ORDER BY StaffCD", dbConnect)

                    ' Three positional markers: company, flag, then office, which matches the
                    ' WHERE clause order.
                    daBefore.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
                    daBefore.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD

                    daBefore.SelectCommand.Parameters.Add("@FullTimeTradingChiefFlag", OleDb.OleDbType.Boolean)
                    ' Only staff currently flagged as full-time chief are offered as the outgoing
                    ' person, because Yes on save clears this flag for that person.
                    daBefore.SelectCommand.Parameters("@FullTimeTradingChiefFlag").Value = True

                    daBefore.SelectCommand.Parameters.Add("@OfficeCD", OleDb.OleDbType.Integer)
                    daBefore.SelectCommand.Parameters("@OfficeCD").Value = cmbOfficeNM.SelectedValue

                    daBefore.Fill(dsExecutive, "ExecutiveStaffRetire")
                    With dsExecutive.Tables("ExecutiveStaffRetire")
                        '空行を追加
                        Dim drRetire As DataRow = .NewRow
                        drRetire("StaffCD") = 0
                        drRetire("NM") = ""
                        drRetire("RegistNumber1") = DBNull.Value
                        drRetire("RegistNumber2") = ""
                        drRetire("RegistNumber3") = ""
                        drRetire("StaffKana") = ""
                        drRetire("Birthday") = DBNull.Value
                        .Rows.InsertAt(drRetire, 0)

                        Me.cmbExecutiveRetireStaffCD.DataSource = dsExecutive.Tables("ExecutiveStaffRetire")
                        Me.cmbExecutiveRetireStaffCD.DisplayMember = "NM"
                        Me.cmbExecutiveRetireStaffCD.ValueMember = "StaffCD"
                        ' Selects the blank incoming entry; the outgoing detail boxes below are
                        ' likewise cleared from the blank row 0.
                        Me.cmbExecutiveStaffCD.SelectedIndex = 0
                        Me.txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("RegistNumber1"))
                        Me.txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("RegistNumber2"))
                        Me.txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("RegistNumber3"))
                        Me.txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(.Rows(0).Item("StaffKana"))
                        If Not IsDBNull(.Rows(0).Item("Birthday")) Then
                            Dim dtmTemp As DateTime = .Rows(0).Item("Birthday")
                            Me.txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(dtmTemp).ToLongDateString
                        Else
                            Me.txtBeforeBirthday.Text = ""
                        End If
                        ' In Edit mode the stored StaffCDs are re-selected; the combo handlers are
                        ' suppressed by mblnLoad, so the details are fetched here instead.
                        If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                            '補足ドキュメントテーブルより、表示する職員を読み込んで表示する
                            Me.cmbExecutiveRetireStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi2"))
                            Me.cmbExecutiveStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi3"))
                            ' Details are reloaded only when the selected office is the one saved
                            ' in Yobi1; after a switch to another office the boxes stay cleared
                            ' from the blank rows.
                            If mds.Tables(0).Rows(0).Item("Yobi1") = cmbOfficeNM.SelectedValue Then
                                Using clsApp As New clsApplication
                                    ' Yobi3 is the incoming StaffCD, so its details go to the
                                    ' After boxes; an empty view leaves them cleared.
                                    Dim dv As DataView = clsApp.GetStaffData(mds.Tables(0).Rows(0).Item("Yobi3"))
                                    If dv.Count > 0 Then
                                        Me.txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dv.Item(0).Item("RegistNumber1"))
                                        Me.txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dv.Item(0).Item("RegistNumber2"))
                                        Me.txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dv.Item(0).Item("RegistNumber3"))
                                        Me.txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dv.Item(0).Item("StaffKana"))
                                        If Not IsDBNull(dv.Item(0).Item("Birthday")) Then
                                            Dim dtmTemp As DateTime = dv.Item(0).Item("Birthday")
                                            Me.txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(dtmTemp).ToLongDateString
                                        Else
                                            Me.txtAfterBirthday.Text = ""
                                        End If
                                    End If

                                    ' Yobi2 is the outgoing StaffCD, shown in the Before boxes.
                                    Dim dv2 As DataView = clsApp.GetStaffData(mds.Tables(0).Rows(0).Item("Yobi2"))
                                    If dv2.Count > 0 Then
                                        Me.txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dv2.Item(0).Item("RegistNumber1"))
                                        Me.txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dv2.Item(0).Item("RegistNumber2"))
                                        Me.txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dv2.Item(0).Item("RegistNumber3"))
                                        Me.txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dv2.Item(0).Item("StaffKana"))
                                        If Not IsDBNull(dv2.Item(0).Item("Birthday")) Then
                                            Dim dtmTemp As DateTime = dv2.Item(0).Item("Birthday")
                                            Me.txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(dtmTemp).ToLongDateString
                                        Else
                                            Me.txtBeforeBirthday.Text = ""
                                        End If
                                    End If
                                End Using
                            End If
                        Else
                            '新規時はデフォルト選択は退任者の一番上なので、
                            'この時点で参照時の情報を表示
                            Me.cmbExecutiveRetireStaffCD.SelectedIndex = 0
                        End If

                    End With
                End With
            Else
                ' Reached when cmbOfficeNM has no selected value, which happens when the company
                ' has no office rows.
                MsgBox("事務所データが存在しません。" + vbCrLf + _
                       "顧客基本情報画面の「事務所情報」タブより登録してください。", MsgBoxStyle.Question, "確認")
                Me.Dispose()
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - Set_Combo_StaffMst", ex.StackTrace, enmErrMsg.errStop, "")
            ' Both Load and the office change handler receive this; Load closes the form, while
            ' the office handler reports it again.
            Throw New NewModDocSubTradingException
        Finally
            dbConnect.Dispose()
            da.Dispose()
            daBefore.Dispose()
            daAfter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Binds the company's offices to cmbOfficeNM and, when blnBindFlg is True in Edit mode,
    ''' selects the office stored in Yobi1. Binding raises SelectedIndexChanged, which the office
    ''' handler ignores because mblnLoad is still True during Load.
    ''' </summary>
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim cnCW As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim daAdapter As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter

        Try
            cnCW.ConnectionString = gstrCon

            'ComboBox設定用データの設定
            daAdapter.SelectCommand = New OleDb.OleDbCommand("Select ID, BelongCompanyCD, OfficeCD, OfficeNM, Address1 FROM TB_OfficeMst WHERE TB_OfficeMst.BelongCompanyCD = ? ORDER BY TB_OfficeMst.BelongCompanyCD", cnCW)

            'パラメータオブジェクトを作成
            Dim prmCommand As OleDb.OleDbParameter = New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)

            'パラメータオブジェクトを追加
            daAdapter.SelectCommand.Parameters.Add(prmCommand)

            ' The single parameter is supplied positionally for the one "?" in the query.
            daAdapter.Fill(ds)

            Dim dt As DataTable = ds.Tables(0)

            Me.cmbOfficeNM.DataSource = dt
            Me.cmbOfficeNM.ValueMember = "OfficeCD"
            Me.cmbOfficeNM.DisplayMember = "OfficeNM"

            ' The stored office is converted with CInt to match the integer OfficeCD values used
            ' as ValueMember.
            If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Me.cmbOfficeNM.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi1"))
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocSubTradingException
        Finally
            cnCW.Dispose()
            daAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' KeyPreview is enabled in Load, so the form sees keys before the focused control. Space in
    ''' either date box opens the date builder instead of typing, and Enter is turned into Tab to
    ''' move to the next control.
    ''' </summary>
    Private Sub frmNewModDocSubTrading_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Space And txtModDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.AllDateMode, clsCommon.enmObjectType.TextBoxType, False, clsCommon.enmCalendarType._JpDateStr)
            ElseIf e.KeyCode = Keys.Space And TxtBefDate.Focused Then
                e.Handled = True
                mclsCP.Set_DateBuilder(TxtBefDate, clsCommon.DateBuilderModeEnum.AllDateMode, clsCommon.enmObjectType.TextBoxType, False, clsCommon.enmCalendarType._JpDateStr)
            End If

            ' Handled alone does not stop the Enter key, so SendKeys injects a Tab to move focus
            ' forward.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - frmNewModDocSubTrading_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking a date box opens the same date builder that Space does.
    ''' </summary>
    Private Sub TxtBefDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBefDate.Click
        mclsCP.Set_DateBuilder(TxtBefDate, clsCommon.DateBuilderModeEnum.AllDateMode, clsCommon.enmObjectType.TextBoxType, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModDate.Click
        mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.AllDateMode, clsCommon.enmObjectType.TextBoxType, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    ''' <summary>
    ''' Rebuilds the staff lists for the newly chosen office. Setting mblnLoad first means that
    ''' clicks arriving during the rebuild, and the staff combo handlers, do nothing; the inner
    ''' Finally restores it even if Set_Combo_StaffMst throws.
    ''' </summary>
    Private Sub cmbOfficeNM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOfficeNM.SelectedIndexChanged
        Try
            ' While mblnLoad is True (during Load or an earlier rebuild), office changes are
            ' ignored.
            If Not Me.mblnLoad Then
                Me.mblnLoad = True
                Try
                    Me.Set_Combo_StaffMst()
                Finally
                    Me.mblnLoad = False
                End Try
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - cmbOfficeNM_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' Validates that at least one side is chosen, then asks a three-way question: Yes saves and
    ''' finalises, No saves without changing staff flags, and Cancel does nothing.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            ' Both values equal 0 only when the blank rows are selected on both sides, e.g.
            ' outgoing 0 and incoming 0; one real StaffCD on either side is enough to continue.
            If (cmbExecutiveRetireStaffCD.SelectedValue = 0 And cmbExecutiveStaffCD.SelectedValue = 0) Then
                '変更前値も変更後値も未選択の場合
                MsgBox("変更前あるいは変更後の職員を選択してください", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If
            Dim intMsgResult2 As Integer = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "確認")
            ' The answer is passed on so updateExec can decide the finalised flag and whether to
            ' touch TB_StaffMst.
            If intMsgResult2 = vbYes Or intMsgResult2 = vbNo Then

                updateExec(intMsgResult2)
                Me.Close()
            End If

        Catch ex As NewModDocSubTradingException
        Catch ex As Exception
            ' NewModDocSubTradingException is caught silently above because updateExec has already
            ' reported it through gErrMsg.
            gErrMsg("frmNewModDocSubTrading - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Closes only after the user confirms cancelling, and detaches the office handler first, as
    ''' Load does.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            RemoveHandler Me.cmbOfficeNM.SelectedIndexChanged, AddressOf Me.cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Handler shaped for OleDbDataAdapter.RowUpdated: after a successful insert it accepts the row
    ''' and copies the generated ID into mlngAttachCD. A failure is reported and rethrown as the
    ''' marker exception.
    ''' </summary>
    Private Sub RowUpdatedSetIdentity(ByVal sender As Object, ByVal e As OleDb.OleDbRowUpdatedEventArgs)
        Try
            If e.Status = UpdateStatus.Continue AndAlso e.StatementType = StatementType.Insert Then
                ' AcceptChanges is called before the ID is read, so the row is marked unchanged
                ' once the insert has succeeded.
                e.Row.AcceptChanges()
                mlngAttachCD = e.Row.Item("ID")
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - RowUpdatedSetIdentity", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocSubTradingException
        End Try
    End Sub

    ''' <summary>
    ''' Writes the sub-record (update when editing, insert otherwise), then touches the parent row's
    ''' UpdateDate. Only for Yes does it then update TB_StaffMst. Errors in the first phase are
    ''' reported and rethrown as the marker exception so the save stops; errors in the staff phase
    ''' are reported and swallowed, leaving the saved record in place.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Try
            Try
                If intMsgResult = vbYes Or intMsgResult = vbNo Then
                    Dim clsDB As New clsDatabase
                    Dim strsql As String
                    ' Edit updates the row identified by pSubCD; any other event inserts a new row
                    ' linked to the parent through AttachCD.
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        strsql = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note," & vbCrLf &
                                 "                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry," & vbCrLf &
                                 "                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg" & vbCrLf &
                                 "                                                       where ID=@ID"
                    Else
                        strsql = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) " & vbCrLf &
                                 "                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If

                    ' The display text goes to BefMod/AftMod and the StaffCD goes to Yobi2/Yobi3,
                    ' so the record keeps both the name and the key.
                    Dim txtBefMod As String = Me.cmbExecutiveRetireStaffCD.Text
                    Dim ValBefMod As String = Me.cmbExecutiveRetireStaffCD.SelectedValue
                    Dim txtAftMod As String = Me.cmbExecutiveStaffCD.Text
                    Dim ValAftMod As String = Me.cmbExecutiveStaffCD.SelectedValue
                    Dim notValue As Integer

                    notValue = 0


                    ' An empty text means the blank row is selected; that side is saved as the
                    ' placeholder line with code 0.
                    If txtBefMod = String.Empty Then
                        txtBefMod = HENKOU_LINE
                        ValBefMod = 0
                        notValue = 1
                    End If

                    ' If both sides are blank, this overwrites the 1 set above, so notValue ends
                    ' as 2.
                    If txtAftMod = String.Empty Then
                        txtAftMod = HENKOU_LINE
                        ValAftMod = 0
                        notValue = 2
                    End If

                    ' Worked cases for the Note code: outgoing 12, incoming blank gives 2;
                    ' outgoing blank, incoming 34 gives 1; 12 and 34 gives 3.
                    If ValAftMod > 0 And ValBefMod > 0 Then
                        notValue = 3
                    End If

                    ' Yes marks the record finalised through Yobi4, which Set_SubData later checks
                    ' to refuse editing; No leaves it editable.
                    Dim bolYobi4 As Boolean = False
                    If intMsgResult = vbYes Then
                        bolYobi4 = True
                    End If

                    ' The parameters are built with SqlClient types and passed to
                    ' clsDatabase.ExecuteScalar, unlike the OleDb reads elsewhere in this form.
                    Dim colsqlParameter As New List(Of SqlClient.SqlParameter)
                    With colsqlParameter
                        If mintEventValue = clsCommon.enmBtnEvent._Add Then
                            ' AddDate is set only when adding, because only the insert statement
                            ' names it.
                            .AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
                        End If
                        .AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                        ' Only the update statement uses @ID; the insert lets the table assign the
                        ' key.
                        .AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                        .AddSqlParameter(New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 10
                        .AddSqlParameter(New SqlClient.SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                        .AddSqlParameter(New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "専任の取引士の変更"
                        .AddSqlParameter(New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = txtBefMod
                        .AddSqlParameter(New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = txtAftMod
                        ' Text that does not parse as a date saves NULL for ModDate, whereas the
                        ' entry date below falls back to the current time.
                        .AddSqlParameter(New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(Me.txtModDate.Text), Me.txtModDate.Text, DBNull.Value)
                        .AddSqlParameter(New SqlClient.SqlParameter("@Note", SqlDbType.NVarChar)).Value = notValue
                        .AddSqlParameter(New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(Me.TxtBefDate.Text), Me.TxtBefDate.Text, Date.Now)
                        ' Yobi1 stores the selected OfficeCD, which Set_ComboBox_Office re-selects
                        ' and Set_Combo_StaffMst compares on the next edit.
                        .AddSqlParameter(New SqlClient.SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbOfficeNM.SelectedValue
                        .AddSqlParameter(New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = ValBefMod
                        .AddSqlParameter(New SqlClient.SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = ValAftMod
                        ' Stored through an NVarChar parameter, the Boolean becomes the text that
                        ' Set_SubData compares with "True".
                        .AddSqlParameter(New SqlClient.SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = bolYobi4
                        .AddSqlParameter(New SqlClient.SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                        .AddSqlParameter(New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                        .AddSqlParameter(New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                        .AddSqlParameter(New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                        .AddSqlParameter(New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                        .AddSqlParameter(New SqlClient.SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                        .AddSqlParameter(New SqlClient.SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                        .AddSqlParameter(New SqlClient.SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value
                    End With
                    ' The sub-record is written before the parent row is touched, so a failure
                    ' here skips the parent update and the staff changes.
                    clsDB.ExecuteScalar(strsql, colsqlParameter)


                    'ドキュメント作成テーブル（TB_NewModModDocMain）を更新する
                    strsql = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"

                    colsqlParameter.Clear()
                    With colsqlParameter
                        ' The parent row is the one passed in through pAttachCD.
                        .AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngMainAttachCD
                        .AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    End With

                    clsDB.ExecuteScalar(strsql, colsqlParameter)
                    Me.Close()

                End If
            Catch ex As NewModDocSubTradingException
                Throw
            Catch ex As DBConcurrencyException
                gErrMsg("frmNewModDocSubTrading - cmdSaveClose_Click", _
                        gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                ' The concurrency error is reported with its own message, then wrapped so that the
                ' outer handler rethrows it instead of reporting it again.
                Throw New NewModDocSubTradingException(ex.Message, ex)
            Catch ex As Exception
                gErrMsg("frmNewModDocSubTrading - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New NewModDocSubTradingException(ex.Message, ex)
            End Try

            ' The flags are swapped only on Yes: the outgoing person loses
            ' FullTimeTradingChiefFlag and the incoming one gains it, so both staff lists change
            ' the next time they are loaded.
            If intMsgResult = vbYes Then
                Try
                    Dim clsDB As New clsDatabase
                    Dim strsql As String
                    strsql = "update TB_StaffMst set FullTimeTradingChiefFlag=@FullTimeTradingChiefFlag where StaffCD=@StaffCD"

                    ' A side left as the blank row (StaffCD 0) leaves its staff row unchanged.
                    If Not cmbExecutiveRetireStaffCD.SelectedValue = 0 Then

                        Dim colsqlParameter As New List(Of SqlClient.SqlParameter)
                        With colsqlParameter
                            ' The same statement is reused with a fresh parameter list for each
                            ' person; this first call clears the flag for the outgoing staff
                            ' member.
                            .AddSqlParameter(New SqlClient.SqlParameter("@FullTimeTradingChiefFlag", SqlDbType.Bit)).Value = False
                            .AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbExecutiveRetireStaffCD.SelectedValue
                        End With

                        clsDB.ExecuteScalar(strsql, colsqlParameter)

                    End If

                    ' This call sets the flag for the incoming staff member, so afterwards that
                    ' person appears in the outgoing list.
                    If Not cmbExecutiveStaffCD.SelectedValue = 0 Then

                        Dim colsqlParameter As New List(Of SqlClient.SqlParameter)
                        With colsqlParameter
                            .AddSqlParameter(New SqlClient.SqlParameter("@FullTimeTradingChiefFlag", SqlDbType.Bit)).Value = True
                            .AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbExecutiveStaffCD.SelectedValue
                        End With

                        clsDB.ExecuteScalar(strsql, colsqlParameter)

                    End If
                Catch ex As NewModDocSubTradingException
                Catch ex As DBConcurrencyException
                    ' Failures in the staff phase are only reported, so the caller still closes
                    ' the form even though the flags may be unchanged.
                    gErrMsg("frmNewModDocSubTrading - cmdSaveClose_Click", _
                            gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                Catch ex As Exception
                    gErrMsg("frmNewModDocSubTrading - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                End Try
            End If
        Catch ex As NewModDocSubTradingException
            ' Lets the marker exception reach cmdSaveClose_Click, where it is caught silently.
            Throw
        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Both search buttons share this handler; the button's Name selects which combo the result
    ''' goes to in Go_FormStaffMstSearch.
    ''' </summary>
    Private Sub btnSearchStaff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearchStaff.Click, btnSearchRetireStaff.Click
        Dim btnName As Button = sender
        Dim strBtnName As String = btnName.Name
        Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD, strBtnName)
    End Sub


    ''' <summary>
    ''' Opens the staff search dialog for the company and, unless it was cancelled, selects the
    ''' chosen StaffCD in the matching combo. The person is accepted only if they are in that
    ''' combo's loaded list; otherwise a message is shown and the selection is left as it was.
    ''' </summary>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm _
                                     , ByVal lngCD As Long, ByVal strBtnNM As String)
        Try
            Dim frm As New frmAddStaffSearch
            frm.FormInfo = intFrom
            frm.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            ' The dialog is modal, so its result properties are read only after it closes.
            frm.ShowDialog()

            'キャンセルでない かつ 顧客CDがある場合は画面移動
            If Not frm.IsCancel Then
                lngCD = frm.StaffCDInfo

                If strBtnNM = "btnSearchRetireStaff" Then

                    ' The search result must be one of the current chiefs of the selected office
                    ' to become the outgoing person.
                    Dim dr2() As DataRow = dsExecutive.Tables("ExecutiveStaffRetire").Select("StaffCD ='" & frm.drStaffMstInfo.Item("StaffCD") & "'")
                    'コントロール変更
                    If dr2.Count > 0 Then
                        ' mblnLoad is False here, so this selection triggers the handler that
                        ' fills the Before detail boxes.
                        Me.cmbExecutiveRetireStaffCD.SelectedValue = frm.drStaffMstInfo.Item("StaffCD")
                    Else
                        MsgBox("選択した職員は対象事務所の専任の取引士ではありません。" + vbCrLf + _
                            "職員データを確認してください。", MsgBoxStyle.Question, "確認")
                    End If

                ElseIf strBtnNM = "btnSearchStaff" Then

                    ' The incoming person must be one of the selected office's staff loaded into
                    ' "ExecutiveStaff".
                    Dim dr() As DataRow = dsExecutive.Tables("ExecutiveStaff").Select("StaffCD ='" & frm.drStaffMstInfo.Item("StaffCD") & "'")
                    'コントロール変更
                    If dr.Count > 0 Then
                        Me.cmbExecutiveStaffCD.SelectedValue = frm.drStaffMstInfo.Item("StaffCD")
                    Else
                        MsgBox("選択した職員は対象事務所の職員ではありません。" + vbCrLf + _
                           "または既に専任の取引士となっている職員です。" + vbCrLf + _
                           "職員データを確認してください。", MsgBoxStyle.Question, "確認")
                    End If
                End If
            End If

            ' Reached on both the cancel and accept paths, so the dialog is disposed either way
            ' unless an exception occurs first.
            frm.Dispose()

        Catch ex As Exception
            gErrMsg("frmNewModDocSubTrading - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the details of the selected incoming staff member into the After boxes. Selecting the
    ''' blank row (StaffCD 0) matches no staff row, so the boxes are cleared.
    ''' </summary>
    Private Sub cmbExecutiveStaffCD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExecutiveStaffCD.SelectedIndexChanged
        Dim dbConnect As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            ' Skipped while lists are being rebuilt; Set_Combo_StaffMst fills the boxes itself at
            ' that time.
            If Not mblnLoad Then
                dsAftStaffInfo.Clear()
                dbConnect.ConnectionString = gstrCon
                da.SelectCommand = New OleDb.OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3 FROM TB_StaffMst WHERE StaffCD = ?", dbConnect)
                ' The single positional parameter carries the selected StaffCD.
                Dim prmCommand1 As OleDb.OleDbParameter = New OleDb.OleDbParameter("@StaffCD", Me.cmbExecutiveStaffCD.SelectedValue)
                da.SelectCommand.Parameters.Add(prmCommand1)
                da.Fill(dsAftStaffInfo)
                ' Only the first matching row is used.
                If dsAftStaffInfo.Tables(0).Rows.Count > 0 Then
                    Me.txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("RegistNumber1"))
                    Me.txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("RegistNumber2"))
                    Me.txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("RegistNumber3"))
                    Me.txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("StaffKana"))
                    If Not IsDBNull(dsAftStaffInfo.Tables(0).Rows(0).Item("Birthday")) Then
                        Dim dtmTemp As Date = dsAftStaffInfo.Tables(0).Rows(0).Item("Birthday")
                        Me.txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(dtmTemp).ToLongDateString
                    Else
                        Me.txtAfterBirthday.Text = ""
                    End If
                Else
                    ' With no matching row, all incoming detail boxes are emptied.
                    Me.txtAfterRegistNumber1.Text = ""
                    Me.txtAfterRegistNumber2.Text = ""
                    Me.txtAfterRegistNumber3.Text = ""
                    Me.txtAfterExecutiveStaffKana.Text = ""
                    Me.txtAfterBirthday.Text = ""
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - cmbExecutiveStaffCD_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            dbConnect.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the incoming handler for the outgoing side: it fills or clears the Before boxes from
    ''' TB_StaffMst using the selected StaffCD, and does nothing while mblnLoad is True.
    ''' </summary>
    Private Sub cmbExecutiveRetireStaffCD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExecutiveRetireStaffCD.SelectedIndexChanged
        Dim dbConnect As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            If Not mblnLoad Then
                dsBefStaffInfo.Clear()
                dbConnect.ConnectionString = gstrCon
                da.SelectCommand = New OleDb.OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3 FROM TB_StaffMst WHERE StaffCD = ?", dbConnect)
                Dim prmCommand1 As OleDb.OleDbParameter = New OleDb.OleDbParameter("@StaffCD", Me.cmbExecutiveRetireStaffCD.SelectedValue)
                da.SelectCommand.Parameters.Add(prmCommand1)
                da.Fill(dsBefStaffInfo)
                If dsBefStaffInfo.Tables(0).Rows.Count > 0 Then
                    Me.txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("RegistNumber1"))
                    Me.txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("RegistNumber2"))
                    Me.txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("RegistNumber3"))
                    Me.txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("StaffKana"))
                    If Not IsDBNull(dsBefStaffInfo.Tables(0).Rows(0).Item("Birthday")) Then
                        Dim dtmTemp As Date = dsBefStaffInfo.Tables(0).Rows(0).Item("Birthday")
                        Me.txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(dtmTemp).ToLongDateString
                    Else
                        Me.txtBeforeBirthday.Text = ""
                    End If
                Else
                    Me.txtBeforeRegistNumber1.Text = ""
                    Me.txtBeforeRegistNumber2.Text = ""
                    Me.txtBeforeRegistNumber3.Text = ""
                    Me.txtBeforeExecutiveStaffKana.Text = ""
                    Me.txtBeforeBirthday.Text = ""
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - cmbExecutiveRetireStaffCD_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            dbConnect.Dispose()
            da.Dispose()
        End Try
    End Sub
End Class
