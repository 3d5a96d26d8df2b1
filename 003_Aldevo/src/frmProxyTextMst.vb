' Edits or creates one row of TB_ProxyTextMst, which holds a title and two proxy texts keyed by
' ProxyTextCD. The caller sets btnEvent and lngProxyTextCDInfo before the form loads. In edit
' mode, Load reads the row into mds and binds the three text boxes to it; otherwise the boxes
' start empty. Save & Close writes the box contents back with an UPDATE in edit mode or an INSERT
' otherwise. Failures are reported through gErrMsg and then turned into the private
' ProxyTextMstException, which the handlers catch to close the form or keep it open without a
' second message.
Option Explicit On

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class frmProxyTextMst
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase

    Dim mdrv As DataRowView
    Dim mds As New DataSet

    ''' <summary>
    ''' OleDb binds ? placeholders by position, so the single parameter added in Set_AllData fills
    ''' this one whatever its name.
    ''' </summary>
    Dim mstrProxyTextMstSQL As String = "SELECT TB_ProxyTextMst.*" & _
        " FROM TB_ProxyTextMst" & _
        " WHERE TB_ProxyTextMst.ProxyTextCD = ?"

    Dim mblnLoad As Boolean = True
    Dim mblnDeleteMsgFlg As Boolean = True

    Private mlngID As Long
    Private mlngProxyTextCD As Long
    ''' <summary>
    ''' Any value other than _Edit makes the form act as a new entry: nothing is loaded and
    ''' Exec_Save inserts.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent


    Public Property IDInfo() As Long
        Get
            Return Me.mlngID
        End Get
        Set(ByVal Value As Long)
            Me.mlngID = Value
        End Set
    End Property
    Public Property lngProxyTextCDInfo() As Long
        Get
            Return Me.mlngProxyTextCD
        End Get
        Set(ByVal Value As Long)
            Me.mlngProxyTextCD = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only and read only during Load, so it must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            Me.mintEventValue = Value
        End Set
    End Property


    Private Sub frmProxyTextMst_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Lets the form see key presses before the focused control, so KeyDown can turn Enter into
        ' Tab.
        Me.KeyPreview = True
        Try
            '変更イベントだったら
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' Order matters: Set_Bindings reads mds.Tables(0), which exists only after
                ' Set_AllData has filled mds. If the fill failed there is no table, so binding
                ' throws ProxyTextMstException and the form closes.
                Call Set_AllData()
                Call Set_Bindings()
                Call Set_DataSetTableData()
            End If

            mblnLoad = False

        Catch expProxyTextMst As ProxyTextMstException
            Call Me.Close()

        Catch ex As Exception
            Call gErrMsg("frmProxyTextMst - frmProxyTextMst_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Call Me.Close()
        End Try

    End Sub

    Private Sub frmProxyTextMst_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter keeps its normal behaviour inside txtProxyText; in every other control it
            ' moves focus forward like Tab.
            If txtProxyText.Focused Then
                Exit Sub
            End If

            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frmProxyTextMst - frmProxyTextMst_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Call Exec_Save()
            ' Close runs only if Exec_Save returns. A failed save throws ProxyTextMstException,
            ' which is swallowed below so the form stays open with the user's text.
            Call Me.Close()

        Catch ProxyTextMstException As ProxyTextMstException
        Catch ex As Exception
            Call gErrMsg("frmProxyTextMst - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click

        Dim enmMB As enmMsgbox

        Try
            enmMB = enmMsgbox.msgQuestion
            ' Closes only when the user confirms; nothing in the boxes is written back.
            If gMsgbox(enmMB, gstrCancelClose, gstrCancelCloseTitle) = True Then
                Call Me.Close()
            End If

        Catch ex As Exception
            Call gErrMsg("frmProxyTextMst - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Set_AllData()
        Dim cn As OleDbConnection = New OleDbConnection
        Dim da As OleDbDataAdapter = New OleDbDataAdapter

        Try
            'DB接続
            cn.ConnectionString = gstrCon
            'SQL
            da.SelectCommand = New OleDbCommand(mstrProxyTextMstSQL, cn)
            'パラメータ設定
            Dim param1 As OleDbParameter = New OleDbParameter("@ProxyTextCD", Me.lngProxyTextCDInfo)
            da.SelectCommand.Parameters.Add(param1)
            ' Clearing first stops rows from an earlier fill piling up. A code with no matching
            ' row leaves the table empty and the bound boxes blank.
            mds.Clear()
            da.Fill(mds)

        Catch ex As Exception
            Call gErrMsg("frmCompanyInfo - Set_AllData", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
    Private Sub Set_Bindings()
        Try
            ' Simple bindings show the table's current row, which is the first row after the fill.
            txtTitle.DataBindings.Add(New Binding("Text", mds.Tables(0), "Title", True))
            txtProxyText.DataBindings.Add(New Binding("Text", mds.Tables(0), "ProxyText", True))
            txtProxyText2.DataBindings.Add(New Binding("Text", mds.Tables(0), "ProxyText2", True))
        Catch ex As Exception
            Call gErrMsg("frmProxyTextMst - Set_Bindings", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New ProxyTextMstException
        End Try
    End Sub
    Private Sub Set_DataSetTableData()
        Try
            '変更イベントだったら
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then

            Else

            End If

        Catch ProxyTextMstException As ProxyTextMstException
            Throw New ProxyTextMstException
        Catch ex As Exception
            Call gErrMsg("frmProxyTextMst - Set_DataSetTableData", ex.StackTrace, enmErrMsg.errStop, "")

            Throw New ProxyTextMstException
        End Try
    End Sub

    Private Sub Exec_Save()

        Dim cn As OleDbConnection = New OleDbConnection
        Dim mTrans As OleDbTransaction

        cn.ConnectionString = gstrCon
        Call mclsDB.dbConnect(cn)
        ' The connection and transaction are opened outside the Try, so a failure here skips the
        ' rollback and reaches cmdSaveClose_Click as an ordinary exception, keeping the form open.
        mTrans = cn.BeginTransaction

        Try
            ' A new clsDatabase instance runs the statement, while the connection opened above is
            ' closed through the field instance in Finally.
            Dim mclsDB As clsDatabase = New clsDatabase
            Dim strSQL As String
            Dim lngRes As Integer = 0

            '変更イベントだったら
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                'SQL
                strSQL = "UPDATE TB_ProxyTextMst" &
                         " SET Title=@Title,ProxyText=@ProxyText,ProxyText2=@ProxyText2" &
                         " WHERE ProxyTextCD=@ProxyTextCD"
            Else
                'SQL
                strSQL = "insert into TB_ProxyTextMst(Title,ProxyText,ProxyText2,ProxyTextCD) values(@Title,@ProxyText,@ProxyText2,@ProxyTextCD)"
            End If
            Dim params As List(Of SqlParameter) = New List(Of SqlParameter)

            params.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = Me.txtTitle.Text
            params.AddSqlParameter(New SqlParameter("@ProxyText", SqlDbType.NVarChar)).Value = Me.txtProxyText.Text
            params.AddSqlParameter(New SqlParameter("@ProxyText2", SqlDbType.NVarChar)).Value = Me.txtProxyText2.Text
            ' SqlDbType.Int is 32-bit, so the Long code has to fit that range when it is sent.
            params.AddSqlParameter(New SqlParameter("@ProxyTextCD", SqlDbType.Int)).Value = Me.lngProxyTextCDInfo

            'SQL実行
            Call mclsDB.ExecuteScalar(strSQL, params)
        Catch Exception As DBConcurrencyException
            ' Rollback runs before Finally closes the connection, because the transaction needs
            ' the connection open.
            mTrans.Rollback()

            Call gErrMsg("frmProxyTextMst - Exec_Save",
                         gstrDBConcurrencyException & vbCrLf & Exception.StackTrace, enmErrMsg.errStop, "")

            Throw New ProxyTextMstException
        Catch ex As Exception
            mTrans.Rollback()
            Call gErrMsg("frmProxyTextMst - Exec_Save", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New ProxyTextMstException
        Finally
            Call mclsDB.dbClose(cn)
            cn.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Marker exception meaning the error has already been reported. Handlers catch it to close the
    ''' form or stay open without showing the error again.
    ''' </summary>
    Private Class ProxyTextMstException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String,
                       ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtProxyText2_TextChanged(sender As Object, e As EventArgs) Handles txtProxyText2.TextChanged

    End Sub
End Class
