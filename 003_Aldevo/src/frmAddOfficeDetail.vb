' Shows and edits the contract details of one office row in TB_OfficeMst, found by the office code
' and owning company code that the caller sets through the properties before the form loads. On
' load, Set_AllData fills the shared data set mds with an OLE DB query, and Set_DataSetTableData
' then copies its first row into the text boxes and check box, or blanks them when no row matched.
' The three contract date boxes open the date builder on click or Space, and Enter steps focus
' like Tab. Saving sends an UPDATE with SqlClient parameters through clsDatabase and closes the
' form. Load errors are reported first and then rethrown as AddOfficeDetailException, which makes
' Load close the form.
Option Explicit On

Imports GrapeCity.Win.MultiRow
Imports System.Data.OleDb
Imports Aldevo.Extensions
Public Class frmAddOfficeDetail

#Region "部品初期化"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Dim da As New OleDbDataAdapter
    Dim dt As New DataTable
    Dim mdrv As DataRowView
    ''' <summary>
    ''' Filled by Set_AllData and read by Set_DataSetTableData, so both steps share the same
    ''' Tables(0).
    ''' </summary>
    Dim mds As New DataSet
    ''' <summary>
    ''' OLE DB binds "?" placeholders by position, not by name, so parameters must be added with
    ''' OfficeCD first and BelongCompanyCD second.
    ''' </summary>
    Dim mstrAddOfficeSQL As String = "SELECT TB_OfficeMst.* From TB_OfficeMst WHERE TB_OfficeMst.OfficeCD = ? AND TB_OfficeMst.BelongCompanyCD = ?"

    ''' <summary>
    ''' Both codes must be set before the form loads, because Load queries with them at once and the
    ''' save uses them as its WHERE keys.
    ''' </summary>
    Private mlngCompanyCD As Long
    Private mlngOfficeCD As Long

#End Region

#Region " APP定義例外キャッチクラス定義 "

    '''-----------------------------------------------------
    ''' <summary>
    '''     APP定義例外キャッチクラス定義 </summary>
    '''-----------------------------------------------------
    Private Class AddOfficeDetailException
        Inherits System.ApplicationException
        ''' <summary>
        ''' Every throw site in this form reports the error through gErrMsg before throwing, so a
        ''' catcher closes the form or does nothing without a second message.
        ''' </summary>
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

#End Region

#Region "プロパティー設定"
    ''' <summary>
    ''' Write-only: the caller can supply the company code but cannot read it back.
    ''' </summary>
    Public WriteOnly Property CompanyCDInfo() As Long
        Set(ByVal value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    Public Property OfficeCDInfo() As Long
        Get
            Return mlngOfficeCD
        End Get
        Set(ByVal value As Long)
            mlngOfficeCD = value
        End Set
    End Property
#End Region

#Region " frmAddOfficeDetail_Load(): フォームが表示された時の処理 "
    Private Sub frmAddOfficeDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Set_AllData must run before Set_DataSetTableData, since the second method reads
        ' mds.Tables(0), which exists only after a successful Fill.
        Try
            'フォーム上の全てデータを設定します
            Set_AllData()
            Set_DataSetTableData()
            ' Lets the form's KeyDown handler see Space and Enter before the focused text box
            ' does.
            Me.KeyPreview = True
        Catch ex As AddOfficeDetailException
            Me.Close()

        Catch ex As Exception
            gErrMsg("frmAddOfficeDetail - frmAddOfficeDetail_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub
#End Region

#Region " Set_AllData(): ＤＢ処理をここにセットします "
    Private Sub Set_AllData()

        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Dim prm As OleDb.OleDbParameter

        Try

            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrAddOfficeSQL, cn)

            ' The names given here are ignored by OLE DB. Only the order of these two Add calls
            ' matches them to the placeholders.
            prm = New OleDbParameter("@OfficeCD", mlngOfficeCD)
            da.SelectCommand.Parameters.Add(prm)
            prm = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            da.SelectCommand.Parameters.Add(prm)

            Try
                ' Fill opens and closes the connection itself, so no explicit Open is needed here.
                da.Fill(mds)
            Catch ex As Exception
                gErrMsg("frmAddOfficeDetail - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
                Throw New AddOfficeDetailException
            End Try

            'DBＣｏｎｎ解放
        Finally
            ' Runs on success and on the rethrow, so the connection and adapter are released
            ' either way.
            cn.Dispose()
            da.Dispose()

        End Try
    End Sub
#End Region

#Region " Set_DataSetTableData(): データをセットする処理 "
    Private Sub Set_DataSetTableData()

        Try
            ' An empty result, such as an unknown office code, clears every field instead of
            ' failing.
            If mds.Tables(0).Rows.Count > 0 Then
                ' A null is checked first because a DBNull cannot be converted to Date. A set
                ' value is shown as a culture-dependent long date string, which the save later
                ' parses with IsDate.
                If IsDBNull(mds.Tables(0).Rows(0)("ContractDate")) = False Then
                    Dim dtmContractDate As Date = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("ContractDate"))
                    txtContractDate.Text = mclsCP.gvarNullToEmpty(dtmContractDate.ToLongDateString())
                End If

                If IsDBNull(mds.Tables(0).Rows(0)("ContractFrom")) = False Then
                    Dim dtmContractFrom As Date = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("ContractFrom"))
                    txtContractFrom.Text = mclsCP.gvarNullToEmpty(dtmContractFrom.ToLongDateString())
                End If

                If IsDBNull(mds.Tables(0).Rows(0)("ContractTo")) = False Then
                    Dim dtmContractTo As Date = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("ContractTo"))
                    txtContractTo.Text = mclsCP.gvarNullToEmpty(dtmContractTo.ToLongDateString())
                End If

                txtOwner.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Owner"))
                txtCountractPartner.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("CountractPartner"))
                txtOwner.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Owner"))
                txtUsedata.Text = mclsCP.gvarNullToEmpty(mds.Tables(0).Rows(0)("Used"))
                ' CBool turns the numeric value into the check state: zero gives False and any
                ' non-zero value gives True.
                chkAutoUpdate.Checked = CBool(mclsCP.gvarNullToZero(mds.Tables(0).Rows(0)("AutoUpdate")))
            Else
                txtOwner.Text = ""
                txtCountractPartner.Text = ""
                txtContractDate.Text = ""
                txtContractFrom.Text = ""
                txtContractTo.Text = ""
                txtOwner.Text = ""
                txtUsedata.Text = ""
                chkAutoUpdate.Checked = False
            End If
        Catch ex As Exception
            gErrMsg("frmAddOfficeDetail - Set_DataSetTableData", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddOfficeDetailException
        End Try
    End Sub
#End Region

#Region " frmAddOffice_KeyDown(): キーイベント処理"
    Private Sub frmAddOffice_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            ' Handled and SuppressKeyPress stop the space from being typed into the date box. The
            ' date builder opens for whichever of the three boxes has focus.
            If e.KeyCode = Keys.Space And (txtContractDate.Focused Or txtContractFrom.Focused Or txtContractTo.Focused) Then
                e.Handled = True
                e.SuppressKeyPress = True
                If txtContractDate.Focused = True Then
                    mclsCP.Set_DateBuilder(txtContractDate, 0, 1, False, clsCommon.enmCalendarType._JpDateStr)
                End If
                If txtContractFrom.Focused = True Then
                    mclsCP.Set_DateBuilder(txtContractFrom, 0, 1, False, clsCommon.enmCalendarType._JpDateStr)
                End If
                If txtContractTo.Focused = True Then
                    mclsCP.Set_DateBuilder(txtContractTo, 0, 1, False, clsCommon.enmCalendarType._JpDateStr)
                End If
            End If
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Enter is sent on as a Tab keystroke, so focus moves to the next control in tab
                ' order.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            ' With errResumeNext the error is reported and the form stays open.
            gErrMsg("frmAddOfficeDetail - frmAddOffice_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region "DateBuilder_Click():時間設定処理 "
    ''' <summary>
    ''' One handler serves all three date boxes; sender is passed on as the box to fill.
    ''' </summary>
    Private Sub DateBuilder_Click(sender As System.Object, e As System.EventArgs) Handles txtContractDate.Click, txtContractFrom.Click, txtContractTo.Click
        Try

            mclsCP.Set_DateBuilder(sender, 0, 1, False, clsCommon.enmCalendarType._JpDateStr)

        Catch ex As Exception
            gErrMsg("frmAddOfficeDetail - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Exit Sub
        End Try
    End Sub
#End Region

#Region " cmdClose_Click(): 画面を閉じる処理 "
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            ' 確認メッセージ
            Dim lngStyle As enmMsgbox = enmMsgbox.msgQuestion

            ' The form closes only when the question is confirmed. Nothing is saved on this path.
            If gMsgbox(lngStyle, mdlPublicDefinition.gstrCancelClose, mdlPublicDefinition.gstrCancelCloseTitle) Then
                Me.Close()
            End If
        Catch ex As Exception
            gErrMsg("frmAddOfficeDetail - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " cmdSaveClose_Click(): 登録ボタンをクリック時の処理 "
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim db As New clsDatabase
            Dim strSQL As String = ""

            ' It matches on the same two keys as the load query, so it updates the row that was
            ' shown.
            strSQL = "update TB_OfficeMst set Owner=@Owner,CountractPartner=@CountractPartner,ContractDate=@ContractDate,ContractFrom=@ContractFrom,ContractTo=@ContractTo,AutoUpdate=@AutoUpdate,Used=@Used where OfficeCD =@OfficeCD AND BelongCompanyCD=@BelongCompanyCD"


            Dim param As New List(Of SqlClient.SqlParameter)

            ' SqlClient binds these by name, so the order they are added in does not have to
            ' follow the SQL text.
            param.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD

            param.AddSqlParameter(New SqlClient.SqlParameter("@OfficeCD", SqlDbType.Int)).Value = mlngOfficeCD

            param.AddSqlParameter(New SqlClient.SqlParameter("@Owner", SqlDbType.NVarChar)).Value = txtOwner.Text

            param.AddSqlParameter(New SqlClient.SqlParameter("@CountractPartner", SqlDbType.NVarChar)).Value = txtCountractPartner.Text

            ' Text that IsDate rejects, including an empty box, is sent as DBNull and clears the
            ' column rather than failing conversion. A long date string that was shown at load
            ' passes the check and is sent as text for the DateTime parameter.
            param.AddSqlParameter(New SqlClient.SqlParameter("@ContractDate", SqlDbType.DateTime)).Value = IIf(IsDate(txtContractDate.Text), txtContractDate.Text, DBNull.Value)

            param.AddSqlParameter(New SqlClient.SqlParameter("@ContractFrom", SqlDbType.DateTime)).Value = IIf(IsDate(txtContractFrom.Text), txtContractFrom.Text, DBNull.Value)

            param.AddSqlParameter(New SqlClient.SqlParameter("@ContractTo", SqlDbType.DateTime)).Value = IIf(IsDate(txtContractTo.Text), txtContractTo.Text, DBNull.Value)

            param.AddSqlParameter(New SqlClient.SqlParameter("@Used", SqlDbType.NVarChar)).Value = txtUsedata.Text
            Dim autupdate As Boolean = False
            If chkAutoUpdate.Checked = True Then
                autupdate = True
            End If
            param.AddSqlParameter(New SqlClient.SqlParameter("@AutoUpdate", SqlDbType.Bit)).Value = autupdate


            ' The update is run through ExecuteScalar and its return value is not used. The form
            ' closes only if this call returns without an exception, so after a failure the
            ' entered values stay on screen.
            db.ExecuteScalar(strSQL, param)

            Me.Close()
        Catch ex As AddOfficeDetailException

        Catch ex As DBConcurrencyException
            ' Adds the fixed concurrency message ahead of the stack trace.
            Dim strMsg As String = gstrDBConcurrencyException & vbNewLine & ex.StackTrace
            gErrMsg("frmAddOfficeDetail - cmdSaveClose_Click", strMsg, enmErrMsg.errStop, "")

        Catch ex As Exception
            gErrMsg("frmAddOfficeDetail - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")

        End Try
    End Sub

#End Region

#Region " GetOfficeCD(): 新規時、事業所コードを取得 "
    ''' <summary>
    ''' Returns the highest OfficeCD plus one, or 1 for an empty table because ISNULL turns the null
    ''' MAX into 0. For example, a maximum of 12 gives 13.
    ''' </summary>
    Private Function GetOfficeCD() As Long

        Dim cmd As New OleDbCommand
        Dim cn As New OleDbConnection

        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn

            cmd.CommandText = "SELECT ISNULL(MAX(OfficeCD),0)+1 FROM TB_OfficeMst"

            ' The command needs an open connection before ExecuteScalar, unlike the adapter Fill
            ' above.
            mclsDB.dbConnect(cn)

            Return CLng(cmd.ExecuteScalar())

        Catch ex As Exception
            gErrMsg("frmAddOfficeDetail - GetOfficeCD", ex.StackTrace, enmErrMsg.errStop, "")
            'RAISE
            GetOfficeCD = 0

            Throw New AddOfficeDetailException
        Finally
            ' Closes and disposes the connection and the command whether the query succeeded or
            ' threw.
            mclsDB.dbClose(cn)
            cn.Dispose()
            cmd.Dispose()
        End Try

    End Function
#End Region

End Class
