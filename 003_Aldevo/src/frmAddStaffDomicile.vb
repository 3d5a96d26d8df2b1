' Edits one staff member's domicile: its zip code, city code and address. On load, Set_AllData
' reads the staff row from TB_STAFFMst into mds, and Set_Bindings binds three text boxes to that
' first table. Validating handlers check the zip and city code. A city picker dialog can fill in
' the code, and the save button writes the three values back by StaffCD. StaffCDInfo must be set
' before the form is shown, because the load query reads mlngStaffCD.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class frmAddStaffDomicile

    '書き換え変数
    Dim mclsCP As New clsCommonProc
    ''' <summary>
    ''' Holds the single table filled by Set_AllData; Set_Bindings binds to Tables(0), so the fill
    ''' must run first.
    ''' </summary>
    Dim mds As New DataSet
    ''' <summary>
    ''' OleDb matches "?" placeholders by position, not by name, so the one parameter added in
    ''' Set_AllData fills this slot.
    ''' </summary>
    Dim mstrAddStaffDomicileSQL As String = "SELECT DomicileZipCode,DomicileCityCode,Domicile,DomicileTel From TB_STAFFMst WHERE TB_StaffMst.StaffCD = ?"
    ''' <summary>
    ''' Zip text as it stood right after binding; validation asks for an address lookup only when
    ''' the zip differs from it.
    ''' </summary>
    Dim strBefZipCD As String = String.Empty
    ''' <summary>
    ''' Staff key used by both the load query and the update; it stays 0 unless StaffCDInfo is
    ''' assigned.
    ''' </summary>
    Dim mlngStaffCD As Long

    Public Property StaffCDInfo As Int64
        Get
            Return mlngStaffCD
        End Get
        Set(value As Int64)
            mlngStaffCD = value
        End Set
    End Property

    Private Sub frmAddStaffDomicile_Load(sender As Object,
                                       e As EventArgs) Handles MyBase.Load
        Try
            ' The data is filled before binding because Set_Bindings indexes mds.Tables(0).
            Call Set_AllData()

            Call Set_Bindings()

            'ZipCDデータバインド
            strBefZipCD = txtZipCD.Text

            ' Lets the form's KeyDown see Enter before the focused control does.
            KeyPreview = True

        Catch ex As AddStaffDomicileException
            ' The helper has already shown its error message, so the form just closes without a
            ' second one.
            Close()
        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - frmAddStaffDomicile_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Close()
        End Try
    End Sub

    Private Sub Set_AllData()
        '接続オブジェクト宣言
        Dim conn As New OleDbConnection
        'アダプター宣言
        Dim adpt As New OleDbDataAdapter
        Dim prm As OleDbParameter

        Try
            '接続文字列取得
            conn.ConnectionString = gstrCon
            adpt.SelectCommand = New OleDbCommand(mstrAddStaffDomicileSQL, conn)
            ' The name is only a label; because of positional matching, the value is what counts.
            prm = New OleDbParameter("@StaffCD", mlngStaffCD)
            adpt.SelectCommand.Parameters.Add(prm)
            'dataset mdsにadptを設定します
            adpt.Fill(mds)
        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddStaffDomicileException
        Finally
            ' Fill opens and closes the connection itself, so only disposal is left here.
            conn.Dispose()
            adpt.Dispose()
        End Try
    End Sub

    Private Sub Set_Bindings()
        Try
            txtZipCD.DataBindings.Add("Text", mds.Tables(0), "DomicileZipCode", True)
            txtCityCD.DataBindings.Add("Text", mds.Tables(0), "DomicileCityCode", True)
            txtAddress.DataBindings.Add("Text", mds.Tables(0), "Domicile", True)

            ' Fills the city name box for the loaded code; the return value is not used during
            ' load.
            mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text)

        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            ' Re-raised as the private type so Load closes the form without a second error
            ' message.
            Throw New AddStaffDomicileException
        End Try
    End Sub

    Private Sub txtZipCD_LostFocus(sender As Object,
                                    e As EventArgs) Handles txtZipCD.LostFocus

    End Sub
    Private Sub frmAddStaff_KeyDown(sender As Object,
                                    e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            'ENTERキー処理
            If e.KeyCode = Keys.Enter Then
                '次コントロールへのフォーカス移動
                e.Handled = True
                ' Enter is swallowed and turned into Tab, so Enter moves focus to the next
                ' control.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - frmAddStaff_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub NumericText_Validating(ByVal sender As Object,
                                    ByVal e As CancelEventArgs) Handles txtZipCD.Validating,
                                                                          txtCityCD.Validating
        Try
            ' sender is late-bound Object; only the zip and city-code boxes reach this handler.
            If sender.Name = txtZipCD.Name Then
                '郵便番号（数字３ケタ－数字４ケタ、ハイフン含んで8ケタ）
                If txtZipCD.Text <> "" Then
                    ' InStr is 1-based, so "123-4567" gives 4 and passes; "1234567" gives 0, and
                    ' the box is cleared instead of cancelling the event.
                    If InStr(txtZipCD.Text, "-") <> 4 Then
                        MsgBox("郵便番号は「123-5678」のようにハイフン区切りで入力してください。", MsgBoxStyle.OkOnly, "入力値エラー")
                        txtZipCD.Text = ""
                    Else
                        If strBefZipCD <> txtZipCD.Text Then
                            ' The address is looked up only when the zip has changed, so
                            ' re-leaving an unchanged zip keeps a hand-edited address.
                            mclsCP.Set_ZipAddress(sender, txtAddress, strBefZipCD)
                        End If
                    End If
                End If
            Else
                'テキストの書式チェック
                If mclsCP.Chk_TextFormat(sender.Text.ToString, clsCommon.enmFormatType._Numeric) Then
                    ' A True result from Chk_TextFormat keeps focus in the box.
                    e.Cancel = True
                    Exit Sub
                End If

                '市区町村コードでERR
                If sender.Name = txtCityCD.Name Then
                    If txtCityCD.Text.ToString = String.Empty Then
                        txtCityNMShow.Text = String.Empty
                        ' An empty city code is stored as "0", matching the value the save writes
                        ' for an empty box.
                        txtCityCD.Text = 0
                    ElseIf mclsCP.IsExistCityCD(txtCityCD.Text, txtCityNMShow.Text) Then
                        Call gMsgbox(enmMsgbox.msgStop, "そのコードに該当する市区町村は存在しません。", "")
                        e.Cancel = True
                    End If
                End If
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - NumericText_Validating", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub txtCityCD_DoubleClick(sender As Object,
                                               e As EventArgs) Handles txtCityCD.DoubleClick, btnCityCD.Click
        Try
            Dim frm As New frmMapCitySelect
            '呼び出し元IDセット
            frm.IniCityCD = txtCityCD.Text
            frm.IniCityNM = txtCityNMShow.Text
            ' The dialog is seeded with the current code and name, and both are read back after it
            ' closes, whatever button closed it.
            frm.ShowDialog()
            txtCityCD.Text = frm.IniCityCD
            txtCityNMShow.Text = frm.IniCityNM
            ' Forms shown with ShowDialog are not disposed on close, so this is done explicitly.
            frm.Dispose()
        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - txtOfficeCityCD_DoubleClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object,
                               e As EventArgs) Handles cmdClose.Click
        Dim enmMsgbox1 As mdlMassage.enmMsgbox
        Dim strMsg As String
        Dim strTitle As String
        Dim flgRes As Boolean
        Try
            'メッセージ設定
            enmMsgbox1 = mdlMassage.enmMsgbox.msgQuestion
            strMsg = gstrCancelClose
            strTitle = gstrCancelCloseTitle
            '該当するエラーメッセージを取得する
            flgRes = mdlMassage.gMsgbox(enmMsgbox1, strMsg, strTitle)
            gstrCancelCloseTitle = strTitle
            gstrCancelClose = strMsg
            If flgRes Then
                Me.Close()
            End If

        Catch ex As Exception
            Call gErrMsg("frmAddStaffDomicile - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    '**********************************************
    '       保存ボタンをクリックしたとき
    '**********************************************
    Private Sub cmdSaveClose_Click(sender As Object,
                                   e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim db As New clsDatabase
            Dim strSql As String
            '本籍
            strSql = "update TB_STAFFMst set DomicileZipCode=@DomicileZipCode,DomicileCityCode=@DomicileCityCode,
                                             Domicile=@Domicile WHERE StaffCD=@StaffCD"
            Dim sqlPrams As New List(Of SqlParameter)
            sqlPrams.AddSqlParameter(New SqlParameter("@DomicileZipCode", SqlDbType.NVarChar)).Value = txtZipCD.Text
            ' An empty city code becomes "0" so the Int parameter always gets a number.
            sqlPrams.AddSqlParameter(New SqlParameter("@DomicileCityCode", SqlDbType.Int)).Value = If(txtCityCD.Text = String.Empty, "0", txtCityCD.Text)
            sqlPrams.AddSqlParameter(New SqlParameter("@Domicile", SqlDbType.NVarChar)).Value = txtAddress.Text
            sqlPrams.AddSqlParameter(New SqlParameter("@StaffCD", SqlDbType.NVarChar)).Value = mlngStaffCD
            db.ExecuteScalar(strSql, sqlPrams)

            ' Reached only if the update did not throw; on error the message is shown and the form
            ' stays open with the edits.
            Me.Close()

        Catch ex As Exception            '例外が発生した時の処理
            Call gErrMsg("frmAddStaffDemicile - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Marks a load failure that has already been reported, so the Load handler can tell it apart
    ''' from other exceptions.
    ''' </summary>
    Private Class AddStaffDomicileException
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
End Class
