''' <summary>
''' Edits one sub record in TB_NewModModDocSub that pairs a staff member leaving the servant role
''' with one taking it, inside one office of the current company. Load reads the saved record in
''' edit mode, binds the office list and then binds two staff lists for the chosen office. The
''' after-side list holds staff whose DecreeNo2ServantFlag is False and the before-side list holds
''' staff whose flag is True, and each list starts with a placeholder row whose StaffCD is 0. The
''' mblnLoad flag keeps the combo change handlers from querying while those lists are being bound.
''' Saving writes the record, refreshes the main record's UpdateDate and, only when the user answers
''' Yes, swaps the two staff members' flags in TB_StaffMst.
''' </summary>
Public Class frmNewModDocSubEmployee
    ''' <summary>
    ''' mclsCP supplies the null-to-text conversion used to fill the detail boxes and the date
    ''' builder opened from the two date boxes.
    ''' </summary>
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    ''' <summary>
    ''' mds holds the TB_NewModModDocSub row read by Set_ModDocSub. Edit mode reads Rows(0) from it
    ''' in Set_SubData, Set_ComboBox_Office and Set_Combo_StaffMst, so Set_SubData must run before
    ''' the other two.
    ''' </summary>
    Dim mds As New DataSet
    ''' <summary>
    ''' ds receives the company's office list, which is bound to cmbOfficeNM with OfficeCD as the
    ''' value and OfficeNM as the text.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' dsExecutive holds the two staff tables for the selected office: ExecutiveStaff for the after
    ''' side and ExecutiveStaffRetire for the before side. The staff combos bind to these tables,
    ''' and Go_FormStaffMstSearch checks search results against them.
    ''' </summary>
    Dim dsExecutive As New DataSet 'New
    Dim mdrvOfficeMst As DataRowView

    ''' <summary>
    ''' These two sets are scratch space for the one-row detail lookups in the staff combo handlers.
    ''' Each is cleared before its lookup, so Tables(0) holds only the latest row.
    ''' </summary>
    Private dsAftStaffInfo As New DataSet
    Private dsBefStaffInfo As New DataSet
    ''' <summary>
    ''' mblnLoad starts as True so that binding the combos during Load does not start detail
    ''' lookups. cmbOfficeNM_SelectedIndexChanged sets it to True again while it rebinds the staff
    ''' lists.
    ''' </summary>
    Private mblnLoad As Boolean = True
    ''' <summary>
    ''' Set_SubData sets mblnLoadable to False when the record has already been applied. Load then
    ''' stops before binding any combo.
    ''' </summary>
    Private mblnLoadable As Boolean = True
    Private mobjCentralOfficeCD As Object
    Private mlngAttachCD As Int64
    ''' <summary>
    ''' When one side of the change is empty, this line of box-drawing characters is stored as that
    ''' side's name in BefMod or AftMod.
    ''' </summary>
    Private Const HENKOU_LINE As String = "────────────"

    ''' <summary>
    ''' Set_ModDocSub appends a WHERE on ID to this base query. In the row, Yobi1 holds the office
    ''' code, Yobi2 the before staff code, Yobi3 the after staff code and Yobi4 the Yes flag, as
    ''' written by updateExec.
    ''' </summary>
    Dim mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,EntryDate From TB_NewModModDocSub"

    ''' <summary>
    ''' _Edit reads and updates an existing row. _Add fills both date boxes with today's date, and
    ''' updateExec takes its insert branch for any value other than _Edit.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' This value is stored as the sub record's AttachCD. It is also the ID of the
    ''' TB_NewModModDocMain row whose UpdateDate is refreshed after every save.
    ''' </summary>
    Private mlngMainAttachCD As Int64
    ''' <summary>
    ''' In edit mode this is the ID of the sub record that is loaded and then updated.
    ''' </summary>
    Private mlngSubCD As Int64

    ''' <summary>
    ''' btnEvent, pAttachCD and pSubCD must be set before the form is shown. Load reads them to
    ''' choose between add and edit and to find the record.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Int64
        Set(value As Int64)
            mlngMainAttachCD = value
        End Set
    End Property

    Public WriteOnly Property pSubCD() As Int64
        Set(value As Int64)
            mlngSubCD = value
        End Set
    End Property

#Region "新旧対照表記録　変更対象の使用人　Load"
    ''' <summary>
    ''' A failure in any of the three setup calls ends in one of the two Catch blocks below, and
    ''' both close the form.
    ''' </summary>
    Private Sub frmNewModDocSubEmployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try

            ' Order matters here. Set_SubData reads the saved record into mds, Set_ComboBox_Office
            ' then selects the saved office from Yobi1, and Set_Combo_StaffMst filters staff by
            ' that selected office.
            Call Set_SubData()

            If Not mblnLoadable Then Exit Sub

            Call Set_ComboBox_Office(True)
            Call Set_Combo_StaffMst()

            'キー設定
            Me.KeyPreview = True
            ' Only from here on do combo changes trigger lookups. Until now mblnLoad kept the
            ' SelectedIndexChanged handlers idle while the combos were bound.
            mblnLoad = False

        Catch ex As NewModDocSubEmployeeException
            ' mblnLoad is still True on this path, so the handler would skip its reload anyway.
            RemoveHandler cmbOfficeNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        Catch ex As Exception
            ' Only this general branch logs. The NewModDocSubEmployeeException branch above does
            ' not, because the method that threw that exception has already logged the error.
            gErrMsg("frmNewModDocSubEmployee - frmNewModDocSubEmployee_Load", ex.StackTrace)
            RemoveHandler cmbOfficeNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        End Try

    End Sub
#End Region

#Region "新旧対照表記録　変更対象の使用人　SetDataSet"
    ''' <summary>
    ''' Fills mds with the row whose ID is mlngSubCD. It runs in both modes, but mds is read only in
    ''' edit mode, so in add mode an empty result does no harm.
    ''' </summary>
    Private Sub Set_ModDocSub()

        Try
            Dim mcnDB As New OleDb.OleDbConnection
            Dim macMod As New OleDb.OleDbDataAdapter

            Try
                ' Clearing mds first keeps a repeated fill from adding a second copy of the row,
                ' which would leave Rows(0) stale.
                mds.Clear()
                mcnDB.ConnectionString = gstrCon

                ' mlngSubCD is Int64, so the concatenated WHERE carries only digits.
                macMod.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, mcnDB)
                ' Fill opens the closed connection itself and closes it again when it is done, so
                ' the Finally block only has to dispose the objects.
                macMod.Fill(mds)

            Catch ex As Exception
                gErrMsg("frmNewModDocSubEmployee - Set_OfficeMst", ex.StackTrace)
                ' Whatever fails here, Load receives NewModDocSubEmployeeException from the outer
                ' Catch and closes the form.
                Throw New GroupCodeException
            Finally
                mcnDB.Dispose()
                macMod.Dispose()
            End Try

        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - Set_OfficeMst", ex.StackTrace)
            Throw New NewModDocSubEmployeeException
        End Try
    End Sub
#End Region

    Private Sub Set_SubData()

        Try
            ' In edit mode the record for mlngSubCD must exist. A missing row makes Rows(0) throw,
            ' which leaves as NewModDocSubEmployeeException and closes the form.
            Call Set_ModDocSub()


            'データが存在しすでに一度更新されていれば、警告メッセージを出す
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Records saved with Yes have already changed DecreeNo2ServantFlag in TB_StaffMst.
                ' Such a record is not reopened, and Load stops through mblnLoadable.
                If mds.Tables(0).Rows(0)("Yobi4") = "True" Then
                    ' The message is shown before the dispose so the user learns why the form does
                    ' not open.
                    MsgBox("このデータはすでに更新済みです。" & vbCrLf & "対象のデータを確認してください。", vbQuestion, "確認")
                    ' The form is disposed here, and mblnLoadable tells Load to stop before any
                    ' combo is bound.
                    Me.Dispose()
                    mblnLoadable = False
                    Exit Sub
                End If


                ' When ModDate is DBNull, the box keeps whatever text it already had, and
                ' updateExec later turns text that IsDate rejects into the current time.
                If Not IsDBNull(mds.Tables(0).Rows(0)("ModDate")) Then
                    Dim dtmModDate As Date = CType(mds.Tables(0).Rows(0)("ModDate"), Date)
                    ' ToLongDateString formats the date in the current culture, which is the same
                    ' culture IsDate in updateExec uses to parse the text back.
                    txtModDate.Text = dtmModDate.ToLongDateString
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("EntryDate")) Then
                    Dim dtmBeforeEmploymentDate As Date = CType(mds.Tables(0).Rows(0)("EntryDate"), Date)
                    TxtBefDate.Text = dtmBeforeEmploymentDate.ToLongDateString
                End If

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                ' New records start with today's date in both date boxes.
                txtModDate.Text = Date.Today.ToLongDateString
                TxtBefDate.Text = Date.Today.ToLongDateString
            Else
                '無し
            End If


        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - Set_SubData", ex.StackTrace)
            ' This covers every failure in edit-mode setup, including a missing row for mlngSubCD.
            ' Load then closes the form.
            Throw New NewModDocSubEmployeeException
        End Try

    End Sub


#Region "新旧対照表記録　変更対象の使用人　Combo　Bind"
    ''' <summary>
    ''' Rebuilds both staff lists for the office shown in cmbOfficeNM and fills the five detail
    ''' boxes on each side. It is called from Load and from the office change handler, and both
    ''' callers keep mblnLoad True while it runs, so the staff handlers stay idle and this method
    ''' sets the boxes itself.
    ''' </summary>
    Private Sub Set_Combo_StaffMst()

        Dim mcnShomu As New OleDb.OleDbConnection
        Dim macShomu As New OleDb.OleDbDataAdapter
        Dim macShomu2 As New OleDb.OleDbDataAdapter
        Dim macStaff As New OleDb.OleDbDataAdapter


        Try
            mcnShomu.ConnectionString = gstrCon

            ' Clear empties both named tables, including the placeholder rows, so refilling for
            ' another office neither keeps the old staff nor stacks a second placeholder.
            dsExecutive.Clear() 'New

            ' SelectedValue is Nothing when the company has no office rows, and that case goes to
            ' the message in the Else branch.
            If Not IsNothing(cmbOfficeNM.SelectedValue) Then
                ' The after-side candidates are staff in this company and office whose
                ' DecreeNo2ServantFlag is still False.
                macShomu.SelectCommand = New OleDb.OleDbCommand("SELECT StaffCD, NM,RegistNumber1,RegistNumber2,RegistNumber3,StaffKana,Birthday FROM TB_StaffMst " &
                    "WHERE BelongCompanyCD = ? AND DecreeNo2ServantFlag = ? AND OfficeCD = ? " &
                    "ORDER BY StaffCD", mcnShomu)

                macShomu.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
                macShomu.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
                macShomu.SelectCommand.Parameters.Add("@DecreeNo2ServantFlag", OleDb.OleDbType.Boolean)
                macShomu.SelectCommand.Parameters("@DecreeNo2ServantFlag").Value = False
                macShomu.SelectCommand.Parameters.Add("@OfficeCD", OleDb.OleDbType.Integer)
                macShomu.SelectCommand.Parameters("@OfficeCD").Value = cmbOfficeNM.SelectedValue
                ' The first call creates the ExecutiveStaff table. Later calls fill the same table
                ' again after the Clear above.
                macShomu.Fill(dsExecutive, "ExecutiveStaff")

                Dim mdtShomu As DataTable = dsExecutive.Tables("ExecutiveStaff") 'New
                Dim mdrShomu As DataRow

                mdrShomu = mdtShomu.NewRow()
                ' This placeholder row with StaffCD 0 and an empty name stands for "not selected".
                ' An empty before side means an appointment and an empty after side means a
                ' retirement. The save check, the note code and the master update all test for
                ' this 0.
                mdrShomu("StaffCD") = 0			'コード
                mdrShomu("NM") = ""
                mdrShomu("RegistNumber1") = DBNull.Value
                mdrShomu("RegistNumber2") = ""
                mdrShomu("RegistNumber3") = ""
                mdrShomu("StaffKana") = ""
                mdrShomu("Birthday") = DBNull.Value
                ' Inserting the placeholder at index 0 makes SelectedIndex 0 mean "not selected".
                ' It also means the Rows(0) reads below show the placeholder's blank values, and
                ' its DBNull birthday empties the birthday box.
                mdtShomu.Rows.InsertAt(mdrShomu, 0)

                'コンボボックスにバインド
                cmbExecutiveStaffCD.DataSource = mdtShomu 'New
                cmbExecutiveStaffCD.DisplayMember = "NM" 'New
                cmbExecutiveStaffCD.ValueMember = "StaffCD" 'New

                '使用人変更後の登録番号
                txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(mdtShomu.Rows(0)("RegistNumber1"))
                txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(mdtShomu.Rows(0)("RegistNumber2"))
                txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(mdtShomu.Rows(0)("RegistNumber3"))

                '使用人変更後のフリガナ
                txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(mdtShomu.Rows(0)("StaffKana"))

                '使用人の変更後生年月日
                If Not IsDBNull(mdtShomu.Rows(0)("Birthday")) Then
                    Dim dtmBirthday As Date = CType(mdtShomu.Rows(0)("Birthday"), Date)
                    txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(dtmBirthday).ToLongDateString
                Else
                    txtAfterBirthday.Text = ""
                End If

                ' The before-side candidates are staff in this company and office whose
                ' DecreeNo2ServantFlag is already True.
                macShomu2.SelectCommand = New OleDb.OleDbCommand("SELECT StaffCD, NM,RegistNumber1,RegistNumber2,RegistNumber3,StaffKana,Birthday FROM TB_StaffMst " &
                    "WHERE BelongCompanyCD = ? AND DecreeNo2ServantFlag = ? AND OfficeCD = ? " &
                    "ORDER BY StaffCD", mcnShomu)

                macShomu2.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
                macShomu2.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
                macShomu2.SelectCommand.Parameters.Add("@DecreeNo2ServantFlag", OleDb.OleDbType.Boolean)
                macShomu2.SelectCommand.Parameters("@DecreeNo2ServantFlag").Value = True
                macShomu2.SelectCommand.Parameters.Add("@OfficeCD", OleDb.OleDbType.Integer)
                macShomu2.SelectCommand.Parameters("@OfficeCD").Value = cmbOfficeNM.SelectedValue
                macShomu2.Fill(dsExecutive, "ExecutiveStaffRetire")

                Dim mdtShomuR As DataTable = dsExecutive.Tables("ExecutiveStaffRetire")
                Dim mdrShomuR As DataRow

                mdrShomuR = mdtShomuR.NewRow()
                mdrShomuR("StaffCD") = 0		'コード
                mdrShomuR("NM") = ""
                mdrShomuR("RegistNumber1") = DBNull.Value
                mdrShomuR("RegistNumber2") = ""
                mdrShomuR("RegistNumber3") = ""
                mdrShomuR("StaffKana") = ""
                mdrShomuR("Birthday") = DBNull.Value
                ' The before side gets its own placeholder at index 0, so either side can be left
                ' unselected.
                mdtShomuR.Rows.InsertAt(mdrShomuR, 0)

                'コンボボックスにバインド
                cmbExecutiveRetireStaffCD.DataSource = mdtShomuR
                cmbExecutiveRetireStaffCD.DisplayMember = "NM"
                cmbExecutiveRetireStaffCD.ValueMember = "StaffCD"

                ' This resets the after side to the placeholder. Because mblnLoad is True, no
                ' detail lookup runs.
                cmbExecutiveStaffCD.SelectedIndex = 0

                '使用人変更前の登録番号
                txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(mdtShomuR.Rows(0)("RegistNumber1"))
                txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(mdtShomuR.Rows(0)("RegistNumber2"))
                txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(mdtShomuR.Rows(0)("RegistNumber3"))

                '使用人変更前のフリガナ
                txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(mdtShomuR.Rows(0)("StaffKana"))

                '使用人の変更前生年月日
                If Not IsDBNull(mdtShomuR.Rows(0)("Birthday")) Then
                    Dim dtmBirthday As Date = CType(mdtShomuR.Rows(0)("Birthday"), Date)
                    txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(dtmBirthday).ToLongDateString
                Else
                    txtBeforeBirthday.Text = ""
                End If

                '編集の場合、すでに登録があれば表示する
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then

                    ' Yobi2 holds the before staff code and Yobi3 the after staff code, as written
                    ' by updateExec.
                    cmbExecutiveRetireStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi2"))
                    cmbExecutiveStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi3"))

                    '選択されている事務所が保存された事務所と同じ場合にデータ取得
                    If mds.Tables(0).Rows(0)("Yobi1") = cmbOfficeNM.SelectedValue Then

                        ' Saved details are shown only when the office on screen is the saved
                        ' office. After the user switches to another office, the detail boxes keep
                        ' the placeholder values set above.
                        Using clsApplication As New clsApplication
                            '保存されている使用人変更後のデータを検索
                            Dim drvStaffSearch As DataView = clsApplication.GetStaffData(CType(mds.Tables(0).Rows(0)("Yobi3"), Integer))

                            ' When GetStaffData returns no row for the saved after code, the
                            ' after-side boxes keep the placeholder values.
                            If drvStaffSearch.Count > 0 Then
                                '使用人変更後の登録番号
                                txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(drvStaffSearch(0)("RegistNumber1"))
                                txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(drvStaffSearch(0)("RegistNumber2"))
                                txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(drvStaffSearch(0)("RegistNumber3"))

                                '使用人変更後のフリガナ
                                txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(drvStaffSearch(0)("StaffKana"))

                                '使用人の変更後生年月日
                                If Not IsDBNull(drvStaffSearch(0)("Birthday")) Then
                                    Dim dtmBirthday As Date = CType(drvStaffSearch(0)("Birthday"), Date)
                                    txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(dtmBirthday).ToLongDateString
                                Else
                                    txtAfterBirthday.Text = ""
                                End If

                            End If

                            ' The before side is looked up the same way, using the code saved in
                            ' Yobi2.
                            Dim drvStaffSearchRetire As DataView = clsApplication.GetStaffData(CType(mds.Tables(0).Rows(0)("Yobi2"), Integer))

                            If drvStaffSearchRetire.Count > 0 Then
                                '使用人変更前の登録番号
                                txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(drvStaffSearchRetire(0)("RegistNumber1"))
                                txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(drvStaffSearchRetire(0)("RegistNumber2"))
                                txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(drvStaffSearchRetire(0)("RegistNumber3"))

                                '使用人変更前のフリガナ
                                txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(drvStaffSearchRetire(0)("StaffKana"))

                                '使用人の変更前生年月日
                                If Not IsDBNull(drvStaffSearchRetire(0)("Birthday")) Then
                                    Dim dtmBirthday As Date = CType(drvStaffSearchRetire(0)("Birthday"), Date)
                                    txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(dtmBirthday).ToLongDateString
                                Else
                                    txtBeforeBirthday.Text = ""
                                End If

                            End If

                        End Using

                    End If

                Else
                    ' In add mode both staff combos start at their placeholders.
                    cmbExecutiveRetireStaffCD.SelectedIndex = 0
                End If

            Else
                ' With no office for the company there is nothing to filter staff by, so the form
                ' is disposed after the message.
                MsgBox("事務所データが存在しません。" & vbCrLf & "顧客基本情報画面の「事務所情報」タブより登録してください。", vbQuestion, "確認")
                Me.Dispose()
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - Set_Combo_StaffMst", ex.StackTrace)
            Throw New NewModDocSubEmployeeException
        Finally
            ' The Finally block also runs on the no-office path and after a failure.
            mcnShomu.Dispose()
            macShomu.Dispose()
            macShomu2.Dispose()
            macStaff.Dispose()
        End Try
    End Sub
#End Region


#Region "Function 事務所データ　会社名リスト設定"
    ''' <summary>
    ''' Binds the company's offices to cmbOfficeNM. When blnBindFlg is True and the form is in edit
    ''' mode, it also selects the saved office. Load calls it with True.
    ''' </summary>
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim mcnShomu As New OleDb.OleDbConnection
        Dim macShomu As New OleDb.OleDbDataAdapter

        Try

            mcnShomu.ConnectionString = gstrCon

            macShomu.SelectCommand = New OleDb.OleDbCommand("Select ID, BelongCompanyCD, OfficeCD, OfficeNM, Address1 " & _
                "FROM TB_OfficeMst WHERE TB_OfficeMst.BelongCompanyCD = ? " & _
                "ORDER BY TB_OfficeMst.BelongCompanyCD", mcnShomu)
            Dim mprm As OleDb.OleDbParameter = New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            macShomu.SelectCommand.Parameters.Add(mprm)

            macShomu.Fill(ds)
            Dim mdt As DataTable = ds.Tables(0)
            ' Assigning DataSource can raise SelectedIndexChanged. mblnLoad is still True here, so
            ' that handler does nothing.
            cmbOfficeNM.DataSource = mdt 'New

            cmbOfficeNM.ValueMember = "OfficeCD" 'New
            cmbOfficeNM.DisplayMember = "OfficeNM" 'New

            ' The saved office is selected while mblnLoad is still True, so the office change
            ' handler does not reload staff here. Load calls Set_Combo_StaffMst right after.
            If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Yobi1 holds the office code as text, and CInt turns it into the integer OfficeCD
                ' that the combo's values use.
                cmbOfficeNM.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi1"))
            End If


        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - Set_ComboBox_Office", ex.StackTrace)
            Throw New NewModDocSubEmployeeException
        Finally
            mcnShomu.Dispose()
            macShomu.Dispose()
        End Try

    End Sub
#End Region

#Region "KeyDownイベント"
    ''' <summary>
    ''' Space opens the date builder on either date box, and Enter moves focus on as Tab would.
    ''' Errors here are logged with errResumeNext, so typing can continue after a failure.
    ''' </summary>
    Private Sub frmNewModDocSubEmployee_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Space on either date box opens the date builder instead of typing a space.
            If e.KeyCode = Keys.Space And txtModDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.CurrentDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            ElseIf e.KeyCode = Keys.Space And TxtBefDate.Focused = True Then
                e.Handled = True
                Call mclsCP.Set_DateBuilder(TxtBefDate, clsCommon.DateBuilderModeEnum.CurrentDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If

            'Enterキーの場合、tabキーとして動作するように設定
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' SendKeys puts a Tab keystroke in the queue, which moves focus to the next
                ' control in tab order.
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - frmNewModDocSubEmployee_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
#End Region

#Region "日付入力カレンダー表示"
    ''' <summary>
    ''' A click opens the same date builder that Space opens, so either the mouse or the keyboard
    ''' reaches it.
    ''' </summary>
    Private Sub TxtBefDate_Click(sender As Object, e As EventArgs) Handles TxtBefDate.Click
        Call mclsCP.Set_DateBuilder(TxtBefDate, clsCommon.DateBuilderModeEnum.CurrentDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtModDate_Click(sender As Object, e As EventArgs) Handles txtModDate.Click
        Call mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.CurrentDate, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub
#End Region

    Private Sub cmbOfficeNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOfficeNM.SelectedIndexChanged
        Try
            '一括リスト設定
            If mblnLoad = False Then
                ' mblnLoad stays True while the staff lists are rebound, so the two staff combo
                ' handlers skip their own lookups. Set_Combo_StaffMst fills the detail boxes
                ' directly instead.
                mblnLoad = True
                Call Set_Combo_StaffMst()
                mblnLoad = False
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - cmbOfficeNM_SelectedIndexChanged", ex.StackTrace)
            ' Resetting the flag here keeps a failed rebind from leaving the staff handlers idle
            ' for the rest of the session.
            mblnLoad = False
        End Try
    End Sub

#Region "登録ボタンClickイベント"
    ''' <summary>
    ''' Validates the choice, asks Yes/No/Cancel, and then hands off to updateExec. If updateExec
    ''' throws NewModDocSubEmployeeException, the form stays open.
    ''' </summary>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click

        Try
            '従前の使用人と変更後の使用人が両方とも未選択ならば登録しない
            If cmbExecutiveRetireStaffCD.SelectedValue = 0 And cmbExecutiveStaffCD.SelectedValue = 0 Then
                MsgBox("変更前あるいは変更後の職員を選択してください", vbQuestion, "確認")
                Exit Sub
            End If

            '確認メッセージ
            Dim msgResult As Integer
            ' vbOKCancel (1) plus vbAbortRetryIgnore (2) adds up to 3, the Yes/No/Cancel button
            ' set, so the box offers Yes, No and Cancel. Yes saves the record and also moves the
            ' flags in the staff master, No saves the record only, and Cancel returns without
            ' saving.
            msgResult = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", vbOKCancel + vbAbortRetryIgnore + vbQuestion, "確認")


            '「はい」または「いいえ」で登録
            If msgResult = vbYes Or msgResult = vbNo Then
                ' msgResult is passed on because updateExec uses it to decide whether the staff
                ' master is also changed.
                Call updateExec(msgResult)

                ' This is reached only when updateExec returns normally. A failure in its first
                ' stage skips this line.
                Me.Close()
            End If

        Catch ex As NewModDocSubEmployeeException
            ' 登録できなかった場合は画面を閉じない
        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
#End Region

#Region "やめるボタンClickイベント"
    ''' <summary>
    ''' The form closes only when gMsgbox returns True for the cancel-confirmation question.
    ''' </summary>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Saves in two stages. Stage one writes the sub record and refreshes the main record's
    ''' UpdateDate, and any failure in it is rethrown as NewModDocSubEmployeeException. Stage two
    ''' runs only for Yes and updates DecreeNo2ServantFlag for the chosen staff.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Dim mcnFree As clsDatabase

        Try
            Try
                If intMsgResult = vbYes Or intMsgResult = vbNo Then

                    ' clsDatabase runs each statement with the SqlClient parameter list built
                    ' below, through ExecuteScalar.
                    mcnFree = New clsDatabase
                    Dim strSql As String
                    '編集モードの場合
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        'データテーブル編集
                        strSql = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
                    Else
                        'データテーブル追加
                        strSql = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"

                    End If

                    'SQLパラメータ追加
                    Dim cmSubCommand As List(Of SqlClient.SqlParameter) = New List(Of SqlClient.SqlParameter)

                    ' The combo text is the staff name, and the placeholder's name is empty.
                    ' SelectedValue is the StaffCD, which is 0 for the placeholder.
                    Dim strBefMod As String = cmbExecutiveRetireStaffCD.Text '変更前の使用人名
                    Dim strBefModCD As String = cmbExecutiveRetireStaffCD.SelectedValue
                    Dim strAftMod As String = cmbExecutiveStaffCD.Text '変更後の使用人名
                    Dim strAftModCD As String = cmbExecutiveStaffCD.SelectedValue
                    Dim intNote = 0
                    ' The placeholder's empty text marks a missing side. Note becomes 1 when only
                    ' the before side is empty, 2 when only the after side is empty, and 3 when
                    ' both are set. Both sides empty never reaches here because cmdSaveClose_Click
                    ' refuses it.
                    If strBefMod = String.Empty Then
                        ' HENKOU_LINE is written to BefMod or AftMod in place of the missing name.
                        strBefMod = HENKOU_LINE
                        strBefModCD = 0
                        intNote = 1
                    End If

                    If strAftMod = String.Empty Then
                        strAftMod = HENKOU_LINE
                        strAftModCD = 0
                        intNote = 2
                    End If
                    ' The codes are strings compared with 0 through late-bound conversion. For
                    ' example, before 7 and after 15 gives "7" > 0 and "15" > 0, so Note becomes
                    ' 3. With the before side empty and after 15, Note stays 1 because "0" > 0 is
                    ' false.
                    If strAftModCD > 0 And strBefModCD > 0 Then
                        intNote = 3
                    End If

                    'ボタン選択で表示色を設定
                    Dim blnColor As Boolean = False
                    ' blnColor records whether the user chose Yes, and it is saved as Yobi4.
                    If intMsgResult = vbYes Then
                        blnColor = True
                    End If

                    ' Only the insert statement has an AddDate column, so an edit keeps the
                    ' original AddDate.
                    If mintEventValue = clsCommon.enmBtnEvent._Add Then
                        Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = Date.Now
                    End If
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = Date.Now
                    ' @ID supplies mlngSubCD for the update's WHERE clause.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    ' Every record saved from this form gets ModType 9 and the same fixed Submit
                    ' title.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 9
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "政令第2条の2の使用人の変更"
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = strBefMod
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = strAftMod
                    ' Text that IsDate rejects is replaced by the current time rather than
                    ' stopping the save, and EntryDate below is treated the same way.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, Date.Now)
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Note", SqlDbType.NVarChar)).Value = intNote
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(TxtBefDate.Text), TxtBefDate.Text, Date.Now)
                    ' The selected office code is stored in Yobi1, and Set_ComboBox_Office selects
                    ' it again on the next edit.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbOfficeNM.SelectedValue
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = strBefModCD
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = strAftModCD
                    ' Yes stores True here and No stores False. Set_SubData compares Yobi4 with
                    ' the text "True" and will not reopen such a record, so a record that already
                    ' changed the staff master cannot be edited again.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = blnColor
                    ' PrtNo, Entry, DescribedBelow, KbnType, ModJudgmentCD and ConvDataFlg are
                    ' always written as NULL from this form, so an edit clears any values they
                    ' held.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    '添付資料
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                    ' The sub record is written first. If this statement throws, the main record
                    ' and the staff master are left untouched.
                    mcnFree.ExecuteScalar(strSql, cmSubCommand)

                    '添付資料の更新日時を更新
                    strSql = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"

                    ' The list is cleared so the same list can carry the two parameters of the
                    ' main-record update.
                    cmSubCommand.Clear()
                    ' The main record is found by mlngMainAttachCD, which is the same value stored
                    ' in the sub record's AttachCD.
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngMainAttachCD
                    Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = Date.Now

                    mcnFree.ExecuteScalar(strSql, cmSubCommand)

                    Me.Close()
                End If

            Catch ex As NewModDocSubEmployeeException
                'エラーの場合、一旦コミットせずにロールバックの後削除する
            Catch ex As DBConcurrencyException
                ' A concurrency failure is logged and rethrown, so the staff master stage is
                ' skipped and cmdSaveClose keeps the form open.
                gErrMsg("frmNewModDocSubEmployee - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
                ' 排他エラーはそれ以降の処理ができないため、Resume Nextしない
                Throw New NewModDocSubEmployeeException
            Catch ex As Exception
                gErrMsg("frmNewModDocSubEmployee - cmdSaveClose_Click", ex.StackTrace)
                ' 不明なエラーの場合、使用人マスタは書き換えずに中断する
                Throw New NewModDocSubEmployeeException
            End Try

            '「はい」ならば、使用人マスタのデータも書き換える
            If intMsgResult = vbYes Then
                ' On Yes, the flags move so that the next load lists the before staff among the
                ' after-side candidates and the after staff among the before-side candidates. For
                ' example, after staff 15 saved with Yes gets flag True and appears in
                ' ExecutiveStaffRetire from then on.
                Try
                    'データテーブル編集
                    Dim mcnStaffDB As New clsDatabase
                    Dim strSql As String

                    ' One statement text serves both staff. Only the flag value and StaffCD differ
                    ' between the two runs.
                    strSql = "update TB_StaffMst set DecreeNo2ServantFlag=@DecreeNo2ServantFlag where StaffCD=@StaffCD"

                    ' A placeholder on the before side means there is no retiring staff member, so
                    ' no row is cleared.
                    If Not cmbExecutiveRetireStaffCD.SelectedValue = 0 Then
                        Dim cmSubCommand As List(Of SqlClient.SqlParameter) = New List(Of SqlClient.SqlParameter)

                        Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@DecreeNo2ServantFlag", SqlDbType.Bit)).Value = False
                        Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbExecutiveRetireStaffCD.SelectedValue

                        mcnStaffDB.ExecuteScalar(strSql, cmSubCommand)
                    End If

                    ' A placeholder on the after side means there is no appointed staff member, so
                    ' no row is set.
                    If Not cmbExecutiveStaffCD.SelectedValue = 0 Then
                        Dim cmSubCommand As List(Of SqlClient.SqlParameter) = New List(Of SqlClient.SqlParameter)
                        Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@DecreeNo2ServantFlag", SqlDbType.Bit)).Value = True
                        Aldevo.Extensions.SqlParameterExtension.AddSqlParameter(cmSubCommand, New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbExecutiveStaffCD.SelectedValue
                        mcnStaffDB.ExecuteScalar(strSql, cmSubCommand)
                    End If

                Catch ex As NewModDocSubEmployeeException
                    'エラーの場合、一旦コミットせずにロールバックの後削除する
                Catch ex As DBConcurrencyException
                    ' Errors in this stage are logged but not rethrown. cmdSaveClose still closes
                    ' the form even though the sub record already holds Yobi4 True.
                    gErrMsg("frmNewModDocSubEmployee - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
                    ' 排他エラーはそれ以降の処理ができないため、Resume Nextしない
                Catch ex As Exception
                    gErrMsg("frmNewModDocSubEmployee - cmdSaveClose_Click", ex.StackTrace)
                    ' 不明なエラーの場合、とりあえず次処理へ
                End Try
            End If

        Catch ex As NewModDocSubEmployeeException
            ' The exception is rethrown unchanged so cmdSaveClose catches it silently and keeps
            ' the form open.
            Throw
        Catch ex As Exception
            ' Any other error is logged with errResumeNext and not rethrown, so cmdSaveClose goes
            ' on to close the form.
            gErrMsg("frmNewModDocSubEmployee - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 検索ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btnSearchStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchStaff.Click, btnSearchRetireStaff.Click
        ' Both search buttons share this handler, and the button's name decides which side
        ' receives the chosen staff.
        Dim btnCd As Button = CType(sender, Button)
        Dim mstrBtnNm As String = btnCd.Name
        ' The company code is passed both as lngCD and through gCompanyInfo, and
        ' Go_FormStaffMstSearch reads gCompanyInfo for the dialog.
        Call Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD, mstrBtnNm)
    End Sub

    ''' <summary>
    ''' Opens frmAddStaffSearch modally for the company. The chosen staff member is accepted only if
    ''' that StaffCD is in the dsExecutive table for the side named by strBtnNM.
    ''' </summary>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Int64, ByVal strBtnNM As String)
        Try
            Dim objFormStaffMstSearchInfo As frmAddStaffSearch
            objFormStaffMstSearchInfo = New frmAddStaffSearch
            objFormStaffMstSearchInfo.FormInfo = intFrom
            objFormStaffMstSearchInfo.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            objFormStaffMstSearchInfo.ShowDialog()
            ' When the dialog is cancelled, neither combo changes.
            If objFormStaffMstSearchInfo.IsCancel = False Then
                lngCD = objFormStaffMstSearchInfo.StaffCDInfo
                If strBtnNM = "btnSearchRetireStaff" Then
                    ' Only staff already in the list for this office and side can be selected.
                    ' Otherwise a message is shown and the combo keeps its value.
                    Dim dra() As DataRow = dsExecutive.Tables("ExecutiveStaffRetire").Select("StaffCD ='" & objFormStaffMstSearchInfo.drStaffMstInfo("StaffCD") & "'")
                    ' dra is empty when the chosen staff member is not in this office's
                    ' before-side list. For example, a staff member whose flag is still False is
                    ' refused here.
                    If dra.Count > 0 Then
                        cmbExecutiveRetireStaffCD.SelectedValue = objFormStaffMstSearchInfo.drStaffMstInfo("StaffCD")
                    Else
                        MsgBox("選択した職員は対象事務所の使用人ではありません。" & vbCrLf &
                               "職員データを確認してください。", vbQuestion, "確認")
                    End If
                ElseIf strBtnNM = "btnSearchStaff" Then
                    ' The after side refuses staff from another office and staff whose flag is
                    ' already True, and the message names both causes.
                    Dim dra() As DataRow = dsExecutive.Tables("ExecutiveStaff").Select("StaffCD ='" & objFormStaffMstSearchInfo.drStaffMstInfo("StaffCD") & "'")
                    If dra.Count > 0 Then
                        cmbExecutiveStaffCD.SelectedValue = objFormStaffMstSearchInfo.drStaffMstInfo("StaffCD")
                    Else
                        MsgBox("選択した職員は対象事務所の職員ではありません。" & vbCrLf &
                               "または既に使用人となっている職員です。" & vbCrLf &
                               "職員データを確認してください。", vbQuestion, "確認")
                    End If
                End If
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            objFormStaffMstSearchInfo.Dispose()
        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
#Region "使用人変更後コンボセレクトイベント"
    ''' <summary>
    ''' After Load, a change of the after-side selection reads that staff member's kana, birthday
    ''' and three registration numbers from TB_StaffMst and shows them.
    ''' </summary>
    Private Sub cmbExecutiveStaffCD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExecutiveStaffCD.SelectedIndexChanged
        Dim mcnTemp As New OleDb.OleDbConnection
        Dim mcmTemp As New OleDb.OleDbDataAdapter


        Try

            ' This is skipped while loading or rebinding (mblnLoad True), because
            ' Set_Combo_StaffMst fills these boxes itself then.
            If mblnLoad = False Then

                dsAftStaffInfo.Clear()

                mcnTemp.ConnectionString = gstrCon

                '選択されている使用人の情報を取得
                mcmTemp.SelectCommand = New OleDb.OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3 " &
                                                         "FROM TB_StaffMst WHERE StaffCD = ?", mcnTemp)
                ' The selected StaffCD is passed as the OleDb positional parameter that fills the
                ' ? placeholder.
                Dim mprm As OleDb.OleDbParameter = New OleDb.OleDbParameter("@StaffCD", cmbExecutiveStaffCD.SelectedValue)

                mcmTemp.SelectCommand.Parameters.Add(mprm)
                mcmTemp.Fill(dsAftStaffInfo)

                '使用人情報があれば表示
                If (dsAftStaffInfo.Tables(0).Rows.Count > 0) Then

                    '使用人変更後の登録番号
                    txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0)("RegistNumber1"))
                    txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0)("RegistNumber2"))
                    txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0)("RegistNumber3"))

                    '使用人変更後のフリガナ
                    txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0)("StaffKana"))

                    '使用人変更後の生年月日
                    If Not IsDBNull(dsAftStaffInfo.Tables(0).Rows(0)("Birthday")) Then
                        Dim dtmBirthday As Date = CType(dsAftStaffInfo.Tables(0).Rows(0)("Birthday"), Date)
                        txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(dtmBirthday).ToLongDateString
                    Else
                        txtAfterBirthday.Text = ""
                    End If
                Else
                    ' When the lookup returns no row, all five after-side boxes are emptied so no
                    ' old staff data is left showing.
                    txtAfterRegistNumber1.Text = ""
                    txtAfterRegistNumber2.Text = ""
                    txtAfterRegistNumber3.Text = ""
                    txtAfterExecutiveStaffKana.Text = ""
                    txtAfterBirthday.Text = ""
                End If

            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - cmbExecutiveStaffCD_SelectedIndexChanged", ex.StackTrace)
        Finally
            ' The connection and adapter are disposed even when the handler skips its lookup or
            ' the lookup fails.
            mcnTemp.Dispose()
            mcmTemp.Dispose()
        End Try
    End Sub
#End Region

#Region "使用人変更前コンボセレクトイベント"
    ''' <summary>
    ''' This handler does the same for the before side, writing into the txtBefore boxes and using
    ''' dsBefStaffInfo.
    ''' </summary>
    Private Sub cmbExecutiveRetireStaffCD_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbExecutiveRetireStaffCD.SelectedIndexChanged
        Dim mcnTemp As New OleDb.OleDbConnection
        Dim mcmTemp As New OleDb.OleDbDataAdapter


        Try

            ' This is skipped while loading or rebinding, as in the after-side handler.
            If mblnLoad = False Then

                dsBefStaffInfo.Clear()

                mcnTemp.ConnectionString = gstrCon

                '選択されている使用人の情報を取得
                mcmTemp.SelectCommand = New OleDb.OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3 " &
                                                         "FROM TB_StaffMst WHERE StaffCD = ?", mcnTemp)
                ' The parameter takes the before-side combo's SelectedValue.
                Dim mprm As OleDb.OleDbParameter = New OleDb.OleDbParameter("@StaffCD", cmbExecutiveRetireStaffCD.SelectedValue)

                mcmTemp.SelectCommand.Parameters.Add(mprm)
                mcmTemp.Fill(dsBefStaffInfo)

                '使用人情報があれば表示
                If (dsBefStaffInfo.Tables(0).Rows.Count > 0) Then

                    '使用人変更前の登録番号
                    txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber1"))
                    txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber2"))
                    txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber3"))

                    '使用人変更前のフリガナ
                    txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("StaffKana"))

                    '使用人変更前の生年月日
                    If Not IsDBNull(dsBefStaffInfo.Tables(0).Rows(0)("Birthday")) Then
                        Dim dtmBirthday As Date = CType(dsBefStaffInfo.Tables(0).Rows(0)("Birthday"), Date)
                        txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(dtmBirthday).ToLongDateString
                    Else
                        txtBeforeBirthday.Text = ""
                    End If
                Else
                    ' When the lookup returns no row, all five before-side boxes are emptied.
                    txtBeforeRegistNumber1.Text = ""
                    txtBeforeRegistNumber2.Text = ""
                    txtBeforeRegistNumber3.Text = ""
                    txtBeforeExecutiveStaffKana.Text = ""
                    txtBeforeBirthday.Text = ""
                End If

            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubEmployee - cmbExecutiveRetireStaffCD_SelectedIndexChanged", ex.StackTrace)
        Finally
            mcnTemp.Dispose()
            mcmTemp.Dispose()
        End Try
    End Sub
#End Region

#Region " ｴﾗｰ処理 "
    ''' <summary>
    ''' This is thrown to make Load close the form, or a failed save keep it open, and the catcher
    ''' shows no further error.
    ''' </summary>
    Private Class NewModDocSubEmployeeException
        Inherits System.ApplicationException

        ''' <summary>
        ''' Every Throw in this form uses this parameterless constructor. The catchers test only the
        ''' exception's type and never its message.
        ''' </summary>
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
#End Region

End Class
