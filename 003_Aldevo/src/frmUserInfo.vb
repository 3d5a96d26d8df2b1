' Shows a single user-information record for editing or collects values for a new one, and writes
' the result to the database. The btnEvent and IDInfo properties must be set before the form
' loads, because Load fetches data only in edit mode. In that mode Set_AllData fills the shared
' DataSet, Set_Bindings ties the controls to its first table, and Set_SubData refills the same
' table through an adapter that keeps a command builder, so the save button can push edits back
' with Update. In add mode no data is bound, and saving instead runs a parameterised INSERT built
' from the control values. UserInfoException signals an error that has already been reported, so
' callers only close the form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions
Public Class frmUserInfo
#Region "プロパティ"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ''' <summary>
    ''' Holds the record for edit mode; its first table is the data source of
    ''' T_UserInfoBindingSource1.
    ''' </summary>
    Private mds As New DataSet
    ''' <summary>
    ''' Replaced in Set_SubData by an adapter with generated commands; cmdSaveClose_Click calls
    ''' Update on it, so edit-mode saving depends on Set_SubData having run.
    ''' </summary>
    Private da As New OleDbDataAdapter
    Private objCon As New OleDbConnection
    ''' <summary>
    ''' Kept as a field so the generated update commands stay tied to the adapter used when saving.
    ''' </summary>
    Private bd As OleDbCommandBuilder
    ''' <summary>
    ''' The ID is appended in quotes by the callers, e.g. mlngID = 42 gives "... WHERE ID ='42'".
    ''' </summary>
    Private mstrUserInfoSQL As String = "SELECT TB_UserInfo.* From TB_UserInfo WHERE ID ="
    Private mintEventValue As clsCommon.enmBtnEvent
    Private mlngID As Long 'ユーザー情報マスターのキー
#End Region
#Region "ユーザーエラー通知クラス"
    ''' <summary>
    ''' Thrown after gErrMsg has already shown the error, so handlers that catch it close or return
    ''' without a second message.
    ''' </summary>
    Private Class UserInfoException
        Inherits System.ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, _
                       ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#End Region
#Region "プロパティ"
    ''' <summary>
    ''' Write-only mode switch; only the _Edit value makes Load fetch and bind data, and the save
    ''' button treats every other value as an insert.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property
    Public Property IDInfo() As Long
        Get
            Return mlngID
        End Get
        Set(ByVal Value As Long)
            mlngID = Value
        End Set
    End Property
#End Region
#Region "フォームの初期処理"
    Private Sub frmUserInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown handler see Enter before the focused control does.
        Me.KeyPreview = True
        Try
            ' Order matters: the table must be filled before binding, and Set_SubData then swaps
            ' in the adapter used for saving.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                'キー情報をもとにユーザー情報の全情報を取得
                Set_AllData()
                Set_Bindings()
                Set_SubData()
            End If
        Catch ex As UserInfoException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmUserInfo - frmUserInfo_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
#End Region
#Region "ID情報をもとにユーザー情報の全情報を取得"
    Private Sub Set_AllData()
        ' These locals hide the fields of the same names, so the adapter kept for saving is not
        ' touched here and these are disposed in Finally.
        Dim objCon As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Try
            objCon.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrUserInfoSQL & "'" & mlngID & "'", objCon)
            ' The adapter opens and closes the connection itself during Fill, and the rows go into
            ' the shared DataSet.
            da.Fill(mds)
        Catch ex As Exception
            gErrMsg("frmUserInfo - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New UserInfoException
        Finally
            objCon.Dispose()
            da.Dispose()
        End Try
    End Sub
#End Region
#Region "[Enterキー]=[Tabキー]＝項目移動"
    Private Sub frmUserInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Marks the key as handled before sending Tab, so Enter moves focus to the next
                ' control instead of reaching the control.
                e.Handled = True
                Call Windows.Forms.SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmUserInfo - frmUserInfo_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region
#Region "[キャンセル]ボタン押下時  データベース更新はされていません"
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closes only when the confirmation returns true; no data is written on this path.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Close()
        End If
    End Sub
#End Region
#Region "構造体リストのメンバーとフォームのコントロールとの関連付け（バインド）"
    Private Sub Set_Bindings()
        Try
            ' Uses the table Set_AllData filled; Tables(0) fails if Fill created no table, and
            ' that is reported and turned into UserInfoException.
            T_UserInfoBindingSource1.DataSource = mds.Tables(0)
            ' OnValidation writes a control's value into the row only when the control validates,
            ' which is why saving calls EndEdit first; String.Empty is shown for null fields.
            txtUserNM.DataBindings.Add("Text", T_UserInfoBindingSource1, "UserNM", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtZipCD.DataBindings.Add("Text", T_UserInfoBindingSource1, "ZipCD", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtAddress1.DataBindings.Add("Text", T_UserInfoBindingSource1, "Address1", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtAddress2.DataBindings.Add("Text", T_UserInfoBindingSource1, "Address2", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtDaihyouNM.DataBindings.Add("Text", T_UserInfoBindingSource1, "DaihyouNM", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtMemberNo1.DataBindings.Add("Text", T_UserInfoBindingSource1, "MemberNo1", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtDaihyouKana.DataBindings.Add("Text", T_UserInfoBindingSource1, "DaihyouKana", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtDaihyouExecutive.DataBindings.Add("Text", T_UserInfoBindingSource1, "DaihyouExecutive", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtTel.DataBindings.Add("Text", T_UserInfoBindingSource1, "Tel", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtFax.DataBindings.Add("Text", T_UserInfoBindingSource1, "Fax", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtMail.DataBindings.Add("Text", T_UserInfoBindingSource1, "Mail", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtHomeAddress1.DataBindings.Add("Text", T_UserInfoBindingSource1, "HomeAddress1", True, DataSourceUpdateMode.OnValidation, String.Empty)
            txtHomeAddress2.DataBindings.Add("Text", T_UserInfoBindingSource1, "HomeAddress2", True, DataSourceUpdateMode.OnValidation, String.Empty)
            ' Check boxes bind their Checked state to the bit columns instead of Text.
            chkDaihyouExecutiveFlg.DataBindings.Add("Checked", T_UserInfoBindingSource1, "DaihyouExecutiveFlg", True, DataSourceUpdateMode.OnValidation, String.Empty)
            chkCorporateFlg.DataBindings.Add("Checked", T_UserInfoBindingSource1, "CorporateFlg", True, DataSourceUpdateMode.OnValidation, String.Empty)
        Catch ex As UserInfoException
            Throw New UserInfoException
        Catch ex As Exception
            gErrMsg("frmUserInfo - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New UserInfoException
        End Try
    End Sub
#End Region
#Region "バインドされていないマスターのデータ取得"
    Private Sub Set_SubData()
        Try
            ' In add mode nothing is fetched and the controls stay unbound.
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Try
                    ' Clears rows but keeps the table object, so the bindings from Set_Bindings
                    ' stay attached and the fill below does not add a second copy of the row.
                    mds.Clear()
                    objCon.ConnectionString = gstrCon
                    Dim sqlstr As String = mstrUserInfoSQL
                    sqlstr = sqlstr & "'" & mlngID & "'"
                    da = New OleDbDataAdapter(sqlstr, gstrCon)
                    ' Generates UPDATE, INSERT and DELETE commands from the SELECT, which
                    ' da.Update later needs.
                    bd = New OleDbCommandBuilder(da)
                    da.Fill(mds)
                    T_UserInfoBindingSource1.DataSource = mds.Tables(0)
                Catch ex As Exception
                    gErrMsg("frmUserInfo - Set_DataSetTableData", ex.StackTrace, enmErrMsg.errStop, "")
                    Throw New UserInfoException
                End Try
            End If
        Catch ex As UserInfoException
            ' Rethrows as it is, keeping the already-reported error from being reported again.
            Throw
        Catch ex As Exception
            gErrMsg("frmUserInfo - Set_SubData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New UserInfoException
        End Try
    End Sub
#End Region
#Region "[登録]ボタンをクリックすると「コンボやテキストボックス」の入力内容をデータベースに書込"
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim db = New clsDatabase
            ' Commits any pending control edit into the current row so Update or the INSERT sees
            ' the last value typed.
            T_UserInfoBindingSource1.EndEdit()
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Writes only rows changed since the fill; a DBConcurrencyException is raised when
                ' an update affects no row.
                da.Update(mds)
            Else
                Dim sqlstr As String

                ' Add path: a new row is built from the control values instead of the bound
                ' DataSet, which is empty in this mode.
                sqlstr = "insert into TB_UserInfo(UserNM,ZipCD,Address1,Address2,OldTel,OldFax,DaihyouNM,MemberNo,MemberNo1,DaihyouExecutive,DaihyouExecutiveFlg," & vbCrLf
                sqlstr += "                                              CorporateFlg,Tel,Fax,Mail,MfacMemberID,HomeAddress1,HomeAddress2,DaihyouKana,MfacMemberPass,DaihyouFlg) " & vbCrLf
                sqlstr += "                                       values(@UserNM,@ZipCD,@Address1,@Address2,@OldTel,@OldFax,@DaihyouNM,@MemberNo,@MemberNo1,@DaihyouExecutive,@DaihyouExecutiveFlg," & vbCrLf
                sqlstr += "                                              @CorporateFlg,@Tel,@Fax,@Mail,@MfacMemberID,@HomeAddress1,@HomeAddress2,@DaihyouKana,@MfacMemberPass,@DaihyouFlg)"
                Dim sqlcom As New List(Of SqlParameter)
                sqlcom.AddSqlParameter(New SqlParameter("@UserNM", SqlDbType.NVarChar)).Value = txtUserNM.Text        'ユーザー名
                sqlcom.AddSqlParameter(New SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = txtZipCD.Text          '郵便番号
                sqlcom.AddSqlParameter(New SqlParameter("@Address1", SqlDbType.NVarChar)).Value = txtAddress1.Text    '住所
                sqlcom.AddSqlParameter(New SqlParameter("@Address2", SqlDbType.NVarChar)).Value = txtAddress2.Text
                ' OldTel and OldFax receive the same text as Tel and Fax.
                sqlcom.AddSqlParameter(New SqlParameter("@OldTel", SqlDbType.NVarChar)).Value = txtTel.Text           'ＴＥＬ
                sqlcom.AddSqlParameter(New SqlParameter("@OldFax", SqlDbType.NVarChar)).Value = txtFax.Text           'ＦＡＸ
                sqlcom.AddSqlParameter(New SqlParameter("@Tel", SqlDbType.NVarChar)).Value = txtTel.Text           'ＴＥＬ　←OTELを作った時にＮＯＴ　ＮＵＬＬにしたため追加20200102
                sqlcom.AddSqlParameter(New SqlParameter("@Fax", SqlDbType.NVarChar)).Value = txtFax.Text           'ＦＡＸ　←OTELを作った時にＮＯＴ　ＮＵＬＬにしたため追加20200102
                sqlcom.AddSqlParameter(New SqlParameter("@Mail", SqlDbType.NVarChar)).Value = txtMail.Text            'メールアドレス

                sqlcom.AddSqlParameter(New SqlParameter("@DaihyouNM", SqlDbType.NVarChar)).Value = txtDaihyouNM.Text  '代表者名
                sqlcom.AddSqlParameter(New SqlParameter("@DaihyouKana", SqlDbType.NVarChar)).Value = txtDaihyouKana.Text  '代表者カナ
                ' MemberNo, MfacMemberID, MfacMemberPass and DaihyouFlg receive fixed values
                ' rather than form input.
                sqlcom.AddSqlParameter(New SqlParameter("@MemberNo", SqlDbType.Int)).Value = 0                        '登録番号  →削除するかもしれないが、①DBからMemberNoを削除するか、②0を入れるかする必要がある。0を代入。
                sqlcom.AddSqlParameter(New SqlParameter("@MemberNo1", SqlDbType.NVarChar)).Value = txtMemberNo1.Text
                sqlcom.AddSqlParameter(New SqlParameter("@DaihyouExecutive", SqlDbType.NVarChar)).Value = txtDaihyouExecutive.Text  '申請者欄の「行政書士」と変更する
                sqlcom.AddSqlParameter(New SqlParameter("@DaihyouExecutiveFlg", SqlDbType.Bit)).Value = chkDaihyouExecutiveFlg.Checked  '申請者欄の「行政書士」の文字を変更するか
                sqlcom.AddSqlParameter(New SqlParameter("@CorporateFlg", SqlDbType.Bit)).Value = chkCorporateFlg.Checked              '代理申請の場合は、代理人の欄に「ユーザー名」と「代表者名」の両方を記載する
                sqlcom.AddSqlParameter(New SqlParameter("@HomeAddress1", SqlDbType.NVarChar)).Value = txtHomeAddress1.Text     'テキストあり
                sqlcom.AddSqlParameter(New SqlParameter("@HomeAddress2", SqlDbType.NVarChar)).Value = txtHomeAddress2.Text
                sqlcom.AddSqlParameter(New SqlParameter("@MfacMemberID", SqlDbType.NVarChar)).Value = 0       'マネーフォーワード連携（登録しているメルアドをID） DBがINT型であるため0を代入。
                sqlcom.AddSqlParameter(New SqlParameter("@MfacMemberPass", SqlDbType.NVarChar)).Value = ""    'マネーフォーワード連携（会社IDとパスワードをセットで入れる）
                sqlcom.AddSqlParameter(New SqlParameter("@DaihyouFlg", SqlDbType.Int)).Value = 0              '代表者情報が利用できる場合は１を

                ' Runs the INSERT through clsDatabase with the parameter list; any returned value
                ' is not used.
                db.ExecuteScalar(sqlstr, sqlcom)
            End If
            ' Reached only when the write did not throw, so after an error the form stays open
            ' with the input intact.
            Me.Close()

        Catch ex As UserInfoException
        Catch ex As DBConcurrencyException
            gErrMsg("frmAddOffice - cmdSaveClose_Click", gstrDBConcurrencyException & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        Catch ex As Exception
            gErrMsg("frmAddOffice - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Checks the postal code when the box loses focus; empty text is skipped.
    ''' </summary>
    Private Sub txtZipCD_LostFocus(sender As Object, e As EventArgs) Handles txtZipCD.LostFocus
        Dim c_strCD As String = String.Empty
        If txtZipCD.Text <> "" Then
            ' InStr is 1-based, so the hyphen must be the fourth character: "123-4567" gives 4 and
            ' passes, while "1234567" gives 0 and the box is cleared after the message.
            If InStr(txtZipCD.Text, "-") <> 4 Then
                MsgBox("郵便番号は「123-5678」のようにハイフン区切りで入力してください。", , "入力値エラー")
                txtZipCD.Text = ""
            Else
                ' Passes the postal code box and the first address box to the shared helper, with
                ' an empty code string.
                mclsCP.Set_ZipAddress(sender, txtAddress1, c_strCD)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every change of the check box, including a change made by the data binding, so the
    ''' text box state follows the bound value.
    ''' </summary>
    Private Sub chkDaihyouExecutiveFlg_CheckedChanged(sender As Object, e As EventArgs) Handles chkDaihyouExecutiveFlg.CheckedChanged

        ' The text box can be edited only while the flag is checked, and the grey Control colour
        ' marks it as disabled.
        If chkDaihyouExecutiveFlg.Checked = True Then
            txtDaihyouExecutive.Enabled = True
            txtDaihyouExecutive.BackColor = SystemColors.Window
        Else
            txtDaihyouExecutive.Enabled = False
            txtDaihyouExecutive.BackColor = SystemColors.Control
        End If
    End Sub
End Class
