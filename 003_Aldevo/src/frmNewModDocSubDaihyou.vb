' A Windows form that records a change of company representative as a row in TB_NewModModDocSub
' and can also apply that change to the staff master and company info. On load, Set_Combo_StaffMst
' binds the staff and job-title combos. Set_SubData then fills the "before" fields from the
' company's applicant-flagged staff row, and in edit mode Set_SubEditData overwrites them from the
' saved row. The caller must set btnEvent, pAttachCD and pSubCD before the form loads, because
' loading and saving both read them. Saving asks a Yes/No/Cancel question and hands the answer to
' updateExec. Reads go through OleDb with gstrCon, and writes go through clsDatabase with
' SqlClient parameters.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class frmNewModDocSubDaihyou
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared helper used for null/empty conversions and for the date-picker popup on the two date
    ''' boxes.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Thrown by the loaders only after gErrMsg has already reported the cause, so Load can close
    ''' the form without showing a second message.
    ''' </summary>
    Private Class NewModDocSubDaihyouException : Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, _
                ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Private ds As New DataSet
    ''' <summary>
    ''' Holds the company's staff rows with ApplicantFlag 'True'; the first row becomes the current
    ''' ("before") representative.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the saved TB_NewModModDocSub row, loaded only in edit mode and read by
    ''' Set_SubEditData.
    ''' </summary>
    Private dsEdit As New DataSet
    ''' <summary>
    ''' Holds two tables, ExecutiveStaff and ExecutiveNM, that back the combos; the staff search
    ''' dialog also checks its picks against ExecutiveStaff.
    ''' </summary>
    Private dsExecutive As New DataSet
    Private mdrvCompanyInfo As DataRowView
    ''' <summary>
    ''' Base query without a filter; Set_SubData appends " WHERE ID=" and the sub code to load one
    ''' saved row.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,EntryDate From TB_NewModModDocSub"

    Private dsAftDaihyouInfo As New DataSet
    ''' <summary>
    ''' Stays True until Load finishes, so selection changes raised while combos are bound or preset
    ''' do not trigger the per-staff lookup in cmbAftDaihyouNM_SelectedIndexChanged.
    ''' </summary>
    Private mblnLoad As Boolean = True

    '画面の処理状態
    Private mintEventValue As clsCommon.enmBtnEvent

    Dim mlngAttachCD As Long    'データNo
    Dim mlngSubCD As Long       'サブデータNo

    ''' <summary>
    ''' _Edit makes loading read the saved row and saving issue an UPDATE; _Add defaults both dates
    ''' to today and saving issues an INSERT with AddDate.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Parent document ID: it is written to AttachCD, and its TB_NewModModDocMain row gets a new
    ''' UpdateDate on every save.
    ''' </summary>
    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngAttachCD = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the sub-document row, used to load it in edit mode and as the WHERE key of the UPDATE.
    ''' </summary>
    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property


    ''' <summary>
    ''' Combos are bound first because Set_SubEditData sets SelectedValue on them, which needs their
    ''' data sources in place. KeyPreview lets the form's KeyDown see keys before the focused
    ''' control does. mblnLoad is cleared last so that user selections trigger lookups from then on.
    ''' </summary>
    Private Sub frmNewModDocSubDaihyou_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Set_Combo_StaffMst()
            Set_SubData()
            txtDaihyoStaffCDBef.Visible = False
            Me.KeyPreview = True
            mblnLoad = False
        Catch ex As NewModDocSubDaihyouException
            Me.Close()

        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - frmNewModDocSubDaihyou_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub

    Private Sub frmNewModDocSubDaihyou_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try
            ' While txtSubmit has focus, keys pass through untouched; Enter is not turned into
            ' Tab.
            If txtSubmit.Focused Then Exit Sub

            ' Space in either date box opens the date builder instead of typing a space.
            If e.KeyCode = Keys.Space And TxtModDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(TxtModDate)
            ElseIf e.KeyCode = Keys.Space And TxtBefDate.Focused = True Then
                e.Handled = True
                mclsCP.Set_DateBuilder(TxtBefDate)
            End If

            ' Enter moves focus to the next control by sending a Tab keystroke.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - frmNewModDocSubDaihyou_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub TxtBefDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBefDate.Click
        mclsCP.Set_DateBuilder(TxtBefDate)
    End Sub

    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtModDate.Click
        mclsCP.Set_DateBuilder(TxtModDate)
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the YesNoCancel style, so the dialog
            ' shows Yes, No and Cancel. Cancel returns neither Yes nor No and nothing is saved.
            Dim intMsgResult As Integer = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or _
                                              MsgBoxStyle.Question, "確認")
            ' Both Yes and No save the change record; updateExec applies it to TB_StaffMst and
            ' TB_CompanyInfo only for Yes.
            If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                updateExec(intMsgResult)
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ' [キャンセル]ボタン　イベントハンドラ
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form closes only if the user confirms the cancel prompt.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Loads the current representative into the "before" fields, then either loads the saved row
    ''' (edit) or defaults the dates (add). Any query failure is reported and rethrown as
    ''' NewModDocSubDaihyouException, which closes the form.
    ''' </summary>
    Private Sub Set_SubData()
        Dim conn As New OleDbConnection()
        Dim AddAdp As New OleDbDataAdapter()

        Try
            'ConnectionStringプロパティ設定
            Call ds.Clear()
            conn.ConnectionString = gstrCon
            'SQL文の設定
            AddAdp.SelectCommand = New OleDbCommand("SELECT DaihyouExecutive,DaihyouNM FROM TB_CompanyInfo " & _
                                                        "WHERE CompanyCD = " & gCompanyInfo.lngCompanyCD, conn)
            'データの取得
            AddAdp.Fill(ds)
        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - Set_SubData", ex.StackTrace)
            Throw New NewModDocSubDaihyouException
        Finally
            ' The Finally disposes conn and the adapter. Each later block sets ConnectionString
            ' again and builds a new SelectCommand before reusing them; Fill opens and closes the
            ' connection itself.
            conn.Dispose()
            AddAdp.Dispose()
        End Try
        Try
            Call mds.Clear()
            conn.ConnectionString = gstrCon
            'SQL文の設定
            AddAdp.SelectCommand = New OleDbCommand("SELECT NM,ExecutiveNM,StaffCD,RegistNumber1,RegistNumber2,RegistNumber3,StaffKana,Birthday FROM TB_StaffMst " & _
                                                        "WHERE BelongCompanyCD = " & gCompanyInfo.lngCompanyCD & " AND ApplicantFlag='True'", conn)
            'データの取得
            AddAdp.Fill(mds)
        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - Set_SubData", ex.StackTrace)
            Throw New NewModDocSubDaihyouException
        Finally
            conn.Dispose()
            AddAdp.Dispose()
        End Try
        ' With no applicant-flagged staff, only a warning is shown and the before fields stay
        ' empty. The form still opens.
        If Not (mds.Tables(0).Rows.Count > 0) Then
            MsgBox("代表者が設定されていません。" & vbCrLf & _
                   "顧客基本情報より代表者を設定してください。", MsgBoxStyle.Question, "確認")
        Else
            ' Only the first row is used, even if several staff of the company carry ApplicantFlag
            ' 'True'.
            txtDaihyouNM.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("NM"))
            cmbDaihyouExecutive.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("ExecutiveNM"))
            ' This hidden box carries the before representative's staff code into updateExec.
            ' There it is looked up, stored as Yobi3 and used to clear that person's
            ' ApplicantFlag.
            txtDaihyoStaffCDBef.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("StaffCD"))
            txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("RegistNumber1"))
            txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("RegistNumber2"))
            txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("RegistNumber3"))
            txtBefDaihyouNMKana.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0).Item("StaffKana"))
            ' A null Birthday is shown as an empty box instead of failing the Date conversion.
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Birthday")) Then
                Dim [cdate] As Date = mds.Tables(0).Rows(0).Item("Birthday")
                txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty([cdate]).ToLongDateString
            Else
                txtBeforeBirthday.Text = ""
            End If
        End If
        ' The submitted-item text is always this fixed value, whatever the mode.
        txtSubmit.Text = "代表者の変更"
        ' The sub code is concatenated into the SQL as a number. Set_SubEditData reads Rows(0), so
        ' a missing ID ends in its Catch and closes the form.
        If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            Try
                Call dsEdit.Clear()
                conn.ConnectionString = gstrCon
                'SQL文の設定
                AddAdp.SelectCommand = New OleDbCommand(mstrNewModDocSQL & _
                                            " WHERE ID=" & mlngSubCD, conn)
                'データの取得
                AddAdp.Fill(dsEdit)
            Catch ex As Exception
                gErrMsg("frmNewModDocSubDaihyou - Set_SubData", ex.StackTrace)
                Throw New NewModDocSubDaihyouException
            Finally
                conn.Dispose()
                AddAdp.Dispose()
            End Try
            Set_SubEditData()
        ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
            ' Modes other than Add and Edit leave both date boxes empty.
            TxtModDate.Text = System.DateTime.Today.ToLongDateString
            TxtBefDate.Text = System.DateTime.Today.ToLongDateString
        Else
        End If
    End Sub

    ''' <summary>
    ''' Restores a saved record onto the form. Yobi1/Yobi2 hold the before/after job-title codes and
    ''' Yobi3/Yobi4 the before/after staff codes, the same mapping updateExec writes. Registration
    ''' numbers, kana and birthdays are re-read from the staff master, not from the saved row.
    ''' </summary>
    Private Sub Set_SubEditData()
        Try
            txtDaihyouNM.Text = mclsCP.gvarNullToEmpty(dsEdit.Tables(0).Rows(0).Item("BefMod"))
            ' Assigning Text selects the combo item whose name matches. The selection-changed
            ' lookup is skipped because mblnLoad is still True.
            cmbAftDaihyouNM.Text = dsEdit.Tables(0).Rows(0).Item("AftMod")
            ' Concatenating "" turns DBNull into "" and Val("") gives 0, so a null code selects
            ' value 0. A stored "12" selects job code 12.
            cmbDaihyouExecutive.SelectedValue = CInt(Val(dsEdit.Tables(0).Rows(0).Item("Yobi1") & ""))
            cmbAftDaihyouExecutive.SelectedValue = CInt(Val(dsEdit.Tables(0).Rows(0).Item("Yobi2") & ""))

            'データチェンジ
            If Not IsDBNull(dsEdit.Tables(0).Rows(0).Item("Moddate")) Then
                Dim [cdate] As Date = dsEdit.Tables(0).Rows(0).Item("Moddate")
                TxtModDate.Text = [cdate].ToLongDateString
            End If
            If Not IsDBNull(dsEdit.Tables(0).Rows(0).Item("EntryDate")) Then
                Dim [cdate] As Date = dsEdit.Tables(0).Rows(0).Item("EntryDate")
                TxtBefDate.Text = [cdate].ToLongDateString
            End If

            ' GetStaffData is read at Item(0); a staff code with no row throws, and the Catch
            ' turns that into NewModDocSubDaihyouException.
            Using clsApp As New clsApplication
                Dim dvStaff As DataView = clsApp.GetStaffData(dsEdit.Tables(0).Rows(0).Item("Yobi4"))
                txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dvStaff.Item(0).Item("RegistNumber1"))
                txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dvStaff.Item(0).Item("RegistNumber2"))
                txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dvStaff.Item(0).Item("RegistNumber3"))
                txtAftDaihyouNMKana.Text = mclsCP.gvarNullToEmpty(dvStaff.Item(0).Item("StaffKana"))
                If Not IsDBNull(dvStaff.Item(0).Item("Birthday")) Then
                    Dim [cdate] As Date = dvStaff.Item(0).Item("Birthday")
                    txtAfterBirthday.Text = mclsCP.gvarNullToEmpty([cdate]).ToLongDateString
                Else
                    txtAfterBirthday.Text = ""
                End If

                Dim dvBefStaff As DataView = clsApp.GetStaffData(dsEdit.Tables(0).Rows(0).Item("Yobi3"))
                txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dvBefStaff.Item(0).Item("RegistNumber1"))
                txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dvBefStaff.Item(0).Item("RegistNumber2"))
                txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dvBefStaff.Item(0).Item("RegistNumber3"))
                txtBefDaihyouNMKana.Text = mclsCP.gvarNullToEmpty(dvBefStaff.Item(0).Item("StaffKana"))
                If Not IsDBNull(dvBefStaff.Item(0).Item("Birthday")) Then
                    Dim [cdate] As Date = dvBefStaff.Item(0).Item("Birthday")
                    txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty([cdate]).ToLongDateString
                Else
                    txtBeforeBirthday.Text = ""
                End If
            End Using

        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - Set_SubEditData", ex.StackTrace)
            Throw New NewModDocSubDaihyouException
        End Try
    End Sub

    ''' <summary>
    ''' Called once from Load. It fills the company's staff list for the "after" combo and the
    ''' job-title list for both title combos. The after-side detail boxes are filled from the first
    ''' staff row, since the handler is gated off during load.
    ''' </summary>
    Private Sub Set_Combo_StaffMst()
        Dim conn As New OleDbConnection()
        Dim stafAdp As New OleDbDataAdapter()
        Dim jobAdp As New OleDbDataAdapter()
        Try
            Call dsExecutive.Clear()
            conn.ConnectionString = gstrCon

            dsExecutive.Tables.Add("ExecutiveStaff")
            dsExecutive.Tables.Add("ExecutiveNM")

            'SQL文の設定
            stafAdp.SelectCommand = New OleDbCommand("SELECT StaffCD, NM,RegistNumber1,RegistNumber2,RegistNumber3,StaffKana,Birthday FROM TB_StaffMst " & _
                                        "WHERE BelongCompanyCD = ? ORDER BY StaffCD", conn)

            ' OleDb uses positional ? markers, so the parameter name is only a label; order is
            ' what binds it.
            stafAdp.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
            stafAdp.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
            stafAdp.Fill(dsExecutive, "ExecutiveStaff")

            ' Binding selects index 0 and raises SelectedIndexChanged, but mblnLoad is True. That
            ' is why the detail boxes below are filled directly from row 0.
            cmbAftDaihyouNM.DataSource = dsExecutive.Tables("ExecutiveStaff")
            cmbAftDaihyouNM.DisplayMember = "NM"
            cmbAftDaihyouNM.ValueMember = "StaffCD"

            ' A company with no staff rows makes Rows(0) throw, which closes the form through the
            ' Catch.
            txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("RegistNumber1"))
            txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("RegistNumber2"))
            txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("RegistNumber3"))
            txtAftDaihyouNMKana.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("StaffKana"))
            If Not IsDBNull(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("Birthday")) Then
                Dim [cdate] As Date = dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("Birthday")
                txtAfterBirthday.Text = mclsCP.gvarNullToEmpty([cdate]).ToLongDateString
            Else
                txtAfterBirthday.Text = ""
            End If

            'SQL文の設定
            jobAdp.SelectCommand = New OleDbCommand("SELECT JobNMCD, JobNM FROM TB_JobNMMst " & _
                                                    "ORDER BY ID", conn)
            'データの取得
            jobAdp.Fill(dsExecutive, "ExecutiveNM")

            cmbDaihyouExecutive.DataSource = dsExecutive.Tables("ExecutiveNM")
            cmbDaihyouExecutive.DisplayMember = "JobNM"
            cmbDaihyouExecutive.ValueMember = "JobNMCD"

            ' A copy gives the after-title combo its own data source. Two combos bound to the same
            ' table in one BindingContext would move their selection together.
            Dim ExecutiveNM As DataTable = dsExecutive.Tables("ExecutiveNM").Copy()
            cmbAftDaihyouExecutive.DataSource = ExecutiveNM
            cmbAftDaihyouExecutive.DisplayMember = "JobNM"
            cmbAftDaihyouExecutive.ValueMember = "JobNMCD"

        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - Set_Combo_StaffMst", ex.StackTrace)
            Throw New NewModDocSubDaihyouException
        Finally
            conn.Dispose()
            stafAdp.Dispose()
            jobAdp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Looks up one staff row and returns Birthday when the flag is True, or StaffKana when it is
    ''' False, as text. It returns the string "False" when no after representative is selected. An
    ''' intStaffCD of 0 means "use the after combo's SelectedValue". The return type is Object
    ''' because no As clause is given.
    ''' </summary>
    Public Function Set_Executive(ByVal blnJobNMCD As Boolean, Optional intStaffCD As Integer = 0)

        Try
            Dim conn As New OleDbConnection
            Dim staffAdp As New OleDbDataAdapter()
            Dim strKana As String
            Dim dsStaffKana As New DataSet

            Dim staffsql As String = "SELECT TB_StaffMst.StaffKana,TB_JobNMMst.JobNMCD,TB_StaffMst.Birthday " & _
                                     "FROM TB_StaffMst" & _
                                     " LEFT JOIN TB_JobNMMst" & _
                                     " ON TB_StaffMst.ExecutiveNM = TB_JobNMMst.JobNM" & _
                                     " WHERE StaffCD = ?"
            ' This check runs even when an explicit intStaffCD is passed, so the before lookup
            ' also stops when the after combo has no selection.
            If IsNothing(cmbAftDaihyouNM.SelectedValue) Then
                MsgBox("変更後の代表者が選択されていません。" & vbCrLf & _
                       "入力データを確認してください。", MsgBoxStyle.Question, "確認")
                Return "False"
            End If

            conn.ConnectionString = gstrCon
            staffAdp.SelectCommand = New OleDbCommand(staffsql, conn)

            staffAdp.SelectCommand.Parameters.Add("@StaffCD", OleDb.OleDbType.Integer)
            If intStaffCD = 0 Then
                staffAdp.SelectCommand.Parameters("@StaffCD").Value = cmbAftDaihyouNM.SelectedValue
            Else
                staffAdp.SelectCommand.Parameters("@StaffCD").Value = intStaffCD
            End If

            staffAdp.Fill(dsStaffKana)

            ' Fill creates a table even for zero rows, so this test passes then too. An unknown
            ' staff code reaches Rows(0), throws, and is rethrown as NewModDocSubDaihyouException.
            If dsStaffKana.Tables.Count > 0 Then
                If blnJobNMCD Then
                    strKana = mclsCP.gvarNullToEmpty(dsStaffKana.Tables(0).Rows(0)("Birthday"))
                Else
                    strKana = mclsCP.gvarNullToEmpty(dsStaffKana.Tables(0).Rows(0)("StaffKana"))
                End If
            Else
                strKana = String.Empty
            End If

            Return strKana
        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - Set_Executive", ex.StackTrace)
            Throw New NewModDocSubDaihyouException
        End Try

    End Function

    ''' <summary>
    ''' For Yes or No it first writes the sub-document row and touches the parent row, returning
    ''' early if that fails. For Yes it then rewrites the two TB_StaffMst rows and the
    ''' TB_CompanyInfo row. Both successful paths end by closing the form.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Try
            If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                Dim cls As New clsDatabase
                ' Birthday text of the before representative. An empty hidden code goes through
                ' gvarEmptyToZero to 0, so Set_Executive falls back to the after combo's staff
                ' code instead.
                Dim strExecutiveKanaBef As String = Set_Executive(True, CInt(mclsCP.gvarEmptyToZero(txtDaihyoStaffCDBef.Text)))

                ' "False" means no after representative is chosen; Set_Executive has already shown
                ' the message.
                If strExecutiveKanaBef = "False" Then
                    Exit Sub
                End If

                Dim strExecutiveKana As String = Set_Executive(True)

                If strExecutiveKana = "False" Then
                    Exit Sub
                End If

                'TB_NewModModDocSubに変更後を追加する
                'TB_StaffMstの代表者を更新する
                'TB_CompanyInfoの会社情報を更新する（該当会社の代表者を変更後の代表者にする。
                Try

                    Dim strSQL As String
                    ' INSERT is the default; edit mode swaps in an UPDATE keyed on @ID. Both
                    ' statements use the same named parameters.
                    strSQL = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@Yobi6,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        strSQL = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,Yobi6=@Yobi6,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
                    End If

                    Dim Parameters As New List(Of SqlParameter)

                    ' AddDate is supplied only when adding, so an edit leaves the original AddDate
                    ' untouched.
                    If mintEventValue = clsCommon.enmBtnEvent._Add Then
                        Parameters.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
                    End If
                    Parameters.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    Parameters.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD


                    ' ModType is fixed at 3 for every row this form writes.
                    Parameters.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 3
                    Parameters.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = txtSubmit.Text
                    Parameters.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = mclsCP.gvarEmptyToNull(txtDaihyouNM.Text)
                    Parameters.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = cmbAftDaihyouNM.Text
                    ' IIf evaluates both branches, then keeps the box text when IsDate accepts it;
                    ' otherwise the current time is stored.
                    Parameters.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(TxtModDate.Text), TxtModDate.Text, DateTime.Now)
                    Parameters.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(TxtBefDate.Text), TxtBefDate.Text, DateTime.Now)
                    ' Yobi1/Yobi2 are title codes and Yobi3/Yobi4 staff codes, before then after,
                    ' as Set_SubEditData reads them back. Yobi5/Yobi6 get the Set_Executive
                    ' results.
                    Parameters.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbDaihyouExecutive.SelectedValue
                    Parameters.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = cmbAftDaihyouExecutive.SelectedValue
                    Parameters.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = txtDaihyoStaffCDBef.Text
                    Parameters.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = cmbAftDaihyouNM.SelectedValue
                    Parameters.AddSqlParameter(New SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = strExecutiveKanaBef
                    Parameters.AddSqlParameter(New SqlParameter("@Yobi6", SqlDbType.NVarChar)).Value = strExecutiveKana
                    Parameters.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    Parameters.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngAttachCD
                    Parameters.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    Parameters.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                    ' ExecuteScalar is used only to run the statement; its return value is
                    ' ignored.
                    cls.ExecuteScalar(strSQL, Parameters)

                    ' The parent document's UpdateDate changes on every save of this sub-document.
                    strSQL = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
                    Parameters.Clear()
                    Parameters.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngAttachCD
                    Parameters.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    cls.ExecuteScalar(strSQL, Parameters)
                    ' Close does not end this method, so for Yes the master-table updates below
                    ' still run after this call.
                    Me.Close()
                Catch ex As NewModDocSubDaihyouException
                Catch ex As DBConcurrencyException
                    gErrMsg("frmNewModDocSubDaihyou - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
                    Exit Sub
                Catch ex As Exception
                    gErrMsg("frmNewModDocSubDaihyou - cmdSaveClose_Click", ex.StackTrace)
                    Exit Sub
                End Try
            End If

            ' Only Yes applies the change to the staff master and company info.
            If intMsgResult = MsgBoxResult.Yes Then
                Try
                    Dim cls As New clsDatabase

                    Dim strSQL As String
                    ' The company row stores the kana (flag False), not the birthday text used for
                    ' Yobi5/Yobi6.
                    Dim strExecutiveKana As String = Set_Executive(False)

                    ' The previous representative keeps ExecutiveFlg True, takes the before title,
                    ' and has ApplicantFlag cleared. The next Set_SubData, which filters on
                    ' ApplicantFlag='True', will then no longer pick them.
                    If Not (txtDaihyoStaffCDBef.Text = String.Empty) Then
                        strSQL = "update TB_StaffMst set ExecutiveFlg=@ExecutiveFlg,ExecutiveNM=@ExecutiveNM,ApplicantFlag=@ApplicantFlag where StaffCD=@StaffCD"

                        Dim Parameters As New List(Of SqlParameter)

                        Parameters.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = True
                        Parameters.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.NVarChar)).Value = cmbDaihyouExecutive.Text
                        ' Sent as NVarChar, so the Boolean False is stored as its string form,
                        ' matching the 'True' text that Set_SubData filters on.
                        Parameters.AddSqlParameter(New SqlParameter("@ApplicantFlag", SqlDbType.NVarChar)).Value = False
                        Parameters.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = txtDaihyoStaffCDBef.Text
                        cls.ExecuteScalar(strSQL, Parameters)
                    End If

                    ' This runs after the before update. If the same person is chosen as both
                    ' before and after, their ApplicantFlag ends up True.
                    If Not IsNothing(cmbAftDaihyouNM.SelectedValue) Then


                        strSQL = "update TB_StaffMst set  ExecutiveFlg=@ExecutiveFlg,ExecutiveNM=@ExecutiveNM,ApplicantFlag=@ApplicantFlag where StaffCD=@StaffCD"

                        Dim Parameters As New List(Of SqlParameter)               'パラメータークラスの初期化
                        Parameters.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = True
                        Parameters.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.NVarChar)).Value = cmbAftDaihyouExecutive.Text
                        Parameters.AddSqlParameter(New SqlParameter("@ApplicantFlag", SqlDbType.NVarChar)).Value = True
                        Parameters.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbAftDaihyouNM.SelectedValue
                        cls.ExecuteScalar(strSQL, Parameters)
                    End If

                    ' The company's representative title, name and kana are set from the after
                    ' selections.
                    If Not IsNothing(cmbAftDaihyouNM.SelectedValue) Then
                        strSQL = "update TB_CompanyInfo set DaihyouExecutive=@DaihyouExecutive,DaihyouNM=@DaihyouNM,DaihyouKana=@DaihyouKana where CompanyCD=@CompanyCD"

                        Dim Parameters As New List(Of SqlParameter)
                        Parameters.AddSqlParameter(New SqlParameter("@DaihyouExecutive", SqlDbType.NVarChar)).Value = cmbAftDaihyouExecutive.Text
                        Parameters.AddSqlParameter(New SqlParameter("@DaihyouNM", SqlDbType.NVarChar)).Value = cmbAftDaihyouNM.Text
                        Parameters.AddSqlParameter(New SqlParameter("@DaihyouKana", SqlDbType.NVarChar)).Value = strExecutiveKana
                        Parameters.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                        cls.ExecuteScalar(strSQL, Parameters)
                    End If

                Catch ex As NewModDocSubDaihyouException
                Catch ex As DBConcurrencyException
                    gErrMsg("frmNewModDocSubDaihyou - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace)
                Catch ex As Exception
                    gErrMsg("frmNewModDocSubDaihyou - cmdSaveClose_Click", ex.StackTrace)
                End Try
            Else
            End If

            Me.Close()

        Catch ex As Exception
            ' The error label names entryExec, not this method.
            gErrMsg("frmNewModDocSubDaihyou - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub btnSearchStaff_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub
    ''' <summary>
    ''' Opens the staff search dialog for the current company. If the user does not cancel, it
    ''' selects the chosen staff in the after combo. The selection is made only when that StaffCD
    ''' exists in the bound ExecutiveStaff table, so a code outside the list is ignored.
    ''' </summary>
    Private Sub Go_FormStaffMstSearch(intFrom As clsCommon.enmForm, ByVal lngCD As Long)

        Try
            Dim frmStaffiSearch As New frmAddStaffSearch
            frmStaffiSearch.FormInfo = intFrom

            frmStaffiSearch.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            frmStaffiSearch.ShowDialog()
            If frmStaffiSearch.IsCancel = False Then
                lngCD = frmStaffiSearch.StaffCDInfo

                Dim result() As DataRow = dsExecutive.Tables("ExecutiveStaff").Select("StaffCD ='" & frmStaffiSearch.drStaffMstInfo("StaffCD") & "'")

                If result.Count > 0 Then
                    cmbAftDaihyouNM.SelectedValue = frmStaffiSearch.drStaffMstInfo("StaffCD")
                End If
            End If
            frmStaffiSearch.Dispose()
        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' After load, each new after-representative selection re-reads that staff row and refreshes
    ''' the after detail boxes. When no row is found, all five boxes are cleared.
    ''' </summary>
    Private Sub cmbAftDaihyouNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbAftDaihyouNM.SelectedIndexChanged
        Dim conn As New OleDbConnection()
        Dim staffAdp As New OleDbDataAdapter()
        Try
            If mblnLoad <> True Then
                dsAftDaihyouInfo.Clear()
                conn.ConnectionString = gstrCon
                staffAdp.SelectCommand = New OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3 FROM TB_StaffMst " & _
                                                    "WHERE StaffCD = ?", conn)

                ' The parameter's OLE DB type is inferred from the combo's SelectedValue; its
                ' position matches the single ? marker.
                Dim staffCD As New OleDbParameter("@StaffCD", cmbAftDaihyouNM.SelectedValue)
                staffAdp.SelectCommand.Parameters.Add(staffCD)
                staffAdp.Fill(dsAftDaihyouInfo)

                If dsAftDaihyouInfo.Tables(0).Rows().Count > 0 Then
                    txtAftDaihyouNMKana.Text = mclsCP.gvarNullToEmpty(dsAftDaihyouInfo.Tables(0).Rows(0).Item("StaffKana"))
                    txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsAftDaihyouInfo.Tables(0).Rows(0).Item("RegistNumber1"))
                    txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsAftDaihyouInfo.Tables(0).Rows(0).Item("RegistNumber2"))
                    txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsAftDaihyouInfo.Tables(0).Rows(0).Item("RegistNumber3"))
                    If Not IsDBNull(dsAftDaihyouInfo.Tables(0).Rows(0).Item("Birthday")) Then
                        Dim [cdate] As Date = dsAftDaihyouInfo.Tables(0).Rows(0).Item("Birthday")
                        txtAfterBirthday.Text = mclsCP.gvarNullToEmpty([cdate]).ToLongDateString
                    Else
                        txtAfterBirthday.Text = ""
                    End If
                Else

                    txtAfterRegistNumber1.Text = ""
                    txtAfterRegistNumber2.Text = ""
                    txtAfterRegistNumber3.Text = ""
                    txtAftDaihyouNMKana.Text = ""
                    txtAfterBirthday.Text = ""
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubDaihyou - cmbAftDaihyouNM_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errResumeNext)
        Finally
            conn.Dispose()
            staffAdp.Dispose()
        End Try
    End Sub

End Class
