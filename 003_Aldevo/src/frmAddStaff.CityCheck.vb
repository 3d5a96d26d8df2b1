' Looks up a prefecture name by code in T_PrefMst and returns it through the ByRef string,
' alongside a nested exception type. The result is True when no row matches or the query fails,
' and False when a name was found.
Imports System.Data.OleDb
Imports VBReport8
Imports VBReport8.Shared

Partial Public Class frmAddStaff
    Inherits Form

#Region "フィールド"

#Region "モジュール内クラス変数"

#End Region

#End Region

#Region "関数"

    ''' <summary>
    ''' 都道府県名存在チェック
    ''' </summary>
    ''' <param name="objCityCD"></param>
    ''' <param name="strCityNM"></param>
    ''' <returns></returns>
    Public Function IsExistPrefectureCD(objCityCD As Object, ByRef strCityNM As String)

        Dim objOleDBCommand As New OleDbCommand
        Dim objOleDBConnection As New OleDbConnection
        Dim objOleDBParameter As OleDbParameter    'パラメータ用
        Dim objSqlRetValue As Object
        Dim isErrFlg As Boolean = False

        Try
            'OleDBコネクション
            objOleDBConnection.ConnectionString = gstrCon
            objOleDBCommand.Connection = objOleDBConnection
            ' OleDb binds parameters by position, so the single parameter added below fills the ?
            ' whatever its name.
            objOleDBCommand.CommandText = "SELECT PrefNM FROM T_PrefMst WHERE PrefCD = ?" 'SQL文

            'パラメータ
            objOleDBParameter = New OleDbParameter(
                    "@PrefCD", objCityCD.ToString)
            objOleDBCommand.Parameters.Add(objOleDBParameter)

            mclsDB.dbConnect(objOleDBConnection)

            objSqlRetValue = objOleDBCommand.ExecuteScalar()

            ' ExecuteScalar gives Nothing when no row matches, so an unknown code yields an empty
            ' name and True.
            If objSqlRetValue Is Nothing Then
                strCityNM = String.Empty
                Return True
            Else
                strCityNM = objSqlRetValue.ToString
                Return False
            End If
        Catch myException As Exception
            gErrMsg("frmAddStaff - IsExistCityCD", myException.StackTrace, enmErrMsg.errResumeNext, "")
            ' On this path strCityNM keeps the caller's value, and execution falls through to
            ' return True.
            isErrFlg = True
        Finally
            ' Finally runs even after the Returns above, so the connection and command are
            ' released on every path.
            mclsDB.dbClose(objOleDBConnection)

            objOleDBConnection.Dispose()
            objOleDBCommand.Dispose()
        End Try
        Return isErrFlg
    End Function

#End Region

#Region "例外クラス"

    ''' <summary>
    ''' Each constructor only forwards its arguments to ApplicationException.
    ''' </summary>
    Private Class AddStaffException
        Inherits ApplicationException

        Public Sub New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

#End Region

End Class
