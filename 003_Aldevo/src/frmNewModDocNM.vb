' Records a staff member's name change as an entry row in TB_NewModModDocSub under a parent
' document, and can also write the new name and reading to TB_StaffMst. The caller sets btnEvent,
' pAttachCD and pSubCD before showing the form. Load binds the staff combo to the company's staff
' list, then either restores an existing entry (Edit) or sets defaults (Add). mblnLoad stays True
' through that setup, so the combo's change handler only runs its per-staff query once the form is
' ready. Saving asks a three-way question: Yes or No saves the entry and refreshes the parent's
' UpdateDate, and Yes also updates the staff master.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Windows.Forms.ScrollBars
Imports System.Collections.Generic
Imports Aldevo.Extensions

Public Class frmNewModDocNM
    ''' <summary>
    ''' Supplies the calendar date builder and the gvarNullToEmpty conversion used when filling the
    ''' detail boxes.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mdrvStaffMst As DataRowView
    ''' <summary>
    ''' Holds the entry row read by Set_SubData in Edit mode; Set_SubEditData reads only row 0 of
    ''' table 0.
    ''' </summary>
    Private mds As DataSet = New DataSet
    ''' <summary>
    ''' Holds the "AllStaff" table that is bound to cmbStaffNM. updateExec reads OfficeCD from its
    ''' rows by the combo's SelectedIndex, and the staff search checks membership against it.
    ''' </summary>
    Private dsExecutive As DataSet = New DataSet
    ''' <summary>
    ''' Cleared and refilled on each staff selection change with that one staff member's details.
    ''' </summary>
    Private dsBefStaffInfo As DataSet = New DataSet
    ''' <summary>
    ''' True until Load finishes, which keeps cmbStaffNM_SelectedIndexChanged from querying while
    ''' the combo is being bound and preset.
    ''' </summary>
    Private mblnLoad As Boolean = True
    'キー入力処理用(2014/1/24)
    Private WithEvents clsNM As Aldevo.IMEComp.clsGetKana
    '===============================
    Private Class NewModDocNMException
        Inherits System.ApplicationException

        ''' <summary>
        ''' Load and updateExec catch this type to close or leave quietly, because the method that
        ''' throws it has already shown the error through gErrMsg.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, _
         ByVal innerException As System.Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
    '　（１）初期処理
    '　（２）追加処理
    '　（３）氏名保存修正処理
    '　（４）クローズ処理
    '　（５）関連処理
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '定数定義
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '変更履歴欄の区切り線
    Private Const HENKOU_LINE As String = "────────────"
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    '変数定義
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private mstrNewModDocSQL As String = _
        "SELECT Submit,BefMod,AftMod,ModDate,Note,ID," & _
        "Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,Yobi7,EntryDate " & _
        "From TB_NewModModDocSub"
    ''' <summary>
    ''' Set_SubData and updateExec act only on _Edit and _Add; any other value loads nothing, and
    ''' saving then takes the insert path.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    ''' <summary>
    ''' ID of the parent document. It is stored in the entry's AttachCD column and used to refresh
    ''' TB_NewModModDocMain.UpdateDate.
    ''' </summary>
    Private mlngAttachCD As Long
    ''' <summary>
    ''' ID of the entry row. In Edit mode it is the key for reading the row and the WHERE ID of the
    ''' update.
    ''' </summary>
    Private mlngSubCD As Long

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'プロパティ
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            ' Must be set before the form is shown, because Load reads it to choose between Edit
            ' and Add.
            mintEventValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Read only when saving, but it must be set before the user can press save.
    ''' </summary>
    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal Value As Long)
            mlngAttachCD = Value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before showing in Edit mode, because Set_SubData reads the row by this ID during
    ''' Load.
    ''' </summary>
    Public WriteOnly Property pSubCD() As Long
        Set(ByVal Value As Long)
            mlngSubCD = Value
        End Set
    End Property

    ''' <summary>
    ''' The order is needed: the kana helper is hooked to txtStaffNM, the combo is bound before
    ''' Set_SubData so that Edit mode can set SelectedValue on a populated list, and the subject is
    ''' assigned after the edit data so it replaces the stored Submit.
    ''' </summary>
    Private Sub frmNewModDocNM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            clsNM = New IMEComp.clsGetKana(txtStaffNM)
            Set_Combo_StaffMst()

            Set_SubData()
            '変更届書項目のコピー
            txtSubmit.Text = "氏名の変更"
            ' KeyPreview lets the form's KeyDown see Space and Enter before the focused control
            ' does.
            Me.KeyPreview = True
            ' Cleared last, so selection changes made during setup do not trigger the detail
            ' query.
            mblnLoad = False
        Catch eNewModDocNM As NewModDocNMException
            Me.Close()
        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - frmNewModDocNM_Load"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    Private Sub frmNewModDocNM_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            'Spaceキーでカレンダー表示
            If e.KeyCode = Keys.Space And txtModDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                ' SuppressKeyPress stops the space from being typed into the date box while the calendar
                ' opens.
                mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            ' Enter is turned into a Tab keystroke, which moves focus to the next control in tab
            ' order.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - frmNewModDocNM_KeyDown"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' A click opens the same calendar as Space does, in year-month-day mode, writing a Japanese
    ''' date string into the box.
    ''' </summary>
    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModDate.Click
        mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.dbmYYYYMMDD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub
    '----------------------------
    'データを保存して閉じる
    '----------------------------
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Dim intMsgResult As Integer
        Try

            ' A new name is required. Nothing is saved while the box is empty.
            If txtStaffNM.Text = String.Empty Then
                MsgBox("変更後の氏名を入力してください", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the value of YesNoCancel, so the
            ' dialog shows Yes, No and Cancel with a question icon.
            intMsgResult = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "確認")
            ' Cancel matches neither value, so nothing is written and the dialog stays open.
            ' updateExec tells Yes from No.
            If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                Call updateExec(intMsgResult)
            End If
        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - cmdSaveClose_Click"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    Private Sub cmdClose_Click(ByVal sender As System.Object, _
                          ByVal e As System.EventArgs) Handles cmdClose.Click

        ' Closes only if the user confirms the cancel prompt. Unsaved input is dropped.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub
    '----------------------------
    '編集データのセット
    '----------------------------
    Private Sub Set_SubData()
        ' Any failure here is rethrown as NewModDocNMException, and Load answers it by closing the
        ' form.
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Using cnn As New OleDb.OleDbConnection, _
                   daAdapter As New OleDb.OleDbDataAdapter
                    Try
                        ' Clearing first keeps a repeated call from adding a second copy of the
                        ' row.
                        mds.Clear()
                        cnn.ConnectionString = gstrCon
                        daAdapter.SelectCommand = New OleDb.OleDbCommand _
                            (mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, cnn)
                        daAdapter.Fill(mds)
                    Catch ex As Exception
                        Const conProcName As String = "frmNewModDocNM - Set_SubData"
                        gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
                        Throw New GroupCodeException
                    End Try
                End Using
                Call Set_SubEditData()
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                ' Add mode defaults the change date to today. Checking the executive option shows
                ' the print-sort field through the shared CheckedChanged handler.
                txtModDate.Text = Date.Today.ToLongDateString
                radExecutive.Checked = True
            Else
                '処理なし
            End If
        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - Set_SubData"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocNMException
        End Try
    End Sub

    ''' <summary>
    ''' Reverses the column mapping written by updateExec: Yobi2 is the StaffCD, Yobi3 the reading
    ''' before the change, Yobi4 the new reading, Yobi5 the category from 1 to 4, and Yobi6 the
    ''' print sort.
    ''' </summary>
    Private Sub Set_SubEditData()
        If mds.Tables.Count > 0 Then
            ' This runs while mblnLoad is still True, so the change handler does not fill the
            ' detail boxes. The GetStaffData block below fills them instead.
            cmbStaffNM.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi2"))
            txtStaffKana.Text = mds.Tables(0).Rows(0)("Yobi4")
            txtStaffNM.Text = mds.Tables(0).Rows(0)("AftMod")
            txtSubmit.Text = mds.Tables(0).Rows(0)("Submit")
            ' If ModDate is DBNull, the date box is left as it is.
            If Not IsDBNull(mds.Tables(0).Rows(0)("Moddate")) Then
                txtModDate.Text = mds.Tables(0).Rows(0)("ModDate").ToLongDateString
            End If
            Dim strPrint As String = String.Empty
            strPrint = mds.Tables(0).Rows(0)("Yobi6")
            ' A non-numeric stored value shows as blank. For example "3" is kept and "abc" becomes
            ' "".
            If IsNumeric(strPrint) = False Then strPrint = ""
            txtPrintSort.Text = strPrint
            ' Yobi5 values 1 to 4 select the matching option. Any other value falls back to
            ' executive, the same as 1.
            Select Case mds.Tables(0).Rows(0)("Yobi5")
                Case 1
                    radExecutive.Checked = True
                    lblPrintSort.Visible = True
                    txtPrintSort.Visible = True
                Case 2
                    radDaihyo.Checked = True
                    lblPrintSort.Visible = False
                    txtPrintSort.Visible = False
                Case 3
                    radEmployee.Checked = True
                    lblPrintSort.Visible = False
                    txtPrintSort.Visible = False
                Case 4
                    radTrading.Checked = True
                    lblPrintSort.Visible = False
                    txtPrintSort.Visible = False
                Case Else
                    radExecutive.Checked = True
                    lblPrintSort.Visible = True
                    txtPrintSort.Visible = True
            End Select
            Using clsApp As New clsApplication
                ' Registration numbers, title and birthday come from the current staff master.
                ' Only the before-reading (Yobi3) comes from what the entry stored.
                Dim dvStaffMst As DataView = clsApp.GetStaffData(mds.Tables(0).Rows(0)("Yobi2"))
                If dvStaffMst.Count > 0 Then
                    txtAfterExecutiveNM.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("ExecutiveNM")))
                    txtAfterRegistNumber1.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("RegistNumber1")))
                    txtAfterRegistNumber2.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("RegistNumber2")))
                    txtAfterRegistNumber3.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("RegistNumber3")))
                    If Not IsDBNull(dvStaffMst(0)("Birthday")) Then
                        Dim Dt As DateTime = dvStaffMst(0)("Birthday")
                        txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(Dt).ToLongDateString
                    Else
                        txtAfterBirthday.Text = ""
                    End If

                    ' The Before and After panels get the same master values. Only the name and
                    ' the reading differ between the two states.
                    txtBeforeExecutiveNM.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("ExecutiveNM")))
                    txtBeforeRegistNumber1.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("RegistNumber1")))
                    txtBeforeRegistNumber2.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("RegistNumber2")))
                    txtBeforeRegistNumber3.Text = (mclsCP.gvarNullToEmpty(dvStaffMst(0)("RegistNumber3")))
                    txtBeforeStaffKana.Text = (mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Yobi3")))
                    If Not IsDBNull(dvStaffMst(0)("Birthday")) Then
                        Dim Dt As DateTime = dvStaffMst(0)("Birthday")
                        txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(Dt).ToLongDateString
                    Else
                        txtBeforeBirthday.Text = ""
                    End If
                End If
            End Using
        End If
    End Sub
    ''' <summary>
    ''' One handler serves all four options. It runs for the option being unchecked as well as the
    ''' one being checked, and reads the current Checked states, so only the executive option leaves
    ''' the print-sort field visible.
    ''' </summary>
    Private Sub radExecutive_CheckedChanged(sender As Object, e As EventArgs) Handles radExecutive.CheckedChanged, radDaihyo.CheckedChanged, radEmployee.CheckedChanged, radTrading.CheckedChanged
        If radExecutive.Checked = True Then
            lblPrintSort.Visible = True
            txtPrintSort.Visible = True
        End If
        If radDaihyo.Checked Then
            lblPrintSort.Visible = False
            txtPrintSort.Visible = False
        End If
        If radEmployee.Checked Then
            lblPrintSort.Visible = False
            txtPrintSort.Visible = False
        End If
        If radTrading.Checked Then
            lblPrintSort.Visible = False
            txtPrintSort.Visible = False
        End If
    End Sub
    '**************コンボボックスに職員情報を表示**************
    Private Sub Set_Combo_StaffMst()
        ' Loads every staff member of the current company, ordered by StaffCD, as the combo's
        ' list.
        Dim cnn As New OleDb.OleDbConnection
        Dim daAdapter As New OleDb.OleDbDataAdapter
        Try
            cnn.ConnectionString = gstrCon
            dsExecutive.Clear()
            daAdapter.SelectCommand = New OleDb.OleDbCommand("" & _
                    "SELECT StaffCD, NM, OfficeCD,ExecutiveNM,RegistNumber1,RegistNumber2,RegistNumber3,StaffKana,Birthday " & _
                    "FROM TB_StaffMst " & _
                    "WHERE BelongCompanyCD = ? " & _
                    "ORDER BY StaffCD", cnn)
            ' OleDb binds parameters by position to the "?" markers, so the name here is only a
            ' label.
            daAdapter.SelectCommand.Parameters.Add("@BelongCompanyCD", OleDb.OleDbType.[Integer])
            daAdapter.SelectCommand.Parameters("@BelongCompanyCD").Value = gCompanyInfo.lngCompanyCD
            daAdapter.Fill(dsExecutive, "AllStaff")
            ' Binding selects the first row while mblnLoad is True, so the change handler skips
            ' it. The lines below fill the detail panels from Rows(0) directly. If the company has
            ' no staff, Rows(0) throws, the catch rethrows, and Load closes the form.
            cmbStaffNM.DataSource = dsExecutive.Tables("AllStaff")
            cmbStaffNM.DisplayMember = "NM"
            cmbStaffNM.ValueMember = "StaffCD"
            txtAfterExecutiveNM.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("ExecutiveNM"))
            txtAfterRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("RegistNumber1"))
            txtAfterRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("RegistNumber2"))
            txtAfterRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("RegistNumber3"))
            If Not IsDBNull(dsExecutive.Tables("AllStaff").Rows(0)("Birthday")) Then
                Dim Dt As DateTime = dsExecutive.Tables("AllStaff").Rows(0)("Birthday")
                txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(Dt).ToLongDateString
            Else
                txtAfterBirthday.Text = ""
            End If

            txtBeforeExecutiveNM.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("ExecutiveNM"))
            txtBeforeRegistNumber1.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("RegistNumber1"))
            txtBeforeRegistNumber2.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("RegistNumber2"))
            txtBeforeRegistNumber3.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("RegistNumber3"))
            txtBeforeStaffKana.Text = mclsCP.gvarNullToEmpty(dsExecutive.Tables("AllStaff").Rows(0)("StaffKana"))
            If Not IsDBNull(dsExecutive.Tables("AllStaff").Rows(0)("Birthday")) Then
                Dim Dt As DateTime = dsExecutive.Tables("AllStaff").Rows(0)("Birthday")
                txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(Dt).ToLongDateString
            Else
                txtBeforeBirthday.Text = ""
            End If

        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - Set_Combo_StaffMst"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocNMException
        Finally
            cnn.Dispose()
        End Try
    End Sub
    '**************職員名を取得**************
    Public Function Set_OldExecutive(ByVal blnJobNMCD As Boolean) As Object
        Try
            Using cnn As New OleDb.OleDbConnection, _
                    daAdapter As New OleDb.OleDbDataAdapter, _
                    ds As New DataSet
                Dim strWork As String
                ' The LEFT JOIN keeps staff whose ExecutiveNM matches no JobNM. JobNMCD is then
                ' DBNull for them.
                Dim strSQL As String = "SELECT TB_StaffMst.StaffKana,TB_JobNMMst.JobNMCD " & _
                    "FROM TB_StaffMst LEFT JOIN TB_JobNMMst ON TB_StaffMst.ExecutiveNM = TB_JobNMMst.JobNM " & _
                    "WHERE StaffCD = ?"
                ' Shows the message and returns the sentinel without touching the database.
                If IsNothing(cmbStaffNM.SelectedValue) Then
                    MsgBox("氏名変更する職員が選択されていません。" & vbCrLf & "入力データを確認してください。", _
                           MsgBoxStyle.Question, "確認")
                    Return "False"
                End If
                cnn.ConnectionString = gstrCon
                daAdapter.SelectCommand = New OleDb.OleDbCommand(strSQL, cnn)
                daAdapter.SelectCommand.Parameters.Add("@StaffCD", OleDb.OleDbType.Integer)
                daAdapter.SelectCommand.Parameters("@StaffCD").Value = cmbStaffNM.SelectedValue
                daAdapter.Fill(ds)
                If ds.Tables.Count > 0 Then
                    If blnJobNMCD Then
                        strWork = (mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("JobNMCD")))
                    Else
                        strWork = (mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("StaffKana")))
                    End If

                Else
                    strWork = String.Empty
                End If
                Return strWork
            End Using
        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - Set_OldExecutive"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NewModDocNMException
        End Try
    End Function
    'イベント
    '   全角変換は半角カナに統一（ReadOnlyにしてから反映するため）
    Private Sub clsGetKana_Converted(ByVal sender As Object, _
                                     ByVal e As Aldevo.IMEComp.ConvertedEventArgs) Handles clsNM.Converted
        ' Appends the reading delivered by the kana helper only if every character passes
        ' IsNarrow. Readings with any wide character are dropped.
        If IsNarrow(e.FuriganaString) Then
            txtStaffKana.Text &= e.FuriganaString
        End If
    End Sub
    ''' <summary>
    ''' True when every character's Asc code lies between 0 and 255. For example "AB" gives 65 and
    ''' 66, so True. An empty string skips the loop and returns True.
    ''' </summary>
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim i As Integer
        Dim iAsc As Integer
        Dim bln As Boolean = True

        For i = 1 To Len(s)
            iAsc = Asc(Mid$(s, i, 1))
            If iAsc < 0 Or iAsc > 255 Then
                bln = False
                Exit For
            End If
        Next i

        Return bln
        '戻り値：True:半角のみ、False:全角文字が入っている
    End Function

    ''職員名クリア時に空白をセットする
    Private Sub txtNM_TextChanged(sender As Object, e As EventArgs) Handles txtStaffNM.TextChanged
        ' Because Converted appends, clearing the name also clears the reading so that a retyped
        ' name builds a fresh one.
        If Len(txtStaffNM.Text) = 0 Then txtStaffKana.Text = String.Empty
    End Sub

    '----------------------------
    'フリガナテキストボックスの文字列を制限
    '----------------------------
    Private Sub txtStaffKana_TextChanged(sender As Object, e As EventArgs) Handles txtStaffKana.TextChanged
        ' Passes the reading and the box's MaxLength to gTextCut, then writes the result back into
        ' the box.
        Me.txtStaffKana.Text = gTextCut(Me.txtStaffKana.Text, txtStaffKana.MaxLength)
    End Sub
    ''' <summary>
    ''' Writes the entry (update in Edit mode, insert otherwise), then refreshes the parent's
    ''' UpdateDate, then on Yes updates TB_StaffMst. A missing selection or a failed entry write
    ''' returns before the staff master is touched.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Dim clsDB As clsDatabase
        Dim strSQL As String
        Try
            If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                clsDB = New clsDatabase

                'データベース更新分岐
                Try
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        strSQL = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,Yobi6=@Yobi6,Yobi7=@Yobi7,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
                    Else     '追加の場合
                        strSQL = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,Yobi6,Yobi7,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@Yobi6,@Yobi7,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If
                    ' Both lookups run before the staff master update, so Yobi3 keeps the reading
                    ' as it was before this change and Yobi7 keeps the job code.
                    Dim intExecutive As String = Set_OldExecutive(True)
                    If intExecutive = "False" Then
                        Exit Sub
                    End If
                    Dim strExecutive As String = Set_OldExecutive(False)
                    If strExecutive = "False" Then
                        Exit Sub
                    End If
                    ' Yobi5 holds the checked option as 1 to 4, matching Set_SubEditData. It stays
                    ' 0 if none is checked.
                    Dim intPrintSort As Integer = 0
                    If radExecutive.Checked Then
                        intPrintSort = 1
                    ElseIf radDaihyo.Checked Then
                        intPrintSort = 2
                    ElseIf radEmployee.Checked Then
                        intPrintSort = 3
                    ElseIf radTrading.Checked Then
                        intPrintSort = 4
                    Else

                    End If
                    Dim prmNewModDocNM As New List(Of SqlParameter)
                    If mintEventValue = clsCommon.enmBtnEvent._Add Then
                        prmNewModDocNM.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
                    End If
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    ' @ID is supplied in both modes. Only the update text refers to it.
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 4   '1:役員,2:本店,3:支店,4:職員
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = txtSubmit.Text
                    ' BefMod is the name the combo shows now, and AftMod is the typed name.
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = cmbStaffNM.Text
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = txtStaffNM.Text
                    ' IIf evaluates both arms. If the date box is not a parseable date, the
                    ' current time is stored instead; the same holds for EntryDate.
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, Date.Now)
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = "氏名"
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, Date.Now)
                    ' The combo is bound straight to the AllStaff table, so SelectedIndex i points
                    ' at row i of that table.
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = dsExecutive.Tables("AllStaff").Rows(cmbStaffNM.SelectedIndex)("OfficeCD")
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = cmbStaffNM.SelectedValue
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = strExecutive
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = txtStaffKana.Text
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = intPrintSort
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi6", SqlDbType.NVarChar)).Value = txtPrintSort.Text
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Yobi7", SqlDbType.NVarChar)).Value = intExecutive
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngAttachCD
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                    ' ExecuteScalar is used only to run the statement; its return value is
                    ' ignored.
                    clsDB.ExecuteScalar(strSQL, prmNewModDocNM)

                    ' The parameter list is cleared and reused for the parent row, keyed by
                    ' mlngAttachCD.
                    strSQL = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
                    prmNewModDocNM.Clear()
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngAttachCD
                    prmNewModDocNM.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    clsDB.ExecuteScalar(strSQL, prmNewModDocNM)

                    '閉じる
                    Me.Close()

                Catch eNewModDocNM As NewModDocNMException
                    ' Set_OldExecutive has already reported the error, so the method just leaves
                    ' and the form stays open.
                    Exit Sub
                Catch exDB As System.Data.DBConcurrencyException
                    Const conProcName As String = "frmNewModDocNM - cmdSaveClose_Click"
                    gErrMsg(conProcName _
                        , gstrDBConcurrencyException & vbCrLf & exDB.StackTrace _
                        , enmErrMsg.errStop, "")
                    ' A concurrency failure is shown with the shared message. The method leaves
                    ' without closing and without touching the staff master.
                    Exit Sub
                Catch ex As Exception
                    Const conProcName As String = "frmNewModDocNM - cmdSaveClose_Click"
                    gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
                    Exit Sub
                End Try
            End If

            ' Only a Yes answer writes the new name and reading back to TB_StaffMst. This runs
            ' only after the entry save above completed.
            If intMsgResult = MsgBoxResult.Yes Then
                '------------------------------------------------------------------------------------
                'データベース更新分岐　職員氏名をTB_staffMstにカナも含めて更新
                '------------------------------------------------------------------------------------
                Try
                    ' Runs as a separate statement after the entry and parent writes, and only if
                    ' a staff member is still selected.
                    Dim clsNK As clsDatabase = New clsDatabase
                    If Not IsNothing(cmbStaffNM.SelectedValue) Then
                        strSQL = "update TB_StaffMst set NM=@NM,StaffKana=@StaffKana where StaffCD=@StaffCD"
                        Dim prmStaffUpdate As New List(Of SqlParameter)
                        prmStaffUpdate.AddSqlParameter(New SqlParameter("@NM", SqlDbType.NVarChar)).Value = txtStaffNM.Text
                        prmStaffUpdate.AddSqlParameter(New SqlParameter("@StaffKana", SqlDbType.NVarChar)).Value = txtStaffKana.Text
                        ' The same StaffCD that was stored in Yobi2 of the entry.
                        prmStaffUpdate.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbStaffNM.SelectedValue
                        clsNK.ExecuteScalar(strSQL, prmStaffUpdate)
                    End If
                Catch eNewModDocNM As NewModDocNMException
                Catch exDB As System.Data.DBConcurrencyException
                    Const conProcName As String = "frmNewModDocNM - cmdSaveClose_Click"
                    gErrMsg(conProcName _
                        , gstrDBConcurrencyException & vbCrLf & exDB.StackTrace _
                        , enmErrMsg.errStop, "")
                Catch ex As Exception
                    Const conProcName As String = "frmNewModDocNM - cmdSaveClose_Click"
                    gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")
                End Try
            End If
            ' Reached after both saves, including after an error in the name update, so the dialog
            ' closes in every case except the missing-selection exits and a failed entry save above.
            Me.Close()

        Catch ex As Exception
            ' Catches failures outside the inner blocks, such as a failure to create clsDatabase.
            Const conProcName As String = "frmNewModDocNM - entryExec"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
    ''' <summary>
    ''' Opens the staff search for the current company, so the user can pick someone instead of
    ''' using the combo.
    ''' </summary>
    Private Sub btnSearchStaff_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        Call Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)
        Try
            Dim frmStaffMstSearch As New frmAddStaffSearch

            frmStaffMstSearch.FormInfo = intFrom
            frmStaffMstSearch.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            frmStaffMstSearch.ShowDialog()

            ' Applies the result only when the search was not cancelled.
            If Not frmStaffMstSearch.IsCancel Then
                lngCD = frmStaffMstSearch.StaffCDInfo
                Dim arydr() As DataRow
                ' The filter compares StaffCD as a quoted literal against the company list loaded
                ' into dsExecutive, to check that the chosen staff member belongs to it.
                arydr = dsExecutive.Tables(0).Select("StaffCD ='" & frmStaffMstSearch.drStaffMstInfo("StaffCD") & "'")
                If arydr.Count > 0 Then
                    ' Setting SelectedValue raises SelectedIndexChanged, which reloads both detail
                    ' panels for the chosen staff member.
                    cmbStaffNM.SelectedValue = frmStaffMstSearch.drStaffMstInfo("StaffCD")
                Else
                    MsgBox("選択した職員はこの事務所に所属していません。" & vbCrLf & _
                           "事務所マスタの職員データを確認してください。", MsgBoxStyle.Question, "確認")
                End If
            End If
            ' The search form is disposed here, after its result properties have been read.
            frmStaffMstSearch.Dispose()

        Catch ex As Exception
            Const conProcName As String = "frmNewModDocNM - Go_FormStaffMstSearch"
            gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' After load, each staff selection change reads that staff member's reading, birthday,
    ''' registration numbers and title, and copies them into both the Before and After panels.
    ''' </summary>
    Private Sub cmbStaffNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        Using cnn As New OleDb.OleDbConnection, _
              daAdapter As New OleDb.OleDbDataAdapter

            Try
                If mblnLoad = False Then
                    dsBefStaffInfo.Clear()
                    cnn.ConnectionString = gstrCon
                    daAdapter.SelectCommand = New OleDb.OleDbCommand(
                                "Select StaffKana,Birthday,RegistNumber1,RegistNumber2,RegistNumber3,ExecutiveNM " & _
                                "FROM TB_StaffMst " & _
                                "WHERE StaffCD = ?", cnn)
                    ' The parameter is bound by position. SelectedValue is passed as an object and
                    ' converted by the provider.
                    Dim selStaffCD As New OleDb.OleDbParameter("@StaffCD", cmbStaffNM.SelectedValue)
                    daAdapter.SelectCommand.Parameters.Add(selStaffCD)
                    daAdapter.Fill(dsBefStaffInfo)
                    ' If no staff row is found, every detail box in both panels is blanked, so no
                    ' values from the previous selection remain.
                    If dsBefStaffInfo.Tables(0).Rows.Count > 0 Then
                        txtAfterExecutiveNM.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("ExecutiveNM")))
                        txtAfterRegistNumber1.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber1")))
                        txtAfterRegistNumber2.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber2")))
                        txtAfterRegistNumber3.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber3")))
                        If Not IsDBNull(dsBefStaffInfo.Tables(0).Rows(0)("Birthday")) Then
                            Dim Dt As DateTime = dsBefStaffInfo.Tables(0).Rows(0)("Birthday")
                            txtAfterBirthday.Text = mclsCP.gvarNullToEmpty(Dt).ToLongDateString
                        Else
                            txtAfterBirthday.Text = ""
                        End If

                        txtBeforeExecutiveNM.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("ExecutiveNM")))
                        txtBeforeRegistNumber1.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber1")))
                        txtBeforeRegistNumber2.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber2")))
                        txtBeforeRegistNumber3.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("RegistNumber3")))
                        txtBeforeStaffKana.Text = (mclsCP.gvarNullToEmpty(dsBefStaffInfo.Tables(0).Rows(0)("StaffKana")))
                        If Not IsDBNull(dsBefStaffInfo.Tables(0).Rows(0)("Birthday")) Then
                            Dim Dt As DateTime = dsBefStaffInfo.Tables(0).Rows(0)("Birthday")
                            txtBeforeBirthday.Text = mclsCP.gvarNullToEmpty(Dt).ToLongDateString
                        Else
                            txtBeforeBirthday.Text = ""
                        End If
                    Else
                        txtAfterExecutiveNM.Text = ""
                        txtAfterRegistNumber1.Text = ""
                        txtAfterRegistNumber2.Text = ""
                        txtAfterRegistNumber3.Text = ""
                        txtAfterBirthday.Text = ""
                        txtBeforeExecutiveNM.Text = ""
                        txtBeforeRegistNumber1.Text = ""
                        txtBeforeRegistNumber2.Text = ""
                        txtBeforeRegistNumber3.Text = ""
                        txtBeforeStaffKana.Text = ""
                        txtBeforeBirthday.Text = ""
                    End If
                End If
            Catch ex As Exception
                Const conProcName As String = "frmNewModDocSubExecutive - cmbExecutiveStaffCD_SelectedIndexChanged"

                gErrMsg(conProcName, ex.StackTrace, enmErrMsg.errStop, "")

            Finally
                ' Disposed explicitly here; the enclosing Using block disposes them again as it
                ' exits.
                cnn.Dispose()
                daAdapter.Dispose()
            End Try
        End Using
    End Sub
End Class
