' Sets up and drives the staff-master edit form. It fills the sex, office, executive-name and two
' job-title combo boxes, binding them to TStaffMstBindingSource in Edit or Applicant mode, and
' enables the executive and full-time controls from the role check boxes. mdrv holds the current
' row: Set_ControlToDataRowView writes the radio and executive-name state into it, and setFullTime
' reads the flag back out. Each navigator handler calls them in that order around its move. Key
' and click handlers open the date builder on the date boxes, turn Enter into Tab and keep the
' kana box in step with the name box, while setup failures are reported through gErrMsg and
' rethrown as AddStaffException.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports Aldevo.clsCommon

Partial Public Class frmAddStaff
    Inherits System.Windows.Forms.Form

#Region "Comments"
    '機能：スタッフマスタ
    '説明：スタッフ情報の表示、更新
    '作成日：2013/10/8
    '更新日
	'2016
	'2016.05.02 株主フラグの追加
	'Revision
	'   2016.10.4
	'      ・エンジニアマネージャーフラグ廃止
	'2018
	'2018.06.11 幹事チェックボックスの移動　対応
	'       ・「幹事区分」チェックボックスの「代表」ラジオボタンの左へ移動
	'2018.06.11 スタッフマスタで営業所写真ボタンを表示　対応
	'       ・スタッフマスタで一覧表にある営業所の写真を見る為に、フォームを新しく作る
	'2018.06.11 スタッフマスタの副職種変更　対応
	'       ・副職種の追加
	'2018.06.18 スタッフマスタの副職種の「副業」を削除
	'2018.06.20 スタッフマスタの副部署のticketPL文字列を「副部署」に変更
	'2018.06.26 スタッフマスタの副職種のバインド確認（データベース修正）
	'2018.06.26 スタッフマスタから経歴書のボタン対応
	'2018.09.25 履歴書によるジャンプ先の変更
	'           経歴書によるジャンプ先の変更
    '           取引先契約書によるジャンプ先先の変更
    '           派遣先契約書によるジャンプ先の変更
    '           ヨミワリ（給与計算 - 請求）によるジャンプの変更
    '               → マスタの「種類」により処理が分かれる
    '                  マスタの場合は、一度画面を閉じてマスタ選択画面に戻し、 対象のマスタで遷移元の画面を開く
    'フルタイム、定職用
    'キーボードの＜スペース＞で日付入力補助画面を表示する　200212811
#End Region

#Region "Private Method"

    ''' <summary>
    ''' Order matters here: the combo lists are loaded first, then the current row's full-time
    ''' radios and applicant state, and last the enabling of controls from the role check boxes.
    ''' </summary>
    Private Sub Set_Controls()
        Try
            Set_ComboBox_Sex()
            Set_ComboBox_Office(True)
            Set_ComboBox_ExecutiveNM()
            Set_ComboBox_JobTitle()
            Set_ComboBox_JobTitle2()
            ' Edit and Applicant modes read the existing row through mdrv, while Add mode passes 0
            ' to Chk_ApplicantFlag instead of a StaffCD.
            If mintEventValue = enmBtnEvent._Edit Or mintEventValue = enmBtnEvent._Applicant Then
                setFullTime()
                Chk_ApplicantFlag(mdrv("StaffCD"))
            End If
            If mintEventValue = enmBtnEvent._Add Then
                lblStaffCD.Visible = False
                lblStaffCD.Visible = True
                txtStaffCD.Visible = False
                txtStaffCD.Visible = True
                cmbDomicile.Enabled = False
                cmbResume.Enabled = False
                Chk_ApplicantFlag(0)
            End If
            If mintForm = enmForm._OfficeMst Then cmdOfficeMstList.Enabled = False
            mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)
            cmbExecutiveNM.Enabled = chkExecutiveFlg.Checked
            ' Executive or applicant enables the executive-name combo and both radios. Adviser or
            ' stockholder enables only the radios. Any other combination disables all three.
            If chkExecutiveFlg.Checked Or chkApplicantFlag.Checked Then
                cmbExecutiveNM.Enabled = True
                radFullTime.Enabled = True
                radNotFullTime.Enabled = True
            ElseIf chkAdviserFlg.Checked Or chkStockHolderFlg.Checked Then
                cmbExecutiveNM.Enabled = False
                radFullTime.Enabled = True
                radNotFullTime.Enabled = True
            Else
                cmbExecutiveNM.Enabled = False
                radFullTime.Enabled = False
                radNotFullTime.Enabled = False
            End If
        Catch ex As AddStaffException
            Throw New AddStaffException
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_Controls", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        End Try
    End Sub

    Private Sub Set_ComboBox_Sex()
        Try
            ' These are parallel arrays, index for index. Index 0 pairs -1 with an empty name to
            ' give a blank first entry, and index 1 pairs 0 with 男.
            Dim intValue() As Integer = {-1, 0, 1}
            Dim strName() As String = {"", "男", "女"}
            Dim dtSex As New DataTable
            dtSex.Columns.Add("Value", GetType(Integer))
            dtSex.Columns.Add("Name")
            Dim dr As DataRow
            For i As Integer = 0 To UBound(intValue)
                dr = dtSex.NewRow
                dr("Value") = intValue(i)
                dr("Name") = strName(i)
                dtSex.Rows.Add(dr)
            Next
            cmbSex.DataSource = dtSex
            ' Both members point at the Name column, so the value and the displayed text of an
            ' item are the same string.
            cmbSex.ValueMember = dtSex.Columns(1).ColumnName
            cmbSex.DisplayMember = dtSex.Columns(1).ColumnName
            ' The binding goes through Text, so the displayed name string is what is exchanged
            ' with the Sex field.
            If mintEventValue = enmBtnEvent._Edit Or mintEventValue = enmBtnEvent._Applicant Then cmbSex.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "Sex", True))
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_ComboBox_Sex", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        End Try
    End Sub

    Private Sub Set_ComboBox_Office(ByVal blnBindFlg As Boolean)
        Dim cn As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Dim prm As OleDbParameter
        Dim ds As New DataSet
        Try
            cn.ConnectionString = gstrCon
            ' OleDb matches the ? placeholder by position, so the single parameter added next
            ' fills it whatever its name is.
            adp.SelectCommand = New OleDbCommand("Select ID, BelongCompanyCD, OfficeCD, OfficeNM, Address1 FROM TB_OfficeMst WHERE TB_OfficeMst.BelongCompanyCD = ? ORDER BY TB_OfficeMst.BelongCompanyCD", cn)
            prm = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            adp.SelectCommand.Parameters.Add(prm)
            ' Fill opens the closed connection itself and closes it again afterwards, so no
            ' explicit Open is needed.
            adp.Fill(ds)
            Dim dtOffice As DataTable = ds.Tables(0)
            ' A blank row is inserted at index 0 with OfficeCD 0, so the list starts empty and a
            ' row whose OfficeCD is 0 shows no office.
            Dim dr As DataRow = dtOffice.NewRow
            dr("ID") = 0
            dr("BelongCompanyCD") = 0
            dr("OfficeCD") = 0
            dr("OfficeNM") = ""
            dr("Address1") = ""
            dtOffice.Rows.InsertAt(dr, 0)
            cmbOfficeCD.DataSource = dtOffice
            cmbOfficeCD.ValueMember = "OfficeCD"
            cmbOfficeCD.DisplayMember = "OfficeNM"
            ' And binds before Or, so the binding is added whenever the mode is _Applicant, or
            ' when blnBindFlg is True and the mode is _Edit.
            If blnBindFlg And mintEventValue = enmBtnEvent._Edit Or mintEventValue = enmBtnEvent._Applicant Then cmbOfficeCD.DataBindings.Add(New Binding("SelectedValue", TStaffMstBindingSource, "OfficeCD", True))
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        Finally
            ' The Finally block runs on success and on failure. The filled table stays alive as
            ' the combo's DataSource after the adapter is disposed.
            cn.Dispose()
            adp.Dispose()
        End Try
    End Sub

    Private Sub Set_ComboBox_ExecutiveNM()
        Dim cn As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Try
            cn.ConnectionString = gstrCon
            adp.SelectCommand = New OleDbCommand("Select JobNMCD, JobNM FROM TB_JobNMMst", cn)
            adp.Fill(ds)
            Dim dtJobNM As DataTable = ds.Tables(0)
            ' The same blank first entry is added for the executive name. Because the binding uses
            ' Text, the JobNM string is stored rather than JobNMCD.
            Dim dr As DataRow = dtJobNM.NewRow
            dr("JobNMCD") = 0
            dr("JobNM") = ""
            dtJobNM.Rows.InsertAt(dr, 0)
            cmbExecutiveNM.DataSource = dtJobNM
            cmbExecutiveNM.ValueMember = "JobNMCD"
            cmbExecutiveNM.DisplayMember = "JobNM"
            If mintEventValue = enmBtnEvent._Edit Or mintEventValue = enmBtnEvent._Applicant Then cmbExecutiveNM.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "ExecutiveNM", True))
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_ComboBox_Office", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        Finally
            cn.Dispose()
            adp.Dispose()
        End Try
    End Sub

    Private Sub Set_ComboBox_JobTitle()
        Dim cn As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Try
            cn.ConnectionString = gstrCon
            ' Each job-title combo gets its own table from its own query. Two combos sharing one
            ' DataTable as DataSource would share a CurrencyManager and move together.
            adp.SelectCommand = New OleDbCommand("Select JobTitleCD, JobTitle FROM TB_JobTitle", cn)
            adp.Fill(ds)
            Dim dtJobTitle As DataTable = ds.Tables(0)
            cmbJobTitle.DataSource = dtJobTitle
            cmbJobTitle.ValueMember = "JobTitleCD"
            cmbJobTitle.DisplayMember = "JobTitle"
            If mintEventValue = enmBtnEvent._Edit Or mintEventValue = enmBtnEvent._Applicant Then cmbJobTitle.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "JobTitle", True))
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_ComboBox_JobTitle", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        Finally
            cn.Dispose()
            adp.Dispose()
        End Try
    End Sub

    Private Sub Set_ComboBox_JobTitle2()
        Dim cn As New OleDbConnection
        Dim adp As New OleDbDataAdapter
        Dim ds As New DataSet
        Try
            cn.ConnectionString = gstrCon
            ' This repeats the previous query so that cmbJobTitle2 selects independently of
            ' cmbJobTitle.
            adp.SelectCommand = New OleDbCommand("Select JobTitleCD, JobTitle FROM TB_JobTitle", cn)
            adp.Fill(ds)
            Dim dtJobTitle As DataTable = ds.Tables(0)
            cmbJobTitle2.DataSource = dtJobTitle
            cmbJobTitle2.ValueMember = "JobTitleCD"
            cmbJobTitle2.DisplayMember = "JobTitle"
            If mintEventValue = enmBtnEvent._Edit Or mintEventValue = enmBtnEvent._Applicant Then cmbJobTitle2.DataBindings.Add(New Binding("Text", TStaffMstBindingSource, "JobTitle2", True))
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_ComboBox_JobTitle2", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        Finally
            cn.Dispose()
            adp.Dispose()
        End Try
    End Sub

    'フルタイム、定職用
    Private Sub setFullTime()
        Try
            ' A null or unlisted flag leaves both radio buttons unchecked.
            radFullTime.Checked = False
            radNotFullTime.Checked = False
            ' The flag is checked for DBNull first, because comparing a DBNull value with an enum
            ' member would fail.
            If Not IsDBNull(mdrv("FullTimeFlg")) Then
                If mdrv("FullTimeFlg") = enmFullTimeFlg._FullTime Then
                    radFullTime.Checked = True
                ElseIf mdrv("FullTimeFlg") = enmFullTimeFlg._NotFulltime Then
                    radNotFullTime.Checked = True
                End If
            End If
            ' This also runs the city-code lookup, so every navigator move repeats it for the new
            ' row.
            mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_DataRowViewToControl", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        End Try
    End Sub

    Private Sub Set_ControlToDataRowView()
        Try
            ' The executive name is only changed when the row already holds a value; a null
            ' ExecutiveNM stays null even if a name is chosen. With both executive and applicant
            ' unchecked, a stored name is cleared to DBNull.
            If Not IsDBNull(mdrv("ExecutiveNM")) Then
                If Not chkExecutiveFlg.Checked And Not chkApplicantFlag.Checked Then
                    mdrv("ExecutiveNM") = DBNull.Value
                Else
                    mdrv("ExecutiveNM") = cmbExecutiveNM.Text
                End If
            End If
            ' The flag is set from the checked radio; if neither radio is checked the
            ' stored flag is kept.
            If radFullTime.Checked Or radNotFullTime.Checked Then
                If radFullTime.Checked Then mdrv("FullTimeFlg") = enmFullTimeFlg._FullTime
                If radNotFullTime.Checked Then mdrv("FullTimeFlg") = enmFullTimeFlg._NotFulltime
            End If
        Catch ex As Exception
            gErrMsg("frmAddStaff - Set_ControlToDataRowView", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffException
        End Try
    End Sub

#End Region

#Region "BindingNavigator Event"

    ''' <summary>
    ''' The sequence is: write the control state into mdrv, call Update on da with dt, move, re-read
    ''' mdrv from Current, call Update again, then refresh the applicant state and the radios for
    ''' the new row.
    ''' </summary>
    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        Set_ControlToDataRowView()
        da.Update(dt)
        TStaffMstBindingSource.MoveNext()
        mdrv = CType(TStaffMstBindingSource.Current, DataRowView)
        da.Update(dt)
        Chk_ApplicantFlag(mdrv("StaffCD"))
        setFullTime()
        ' This steps the binding source back one position after the MoveNext above.
        TStaffMstBindingSource.MovePrevious()
    End Sub

    ''' <summary>
    ''' The sequence matches the next-item handler, but without a closing step back.
    ''' </summary>
    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        Set_ControlToDataRowView()
        da.Update(dt)
        TStaffMstBindingSource.MoveFirst()
        mdrv = CType(TStaffMstBindingSource.Current, DataRowView)
        da.Update(dt)
        Chk_ApplicantFlag(mdrv("StaffCD"))
        setFullTime()
    End Sub

    ''' <summary>
    ''' The sequence matches the first-item handler, moving to the last row instead.
    ''' </summary>
    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        Set_ControlToDataRowView()
        da.Update(dt)
        TStaffMstBindingSource.MoveLast()
        mdrv = CType(TStaffMstBindingSource.Current, DataRowView)
        da.Update(dt)
        Chk_ApplicantFlag(mdrv("StaffCD"))
        setFullTime()
    End Sub

    ''' <summary>
    ''' The sequence matches the next-item handler, mirrored: it moves back, reads the row, then
    ''' steps forward one position.
    ''' </summary>
    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        Set_ControlToDataRowView()
        da.Update(dt)
        TStaffMstBindingSource.MovePrevious()
        mdrv = CType(TStaffMstBindingSource.Current, DataRowView)
        da.Update(dt)
        Chk_ApplicantFlag(mdrv("StaffCD"))
        setFullTime()
        TStaffMstBindingSource.MoveNext()
    End Sub

#End Region

#Region "Form Event"

    Private Sub frmAddStaff_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Space is intercepted only while one of the five date boxes has focus; it is typed
            ' normally everywhere else.
            If e.KeyCode = Keys.Space And (txtBirthday.Focused Or txtRegistDate.Focused Or txtJoinedDate.Focused Or txtExpirationDate.Focused Or txtShootingDate.Focused) Then
                ' Handled and SuppressKeyPress keep the space out of the box's text before the
                ' date builder opens.
                e.Handled = True
                e.SuppressKeyPress = True
                If txtBirthday.Focused Then
                    mclsCP.Set_DateBuilder(txtBirthday, DateBuilderModeEnum.DateOnly, enmObjectType._TextBox, False, enmCalendarType._JpDateStr)
                End If
                If txtRegistDate.Focused Then
                    mclsCP.Set_DateBuilder(txtRegistDate, DateBuilderModeEnum.DateOnly, enmObjectType._TextBox, False, enmCalendarType._JpDateStr)
                End If
                If txtExpirationDate.Focused Then
                    mclsCP.Set_DateBuilder(txtExpirationDate, DateBuilderModeEnum.DateOnly, enmObjectType._TextBox, False, enmCalendarType._JpDateStr)
                End If
                If txtJoinedDate.Focused Then
                    mclsCP.Set_DateBuilder(txtJoinedDate, DateBuilderModeEnum.DateOnly, enmObjectType._TextBox, False, enmCalendarType._JpDateStr)
                End If
                If txtShootingDate.Focused Then
                    mclsCP.Set_DateBuilder(txtShootingDate, DateBuilderModeEnum.DateOnly, enmObjectType._TextBox, False, enmCalendarType._JpDateStr)
                End If
            End If
            'Enter->Tab
            If e.KeyCode = Keys.Return Then
                e.Handled = True
                ' Tab is sent so that Enter moves focus to the next control in tab order, and the
                ' sub then exits.
                SendKeys.Send(vbTab)
                Exit Sub
            End If
        Catch ex As Exception
            ' Errors here are reported with errResumeNext and not rethrown, unlike the setup
            ' methods.
            gErrMsg("frmAddStaff - frmAddStaff_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub clsGetKana_Converted(ByVal sender As Object, ByVal e As IMEComp.ConvertedEventArgs) Handles clsNM.Converted
        ' The furigana from a conversion is appended only when every character passes IsNarrow;
        ' otherwise the kana box is left unchanged.
        If IsNarrow(e.FuriganaString) = True Then txtStaffKana.Text &= e.FuriganaString
    End Sub
    'ひらがな、カタカナの入力再チェック
    Private Function IsNarrow(ByVal s As String) As Boolean
        Dim i As Integer
        Dim c As Integer

        Dim ret As Boolean = True

        ' Asc returns 0 to 255 for single-byte characters and values outside that range for
        ' double-byte ones under a double-byte code page. Half-width ｱ passes, while あ stops the
        ' loop with False. An empty string skips the loop and returns True.
        For i = 1 To Len(s)
            c = Asc(Mid(s, i, 1))
            'ASCIIコード表で半角文字が表示される範囲
            If c < 0 Or c > 255 Then
                'ひらがな・カタカナ（半角）ではない場合
                ret = False
                Exit For
            End If
        Next

        Return ret
    End Function

    Private Sub txtNM_TextChanged(sender As Object, e As EventArgs) Handles txtNM.TextChanged
        ' Emptying the name also empties the kana, so appended furigana starts over with the next
        ' name.
        If VB.Len(txtNM.Text) = 0 Then txtStaffKana.Text = String.Empty
    End Sub

    Private Sub txtStaffKana_TextChanged(sender As Object, e As EventArgs) Handles txtStaffKana.TextChanged
        ' The kana text, including appended conversions, is passed through gTextCut with the box's
        ' MaxLength on each change.
        txtStaffKana.Text = gTextCut(txtStaffKana.Text, txtStaffKana.MaxLength)
    End Sub

    Private Sub DateBuilder_Click(sender As Object, e As EventArgs) Handles txtJoinedDate.Click, txtBirthday.Click, txtRegistDate.Click, txtExpirationDate.Click, txtShootingDate.Click
        Try
            ' sender is the clicked text box, so one handler serves all five date boxes with the
            ' same options as the Space-key path.
            mclsCP.Set_DateBuilder(sender, DateBuilderModeEnum.DateOnly, enmObjectType._TextBox, False, enmCalendarType._JpDateStr)
        Catch ex As Exception
            gErrMsg("frmAddStaff - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#End Region

End Class
