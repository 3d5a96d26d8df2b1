' Marks the company selected in the grid as deleted by setting its DelFlg, instead of removing the
' row. The Delete click asks for confirmation, runs the parameterized update keyed on the current
' row's CompanyCD, then reloads the search results. Failures are reported through GErrMsg rather
' than rethrown.
Imports Aldevo.Extensions

Partial Public Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

    Private Class CompanyInfoListException
        Inherits ApplicationException

        Public Sub New()
        End Sub
        ''' <summary>
        ''' 指定したエラーメッセージを使用して ApplicationException クラスの新しいインスタンスを初期化します。 
        ''' </summary>
        ''' <param name="message">このアプリケーションの例外を説明するエラー メッセージ。</param>
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        ''' <summary>
        ''' 指定したエラーメッセージと内部例外を使用して ApplicationException クラスの新しいインスタンスを初期化します。 
        ''' </summary>
        ''' <param name="message">例外を説明するエラー メッセージ。</param>
        ''' <param name="innerException">内部例外への参照。</param>
        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class


    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        Try
            ' The update reads CurrentRow, so an empty grid is skipped before any prompt.
            If dgvCompanyInfo.RowCount > 0 Then
                ' The update runs only when GMsgbox returns True for the warning.
                If GMsgbox(mdlMassage.enmMsgbox.msgWarning, "この顧客を削除しますか？", "") Then
                    Exec_CompanyInfoDelFlgUpdate()
                    ' Refreshes the grid after the flag update.
                    Call Set_SerachData()
                End If
            End If
        Catch ex As Exception
            Call GErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub Exec_CompanyInfoDelFlgUpdate()

        Try
            Dim obj As New clsDatabase
            Dim strSQL As String
            ' Parameters keep the CompanyCD cell value out of the SQL text.
            strSQL = "update TB_CompanyInfo Set DelFlg=@DelFlg where CompanyCD =@CompanyCD"
            Dim param As New List(Of System.Data.SqlClient.SqlParameter)()
            param.AddSqlParameter(
                New System.Data.SqlClient.SqlParameter("@DelFlg", SqlDbType.Bit)
            ).Value = True

            param.AddSqlParameter(
                New System.Data.SqlClient.SqlParameter("@CompanyCD", SqlDbType.NVarChar)
            ).Value = dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value
            obj.ExecuteScalar(strSQL, param)
        Catch ex As DBConcurrencyException
            Call GErrMsg("frmCompanyInfoList - Exec_CompanyInfoDelFlgUpdate", gstrDBConcurrencyException & vbNewLine & ex.StackTrace, enmErrMsg.errResumeNext, "")
        Catch ex As Exception
            Call GErrMsg("frmCompanyInfoList - Exec_CompanyInfoDelFlgUpdate", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

End Class
