Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Win32

Partial Public Class frmApplyNetConvert
    Inherits System.Windows.Forms.Form

#Region "定数　変数宣言"


#End Region


#Region "メンバー変数"

#End Region

#Region "メソッド"
    ''' <summary>
    ''' 従業員マスター/シリアルNO取得
    ''' </summary>
    ''' <returns>シリアルNO</returns>
    ''' <remarks></remarks>
    Private Function GetStaffCD() As Long
        ' Opens and closes its own connection rather than joining a caller's transaction. The
        ' query returns one more than the largest StaffCD, or 1 when TB_StaffMst has no rows,
        ' because ISNULL turns the MAX of no rows into 0.
        Dim cmdStaff As New OleDbCommand
        Dim objCon As New OleDbConnection
        Dim strSQL As String = String.Empty
        Dim rtn As Long

        Try
            objCon.ConnectionString = gstrCon

            cmdStaff.Connection = objCon

            strSQL = "SELECT " & _
                        "ISNULL(MAX(StaffCD),0)+1 " & _
                    "FROM " & _
                        "TB_StaffMst"

            cmdStaff.CommandText = strSQL
            mclsDB.dbConnect(objCon)
            ' ExecuteScalar returns an Object that is converted implicitly to Long; with existing
            ' codes 1, 2 and 5 the result is 6.
            rtn = cmdStaff.ExecuteScalar()

        Catch ex As Exception
            ' After the error is reported, FrmApplyNetConvertException is thrown, so the caller
            ' gets an exception rather than the 0 assigned here.
            Call gErrMsg("frmCompanyInfo - GetStaffCD", ex.StackTrace, enmErrMsg.errStop, "")
            rtn = 0
            Throw New FrmApplyNetConvertException
        Finally
            ' The Finally block closes and disposes the connection and command whether the query
            ' succeeded or threw.
            mclsDB.dbClose(objCon)
            objCon.Dispose()
            cmdStaff.Dispose()
        End Try

        Return rtn
    End Function

    ''' <summary>
    ''' 事業所マスター/シリアルNO取得
    ''' </summary>
    ''' <returns>シリアルNO</returns>
    ''' <remarks></remarks>
    Private Function GetOfficeCD() As Long
        ' Follows the same pattern as GetStaffCD, but against OfficeCD in TB_OfficeMst: it returns
        ' MAX+1, or 1 for an empty table.
        Dim cmdOffice As New OleDbCommand
        Dim objCon As New OleDbConnection
        Dim strSQL As String = String.Empty
        Dim rtn As Long

        Try
            objCon.ConnectionString = gstrCon

            cmdOffice.Connection = objCon

            strSQL = "SELECT " & _
                        "ISNULL(MAX(OfficeCD),0)+1 " & _
                    "FROM " & _
                        "TB_OfficeMst"

            cmdOffice.CommandText = strSQL
            mclsDB.dbConnect(objCon)
            rtn = cmdOffice.ExecuteScalar()

        Catch ex As Exception
            Call gErrMsg("frmCompanyInfo - GetOfficeCD", ex.StackTrace, enmErrMsg.errStop, "")
            rtn = 0
            Throw New FrmApplyNetConvertException
        Finally
            mclsDB.dbClose(objCon)
            objCon.Dispose()
            cmdOffice.Dispose()
        End Try

        Return rtn
    End Function
    ''' <summary>
    ''' 取引先マスター/シリアルNO取得
    ''' </summary>
    ''' <returns>シリアルNO</returns>
    ''' <remarks></remarks>
    Private Function GetCompanyCD(ByVal oleTran As OleDbTransaction, ByVal objCon As OleDbConnection) As Long
        ' Runs on the caller's connection and transaction, so the caller must already have opened
        ' objCon and begun oleTran. The connection is never opened or closed here, and any
        ' exception reaches the caller unhandled.
        Dim cmdCompany As New OleDbCommand
        Dim rtn As Long = 0

        cmdCompany.Transaction = oleTran
        cmdCompany.Connection = objCon

        ' The next free CompanyCD is read inside the caller's transaction, so it sees rows that
        ' transaction has already inserted; for an empty table the result is 1.
        cmdCompany.CommandText = "SELECT ISNULL(MAX(CompanyCD),0)+1 FROM TB_CompanyInfo"
        rtn = cmdCompany.ExecuteScalar()

        cmdCompany.Dispose()

        Return rtn

    End Function
    ''' <summary>
    ''' 検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_SerachData()
        ' Rebuilds the search result in mds from the base company query plus the conditions taken
        ' from the search panels.
        Dim objCon As New OleDbConnection
        Dim adapter As New OleDbDataAdapter

        Dim strWhere As String = String.Empty

        Try
            objCon.ConnectionString = gstrCon

            adapter.SelectCommand = New OleDbCommand(mstrCpmpanyInfoSQL, objCon)

            ' The two mclsCP helpers receive the adapter together with panSearch and panS_Kana.
            ' The ORDER BY text and the cmbSort value are appended only after them, so the sort
            ' clause stays at the end of the command.
            Call mclsCP.Set_SearchWhereTextParameter_UseTag(panSearch, adapter, Me.Name)
            Call mclsCP.Set_SearchWhereTextParameterJapaneseAlphabet_UseTag(panS_Kana, adapter, "TRNkana")

            adapter.SelectCommand.CommandText += mstrCpmpanyInfoOrderby & cmbSort.SelectedValue
            ' mds is cleared before Fill so the new results replace earlier rows instead of adding
            ' to them.
            mds.Clear()

            adapter.Fill(mds)

        Catch ex As Exception
            ' Errors are reported with errResumeNext and are not rethrown, so a failed search
            ' leaves mds with whatever Fill loaded after the Clear.
            Call gErrMsg("frmApplyNetConvert - Set_SerachData", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            objCon.Dispose()
            adapter.Dispose()
        End Try

    End Sub
    ''' <summary>
    ''' 前方検索
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmCompanyInfo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Enter starts a search only when the focused control's direct parent is
                ' panSearch. Every Enter press is marked handled, whether or not a search ran.
                If Me.ActiveControl.Parent.Name = panSearch.Name Then
                    Call Set_SerachData()
                End If
                e.Handled = True
            End If
        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - frmCompanyInfo_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' フォーカスが外れたとき検索する（文字列が完全一致のため）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtS_CompanyCD.LostFocus, txtS_ShortNM.LostFocus, txtS_TEL.LostFocus, txtS_UserStaffNM.LostFocus, txtS_TRN.LostFocus, txtS_OfficeCityCD.LostFocus
        ' Each of the six search text boxes reruns the full search when it loses focus.
        Call Set_SerachData()
    End Sub

#Region "Event"

#End Region


    ''' <summary>
    ''' コピー元のフォルダの配下のフォルダ、ファイルすべてコピー
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub backUp()
        Dim p As System.Diagnostics.Process
        Dim strSourceFolder As String
        Dim strDestFolder As String

        ' The DBBackup folder under AppPath is created if it is missing, before the backup tool
        ' runs.
        If Not IO.Directory.Exists(AppPath & "\DBBackup") Then
            IO.Directory.CreateDirectory(AppPath & "\DBBackup")
        End If

        Call gLog("frmLogin_Load-バックアップ実行-")

        ' Starts DBBackUp.exe from AppPath with the "/bg" argument and blocks the calling thread
        ' until the process exits.
        p = Process.Start(IO.Path.Combine(AppPath, "DBBackUp.exe"), "/bg")
        p.WaitForExit()

        strSourceFolder = "C:\Aldevo"
        strDestFolder = AppPath & "\DBBackup"

        ' Records the DBBackup folder as BackUpPath under the Config subkey of gRegKeyBase.
        Registry.SetValue(gRegKeyBase & "\Config\", "BackUpPath", strDestFolder)

    End Sub

    'SQLを実行
    Private Function mstrDoSQL(ByVal strSQL As String, ByVal cmd As OleDbCommand,
                                     ByVal objCon As OleDbConnection) As String

        ' Returns an empty string on success, or "インポート文エラー:" followed by the failing SQL.
        ' Exceptions are swallowed, so callers must check the returned text. The statement runs as
        ' a new command on objCon.
        Dim rtn As String = String.Empty

        Try
            cmd = New OleDbCommand(strSQL, objCon)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            rtn = "インポート文エラー:" & strSQL
        End Try
        Return rtn

    End Function

    '値を取得
    Private Function mValue(ByVal dtTable As DataTable, ByVal strValue As String,
                                 ByVal FieldName As String)

        ' Turns a raw string into SQL literal text based on the DataType of the column named
        ' FieldName. The column scan sits inside the row loop, so a table with no rows, or with no
        ' such column, yields the empty string.
        Dim rtn As Object = String.Empty

        Try

            For Each row As DataRow In dtTable.Rows
                For Each cell As DataColumn In dtTable.Columns
                    If cell.ColumnName = FieldName Then
                        Select Case cell.DataType.ToString
                            Case System.Type.GetType("System.DateTime").ToString
                                If strValue <> String.Empty Then
                                    Dim dt As Date
                                    If Date.TryParse(strValue, dt) Then
                                        ' A parsed date is formatted by DatetoEuDateStr and
                                        ' quoted, and a result of '0001/01/01' becomes Null. Empty
                                        ' or unparseable text also becomes Null.
                                        rtn = "'" & mclsCP.DatetoEuDateStr(CDate(strValue)) & "'"
                                        If rtn = "'0001/01/01'" Then rtn = "Null"
                                    Else
                                        rtn = "Null"
                                    End If

                                Else
                                    rtn = "Null"
                                End If
                            Case System.Type.GetType("System.String").ToString
                                If Len(strValue) > 0 Then
                                    ' Single quotes are removed rather than escaped, so O'Neil
                                    ' becomes 'ONeil'. The text is then cut at its first null
                                    ' character, so "AB" & vbNullChar & "C" gives 'AB'.
                                    strValue = Replace(strValue, "'", "")
                                End If
                                If InStr(strValue, Microsoft.VisualBasic.vbNullChar) > 0 Then
                                    strValue = Strings.Left(strValue, InStr(strValue, Microsoft.VisualBasic.vbNullChar) - 1)

                                End If
                                rtn = "'" & strValue & "'"
                            Case System.Type.GetType("System.Boolean").ToString
                                ' Only the text "True" gives -1; any other value, including an
                                ' empty string, gives 0.
                                If strValue = "True" Then
                                    rtn = -1
                                Else
                                    rtn = 0
                                End If
                            Case Else
                                ' All other column types go through gvarEmptyToZero and are
                                ' returned without quotes.
                                rtn = mclsCP.gvarEmptyToZero(strValue)
                        End Select
                        Return rtn
                    End If
                Next
            Next
        Catch ex As Exception
            ' Failures are reported with errStop, and the value returned is whatever rtn held at
            ' that point.
            Call gErrMsg("mdlOtherSoft - mValue", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try

        Return rtn

    End Function
#End Region

#Region "独自にインポート並んでいる請求書の処理を入れる　文字列判定"
    ''' <summary>
    ''' 全部をインポートする処理　取引先マスタ　を選択してインポートをクリックする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAllImport_Click(sender As Object, e As EventArgs) Handles cmdAllImport.Click
        '全てのデータをインポートする処理
        If Not gMsgbox(enmMsgbox.msgQuestion, "全てのデータをインポートします。" & vbCrLf & "現在入力されている既存のデータ上書きされず、追加されます。" & vbCrLf &
                                "よろしいですか？", "全てのテーブルをインポート") Then
            Exit Sub
        End If

        ' PerformClick runs the click handlers synchronously, so mblnAll is True only while
        ' cmdCheckTrue's handler and then cmdSelectImport's handler run, in that order.
        mblnAll = True
        Me.cmdCheckTrue.PerformClick()
        Me.cmdSelectImport.PerformClick()
        mblnAll = False
    End Sub
#End Region

    ''' <summary>
    ''' A private ApplicationException subclass offering the three usual constructors: none, a
    ''' message, or a message with an inner exception.
    ''' </summary>
    Private Class CompanyInfoListException
        Inherits ApplicationException

        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Thrown by GetStaffCD and GetOfficeCD after they report their own error, so callers can stop
    ''' their processing instead of using a code of 0.
    ''' </summary>
    Private Class FrmApplyNetConvertException
        Inherits ApplicationException

        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
End Class
