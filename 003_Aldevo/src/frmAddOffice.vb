Option Explicit On

Imports System.Data.OleDb
Imports Aldevo.Extensions
''' <summary>
''' Adds or edits one TB_OfficeMst row for one company. Callers set btnEvent and CompanyCDInfo, and
''' for an edit also OfficeCDInfo, before showing the form, because Load reads them.
''' </summary>
Public Class frmAddOffice

#Region "部品初期化"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    ''' <summary>
    ''' Filled only in Edit mode by Load, and holds at most the row matching both the office code
    ''' and the company code.
    ''' </summary>
    Dim mds As New DataSet
    ''' <summary>
    ''' OLE DB binds the two ? placeholders by position, so Load must add OfficeCD before
    ''' BelongCompanyCD.
    ''' </summary>
    Dim mstrAddOfficeSQL As String = "SELECT TB_OfficeMst.* From TB_OfficeMst WHERE TB_OfficeMst.OfficeCD = ? AND TB_OfficeMst.BelongCompanyCD = ?"

    Private mlngCompanyCD As Long
    Private mlngOfficeCD As Long
    ''' <summary>
    ''' Compared only with _Edit, so any other value is handled as an add.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent
    Private mintForm As clsCommon.enmForm = clsCommon.enmForm._None
#End Region

    ''' <summary>
    ''' GetOfficeCD throws this only after showing its own error, so cmdSaveClose_Click catches it
    ''' without a second message and the form stays open.
    ''' </summary>
    Private Class AddOfficeException
        Inherits System.ApplicationException
    End Class

#Region "プロパティー設定"
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal value As clsCommon.enmBtnEvent)
            mintEventValue = value
        End Set
    End Property

    Public WriteOnly Property CompanyCDInfo() As Long
        Set(ByVal value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    ''' <summary>
    ''' Set for edit; after an add it returns the new office code, which the caller selects.
    ''' </summary>
    Public Property OfficeCDInfo() As Long
        Get
            Return mlngOfficeCD
        End Get
        Set(ByVal value As Long)
            mlngOfficeCD = value
        End Set
    End Property

    Public WriteOnly Property FormInfo As clsCommon.enmForm
        Set(ByVal value As clsCommon.enmForm)
            mintForm = value
        End Set
    End Property
#End Region

    Private Sub frmAddOffice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Edit mode fills the controls from the stored row. Add mode disables cmdDetail, since
            ' a new office has no code until it is saved.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Dim cn As New OleDbConnection(gstrCon)
                Dim da As New OleDbDataAdapter(mstrAddOfficeSQL, cn)
                da.SelectCommand.Parameters.Add(New OleDbParameter("@OfficeCD", mlngOfficeCD))
                da.SelectCommand.Parameters.Add(New OleDbParameter("@BelongCompanyCD", mlngCompanyCD))
                da.Fill(mds)
                da.Dispose()
                cn.Dispose()
                ' If no row matches, the controls stay blank, but the label still shows the
                ' requested office code.
                If mds.Tables(0).Rows.Count > 0 Then
                    With mds.Tables(0).Rows(0)
                        txtOfficeNM.Text = mclsCP.gvarNullToEmpty(.Item("OfficeNM"))
                        txtOfficeNMKana.Text = mclsCP.gvarNullToEmpty(.Item("OfficeNMKana"))
                        ' A null flag becomes 0 and leaves the box unchecked; any nonzero value
                        ' checks it.
                        chkCentralOfficeFlg.Checked = CBool(mclsCP.gvarNullToZero(.Item("CentralOfficeFlg")))
                        txtZipCD.Text = mclsCP.gvarNullToEmpty(.Item("ZipCD"))
                        txtAddress1.Text = mclsCP.gvarNullToEmpty(.Item("Address1"))
                        txtAddress2.Text = mclsCP.gvarNullToEmpty(.Item("Address2"))
                        txtTel.Text = mclsCP.gvarNullToEmpty(.Item("Tel"))
                        txtFax.Text = mclsCP.gvarNullToEmpty(.Item("Fax"))
                    End With
                End If
                lblOfficeCDValue.Text = CStr(mlngOfficeCD)
            Else
                cmdDetail.Enabled = False
            End If
        Catch ex As Exception
            ' If loading fails, the error is reported and the form closes without showing any
            ' data.
            gErrMsg("frmAddOffice - frmAddOffice_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closes only when the user confirms, and unsaved input is discarded.
        If gMsgbox(enmMsgbox.msgQuestion, mdlPublicDefinition.gstrCancelClose, mdlPublicDefinition.gstrCancelCloseTitle) Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' 契約の詳細（所有者・契約期間）は事業所詳細登録で編集する
    ''' </summary>
    Private Sub cmdDetail_Click(sender As Object, e As EventArgs) Handles cmdDetail.Click
        ' The detail form gets the same company and office codes. It is shown modally and disposed
        ' once it closes.
        Dim frm As New frmAddOfficeDetail
        frm.CompanyCDInfo = mlngCompanyCD
        frm.OfficeCDInfo = mlngOfficeCD
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            Dim strSQL As String
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                ' In edit mode the office code is the one loaded, and the WHERE clause also
                ' requires the company code to match.
                strSQL = "update TB_OfficeMst set OfficeNM=@OfficeNM,OfficeNMKana=@OfficeNMKana,CentralOfficeFlg=@CentralOfficeFlg,ZipCD=@ZipCD,Address1=@Address1,Address2=@Address2,Tel=@Tel,Fax=@Fax where OfficeCD=@OfficeCD AND BelongCompanyCD=@BelongCompanyCD"
            Else
                strSQL = "INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,OfficeNMKana,CentralOfficeFlg,ZipCD,Address1,Address2,Tel,Fax) VALUES (@BelongCompanyCD,@OfficeCD,@OfficeNM,@OfficeNMKana,@CentralOfficeFlg,@ZipCD,@Address1,@Address2,@Tel,@Fax)"
                ' The new code must be fetched before the parameters are built, because @OfficeCD
                ' takes it. Keeping it in mlngOfficeCD is what lets OfficeCDInfo return it.
                mlngOfficeCD = GetOfficeCD()
            End If

            ' Both statements use all ten parameter names, so one list serves either. SqlClient
            ' parameters are matched by name, unlike the positional OLE DB query in Load.
            Dim param As New List(Of SqlClient.SqlParameter)
            param.AddSqlParameter(New SqlClient.SqlParameter("@BelongCompanyCD", SqlDbType.Int)).Value = mlngCompanyCD
            param.AddSqlParameter(New SqlClient.SqlParameter("@OfficeCD", SqlDbType.Int)).Value = mlngOfficeCD
            param.AddSqlParameter(New SqlClient.SqlParameter("@OfficeNM", SqlDbType.NVarChar)).Value = txtOfficeNM.Text
            param.AddSqlParameter(New SqlClient.SqlParameter("@OfficeNMKana", SqlDbType.NVarChar)).Value = txtOfficeNMKana.Text
            ' A checked box is stored as bit 1 and an unchecked one as 0, which Load reads back
            ' through the null-to-zero conversion.
            param.AddSqlParameter(New SqlClient.SqlParameter("@CentralOfficeFlg", SqlDbType.Bit)).Value = chkCentralOfficeFlg.Checked
            param.AddSqlParameter(New SqlClient.SqlParameter("@ZipCD", SqlDbType.NVarChar)).Value = txtZipCD.Text
            param.AddSqlParameter(New SqlClient.SqlParameter("@Address1", SqlDbType.NVarChar)).Value = txtAddress1.Text
            param.AddSqlParameter(New SqlClient.SqlParameter("@Address2", SqlDbType.NVarChar)).Value = txtAddress2.Text
            param.AddSqlParameter(New SqlClient.SqlParameter("@Tel", SqlDbType.NVarChar)).Value = txtTel.Text
            param.AddSqlParameter(New SqlClient.SqlParameter("@Fax", SqlDbType.NVarChar)).Value = txtFax.Text
            mclsDB.ExecuteScalar(strSQL, param)

            ' Reached only when the statement ran without an exception; on any error the form
            ' stays open with the input kept.
            Me.Close()
        Catch ex As AddOfficeException
        Catch ex As Exception
            gErrMsg("frmAddOffice - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Function GetOfficeCD() As Long
        Dim cn As New OleDbConnection
        Dim cmd As New OleDbCommand
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            ' The new code is the maximum plus one across all companies, not per BelongCompanyCD.
            ' For example, a maximum of 7 gives 8, and an empty table gives 0 + 1 = 1.
            cmd.CommandText = "SELECT ISNULL(MAX(OfficeCD),0)+1 FROM TB_OfficeMst"
            mclsDB.dbConnect(cn)
            Return CLng(cmd.ExecuteScalar())
        Catch ex As Exception
            gErrMsg("frmAddOffice - GetOfficeCD", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New AddOfficeException
        Finally
            ' Finally runs both after Return and after the throw, so the connection is closed on
            ' either path.
            mclsDB.dbClose(cn)
            cn.Dispose()
            cmd.Dispose()
        End Try
    End Function

End Class
