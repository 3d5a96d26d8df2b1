' Edits one executive-change entry for a change document: an appointment, a retirement, or both at
' once. It lists the company's staff and job names in combos, shows the chosen people's kana,
' registration numbers and birthday, and saves the entry to TB_NewModModDocSub under the parent
' row given by pAttachCD. Load binds the combos first and, in edit mode, then restores the stored
' row, while mblnLoad keeps the appointee lookup quiet until loading ends. Saving writes the entry
' and stamps the parent TB_NewModModDocMain row; a Yes answer also rewrites the executive columns
' of TB_StaffMst. Failures are shown through gErrMsg and then raised as the private exception
' type, so the catching code only closes or exits.
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports Aldevo.Extensions

Public Class frmNewModDocSubExecutive
    ''' <summary>
    ''' Marks a failure whose message has already been shown. Load and updateExec catch this type by
    ''' name and simply close or exit, so the user sees a single message, while other exception
    ''' types still go through gErrMsg at the catch site.
    ''' </summary>
    Private Class NewModDocSubExecutiveException
        Inherits System.ApplicationException

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' メッセージを指定するコンストラクタ
        ''' </summary>
        ''' <param name="message">例外メッセージ</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        ''' <summary>
        ''' メッセージと内部例外を指定するコンストラクタ
        ''' </summary>
        ''' <param name="message">例外メッセージ</param>
        ''' <param name="innerException">内部例外</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Shared helper used for gvarNullToEmpty on every database value placed in a text box, and for
    ''' opening the date builder popup on the two date boxes.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mdrvStaffMst As DataRowView
    ''' <summary>
    ''' Holds the single TB_NewModModDocSub row read in edit mode; Set_SubData and Set_SubEditData
    ''' read only Tables(0).Rows(0) from it.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the three named lookup tables filled by Set_Combo_StaffMst: ExecutiveStaff,
    ''' ExecutiveStaffRetire and ExecutiveNM. The combos are bound to them, and
    ''' Go_FormStaffMstSearch checks a search result against ExecutiveStaffRetire.
    ''' </summary>
    Private dsExecutive As New DataSet
    ''' <summary>
    ''' The appointee lookup and the retiree lookup each reuse one of these two DataSets. Each is
    ''' cleared before it is filled again, so Tables(0).Rows(0) always belongs to the staff member
    ''' selected at that moment.
    ''' </summary>
    Private dsAftStaffInfo As New DataSet
    Private dsBefStaffInfo As New DataSet
    ''' <summary>
    ''' Stays True from construction until the last step of Load. While it is True the appointee
    ''' combo handler skips its query, so binding the combo and restoring edit data do not run one
    ''' lookup per selection change.
    ''' </summary>
    Private mblnLoad As Boolean = True

    Private mobjBefModExecutiveNM
    Private mobjBefModFullTimeFlg

    ''' <summary>
    ''' Placeholder text stored on the side that has no person: BefMod for an appointment, AftMod
    ''' for a retirement.
    ''' </summary>
    Private Const HENKOU_LINE = "────────────"
    ''' <summary>
    ''' Base query for edit mode; Set_SubData appends the WHERE clause. In this form Note holds the
    ''' mode number, Yobi1 the old job code, Yobi2 the new job code, Yobi3 the retiree StaffCD,
    ''' Yobi4 the appointee StaffCD, Yobi5 the full- or part-time text, Yobi6 the print sort and
    ''' Yobi7 the Yes flag.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,Yobi7,EntryDate " &
                                        "From TB_NewModModDocSub"
    ''' <summary>
    ''' _Edit loads the stored row and later saves with UPDATE. _Add sets default dates and saves
    ''' with INSERT. With any other value nothing is loaded, and the save still takes the INSERT
    ''' path.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' ID of the parent TB_NewModModDocMain row. It is saved as AttachCD on the entry, and that
    ''' parent row's UpdateDate is refreshed after each save.
    ''' </summary>
    Private mlngAttachCD As Long
    ''' <summary>
    ''' ID of the entry row. It is used in the load query and in the WHERE clause of the edit-mode
    ''' UPDATE.
    ''' </summary>
    Private mlngSubCD As Long
    ''' <summary>
    ''' All three properties are write-only and are read by Load and by the save. They must
    ''' therefore be set before the form is shown; otherwise the defaults (zero and the first enum
    ''' value) are used.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngAttachCD = value
        End Set
    End Property

    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property

    ''' <summary>
    ''' Form Load処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmNewModDocSubExecutive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos must be bound before Set_SubData runs, because edit mode assigns
        ' SelectedValue to them and the assignment can only find a row in a bound list.
        Try
            Set_Combo_StaffMst()
            Set_SubData()

            ' Lets the form's KeyDown see Space and Enter before the focused control does; the
            ' date builder and Enter-to-Tab handling depend on this.
            KeyPreview = True

            ' The note box is hidden but still carries the mode number 1, 2 or 3 that the radio
            ' handler writes and updateExec saves as Note.
            txtNote.Visible = False
            lblNote.Visible = False

            ' Cleared only after everything is loaded, so the appointee handler starts querying
            ' only for selections the user makes afterwards.
            mblnLoad = False
        Catch ex As NewModDocSubExecutiveException
            ' The message was already shown where the failure happened, so the form just closes.
            ' The same path closes the form when an edit entry has already been applied.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - frmNewModDocSubExecutive_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Form KeyDown処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmNewModModDocSubExecutive_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Leaving early here means neither the date builder nor Enter-to-Tab applies while the
        ' submit or note box has focus, so Enter keeps its normal behaviour in those boxes.
        Try
            'スペースキーで日付け入力コントロール（float window）を表示
            If txtSubmit.Focused = True Or txtNote.Focused = True Then
                Exit Sub
            End If
            
            ' KeyPreview lets the form see Space before the text box does. SuppressKeyPress stops the space
            ' from being typed, and the date builder opens instead.
            If e.KeyCode = Keys.Space And txtModDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.FormEntry, _
                                                        clsCommon.enmObjectType.TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            ElseIf e.KeyCode = Keys.Space And TxtBefDate.Focused = True Then
                e.Handled = True
                mclsCP.Set_DateBuilder(TxtBefDate, clsCommon.DateBuilderModeEnum.FormEntry, _
                                                        clsCommon.enmObjectType.TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            
            'Enterキーでタブ送り
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Sending Tab moves focus to the next control in tab order; e.Handled stops the
                ' focused control from acting on Enter itself.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - frmNewModDocSubExecutive_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 変更年月日のTextBoxにカーソルが来たときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TxtBefDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtBefDate.Click
        ' Clicking a date box opens the same date builder as the Space key, with the same
        ' arguments, in Japanese date-string mode.
        mclsCP.Set_DateBuilder(TxtBefDate, clsCommon.DateBuilderModeEnum.FormEntry, _
                                 clsCommon.enmObjectType.TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    ''' <summary>
    ''' 変更年月日のTextBoxにカーソルが来たときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModDate.Click
        mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.FormEntry, _
                                 clsCommon.enmObjectType.TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    ''' <summary>
    ''' Each radio button raises this event both when it is unchecked and when it is checked, so
    ''' each block tests Checked and only the newly selected mode is applied. Mode 1 is an
    ''' appointment (appointee side editable), mode 2 a retirement (retiree side editable), and mode
    ''' 3 both at once.
    ''' </summary>
    Private Sub radExecutive_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radExecutive1.CheckedChanged, _
                                                                                                                radExecutive2.CheckedChanged, _
                                                                                                                radExecutive3.CheckedChanged
        If radExecutive1.Checked Then
            cmbExecutiveStaffCD.Enabled = True
            cmbAfterExecutiveNM.Enabled = True
            panExecutiveTime.Enabled = True
            cmbExecutiveRetireStaffCD.Enabled = False
            ' The three numbers written to txtNote here are the values Set_SubEditData compares
            ' Note with when restoring an entry. If they are changed, both places have to change
            ' together.
            txtNote.Text = 1
            btnSearchRetireStaff.Enabled = False
            btnSearchStaff.Enabled = True

            ' TxtBefDate is saved as EntryDate and txtModDate as ModDate. In mode 1 only the
            ' EntryDate box can be edited, in mode 2 only the ModDate box, and in mode 3 both.
            TxtBefDate.Enabled = True
            txtModDate.Enabled = False

            txtAfterRegistNumber1.Enabled = True
            txtAfterRegistNumber2.Enabled = True
            txtAfterRegistNumber3.Enabled = True
            txtAfterExecutiveStaffKana.Enabled = True
            txtAfterBirthday.Enabled = True

            ' In mode 1 the retiree side shows data that is not saved, so its boxes are locked.
            txtBeforeExecutiveNM.Enabled = False
            txtBeforeRegistNumber1.Enabled = False
            txtBeforeRegistNumber2.Enabled = False
            txtBeforeRegistNumber3.Enabled = False
            txtBeforeExecutiveStaffKana.Enabled = False
            txtBeforeBirthday.Enabled = False

        End If

        If radExecutive2.Checked Then
            cmbExecutiveStaffCD.Enabled = False
            cmbAfterExecutiveNM.Enabled = False
            panExecutiveTime.Enabled = False
            cmbExecutiveRetireStaffCD.Enabled = True
            txtNote.Text = 2
            btnSearchRetireStaff.Enabled = True
            btnSearchStaff.Enabled = False

            TxtBefDate.Enabled = False
            txtModDate.Enabled = True

            txtAfterRegistNumber1.Enabled = False
            txtAfterRegistNumber2.Enabled = False
            txtAfterRegistNumber3.Enabled = False
            txtAfterExecutiveStaffKana.Enabled = False
            txtAfterBirthday.Enabled = False

            txtBeforeExecutiveNM.Enabled = True
            txtBeforeRegistNumber1.Enabled = True
            txtBeforeRegistNumber2.Enabled = True
            txtBeforeRegistNumber3.Enabled = True
            txtBeforeExecutiveStaffKana.Enabled = True
            txtBeforeBirthday.Enabled = True

            ' ManageAdminFlg is read again for the current retiree. An empty list is skipped
            ' because SelectedValue would then be Nothing, and ToString on it would throw.
            If cmbExecutiveRetireStaffCD.Items.Count > 0 Then
                getManageAdminFlg(cmbExecutiveRetireStaffCD.SelectedValue.ToString)
            End If
        End If

        If radExecutive3.Checked Then
            cmbExecutiveStaffCD.Enabled = True
            cmbAfterExecutiveNM.Enabled = True
            panExecutiveTime.Enabled = True
            cmbExecutiveRetireStaffCD.Enabled = True
            txtNote.Text = 3
            btnSearchRetireStaff.Enabled = True
            btnSearchStaff.Enabled = True

            TxtBefDate.Enabled = True
            txtModDate.Enabled = True

            txtAfterRegistNumber1.Enabled = True
            txtAfterRegistNumber2.Enabled = True
            txtAfterRegistNumber3.Enabled = True
            txtAfterExecutiveStaffKana.Enabled = True
            txtAfterBirthday.Enabled = True

            txtBeforeExecutiveNM.Enabled = True
            txtBeforeRegistNumber1.Enabled = True
            txtBeforeRegistNumber2.Enabled = True
            txtBeforeRegistNumber3.Enabled = True
            txtBeforeExecutiveStaffKana.Enabled = True
            txtBeforeBirthday.Enabled = True

            If cmbExecutiveRetireStaffCD.Items.Count > 0 Then
                getManageAdminFlg(cmbExecutiveRetireStaffCD.SelectedValue.ToString)
            End If
        End If

        ' The submit title is reset on every mode switch. In edit mode Set_SubEditData assigns the
        ' stored Submit text after checking the radio, so the stored text replaces this fixed
        ' title.
        txtSubmit.Text = "役員等の変更"
    End Sub

    ''' <summary>
    ''' 保存ボタンクリック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            Dim intMsgResult As Integer

            ' The dialog returns one of three answers: Yes, No or Cancel.
            intMsgResult = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "確認")

            ' Cancel does nothing and keeps the dialog open. Yes and No both save the entry, and
            ' updateExec uses the answer to decide whether the staff master is also updated.
            If intMsgResult = vbYes Or intMsgResult = vbNo Then
                updateExec(intMsgResult)
            End If
        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタンクリック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' The form closes only when the user confirms the question; otherwise the input stays as
        ' it is.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' データのセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_SubData()
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Using objConnection As New OleDb.OleDbConnection, objAdapter As New OleDb.OleDbDataAdapter
                    Try
                        ' Cleared first so that Rows(0) is the row read by this load.
                        mds.Clear()

                        objConnection.ConnectionString = gstrCon
                        ' The ID is added as text; because mlngSubCD is a Long the text is always
                        ' numeric. For example, pSubCD = 25 gives "... From TB_NewModModDocSub
                        ' WHERE ID=25". When no row has that ID, Rows(0) below throws, and the
                        ' outer Catch reports the error and ends the load.
                        objAdapter.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, objConnection)

                        objAdapter.Fill(mds)
                    Catch ex As Exception
                        gErrMsg("frmNewModDocSubExecutive - Set_SubData", ex.StackTrace, enmErrMsg.errStop)
                        ' The error is shown here; the private exception then makes Load close the
                        ' form without a second message.
                        Throw New NewModDocSubExecutiveException
                    End Try
                End Using

                ' An entry saved with the Yes answer has Yobi7 "True" and has already been applied
                ' to the staff master, so it is not reopened for editing. Loading stops and the form
                ' is closed.
                If mds.Tables(0).Rows(0).Item("Yobi7") = "True" Then
                    MsgBox("このデータはすでに更新済みです。" & vbCrLf & "対象のデータを確認してください。", MsgBoxStyle.Question, "確認")
                    Throw New NewModDocSubExecutiveException
                    Exit Sub
                Else
                    Set_SubEditData()
                End If
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                ' A new entry starts with today's date in both boxes, as long date text.
                ' updateExec parses that text back with IsDate when saving.
                txtModDate.Text = Date.Today.ToLongDateString
                TxtBefDate.Text = Date.Today.ToLongDateString
            Else
                ' For an event value other than add or edit nothing is loaded, and the controls
                ' keep whatever binding put in them.
                Exit Sub
            End If
        Catch ex As NewModDocSubExecutiveException
            ' Rethrown unchanged so that Load's catch for this type recognizes it and closes
            ' silently.
            Throw ex
        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - Set_SubData", ex.StackTrace, enmErrMsg.errStop)
            Throw New NewModDocSubExecutiveException
        End Try
    End Sub

    ''' <summary>
    ''' データ(修正時)のセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_SubEditData()
        Try
            ' When Note is empty the mode is not restored, and no radio changes from its designer
            ' state.
            If Not mds.Tables(0).Rows(0).Item("Note") = String.Empty Then

                Using clsAPL As New clsApplication
                    Dim dvStaffData As DataView
                    Dim dvBefExecutiveStaffData As DataView


                    ' Note is compared with numbers through late binding, so a stored text of "1"
                    ' matches 1.
                    If mds.Tables(0).Rows(0).Item("Note") = 1 Then
                        ' Checking the radio runs radExecutive_CheckedChanged at once. That
                        ' handler enables the controls and writes txtNote and txtSubmit; both
                        ' texts are replaced from the stored row at the end of this method.
                        radExecutive1.Checked = True
                        ' Selecting the appointee from Yobi4 does not fetch the appointee's
                        ' details during load, because mblnLoad is still True. The details are
                        ' therefore read directly with GetStaffData below.
                        cmbExecutiveStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi4"))

                        dvStaffData = clsAPL.GetStaffData(mds.Tables(0).Rows(0).Item("Yobi4"))

                        txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("RegistNumber1"))
                        txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("RegistNumber2"))
                        txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("RegistNumber3"))
                        txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("StaffKana"))

                        ' A null birthday leaves the box empty; otherwise the date is shown as a
                        ' long date string.
                        If Not IsDBNull(dvStaffData.Item(0).Item("Birthday")) Then
                            Dim datValue As Date
                            datValue = dvStaffData.Item(0).Item("Birthday")
                            txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                        Else
                            txtAfterBirthday.Text = ""
                        End If

                    ElseIf mds.Tables(0).Rows(0).Item("Note") = 2 Then
                        radExecutive2.Checked = True
                        ' Selecting the retiree from Yobi3 fires the retiree combo handler, which
                        ' has no mblnLoad check and fills the before-side boxes itself. The
                        ' GetStaffData result below then overwrites them.
                        cmbExecutiveRetireStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi3"))

                        dvBefExecutiveStaffData = clsAPL.GetStaffData(mds.Tables(0).Rows(0).Item("Yobi3"))
                        ' When the stored retiree is no longer found, the before-side boxes keep
                        ' whatever the combo handler put in them.
                        If dvBefExecutiveStaffData.Count > 0 Then
                            txtBeforeExecutiveNM.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("ExecutiveNM"))
                            txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("RegistNumber1"))
                            txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("RegistNumber2"))
                            txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("RegistNumber3"))
                            txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("StaffKana"))
                            If Not IsDBNull(dvBefExecutiveStaffData.Item(0).Item("Birthday")) Then
                                Dim datValue As Date
                                datValue = dvBefExecutiveStaffData.Item(0).Item("Birthday")
                                txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                            Else
                                txtBeforeBirthday.Text = ""
                            End If

                        End If

                    ElseIf mds.Tables(0).Rows(0).Item("Note") = 3 Then
                        ' Mode 3 restores both people, the appointee from Yobi4 and the retiree
                        ' from Yobi3.
                        radExecutive3.Checked = True
                        cmbExecutiveStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi4"))

                        cmbExecutiveRetireStaffCD.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi3"))


                        dvStaffData = clsAPL.GetStaffData(mds.Tables(0).Rows(0).Item("Yobi4"))
                        If dvStaffData.Count > 0 Then
                            txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("StaffKana"))
                            txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("RegistNumber1"))
                            txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("RegistNumber2"))
                            txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dvStaffData.Item(0).Item("RegistNumber3"))
                            If Not IsDBNull(dvStaffData.Item(0).Item("Birthday")) Then
                                Dim datValue As Date
                                datValue = dvStaffData.Item(0).Item("Birthday")
                                txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                            Else
                                txtAfterBirthday.Text = ""
                            End If

                            ' The retiree's details are filled only inside the appointee's Count
                            ' check. When Yobi4 finds no staff, the before side keeps what the
                            ' retiree combo handler set.
                            dvBefExecutiveStaffData = clsAPL.GetStaffData(mds.Tables(0).Rows(0).Item("Yobi3"))
                            txtBeforeExecutiveNM.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("ExecutiveNM"))
                            txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("RegistNumber1"))
                            txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("RegistNumber2"))
                            txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("RegistNumber3"))
                            txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dvBefExecutiveStaffData.Item(0).Item("StaffKana"))
                            If Not IsDBNull(dvBefExecutiveStaffData.Item(0).Item("Birthday")) Then
                                Dim datValue As Date
                                datValue = dvBefExecutiveStaffData.Item(0).Item("Birthday")
                                txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                            Else
                                txtBeforeBirthday.Text = ""
                            End If
                        End If

                    Else

                    End If

                End Using

            End If

            ' Yobi2 holds the new job code, which is used to select the job name combo.
            If Not mds.Tables(0).Rows(0).Item("Yobi2") = String.Empty Then
                cmbAfterExecutiveNM.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi2"))
            End If

            ' Yobi5 restores the full-time or part-time radio. Any other text leaves both radios
            ' as they are.
            If Not mds.Tables(0).Rows(0).Item("Yobi5") = String.Empty Then
                If mds.Tables(0).Rows(0).Item("Yobi5") = "常勤" Then
                    radExecutiveTime1.Checked = True
                ElseIf mds.Tables(0).Rows(0).Item("Yobi5") = "非常勤" Then
                    radExecutiveTime2.Checked = True
                Else

                End If
            End If

            ' The stored Submit text replaces the fixed title that the radio handler wrote.
            txtSubmit.Text = mds.Tables(0).Rows(0).Item("Submit")
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ModDate")) Then
                txtModDate.Text = mds.Tables(0).Rows(0).Item("ModDate").ToLongDateString
            End If
            ' Note is copied again so that txtNote matches the stored value even when none of the
            ' three mode branches matched.
            txtNote.Text = mds.Tables(0).Rows(0).Item("Note")

            ' The stored EntryDate is shown in TxtBefDate, the same box whose text is saved back
            ' as EntryDate.
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) Then
                Dim datRetireStaff As Date
                datRetireStaff = mds.Tables(0).Rows(0).Item("EntryDate")
                TxtBefDate.Text = datRetireStaff.ToLongDateString
            End If

            ' Yobi6 holds the print sort value, which is shown as plain text.
            txtPrintSort.Text = mds.Tables(0).Rows(0).Item("Yobi6")

        Catch ex As Exception
            ' Any error while restoring the row is reported and stops the load, so the form
            ' closes.
            gErrMsg("frmNewModDocSubExecutive - Set_SubEditData", ex.StackTrace, enmErrMsg.errStop)
            Throw New NewModDocSubExecutiveException
        End Try
    End Sub

    ''' <summary>
    ''' 変更前役員CDのセット
    ''' </summary>
    ''' <remarks></remarks>
    Public Function Set_OldExecutiveCD()
        ' Returns the job name code for the retiree's current ExecutiveNM, found by matching that
        ' name text against TB_JobNMMst.JobNM; updateExec saves it as Yobi1. updateExec calls it
        ' before anything is written, so if it throws, the private exception reaches updateExec's
        ' inner Catch and nothing is saved.
        Try
            Dim objConnection As New OleDb.OleDbConnection
            Dim objAdapter As New OleDb.OleDbDataAdapter
            Dim dsData As New DataSet
            Dim strSQL As String
            Dim strBefModExecutiveCD As String

            ' The LEFT JOIN keeps the staff row even when no job name matches the stored text;
            ' JobNMCD is then null and passes through gvarNullToEmpty.
            strSQL = "SELECT TB_JobNMMst.JobNMCD " &
                        "FROM TB_StaffMst LEFT JOIN TB_JobNMMst " &
                            "ON TB_StaffMst.ExecutiveNM = TB_JobNMMst.JobNM " &
                        "WHERE StaffCD = ?"

            '退任する役員職員が選択されていない場合
            If IsNothing(cmbExecutiveRetireStaffCD.SelectedValue) = True Then
                ' For example, when the retiree list is empty, SelectedValue is Nothing and the
                ' code of the new job chosen in cmbAfterExecutiveNM is returned instead.
                strBefModExecutiveCD = cmbAfterExecutiveNM.SelectedValue
            Else
                objConnection.ConnectionString = gstrCon
                objAdapter.SelectCommand = New OleDb.OleDbCommand(strSQL, objConnection)
                objAdapter.SelectCommand.Parameters.Add("@StaffCD", OleDb.OleDbType.Integer)
                objAdapter.SelectCommand.Parameters("@StaffCD").Value = cmbExecutiveRetireStaffCD.SelectedValue

                objAdapter.Fill(dsData)

                If dsData.Tables.Count > 0 Then
                    ' The code comes from the first row returned for this StaffCD.
                    strBefModExecutiveCD = mclsCP.gvarNullToEmpty(dsData.Tables(0).Rows(0).Item("JobNMCD"))
                Else
                    strBefModExecutiveCD = cmbAfterExecutiveNM.SelectedValue
                End If
            End If
            Return strBefModExecutiveCD


        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - Set_OldExecutiveCD", ex.StackTrace, enmErrMsg.errStop)
            Throw New NewModDocSubExecutiveException
        End Try
    End Function

    ''' <summary>
    ''' コンボ用データのセット（)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Combo_StaffMst()
        ' Fills the three lookup tables into dsExecutive and binds each one to its combo. One
        ' connection object is used; Fill opens and closes it for each query. The connection and
        ' adapters are disposed in Finally on success and on failure alike.
        Dim objConnection As New OleDb.OleDbConnection
        Dim objExecutiveAdapter As New OleDb.OleDbDataAdapter
        Dim objExecutiveRetireAdapter As New OleDb.OleDbDataAdapter
        Dim objExecutiveNMAdapter As New OleDb.OleDbDataAdapter
        Try
            dsExecutive.Clear()
            objConnection.ConnectionString = gstrCon

            ' ExecutiveStaff holds every staff member of the logged-in company, ordered by
            ' StaffCD; it is the list of possible appointees.
            objExecutiveAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT * " &
                                                                        "FROM TB_StaffMst " &
                                                                        "WHERE BelongCompanyCD = ? " &
                                                                        "ORDER BY StaffCD", objConnection)
            objExecutiveAdapter.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
            objExecutiveAdapter.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
            objExecutiveAdapter.Fill(dsExecutive, "ExecutiveStaff")
            ' DataSource is set before DisplayMember and ValueMember, so for a moment
            ' SelectedValue is the row object. The retiree handler tests for DataRowView because
            ' of this.
            cmbExecutiveStaffCD.DataSource = dsExecutive.Tables("ExecutiveStaff")
            cmbExecutiveStaffCD.DisplayMember = "NM"
            cmbExecutiveStaffCD.ValueMember = "StaffCD"
            ' The appointee boxes are filled from row 0, the row the combo selects after binding,
            ' because the appointee handler does nothing while mblnLoad is True. An empty staff
            ' table makes Rows(0) throw, and the load then closes the form.
            txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("RegistNumber1"))
            txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("RegistNumber2"))
            txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("RegistNumber3"))
            txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("StaffKana"))
            If Not IsDBNull(dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("Birthday")) Then
                Dim datValue As Date
                datValue = dsExecutive.Tables("ExecutiveStaff").Rows(0).Item("Birthday")
                txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
            Else
                txtAfterBirthday.Text = ""
            End If

            ' ExecutiveStaffRetire holds company staff whose ExecutiveFlg is True or whose
            ' PartTimeOfficerFlag is 'True'; only these people can be chosen as the retiree.
            objExecutiveRetireAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT * " &
                                                                        "FROM TB_StaffMst " &
                                                                        "WHERE BelongCompanyCD = ? AND (ExecutiveFlg = ? OR PartTimeOfficerFlag = 'True') " &
                                                                        "ORDER BY StaffCD", objConnection)
            objExecutiveRetireAdapter.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
            objExecutiveRetireAdapter.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
            objExecutiveRetireAdapter.SelectCommand.Parameters.Add("@ExecutiveFlg", OleDb.OleDbType.Boolean)
            objExecutiveRetireAdapter.SelectCommand.Parameters("@ExecutiveFlg").Value = True
            objExecutiveRetireAdapter.Fill(dsExecutive, "ExecutiveStaffRetire")
            cmbExecutiveRetireStaffCD.DataSource = dsExecutive.Tables("ExecutiveStaffRetire")
            cmbExecutiveRetireStaffCD.DisplayMember = "NM"
            cmbExecutiveRetireStaffCD.ValueMember = "StaffCD"
            ' The before-side boxes are filled only when the retiree list has rows; an empty list
            ' leaves them blank and the combo without a selection.
            If dsExecutive.Tables("ExecutiveStaffRetire").Rows.Count > 0 Then
                txtBeforeExecutiveNM.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("ExecutiveNM"))
                txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("RegistNumber1"))
                txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("RegistNumber2"))
                txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("RegistNumber3"))
                txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("StaffKana"))
                If Not IsDBNull(dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("Birthday")) Then
                    Dim datValue As Date
                    datValue = dsExecutive.Tables("ExecutiveStaffRetire").Rows(0).Item("Birthday")
                    txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                Else
                    txtBeforeBirthday.Text = ""
                End If
            End If

            ' Job names are ordered by ID. The selected JobNMCD is saved as Yobi2, and the
            ' displayed JobNM is the text written to the staff master's ExecutiveNM.
            objExecutiveNMAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT JobNMCD, JobNM " &
                                                                            "FROM TB_JobNMMst " &
                                                                            "ORDER BY ID", objConnection)
            objExecutiveNMAdapter.Fill(dsExecutive, "ExecutiveNM")

            cmbAfterExecutiveNM.DataSource = dsExecutive.Tables("ExecutiveNM")
            cmbAfterExecutiveNM.DisplayMember = "JobNM"
            cmbAfterExecutiveNM.ValueMember = "JobNMCD"


        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - Set_Combo_StaffMst", ex.StackTrace, enmErrMsg.errStop)
            ' Reported here, then raised as the private exception so that Load closes the form
            ' silently.
            Throw New NewModDocSubExecutiveException
        Finally
            objConnection.Dispose()
            objExecutiveAdapter.Dispose()
            objExecutiveRetireAdapter.Dispose()
            objExecutiveNMAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 【代表取締役・取締役】情報の追加・編集処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        ' Works in two phases. The first checks the selections, builds the BefMod and AftMod
        ' texts, writes the entry row and stamps the parent row. The second runs only on Yes and
        ' rewrites TB_StaffMst. A failed check exits before any write, and a failed first phase
        ' exits before the master is touched.
        Try

            If intMsgResult = vbYes Or intMsgResult = vbNo Then

                Dim clsDB As New clsDatabase
                Dim strBefMod As String = ""
                Dim strAftMod As String = ""
                Dim strNote As String = ""
                Dim strTime As String = ""
                Dim blnPrint As Boolean

                ' Mode 1 leaves BefMod as the placeholder line and puts the appointee's name in
                ' AftMod.
                If radExecutive1.Checked = True Then

                    ' SelectedValue is Nothing when the combo has no selection, for example when
                    ' its list is empty.
                    If IsNothing(cmbExecutiveStaffCD.SelectedValue) Then
                        MsgBox("就任する職員が選択されていません。" & vbCrLf & "入力データを確認してください。", MsgBoxStyle.Question, "確認")
                        Exit Sub
                    Else
                        strBefMod = HENKOU_LINE
                        ' AppendExecutiveNM returns only the staff text, so AftMod holds the
                        ' appointee's displayed NM; the job name argument does not appear in the
                        ' result.
                        strAftMod = AppendExecutiveNM(cmbAfterExecutiveNM.Text, cmbExecutiveStaffCD.Text)
                        strNote = "就任"
                    End If

                End If

                If radExecutive2.Checked = True Then

                    ' Mode 2 reads the retiree's current ExecutiveNM, scoped to the logged-in
                    ' company, before building BefMod from the retiree's displayed name.
                    If Not IsNothing(cmbExecutiveRetireStaffCD.SelectedValue) Then
                        Using objConnection As New OleDb.OleDbConnection, _
                                         objAdapter As New OleDb.OleDbDataAdapter, _
                                         dsData As New DataSet

                            Dim strObjBefMod As String = ""

                            objConnection.ConnectionString = gstrCon

                            Dim strSql As String

                            strSql = "SELECT ExecutiveNM " &
                                        "FROM TB_StaffMst " &
                                        "WHERE BelongCompanyCD = ? AND StaffCD = ?"
                            objAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, objConnection)
                            objAdapter.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
                            objAdapter.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
                            objAdapter.SelectCommand.Parameters.Add("@StaffCD", OleDb.OleDbType.Integer)
                            objAdapter.SelectCommand.Parameters("@StaffCD").Value = cmbExecutiveRetireStaffCD.SelectedValue
                            objAdapter.Fill(dsData)

                            If dsData.Tables.Count > 0 Then
                                strObjBefMod = mclsCP.gvarNullToEmpty(dsData.Tables(0).Rows(0).Item("ExecutiveNM"))
                            End If

                            strBefMod = AppendExecutiveNM(strObjBefMod, cmbExecutiveRetireStaffCD.Text)

                        End Using
                    Else
                        MsgBox("退任する職員が選択されていません。" & vbCrLf & "入力データを確認してください。", MsgBoxStyle.Question, "確認")
                        Exit Sub
                    End If

                    ' A retirement has no new person, so AftMod gets the placeholder line.
                    strAftMod = HENKOU_LINE
                    strNote = "退任"

                End If

                ' Mode 3 needs both people. The retiree is checked first, so when neither is
                ' selected only the retiree message is shown.
                If radExecutive3.Checked = True Then

                    If Not IsNothing(cmbExecutiveRetireStaffCD.SelectedValue) Then
                        Using objConnection As New OleDb.OleDbConnection, _
                                         objAdapter As New OleDb.OleDbDataAdapter, _
                                         dsData As New DataSet

                            Dim strObjBefMod As String = ""

                            Dim strSql As String

                            strSql = "SELECT ExecutiveNM " &
                                        "FROM TB_StaffMst " &
                                        "WHERE BelongCompanyCD = ? AND StaffCD = ?"

                            objConnection.ConnectionString = gstrCon

                            objAdapter.SelectCommand = New OleDb.OleDbCommand(strSql, objConnection)
                            objAdapter.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
                            objAdapter.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
                            objAdapter.SelectCommand.Parameters.Add("@StaffCD", OleDb.OleDbType.Integer)
                            objAdapter.SelectCommand.Parameters("@StaffCD").Value = cmbExecutiveRetireStaffCD.SelectedValue
                            objAdapter.Fill(dsData)

                            If dsData.Tables.Count > 0 Then
                                strObjBefMod = mclsCP.gvarNullToEmpty(dsData.Tables(0).Rows(0).Item("ExecutiveNM"))
                            End If

                            strBefMod = AppendExecutiveNM(strObjBefMod, cmbExecutiveRetireStaffCD.Text)
                        End Using
                    Else
                        MsgBox("退任する職員が選択されていません。" & vbCrLf & "入力データを確認してください。", MsgBoxStyle.Question, "確認")
                        Exit Sub
                    End If

                    If Not IsNothing(cmbExecutiveStaffCD.SelectedValue) Then
                        strAftMod = AppendExecutiveNM(cmbAfterExecutiveNM.Text, cmbExecutiveStaffCD.Text)
                    Else
                        MsgBox("就任する職員が選択されていません。" & vbCrLf & "入力データを確認してください。", MsgBoxStyle.Question, "確認")
                        Exit Sub
                    End If

                    strNote = "就退任"

                End If

                ' 常勤 means full-time and 非常勤 part-time. When neither radio is checked the text
                ' stays empty. It is saved as Yobi5, and Set_SubEditData restores the radio from
                ' it.
                If radExecutiveTime1.Checked = True Then
                    strTime = "常勤"

                ElseIf radExecutiveTime2.Checked = True Then
                    strTime = "非常勤"

                End If
                ' True only for the Yes answer. It is saved as Yobi7, and Set_SubData refuses to
                ' reopen an entry whose Yobi7 reads "True".
                blnPrint = False
                If intMsgResult = vbYes Then blnPrint = True

                Try
                    Dim strsql As String

                    ' Edit mode updates the row with ID mlngSubCD; otherwise a new row is
                    ' inserted. @AddDate is added only for an insert, because only the insert text
                    ' uses it.
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        strsql = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,Yobi6=@Yobi6,Yobi7=@Yobi7,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
                    Else
                        strsql = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,Yobi7,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@Yobi6,@Yobi7,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If

                    Dim strBefModExecutiveCD As String

                    ' Looked up before any write. If it fails, the message has already been shown,
                    ' and the catch for the private exception below exits with nothing saved and
                    ' the dialog still open.
                    strBefModExecutiveCD = Set_OldExecutiveCD()

                    ' AddSqlParameter returns the parameter it adds, which is why each line can
                    ' set Value in the same statement.
                    Dim sqlparams As New List(Of SqlParameter)

                    If mintEventValue = clsCommon.enmBtnEvent._Add Then
                        sqlparams.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = Now
                    End If
                    sqlparams.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = Now
                    sqlparams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    sqlparams.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 2
                    sqlparams.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    sqlparams.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = txtSubmit.Text
                    sqlparams.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = strBefMod
                    sqlparams.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = strAftMod
                    ' The box text is saved when IsDate accepts it; otherwise the current date and
                    ' time is used. For example, an empty or half-typed box saves Date.Now.
                    sqlparams.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, Date.Now)
                    sqlparams.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = txtNote.Text
                    sqlparams.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(TxtBefDate.Text), TxtBefDate.Text, Date.Now)
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = strBefModExecutiveCD
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = cmbAfterExecutiveNM.SelectedValue
                    ' Both combo selections are saved whatever the mode, because a disabled combo
                    ' keeps its selection. A mode 1 entry therefore still stores the first
                    ' retiree's code in Yobi3 when that list has rows.
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = IIf(IsNothing(cmbExecutiveRetireStaffCD.SelectedValue), "", cmbExecutiveRetireStaffCD.SelectedValue)
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = IIf(IsNothing(cmbExecutiveStaffCD.SelectedValue), "", cmbExecutiveStaffCD.SelectedValue)
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = strTime
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi6", SqlDbType.NVarChar)).Value = txtPrintSort.Text
                    ' The Boolean is sent as NVarChar text, and Set_SubData compares the stored
                    ' text with "True" when the entry is reopened.
                    sqlparams.AddSqlParameter(New SqlParameter("@Yobi7", SqlDbType.NVarChar)).Value = blnPrint
                    sqlparams.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    sqlparams.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    sqlparams.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    sqlparams.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    sqlparams.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngAttachCD
                    sqlparams.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    sqlparams.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    sqlparams.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                    ' ExecuteScalar runs the INSERT or UPDATE; the returned value is not used.
                    clsDB.ExecuteScalar(strsql, sqlparams)

                    ' Refreshes UpdateDate on the parent document row given by mlngAttachCD, so
                    ' the parent shows the time of the latest change to any of its entries.
                    strsql = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
                    sqlparams.Clear()
                    sqlparams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngAttachCD
                    sqlparams.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = Now
                    clsDB.ExecuteScalar(strsql, sqlparams)

                    ' Close does not end this method. Execution continues to the staff-master step
                    ' and then reaches the second Close.
                    Me.Close()
                Catch ex As NewModDocSubExecutiveException
                    Exit Sub
                Catch ex As DBConcurrencyException
                    ' A concurrency failure gets an extra message in front of the stack trace;
                    ' like any other failure here, it leaves the dialog open.
                    gErrMsg("frmNewModDocSubExecutive - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
                    Exit Sub
                Catch ex As Exception
                    gErrMsg("frmNewModDocSubExecutive - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
                    Exit Sub
                End Try
            End If


            ' Only the Yes answer updates the staff master. This runs only after the entry save
            ' completed; an error there leaves the master as it was and the dialog open.
            If intMsgResult = vbYes Then

                Try
                    Dim clsDB As New clsDatabase
                    Dim strUpdate As String
                    Dim strInsert As String
                    Dim blnExecutiveFlg As Boolean = False
                    Dim blnExecutivePeriodFlg As Boolean = False

                    'マスタ更新
                    strUpdate = "update TB_StaffMst set ExecutiveFlg=@ExecutiveFlg,ExecutiveNM=@ExecutiveNM,FullTimeFlg=@FullTimeFlg where StaffCD=@StaffCD"
                    ' Despite its name, this string is an UPDATE that clears ExecutiveFlg and
                    ' ExecutiveNM without touching FullTimeFlg; it is used for the retiree.
                    strInsert = "update TB_StaffMst set ExecutiveFlg=@ExecutiveFlg,ExecutiveNM=@ExecutiveNM where StaffCD=@StaffCD"

                    ' The mode selects which steps run: mode 1 sets the appointee, mode 2 clears
                    ' the retiree, and mode 3 does both.
                    If radExecutive1.Checked Then
                        blnExecutiveFlg = True
                    End If

                    If radExecutive2.Checked Then
                        blnExecutivePeriodFlg = True
                    End If

                    If radExecutive3.Checked Then
                        blnExecutiveFlg = True
                        blnExecutivePeriodFlg = True
                    End If

                    ' The retiree is cleared before the appointee is set. If the same person is
                    ' chosen in both combos in mode 3, that person ends up as an executive with
                    ' the new job name.
                    If blnExecutivePeriodFlg Then

                        Dim sqlparams As New List(Of SqlParameter)

                        sqlparams.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = False
                        sqlparams.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.NVarChar)).Value = String.Empty
                        sqlparams.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbExecutiveRetireStaffCD.SelectedValue
                        clsDB.ExecuteScalar(strInsert, sqlparams)
                    End If

                    If blnExecutiveFlg Then

                        Dim sqlparams As New List(Of SqlParameter)

                        sqlparams.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = True
                        ' The job name text is stored, not its code. Set_OldExecutiveCD later
                        ' finds the code again by matching this text against TB_JobNMMst.JobNM.
                        sqlparams.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.NVarChar)).Value = cmbAfterExecutiveNM.Text
                        ' Only the full-time radio sets this flag; part-time, or neither radio
                        ' checked, writes False.
                        sqlparams.AddSqlParameter(New SqlParameter("@FullTimeFlg", SqlDbType.Int)).Value = radExecutiveTime1.Checked
                        sqlparams.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbExecutiveStaffCD.SelectedValue
                        clsDB.ExecuteScalar(strUpdate, sqlparams)

                    End If

                Catch ex As NewModDocSubExecutiveException

                Catch ex As DBConcurrencyException
                    gErrMsg("frmNewModDocSubExecutive - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)

                Catch ex As Exception
                    gErrMsg("frmNewModDocSubExecutive - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)

                End Try

            End If

            ' Closing happens after both steps, even when the master update reported an error.
            ' Only the validation exits and a failed entry save above keep the dialog open.
            Me.Close()

        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 変更前・変更後の役員情報の追加文字列作成処理
    ''' </summary>
    ''' <param name="objExecutiveNM">役職名</param>
    ''' <param name="objStaffNM">氏名</param>
    ''' <remarks></remarks>
    Private Function AppendExecutiveNM(ByVal objExecutiveNM As String, ByVal objStaffNM As String)
        ' Returns the staff text alone, with Nothing turned into an empty string; for example
        ' ("X", "Y") gives "Y". Any error is reported and an empty string is returned.
        Dim strAppendExecutiveNM As String = String.Empty
        Try
            If IsNothing(objExecutiveNM) Then objExecutiveNM = String.Empty
            If IsNothing(objStaffNM) Then objStaffNM = String.Empty
            strAppendExecutiveNM = objStaffNM
        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - AppendExecutiveNM", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
        Return mclsCP.gvarNullToEmpty(strAppendExecutiveNM)
    End Function

    ''' <summary>
    ''' 退任退任する役員コンボボックス用職員情報を抽出するイベントプロシージャ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbExecutiveRetireStaffCD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExecutiveRetireStaffCD.SelectedIndexChanged
        ' Runs while the combo is bound, while an edit entry is restored, and on each user
        ' selection. It has no mblnLoad check; DataRowView tests skip the binding moment instead.
        Using objConnection As New OleDb.OleDbConnection, _
                        objManageAdminAdapter As New OleDb.OleDbDataAdapter, _
                        objAfterRetireBizAdapter As New OleDb.OleDbDataAdapter, _
                        objAfterRetireAdapter As New OleDb.OleDbDataAdapter, _
                        dsRetireInfo As New DataSet, _
                        objFullTimeAdapter As New OleDb.OleDbDataAdapter

            Try
                If Not IsNothing(cmbExecutiveRetireStaffCD.SelectedValue) Then
                    ' While binding is still in progress, SelectedValue is the row view, whose
                    ' ToString gives its type name. Skipping that value keeps the type name from
                    ' being passed on as a StaffCD.
                    If cmbExecutiveRetireStaffCD.SelectedValue.ToString() <> "System.Data.DataRowView" Then
                        getManageAdminFlg(cmbExecutiveRetireStaffCD.SelectedValue.ToString())
                    End If
                End If

                ' Every selected index is looked up, except while binding still returns the row
                ' object as the value.
                If cmbExecutiveRetireStaffCD.SelectedIndex >= 0 AndAlso Not TypeOf cmbExecutiveRetireStaffCD.SelectedValue Is DataRowView Then
                    ' Cleared so that Tables(0) holds only the staff member being looked up.
                    dsBefStaffInfo.Clear()

                    objConnection.ConnectionString = gstrCon
                    objFullTimeAdapter.SelectCommand = New OleDb.OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3,ExecutiveNM" & _
                                                                                " FROM TB_StaffMst WHERE StaffCD = ?", objConnection)
                    ' OleDb parameters are matched by position, so this single value fills the
                    ' single question mark; the name is only a label.
                    Dim prmCmboReg As New OleDb.OleDbParameter("@StaffCD", cmbExecutiveRetireStaffCD.SelectedValue)
                    objFullTimeAdapter.SelectCommand.Parameters.Add(prmCmboReg)

                    objFullTimeAdapter.Fill(dsBefStaffInfo)
                    ' With no matching row, every before-side box is cleared, so no data from the
                    ' previous person is left.
                    If dsBefStaffInfo.Tables(0).Rows.Count > 0 Then

                        txtBeforeExecutiveNM.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("ExecutiveNM"))
                        txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("RegistNumber1"))
                        txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("RegistNumber2"))
                        txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("RegistNumber3"))
                        txtBeforeExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0).Item("StaffKana"))
                        If Not IsDBNull(dsBefStaffInfo.Tables(0).Rows(0).Item("Birthday")) Then
                            Dim datValue As Date
                            datValue = dsBefStaffInfo.Tables(0).Rows(0).Item("Birthday")
                            txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                        Else
                            txtBeforeBirthday.Text = ""
                        End If
                    Else
                        txtBeforeExecutiveNM.Text = ""
                        txtBeforeRegistNumber1.Text = ""
                        txtBeforeRegistNumber2.Text = ""
                        txtBeforeRegistNumber3.Text = ""
                        txtBeforeExecutiveStaffKana.Text = ""
                        txtBeforeBirthday.Text = ""

                    End If
                End If

            Catch ex As Exception
                ' Reported but not raised again, so a failed lookup never cancels the selection
                ' change.
                gErrMsg("frmNewModDocSubExecutive - cmbExecutiveRetireStaffCD_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errStop)
            Finally
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Reads ManageAdminFlg of the retiree selected in cmbExecutiveRetireStaffCD, scoped to the
    ''' logged-in company, into a local DataSet. The StaffCD in the query comes from the combo's
    ''' SelectedValue. Errors are reported and raised as the private exception.
    ''' </summary>
    Private Sub getManageAdminFlg(ByVal strStaffCd As String)
        Dim objConnection As New OleDb.OleDbConnection
        Dim objBasisAdapter As New OleDb.OleDbDataAdapter
        Dim objManageAdoptionAdapter As New OleDb.OleDbDataAdapter
        Dim objBeforeHalfRetireAdapter As New OleDb.OleDbDataAdapter
        Dim dsManageAdmin As New DataSet
        Try
            'デフォルト値のセット
            objConnection.ConnectionString = gstrCon
            ' The table is added first, so Fill with the name "ManageAdmin" loads into it.
            dsManageAdmin.Tables.Add("ManageAdmin")

            objBasisAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT ManageAdminFlg " & _
                                                        "FROM TB_StaffMst " & _
                                                        "WHERE BelongCompanyCD = ? AND StaffCD = ?" _
                                                        , objConnection)
            objBasisAdapter.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.Integer)
            objBasisAdapter.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
            objBasisAdapter.SelectCommand.Parameters.Add("@StaffCD", OleDb.OleDbType.Integer)
            objBasisAdapter.SelectCommand.Parameters("@StaffCD").Value = cmbExecutiveRetireStaffCD.SelectedValue

            objBasisAdapter.Fill(dsManageAdmin, "ManageAdmin")
        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - getManageAdminFlg", ex.StackTrace, enmErrMsg.errStop)
            Throw New NewModDocSubExecutiveException
        Finally
            objConnection.Dispose()
            objBasisAdapter.Dispose()
            objManageAdoptionAdapter.Dispose()
            objBeforeHalfRetireAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 職員検索ボタンクリック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnSearchStaff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchStaff.Click, btnSearchRetireStaff.Click
        ' One handler serves both search buttons. The button's Name decides which combo receives
        ' the result, so the names compared in Go_FormStaffMstSearch must match the designer
        ' names.
        Dim btnCrl As Button = CType(sender, Button)
        Dim strBtnNM As String = btnCrl.Name
        Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD, strBtnNM)
    End Sub

    ''' <summary>
    ''' 職員検索画面の表示と選択結果の反映処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long, ByVal strBtnNM As String)
        Try
            ' The search form is shown modally and limited to the logged-in company through
            ' CompanyCDInfo.
            Dim frmSearch As New frmAddStaffSearch

            frmSearch.FormInfo = intFrom
            frmSearch.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            frmSearch.ShowDialog()

            ' The search result is used only when the search form was not cancelled.
            If frmSearch.IsCancel = False Then
                lngCD = frmSearch.StaffCDInfo

                If strBtnNM = "btnSearchRetireStaff" Then
                    ' The chosen StaffCD is quoted into a DataTable filter; for example, StaffCD
                    ' 12 gives "StaffCD ='12'". It is accepted as the retiree only when it is in
                    ' ExecutiveStaffRetire, that is, staff with ExecutiveFlg True or flagged as a
                    ' part-time officer.
                    Dim dr() As DataRow = dsExecutive.Tables("ExecutiveStaffRetire").Select("StaffCD ='" & frmSearch.drStaffMstInfo.Item("StaffCD") & "'")
                    If dr.Count > 0 Then
                        cmbExecutiveRetireStaffCD.SelectedValue = frmSearch.drStaffMstInfo.Item("StaffCD")
                    Else
                        MsgBox("選択した職員は役員ではありません。" & vbCrLf & "職員データを確認してください。", MsgBoxStyle.Question, "確認")
                    End If
                ElseIf strBtnNM = "btnSearchStaff" Then
                    ' The appointee is selected directly. The combo's SelectedIndexChanged handler
                    ' then refreshes the appointee boxes, once loading has finished.
                    cmbExecutiveStaffCD.SelectedValue = frmSearch.drStaffMstInfo.Item("StaffCD")
                End If
            End If

            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' after its result has been read.
            frmSearch.Dispose()

        Catch ex As Exception
            gErrMsg("frmNewModDocSubExecutive - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the appointee's kana, registration numbers and birthday whenever the selection
    ''' changes after loading. During load Set_Combo_StaffMst and Set_SubEditData fill these boxes
    ''' instead.
    ''' </summary>
    Private Sub cmbExecutiveStaffCD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExecutiveStaffCD.SelectedIndexChanged
        Using objConnection As New OleDb.OleDbConnection, _
            objFullTimeAdapter As New OleDb.OleDbDataAdapter
            Try
                If Not mblnLoad Then

                    dsAftStaffInfo.Clear()

                    objConnection.ConnectionString = gstrCon
                    objFullTimeAdapter.SelectCommand = New OleDb.OleDbCommand("Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3" & _
                                                                                " FROM TB_StaffMst WHERE StaffCD = ?", objConnection)
                    ' Positional OleDb parameter; the selected StaffCD fills the only question
                    ' mark.
                    Dim prmCmboReg As New OleDb.OleDbParameter("@StaffCD", cmbExecutiveStaffCD.SelectedValue)
                    objFullTimeAdapter.SelectCommand.Parameters.Add(prmCmboReg)

                    objFullTimeAdapter.Fill(dsAftStaffInfo)
                    ' With no matching row, all appointee boxes are cleared, so no data from the
                    ' previous person is left.
                    If dsAftStaffInfo.Tables(0).Rows.Count > 0 Then
                        txtAfterExecutiveStaffKana.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("StaffKana"))
                        txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("RegistNumber1"))
                        txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("RegistNumber2"))
                        txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsAftStaffInfo.Tables(0).Rows(0).Item("RegistNumber3"))
                        If Not IsDBNull(dsAftStaffInfo.Tables(0).Rows(0).Item("Birthday")) Then
                            Dim datValue As Date
                            datValue = dsAftStaffInfo.Tables(0).Rows(0).Item("Birthday")
                            txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(datValue).ToLongDateString
                        Else
                            txtAfterBirthday.Text = ""
                        End If
                    Else
                        txtAfterRegistNumber1.Text = ""
                        txtAfterRegistNumber2.Text = ""
                        txtAfterRegistNumber3.Text = ""
                        txtAfterExecutiveStaffKana.Text = ""
                        txtAfterBirthday.Text = ""
                    End If
                End If

            Catch ex As Exception
                ' Reported but not raised again, so the selection stays as the user made it.
                gErrMsg("frmNewModDocSubExecutive - cmbExecutiveStaffCD_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errStop)
            Finally
                objConnection.Dispose()
                objFullTimeAdapter.Dispose()
            End Try
        End Using
    End Sub
End Class
