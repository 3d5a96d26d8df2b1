' Runs a WinForms entry form that adds or edits one TB_502 record. The caller picks the mode
' through btnEvent and, for edit, the record ID through SelectID. The Load handler fills four
' sources in a fixed order: the TB_502 row into ds502, the company's staff into ds, the license
' holders into mcmbLicenseeCode, and the regional bureaus into mdsr. Set_Bindings then copies the
' row into the controls. updateExec reads the controls back, sends an UPDATE or INSERT through
' clsDatabase, and closes the form. Every failure is turned into frm502Exception, so gErrMsg
' reports it once and the outer handler either closes the form or leaves it open.
Option Explicit On

Imports System.Data.OleDb
Imports MultiColumnCC.Extentions
Imports Aldevo.Extensions

Public Class frm502
    '共通
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Private mds As New DataSet

    '取得時の条件にて登録時判定
    Private mdsr As New DataSet
    ''' <summary>
    ''' Holds the TB_502 row being edited, filled by Set_AllData. Set_ComboBox_Staff and
    ''' Set_Bindings both read Rows(0), so in edit mode it must be filled before either one runs.
    ''' </summary>
    Private ds502 As New DataSet
    ''' <summary>
    ''' Holds the company's staff list, with a blank row at index 0. It is the data source of
    ''' cmbStaffNM, and both cmbStaffNM_SetData and Go_FormStaffMstSearch search it by StaffCD.
    ''' </summary>
    Private ds As New DataSet
    Private ds1 As New DataSet
    Private ds2 As New DataSet
    Private ds3 As New DataSet
    Private dsReason As New DataSet
    Private dsOfficeInfo As New DataSet
    Private mdrvOfficeMst As DataRowView
    Private mblnLoad As Boolean = True
    Private mobjCentralOfficeCD As Object
    Private mlngAttachCD As Long    '添付資料CD

    Private mintEventValue As clsCommon.enmBtnEvent '受取ったボタンイベント値
    ''' <summary>
    ''' Query for every regional bureau row. Set_LicenseeStation loads it into mdsr, which becomes
    ''' the data source of mcmbLicenseeStation.
    ''' </summary>
    Private mstrRegionalBureauSQL As String = "SELECT T_RegionalBureau.* FROM T_RegionalBureau"

    Private mlngMainAttachCD As Long    '添付資料マスタCD（親）
    Private mlngSubCD As Long           '添付資料CD（子）
    Private mlngOfficeCD As Long        '自コード
    Private mlngSelectID As Long = -1   'フォームから渡る自身のデフォルトを指定のID

    ''' <summary>
    ''' Marker exception that means the error has already been shown through gErrMsg or a MsgBox.
    ''' Each catch block rethrows it instead of reporting it again, and frm502_Load and
    ''' cmdSaveClose_Click catch it without showing anything more.
    ''' </summary>
    Private Class frm502Exception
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

#Region "プロパティ"

    ''' <summary>
    ''' 受取ったボタンイベント値をセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    ''' <summary>
    ''' 添付資料マスタCD（親）をセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public WriteOnly Property pAttachCD() As Long
        Set(ByVal value As Long)
            mlngMainAttachCD = value
        End Set
    End Property

    ''' <summary>
    ''' 添付資料CD（子）をセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public WriteOnly Property pSubCD() As Long
        Set(ByVal value As Long)
            mlngSubCD = value
        End Set
    End Property

    ''' <summary>
    ''' 事務所コードをセット
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' <history>
    ''' </history>
    Public WriteOnly Property pOfficeCD() As Long
        Set(ByVal value As Long)
            mlngOfficeCD = value
        End Set
    End Property

    Public WriteOnly Property SelectID As Long
        Set(value As Long)
            mlngSelectID = value
        End Set


    End Property


#End Region

    ''' <summary>
    ''' Mono validates every box before the form closes, where .NET validates only the one being
    ''' left: the disabled txtLicenseeCode, bound to LicenseHoldersCD and showing the holder's name,
    ''' would refuse every close.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate()
    End Function

    ''' <summary>
    ''' フォームLOAD処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm502_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The order of these calls matters. Set_SubData fills ds502 before Set_ComboBox_Staff
        ' reads its StaffCD. The holder and bureau combos are filled before Set_Bindings sets
        ' their Text, SelectedIndex and SelectedValue.
        Try
            Call Set_SubData()

            Call Set_ComboBox_Staff(True)

            Call Set_MultiColumnCC_LicenseeCode()
            Call Set_LicenseeStation()

            Call Set_Bindings()

            Me.KeyPreview = True

            mblnLoad = False

        Catch ex As frm502Exception
            ' The cause was already reported further down the chain, so the form just closes with
            ' no second message.
            Me.Close()

        Catch ex As Exception
            Call gErrMsg("frm502 - frm502_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()

        End Try

    End Sub

    ''' <summary>
    ''' 入力データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_SubData()
        Try
            ' Only the edit and add values do anything here. Any other btnEvent value leaves the
            ' controls empty, and the later steps still run.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then '編集ボタン押下処理
                Call Set_AllData()

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then '追加ボタン押下処理
                ' In add mode the record date starts as today, in the same long date format that
                ' updateExec later checks with IsDate.
                txtAddDate.Text = System.DateTime.Today.ToLongDateString

            Else
                '処理なし

            End If

        Catch ex As frm502Exception
            Throw

        Catch ex As Exception
            Call gErrMsg("frm502 - Set_SubData", ex.StackTrace, enmErrMsg.errStop)
            Throw New frm502Exception

        End Try
    End Sub

    ''' <summary>
    ''' 職員情報を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_ComboBox_Staff(ByVal blnBindFlg As Boolean)
        Dim objConnection As OleDbConnection = New OleDbConnection()
        Dim objAdapter As OleDbDataAdapter = New OleDbDataAdapter()

        Try
            ds.Clear()

            objConnection.ConnectionString = gstrCon
            ' Lists only the staff whose BelongCompanyCD matches the current company, joined to
            ' their office name. The single ? marker is filled by position from the parameter
            ' added below.
            objAdapter.SelectCommand = New OleDbCommand("Select StaffCD,NM,Sex,Birthday," _
                                                        & "TB_StaffMst.CityCD,TB_StaffMst.Address1,TB_StaffMst.Address2,JobType," _
                                                        & "EmployeeNumber2,TB_StaffMst.OfficeCD,RegistNumber1,RegistNumber2,RegistNumber3,TB_OfficeMst.OfficeNM" _
                                                        & " FROM TB_StaffMst LEFT JOIN TB_OfficeMst ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD WHERE TB_StaffMst.BelongCompanyCD = ? ORDER BY TB_StaffMst.BelongCompanyCD", objConnection)

            Dim objParam As OleDbParameter = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            objAdapter.SelectCommand.Parameters.Add(objParam)

            objAdapter.Fill(ds)

            With ds.Tables(0)
                ' When there are no staff, the message is shown and frm502Exception is thrown
                ' before the blank row is added, so frm502_Load closes the form.
                If .Rows.Count > 0 Then

                Else
                    MsgBox("この事務所に従業員が存在しません。" _
                            & vbCrLf & "事務所マスタの職員データを確認してください。" _
                            , MsgBoxStyle.Question, "確認")
                    Throw New frm502Exception
                End If

                ' Adds an empty choice at index 0 with StaffCD 0. If the user leaves it selected,
                ' updateExec saves StaffCD as 0.
                Dim newRow As DataRow = .NewRow()
                newRow.Item("StaffCD") = 0
                newRow.Item("NM") = ""
                newRow.Item("Sex") = ""
                newRow.Item("Birthday") = DBNull.Value
                newRow.Item("CityCD") = 0
                newRow.Item("Address1") = ""
                newRow.Item("Address2") = ""
                newRow.Item("JobType") = ""
                newRow.Item("EmployeeNumber2") = DBNull.Value
                newRow.Item("OfficeCD") = 0
                newRow.Item("OfficeNM") = ""
                .Rows.InsertAt(newRow, 0)

                cmbStaffNM.DataSource = ds.Tables(0)
                cmbStaffNM.ValueMember = "StaffCD"
                cmbStaffNM.DisplayMember = "NM"

                ' In edit mode, selects the record's stored staff member. This reads
                ' ds502.Tables(0).Rows(0), so it fails if Set_AllData returned no row.
                If blnBindFlg And mintEventValue = clsCommon.enmBtnEvent._Edit Then
                    cmbStaffNM.SelectedValue = ds502.Tables(0).Rows(0).Item("StaffCD")
                End If
            End With

        Catch ex As frm502Exception
            Throw

        Catch ex As Exception
            Call gErrMsg("frmDeleteEmployeeChangeNoticeEmployee - Set_ComboBox_Staff", ex.StackTrace, enmErrMsg.errStop)
            Throw New frm502Exception

        Finally
            objConnection.Dispose()
            objAdapter.Dispose()

            ' Clears mblnLoad whether or not the query succeeded.
            mblnLoad = False

        End Try
    End Sub

    ''' <summary>
    ''' データが存在する時に入力項目へセットする（更新の時のみ）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()

        ' The outer handler passes on the frm502Exception thrown by the inner one, so a failed
        ' read is reported once and the form closes.
        Try
            Dim objConnection As OleDbConnection = New OleDbConnection()
            Dim objAdapter As OleDbDataAdapter = New OleDbDataAdapter()

            Try
                ' Clearing first keeps a second call from leaving earlier rows in front of the new
                ' one, because later code reads only Rows(0).
                ds502.Clear()

                objConnection.ConnectionString = gstrCon
                ' OleDb binds ? markers by position, so the "@ID" name is only a label. The value
                ' is mlngSelectID.
                objAdapter.SelectCommand = New OleDbCommand("Select * FROM TB_502 WHERE ID = ?", objConnection)
                objAdapter.SelectCommand.Parameters.Add(New OleDbParameter("@ID", mlngSelectID))
                objAdapter.Fill(ds502)

            Catch ex As Exception
                Call gErrMsg("frmProxy - Set_AllData", ex.StackTrace, enmErrMsg.errStop)
                Throw New frm502Exception

            Finally
                objConnection.Dispose()
                objAdapter.Dispose()

            End Try

        Catch ex As frm502Exception
            Throw

        Catch ex As Exception
            Call gErrMsg("frm502 - Set_AllData", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try

    End Sub


    ''' <summary>
    ''' DataBinding生成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Bindings()

        Try

            ' In edit mode, the text boxes are bound to the loaded row, while the combos, radio
            ' buttons and date boxes are set by hand. In add mode, the holder combo moves to index
            ' 0, which through its change handler enables the bureau combo.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then '編集ボタン押下処理
                '更新の時
                txtTitle.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "Title")
                txtExhibitionName.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ExhibitionName")
                txtExhibitionAddress.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ExhibitionAddress")
                txtExhibitionTel.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ExhibitionTel")

                txtSellerName.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "SellerName")
                txtSellerLicenseNumber1.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "SellerLicenseNumber1")
                txtSellerLicenseNumber2.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "SellerLicenseNumber2")
                txtSellerLicenseNumber3.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "SellerLicenseNumber3")
                txtLicenseeCode.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "LicenseHoldersCD")


                txtArticleName.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleName")
                txtArticleAddress.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleAddress")
                txtArticleTakuchi.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleTakuchi")
                txtArticleTakuchiArea.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleTakuchiArea")
                txtArticleTodate.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleTodate")
                txtArticleTodateArea.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleTodateArea")
                txtArticleShoyu.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleShoyu")
                txtArticleShoyuArea.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "ArticleShoyuArea")

                txtRegistNumber.DataBindings.Add("Text", mclsCP.gvarNullToEmpty(ds502.Tables(0)), "RegistNumber")

                ' This binding writes the combo's value back to StaffCD on validation, and a null
                ' value is shown as an empty string. The save itself reads
                ' cmbStaffNM.SelectedValue directly.
                cmbStaffNM.DataBindings.Add(New Binding("SelectedValue", ds502.Tables(0), "StaffCD", True, DataSourceUpdateMode.OnValidation, String.Empty))

                ' The stored code is set as the combo's Text, which is compared against the ID
                ' display member. Set_MultiColumnCC_LicenseeCode fills that member from
                ' LicenseHoldersCD.
                If ds502.Tables(0).Rows(0).Item("LicenseHoldersCD") IsNot DBNull.Value Then
                    mcmbLicenseeCode.Text = CStr(ds502.Tables(0).Rows(0).Item("LicenseHoldersCD"))
                End If

                ' The bureau is set after the holder. If setting the holder raises the change
                ' handler, which sets the bureau to 0 for any holder other than index 0, the
                ' stored bureau still wins.
                If ds502.Tables(0).Rows(0).Item("RegionalBureauCD") IsNot DBNull.Value Then
                    mcmbLicenseeStation.SelectedValue = ds502.Tables(0).Rows(0).Item("RegionalBureauCD")
                End If

                ' Each date is shown as a long date string. updateExec sends the text back only
                ' when IsDate accepts it, so a date that is shown and then saved unchanged keeps
                ' its value.
                If IsDBNull(ds502.Tables(0).Rows(0).Item("AddDate")) = False Then
                    Dim dtmConfirmDate As Date = CDate((ds502.Tables(0).Rows(0).Item("AddDate")))
                    txtAddDate.Text = dtmConfirmDate.ToLongDateString()
                End If
                If IsDBNull(ds502.Tables(0).Rows(0).Item("BusinessStartDate")) = False Then
                    Dim dtmConfirmDate As Date = CDate((ds502.Tables(0).Rows(0).Item("BusinessStartDate")))
                    txtBusinessStartDate.Text = dtmConfirmDate.ToLongDateString()
                End If
                If IsDBNull(ds502.Tables(0).Rows(0).Item("BusinessEndDate")) = False Then
                    Dim dtmConfirmDate As Date = CDate((ds502.Tables(0).Rows(0).Item("BusinessEndDate")))
                    txtBusinessEndDate.Text = dtmConfirmDate.ToLongDateString()
                End If

                ' This is the reverse of the mapping in updateExec. A value of 1 to 4 checks the
                ' matching radTypeN. A value of 0, or any other value, leaves every Type radio
                ' button as designed.
                Select Case mclsCP.gvarNullToZero(ds502.Tables(0).Rows(0).Item("Type"))
                    Case 0
                    Case 1
                        radType1.Checked = True
                    Case 2
                        radType2.Checked = True
                    Case 3
                        radType3.Checked = True
                    Case 4
                        radType4.Checked = True
                End Select

                ' Aspects works the same way: 1 or 2 checks a radio button, and any other value
                ' checks none.
                Select Case mclsCP.gvarNullToZero(ds502.Tables(0).Rows(0).Item("Aspects"))
                    Case 0
                    Case 1
                        radAspects1.Checked = True
                    Case 2
                        radAspects2.Checked = True
                End Select

            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                '追加の時、デフォルト選択場所(全国へ) 
                mcmbLicenseeCode.SelectedIndex = 0

            End If


        Catch ex As Exception
            Call gErrMsg("frm502 - Set_Bindings", ex.StackTrace, enmErrMsg.errStop)
            Throw New frm502Exception

        End Try

    End Sub

    ''' <summary>
    ''' KeyDownイベント（Enterキーでフォーカスを次へ移す）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frm502_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview lets the form see the key before the focused box does. Suppressing the
            ' key press stops the space from being typed into the date box when the date builder
            ' opens.
            If e.KeyCode = Keys.Space And Me.txtAddDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtAddDate, clsCommon.DateBuilderModeEnum._DateYMD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Space And Me.txtBusinessStartDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtBusinessStartDate, clsCommon.DateBuilderModeEnum._DateYMD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
            If e.KeyCode = Keys.Space And Me.txtBusinessEndDate.Focused = True Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(txtBusinessEndDate, clsCommon.DateBuilderModeEnum._DateYMD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If


            ' Enter is turned into a Tab keystroke, so focus moves in tab order.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frm502 - frm502_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 日付の所でコクリックで入力サポート呼び出し
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateBuilder_Click(sender As Object, e As EventArgs) Handles txtAddDate.Click, txtBusinessStartDate.Click, txtBusinessEndDate.Click
        Try
            ' Opens the date builder for whichever of the three date boxes was clicked, since
            ' sender is that box.
            mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum._DateYMD, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)

        Catch ex As Exception
            Call gErrMsg("frm502 - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 登録ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        ' updateExec shows its own error messages and throws frm502Exception on failure, so the
        ' form closes here only when the record was written.
        Try
            Call updateExec()
            Me.Close()

        Catch ex As frm502Exception

        Catch ex As Exception
            Call gErrMsg("frm502 - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下処理
    ''' </summary>
    ''' <param name="sender">コントロールを呼び出した時処理</param>
    ''' <param name="e">引数（Integer型）</param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        ' Asks for confirmation first. The form is disposed only after the user agrees. Otherwise
        ' it stays open with its edits.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) = True Then
            Me.Close()
            Me.Dispose()

        Else
            Exit Sub

        End If

    End Sub

    ''' <summary>
    ''' 登録処理の為の実行メソッド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub updateExec()
        Try
            Try
                Dim clsDB As New clsDatabase

                Dim strSQL As String

                ' The UPDATE is keyed on @ID, which is added only in edit mode. The INSERT has no
                ' @ID marker and sends the same set of fields.
                If mintEventValue = clsCommon.enmBtnEvent._Edit Then '編集ボタン押下処理
                    strSQL = "update TB_502 Set RegistNumber=@RegistNumber,RegionalBureauCD=@RegionalBureauCD,Title=@Title, AddDate =@AddDate, UpdateDate =@UpdateDate, ExhibitionName =@ExhibitionName, " _
                             & "ExhibitionAddress =@ExhibitionAddress, ExhibitionTel =@ExhibitionTel, Type =@Type, Aspects =@Aspects, SellerName =@SellerName, LicenseHoldersCD =@LicenseHoldersCD, SellerLicenseNumber1 =@SellerLicenseNumber1, " _
                             & "SellerLicenseNumber2 =@SellerLicenseNumber2, SellerLicenseNumber3 =@SellerLicenseNumber3, ArticleName =@ArticleName, ArticleAddress =@ArticleAddress, ArticleTakuchi =@ArticleTakuchi, " _
                             & "ArticleTodate =@ArticleTodate, ArticleShoyu =@ArticleShoyu, ArticleTakuchiArea =@ArticleTakuchiArea, ArticleTodateArea =@ArticleTodateArea, " _
                             & "ArticleShoyuArea =@ArticleShoyuArea, BusinessStartDate =@BusinessStartDate, BusinessEndDate =@BusinessEndDate, StaffCD =@StaffCD, BelongCompanyCD =@BelongCompanyCD where ID=@ID"

                Else '追加ボタン押下処理
                    strSQL = "insert into TB_502(RegistNumber,RegionalBureauCD,Title, AddDate, UpdateDate, ExhibitionName, ExhibitionAddress, ExhibitionTel, Type, Aspects, SellerName, LicenseHoldersCD, " _
                                & "SellerLicenseNumber1, SellerLicenseNumber2, SellerLicenseNumber3, ArticleName, ArticleAddress, ArticleTakuchi, ArticleTodate, ArticleShoyu, " _
                                & "ArticleTakuchiArea, ArticleTodateArea, ArticleShoyuArea, BusinessStartDate, BusinessEndDate, StaffCD, BelongCompanyCD)" & vbCrLf _
                                & "            values(@RegistNumber,@RegionalBureauCD,@Title,@AddDate,@UpdateDate,@ExhibitionName,@ExhibitionAddress,@ExhibitionTel,@Type,@Aspects,@SellerName,@LicenseHoldersCD," _
                                & "@SellerLicenseNumber1,@SellerLicenseNumber2,@SellerLicenseNumber3,@ArticleName,@ArticleAddress,@ArticleTakuchi,@ArticleTodate,@ArticleShoyu," _
                                & "@ArticleTakuchiArea,@ArticleTodateArea,@ArticleShoyuArea,@BusinessStartDate,@BusinessEndDate,@StaffCD,@BelongCompanyCD)"

                End If

                ' Turns the Type radio buttons into 1 to 4, checked in order, with 0 when none is
                ' checked. For example, radType3 checked saves Type = 3. Set_Bindings reads the
                ' value back the same way.
                Dim intType As Integer = 0
                If radType1.Checked = True Then
                    intType = 1
                ElseIf radType2.Checked = True Then
                    intType = 2
                ElseIf radType3.Checked = True Then
                    intType = 3
                ElseIf radType4.Checked = True Then
                    intType = 4
                End If

                ' Aspects is saved as 1 or 2, or as 0 when neither radio button is checked.
                Dim intAspects As Integer = 0
                If radAspects1.Checked = True Then
                    intAspects = 1
                ElseIf radAspects2.Checked = True Then
                    intAspects = 2
                End If

                Dim sqlParameters As New List(Of SqlClient.SqlParameter)

                If mintEventValue = clsCommon.enmBtnEvent._Edit Then '編集ボタン押下処理
                    sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ID", SqlDbType.Int)).Value = mlngSelectID

                Else '追加ボタン押下処理

                End If

                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                ' If IsDate accepts the text, the text itself is sent. Otherwise the value is
                ' NULL, so a blank or malformed box clears the date. UpdateDate is always the
                ' current time.
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, DBNull.Value)
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = Now
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ExhibitionName", SqlDbType.NVarChar)).Value = txtExhibitionName.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ExhibitionAddress", SqlDbType.NVarChar)).Value = txtExhibitionAddress.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ExhibitionTel", SqlDbType.NVarChar)).Value = txtExhibitionTel.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@Type", SqlDbType.Int)).Value = intType
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@Aspects", SqlDbType.Int)).Value = intAspects
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@SellerName", SqlDbType.NVarChar)).Value = txtSellerName.Text
                ' Sends the ID of the selected IDName item. That is the LicenseHoldersCD value
                ' from Set_MultiColumnCC_LicenseeCode, not the holder's name shown in
                ' txtLicenseeCode.
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@LicenseHoldersCD", SqlDbType.Int)).Value = mcmbLicenseeCode.SelectedItem.ID
                ' When the holder is not at index 0, the bureau combo is disabled and set to 0, so
                ' 0 is what gets saved here.
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@RegionalBureauCD", SqlDbType.Int)).Value = mcmbLicenseeStation.SelectedValue
                ' This box holds the holder code copied by the holder change handler. Number 1 is
                ' sent as text, while numbers 2 and 3 pass through gvarEmptyToZero, so a blank box
                ' saves as 0.
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@SellerLicenseNumber1", SqlDbType.Int)).Value = txtSellerLicenseNumber1.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@SellerLicenseNumber2", SqlDbType.Int)).Value = mclsCP.gvarEmptyToZero(txtSellerLicenseNumber2.Text)
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@SellerLicenseNumber3", SqlDbType.Int)).Value = mclsCP.gvarEmptyToZero(txtSellerLicenseNumber3.Text)
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleName", SqlDbType.NVarChar)).Value = txtArticleName.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleAddress", SqlDbType.NVarChar)).Value = txtArticleAddress.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleTakuchi", SqlDbType.NVarChar)).Value = txtArticleTakuchi.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleTodate", SqlDbType.NVarChar)).Value = txtArticleTodate.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleShoyu", SqlDbType.NVarChar)).Value = txtArticleShoyu.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleTakuchiArea", SqlDbType.NVarChar)).Value = txtArticleTakuchiArea.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleTodateArea", SqlDbType.NVarChar)).Value = txtArticleTodateArea.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@ArticleShoyuArea", SqlDbType.NVarChar)).Value = txtArticleShoyuArea.Text
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@BusinessStartDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtBusinessStartDate.Text), txtBusinessStartDate.Text, DBNull.Value)
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@BusinessEndDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtBusinessEndDate.Text), txtBusinessEndDate.Text, DBNull.Value)
                ' The blank staff row gives 0 here.
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@StaffCD", SqlDbType.Int)).Value = cmbStaffNM.SelectedValue
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@RegistNumber", SqlDbType.NVarChar)).Value = txtRegistNumber.Text
                ' This is the same company code that filters the staff list in Set_ComboBox_Staff.
                sqlParameters.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

                ' Runs the UPDATE or INSERT in one call. The form closes only after this call
                ' returns without throwing.
                clsDB.ExecuteScalar(strSQL, sqlParameters)

                Me.Close()

            Catch ex As frm502Exception

            Catch ex As DBConcurrencyException
                ' A concurrency failure adds gstrDBConcurrencyException to the stack trace. Every
                ' failure ends as frm502Exception, which keeps the form open.
                Call gErrMsg("frm502 - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop)
                Throw New frm502Exception

            Catch ex As Exception
                Call gErrMsg("frm502 - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop)
                Throw New frm502Exception

            End Try

        Catch ex As frm502Exception
            Throw

        Catch ex As Exception
            Call gErrMsg("frm502 - entryExec", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 職員検索
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSearchStaff_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        Go_FormStaffMstSearch(clsCommon.enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub

    ''' <summary>
    ''' 職員マスタ検索画面へ移動
    ''' </summary>
    ''' <param name="intFrom">呼び出し元フォーム</param>
    ''' <param name="lngCD">職員マスタコード</param>
    ''' <remarks></remarks>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)
        Try
            ' Opens the staff search dialog for the current company as a modal window, and
            ' disposes it once the result has been read.
            Dim frmStaffMstSearch As New frmAddStaffSearch

            frmStaffMstSearch.FormInfo = intFrom
            frmStaffMstSearch.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            frmStaffMstSearch.ShowDialog()

            If frmStaffMstSearch.IsCancel = False Then
                lngCD = frmStaffMstSearch.StaffCDInfo
                Dim rowCollection As DataRow()

                '職員コードを検索キーにテーブルを絞る
                rowCollection = ds.Tables(0).Select("StaffCD ='" & frmStaffMstSearch.drStaffMstInfo("StaffCD") & "'")

                ' The search can return someone who is not in this company's list. Only a StaffCD
                ' found in ds is selected. For example, StaffCD 12 is searched with the filter
                ' "StaffCD ='12'".
                If rowCollection.Count > 0 Then
                    cmbStaffNM.SelectedValue = frmStaffMstSearch.drStaffMstInfo("StaffCD")
                    ' Selecting the staff member on the line above can refill txtRegistNumber
                    ' through the combo's change handler. This line runs afterwards, so the search
                    ' form's three numbers win.
                    txtRegistNumber.Text = frmStaffMstSearch.drStaffMstInfo("RegistNumber1") & "-" & frmStaffMstSearch.drStaffMstInfo("RegistNumber2") & "-" & frmStaffMstSearch.drStaffMstInfo("RegistNumber3")
                Else
                    MsgBox("選択した職員はこの事務所に所属していません。" _
                           & vbCrLf & "事務所マスタの職員データを確認してください。" _
                           , MsgBoxStyle.Question, "確認")
                End If

            End If
            Call frmStaffMstSearch.Dispose()
        Catch ex As Exception
            Call gErrMsg("frm502 - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 職員姓名の変更時、連動して資格情報をセットする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbStaffNM_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbStaffNM.SelectedIndexChanged
        Call cmbStaffNM_SetData()
    End Sub

    ''' <summary>
    ''' 職員情報を検索してデータをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmbStaffNM_SetData()
        Dim rowCollection As DataRow()

        Try
            ' Looks up the chosen StaffCD in ds. If no row matches, txtRegistNumber keeps its
            ' current text.
            If Not (cmbStaffNM.SelectedValue = Nothing) Then

                '職員コードを検索キーにテーブルを絞る
                rowCollection = ds.Tables(0).Select("StaffCD ='" & cmbStaffNM.SelectedValue & "'")

                If rowCollection.Length > 0 Then

                    ' Joins the three registration parts with hyphens. For example, 10, 20 and 5
                    ' become "10-20-5".
                    txtRegistNumber.Text = mclsCP.gvarNullToEmpty(rowCollection(0).Item("RegistNumber1")) & "-" & mclsCP.gvarNullToEmpty(rowCollection(0).Item("RegistNumber2")) & "-" & mclsCP.gvarNullToEmpty(rowCollection(0).Item("RegistNumber3"))
                Else
                    'ブランクなのでなにもしない
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frm502 - cmbStaffNM_SetData", ex.StackTrace, enmErrMsg.errStop)
            Throw New frm502Exception

        End Try

    End Sub

    ''' <summary>
    ''' MultiColumnComboBox初期値
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_MultiColumnCC_LicenseeCode(Optional ByVal blnChangeNew As Boolean = False)
        Dim objComboBoxColumnData As ComboBoxColumnData = New ComboBoxColumnData(2)
        Dim objConnection As OleDbConnection = New OleDbConnection()
        Dim objAdapter As OleDbDataAdapter = New OleDbDataAdapter()
        Dim dtsLicenseHolders As New DataSet

        Try
            ' Sets up two columns, a narrow ID column and a wide name column.
            objComboBoxColumnData.Width(0) = 30
            objComboBoxColumnData.Width(1) = 300
            objComboBoxColumnData.DisplayName(0) = "ID"
            objComboBoxColumnData.DisplayName(1) = "Name"

            objConnection.ConnectionString = gstrCon
            objAdapter.SelectCommand = New OleDbCommand("SELECT ID, LicenseHoldersCD, LicenseHoldersNM FROM MB_LicenseHolders", objConnection)

            objAdapter.Fill(dtsLicenseHolders)

            Dim dttLicenseHolders As DataTable = dtsLicenseHolders.Tables(0)
            Dim dtvLicenseHolders As DataView = dttLicenseHolders.DefaultView

            mcmbLicenseeCode.ColumnData = objComboBoxColumnData
            ' Adds one item per MB_LicenseHolders row, in the order the query returns them, with
            ' LicenseHoldersCD as the ID and LicenseHoldersNM as the name. Index 0 is the first
            ' row returned, which the add mode default and the bureau rule depend on.
            For i As Integer = 0 To dtvLicenseHolders.Count - 1
                mcmbLicenseeCode.Items.Add(New IDName(dtvLicenseHolders.Item(i).Item("LicenseHoldersCD"), dtvLicenseHolders.Item(i).Item("LicenseHoldersNM")))
            Next

            mcmbLicenseeCode.DisplayMember = "ID"
            mcmbLicenseeCode.ValueMember = "ID"

        Catch ex As Exception
            Call gErrMsg("frm502 - Set_MultiColumnCC_LicenseeCode", ex.StackTrace, enmErrMsg.errStop)
            Throw New frm502Exception

        Finally
            objConnection.Dispose()
            objAdapter.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' 免許番号変更時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mcmbLicenseeCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles mcmbLicenseeCode.SelectedIndexChanged
        Try
            ' Shows the selected holder's name in txtLicenseeCode.
            txtLicenseeCode.Text = mcmbLicenseeCode.SelectedItem.Name

            ' Only the holder at index 0 lets the user pick a bureau. Any other holder disables
            ' the bureau combo and sets it to 0.
            If mcmbLicenseeCode.SelectedIndex = 0 Then
                mcmbLicenseeStation.Enabled = True
            Else
                mcmbLicenseeStation.Enabled = False
                mcmbLicenseeStation.SelectedValue = 0
            End If

            ' Copies the holder code shown in the combo into the first seller license box. For
            ' example, a holder with code 5 puts "5" there.
            txtSellerLicenseNumber1.Text = mcmbLicenseeCode.Text

        Catch ex As Exception
            Call gErrMsg("frm502 - mcmbCorporatePrivate_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' 免許者用地コンボボックスにデータをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_LicenseeStation()
        Dim objConnection As OleDbConnection = New OleDbConnection()
        Dim objAdapter As OleDbDataAdapter = New OleDbDataAdapter()

        Try
            objConnection.ConnectionString = gstrCon
            objAdapter.SelectCommand = New OleDbCommand(mstrRegionalBureauSQL, objConnection)

            ' Clearing before Fill keeps a repeated call from adding the bureau rows twice.
            mdsr.Clear()
            objAdapter.Fill(mdsr)

            ' Each bureau is shown by RegionalBureauNM and stored as RegionalBureauCD, the value
            ' that Set_Bindings sets and updateExec saves.
            mcmbLicenseeStation.DataSource = mdsr.Tables(0)
            mcmbLicenseeStation.DisplayMember = "RegionalBureauNM"
            mcmbLicenseeStation.ValueMember = "RegionalBureauCD"

        Catch ex As Exception
            Call gErrMsg("frm502 - Set_ComboBox", ex.StackTrace, enmErrMsg.errStop)
            Throw New frm502Exception

        Finally
            objConnection.Dispose()
            objAdapter.Dispose()

        End Try
    End Sub

End Class
