' Edits one security deposit record in TB_SecurityInfo, in Edit or Add mode chosen through
' btnEvent before the form is shown. On load, Set_Data reads the row named by SelectID into ds
' through OleDb and fills the boxes. Set_ComboBox_Reason then fills the reason list and, in Edit
' mode, selects the stored index from that same ds, so the two must run in that order. Saving goes
' through updateExec, which runs a parameterised update or insert through clsDatabase; a new row
' takes its ID from GetSecurityDepositID. Errors are shown once with gErrMsg and then passed up as
' EditOtherDocDepositException, which callers catch to stop quietly.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions
Public Class frmEditOtherDocDeposit
#Region " 宣言 "
    'Common Class
    Private mclsCP As New clsCommonProc
    ''' <summary>
    ''' Used by GetSecurityDepositID to open and close the connection that reads the next free ID.
    ''' </summary>
    Private mclsDB As New clsDatabase

    'Dataset
    Private mds As New DataSet
    ''' <summary>
    ''' Holds the single TB_SecurityInfo row read in Edit mode; Set_Data and Set_ComboBox_Reason
    ''' both read Tables(0).Rows(0) from it.
    ''' </summary>
    Private ds As New DataSet
    Private dsOfficeInfo As New DataSet

    'Dataview
    Private mdrvOfficeMst As DataRowView

    'ロード判定
    Private mblnLoad As Boolean = True

    'Office
    Private mobjCentralOfficeCD As Object

    '添付用SeqNo
    Private mlngAttachCD As Long

    '処理区分
    Private mintEventValue As clsCommon.enmBtnEvent

    'MainFormAttachCD
    Private mlngMainAttachCD As Long

    ''' <summary>
    ''' ID of the TB_SecurityInfo row to load in Edit mode; it is appended straight into the SELECT
    ''' text in Set_SecurityDeposit.
    ''' </summary>
    Private mlngSelectID As Long

#End Region

#Region " Property "

    ''' <summary>
    ''' Must be set before the form is shown, because the Load handler reads it to choose between
    ''' filling from the database, filling defaults, or leaving the controls as designed.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal Value As Long)
            mlngMainAttachCD = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before showing the form in Edit mode; in Add mode it is not read.
    ''' </summary>
    Public WriteOnly Property SelectID() As Long
        Set(ByVal Value As Long)
            mlngSelectID = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Raised after gErrMsg has shown the error, so that callers stop without a second
    ''' message.
    ''' </summary>
    Private Class EditOtherDocDepositException
        Inherits System.ApplicationException

        Public Sub New()
            MyBase.new()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class


    ''' <summary>
    ''' Any failure in the loaders ends in Me.Close, so the form never stays open half-filled; an
    ''' EditOtherDocDepositException means the message was already shown, so only other exceptions
    ''' are reported here.
    ''' </summary>
    Private Sub frmEditOtherDocDeposit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call Set_Data()
            ' Runs after Set_Data because in Edit mode it reads the Reason column from ds, which
            ' Set_Data fills.
            Call Set_ComboBox_Reason()
            ' Lets the form's KeyDown handler see Space and Enter before the focused text box
            ' does.
            KeyPreview = True
            txtID.Visible = False
            mblnLoad = False

        Catch ex As EditOtherDocDepositException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - frmEditOtherDocDeposit_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Clears ds first so a repeated load does not add a second row behind Rows(0). Fill opens and
    ''' closes the connection itself; the inner catch reports the failure once and wraps it, and the
    ''' outer catch rethrows the wrapped exception unchanged so no second message appears.
    ''' </summary>
    Private Sub Set_SecurityDeposit()

        Dim objCn As New OleDb.OleDbConnection
        Dim objDa As New OleDbDataAdapter

        Try

            ds.Clear()

            objCn.ConnectionString = gstrCon
            objDa.SelectCommand = New OleDbCommand("SELECT * FROM TB_SecurityInfo WHERE ID=" & mlngSelectID, objCn)

            Try
                'データセット生成
                objDa.Fill(ds)
            Catch ex As Exception
                gErrMsg("frmEditOtherDocDeposit - Set_OfficeMst", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditOtherDocDepositException
            Finally
                objCn.Dispose()
                objDa.Dispose()
            End Try
        Catch ex As EditOtherDocDepositException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - Set_SecurityDeposit", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDepositException
        End Try

    End Sub

    ''' <summary>
    ''' In Edit mode this expects ds to hold at least one row; if the ID matches nothing, Rows(0)
    ''' throws, the error is reported, and the Load handler closes the form.
    ''' </summary>
    Private Sub Set_Data()

        Try

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                '＜Edit時＞

                Dim tmpDate As DateTime

                Call Set_SecurityDeposit()

                ' A null date leaves the box empty; otherwise it is shown in the long date form of
                ' the current culture.
                If Not IsDBNull(ds.Tables(0).Rows(0)("AddDate")) Then
                    tmpDate = ds.Tables(0).Rows(0)("AddDate")
                    txtNotificationDate.Text = tmpDate.ToLongDateString
                End If

                If Not IsDBNull(ds.Tables(0).Rows(0)("DepositDate")) Then
                    tmpDate = ds.Tables(0).Rows(0)("DepositDate")
                    txtDepositDate.Text = tmpDate.ToLongDateString
                End If

                '2020/02/05 和暦表示に変更
                Dim strDepositYear As String
                Dim cultureJapanese As Globalization.CultureInfo

                ' A stored year without the suffix at a position after the start is taken as a
                ' date and shown as the Japanese era name and year in that era plus the suffix,
                ' using JapaneseCalendar on a ja-JP culture; a value that already has the suffix
                ' is shown as stored.
                If Not IsDBNull(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("DepositYear"))) Then
                    strDepositYear = ds.Tables(0).Rows(0)("DepositYear")
                    If strDepositYear <> String.Empty Then
                        If strDepositYear.IndexOf("年度") <= 0 Then
                            cultureJapanese = New System.Globalization.CultureInfo("ja-JP", False)
                            cultureJapanese.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
                            Dim dtmDepositYear As Date
                            dtmDepositYear = CDate(strDepositYear)
                            txtDepositYear.Text = dtmDepositYear.ToString("gy年度", cultureJapanese)
                        Else
                            txtDepositYear.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("DepositYear"))

                        End If
                    End If
                End If

                ' Maps the stored type 1, 2 or 3 to its radio button; any other value, or null,
                ' leaves all three as they were. updateExec does the reverse mapping when saving.
                Select Case mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("DepositType"))
                    Case 1
                        radNumber1.Checked = True
                    Case 2
                        radNumber2.Checked = True
                    Case 3
                        radNumber3.Checked = True
                End Select

                txtTitle.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("Title"))

                txtDepositNumber.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("DepositNumber"))
                txtLegalBureau.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("LegalBureau"))
                txtBranchOffice.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("BranchOffice"))
                txtBranchPlace.Text = mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0)("BranchPlace"))

                Dim lngMoney As Long
                Dim lngSecurities As Long
                Dim lngAppropriatedAmount As Long
                Dim lngTransferGovbonds As Long
                ' Null amounts become 0, and each is shown with thousands separators, so 1500000
                ' is displayed as "1,500,000"; updateExec strips the commas again before saving.
                lngMoney = mclsCP.gvarNullToZero(ds.Tables(0).Rows(0)("Money"))
                lngSecurities = mclsCP.gvarNullToZero(ds.Tables(0).Rows(0)("Securities"))
                lngAppropriatedAmount = mclsCP.gvarNullToZero(ds.Tables(0).Rows(0)("AppropriatedAmount"))
                lngTransferGovbonds = mclsCP.gvarNullToZero(ds.Tables(0).Rows(0)("TransferGovbonds"))
                txtMoney.Text = lngMoney.ToString("#,0")
                txtSecurities.Text = lngSecurities.ToString("#,0")
                txtAppropriatedAmount.Text = lngAppropriatedAmount.ToString("#,0")
                txtTransferGovbonds.Text = lngTransferGovbonds.ToString("#,0")

                ' txtID carries the record ID for the whole session; updateExec and the sub-form
                ' buttons read it, and a value above 0 makes later saves an update.
                txtID.Text = mclsCP.gvarNullToZero(ds.Tables(0).Rows(0)("ID"))
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                '＜Add時＞

                txtDepositDate.Text = ""
                ' Add mode starts from blank text, the first deposit type and zero amounts, so the
                ' numeric validation and the save see valid numbers.
                txtDepositYear.Text = ""
                radNumber1.Checked = True
                txtDepositNumber.Text = ""
                txtLegalBureau.Text = ""
                txtBranchOffice.Text = ""
                txtBranchPlace.Text = ""
                txtMoney.Text = CStr(0)
                txtSecurities.Text = CStr(0)
                txtAppropriatedAmount.Text = CStr(0)
                txtTransferGovbonds.Text = CStr(0)

                ' 0 marks a record not yet in the table; btnOffice_Click and btnDeposit_Click save
                ' it first while it is still 0.
                txtID.Text = CStr(0)

            Else
                '＜詳細参照＞
            End If

        Catch ex As EditOtherDocDepositException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDepositException
        End Try

    End Sub

    ''' <summary>
    ''' The order of these items defines the stored Reason value, because the selected index itself
    ''' is saved and reloaded; inserting or reordering entries changes the meaning of existing rows.
    ''' In Add mode nothing is selected, so SelectedIndex stays -1 and that is what a save writes.
    ''' </summary>
    Private Sub Set_ComboBox_Reason()

        Try
            cmbReason.Items.Add("新規免許の取得(法第25条)")
            cmbReason.Items.Add("事務所の新設(法第26条)")
            cmbReason.Items.Add("不足額の発生(法第28条)")
            cmbReason.Items.Add("保管替え等(法第29条)")
            cmbReason.Items.Add("宅地建物取引業保証協会の社員の地位の喪失(法第64条の15)")
            cmbReason.Items.Add("交換(差し替え)")

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                cmbReason.SelectedIndex = ds.Tables(0).Rows(0)("Reason")
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDepositException
        End Try

    End Sub

    ''' <summary>
    ''' Shared by the four amount boxes. When Chk_TextFormat returns True the Validating event is
    ''' cancelled and focus stays in the box. Otherwise empty input becomes 0, and other input has
    ''' its commas removed, is cut to its first 10 characters and is reformatted: "123456789012"
    ''' becomes "1234567890" and then "1,234,567,890".
    ''' </summary>
    Private Sub NumericText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtMoney.Validating, txtSecurities.Validating, txtAppropriatedAmount.Validating, txtTransferGovbonds.Validating
        Try
            If mclsCP.Chk_TextFormat(sender.Text.ToString, clsCommon.enmFormatType._MoneySign) Then
                e.Cancel = True
            Else
                If sender.Text.ToString = String.Empty Then
                    sender.Text = 0
                Else
                    Dim tmp1Text As String
                    tmp1Text = sender.text
                    tmp1Text = tmp1Text.Replace(",", "")
                    Dim intLen As Integer = tmp1Text.Count()

                    If intLen > 10 Then
                        tmp1Text = tmp1Text.Substring(0, 10)
                    End If
                    Dim lngMoney As Long
                    lngMoney = CLng(tmp1Text)

                    sender.Text = lngMoney.ToString("#,0")
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - NumericText_Validating", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EditOtherDocDepositException
        End Try

    End Sub

    Private Sub frmEditOtherDocDeposit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Try

            ' Space in one of the three date boxes opens the date builder instead of typing a
            ' space; the deposit year box uses year mode. Enter is turned into Tab so it moves
            ' focus to the next control.
            If e.KeyCode = Keys.Space And txtDepositDate.Focused Then
                ' Suppressing the key press keeps the space out of the box while the date builder
                ' fills it.
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtDepositDate, clsCommon.DateBuilderModeEnum._Now, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            ElseIf e.KeyCode = Keys.Space And txtNotificationDate.Focused Then
                e.Handled = True
                mclsCP.Set_DateBuilder(txtNotificationDate, clsCommon.DateBuilderModeEnum._Now, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            ElseIf e.KeyCode = Keys.Space And txtDepositYear.Focused Then
                e.Handled = True
                mclsCP.Set_DateBuilder(txtDepositYear, clsCommon.DateBuilderModeEnum._Year, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If

            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - frmEditOtherDocDeposit_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' After the builder fills the box, a value that parses as a date is rewritten in the same
    ''' era-and-year form that Set_Data uses when loading.
    ''' </summary>
    Private Sub txtDepositYear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepositYear.Click
        mclsCP.Set_DateBuilder(txtDepositYear, clsCommon.DateBuilderModeEnum._Year, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
        If IsDate(txtDepositYear.Text) Then
            Dim cultureJapanese As New System.Globalization.CultureInfo("ja-JP", False)
            cultureJapanese.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar
            Dim dtmDepositYear As Date = CDate(txtDepositYear.Text)
            txtDepositYear.Text = dtmDepositYear.ToString("gy年度", cultureJapanese)
        End If
    End Sub
    Private Sub txtModDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDepositDate.Click
        mclsCP.Set_DateBuilder(txtDepositDate, clsCommon.DateBuilderModeEnum._Now, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub txtNotificationDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotificationDate.Click
        mclsCP.Set_DateBuilder(txtNotificationDate, clsCommon.DateBuilderModeEnum._Now, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    ''' <summary>
    ''' A new record has no ID yet, so in Add mode it is saved first without closing; updateExec
    ''' then puts the new ID into txtID, which the sub-form receives. If the save fails, the message
    ''' was already shown and the sub-form is not opened.
    ''' </summary>
    Private Sub btnOffice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOffice.Click

        If mintEventValue = clsCommon.enmBtnEvent._Add And txtID.Text = 0 Then
            Try
                updateExec(False)
            Catch ex As EditOtherDocDepositException
                Exit Sub
            End Try
        End If

        '２次元サブフォームを呼び出す
        Dim objSubForm As New frmEditOtherDocDepositOffice     'Sub Form

        objSubForm.SelectID = txtID.Text

        ' Shown modally and disposed on return, so the sub-form's work is finished before the user
        ' continues here.
        objSubForm.ShowDialog()
        objSubForm.Dispose()

    End Sub

    Private Sub btnDeposit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeposit.Click

        ' Same save-before-open rule as btnOffice_Click, so this sub-form also gets a real record
        ' ID.
        If mintEventValue = clsCommon.enmBtnEvent._Add And txtID.Text = 0 Then
            Try
                updateExec(False)
            Catch ex As EditOtherDocDepositException
                Exit Sub
            End Try
        End If
        '２次元サブフォームを呼び出す
        Dim objSubForm As New frmEditOtherDocDepositConv     'Sub Form

        objSubForm.SelectID = txtID.Text

        objSubForm.ShowDialog()
        objSubForm.Dispose()
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click

        Try
            ' When the SubSerial value under the registry key is not empty, the form closes
            ' without saving anything.
            If Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then
                'エラーは処理を行わず終了する
                Me.Close()
            Else
                ' updateExec closes the form itself on success; if it throws the wrapped
                ' exception, the next Close is skipped and the form stays open.
                updateExec()
                Me.Close()
            End If

        Catch ex As EditOtherDocDepositException
            ' The error was already reported; the form stays open so the input is kept.
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Dim strMsg As String
        Dim strMsgTitle As String
        Dim blnDecision As Boolean

        strMsg = gstrCancelClose
        strMsgTitle = gstrCancelCloseTitle

        ' The form closes only when gMsgbox returns True from the question dialog.
        blnDecision = gMsgbox(enmMsgbox.msgQuestion, strMsg, strMsgTitle)

        gstrCancelCloseTitle = strMsgTitle
        gstrCancelClose = strMsg

        If blnDecision = True Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' blnCloseFlg is False when saving before opening a sub-form, so the form stays open. Edit
    ''' mode, or any ID already in txtID, gives an update by ID; otherwise an insert with a newly
    ''' computed ID. After the statement runs, txtID takes the ID, so a second save of the same
    ''' record becomes an update.
    ''' </summary>
    Private Sub updateExec(Optional blnCloseFlg As Boolean = True)
        Try

            Dim db As clsDatabase
            Dim strSQL As String
            Dim lngSecurityDepositID As Integer
            Dim intDepositType As Integer

            Try

                db = New clsDatabase

                lngSecurityDepositID = 0
                ' txtID.Text is compared as a number here, so this relies on txtID always holding
                ' a number, as both Set_Data branches and this method ensure.
                If mintEventValue = clsCommon.enmBtnEvent._Edit Or txtID.Text > 0 Then
                    strSQL = "update TB_SecurityInfo set DocID=@DocID,Title=@Title,Reason=@Reason,DepositYear=@DepositYear,"
                    strSQL &= "DepositType=@DepositType,DepositNumber=@DepositNumber,DepositDate=@DepositDate,"
                    strSQL &= "LegalBureau=@LegalBureau,BranchOffice=@BranchOffice,BranchPlace=@BranchPlace,"
                    strSQL &= "Money=@Money,Securities=@Securities,AppropriatedAmount=@AppropriatedAmount,TransferGovbonds=@TransferGovbonds,"
                    strSQL &= "AddDate=@AddDate,CompanyCD=@CompanyCD where ID=@ID"
                    lngSecurityDepositID = txtID.Text
                Else
                    strSQL = "insert into TB_SecurityInfo(ID,DocID,Title,Reason,DepositYear,DepositType,DepositNumber,"
                    strSQL &= "DepositDate,LegalBureau,BranchOffice,BranchPlace,"
                    strSQL &= "Money,Securities,AppropriatedAmount,TransferGovbonds,AddDate,CompanyCD) values(@ID,@DocID,@Title,@Reason,@DepositYear,"
                    strSQL &= "@DepositType,@DepositNumber,@DepositDate,"
                    strSQL &= "@LegalBureau,@BranchOffice,@BranchPlace,@Money,@Securities,@AppropriatedAmount,@TransferGovbonds,@AddDate,@CompanyCD)"
                    ' Insert mode takes MAX(ID)+1 from GetSecurityDepositID; the same value is
                    ' also written as DocID below.
                    lngSecurityDepositID = GetSecurityDepositID()
                End If

                ' 0 is saved only if no radio button is checked, which Add mode prevents by
                ' checking the first one.
                intDepositType = 0
                If radNumber1.Checked = True Then
                    intDepositType = 1
                ElseIf radNumber2.Checked = True Then
                    intDepositType = 2
                ElseIf radNumber3.Checked = True Then
                    intDepositType = 3
                End If

                '実行

                Dim params As New List(Of SqlParameter)

                params.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = lngSecurityDepositID
                params.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = lngSecurityDepositID      '書類ID
                params.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                params.AddSqlParameter(New SqlParameter("@Reason", SqlDbType.Int)).Value = cmbReason.SelectedIndex
                params.AddSqlParameter(New SqlParameter("@DepositYear", SqlDbType.NVarChar)).Value = txtDepositYear.Text
                params.AddSqlParameter(New SqlParameter("@DepositType", SqlDbType.Int)).Value = intDepositType
                params.AddSqlParameter(New SqlParameter("@DepositNumber", SqlDbType.NVarChar)).Value = txtDepositNumber.Text

                ' A deposit date that does not parse is saved as NULL, while a missing
                ' notification date becomes today's date for AddDate.
                params.AddSqlParameter(New SqlParameter("@DepositDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtDepositDate.Text), txtDepositDate.Text, DBNull.Value)
                params.AddSqlParameter(New SqlParameter("@LegalBureau", SqlDbType.NVarChar)).Value = txtLegalBureau.Text
                params.AddSqlParameter(New SqlParameter("@BranchOffice", SqlDbType.NVarChar)).Value = txtBranchOffice.Text
                params.AddSqlParameter(New SqlParameter("@BranchPlace", SqlDbType.NVarChar)).Value = txtBranchPlace.Text

                ' The amount boxes hold formatted text such as "1,500,000"; removing the commas
                ' leaves digits that fit the BigInt parameter.
                params.AddSqlParameter(New SqlParameter("@Money", SqlDbType.BigInt)).Value = txtMoney.Text.Replace(",", "")
                params.AddSqlParameter(New SqlParameter("@Securities", SqlDbType.BigInt)).Value = txtSecurities.Text.Replace(",", "")
                params.AddSqlParameter(New SqlParameter("@AppropriatedAmount", SqlDbType.BigInt)).Value = txtAppropriatedAmount.Text.Replace(",", "")
                params.AddSqlParameter(New SqlParameter("@TransferGovbonds", SqlDbType.BigInt)).Value = txtTransferGovbonds.Text.Replace(",", "")
                params.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtNotificationDate.Text), txtNotificationDate.Text, Date.Today)

                params.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

                'SQL実行
                db.ExecuteScalar(strSQL, params)
                ' Writing the ID back is what turns a later save in this session from an insert
                ' into an update.
                txtID.Text = lngSecurityDepositID

                If blnCloseFlg Then
                    Me.Close()
                End If


            Catch ex As EditOtherDocDepositException
                Throw
            Catch ex As DBConcurrencyException
                gErrMsg("frmEditOtherDocDeposit - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditOtherDocDepositException
            Catch ex As Exception
                gErrMsg("frmEditOtherDocDeposit - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New EditOtherDocDepositException
            End Try

        Catch ex As EditOtherDocDepositException
            Throw
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - entryExec", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ''' <summary>
    ''' Returns one more than the largest ID in TB_SecurityInfo, or 1 when the table is empty; with
    ''' a largest ID of 41 it returns 42. On failure the error is reported and wrapped, and the
    ''' Finally block closes and disposes the connection and command in either case.
    ''' </summary>
    Private Function GetSecurityDepositID() As Long

        Dim objCmd As New OleDb.OleDbCommand
        Dim objCn As New OleDb.OleDbConnection

        Try
            objCn.ConnectionString = gstrCon
            objCmd.Connection = objCn
            objCmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_SecurityInfo"

            Call mclsDB.dbConnect(objCn)

            Return objCmd.ExecuteScalar

        Catch ex As Exception
            gErrMsg("frmEditOtherDocDeposit - GetMediationInfoID", ex.StackTrace, enmErrMsg.errStop, "")
            GetSecurityDepositID = 0
            Throw New EditOtherDocDepositException
        Finally
            Call mclsDB.dbClose(objCn)
            objCn.Dispose()
            objCmd.Dispose()
        End Try

    End Function


End Class
