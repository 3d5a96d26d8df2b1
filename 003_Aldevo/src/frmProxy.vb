' Loads one TB_Proxy row by the ID the caller sets through SelectID, shows it for editing or
' starts a new entry, and writes it back or prints it. The caller sets CompanyCDInfo, btnEvent and
' SelectID before the form loads, because Load reads them. Load fills the form-level ds first,
' then the two combo boxes and the text boxes, which read row 0 of that ds in edit mode. mblnLoad
' stays True until Load finishes, so binding the template combo does not overwrite loaded text.
' Save and print both go through UpdateData, which runs an UPDATE when btnEvent is _Edit and an
' INSERT otherwise, then closes the form.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Aldevo.clsCommon
Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlMassage
Imports Aldevo.Extensions
''' <summary>
''' 委任状情報入力画面(任意雛形作成)
''' </summary>
''' <remarks></remarks>
Public Class frmProxy
    ''' <summary>クラス clsCommonProc のインスタンスを取得</summary>
    Private mclsCP As New clsCommonProc

    ''' <summary>選択したレコード情報を退避するID</summary>
    Private mlngID As Long
    ''' <summary>選んだデータ情報が入るレコードビュー</summary>
    Private mdrv As DataRowView

    ''' <summary>データセット</summary>
    Private ds As New DataSet

    ''' <summary>会社情報取得用SQL</summary>
    Private mstrCpmpanyInfoSQL As String = _
        "SELECT TB_CompanyInfo.*, TB_CorporateType.CorporateType AS CorporateNM, TB_CorporateType.ShortNM " & _
        "FROM TB_CompanyInfo " & _
        "LEFT JOIN TB_CorporateType ON TB_CompanyInfo.CorporateType = TB_CorporateType.CorporateCD " & _
        "WHERE TB_CompanyInfo.CompanyCD = ?"

    ''' <summary>会社情報用データセット</summary>
    Private mdsCompanyInfo As New DataSet
    ''' <summary>会社情報用データロウ</summary>
    Private mdrCompanyInfo As DataRow

    ''' <summary>画面ロードフラグ</summary>
    Private mblnLoad As Boolean = True

    ''' <summary>プロパティ委任状マスタテーブルCD</summary>
    Private mlngProxyTextCD As Long
    ''' <summary>プロパティCompanyCD情報</summary>
    Private mlngCompanyCD As Long

    ''' <summary>プロパティ処理区分情報</summary>
    Private mintEventValue As enmBtnEvent

    ''' <summary>委任状当該連番ID</summary>
    Private mlngSelectID As Long = -1

    ''' <summary>
    ''' プロパティ会社情報
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo() As Long
        Set(ByVal Value As Long)
            mlngCompanyCD = Value
        End Set
    End Property

    ''' <summary>
    ''' プロパティ処理区分情報
    ''' </summary>
    Public WriteOnly Property btnEvent() As enmBtnEvent
        Set(ByVal Value As enmBtnEvent)
            ' Only enmBtnEvent._Edit is tested. It makes the load fill controls from the stored
            ' row and makes UpdateData update that row; any other value leaves the controls empty
            ' and inserts a new row.
            mintEventValue = Value
        End Set
    End Property

    ''' <summary>
    ''' プロパティ委任状当該連番ID
    ''' </summary>
    Public WriteOnly Property SelectID() As Long
        Set(ByVal Value As Long)
            ' This stays -1 until it is set; Set_AllData and Set_DataSetTableData both select
            ' TB_Proxy rows by this value.
            mlngSelectID = Value
        End Set
    End Property

    '********************************************************************************
    '処理概要 ：フォームロードイベント
    '       ：
    '処理説明 ：
    '       ：
    '戻り値   ：
    '備考     ：
    '********************************************************************************
    Private Sub frmProxy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With KeyPreview on, frmProxy_KeyDown sees each key before the focused control, which the
        ' Enter-to-Tab handling needs.
        Me.KeyPreview = True

        Try
            ' This must run first: Set_ComboBox_Director and Set_Bindings read row 0 of the ds
            ' filled here when editing.
            Set_AllData()

            Call Set_ComboBox_Director()

            Call Set_ComboBox_Mst()

            '取得データバインド
            Call Set_Bindings()

            'プリントコントロールセットアップ処理
            Call Set_DataSetTableData()

            ' Cleared only after all bindings are set, so SelectedIndexChanged events raised while
            ' binding cmbMst are ignored.
            mblnLoad = False

        Catch exEx As EtcDocException
            ' An EtcDocException means a message was already shown, so the form just closes
            ' without a second one.
            Me.Close()

        Catch ex As Exception
            ' Other errors, such as the ApplicationException thrown by the combo loaders, get
            ' their own message before the form closes.
            gErrMsg("frmProxy - frmProxy_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' 選択した委任状レコード情報をデータテーブルヘセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()
        Try
            Dim cn As New OleDbConnection
            Dim da As New OleDbDataAdapter
            Try
                ' Clearing first keeps a reload from adding rows to those already held, so row 0
                ' is always the selected record.
                ds.Clear()
                cn.ConnectionString = gstrCon
                da.SelectCommand = New OleDbCommand("SELECT * FROM TB_Proxy WHERE ID = ?", cn)
                ' OleDb binds parameters by position to the ? placeholder, so the "@ID" name is
                ' only a label.
                da.SelectCommand.Parameters.Add(New OleDbParameter("@ID", mlngSelectID))
                da.Fill(ds)
            Catch ex As Exception
                gErrMsg("frmProxy - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
                ' The message has already been shown; the EtcDocException passes through the outer
                ' catch unchanged and makes Load close the form.
                Throw New EtcDocException
            Finally
                cn.Dispose()
                da.Dispose()
            End Try

        Catch exEx As EtcDocException
            Throw

        Catch ex As Exception
            gErrMsg("frmProxy - frmProxy_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' フォームキーダウンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmProxy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Enter is left to txtProxyText so it can be typed there; in every other control it
            ' moves focus.
            If txtProxyText.Focused Then
                Exit Sub
            End If

            'Enter時フォーカス移動
            If e.KeyCode = Keys.Enter Then
                ' Marking the key handled and sending Tab makes Enter move focus to the next
                ' control in tab order.
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            gErrMsg("frmProxy - frmProxy_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' 日付入力補助ダイアログ表示（クリックイベント）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles txtAddDate.Click, txtDate.Click
        Try
            mclsCP.Set_DateBuilder(sender)

        Catch ex As Exception
            gErrMsg("frmProxy - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' 日付入力補助ダイアログ表示表示（キーイベント）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub DateBuilder_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles txtAddDate.KeyDown, txtDate.KeyDown
        Try
            ' Space opens the date helper; SuppressKeyPress keeps the space from also being typed
            ' into the box.
            If e.KeyCode = Keys.Space Then
                e.Handled = True
                e.SuppressKeyPress = True
                mclsCP.Set_DateBuilder(sender)
            End If

        Catch ex As Exception
            gErrMsg("frmProxy - DateBuilder_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' ボタンイベント変数より、「登録して閉じる」、「印刷」、「キャンセル」が分岐する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            Dim dr As DataRow = Nothing

            '雛形出力を開く
            If mclsCP.OpenPrintOption(601, dr, True) Then
                Try
                    ' The record is saved before printing; a failed save exits here, so nothing is
                    ' printed.
                    UpdateData()

                Catch exEx As EtcDocException
                    Exit Sub

                Catch ex As Exception
                    gErrMsg("frmProxy - cmdPrint_Click Exec_Save", ex.StackTrace, enmErrMsg.errStop, "")
                    Exit Sub
                End Try

                '印刷実行
                mclsCP.ExecPrint(dr, 0, "", False, Nothing, 0)

                Try

                Catch ex As Exception
                    gErrMsg("frmProxy - cmdPrint_Click", ex.StackTrace, enmErrMsg.errStop, "")
                    Me.Close()
                End Try
            End If

        Catch ex As Exception
            gErrMsg("frmProxy - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' 保存処理メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click
        Try
            ' UpdateData already calls Close when it succeeds; on failure it throws
            ' EtcDocException, which skips the Close below.
            UpdateData()

            Me.Close()

        Catch exEx As EtcDocException
            Exit Sub

        Catch ex As Exception
            gErrMsg("frmProxy - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' キャンセル
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Try
            ' The form closes only when the user confirms; otherwise the input stays as it is.
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then Me.Close()

        Catch ex As Exception
            gErrMsg("frmProxy - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' 印刷時に改行がおかしくなった場合に修正ボタンを押下する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdRepair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRepair.Click
        Try
            Dim strProxyText As String = String.Empty   '代理人定内容1
            strProxyText = txtProxyText.Text
            Dim i As Integer = 0    '改行位置判定用
            ' The search looks for a line break already followed by two full-width spaces; if even
            ' one exists, the text is left unchanged.
            i = strProxyText.IndexOf(vbCrLf & "　　")
            If i < 0 Then
                strProxyText = Replace(strProxyText, "　　", vbCrLf & "　　", 1, -1)
                txtProxyText.Text = strProxyText
            End If


        Catch ex As Exception
            gErrMsg("frmProxy - cmdRepair_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' マスタコンボボックス選択が行われた場合、取得したマスタを画面にセットする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbMst_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMst.SelectedIndexChanged
        Try
            '画面ロード処理の場合は終了
            If mblnLoad = True Then Exit Sub

            ' The blank row that Set_ComboBox_Mst adds has code 0, so choosing it changes no text.
            If cmbMst.SelectedValue > 0 Then
                Dim objAnser As Object

                objAnser = mclsCP.Get_MstDataAsObject("TB_ProxyTextMst", "ProxyTextCD", CLng(cmbMst.SelectedValue), "ProxyText")
                ' Each of the three fields is read separately from TB_ProxyTextMst; a NULL field
                ' leaves that text box as it was.
                If Not IsDBNull(objAnser) Then txtProxyText.Text = CStr(objAnser)

                objAnser = mclsCP.Get_MstDataAsObject("TB_ProxyTextMst", "ProxyTextCD", CLng(cmbMst.SelectedValue), "ProxyText2")
                If Not IsDBNull(objAnser) Then txtProxyText2.Text = CStr(objAnser)

                objAnser = mclsCP.Get_MstDataAsObject("TB_ProxyTextMst", "ProxyTextCD", CLng(cmbMst.SelectedValue), "Title")
                If Not IsDBNull(objAnser) Then txtTitle.Text = CStr(objAnser)
            End If

        Catch ex As Exception
            gErrMsg("frmProxy - cmbMst_SelectedIndexChanged", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' 取得データバインド
    ''' </summary>
    ''' <remarks>
    ''' データベースより取得した連番Proxy当該情報を、フォームコントロールにバインドする
    ''' </remarks>
    Private Sub Set_Bindings()
        Try
            ' In new-entry mode nothing is filled, so the controls keep their designer defaults.
            If mintEventValue = enmBtnEvent._Edit Then

                txtTitle.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("Title")))
                txtProxyText2.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("ProxyText2")))
                txtProxyText.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("ProxyText")))
                txtLegalDomicile.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("LegalDomicile")))
                txtPurpose.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("Purpose")))
                txtSubmitTo.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("SubmitTo")))
                ' AddDate is always converted. ProxyTerm below is checked with IsDate first, so an
                ' empty term leaves txtDate blank.
                Dim dat1 As DateTime = CDate(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("AddDate")))
                txtAddDate.Text = dat1.ToLongDateString    '20170801
                If IsDate(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("ProxyTerm"))) Then
                    Dim dat2 As DateTime = CDate(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("ProxyTerm")))
                    txtDate.Text = dat2.ToLongDateString
                End If
                ' PrivateFlg is read into the checkbox here and written back from it in
                ' UpdateData.
                chkPrivateFlg.Checked = CBool(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("PrivateFlg")))

            End If
        Catch ex As Exception
            gErrMsg("frmProxy - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            ' The error has been reported, so EtcDocException only tells Load to close quietly.
            Throw New EtcDocException
        End Try
    End Sub
    ''' <summary>
    ''' フォームを閉じずに入力された情報を保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_DataSetTableData()

        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim prmParam As OleDbParameter
        Dim ds As New DataSet

        Try
            'データベース接続
            cn.ConnectionString = gstrCon

            'データアダプタ作成
            da.SelectCommand = New OleDbCommand("SELECT * FROM TB_Proxy WHERE ID = ?", cn)

            ' This runs the same positional query as Set_AllData, but into a local ds that hides
            ' the form-level one.
            prmParam = New OleDbParameter("@ID", mlngSelectID)
            da.SelectCommand.Parameters.Add(prmParam)

            'データセット作成、データ取得
            da.Fill(ds)

            ' When no row matches, mlngID keeps its previous value, which is 0 unless already set.
            If ds.Tables(0).Rows.Count() < 1 Then
                Exit Sub
            End If

            ' Only the record's ID is kept from this query; the rest of the row is dropped with
            ' the local ds.
            mlngID = ds.Tables(0).Rows(0).Item("ID")

        Catch exEx As EtcDocException
            Throw New EtcDocException

        Catch ex As Exception
            gErrMsg("frmProxy - Set_DataSetTableData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EtcDocException
        End Try

    End Sub
    ''' <summary>
    ''' 会社情報取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_DataSetTableData_CompanyInfo()
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter

        Try
            'データベース接続処理
            mdsCompanyInfo.Clear()

            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrCpmpanyInfoSQL, cn)

            ' The lookup uses the global gCompanyInfo company code, and the row is stored in
            ' mdsCompanyInfo, which is cleared first.
            Dim prmCompanyCD As New OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prmCompanyCD)
            da.Fill(mdsCompanyInfo)

            ' When no company row exists, Rows(0) throws; the catch below reports it and leaves
            ' mdrCompanyInfo unchanged.
            mdrCompanyInfo = mdsCompanyInfo.Tables(0).Rows(0)

        Catch ex As Exception
            gErrMsg("frmProxy - Set_DataSetTableData_CompanyInfo", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub

        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' 委任状作成担当者
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_ComboBox_Director()
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim prmParam As OleDbParameter
        Dim dt As DataTable
        Dim ds As New DataSet

        Try
            'データベース接続
            cn.ConnectionString = gstrCon

            'データアダプタ作成
            da.SelectCommand = New OleDbCommand("SELECT ID, StaffCD, NM FROM TB_StaffMst WHERE StaffCD > 0 AND BelongCompanyCD = ? ORDER BY StaffCD", cn)

            ' Only staff of the current company with StaffCD above 0 are listed, ordered by
            ' StaffCD.
            prmParam = New OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prmParam)

            'データセット作成、データ取得
            da.Fill(ds)

            dt = ds.Tables(0)
            cmbPrivateID.DataSource = dt
            ' Staff are shown by name and selected by StaffCD, so the stored PrivateID must be a
            ' StaffCD for the edit-mode selection below to match.
            cmbPrivateID.ValueMember = "StaffCD"
            cmbPrivateID.DisplayMember = "NM"

            If mintEventValue = enmBtnEvent._Edit Then
                ' Me.ds is the form-level record loaded by Set_AllData, not the local ds filled
                ' above.
                cmbPrivateID.SelectedValue = mclsCP.gvarNullToEmpty(Me.ds.Tables(0).Rows(0).Item("PrivateID"))
            End If

        Catch ex As Exception
            gErrMsg("frmProxy - Set_ComboBox_Director", ex.StackTrace, enmErrMsg.errStop, "")
            ' This throws a plain ApplicationException, not EtcDocException, so Load reports it
            ' again before closing.
            Throw New System.ApplicationException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' 代理人定内容SELECTコンボボックス(マスタ文章読込)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_ComboBox_Mst()
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim dt As DataTable
        Dim ds As New DataSet

        Try
            'データベース接続
            cn.ConnectionString = gstrCon

            'データアダプタ作成
            da.SelectCommand = New OleDbCommand("SELECT ID, ProxyTextCD, Title FROM TB_ProxyTextMst ORDER BY ProxyTextCD", cn)

            'データセット作成、データ取得
            da.Fill(ds)

            dt = ds.Tables(0)

            '空白行作成 20160705
            Dim dr As DataRow
            ' A blank row with ProxyTextCD 0 is put first so the list can show no template;
            ' cmbMst_SelectedIndexChanged ignores code 0.
            dr = dt.NewRow
            dr.Item("ID") = 0
            dr.Item("ProxyTextCD") = 0
            dr.Item("Title") = ""
            dt.Rows.InsertAt(dr, 0)

            cmbMst.DataSource = dt
            cmbMst.ValueMember = "ProxyTextCD"
            cmbMst.DisplayMember = "Title"

            If mintEventValue = enmBtnEvent._Edit Then
                cmbMst.Text = CStr(mclsCP.gvarNullToEmpty(ds.Tables(0).Rows(0).Item("ProxyTextCD")))
            End If

        Catch ex As Exception
            gErrMsg("frmProxy - Set_ComboBox_Mst", ex.StackTrace, enmErrMsg.errStop, "")

            Throw New System.ApplicationException

        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' データ保存処理本体
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateData()
        Dim db As New clsDatabase
        Dim strSQL As String
        Dim lngID As Integer
        Try

            ' lngID stays 0 for an insert; the @ID parameter is still added but the INSERT text
            ' does not use it.
            lngID = 0
            'ボタンのEventパラメーターが[登録して閉じる]の場合、その連番のレコードを更新する
            If mintEventValue = enmBtnEvent._Edit Then
                strSQL = "UPDATE TB_Proxy SET ProxyText=@ProxyText,ProxyTerm=@ProxyTerm,AddDate=@AddDate,CompanyCD=@CompanyCD,Title=@Title,ProxyText2=@ProxyText2,HomeAddressFlg=@HomeAddressFlg,PrivateFlg=@PrivateFlg,PrivateID=@PrivateID,LegalDomicile=@LegalDomicile,Purpose=@Purpose,SubmitTo=@SubmitTo,ShopID=@ShopID,ShopFlg=@ShopFlg,PortableMainID=@PortableMainID,PortableSubID=@PortableSubID,AssistantName=@AssistantName WHERE ID=@ID"
                ' The update targets the ID of the row loaded at startup, taken from the
                ' form-level ds.
                lngID = ds.Tables(0).Rows(0).Item("ID")

            Else

                'ボタンのイベントパラメータが[印刷]の場合、新しいレコードを登録する
                strSQL = "insert into TB_Proxy(ProxyText,ProxyTerm,AddDate,CompanyCD,Title,ProxyText2,HomeAddressFlg,PrivateFlg,PrivateID,LegalDomicile,Purpose,SubmitTo,ShopID,ShopFlg,PortableMainID,PortableSubID,AssistantName) values(@ProxyText,@ProxyTerm,@AddDate,@CompanyCD,@Title,@ProxyText2,@HomeAddressFlg,@PrivateFlg,@PrivateID,@LegalDomicile,@Purpose,@SubmitTo,@ShopID,@ShopFlg,@PortableMainID,@PortableSubID,@AssistantName)"

            End If

            With db
                Dim prmParamList As List(Of SqlParameter) = New List(Of SqlParameter)
                ' Unlike the OleDb queries above, these are named SqlClient parameters, matched by
                ' the @names in strSQL.
                prmParamList.AddSqlParameter(New SqlParameter("@ID", SqlDbType.NVarChar)).Value = lngID
                prmParamList.AddSqlParameter(New SqlParameter("@ProxyText", SqlDbType.NVarChar)).Value = txtProxyText.Text
                ' A term that is not a valid date is stored as NULL.
                prmParamList.AddSqlParameter(New SqlParameter("@ProxyTerm", SqlDbType.DateTime)).Value = IIf(IsDate(txtDate.Text), txtDate.Text, DBNull.Value)
                ' An invalid or empty creation date falls back to today, so AddDate is never NULL.
                prmParamList.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtAddDate.Text), txtAddDate.Text, Date.Today)
                ' The company comes from gCompanyInfo, the same value the staff and company
                ' lookups use.
                prmParamList.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.NVarChar)).Value = gCompanyInfo.lngCompanyCD
                prmParamList.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = txtTitle.Text
                prmParamList.AddSqlParameter(New SqlParameter("@ProxyText2", SqlDbType.NVarChar)).Value = txtProxyText2.Text
                ' These columns are always written as NULL, so an UPDATE also replaces any value
                ' they held with NULL.
                prmParamList.AddSqlParameter(New SqlParameter("@HomeAddressFlg", SqlDbType.Bit)).Value = DBNull.Value
                prmParamList.AddSqlParameter(New SqlParameter("@PrivateFlg", SqlDbType.Bit)).Value = chkPrivateFlg.Checked
                ' With no staff selected, PrivateID is stored as 0.
                If cmbPrivateID.SelectedValue = Nothing Then
                    prmParamList.AddSqlParameter(New SqlParameter("@PrivateID", SqlDbType.Int)).Value = 0
                Else
                    prmParamList.AddSqlParameter(New SqlParameter("@PrivateID", SqlDbType.Int)).Value = cmbPrivateID.SelectedValue
                End If
                prmParamList.AddSqlParameter(New SqlParameter("@LegalDomicile", SqlDbType.NVarChar)).Value = txtLegalDomicile.Text
                prmParamList.AddSqlParameter(New SqlParameter("@Purpose", SqlDbType.NVarChar)).Value = txtPurpose.Text
                prmParamList.AddSqlParameter(New SqlParameter("@SubmitTo", SqlDbType.NVarChar)).Value = txtSubmitTo.Text
                prmParamList.AddSqlParameter(New SqlParameter("@ShopID", SqlDbType.Int)).Value = DBNull.Value
                prmParamList.AddSqlParameter(New SqlParameter("@ShopFlg", SqlDbType.Bit)).Value = DBNull.Value
                prmParamList.AddSqlParameter(New SqlParameter("@PortableMainID", SqlDbType.Int)).Value = DBNull.Value
                prmParamList.AddSqlParameter(New SqlParameter("@PortableSubID", SqlDbType.Int)).Value = DBNull.Value
                prmParamList.AddSqlParameter(New SqlParameter("@AssistantName", SqlDbType.NVarChar)).Value = DBNull.Value

                ' A single statement does the update or insert.
                .ExecuteScalar(strSQL, prmParamList)

            End With

            ' The form closes after a successful write, so both save-and-close and print end with
            ' the form closed.
            Close()

            Exit Sub

        Catch exEx As EtcDocException
            ' Failures are shown here and passed up as EtcDocException, so the callers stop
            ' after a failed save.
            Throw New EtcDocException

        Catch exDBEx As DBConcurrencyException
            ' A concurrency failure gets its own message text placed before the stack trace.
            gErrMsg("frmProxy - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & exDBEx.StackTrace, enmErrMsg.errStop, "")
            Throw New EtcDocException

        Catch ex As Exception
            gErrMsg("frmProxy - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New EtcDocException

        End Try
    End Sub
    ''' <summary>社員検索ボタン押下時イベント</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSearchStaff_Click(sender As Object, e As EventArgs) Handles btnSearchStaff.Click
        ' The search dialog is opened with enmForm._None for the current company.
        Go_FormStaffMstSearch(enmForm._None, gCompanyInfo.lngCompanyCD)
    End Sub

    ''' <summary>
    ''' 担当者情報画面呼出
    ''' </summary>
    ''' <param name="intFrom"></param>
    ''' <param name="lngCD"></param>
    ''' <remarks></remarks>
    Private Sub Go_FormStaffMstSearch(ByVal intFrom As enmForm, ByVal lngCD As Long)
        Try
            Dim frmTarget As frmAddStaffSearch = New frmAddStaffSearch

            frmTarget.FormInfo = intFrom
            frmTarget.CompanyCDInfo = gCompanyInfo.lngCompanyCD

            ' The dialog is modal, so its result can be read right after ShowDialog returns.
            frmTarget.ShowDialog()

            ' Only a confirmed choice changes the staff combo, which is set to the StaffCD of the
            ' chosen staff row.
            If Not frmTarget.IsCancel Then
                lngCD = frmTarget.StaffCDInfo
                Me.cmbPrivateID.SelectedValue = frmTarget.drStaffMstInfo("StaffCD")
            End If

            ' The dialog is disposed only after its result has been read.
            frmTarget.Dispose()

        Catch ex As Exception
            gErrMsg("frmEditEmployeeChangeNoticeName - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' 画面処理中断用例外
    ''' </summary>
    ''' <remarks></remarks>
    Private Class EtcDocException
        Inherits System.ApplicationException

        ''' <summary>
        ''' These constructors pass their arguments to ApplicationException.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Class
