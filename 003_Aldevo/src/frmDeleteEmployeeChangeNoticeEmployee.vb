' Records, for one office, a notice that an employee no longer works there, and can also remove
' that employee from the office in the staff master. The caller sets the add/edit mode and the
' notice, parent and office codes through the write-only properties before the form loads. Load
' then reads the existing notice row (edit only) into mds and the office's staff list into ds,
' which backs the staff combo box. Picking a staff member fills the detail text boxes from ds.
' Saving writes the notice row and the parent row's update date, and on the Yes answer also sets
' that staff member's OfficeCD to 0. Errors are reported where they occur and then turned into the
' private exception, which callers pass up so the form closes or the save stops without a second
' message.
Option Explicit On

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Aldevo.clsCommon
Imports Aldevo.Extensions

Public Class frmDeleteEmployeeChangeNoticeEmployee
    Inherits System.Windows.Forms.Form

#Region "内部変数宣言"
    ''' <summary>
    ''' Shared helper used for the date picker, null-to-empty conversion of staff fields and the
    ''' city name lookup.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Holds the single notice row loaded by Set_ModDocSub in edit mode; Yobi1 (staff code) and
    ''' EntryDate are read from it later.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Staff list of the office plus the blank first row; it is the combo's data source and the
    ''' table searched when a staff member is picked.
    ''' </summary>
    Private ds As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mdrvOfficeMst As DataRowView
    Private mblnLoad As Boolean = True '初期処理のフラグ
    Private mobjCentralOfficeCD As Object
    Private mlngAttachCD As Long
    ''' <summary>
    ''' Written as AftMod of every saved notice, since after the change the employee has no entry to
    ''' show.
    ''' </summary>
    Private Const HENKOU_LINE As String = "────────────"
    ''' <summary>
    ''' Base query for the notice rows; Set_ModDocSub appends the ID condition.
    ''' </summary>
    Private mstrNewModDocSQL As String = "SELECT Submit,BefMod,AftMod,ModDate,Note,ID,Yobi1,Yobi2,Yobi3,Yobi4,EntryDate From TB_NewModModDocSub"
#End Region

#Region "印刷区分インターフェース"

    ''' <summary>
    ''' Chooses between edit (load, then update the existing row) and add (today's date, then
    ''' insert); Set_SubData leaves the date box untouched for any other value.
    ''' </summary>
    Private mintEventValue As enmBtnEvent

    Public WriteOnly Property btnEvent() As enmBtnEvent
        Set(ByVal value As enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

#End Region

#Region "情報取得インターフェース"
    ''' <summary>
    ''' ID of the parent notice row; saved as AttachCD of this row and used to refresh the parent's
    ''' UpdateDate after each save.
    ''' </summary>
    Private mlngMainAttachCD As Long

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngMainAttachCD = value
        End Set
    End Property

    ''' <summary>
    ''' ID of the notice row to load and update in edit mode.
    ''' </summary>
    Private mlngSubCD As Long

    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property
    ''' <summary>
    ''' Office whose staff fill the combo; it is saved as Yobi2 of the notice. Like the other codes
    ''' it must be set before the form is shown, because Load reads it.
    ''' </summary>
    Private mlngOfficeCD As Long

    Public WriteOnly Property pOfficeCD() As Long
        Set(ByVal value As Long)
            mlngOfficeCD = value
        End Set
    End Property

#End Region

#Region "例外（DeleteEmployeeChangeNoticeEmployeeException）クラス"
    ''' <summary>
    ''' Signals that processing must stop after the problem has already been reported to the user,
    ''' so catch blocks rethrow it as is instead of reporting it again.
    ''' </summary>
    Private Class DeleteEmployeeChangeNoticeEmployeeException
        Inherits System.ApplicationException

        Sub New()
            MyBase.New()
        End Sub
        Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' Order matters: the notice row must be loaded before the combo is bound, because binding in
    ''' edit mode selects the staff code stored in that row.
    ''' </summary>
    Private Sub frmDeleteEmployeeChangeNoticeEmployee_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call Set_SubData()
            Call Set_ComboBox_Office(True)
            ' Lets the form's KeyDown handler see keys before the focused control, for the Space
            ' and Enter handling below.
            Me.KeyPreview = True
            mblnLoad = False

        Catch ex As DeleteEmployeeChangeNoticeEmployeeException
            ' Detaches the combo's selection handler before closing, so the detail lookup no
            ' longer runs on selection changes while the form is torn down.
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        Catch ex As Exception
            ' Any other failure is reported here before the form closes.
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - frmDeleteEmployeeChangeNoticeEmployee_Load", ex.StackTrace, enmErrMsg.errStop, "")
            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()
        End Try
    End Sub

#Region "2.1.データセット設定処理"
    '------------------------------------------------------------------
    ' 機能：データセットの設定
    '   引数：なし
    'はり札情報
    '------------------------------------------------------------------
    Private Sub Set_ModDocSub()
        ' The outer and inner Try blocks both pass the private exception on unchanged and turn any
        ' other exception into it after reporting; the inner Finally disposes the connection and
        ' adapter on every path.
        Try
            Dim oleDbConnection As OleDbConnection = New OleDbConnection
            Dim oleDbDataAdapter As OleDbDataAdapter = New OleDbDataAdapter

            Try

                ' Clears earlier rows so Rows(0) is always the row fetched for the current ID.
                mds.Clear()
                oleDbConnection.ConnectionString = gstrCon

                oleDbDataAdapter.SelectCommand = New OleDbCommand(mstrNewModDocSQL & " WHERE ID=" & mlngSubCD, oleDbConnection)
                oleDbDataAdapter.Fill(mds)
                ' Yobi4 True means the staff master was already updated for this notice. The
                ' message is shown and the form closes so the notice cannot be edited again. If
                ' no row exists for this ID, Rows(0) throws and the form closes through the
                ' exception path.
                If mds.Tables(0).Rows(0)("Yobi4") Then
                    MsgBox("すでにマスタデータが更新されました。" & vbCrLf & "顧客基本情報の職員データを確認してください。", MsgBoxStyle.Question, "確認")
                    Throw New DeleteEmployeeChangeNoticeEmployeeException
                End If
            Catch ex As DeleteEmployeeChangeNoticeEmployeeException
                Throw
            Catch ex As Exception
                Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - Set_OfficeMst", ex.StackTrace)
                Throw New DeleteEmployeeChangeNoticeEmployeeException
            Finally
                oleDbConnection.Dispose()
                oleDbDataAdapter.Dispose()
            End Try
        Catch ex As DeleteEmployeeChangeNoticeEmployeeException
            Throw
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - Set_OfficeMst", ex.StackTrace)
            Throw New DeleteEmployeeChangeNoticeEmployeeException
        End Try

    End Sub

    '------------------------------------------------------------------------
    '　機能：サブデータセット設定処理
    '　引数：なし
    '　機能：サブフォームに必要な情報の検索・設定をする
    '------------------------------------------------------------------------
    Private Sub Set_SubData()

        Try

            If mintEventValue = enmBtnEvent._Edit Then
                Call Set_ModDocSub()
                ' A null EntryDate leaves the date box as it is; otherwise the stored date is
                ' shown as a long date string, the same form the save path parses back.
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("EntryDate")) Then
                    Dim dtmDate As Date
                    dtmDate = mds.Tables(0).Rows(0).Item("EntryDate")
                    txtModDate.Text = dtmDate.ToLongDateString
                End If

            ElseIf mintEventValue = enmBtnEvent._Add Then
                txtModDate.Text = Date.Today.ToLongDateString
            Else
                'コマンドボタンイベントが特定できない場合何もしない
                Exit Sub
            End If


        Catch ex As DeleteEmployeeChangeNoticeEmployeeException
            Throw
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New DeleteEmployeeChangeNoticeEmployeeException
        End Try


    End Sub
#End Region

    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim prmData As OleDbParameter
        Try
            ' Clearing first means a repeat call does not add this office's staff a second time.
            ds.Clear()
            cn.ConnectionString = gstrCon
            ' OleDb matches the ? placeholder by position, so the single parameter added below
            ' supplies the company code whatever its name; the office code is concatenated as a
            ' number.
            da.SelectCommand = New OleDbCommand("Select StaffCD,NM,Sex,Birthday,TB_StaffMst.CityCD,TB_StaffMst.Address1,TB_StaffMst.Address2,JobType,EmployeeNumber2,TB_StaffMst.OfficeCD,TB_OfficeMst.OfficeNM " _
                                                & "FROM TB_StaffMst " _
                                                & "LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD " _
                                                & "WHERE TB_StaffMst.BelongCompanyCD = ? AND TB_StaffMst.OfficeCD = " & mlngOfficeCD _
                                                & " ORDER BY TB_StaffMst.BelongCompanyCD", cn)
            prmData = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prmData)
            da.Fill(ds)

            Dim dt As DataTable = ds.Tables(0)
            ' With no staff in this office, the message is shown and the Load handler closes the form.
            If dt.Rows.Count <= 0 Then
                MsgBox("この事務所に従業員が存在しません。" & vbCrLf & "事務所マスタの職員データを確認してください。", MsgBoxStyle.Question, "確認")
                Throw New DeleteEmployeeChangeNoticeEmployeeException
            End If
            '追加
            Dim dr As DataRow = dt.NewRow

            dr("StaffCD") = 0
            dr("NM") = ""
            dr("Sex") = ""
            dr("Birthday") = DBNull.Value
            dr("CityCD") = 0
            dr("Address1") = ""
            dr("Address2") = ""
            dr("JobType") = ""
            ' Birthday and EmployeeNumber2 stay null here so the detail boxes show empty text for
            ' the blank row.
            dr("EmployeeNumber2") = DBNull.Value
            dr("OfficeCD") = 0
            dr("OfficeNM") = ""

            dt.Rows.InsertAt(dr, 0)

            cmbStaffNM.DataSource = dt
            cmbStaffNM.ValueMember = "StaffCD"
            cmbStaffNM.DisplayMember = "NM"

            ' Only on the first binding in edit mode, the staff member stored in the notice's
            ' Yobi1 is selected again, which fills the detail boxes through the selection handler.
            If blnBindFlg And mintEventValue = enmBtnEvent._Edit Then
                cmbStaffNM.SelectedValue = CInt(mds.Tables(0).Rows(0)("Yobi1"))
            End If
        Catch ex As DeleteEmployeeChangeNoticeEmployeeException
            Throw ex
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - Set_ComboBox_Office", ex.StackTrace)
            Throw New DeleteEmployeeChangeNoticeEmployeeException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    Private Sub frmDeleteEmployeeChangeNoticeEmployee_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        Try
            ' Space in the date box opens the date picker instead of typing a space.
            If e.KeyCode = Keys.Space And txtModDate.Focused Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtModDate, DateBuilderModeEnum.Empty, enmObjectType.Date_, False, enmCalendarType._JpDateStr)
            End If
            ' EnterキーでTab
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - frmDeleteEmployeeChangeNoticeEmployee_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Clicking the date box opens the same date picker as Space.
    ''' </summary>
    Private Sub txtModDate_Click(sender As Object, e As EventArgs) Handles txtModDate.Click
        Call mclsCP.Set_DateBuilder(txtModDate, DateBuilderModeEnum.Empty, enmObjectType.Date_, False, enmCalendarType._JpDateStr)
    End Sub

    Private Sub cmbOfficeNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        Call cmbOfficeNM_SetDate()
    End Sub
    ''' <summary>
    ''' Fills the detail boxes from the ds row whose StaffCD matches the selected value. The blank
    ''' row also matches (StaffCD 0), so selecting it clears the boxes to empty text, with "0" shown
    ''' as the city code.
    ''' </summary>
    Private Sub cmbOfficeNM_SetDate()


        Try


            Dim drStaff As DataRow()
            If Not cmbStaffNM.SelectedValue = Nothing Then
                drStaff = ds.Tables(0).Select("StaffCD ='" & cmbStaffNM.SelectedValue & "'")

                If drStaff.Length > 0 Then

                    txtSex.Text = mclsCP.gvarNullToEmpty(drStaff(0)("Sex"))
                    If Not IsDBNull(drStaff(0)("Birthday")) Then
                        ' Birthday is shown as a long date string, and only when the column is not
                        ' null.
                        txtBirthday.Text = mclsCP.gvarNullToEmpty(drStaff(0)("Birthday")).ToLongDateString
                    Else
                        txtBirthday.Text = ""
                    End If

                    txtCityCD.Text = mclsCP.gvarNullToEmpty(drStaff(0)("CityCD"))
                    ' Looks up the city name for the code just written into the city code box.
                    mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNM.Text)
                    txtAddress.Text = mclsCP.gvarNullToEmpty(drStaff(0)("Address1")) & mclsCP.gvarNullToEmpty(drStaff(0)("Address2"))
                    txtJobtype.Text = mclsCP.gvarNullToEmpty(drStaff(0)("JobType"))
                    txtEnpNumber.Text = mclsCP.gvarNullToEmpty(drStaff(0)("EmployeeNumber2"))
                    txtBefOfficeNM.Text = mclsCP.gvarNullToEmpty(drStaff(0)("OfficeNM"))
                Else
                    '選択されてない場合
                    txtSex.Text = ""
                    txtBirthday.Text = ""
                    txtCityCD.Text = ""
                    txtAddress.Text = ""
                    txtJobtype.Text = ""
                    txtEnpNumber.Text = ""
                    txtBefOfficeNM.Text = ""
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - cmbOfficeNM_SetDate", ex.StackTrace, enmErrMsg.errStop, "")
            ' The exception goes to whatever raised the selection change; during Load it closes
            ' the form.
            Throw New DeleteEmployeeChangeNoticeEmployeeException
        End Try

    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Dim intMsgResult As Integer

        Try

            ' A value of 0 is the blank first row, so no staff member has been chosen.
            If cmbStaffNM.SelectedValue = 0 Then
                MsgBox("職員が選択されていません", MsgBoxStyle.Question, "確認")
                Exit Sub
            End If
            ' When the SubSerial registry value is not empty, the form closes without asking and
            ' without saving.
            If Not Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) = String.Empty Then
                Me.Close()
            Else
                ' OkCancel (1) Or YesNoCancel (3) gives 3, which is YesNoCancel, so the dialog
                ' offers Yes, No and Cancel. Cancel returns neither Yes nor No, so nothing is
                ' saved and the form stays open.
                intMsgResult = MsgBox("この変更内容の通りにデータを変更してよろしいですか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, "確認")

                ' Yes saves the notice and removes the staff member from the office; No saves only
                ' the notice.
                If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then
                    Call updateExec(intMsgResult)
                    Me.Close()
                End If
            End If

        Catch ex As DeleteEmployeeChangeNoticeEmployeeException
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' Closes only after the user confirms discarding the input.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then

            RemoveHandler cmbStaffNM.SelectedIndexChanged, AddressOf cmbOfficeNM_SelectedIndexChanged
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' Writes the notice row (update in edit mode, insert otherwise), then sets the parent row's
    ''' UpdateDate. On Yes it then sets the staff member's OfficeCD to 0 in the staff master.
    ''' </summary>
    Private Sub updateExec(ByVal intMsgResult As Integer)

        Try
            Try

                '登録処理
                If intMsgResult = MsgBoxResult.Yes Or intMsgResult = MsgBoxResult.No Then

                    Dim clsDB As New clsDatabase
                    Dim update_sql As String
                    Dim blnYobi4 As Boolean = False

                    ' Edit mode updates the row found by mlngSubCD; add mode inserts a new row,
                    ' with AddDate supplied only in that case.
                    If mintEventValue = enmBtnEvent._Edit Then
                        update_sql = "update TB_NewModModDocSub set UpdateDate=@UpdateDate,ModType=@ModType,PrtFlg=@PrtFlg,Submit=@Submit,BefMod=@BefMod,AftMod=@AftMod,ModDate=@ModDate,Note=@Note,
                                                       EntryDate=@EntryDate,Yobi1=@Yobi1,Yobi2=@Yobi2,Yobi3=@Yobi3,Yobi4=@Yobi4,PrtNo=@PrtNo,CompanyCD=@CompanyCD,Entry=@Entry,
                                                       DescribedBelow=@DescribedBelow,AttachCD=@AttachCD,KbnType=@KbnType,ModJudgmentCD=@ModJudgmentCD,ConvDataFlg=@ConvDataFlg
                                                       where ID=@ID"
                    Else
                        update_sql = "insert into TB_NewModModDocSub(AddDate,UpdateDate,ModType,PrtFlg,Submit,BefMod,AftMod,ModDate,Note,EntryDate,Yobi1,Yobi2,Yobi3,Yobi4,PrtNo,CompanyCD,Entry,DescribedBelow,AttachCD,KbnType,ModJudgmentCD,ConvDataFlg) 
                                            values(@AddDate,@UpdateDate,@ModType,@PrtFlg,@Submit,@BefMod,@AftMod,@ModDate,@Note,@EntryDate,@Yobi1,@Yobi2,@Yobi3,@Yobi4,@PrtNo,@CompanyCD,@Entry,@DescribedBelow,@AttachCD,@KbnType,@ModJudgmentCD,@ConvDataFlg)"
                    End If

                    ' Yobi4 True marks the notice as already applied to the staff master;
                    ' Set_ModDocSub then refuses to open it for editing again.
                    If intMsgResult = MsgBoxResult.Yes Then
                        blnYobi4 = True
                    End If

                    Dim prms As List(Of SqlParameter) = New List(Of SqlParameter)

                    If mintEventValue = enmBtnEvent._Add Then

                        prms.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now

                    End If

                    prms.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now
                    prms.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngSubCD
                    prms.AddSqlParameter(New SqlParameter("@ModType", SqlDbType.NVarChar)).Value = 22
                    prms.AddSqlParameter(New SqlParameter("@PrtFlg", SqlDbType.Bit)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@Submit", SqlDbType.NVarChar)).Value = "従事しなくなった者"
                    ' BefMod keeps the selected staff member's name as shown in the combo.
                    prms.AddSqlParameter(New SqlParameter("@BefMod", SqlDbType.NVarChar)).Value = cmbStaffNM.Text
                    prms.AddSqlParameter(New SqlParameter("@AftMod", SqlDbType.NVarChar)).Value = HENKOU_LINE
                    prms.AddSqlParameter(New SqlParameter("@ModDate", SqlDbType.DateTime)).Value = DateTime.Now
                    prms.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = DBNull.Value
                    ' The date box holds a long date string, converted to DateTime when the command
                    ' runs. An empty box or text that is not a date saves the current date and time.
                    prms.AddSqlParameter(New SqlParameter("@EntryDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtModDate.Text), txtModDate.Text, DateTime.Now)
                    ' Yobi1 and Yobi2 keep the staff and office codes; Yobi1 is read back in edit
                    ' mode to select the same staff member again.
                    prms.AddSqlParameter(New SqlParameter("@Yobi1", SqlDbType.NVarChar)).Value = cmbStaffNM.SelectedValue
                    prms.AddSqlParameter(New SqlParameter("@Yobi2", SqlDbType.NVarChar)).Value = mlngOfficeCD
                    prms.AddSqlParameter(New SqlParameter("@Yobi3", SqlDbType.NVarChar)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@Yobi4", SqlDbType.NVarChar)).Value = blnYobi4
                    prms.AddSqlParameter(New SqlParameter("@PrtNo", SqlDbType.Int)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD
                    prms.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@DescribedBelow", SqlDbType.NVarChar)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@AttachCD", SqlDbType.Int)).Value = mlngMainAttachCD
                    prms.AddSqlParameter(New SqlParameter("@KbnType", SqlDbType.Int)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@ModJudgmentCD", SqlDbType.Int)).Value = DBNull.Value
                    prms.AddSqlParameter(New SqlParameter("@ConvDataFlg", SqlDbType.Int)).Value = DBNull.Value

                    clsDB.ExecuteScalar(update_sql, prms)

                    ' The parent row is found by the same code stored as AttachCD of this notice,
                    ' so its UpdateDate follows each change to its sub rows.
                    update_sql = "update TB_NewModModDocMain set UpdateDate=@UpdateDate where ID=@ID"
                    ' The list is reused for the second statement, so it must be cleared before
                    ' the new parameters are added.
                    prms.Clear()

                    prms.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = mlngMainAttachCD
                    prms.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now

                    clsDB.ExecuteScalar(update_sql, prms)

                    Me.Close()

                End If

                '更新処理（"はい"ボタンが押された時）
                If intMsgResult = MsgBoxResult.Yes Then
                    ' Sets OfficeCD to 0 for the chosen staff member. Failures here are reported
                    ' but not rethrown, so the notice already written with Yobi4 True remains
                    ' saved.
                    Try
                        Dim clsDB As New clsDatabase
                        Dim update_sql As String

                        update_sql = "update TB_StaffMst set OfficeCD=@OfficeCD " _
                                        & "where StaffCD=@StaffCD"
                        Dim prms As List(Of SqlParameter) = New List(Of SqlParameter)

                        prms.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = 0
                        prms.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbStaffNM.SelectedValue
                        clsDB.ExecuteScalar(update_sql, prms)


                    Catch ex As DeleteEmployeeChangeNoticeEmployeeException
                    Catch ex As DBConcurrencyException
                        Call gErrMsg("frmNewModDocSubOfficeNM - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                    Catch ex As Exception
                        Call gErrMsg("frmNewModDocSubOfficeNM - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                    End Try
                End If

            Catch ex As DeleteEmployeeChangeNoticeEmployeeException
            Catch ex As DBConcurrencyException
                Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                Throw New DeleteEmployeeChangeNoticeEmployeeException
            Catch ex As Exception
                Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New DeleteEmployeeChangeNoticeEmployeeException
            End Try

        Catch ex As DeleteEmployeeChangeNoticeEmployeeException
            Throw
        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Lets the user pick a staff member through the staff search dialog instead of the combo.
    ''' </summary>
    Private Sub btnSearchStaff_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        Call Go_FormStaffMstSearch(enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub
    '------------------------------------------------------------------
    ' 機能：職員検索へ移動
    '   引数：lngCD = マスタの区分（企業区分OR委託者コード）
    '------------------------------------------------------------------
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As enmForm, ByVal lngCD As Long)

        Try

            Dim frm As New frmAddStaffSearch

            frm.FormInfo = intFrom
            frm.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            frm.ShowDialog()

            ' The picked staff member is selected only if they are in this office's list in ds;
            ' otherwise a message says they do not belong to this office.
            If Not frm.IsCancel Then
                lngCD = frm.StaffCDInfo
                Dim staffdr As DataRow() = ds.Tables(0).Select("StaffCD ='" & frm.drStaffMstInfo("StaffCD") & "'")
                If staffdr.Count > 0 Then
                    cmbStaffNM.SelectedValue = frm.drStaffMstInfo("StaffCD")
                Else
                    MsgBox("選択した職員はこの事務所に所属していません。" & vbCrLf & "事務所マスタの職員データを確認してください。", MsgBoxStyle.Question, "確認")
                End If
            End If
            ' The dialog is disposed after its result has been read, whether or not it was
            ' cancelled.
            frm.Dispose()


        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
End Class
