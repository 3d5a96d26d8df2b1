' Enters or edits one staff line of a change notice. The user picks a staff member of the current
' company, sees that person's details and current office, and saves a TB_NewModModDocSub row
' recording a move to the office passed in through pOfficeCD. The caller sets btnEvent, pAttachCD,
' pSubCD and pOfficeCD before the form loads, because Load reads the mode and the sub-row ID at
' once. Reads go through OleDb into mds (the sub-notice rows for the sub ID) and ds (the staff
' list, which is also the combo's DataSource). Writes go through clsDatabase with SqlParameter
' lists. Helper failures are logged with gErrMsg and rethrown as the private marker exception,
' which outer handlers catch to close or stop quietly.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Aldevo.Extensions


Public Class frmAddEmployeeChangeNoticeEmployee

    ''' <summary>
    ''' Marker exception: a helper throws it after reporting its own error through gErrMsg, so any
    ''' handler that catches it only needs to stop or close.
    ''' </summary>
    Private Class AddEmployeeChangeNoticeEmployeeException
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

    '****************************************************
    '** 共通クラス定義
    '****************************************************
    Private mclsCP As New clsCommonProc '共通処理クラス
    Private mclsDB As New clsDatabase 'データベースクラス
    '****************************************************
    '** Dataset定義
    '****************************************************
    Private mds As New DataSet
    ''' <summary>
    ''' Staff list for the company with a blank first row; since it is bound directly to the combo,
    ''' a combo SelectedIndex is also a row index here, which updateExec relies on for Yobi3.
    ''' </summary>
    Private ds As New DataSet
    Private dsOfficeInfo As New DataSet

    Private mdrvOfficeMst As DataRowView ' 変更申請のデータを受け取る

    Private mobjCentralOfficeCD As Object ' 中央支所
    Private mlngAttachCD As Long ' 設置開設届 attachCDを入れる
    ''' <summary>
    ''' Written into BefMod of every row this form saves.
    ''' </summary>
    Private Const HENKOU_LINE As String = "────────────"
    '****************************************************
    '** 変更届用SQL
    '****************************************************
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,EntryDate From TB_NewModModDocSub"

    ''' <summary>
    ''' Add or Edit mode; Load, Set_ComboBox_Office and updateExec all branch on it, so it must be
    ''' set before the form is shown.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    '****************************************************
    '** btnEvent変数定義
    '****************************************************
    Private mintEventValue As clsCommon.enmBtnEvent

    ''' <summary>
    ''' Saved as AttachCD, and used as the ID of the TB_NewModModDocMain row whose UpdateDate is
    ''' stamped after each save.
    ''' </summary>
    Public WriteOnly Property pAttachCD() As Long '変更届にわたすattachCD
        Set(ByVal value As Long)
            mlngMainAttachCD = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the TB_NewModModDocSub row that is loaded and, in Edit mode, updated.
    ''' </summary>
    Public WriteOnly Property pSubCD() As Long '変更届にわたすSubCD
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property
    Private mlngMainAttachCD As Long
    Private mlngSubCD As Long       '変更届所員・会員
    ''' <summary>
    ''' Destination office code: saved in Yobi2 and, on a Yes answer, written into the staff master
    ''' as the staff member's OfficeCD.
    ''' </summary>
    Public WriteOnly Property pOfficeCD() As Long '変更届にわたすOfficeCD
        Set(ByVal value As Long)
            mlngOfficeCD = value
        End Set
    End Property
    Private mlngOfficeCD As Long '事業所名

    ''' <summary>
    ''' Order matters: Set_SubData fills mds first, because in Edit mode Set_ComboBox_Office reads
    ''' Yobi1 from it to preselect the staff member.
    ''' </summary>
    Private Sub frmAddEmployeeChangeNoticeEmployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' サブデータをセット
            Set_SubData()
            '共通処理クラスのコンボボックスセット
            Set_ComboBox_Office(True)
            ' Lets the form's KeyDown handler see Space and Enter before the focused control does.
            Me.KeyPreview = True

        Catch ex As AddEmployeeChangeNoticeEmployeeException
            ' The marker exception means the error was already reported, so the form just closes;
            ' the change handler is detached first so no further combo change reloads data while
            ' closing.
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf Me.cmbOfficeNM_SelectedIndexChanged
            Close()
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - frmAddEmployeeChangeNoticeEmployee_Load", ex.StackTrace)
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf Me.cmbOfficeNM_SelectedIndexChanged
            Close()
        End Try
    End Sub
    Private Sub Set_ModDocSub()
        Try

            ' データセット用変数定義
            Dim adp As New OleDbDataAdapter
            Dim cnn As New OleDbConnection
            Try
                ' Clear empties the existing table so Fill does not add rows to those from an
                ' earlier load; every combo change runs this again.
                mds.Clear()
                cnn.ConnectionString = gstrCon
                ' mlngSubCD is a Long, so the appended WHERE value is always a number; only Edit
                ' mode reads the result, through Rows(0).
                adp.SelectCommand = New OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, cnn)
                adp.Fill(mds)
            Catch ex As Exception
                gErrMsg("frmAddEmployeeChangeNoticeEmployee - Set_OfficeMst", ex.StackTrace)
                ' Inner failure is logged and turned into GroupCodeException, which the outer
                ' Catch maps to the form's marker exception.
                Throw New GroupCodeException
            Finally
                ' Disposed in Finally so the connection and adapter are released on success and
                ' failure alike; Fill opens and closes the connection itself.
                cnn.Dispose()
                adp.Dispose()
            End Try

        Catch ex As GroupCodeException
            Throw New AddEmployeeChangeNoticeEmployeeException
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - Set_OfficeMst", ex.StackTrace)
            Throw New AddEmployeeChangeNoticeEmployeeException
        End Try

    End Sub
    Private Sub Set_SubData()

        Try
            Set_ModDocSub()

            ' Edit shows the saved EntryDate, Add starts from today, and any other mode leaves the
            ' box unchanged.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Dim dtDate As New Date
                ' Rows(0) needs the sub row to exist; if mlngSubCD matches nothing this throws, is
                ' logged below, and the Load handler closes the form.
                dtDate = mds.Tables(0).Rows(0)("EntryDate")
                ' updateExec later saves this text as @EntryDate, so the box is filled with a date
                ' it can parse.
                txtModDate.Text = dtDate.ToLongDateString
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                txtModDate.Text = Date.Today.ToLongDateString
            Else

            End If

        Catch ex As AddEmployeeChangeNoticeEmployeeException
            ' Already reported inside Set_ModDocSub, so it is passed on unchanged.
            Throw
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - Set_SubData", ex.StackTrace)
            Throw New AddEmployeeChangeNoticeEmployeeException
        End Try

    End Sub

    ''' <summary>
    ''' コンボボックスセット
    ''' </summary>
    ''' <param name="blnBindFlg"></param>
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        '場所表示の追加
        Dim cnn As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Try
            ' Clear also drops the blank row from a previous call, so a rebuild from
            ' cmdOfficeMst_Click does not stack a second blank row.
            ds.Clear()
            cnn.ConnectionString = gstrCon
            ' OleDb uses positional ? markers, so the one parameter added next fills the
            ' BelongCompanyCD filter; the LEFT JOIN keeps staff with no matching office, leaving
            ' their OfficeNM DBNull.
            adp.SelectCommand = New OleDbCommand("Select StaffCD,NM,Sex,Birthday,TB_StaffMst.CityCD,TB_StaffMst.Address1,TB_StaffMst.Address2,JobType,EmployeeNumber2,TB_StaffMst.OfficeCD,TB_OfficeMst.OfficeNM FROM TB_StaffMst LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD WHERE TB_StaffMst.BelongCompanyCD = ? ORDER BY TB_StaffMst.BelongCompanyCD", cnn)
            Dim prmBelongCompanyCD As OleDbParameter = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            adp.SelectCommand.Parameters.Add(prmBelongCompanyCD)
            adp.Fill(ds)
            Dim dt As DataTable = ds.Tables(0)
            ' Blank first row with StaffCD 0 gives the combo a no-selection entry;
            ' cmdSaveClose_Click treats SelectedValue 0 as no staff chosen.
            Dim dr As DataRow = dt.NewRow
            dr.Item("StaffCD") = 0
            dr.Item("NM") = ""
            dr.Item("Sex") = ""
            dr.Item("Birthday") = System.DBNull.Value
            dr.Item("CityCD") = 0
            dr.Item("Address1") = ""
            dr.Item("Address2") = ""
            dr.Item("JobType") = ""
            dr.Item("EmployeeNumber2") = System.DBNull.Value
            dr.Item("OfficeCD") = 0
            dr.Item("OfficeNM") = ""
            dt.Rows.InsertAt(dr, 0)
            cmbStaffNM.DataSource = dt
            cmbStaffNM.ValueMember = "StaffCD"
            cmbStaffNM.DisplayMember = "NM"
            ' Only Load passes True; the rebuild after the staff list dialog passes False so the
            ' saved Yobi1 does not override the user's current selection.
            If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Yobi1 holds the StaffCD saved as text by updateExec; CInt turns, for example,
                ' "125" back into 125 to match the StaffCD value member.
                cmbStaffNM.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi1"))
            End If


        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - Set_ComboBox_Office", ex.StackTrace)
            Throw New AddEmployeeChangeNoticeEmployeeException
        Finally
            cnn.Dispose()
            adp.Dispose()
        End Try

    End Sub

    Private Sub frmAddEmployeeChangeNoticeEmployee_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Space in the date box opens the date helper instead of typing; Handled and
            ' SuppressKeyPress keep the space out of the text.
            If e.KeyCode = Keys.Space And txtModDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.kara,
                                            clsCommon.enmObjectType.txt)
            End If
            ' Enter acts as Tab, moving focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - frmAddEmployeeChangeNoticeEmployee_KeyDown",
                    ex.StackTrace,
                    enmErrMsg.errResumeNext)
        End Try
    End Sub
    Private Sub txtModDate_Click(sender As Object, e As EventArgs) Handles txtModDate.Click
        Call mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum.kara,
                                            clsCommon.enmObjectType.txt)
    End Sub

    Private Sub cmbOfficeNM_SelectedIndexChanged(ByVal sender As Object,
                                              ByVal e As System.EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        ' Each staff selection reloads the sub row into mds, then fills the detail boxes from ds.
        Set_ModDocSub()
        cmbOfficeNM_SetDate()
    End Sub

    Private Sub cmbOfficeNM_SetDate()
        Try
            ' Guards against an empty staff table; after Set_ComboBox_Office it holds at least the
            ' blank row.
            If ds.Tables(0).Rows.Count > 0 Then
                ' Under late binding a SelectedValue of 0, the blank row, compares equal to
                ' Nothing, so choosing the blank row skips this block and leaves the boxes as they
                ' were.
                If Not cmbStaffNM.SelectedValue = Nothing Then
                    Dim findRows() As DataRow
                    ' Matches the StaffCD column against the selected value as text; for value 125
                    ' the filter reads StaffCD ='125'.
                    findRows = ds.Tables(0).Select("StaffCD ='" & cmbStaffNM.SelectedValue & "'")
                    If findRows.Length > 0 Then
                        txtSex.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("Sex"))
                        ' Birthday may be DBNull, as in the blank row, so the long-date conversion
                        ' runs only when a date is present.
                        If Not IsDBNull(findRows(0).Item("Birthday")) Then
                            txtBirthday.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("Birthday")).ToLongDateString
                        Else
                            txtBirthday.Text = ""
                        End If
                        txtCityCD.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("CityCD"))
                        mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNM.Text)

                        ' Address1 and Address2 are joined directly, with no separator.
                        txtAddress.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("Address1")) & mclsCP.gvarNullToEmpty(findRows(0).Item("Address2"))
                        txtJobtype.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("JobType"))
                        txtEnpNumber.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("EmployeeNumber2"))
                        ' The staff member's current office name from the LEFT JOIN, that is, the
                        ' office before the change.
                        txtBefOfficeNM.Text = mclsCP.gvarNullToEmpty(findRows(0).Item("OfficeNM"))

                    Else
                        ' No row matched: the detail boxes are emptied.
                        txtSex.Text = ""
                        txtBirthday.Text = ""
                        txtCityCD.Text = ""
                        txtAddress.Text = ""
                        txtJobtype.Text = ""
                        txtEnpNumber.Text = ""
                        txtBefOfficeNM.Text = ""

                    End If
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmbOfficeNM_SetDate", ex.StackTrace)
            Throw New AddEmployeeChangeNoticeEmployeeException
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Dim intMsgResult As Integer
        Try
            '職員が選択されているか確認する
            If cmbStaffNM.SelectedValue = 0 Then
                MsgBox("職員が選択されていません", MsgBoxStyle.Question + MsgBoxStyle.OkOnly, "確認")
                Return
            End If

            'プレビュー画面かどうか確認
            If Registry.GetValue(gRegKeyBase & "\" & "Serial\", "SubSerial", String.Empty) <> String.Empty Then
                '体験版への対応
                Me.Close()
            Else
                ' Yes and No both save the notice; Yes also moves the staff member to the new
                ' office in the staff master, and Cancel leaves the form open.
                intMsgResult = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "確認")
                If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                    ' updateExec reports a failed write and throws its own exception, so Close
                    ' runs only after the notice was written.
                    updateExec(intMsgResult)
                    Close()
                End If
            End If
        Catch ex As AddEmployeeChangeNoticeEmployeeException
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    '職員登録
    Private Sub cmdOfficeMst_Click(sender As Object, e As EventArgs) Handles cmdOfficeMst.Click
        Try
            ' Holds the selected StaffCD so the selection can be restored after the combo is
            ' rebuilt.
            Dim lngOfficeCD As Long = cmbStaffNM.SelectedValue

            Dim fromAddOfficeStaff As New frmAddStaffList
            fromAddOfficeStaff.FormInfo = clsCommon.enmForm._StaffMst
            fromAddOfficeStaff.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            fromAddOfficeStaff.ShowDialog()
            fromAddOfficeStaff.Dispose()
            ' Rebuilt after the modal staff list closes so the combo and ds reflect the current
            ' staff table.
            Set_ComboBox_Office(False)
            cmbStaffNM.SelectedValue = lngOfficeCD
            ' Called explicitly to refresh the detail boxes from the reloaded ds for the restored
            ' StaffCD.
            cmbOfficeNM_SetDate()
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmdOfficeMstList_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    '********************************************************************************
    ' Procedure : cmdClose_Click
    ' Input     : なし
    ' Output    : なし
    ' Function  : 確認後に画面を閉じる
    '********************************************************************************
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Dim msgresult As Boolean
        ' Closes only after the user confirms; the handler is detached first, as in the Load error
        ' path.
        msgresult = gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle)
        If msgresult = True Then
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf Me.cmbOfficeNM_SelectedIndexChanged
            Close()
        Else

        End If
    End Sub

    '********************************************************************************
    ' Procedure : updateExec
    ' Input     : intMsgResult
    ' Output    : なし
    ' Function  : 新規追加時の内容を登録する
    '********************************************************************************
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Dim sqlstr As String
        Try
            Try
                ' Repeats the caller's Yes/No check, so a Cancel result writes nothing.
                If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                    'データベース定義
                    Dim mclsDB As New clsDatabase
                    '***********************************************************
                    '変更届を追加or更新
                    '***********************************************************
                    'SQL文作成

                    '「新規追加」と「変更」でSQL文を分ける
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        ' Edit rewrites every listed column of the existing sub row by ID but
                        ' keeps its AddDate; Add inserts a new row that gets AddDate.
                        sqlstr = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
                    Else
                        sqlstr = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If

                    '更新フラグをチェック
                    Dim myUpdate As Boolean = False
                    ' True for Yes, False for No; saved in Yobi4 and also decides the staff-master
                    ' update further down.
                    If intMsgResult = MsgBoxResult.Yes Then myUpdate = True

                    'SQL文の?に代入する値をSqlParameterのコレクションとして定義します。
                    Dim prmList As New List(Of SqlParameter)

                    '新規追加の場合は、AddDateを入れる
                    If mintEventValue = clsCommon.enmBtnEvent._Add Then
                        ' Only the INSERT statement contains @AddDate, so it is added only in Add
                        ' mode.
                        prmList.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value =
                                                                      Now
                    End If
                    prmList.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value =
                                                                   Now
                    ' Added in both modes, though only the UPDATE statement refers to @ID.
                    prmList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    ' Fixed values, the same for every row this form writes.
                    prmList.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 21
                    prmList.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    prmList.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "従事する者"
                    prmList.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = HENKOU_LINE
                    ' AftMod gets the staff name as shown in the combo, not the StaffCD.
                    prmList.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value =
                                                                   cmbStaffNM.Text
                    prmList.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value =
                                                                   Now     '変更命令OK日(ダミー入力)
                    prmList.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = DBNull.Value
                    ' The long-date text from the box is converted to DateTime when the command
                    ' runs. An empty box or text that is not a date saves the current date and time.
                    prmList.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value =
                                                                   IIf(IsDate(txtModDate.Text), txtModDate.Text, Now)
                    ' Yobi1 is what Edit mode reads back to preselect the staff member.
                    prmList.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value =
                                                cmbStaffNM.SelectedValue

                    prmList.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value =
                                                    mlngOfficeCD '事業所OfficeCD
                    ' Stores the staff member's current OfficeCD by indexing ds with the combo's
                    ' SelectedIndex; because the combo is bound straight to ds.Tables(0), blank
                    ' row included, combo index 3 is table row 3.
                    prmList.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value =
                                    ds.Tables(0).Rows(cmbStaffNM.SelectedIndex)("OfficeCD")
                    ' A Boolean sent as NVarChar, so it is stored as text.
                    prmList.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value =
                                                                  myUpdate
                    prmList.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    prmList.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value =
                                                                        gCompanyInfo.lngCompanyCD
                    prmList.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value     '変更届出者
                    prmList.AddSqlParameter(New SqlParameter("@DescribedBelow",
                                            SqlDbType.NVarChar)).Value = DBNull.Value      '変更届出者_下記
                    prmList.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD     '添付マスタ．CD
                    prmList.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    prmList.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    prmList.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                    'SQL文を実行します。
                    mclsDB.ExecuteScalar(sqlstr, prmList)


                    '***********************************************************
                    '変更届更新日 更新
                    '***********************************************************
                    sqlstr = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
                    ' The same list is reused for the second statement, so it is emptied first.
                    prmList.Clear()
                    ' Each saved staff line also bumps the UpdateDate of the main notice row whose
                    ' ID is mlngMainAttachCD.
                    prmList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngMainAttachCD
                    prmList.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = Now
                    'SQL文を実行します。
                    mclsDB.ExecuteScalar(sqlstr, prmList)


                    ' Close does not end this method; the staff-master update below still runs in
                    ' the same call.
                    Close()
                End If

                ' Only a Yes answer changes the staff master.
                If intMsgResult = MsgBoxResult.Yes Then
                    Try
                        '職員マスタのOfficeCD更新処理
                        Dim mclsDB As New clsDatabase
                        ' Moves the selected staff member to the destination office mlngOfficeCD.
                        sqlstr = "update TB_StaffMst set OfficeCD=@OfficeCD where StaffCD=@StaffCD"
                        Dim prmList As New List(Of SqlParameter)
                        prmList.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value =
                                                                 mlngOfficeCD
                        prmList.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value =
                                                                 cmbStaffNM.SelectedValue

                        mclsDB.ExecuteScalar(sqlstr, prmList)

                    Catch ex As AddEmployeeChangeNoticeEmployeeException
                    Catch exDb As DBConcurrencyException
                        ' Errors here are logged but not rethrown, so the notice rows already
                        ' written stay and the caller carries on.
                        gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf &
                                exDb.StackTrace)
                    Catch ex As Exception
                        gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmdSaveClose_Click", ex.StackTrace)
                    End Try
                End If

            Catch ex As AddEmployeeChangeNoticeEmployeeException
            Catch exDb As DBConcurrencyException
                ' Concurrency failures get their own message before the marker exception stops the
                ' caller.
                gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf &
                        exDb.StackTrace)
                Throw New AddEmployeeChangeNoticeEmployeeException
            Catch ex As Exception
                gErrMsg("frmAddEmployeeChangeNoticeEmployee - cmdSaveClose_Click", ex.StackTrace)
                Throw New AddEmployeeChangeNoticeEmployeeException
            End Try

        Catch ex As AddEmployeeChangeNoticeEmployeeException
            ' Marker exceptions pass through unchanged; cmdSaveClose_Click catches them without a
            ' further message.
            Throw
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        ' Opens the staff search dialog for the current company.
        Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm,
                                ByVal lngCD As Long)

        Try
            '*****************************************
            'フォーム宣言
            '*****************************************

            Dim dlg As New frmAddStaffSearch()
            dlg.FormInfo = intFrom
            dlg.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            '*****************************************
            'フォームON or OFF判定
            '*****************************************
            dlg.ShowDialog()
            ' Only a confirmed choice changes the combo; setting SelectedValue to the returned
            ' StaffCD refreshes the detail boxes through the change handler when the selection
            ' moves.
            If dlg.IsCancel = False Then
                lngCD = dlg.StaffCDInfo
                cmbStaffNM.SelectedValue = dlg.drStaffMstInfo("StaffCD")
            End If
            ' Disposed explicitly because a form shown with ShowDialog is not disposed when it
            ' closes.
            dlg.Dispose()
        Catch ex As Exception
            gErrMsg("frmAddEmployeeChangeNoticeEmployee - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
End Class
