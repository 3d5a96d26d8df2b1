' A small dialog that either adds a new document title row to TB_NewModModDocMain or renames an
' existing one. The caller sets btnEvent, and for a rename also pAttachCD and pDocTitle, before
' the form loads. The load handler reads them to switch the captions, and the save handler reads
' them to choose the SQL and parameters. On success the form closes; on any exception it reports
' the error and stays open.
Imports System.Data.SqlClient
Imports Aldevo.Extensions

Public Class frmNewModDocAdd
    Dim mclsDB As New clsDatabase
    Private mintEventValue As clsCommon.enmBtnEvent
    Private mlngAttachCD As Long
    Private mlngDocTitle As String

    WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            mintEventValue = Value
        End Set
    End Property

    WriteOnly Property pAttachCD() As Long
        Set(ByVal Value As Long)
            mlngAttachCD = Value
        End Set
    End Property

    WriteOnly Property pDocTitle() As String
        Set(ByVal Value As String)
            mlngDocTitle = Value
        End Set
    End Property

    Private Sub frmNewModDocAdd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only edit mode changes the form; any other mode keeps the designer's captions and an
        ' empty title box.
        If mintEventValue = clsCommon.enmBtnEvent._Edit Then
            txtNewTitle.Text = mlngDocTitle
            Label1.Text = "変更する書類名を入力してください"
            Me.Text = "書類名の変更"
            Me.AcceptButton = cmdSaveClose
        End If
    End Sub

    Private Sub cmdSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveClose.Click

        Try
            Dim mclsDB As New clsDatabase
            Dim strSearchSQL As String
            ' CInt throws OverflowException for values outside the Int32 range, and the general
            ' handler below reports it.
            Dim lngAttachCD As Integer = CInt(mlngAttachCD)

            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                strSearchSQL = "UPDATE TB_NewModModDocMain SET Title=@Title," &
                    "UpdateDate=@UpdateDate,CompanyCD=@CompanyCD,Entry=@Entry WHERE ID=@ID"
            Else
                ' On an empty table ISNULL yields 0, so the first ID is 1; if the highest ID is 7,
                ' the new row gets 8.
                strSearchSQL =
                    "insert into TB_NewModModDocMain(ID,Title,AddDate,CompanyCD,Entry,UpdateDate) " & vbCrLf &
                    "                                            select ISNULL(MAX(ID),0)+1,@Title,@AddDate,@CompanyCD,@Entry,@UpdateDate from TB_NewModModDocMain WITH (UPDLOCK, HOLDLOCK)"

                ' New rows take their number in the insert itself, which holds a lock on the
                ' table. The ID passed in through pAttachCD is only used when editing.
            End If

            Dim sqlParams As New List(Of SqlParameter)
            sqlParams.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = lngAttachCD
            ' A blank title box stores the fixed default name instead of an empty string.
            sqlParams.AddSqlParameter(New SqlParameter("@Title", SqlDbType.NVarChar)).Value = IIf(txtNewTitle.Text = String.Empty,
                                                                                "新規書類",
                                                                                txtNewTitle.Text)
            '新規の場合ADDする
            If mintEventValue = clsCommon.enmBtnEvent._Add Then
                sqlParams.AddSqlParameter(New SqlParameter("@AddDate", SqlDbType.DateTime)).Value = DateTime.Now()
            End If
            '新規・訂正とも更新日をセット
            sqlParams.AddSqlParameter(New SqlParameter("@UpdateDate", SqlDbType.DateTime)).Value = DateTime.Now()
            '起票者　※本来は必要だがユーザー名がない為仮で１を設定
            Const intEntry As Integer = 1
            sqlParams.AddSqlParameter(New SqlParameter("@Entry", SqlDbType.NVarChar)).Value = intEntry
            '会社CD
            sqlParams.AddSqlParameter(New SqlParameter("@CompanyCD", SqlDbType.Int)).Value = gCompanyInfo.lngCompanyCD

            ' The scalar result is ignored; reaching Close means the statement ran without
            ' throwing.
            mclsDB.ExecuteScalar(strSearchSQL, sqlParams)
            Me.Close()

        Catch exDBEx As DBConcurrencyException
            ' Concurrency failures get the shared concurrency message ahead of the stack trace;
            ' every other exception reports only its trace.
            Call gErrMsg("frmNewModDocAdd - cmdSaveClose_Click",
                         gstrDBConcurrencyException & vbNewLine & exDBEx.StackTrace,
                         enmErrMsg.errStop,
                         "")
        Catch ex As Exception
            Call gErrMsg("frmNewModDocAdd - cmdSaveClose_Click",
                         ex.StackTrace,
                         enmErrMsg.errStop,
                         "")
        End Try

    End Sub

    ''' <summary>
    ''' Closes without saving anything.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

End Class
