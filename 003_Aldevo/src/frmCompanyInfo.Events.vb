' Event handlers and helpers for the company information form. Combo and radio changes enable or
' disable related inputs and mirror selections into text boxes, and IME conversions append
' readings to the kana boxes. Staff dialogs are opened for the company in mlngCompanyCD, after
' which the form reloads and reselects rows. Queries use gstrCon through mclsDB, date pickers and
' printing go through mclsCP, and new codes are numbered as the current maximum plus one. Two
' check boxes widen the form for the performance grids, and a tab change restores the normal
' width.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Windows
Imports GrapeCity.Win.MultiRow

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

#Region "例外"
    ''' <summary>
    ''' Nested exception type with only the three standard constructors; it carries a message and an
    ''' optional inner exception and adds no state.
    ''' </summary>
    Private Class CompanyInfoException
        Inherits ApplicationException

        Public Sub New()

        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub

    End Class
#End Region
#Region "メンバ変数・定数"

    ''' <summary>
    ''' Thrown by the lookup and numbering functions below after they have already reported the
    ''' error, so a caller can catch this type just to abort quietly.
    ''' </summary>
    Private Class frmCompanyInfoException
        Inherits ApplicationException

        Public Sub New()

        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

#End Region

#Region "マルチロウ：カスタムキャンセルアクション定義"
#Region "カーソルの復帰"
    ''' <summary>
    ''' MultiRow action that cancels an edit. When the current cell is being edited and its value
    ''' has changed, it runs the built-in CancelEdit so the cell returns to its previous value;
    ''' otherwise it does nothing.
    ''' </summary>
    Private Class CustomCancelAction
        Implements IAction

        ''' <summary>
        ''' Reports the action as always available, so the check inside Execute is the only thing
        ''' that decides whether anything happens.
        ''' </summary>
        Public Function CanExecute(ByVal target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return True
        End Function

        Public ReadOnly Property DisplayName() As String Implements IAction.DisplayName
            Get
                ' The class does not override ToString, so the name shown is the type name.
                Return Me.ToString()
            End Get
        End Property

        Public Sub Execute(ByVal target As GcMultiRow) Implements IAction.Execute
            If (target.IsCurrentCellInEditMode = True) Then
                If target.IsCurrentCellDirty Then
                    EditingActions.CancelEdit.Execute(target)
                End If
            End If
        End Sub
    End Class
#End Region
#End Region
#Region "新規時　企業コード取得処理　enmAppFlag=免許申請時　値入力時に確定したため廃止"
    ''' <summary>
    ''' Returns the staff code of the employee marked with ApplicantFlag = 1 in the current company.
    ''' When no row matches, ExecuteScalar returns Nothing, which VB converts to 0. On error the
    ''' message is shown and frmCompanyInfoException is thrown; btnDaihyou_Click catches it.
    ''' </summary>
    Private Function GetStaffCDByAppFlag() As Long
        Dim objCmd As New OleDbCommand
        Dim objCon As New OleDbConnection
        Try
            'DBへ接続
            objCon.ConnectionString = gstrCon
            objCmd.Connection = objCon

            '申請者の社員コードを取得するselect文の記述
            objCmd.CommandText = "SELECT StaffCD FROM TB_StaffMST WHERE BelongCompanyCD = ? AND ApplicantFlag = 1"
            ' OLE DB binds the ? placeholders by position, so the parameter name is ignored and
            ' the order of AddWithValue calls is what matters.
            objCmd.Parameters.AddWithValue("@BelongCompanyCD", mlngCompanyCD)
            'select文実行
            mclsDB.dbConnect(objCon)
            Return objCmd.ExecuteScalar()
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - GetStaffCDByAppFlag", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            GetStaffCDByAppFlag = 0
            Throw New frmCompanyInfoException
        Finally
            'ファイナライズ処理
            'DBとの接続解除
            mclsDB.dbClose(objCon)
            objCon.Dispose()
            objCmd.Dispose()
        End Try

    End Function
#End Region
#Region "新規時　企業コード取得処理　登録用　Tranあり"
    ''' <summary>
    ''' 新規時　企業コード取得処理
    ''' </summary>
    Private Function GetCompanyCD(ByVal oleTran As OleDbTransaction, ByVal objCon As OleDbConnection) As Long
        ' Gives the next company code inside the caller's transaction on the caller's connection.
        ' An empty table yields 1 through ISNULL, and a maximum of 41 yields 42. The connection is
        ' left open for the caller, and errors pass up unchanged because there is no Try.
        Dim objCmd As New OleDb.OleDbCommand
        Dim lngNewCD As Long = 0
        objCmd.Transaction = oleTran
        objCmd.Connection = objCon
        '企業コードを採番するselect文の記述
        objCmd.CommandText = "SELECT ISNULL(MAX(CompanyCD),0)+1 FROM TB_CompanyInfo"
        'select文実行
        lngNewCD = CType(objCmd.ExecuteScalar(), Long)
        objCmd.Dispose()
        Return lngNewCD
    End Function
#End Region
#Region "企業法人 or 個人事業 変更"
    ''' <summary>
    ''' Copies the Name of the selected corporate type into the display box. Because radPrivate sets
    ''' SelectedIndex, this handler also runs when sole proprietorship is chosen.
    ''' </summary>
    Private Sub mcmbCorporatePrivate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcmbCorporateType.SelectedIndexChanged
        Try


            'テキストボックスに表示
            txtCorporateTypeShow.Text = mcmbCorporateType.SelectedItem.Name

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - mcmbLicenseeCode_SelectedIndexChanged", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region
#Region "コード変更"
    Private Sub mcmbLicenseeCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mcmbLicenseeCode.SelectedIndexChanged
        Try

            'テキストボックスに表示
            txtLicenseeCode.Text = mcmbLicenseeCode.SelectedItem.Name
            ' Only the first licensee code enables the station combo. Any other code disables it
            ' and resets its value to 0, so an earlier station choice is not kept.
            If mcmbLicenseeCode.SelectedIndex = 0 Then
                mcmbLicenseeStation.Enabled = True
            Else
                mcmbLicenseeStation.Enabled = False
                mcmbLicenseeStation.SelectedValue = 0
            End If


            'テキストボックスにも表示
            txtLicenseNumber1.Text = mcmbLicenseeCode.Text
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - mcmbCorporatePrivate_SelectedIndexChanged", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region
#Region "法人か個人事業を選択"
    ''' <summary>
    ''' The handler also runs when this button is cleared, and then changes nothing.
    ''' </summary>
    Private Sub radPrivate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPrivate.CheckedChanged
        ' Works only when the button becomes checked. It then fixes the corporate type to index 7,
        ' locks the combo, and swaps the stockholder tab for the asset tab.
        If radPrivate.Checked = False Then Exit Sub
        '個人事業の場合の処理
        mcmbCorporateType.SelectedIndex = 7
        mcmbCorporateType.Enabled = False
        tbpStockholder.Enabled = False
        tbpAsset.Enabled = True
    End Sub

    ''' <summary>
    ''' There is no test of Checked here, so this runs both when the button is set and when it is
    ''' cleared.
    ''' </summary>
    Private Sub radCorporate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCorporate.CheckedChanged
        '株式会社(法人)の場合の処理
        mcmbCorporateType.Enabled = True
        tbpStockholder.Enabled = True
        tbpAsset.Enabled = False
    End Sub
#End Region
#Region "免許申請種別　新規変更追加"
    ''' <summary>
    ''' Of the three application-type buttons, only radChangeNew enables the combo for the earlier
    ''' licensee code; the other two disable it.
    ''' </summary>
    Private Sub radNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radNew.CheckedChanged
        mcmbLicenseeCodeChangeNew.Enabled = False
    End Sub

    Private Sub radChangeNew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radChangeNew.CheckedChanged
        mcmbLicenseeCodeChangeNew.Enabled = True
    End Sub

    Private Sub radUpdate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radUpdate.CheckedChanged
        mcmbLicenseeCodeChangeNew.Enabled = False
    End Sub

#End Region
#Region "input method"
    ''' <summary>
    ''' Each conversion appends its reading, so a name entered in several conversions builds the
    ''' kana a piece at a time. The reading is added only when the sender is txtTRN or txtDaihyouNM
    ''' and every character is single-byte. Other senders change nothing.
    ''' </summary>
    Private Sub clsGetKana_Converted(ByVal sender As Object, ByVal e As IMEComp.ConvertedEventArgs) Handles clsDaihyou.Converted, clsTRN.Converted, clsManager.Converted, clsAddress2.Converted, clsAddress1.Converted
        'FuriganaStringプロパティには読みが入ります。
        Dim sTest As String = String.Empty
        If sender.Equals(txtTRN) Then
            If IsNarrow(e.FuriganaString) Then
                txtTRNKana.Text &= e.FuriganaString
            End If
        ElseIf sender.Equals(txtDaihyouNM) Then
            If IsNarrow(e.FuriganaString) Then
                txtDaihyouKana.Text &= e.FuriganaString
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False as soon as a character's Asc code falls outside 0 to 255, as happens for
    ''' double-byte characters under a multi-byte code page. An empty string skips the loop and
    ''' returns True.
    ''' </summary>
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim bRet As Boolean = True
        Dim intLen As Integer = Len(s)
        Dim b As Integer
        For i As Integer = 1 To intLen
            ' 文字コードを取得する
            b = Asc(Mid(s, i, 1))

            ' 範囲外のものがあれば戻り値
            If (b < 0) Or (b > 255) Then
                bRet = False
                Exit For
            End If
        Next
        Return bRet
    End Function

    ''' <summary>
    ''' When txtTRN is emptied by a key, its kana box is cleared too, so removing the name also
    ''' drops the readings appended from earlier conversions.
    ''' </summary>
    Private Sub txtKana_KeyUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTRN.KeyUp
        If sender.Equals(txtTRN) Then
            If Len(txtTRN.Text) = 0 Then
                txtTRNKana.Text = String.Empty
            End If
        End If
    End Sub

    ''' <summary>
    ''' For txtTRN this handler does nothing, and clearing is left to the KeyUp handler. For the
    ''' representative name, emptying the box clears its kana.
    ''' </summary>
    Private Sub txtKana_TextChanged(ByVal sender As System.Object, ByVal e As EventArgs) Handles txtTRN.TextChanged, txtDaihyouNM.TextChanged
        Try
            If sender.Equals(txtTRN) Then

            Else
                If sender.Equals(txtDaihyouNM) Then
                    If Len(txtDaihyouNM.Text) = 0 Then
                        txtDaihyouKana.Text = String.Empty
                    End If
                End If
            End If

        Catch ex As Exception
            ' Uses errStop and then closes the form instead of continuing as the other handlers
            ' do.
            gErrMsg("frmCompanyInfo - txtKana_TextChanged", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Me.Close()
            Exit Sub
        End Try
    End Sub
#End Region
#Region "Add　職員名簿"
    Private Sub cmdSearchStaffMst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdSearchStaffMst.Click
        Try
            Dim lngCD As Long = 0
            ' The current row's staff code is sent as the default, so the same row can be selected
            ' again if the search is cancelled. With an empty grid the code stays 0.
            If dgvStaffMst.RowCount > 0 Then lngCD = CType(dgvStaffMst.CurrentRow.Cells("StaffCD").Value, Long)
            Go_FormStaffMstSearch(clsCommon.enmForm._CompanyInfo_StaffMst, lngCD)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - cmdSearchStaffMst_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Shows the staff search modally for the current company. A code chosen there replaces lngCD,
    ''' and on cancel the passed code is kept. Set_AllData reloads everything and then the row with
    ''' that code is selected, so the selection survives the reload.
    ''' </summary>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)
        Try
            Dim frmSearch As New frmAddStaffSearch

            frmSearch.FormInfo = intFrom
            frmSearch.CompanyCDInfo = mlngCompanyCD
            frmSearch.ShowDialog()

            If frmSearch.IsCancel = False Then lngCD = frmSearch.StaffCDInfo

            frmSearch.Dispose()

            Set_AllData()
            Set_StaffMst_SelectDataGridView(lngCD)
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Go_FormStaffMstSearch", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Gives the next office code on its own connection and outside any transaction. An empty
    ''' TB_OfficeMst yields 1. On error it shows the message and throws frmCompanyInfoException.
    ''' </summary>
    Private Function GetOfficeCD() As Long
        Dim objCmd As New OleDbCommand
        Dim objCon As New OleDbConnection
        Try
            'DBへ接続
            objCon.ConnectionString = gstrCon
            objCmd.Connection = objCon

            '事業所コードを採番するselect文の記述
            objCmd.CommandText = "SELECT ISNULL(MAX(OfficeCD),0)+1 FROM TB_OfficeMst"

            'select文実行
            'DBとの接続
            mclsDB.dbConnect(objCon)
            Return objCmd.ExecuteScalar()
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - GetOfficeCD", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            GetOfficeCD = 0
            Throw New frmCompanyInfoException
        Finally
            'ファイナライズ処理
            'DBとの接続解除
            mclsDB.dbClose(objCon)
            objCon.Dispose()
            objCmd.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Works the same way as GetOfficeCD, but against TB_StaffMst and its StaffCD column.
    ''' </summary>
    Private Function GetStaffCD() As Long
        Dim objCmd As New OleDbCommand
        Dim objCon As New OleDbConnection
        Try
            'DBへ接続
            objCon.ConnectionString = gstrCon
            objCmd.Connection = objCon

            '社員コードを採番するselect文の記述
            objCmd.CommandText = "SELECT ISNULL(MAX(StaffCD),0)+1 FROM TB_StaffMst"

            'select文実行
            'DBとの接続
            mclsDB.dbConnect(objCon)
            Return objCmd.ExecuteScalar()
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - GetStaffCD", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            GetStaffCD = 0
            Throw New frmCompanyInfoException
        Finally
            'ファイナライズ処理
            'DBとの接続解除
            mclsDB.dbClose(objCon)
            objCon.Dispose()
            objCmd.Dispose()
        End Try
    End Function
#End Region
#Region "代表者　職員情報"
    ''' <summary>
    ''' 代表者　職員情報
    ''' </summary>
    Private Sub btnDaihyou_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDaihyou.Click
        ' Opens the staff editor in applicant mode, preloaded with the company's current
        ' applicant. If that lookup fails the error has already been shown, so the dialog is
        ' disposed and the click ends.
        Dim lngCD As Long
        Dim frmStaff As New frmAddStaff
        lngCD = mlngCompanyCD     'フォーム移動用 企業コード
        frmStaff.CompanyCDInfo = lngCD   'フォーム移動時に企業コードを渡す
        frmStaff.btnEvent = clsCommon.enmBtnEvent._Applicant
        Try
            frmStaff.StaffCDInfo = GetStaffCDByAppFlag()
        Catch ex As frmCompanyInfoException
            frmStaff.Dispose()
            Exit Sub
        End Try
        frmStaff.CompanyCDInfo = mlngCompanyCD
        frmStaff.ShowDialog()
        lngCD = frmStaff.StaffCDInfo
        ' Only a confirmed dialog copies the name, kana and executive title back and refreshes the
        ' staff page, and the dialog is disposed in both cases.
        If frmStaff.IsCancel = False Then
            txtDaihyouNM.Text = frmStaff.StaffNM
            txtDaihyouKana.Text = frmStaff.StaffKana
            txtDaihyouExecutive.Text = frmStaff.ExecutiveNM
            Set_StaffMstPage()
        End If
        frmStaff.Dispose()
    End Sub
#End Region
#Region "KeyDown"
    Private Sub frmCompanyInfo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' While txtTRN has focus no keys are handled here, so Enter is not turned into Tab in
            ' that box.
            If txtTRN.Focused Then Exit Sub
            If e.KeyCode = Keys.Space And (txtExpirationDate.Focused Or txtFormationDate.Focused Or txtInitiationDate.Focused Or txtKessanDate.Focused) Then
                ' SuppressKeyPress stops the space from being typed into the date box that opens the
                ' picker.
                e.Handled = True
                e.SuppressKeyPress = True
                ' Each date box opens the date builder in today mode, except the settlement date,
                ' which opens in month mode. DateBuilder_Click makes the same choice on a mouse
                ' click.
                If txtExpirationDate.Focused Then mclsCP.Set_DateBuilder(txtExpirationDate, clsCommon.DateBuilderModeEnum._Today, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
                If txtFormationDate.Focused Then mclsCP.Set_DateBuilder(txtFormationDate, clsCommon.DateBuilderModeEnum._Today, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
                If txtInitiationDate.Focused Then mclsCP.Set_DateBuilder(txtInitiationDate, clsCommon.DateBuilderModeEnum._Today, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
                If txtKessanDate.Focused Then mclsCP.Set_DateBuilder(txtKessanDate, clsCommon.DateBuilderModeEnum._Month, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If

            If e.KeyCode = Keys.Return Then
                e.Handled = True
                ' Enter is handled and replaced by a Tab key press, so it moves focus to the next
                ' control in tab order.
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - frmCompanyInfo_KeyDown", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region
#Region "DateBuilder_Click()"
    Private Sub DateBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFormationDate.Click, txtKessanDate.Click, txtInitiationDate.Click, txtExpirationDate.Click
        Try
            ' The settlement box is detected by focus rather than by sender. Any other clicked box
            ' is passed as sender and gets today mode.
            If txtKessanDate.Focused Then
                mclsCP.Set_DateBuilder(txtKessanDate, clsCommon.DateBuilderModeEnum._Month, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            Else
                mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum._Today, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If

        Catch ex As Exception
            gErrMsg("frmAddStaff - DateBuilder_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region
#Region "免許有効期限　終了期限"
    Private Sub txtExpirationDate_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtExpirationDate.TextChanged
        ' Runs only when the text parses as a date; otherwise ExpirationDateTo is left as it was.
        ' The end is the start plus EXPIRATION_DATE_INTERVAL years, minus one day. For an interval
        ' of N, 1 April of year Y gives 31 March of year Y+N. AddYears turns a 29 February start
        ' into 28 February, so the end falls on the 27th.
        If IsDBNull(txtExpirationDate.Text) = False AndAlso IsDate(txtExpirationDate.Text) Then
            Dim dtmTo As Date = txtExpirationDate.Text
            dtmTo = dtmTo.AddYears(EXPIRATION_DATE_INTERVAL)
            dtmTo = dtmTo.AddDays(-1)
            ExpirationDateTo.Text = mclsCP.DatetoJpDateStr(dtmTo)
        End If
    End Sub
#End Region
#Region "職員名簿　印刷-免許一覧用"
    ''' <summary>
    ''' Any exception from Set_PrintData, which has already shown its message there, is swallowed
    ''' here and the click ends.
    ''' </summary>
    Private Sub cmdPrintStaffList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintStaffList.Click
        Try
            Set_PrintData()
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' 職員名簿　印刷
    ''' </summary>
    Private Sub Set_PrintData()
        ' Builds an all-text table from every row of the staff grid and sends it to print.
        ' CompanyNM, EmployeeNo and EmployeeNumber2 are declared but never filled, so they stay
        ' empty in every row.
        Try
            Dim blnCheck As Boolean = False
            Dim dsPrint As New DataTable("table")
            Dim drPrint As DataRow = Nothing
            dsPrint.Columns.Add("Form")
            dsPrint.Columns.Add("DocName")
            dsPrint.Columns.Add("BelongCompanyCD")
            dsPrint.Columns.Add("CompanyNM")
            dsPrint.Columns.Add("OfficeCD")
            dsPrint.Columns.Add("StaffCD")
            dsPrint.Columns.Add("ApplicantFlag")
            dsPrint.Columns.Add("NM")
            dsPrint.Columns.Add("StaffKana")
            dsPrint.Columns.Add("Birthday")
            dsPrint.Columns.Add("Sex")
            dsPrint.Columns.Add("ZipCD")
            dsPrint.Columns.Add("Address1")
            dsPrint.Columns.Add("Address2")
            dsPrint.Columns.Add("OfficeNM")
            dsPrint.Columns.Add("ExecutiveNM")
            dsPrint.Columns.Add("JobTitle")
            dsPrint.Columns.Add("JoinedDate")
            dsPrint.Columns.Add("EmployeeNo")
            dsPrint.Columns.Add("EmployeeNumber2")
            dsPrint.Columns.Add("ExecutiveFlg")
            dsPrint.Columns.Add("FullTimeFlg")
            dsPrint.Columns.Add("DecreeNo2ServantFlag")
            dsPrint.Columns.Add("ResidentBuildingTradingChiefFlag")
            dsPrint.Columns.Add("FullTimeTradingChiefFlag")
            dsPrint.Columns.Add("AdviserFlag")
            dsPrint.Columns.Add("StockHolderFlag")
            dsPrint.Columns.Add("EmployeeFlag")
            dsPrint.Columns.Add("Note")
            dsPrint.Columns.Add("ID")
            dsPrint.Columns.Add("PrtNo")
            For i As Integer = 0 To dgvStaffMst.RowCount - 1
                drPrint = dsPrint.NewRow
                drPrint("BelongCompanyCD") = dgvStaffMst.Rows(i).Cells("BelongCompanyCD").Value
                drPrint("OfficeCD") = dgvStaffMst.Rows(i).Cells("OfficeCD").Value
                drPrint("StaffCD") = dgvStaffMst.Rows(i).Cells("StaffCD").Value
                drPrint("ApplicantFlag") = dgvStaffMst.Rows(i).Cells("ApplicantFlag").Value
                drPrint("NM") = dgvStaffMst.Rows(i).Cells("NM").Value
                drPrint("StaffKana") = dgvStaffMst.Rows(i).Cells("StaffKana").Value
                ' Birthday and JoinedDate take FormattedValue, so the printed dates are the grid's
                ' display text rather than the stored values.
                drPrint("Birthday") = dgvStaffMst.Rows(i).Cells("Birthday").FormattedValue
                drPrint("Sex") = dgvStaffMst.Rows(i).Cells("Sex").Value
                drPrint("ZipCD") = dgvStaffMst.Rows(i).Cells("ZipCD").Value
                drPrint("Address1") = dgvStaffMst.Rows(i).Cells("Address1").Value
                drPrint("Address2") = dgvStaffMst.Rows(i).Cells("Address2").Value
                drPrint("OfficeNM") = dgvStaffMst.Rows(i).Cells("OfficeNM").Value
                drPrint("ExecutiveNM") = dgvStaffMst.Rows(i).Cells("ExecutiveNM").Value
                drPrint("JobTitle") = dgvStaffMst.Rows(i).Cells("JobTitle").Value
                drPrint("JoinedDate") = dgvStaffMst.Rows(i).Cells("JoinedDate").FormattedValue
                drPrint("ExecutiveFlg") = dgvStaffMst.Rows(i).Cells("ExecutiveFlg").Value
                drPrint("FullTimeFlg") = dgvStaffMst.Rows(i).Cells("FullTimeFlg").Value
                drPrint("DecreeNo2ServantFlag") = dgvStaffMst.Rows(i).Cells("DecreeNo2ServantFlag").Value
                drPrint("ResidentBuildingTradingChiefFlag") = dgvStaffMst.Rows(i).Cells("ResidentBuildingTradingChiefFlag").Value
                drPrint("FullTimeTradingChiefFlag") = dgvStaffMst.Rows(i).Cells("FullTimeTradingChiefFlag").Value
                drPrint("AdviserFlag") = dgvStaffMst.Rows(i).Cells("AdviserFlag").Value
                drPrint("StockHolderFlag") = dgvStaffMst.Rows(i).Cells("StockHolderFlag").Value
                drPrint("EmployeeFlag") = dgvStaffMst.Rows(i).Cells("EmployeeFlag").Value
                drPrint("Note") = dgvStaffMst.Rows(i).Cells("Note").Value
                drPrint("ID") = dgvStaffMst.Rows(i).Cells("ID").Value
                drPrint("PrtNo") = dgvStaffMst.Rows(i).Cells("PrtNo").Value

                drPrint("Form") = "Z09"
                drPrint("DocName") = "職員名簿"

                dsPrint.Rows.Add(drPrint)
                blnCheck = True
            Next
            ' blnCheck becomes True after the first row is added, so the message appears only when
            ' the grid has no rows.
            If blnCheck = False Then
                MsgBox("印刷対象が選択されていません。", MsgBoxStyle.Question, "確認")
            Else
                ' The last row built is passed together with the whole table. The table is then
                ' kept in mdsPrintList, so PrintList still returns it after the form closes.
                mclsCP.ExecPrint(drPrint, 0, "", False, dsPrint, 0)
                mdsPrintList = dsPrint
                Me.Close()
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_PrintData", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Throw New UpdateLicenseListException

        End Try
    End Sub
    ''' <summary>
    ''' Gives the caller access to the table produced by the last print, and lets it be replaced.
    ''' </summary>
    Public Property PrintList As DataTable
        Get
            Return mdsPrintList
        End Get
        Set(value As DataTable)
            mdsPrintList = value
        End Set
    End Property
#End Region
#Region "chkWideMediation"
    ''' <summary>
    ''' Widening by 200 moves both buttons by the same amount so they stay right-aligned: Close goes
    ''' from 772 to 972 and Save from 878 to 1078. Clearing the box restores the 1000-wide layout,
    ''' and CenterToScreen recenters the form after either resize.
    ''' </summary>
    Private Sub chkWideMediation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWideMediation.CheckedChanged
        Try
            If chkWideMediation.Checked Then
                Me.Width = 1200
                Me.Height = 740
                tabCompanyInfo.Width = 1175
                mrowAddAgentPerformance.Width = 1142
                cmdClose.Left = 972
                cmdClose.Top = 665
                cmdSave.Left = 1078
                cmdSave.Top = 665
            Else
                Me.Width = 1000
                Me.Height = 740
                tabCompanyInfo.Width = 975
                mrowAddAgentPerformance.Width = 945
                cmdClose.Left = 772
                cmdClose.Top = 665
                cmdSave.Left = 878
                cmdSave.Top = 665
            End If
            Me.CenterToScreen()

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - chkWideMediation_CheckedChanged", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region
#Region "chkWideTrading"
    ''' <summary>
    ''' Uses the same layout as the mediation box, but widens by 350: the form grows from 1000 to
    ''' 1350, Close moves from 772 to 1122, and Save from 878 to 1228.
    ''' </summary>
    Private Sub chkWideTrading_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWideTrading.CheckedChanged
        Try
            If chkWideTrading.Checked Then
                Me.Width = 1350
                Me.Height = 740
                tabCompanyInfo.Width = 1325
                mrowAddTradePerformance.Width = 1292
                cmdClose.Left = 1122
                cmdClose.Top = 665
                cmdSave.Left = 1228
                cmdSave.Top = 665
            Else
                Me.Width = 1000
                Me.Height = 740
                tabCompanyInfo.Width = 975
                mrowAddTradePerformance.Width = 945
                cmdClose.Left = 772
                cmdClose.Top = 665
                cmdSave.Left = 878
                cmdSave.Top = 665
            End If
            Me.CenterToScreen()

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - chkWideTrading_CheckedChanged", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region
#Region "タブ変更"
    Private Sub tabCompanyInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabCompanyInfo.SelectedIndexChanged
        Try
            ' Clearing a box that was checked fires its handler, which restores the 1000-wide
            ' layout. Any tab change therefore returns the form to normal width.
            chkWideMediation.Checked = False
            chkWideTrading.Checked = False
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - tabCompanyInfo_SelectedIndexChanged", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub
#End Region

End Class
