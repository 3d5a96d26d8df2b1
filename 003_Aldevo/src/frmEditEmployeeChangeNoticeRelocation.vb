' Edits or creates one staff relocation entry in TB_NewModModDocSub, a sub-record of the change
' notice document whose ID is passed in pAttachCD. The caller sets btnEvent, pSubCD, pAttachCD and
' pOfficeCD before showing the form, because Load reads them. In edit mode the stored row is
' loaded into mds first, and then the staff and office combos are filled and preselected from its
' Yobi1 and Yobi3 columns. Picking a staff member copies that person's current office name into
' the before-office box. Saving writes the entry and refreshes the parent document's UpdateDate;
' when the user also confirms completion, it moves the staff member to the chosen office in
' TB_StaffMst.
Imports System.Data.SqlClient
Imports Microsoft.Win32
Imports Aldevo.Extensions

Public Class frmEditEmployeeChangeNoticeRelocation
    ''' <summary>
    ''' Signals that a failure has already been reported to the user, or that the form must not go
    ''' on. Handlers catch it to rethrow it or to close quietly, so no second error message appears.
    ''' </summary>
    Private Class EditEmployeeChangeNoticeRelocationException : Inherits System.ApplicationException
        Public Sub New()
            MyBase.New
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#Region "クラス内定数宣言"
    Private Const HENKOU_LINE = "────────────"
#End Region

#Region " Declarations "

    '************************
    'クラス内定数変数宣言
    '************************
    Private mclsCP As New clsCommonProc      ' クラス定義
    Private mclsDB As New clsDatabase

    ''' <summary>
    ''' mds holds the single sub-record being edited, ds the staff list bound to cmbStaffNM, and dso
    ''' the office list bound to cmbOfficeNM. Each is cleared and refilled by its loader.
    ''' </summary>
    Private mds As New DataSet
    Private ds As New DataSet
    Private dso As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mdrvOfficeMst As DataRowView
    Private mobjCentralOfficeCD As Object        ' 事業所マスタ.センター
    Private mlngAttachCD As Long   '添付書類CD  
    ''' <summary>
    ''' Set_ModDocSub appends the WHERE clause on ID to this query. Yobi1 to Yobi5 carry the values
    ''' updateExec writes: staff code, old office code, new office code, completion flag and old
    ''' office name.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,EntryDate From TB_NewModModDocSub"
    Private mintEventValue As clsCommon.enmBtnEvent     'ボタンID  (新規、修正、削除)
    Private mlngMainAttachCD As Long
    Private mlngSubCD As Long
    Private mlngOfficeCD As Long
    ''' <summary>
    ''' Must be set before the form loads, since Load branches on this mode. _Edit loads and updates
    ''' an existing row and _Add inserts one; for any other value Set_SubData leaves the fields
    ''' untouched.
    ''' </summary>
    WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value  'ボタンID  (新規、修正、削除)
        End Set
    End Property
    ''' <summary>
    ''' ID of the parent TB_NewModModDocMain row. It is stored as the entry's AttachCD and used to
    ''' refresh that row's UpdateDate after saving.
    ''' </summary>
    WriteOnly Property pAttachCD As Long
        Set(value As Long)
            mlngMainAttachCD = value
        End Set
    End Property
    ''' <summary>
    ''' ID of the TB_NewModModDocSub row that is loaded and updated in edit mode.
    ''' </summary>
    WriteOnly Property pSubCD As Long
        Set(value As Long)
            mlngSubCD = value
        End Set
    End Property
    ''' <summary>
    ''' Limits cmbStaffNM to staff of this office, so staff from other offices cannot be chosen,
    ''' even through the search dialog.
    ''' </summary>
    WriteOnly Property pOfficeCD As Long
        Set(value As Long)
            mlngOfficeCD = value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' The selection handler is detached while loading so that binding and preselecting the staff
    ''' combo do not overwrite the before-office name that Set_SubData restored from Yobi5.
    ''' Set_SubData runs first because both combo loaders read mds for their preselection.
    ''' </summary>
    Private Sub frmAddEmployeeChangeNoticeEmployee_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbStaffNM_SelectedIndexChanged
            Call Set_SubData()       '明細データセット
            'コンボボックスにセット
            Call Set_ComboBox_Staff(True)
            Call Set_ComboBox_Office(True)
            'キー入力設定ON
            Me.KeyPreview = True
            AddHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbStaffNM_SelectedIndexChanged
        Catch ex As EditEmployeeChangeNoticeRelocationException
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbStaffNM_SelectedIndexChanged
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - frmAddEmployeeChangeNoticeEmployee_Load", ex.StackTrace, enmErrMsg.errStop)
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbStaffNM_SelectedIndexChanged
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the row named by pSubCD into mds. If that entry's Yobi4 completion flag is set, it
    ''' shows a message that the master data was already updated and stops the form from editing it.
    ''' </summary>
    Private Sub Set_ModDocSub()
        Try
            Using ocn As New OleDb.OleDbConnection, oda As New OleDb.OleDbDataAdapter
                Try
                    mds.Clear()
                    ocn.ConnectionString = gstrCon
                    '無条件で対象データを検索
                    oda.SelectCommand = New OleDb.OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, ocn)
                    oda.Fill(mds)
                    ' Yobi4 is written from a Boolean, so a stored True converts back to True
                    ' here. If no row has the ID, Rows(0) raises; that error is reported and
                    ' surfaces as the form's own exception.
                    If mds.Tables(0).Rows(0).Item("Yobi4") Then
                        MsgBox("すでにマスタデータが更新されました。" & vbNewLine & "顧客基本情報の職員データを確認してください。", vbQuestion, "確認")
                        Throw New EditEmployeeChangeNoticeRelocationException
                    End If
                Catch ex As EditEmployeeChangeNoticeRelocationException
                    Throw
                Catch ex As Exception
                    Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - Set_OfficeMst", ex.StackTrace, enmErrMsg.errStop)
                    Throw New GroupCodeException
                Finally
                    '後始末
                    ocn.Dispose()
                    oda.Dispose()
                End Try
            End Using
        Catch ex As EditEmployeeChangeNoticeRelocationException
            Throw
        Catch ex As GroupCodeException
            Throw New EditEmployeeChangeNoticeRelocationException
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - Set_OfficeMst", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditEmployeeChangeNoticeRelocationException
        End Try
    End Sub
    ''' <summary>
    ''' Fills the entry date and before-office boxes. In edit mode they come from the stored row,
    ''' and the date is shown as a long date string only when EntryDate is not null. In add mode
    ''' they get today's date and an empty name.
    ''' </summary>
    Private Sub Set_SubData()
        Try
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Call Set_ModDocSub()
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) Then
                    Dim d As Date = CDate(mds.Tables(0).Rows(0).Item("EntryDate"))
                    txtModDate.Text = d.ToLongDateString()
                End If
                txtBefOfficeNM.Text = mds.Tables(0).Rows(0).Item("Yobi5")

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                txtModDate.Text = System.DateTime.Today.ToLongDateString
                txtBefOfficeNM.Text = ""
            Else

            End If
        Catch ex As EditEmployeeChangeNoticeRelocationException
            Throw
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - Set_SubData", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditEmployeeChangeNoticeRelocationException
        End Try
    End Sub

    ''' <summary>
    ''' Loads this company's staff who belong to pOfficeCD into ds and binds them to cmbStaffNM. A
    ''' blank row with StaffCD 0 is inserted at row position 0, and cmdSaveClose_Click treats the
    ''' value 0 as no staff chosen.
    ''' </summary>
    Private Sub Set_ComboBox_Staff(ByVal blnBindFlg As Boolean)
        Using ocn As New OleDb.OleDbConnection, oda As New OleDb.OleDbDataAdapter
            Try
                ds.Clear()
                ocn.ConnectionString = gstrCon
                oda.SelectCommand = New OleDb.OleDbCommand("Select StaffCD,NM,Sex,Birthday,TB_StaffMst.Address1,TB_StaffMst.Address2,JobType,EmployeeNumber2,TB_StaffMst.OfficeCD,TB_OfficeMst.OfficeNM FROM TB_StaffMst LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD " _
                                                              & "WHERE TB_StaffMst.BelongCompanyCD = ? AND TB_StaffMst.OfficeCD = " & mlngOfficeCD & " ORDER BY TB_StaffMst.BelongCompanyCD", ocn)

                Dim objParam As New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
                ' OLE DB binds parameters by position, so this one fills the single ? placeholder.
                oda.SelectCommand.Parameters.Add(objParam)
                oda.Fill(ds)
                Dim dt As DataTable = ds.Tables(0)
                Dim dr As DataRow = dt.NewRow()
                dr("StaffCD") = 0
                dr("NM") = ""
                dr("Sex") = ""
                dr("Birthday") = DBNull.Value
                dr("Address1") = ""
                dr("Address2") = ""
                dr("JobType") = ""
                dr("EmployeeNumber2") = DBNull.Value
                dr("OfficeCD") = 0
                dr("OfficeNM") = ""
                dt.Rows.InsertAt(dr, 0)
                cmbStaffNM.DataSource = dt
                cmbStaffNM.ValueMember = "StaffCD"
                cmbStaffNM.DisplayMember = "NM"
                If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    ' Yobi1 holds the staff code written by updateExec. CInt converts the stored
                    ' text so it can match a StaffCD value; this needs Set_SubData to have filled
                    ' mds already.
                    cmbStaffNM.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi1"))
                End If


            Catch ex As Exception
                Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop)
                Throw New EditEmployeeChangeNoticeRelocationException
            Finally
                '後始末
                ocn.Dispose()
                oda.Dispose()
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' Follows the same pattern for offices. All offices of the company go into dso behind a blank
    ''' row with OfficeCD 0, and in edit mode the stored destination office from Yobi3 is
    ''' preselected.
    ''' </summary>
    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Using ocn As New OleDb.OleDbConnection, oda As New OleDb.OleDbDataAdapter
            Try
                dso.Clear()
                ocn.ConnectionString = gstrCon
                oda.SelectCommand = New OleDb.OleDbCommand("Select ID,OfficeCD, OfficeNM FROM TB_OfficeMst " _
                                                              & "WHERE TB_OfficeMst.BelongCompanyCD = ? ORDER BY TB_OfficeMst.OfficeCD", ocn)
                Dim objParam As New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
                oda.SelectCommand.Parameters.Add(objParam)
                oda.Fill(dso)
                Dim dt As DataTable = dso.Tables(0)
                Dim dr As DataRow = dt.NewRow()
                dr("ID") = 0
                dr("OfficeCD") = 0
                dr("OfficeNM") = ""
                dt.Rows.InsertAt(dr, 0)
                cmbOfficeNM.DataSource = dt
                cmbOfficeNM.ValueMember = "OfficeCD"
                cmbOfficeNM.DisplayMember = "OfficeNM"
                If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    cmbOfficeNM.SelectedValue = CInt(mds.Tables(0).Rows(0).Item("Yobi3"))
                End If

            Catch ex As Exception
                Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop)
                Throw New EditEmployeeChangeNoticeRelocationException
            Finally
                '後始末
                ocn.Dispose()
                oda.Dispose()
            End Try
        End Using
    End Sub
    ''' <summary>
    ''' KeyPreview, set in Load, lets the form see keys before the focused control does. Space in
    ''' the entry date box is swallowed and opens the date builder instead of typing a blank. Return
    ''' is turned into Tab, so Enter moves to the next field.
    ''' </summary>
    Private Sub frmAddEmployeeChangeNoticeEmployee_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Space And txtModDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum._Text, clsCommon.enmObjectType._TextBox, , clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Return Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - frmAddEmployeeChangeNoticeEmployee_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the date box opens the same date builder as the Space key.
    ''' </summary>
    Private Sub txtModDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtModDate.Click
        Call mclsCP.Set_DateBuilder(txtModDate, clsCommon.DateBuilderModeEnum._Text, clsCommon.enmObjectType._TextBox, , clsCommon.enmCalendarType._JpDateStr)
    End Sub
    Private Sub cmbStaffNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        Call cmbOfficeNM_SetDate()
    End Sub
    ''' <summary>
    ''' Looks up the selected staff member in ds and shows their current office name as the
    ''' before-office text. The blank row has an empty OfficeNM, a code with no match clears the
    ''' box, and a null name becomes empty through gvarNullToEmpty.
    ''' </summary>
    Private Sub cmbOfficeNM_SetDate()
        Try
            Dim foundRows() As System.Data.DataRow
            foundRows = ds.Tables(0).Select("StaffCD ='" & cmbStaffNM.SelectedValue & "'")
            If foundRows.Length > 0 Then
                txtBefOfficeNM.Text = mclsCP.gvarNullToEmpty(foundRows(0)("OfficeNM"))
            Else
                txtBefOfficeNM.Text = ""
            End If
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - cmbOfficeNM_SetDate", ex.StackTrace, enmErrMsg.errStop)
            Throw New EditEmployeeChangeNoticeRelocationException
        End Try
    End Sub
    ''' <summary>
    ''' Validates the input, then saves. A non-empty SubSerial registry value closes the form
    ''' without writing anything.
    ''' </summary>
    Private Sub cmdSaveClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try

            ' The value 0 belongs to the blank row added by Set_ComboBox_Staff.
            If cmbStaffNM.SelectedValue = 0 Then
                MsgBox("職員が選択されていません", vbQuestion, "確認")
                Exit Sub
            End If
            If Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then
                Close()
                Exit Sub
            End If
            Dim intReturn As Integer
            ' vbOKCancel Or vbAbortRetryIgnore is 1 Or 2 = 3, the Yes/No/Cancel button set. Yes
            ' saves the entry and completes the relocation, No saves the entry only, and Cancel
            ' leaves the form open with nothing written.
            intReturn = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", vbOKCancel Or vbQuestion Or vbAbortRetryIgnore, "確認")
            If intReturn = vbYes Or intReturn = vbNo Then
                Call updateExec(intReturn)
                Close()
            End If
        Catch ex As EditEmployeeChangeNoticeRelocationException
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Closes after the user confirms, detaching the staff selection handler first as the Load
    ''' error paths also do.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbStaffNM_SelectedIndexChanged
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs only for a Yes or No answer. It writes the entry with an UPDATE by ID in edit mode,
    ''' otherwise with an INSERT, and then refreshes the parent document's UpdateDate. On Yes it
    ''' also sets the staff member's OfficeCD to the chosen office.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)
        Dim clsDB As clsDatabase
        Dim strSQL As String
        Dim blnKanryou As Boolean
        Try
            Try


                If intMsgResult = vbYes Or intMsgResult = vbNo Then
                    'レコードを修正する
                    clsDB = New clsDatabase
                    'パラメータクエリー
                    If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                        strSQL = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note," & vbCrLf _
                        & "                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,Yobi5=@Yobi5,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry," & vbCrLf _
                        & "                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg" & vbCrLf _
                        & "                                                       where ID=@ID"
                    Else
                        strSQL = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,Yobi5,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) " & vbCrLf _
                        & "                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@Yobi5,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If
                    blnKanryou = False
                    ' Only Yes marks the entry complete. The flag goes to Yobi4, and Set_ModDocSub
                    ' then refuses any later edit of this entry.
                    If intMsgResult = vbYes Then blnKanryou = True
                    Dim prmSub = New List(Of SqlParameter)
                    ' @AddDate appears only in the INSERT text, so it is added only in add mode.
                    If mintEventValue = clsCommon.enmBtnEvent._Add Then prmSub.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now
                    prmSub.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    prmSub.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    prmSub.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 24
                    prmSub.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    prmSub.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "転勤した者"
                    prmSub.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = cmbStaffNM.Text
                    prmSub.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = cmbOfficeNM.Text
                    prmSub.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value = DateTime.Now
                    prmSub.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = DBNull.Value
                    ' Text in the date box that parses as a date is stored as entered; otherwise
                    ' the current time is stored. For example, a box the user emptied saves
                    ' DateTime.Now.
                    prmSub.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, DateTime.Now)
                    prmSub.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbStaffNM.SelectedValue
                    ' Reads the staff member's office before the move from the ds row at the
                    ' combo's selected index.
                    prmSub.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = ds.Tables(0).Rows(cmbStaffNM.SelectedIndex).Item("OfficeCD")
                    prmSub.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = cmbOfficeNM.SelectedValue
                    prmSub.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = blnKanryou
                    prmSub.AddSqlParameter(New SqlParameter("@Yobi5", SqlDbType.NVarChar)).Value = txtBefOfficeNM.Text
                    prmSub.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    prmSub.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    prmSub.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    prmSub.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    prmSub.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                    prmSub.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    prmSub.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    prmSub.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value
                    clsDB.ExecuteScalar(strSQL, prmSub)
                    ' The same parameter list is cleared and reused to refresh the parent document
                    ' row given by pAttachCD.
                    strSQL = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
                    prmSub.Clear()
                    prmSub.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngMainAttachCD
                    prmSub.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now

                    clsDB.ExecuteScalar(strSQL, prmSub)

                    Me.Close()
                End If
                ' Only a completed relocation changes the staff master. Errors here are reported
                ' but not rethrown, so the entry already saved stays even if this update fails.
                If intMsgResult = vbYes Then
                    Dim blnDB As clsDatabase
                    Dim blnSQL As String
                    Try
                        blnDB = New clsDatabase
                        blnSQL = "update TB_StaffMst set OfficeCD=@OfficeCD where StaffCD=@StaffCD"
                        Dim blnPrm = New List(Of SqlParameter)
                        blnPrm.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = cmbOfficeNM.SelectedValue
                        blnPrm.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbStaffNM.SelectedValue
                        blnDB.ExecuteScalar(blnSQL, blnPrm)

                    Catch ex As EditEmployeeChangeNoticeRelocationException
                    Catch ex As DBConcurrencyException
                        Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
                    Catch ex As Exception
                        Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
                    End Try
                End If
            Catch ex As EditEmployeeChangeNoticeRelocationException
            Catch ex As DBConcurrencyException
                Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
                ' A reported failure is rethrown as the form's own exception. cmdSaveClose_Click
                ' catches it silently and skips its own Close.
                Throw New EditEmployeeChangeNoticeRelocationException
            Catch ex As Exception
                Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
                Throw New EditEmployeeChangeNoticeRelocationException
            End Try
        Catch ex As EditEmployeeChangeNoticeRelocationException
            Throw
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the staff search dialog for the logged-in company.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        Call Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub
    ''' <summary>
    ''' After a search that was not cancelled, the chosen person is selected only if they are in ds,
    ''' that is, if they belong to pOfficeCD. Selecting them fires the handler that refreshes the
    ''' before-office name; otherwise a message says the person is not in this office. The dialog is
    ''' disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)
        Try
            Dim objfrmStaffMstSearch As New frmAddStaffSearch
            objfrmStaffMstSearch.FormInfo = intFrom
            objfrmStaffMstSearch.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            objfrmStaffMstSearch.ShowDialog()
            If Not objfrmStaffMstSearch.IsCancel Then
                lngCD = objfrmStaffMstSearch.StaffCDInfo
                Dim foundRows() As System.Data.DataRow
                foundRows = ds.Tables(0).Select("StaffCD ='" & objfrmStaffMstSearch.drStaffMstInfo("StaffCD") & "'")
                If foundRows.Count > 0 Then
                    cmbStaffNM.SelectedValue = objfrmStaffMstSearch.drStaffMstInfo("StaffCD")
                Else
                    MsgBox("選択した職員はこの事務所に所属していません。" & vbNewLine & "事務所マスタの職員データを確認してください。", vbQuestion, "確認")
                End If
            End If
            objfrmStaffMstSearch.Dispose()
        Catch ex As Exception
            Call gErrMsg("frmEditEmployeeChangeNoticeRelocation - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
End Class
