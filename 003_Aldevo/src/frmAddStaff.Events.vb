' Handles the staff master form: saving a staff record, numbering new staff, looking up addresses
' by postal code, enabling role-dependent controls, checking numeric boxes, and opening picker and
' child forms. Saving branches on mintEventValue. Add takes a code from GetStaffCD and inserts the
' row directly through clsDatabase. Edit and Applicant copy the controls into the bound row and
' write it back through da and dt. The city and prefecture pickers put their results into text
' boxes and push them into the binding at once, so the bound row already holds them when saving
' calls EndEdit. mblnLoad stops the flag handler from running while data is loaded, and mblnCancel
' marks a close without saving.
Imports System.IO.StringReader
Imports VBReportController
Imports VBReport6.Document
Imports VBReport6.Shared
Imports VBReport6.CellReport
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Microsoft.SqlServer.Management.Smo
Imports System.Security
Imports Aldevo.Extensions

Partial Public Class frmAddStaff
    Inherits System.Windows.Forms.Form

    'ＳＴＥＰ6   登録処理---------------------------------------------------------
    ''' <summary>
    ''' スタッフマスタ登録処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        ' Everything from numbering to closing sits in one Try. Any failure, including the
        ' AddStaffException thrown by GetStaffCD, goes to the Catch and skips Me.Close, so the
        ' form stays open.
        Try
            '新規追加時、社員コード取得
            Dim lngStaffCD As Long
            Dim clsDB As New clsDatabase
            Dim strSql As String

            ' Only Add mode numbers a new record. A result of 0 ends the save before anything is
            ' written, and any other code becomes mlngStaffCD, which the insert uses as @StaffCD.
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                lngStaffCD = GetStaffCD()
                If lngStaffCD = 0 Then
                    Exit Sub
                Else
                    mlngStaffCD = lngStaffCD
                End If
            End If

            ' In Edit and Applicant modes the control values must reach the bound row before
            ' EndEdit commits it to dt. Otherwise da.Update would write the row as it was before
            ' the user's changes.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Or mintEventValue = clsCommon.enmBtnEvent._Applicant Then
                'UI→バッファ
                Set_ControlToDataRowView()
            End If

            'バッファ→更新処理
            Me.TStaffMstBindingSource.EndEdit()

            '更新内容の登録
            If mintEventValue = clsCommon.enmBtnEvent._Edit Or mintEventValue = clsCommon.enmBtnEvent._Applicant Then
                'UPDATE処理
                Me.da.Update(Me.dt)
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                'INSERT処理

                strSql = "insert into TB_STAFFMst(BelongCompanyCD,StaffCD,NM,StaffKana,Sex,JobType,EngineerFlg,ExecutiveFlg,FullTimeFlg,FullTimeEngineerFlg,
                                                  FullTimeWorkType,FullTimeQualiKbn,CheifEngineerFlg,ChiefWorkType,ChiefQualiKbn,ManageAdminFlg,ExecutiveNM,
                                                  OfficeCD,ZipCD,Address1,Address2,Birthday,PositionCode,DomicileZipCode,EmployeeNo,JoinedDate,Note,CityCD,TEl,
                                                  DomicileCityCode,Domicile,DomicileTel,RegistDate,RegistPref,RegistNumber1,RegistNumber2,RegistNumber3,
                                                  ExpirationDate,ApplicantFlag,DecreeNo2ServantFlag,ResidentBuildingTradingChiefFlag,FullTimeTradingChiefFlag,
                                                  AdviserFlag,EmployeeFlag,StockHolderFlag,JobTitle,RosterRanking,ShootingDate,BiographyPrintingFlag,EmployeeNumber2,JobTitle2,Fax) 
                                           values(@BelongCompanyCD,@StaffCD,@NM,@StaffKana,@Sex,@JobType,@EngineerFlg,@ExecutiveFlg,@FullTimeFlg,@FullTimeEngineerFlg,
                                                  @FullTimeWorkType,@FullTimeQualiKbn,@CheifEngineerFlg,@ChiefWorkType,@ChiefQualiKbn,@ManageAdminFlg,@ExecutiveNM,
                                                  @OfficeCD,@ZipCD,@Address1,@Address2,@Birthday,@PositionCode,@DomicileZipCode,@EmployeeNo,@JoinedDate,@Note,@CityCD,@TEl,
                                                  @DomicileCityCode,@Domicile,@DomicileTel,@RegistDate,@RegistPref,@RegistNumber1,@RegistNumber2,@RegistNumber3,
                                                  @ExpirationDate,@ApplicantFlag,@DecreeNo2ServantFlag,@ResidentBuildingTradingChiefFlag,@FullTimeTradingChiefFlag,
                                                  @AdviserFlag,@EmployeeFlag,@StockHolderFlag,@JobTitle,@RosterRanking,@ShootingDate,@BiographyPrintingFlag,@EmployeeNumber2,@JobTitle2,@Fax)"

                '事業所コードが未選択の場合でもデフォルト入力
                Dim lngOfficeCD As Integer
                ' No office chosen in the combo gives office code 0, so the insert never sends an
                ' empty OfficeCD.
                If cmbOfficeCD.SelectedValue = Nothing Then
                    lngOfficeCD = 0
                Else
                    lngOfficeCD = cmbOfficeCD.SelectedValue
                End If

                ' Each AddSqlParameter call returns the parameter just added, which lets its Value
                ' be set on the same line. Values are bound by name, so the list order need not
                ' follow the column order of the INSERT.
                Dim params = New List(Of SqlParameter)()
                params.AddSqlParameter(New SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
                params.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.Int)).Value = mlngStaffCD
                params.AddSqlParameter(New SqlParameter("@NM", SqlDbType.NVarChar)).Value = txtNM.Text
                params.AddSqlParameter(New SqlParameter("@StaffKana", SqlDbType.NVarChar)).Value = txtStaffKana.Text
                params.AddSqlParameter(New SqlParameter("@Sex", SqlDbType.NVarChar)).Value = cmbSex.Text
                params.AddSqlParameter(New SqlParameter("@JobType", SqlDbType.NVarChar)).Value = txtJobType.Text
                ' Several columns this form does not edit get fixed defaults on insert: False for
                ' flags, "" for texts and 0 for codes.
                params.AddSqlParameter(New SqlParameter("@EngineerFlg", SqlDbType.Bit)).Value = False
                params.AddSqlParameter(New SqlParameter("@ExecutiveFlg", SqlDbType.Bit)).Value = chkExecutiveFlg.Checked
                params.AddSqlParameter(New SqlParameter("@FullTimeFlg", SqlDbType.Int)).Value = radFullTime.Checked
                params.AddSqlParameter(New SqlParameter("@FullTimeEngineerFlg", SqlDbType.Bit)).Value = False
                params.AddSqlParameter(New SqlParameter("@FullTimeWorkType", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@FullTimeQualiKbn", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@CheifEngineerFlg", SqlDbType.Bit)).Value = False
                params.AddSqlParameter(New SqlParameter("@ChiefWorkType", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@ChiefQualiKbn", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@ManageAdminFlg", SqlDbType.Bit)).Value = False
                params.AddSqlParameter(New SqlParameter("@ExecutiveNM", SqlDbType.NVarChar)).Value = cmbExecutiveNM.Text
                params.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = lngOfficeCD
                params.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = txtZipCD.Text
                params.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.NVarChar)).Value = txtAddress1.Text
                params.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.NVarChar)).Value = txtAddress2.Text
                ' A date box becomes NULL unless IsDate accepts its text. For example, "abc" or an
                ' empty box stores NULL, while an accepted date string is passed as-is to the
                ' DateTime parameter. The same rule holds for JoinedDate, RegistDate,
                ' ExpirationDate and ShootingDate.
                params.AddSqlParameter(New SqlParameter("@Birthday", SqlDbType.DateTime)).Value = IIf(IsDate(txtBirthday.Text), txtBirthday.Text, DBNull.Value)
                params.AddSqlParameter(New SqlParameter("@EmployeeNo", SqlDbType.NVarChar)).Value = txtEmployeeNo.Text
                params.AddSqlParameter(New SqlParameter("@JoinedDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtJoinedDate.Text), txtJoinedDate.Text, DBNull.Value)
                params.AddSqlParameter(New SqlParameter("@Note", SqlDbType.NVarChar)).Value = txtNote.Text
                params.AddSqlParameter(New SqlParameter("@PositionCode", SqlDbType.Int)).Value = 0
                params.AddSqlParameter(New SqlParameter("@DomicileZipCode", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@DomicileCityCode", SqlDbType.Int)).Value = 0
                params.AddSqlParameter(New SqlParameter("@Domicile", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@DomicileTel", SqlDbType.NVarChar)).Value = ""
                params.AddSqlParameter(New SqlParameter("@RegistDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtRegistDate.Text), txtRegistDate.Text, DBNull.Value)
                ' RegistPref is taken from txtCityName, the box the prefecture picker fills.
                params.AddSqlParameter(New SqlParameter("@RegistPref", SqlDbType.NVarChar)).Value = txtCityName.Text
                ' An empty registration number is stored as NULL. Any other text goes to the Int
                ' parameter for RegistNumber1 and to NVarChar parameters for the other two.
                params.AddSqlParameter(New SqlParameter("@RegistNumber1", SqlDbType.Int)).Value = IIf(txtRegistNumber1.Text = "", DBNull.Value, txtRegistNumber1.Text)
                params.AddSqlParameter(New SqlParameter("@RegistNumber2", SqlDbType.NVarChar)).Value = IIf(txtRegistNumber2.Text = "", DBNull.Value, txtRegistNumber2.Text)
                params.AddSqlParameter(New SqlParameter("@RegistNumber3", SqlDbType.NVarChar)).Value = IIf(txtRegistNumber3.Text = "", DBNull.Value, txtRegistNumber3.Text)
                params.AddSqlParameter(New SqlParameter("@ExpirationDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtExpirationDate.Text), txtExpirationDate.Text, DBNull.Value)
                ' An empty city code is stored as 0 rather than NULL, and txtRegistrySeq follows
                ' the same rule for RosterRanking.
                params.AddSqlParameter(New SqlParameter("@CityCD", SqlDbType.Int)).Value = IIf(txtCityCD.Text = "", 0, txtCityCD.Text)
                params.AddSqlParameter(New SqlParameter("@TEL", SqlDbType.NVarChar)).Value = txtTEL.Text
                params.AddSqlParameter(New SqlParameter("@Fax", SqlDbType.NVarChar)).Value = txtFax.Text
                params.AddSqlParameter(New SqlParameter("@ApplicantFlag", SqlDbType.Bit)).Value = chkApplicantFlag.Checked
                params.AddSqlParameter(New SqlParameter("@DecreeNo2ServantFlag", SqlDbType.Bit)).Value = chkDecreeNo2ServantFlag.Checked
                params.AddSqlParameter(New SqlParameter("@ResidentBuildingTradingChiefFlag", SqlDbType.Bit)).Value = chkResidentBuildingTradingChiefFlag.Checked
                params.AddSqlParameter(New SqlParameter("@FullTimeTradingChiefFlag", SqlDbType.Bit)).Value = chkFullTimeTradingChiefFlag.Checked
                params.AddSqlParameter(New SqlParameter("@AdviserFlag", SqlDbType.Bit)).Value = chkAdviserFlg.Checked
                params.AddSqlParameter(New SqlParameter("@EmployeeFlag", SqlDbType.Bit)).Value = chkEmployeeFlg.Checked
                params.AddSqlParameter(New SqlParameter("@StockHolderFlag", SqlDbType.Bit)).Value = chkStockHolderFlg.Checked
                params.AddSqlParameter(New SqlParameter("@JobTitle", SqlDbType.NVarChar)).Value = cmbJobTitle.Text
                params.AddSqlParameter(New SqlParameter("@JobTitle2", SqlDbType.NVarChar)).Value = cmbJobTitle2.Text
                params.AddSqlParameter(New SqlParameter("@RosterRanking", SqlDbType.Int)).Value = IIf(txtRegistrySeq.Text = "", 0, txtRegistrySeq.Text)
                params.AddSqlParameter(New SqlParameter("@ShootingDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtShootingDate.Text), txtShootingDate.Text, DBNull.Value)
                params.AddSqlParameter(New SqlParameter("@BiographyPrintingFlag", SqlDbType.Bit)).Value = False
                params.AddSqlParameter(New SqlParameter("@EmployeeNumber2", SqlDbType.NVarChar)).Value = txtEmployeeNumber2.Text

                ' The INSERT is run through ExecuteScalar, and its return value is not used.
                clsDB.ExecuteScalar(strSql, params)

            End If

            '会社情報の代表者氏名をアップデート
            If chkApplicantFlag.Checked = True Then

                ' When the applicant flag is checked, in any mode, the company row for
                ' mlngCompanyCD gets this staff member's kana, name and executive title as its
                ' representative. UserStaffCD is set from glngUserStaffID, not from the staff code
                ' being saved.
                Dim prm = New List(Of SqlParameter)()

                strSql = "update TB_CompanyInfo Set DaihyouKana=@DaihyouKana,DaihyouNM=@DaihyouNM,DaihyouExecutive=@DaihyouExecutive,
                                    UserStaffCD=@UserStaffCD where CompanyCD =@CompanyCD"
                prm.AddSqlParameter(New SqlParameter("@DaihyouKana", SqlDbType.VarChar)).Value = txtStaffKana.Text
                prm.AddSqlParameter(New SqlParameter("@DaihyouNM", SqlDbType.VarChar)).Value = txtNM.Text
                prm.AddSqlParameter(New SqlParameter("@DaihyouExecutive", SqlDbType.VarChar)).Value = cmbExecutiveNM.Text
                prm.AddSqlParameter(New SqlParameter("@UserStaffCD", SqlDbType.Int)).Value = glngUserStaffID
                prm.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.NVarChar)).Value = mlngCompanyCD
                clsDB.ExecuteScalar(strSql, prm)

                ' The values just written to TB_CompanyInfo are also kept in the form's fields.
                mstrStaffKana = txtStaffKana.Text
                mstrStaffNM = txtNM.Text
                mstrExecutiveNM = cmbExecutiveNM.Text

            End If

            ' The form closes only after every write above has succeeded. If the company update
            ' fails after an insert, the inserted staff row remains and the form stays open.
            Me.Close()

        Catch ex As Exception
            gErrMsg("frmAddStaff - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    ''' <summary>
    '''  スタッフコードを取得する
    ''' </summary>
    ''' <returns></returns>
    Private Function GetStaffCD() As Long

        ' The next code is read over its own OleDb connection built from gstrCon, separate from
        ' clsDatabase, and this connection is closed again in Finally.
        Dim cmd As New OleDb.OleDbCommand
        Dim con As New OleDb.OleDbConnection
        Dim lngRet As Long = 0

        Try
            '接続文字列設定
            con.ConnectionString = gstrCon
            cmd.Connection = con
            ' ISNULL makes an empty table start at 1. For example, if the highest StaffCD is 42,
            ' the query returns 43.
            cmd.CommandText = "SELECT ISNULL(MAX(StaffCD),0)+1 FROM TB_StaffMst"

            mclsDB.dbConnect(con)

            ' ExecuteScalar returns an Object, which is converted to Long for the return value.
            lngRet = cmd.ExecuteScalar()
            Return lngRet

        Catch ex As Exception
            ' A failed query shows an error and then throws AddStaffException. The caller's Catch
            ' receives it, so the caller's zero check sees only results of queries that succeeded.
            gErrMsg("frmAddStaff - GetStaffCD", ex.StackTrace, enmErrMsg.errStop, "")
            lngRet = 0
            Throw New AddStaffException
        Finally
            ' The connection is closed and both objects disposed whether the query succeeded or
            ' threw.
            mclsDB.dbClose(con)
            con.Dispose()
            cmd.Dispose()
        End Try

    End Function

    ''' <summary>
    '''  郵便番号検索処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtZipCD_LostFocus(sender As Object, e As EventArgs) Handles txtZipCD.LostFocus

        ' strSearchWord stays empty and is passed as-is to the lookup.
        Dim strSearchWord As String = String.Empty             '局所変数定義

        ' An empty box is left alone, so leaving the field blank raises no message.
        If txtZipCD.Text <> "" Then
            ' InStr is 1-based and finds the first hyphen. "123-4567" gives 4 and is accepted,
            ' while "1234567" gives 0 and "12-34567" gives 3, and both are rejected and the box is
            ' cleared.
            If InStr(txtZipCD.Text, "-") <> 4 Then
                '郵便番号のハイフンの位置で正しい入力値かどうかを確認
                MsgBox("郵便番号は「123-5678」のようにハイフン区切りで入力してください。", vbOKOnly, "入力値エラー")
                txtZipCD.Text = ""
            Else
                Dim strCityCode As String = String.Empty
                Dim strAddress As String = String.Empty
                ' The lookup's results are read back from strCityCode and strAddress. The form is
                ' changed only when both are non-empty, so a failed lookup leaves the city code
                ' and address as they were.
                Call mclsCP.Set_ZipAddress3(sender, txtCityCD, strSearchWord, strCityCode, strAddress)
                If strCityCode <> "" And strAddress <> "" Then
                    Me.txtCityCD.Text = strCityCode
                    Me.txtAddress1.Text = strAddress
                    Me.txtAddress1.Focus()
                    ' The caret is placed at the end of the filled address so the rest of it can
                    ' be typed straight after.
                    Me.txtAddress1.Select(txtAddress1.Text.Length, 0)
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' スタッフ備考欄表示処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkExecutiveFlg_CheckedChanged(sender As Object, e As EventArgs) Handles chkStockHolderFlg.CheckedChanged, chkAdviserFlg.CheckedChanged, chkApplicantFlag.CheckedChanged, chkExecutiveFlg.CheckedChanged
        ' Setting these check boxes while a record loads raises CheckedChanged, and mblnLoad makes
        ' the handler return without touching the enabled states.
        If mblnLoad = True Then Exit Sub
        'ラベル制御
        cmbExecutiveNM.Enabled = chkExecutiveFlg.Checked

        '2017-5-19 -------------------------------------
        '法人代表者の判定
        If chkExecutiveFlg.Checked = True Or chkApplicantFlag.Checked = True Then
            ' The checks are ordered by priority. Executive or applicant enables the title combo
            ' and both full-time radios. Otherwise, adviser or stockholder enables only the
            ' radios, and with none of the four checked everything is disabled. For example,
            ' stockholder alone gives a disabled combo and enabled radios.
            cmbExecutiveNM.Enabled = True
            radFullTime.Enabled = True
            radNotFullTime.Enabled = True
        ElseIf chkAdviserFlg.Checked = True Or chkStockHolderFlg.Checked = True Then
            cmbExecutiveNM.Enabled = False
            radFullTime.Enabled = True
            radNotFullTime.Enabled = True
        Else
            cmbExecutiveNM.Enabled = False
            radFullTime.Enabled = False
            radNotFullTime.Enabled = False
        End If
        '----------------------------------------------


    End Sub

    ''' <summary>
    '''  閉じる処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Delete_Click(sender As Object, e As EventArgs) Handles cmbClose.Click
        Try
            ' mblnCancel is set before closing to mark this close as a cancel; the save path
            ' closes without setting it.
            mblnCancel = True
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmAddStaff - cmdClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    '''  スタッフマスタ数値チェック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub NumericText_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtRegistrySeq.Validating, txtCityCD.Validating, txtRegistNumber1.Validating
        ' A True result from Chk_TextFormat cancels validation, which keeps focus in the box. Only
        ' a False result goes on to the city code checks, and those apply only when the sender is
        ' txtCityCD.
        If Not mclsCP.Chk_TextFormat(sender.Text.ToString(), clsCommon.enmFormatType._Numeric) Then
            If sender.Name = txtCityCD.Name Then
                '市区町村が空白の場合、コード初期化
                If txtCityCD.Text.ToString = String.Empty Then
                    txtCityNMShow.Text = String.Empty
                    ' A cleared city code is turned into "0" with an empty name, matching the 0
                    ' the insert uses for an empty code.
                    txtCityCD.Text = 0
                Else
                    ' A True result from IsExistCityCD shows the no-such-city message and cancels
                    ' validation, and txtCityNMShow.Text is passed in with the code.
                    If mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text) Then
                        Call gMsgbox(enmMsgbox.msgStop, "そのコードに該当する市区町村は存在しません。", "")
                        e.Cancel = True
                    End If
                End If
            End If
        Else
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' 市区町村選択(ダブルクリック)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtCityCD_DoubleClick(sender As Object, e As EventArgs) Handles txtCityCD.DoubleClick, btnCityCD.Click
        Try
            ' The current code and name seed the dialog. After ShowDialog returns, both boxes are
            ' overwritten with whatever the dialog's properties then hold.
            Dim frmSelect As New frmMapCitySelect

            frmSelect.IniCityCD = txtCityCD.Text
            frmSelect.IniCityNM = txtCityNMShow.Text

            frmSelect.ShowDialog()
            '戻り値をセット
            txtCityCD.Text = frmSelect.IniCityCD
            txtCityNMShow.Text = frmSelect.IniCityNM
            ' Mono's EndEdit on saving doesn't take a bound box's text as .NET's does: the chosen
            ' code goes to the edited record now
            If txtCityCD.Text <> "" Then txtCityCD.DataBindings("Text")?.WriteValue()

            frmSelect.Dispose()
        Catch ex As Exception
            gErrMsg("frmAddStaff - txtOfficeCityCD_DoubleClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 都道府県選択処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtCityCode_DoubleClick(sender As Object, e As EventArgs) Handles btnPref.Click
        Dim iniPrefCD As Long
        Try

            '一覧から選択されたコードを表示
            Dim mapForm As New frmMapPrefSelect
            ' iniPrefCD still holds its default 0 here, so only the name comes from the form.
            mapForm.IniPrefCD = iniPrefCD
            mapForm.IniPrefNM = txtCityName.Text
            mapForm.ShowDialog()

            '初期値の更新
            txtCityName.Text = mapForm.IniPrefNM
            ' The picked prefecture code goes into txtRegistNumber1, the box saved as
            ' RegistNumber1 and checked by NumericText_Validating.
            txtRegistNumber1.Text = mapForm.IniPrefCD.ToString()
            ' and, as the picked city code, to the edited record now (Mono's EndEdit takes no box's text)
            txtCityName.DataBindings("Text")?.WriteValue()
            txtRegistNumber1.DataBindings("Text")?.WriteValue()
            iniPrefCD = mapForm.IniPrefCD.ToString()
            mapForm.Dispose()

        Catch ex As Exception
            gErrMsg("frmAddStaff - cmdMapPrefSelect_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 事業所コードマスタ参照ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdOfficeMstList_Click(sender As Object, e As EventArgs) Handles cmdOfficeMstList.Click
        Try
            ' The office selection is saved before the office list dialog opens and restored
            ' afterwards.
            Dim lngCD As Long = cmbOfficeCD.SelectedValue
            Dim frmAddOfficeList As New frmAddOfficeList
            frmAddOfficeList.FormInfo = clsCommon.enmForm._StaffMst
            frmAddOfficeList.CompanyCDInfo = mlngCompanyCD
            frmAddOfficeList.ShowDialog()
            frmAddOfficeList.Dispose()

            cmbOfficeCD.SelectedValue = lngCD

        Catch ex As Exception
            gErrMsg("frmAddStaff - cmdOfficeMstList_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 住民票登録ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbDomicile_Click(sender As Object, e As EventArgs) Handles cmbDomicile.Click
        Try

            ' The child form needs an existing staff code as its key. While txtStaffCD shows 0,
            ' the button does nothing.
            If txtStaffCD.Text = 0 Then
                Exit Sub
            End If
            Dim frmAddStaffDomicile As New frmAddStaffDomicile
            frmAddStaffDomicile.StaffCDInfo = txtStaffCD.Text
            frmAddStaffDomicile.ShowDialog()
            frmAddStaffDomicile.Dispose()

        Catch ex As Exception
            gErrMsg("frmAddStaff - cmbDomicile_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    ''' <summary>
    ''' 履歴書登録処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbResume_Click(sender As Object, e As EventArgs) Handles cmbResume.Click

        Try
            ' Using disposes the form on every exit from the block, including the early Exit Sub
            ' when the staff code is 0.
            Using frmAddResume As New frmAddResume
                If txtStaffCD.Text = 0 Then
                    Exit Sub
                End If
                '初期表示に必要な情報を設定
                frmAddResume.StaffCDInfo = txtStaffCD.Text
                frmAddResume.ShowDialog()
                frmAddResume.Dispose()
            End Using
        Catch ex As Exception
            gErrMsg("frmAddStaff - cmbResume_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
