' Connects to a Jet database over OLE DB and runs SQL against it, then fills a grid with the
' tables to convert and builds SQL literal text for imported values. The expected order is
' Connect, then optionally BeginTransaction, then any number of ExecuteSql calls, then
' CommitTransaction or RollbackTransaction, then Disconnect. All of these share _con and _trn.
' Each failure is rethrown wrapped in an exception whose message names the method, with the
' original kept as the inner exception.
Imports System.Data.OleDb


Partial Public Class frmMdbConv
    Inherits System.Windows.Forms.Form


    Public Sub Connect(Optional ByVal dsn As String = "", Optional ByVal tot As Integer = -1, Optional ByVal strmdbPath As String = "")
        Try
            ' The connection object is created once and reused, so later calls only replace its
            ' connection string before opening again.
            If _con Is Nothing Then
                _con = New OleDbConnection()
            End If

            Dim cs As String = ""

            cs &= "Provider=Microsoft.Jet.OLEDB.4.0"

            cs &= ";Data Source=" & strmdbPath

            ' A negative tot, the default, leaves the timeout out so the provider default applies;
            ' for example tot = 30 appends ";Connect Timeout=30".
            If tot > -1 Then
                cs &= ";Connect Timeout=" + tot.ToString()
            End If

            _con.ConnectionString = cs

            _con.Open()
        Catch ex As Exception
            Throw New Exception("Connect Error", ex)
        End Try
    End Sub

    Public Sub Disconnect()
        Try
            _con.Close()
        Catch ex As Exception
            Throw New Exception("Disconnect Error", ex)
        End Try
    End Sub

    Public Function ExecuteSql(ByVal sql As String, Optional ByVal tot As Integer = -1) As DataTable

        Dim dt As New DataTable

        Try
            ' Passing _trn enlists the command in the open transaction; when _trn is Nothing the
            ' command runs outside any transaction.
            Dim cmd As New OleDbCommand(sql, _con, _trn)

            If tot > -1 Then
                cmd.CommandTimeout = tot
            End If

            Dim da As New OleDbDataAdapter(cmd)
            ' Fill gives back the rows for a query; for statements that return no rows the
            ' returned table is simply empty.
            da.Fill(dt)
            da.Dispose()
            cmd.Dispose()
        Catch ex As Exception
            Throw New Exception("ExecuteSql Error", ex)
        End Try

        Return dt

    End Function

    Public Sub BeginTransaction()
        Try
            ' Only one transaction is tracked, because this overwrites _trn.
            _trn = _con.BeginTransaction()
        Catch ex As Exception
            Throw New Exception("BeginTransaction Error", ex)
        End Try
    End Sub

    Public Sub CommitTransaction()
        Try
            If Not _trn Is Nothing Then
                _trn.Commit()
            End If
        Catch ex As Exception
            Throw New Exception("CommitTransaction Error", ex)
        Finally
            ' _trn is cleared even when Commit throws, so later ExecuteSql calls run without a
            ' transaction.
            _trn = Nothing
        End Try
    End Sub

    Public Sub RollbackTransaction()
        Try
            If Not _trn Is Nothing Then
                _trn.Rollback()
            End If
        Catch ex As Exception
            Throw New Exception("RollbackTransaction Error", ex)
        Finally
            ' As in CommitTransaction, _trn is always cleared so a failed rollback does not leave
            ' a stale transaction behind.
            _trn = Nothing
        End Try
    End Sub

    Private Sub frmMdbConv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The default source path depends on whether the OS is 64-bit; the user can change it
            ' with cmdPathBuild2Data.
            If Environment.Is64BitOperatingSystem = True Then
                txtPathBuild2Data.Text = "C:\Program Files (x86)\Build2\Build2_be.mdb"
            Else
                txtPathBuild2Data.Text = "C:\Program Files\Build2\Build2_be.mdb"
            End If

            Dim objConnection As New OleDbConnection
            Dim objAdapter As OleDbDataAdapter
            Dim NextDataSet As New DataSet("TABLEDATA")
            ' The table list comes from a separate database in the application's startup folder,
            ' not from the connection held in _con.
            objConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" &
                "Data Source=" + Application.StartupPath + "\Build2Conv.mdb;" &
                "Persist Security Info=False"

            ' Only rows with Visible set to true are listed, sorted by OriginalTable.
            Dim sql As String = "SELECT * FROM T_Build2TableList WHERE Visible=true ORDER BY OriginalTable;"
            objAdapter = New OleDbDataAdapter(sql, objConnection)
            objAdapter.Fill(NextDataSet, "T_Build2TableList")
            dgvTable.AutoGenerateColumns = False
            dgvTable.DataSource = NextDataSet.Tables("T_Build2TableList")

            ' The grid must already have columns named OriginalTable and ID, because automatic
            ' column creation is off; a missing one throws and the form closes.
            dgvTable.Columns.Item("OriginalTable").DataPropertyName = "OriginalTable"
            dgvTable.Columns.Item("ID").DataPropertyName = "ID"


        Catch ex1 As MapPrefSelectException
            ' This exception type closes the form without showing an error message.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmMdbConv - frmMdbConv_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' mblnBoth decides the next step: False exits the application once the message is
        ' acknowledged, True goes on to the next import form.
        If mblnBoth = False Then
            If MsgBox("データ取り込み終了後は、【宅建業】.NETを再起動してください。", MsgBoxStyle.OkOnly, "終了") = MsgBoxResult.Ok Then
                Application.Exit()
            End If
        Else
            If MsgBox("引き続き、【建設業】.NETのデータ取り込み画面に移動します。", MsgBoxStyle.OkOnly, "【宅建業】2000データ取り込み完了") = MsgBoxResult.Ok Then
                Using frmAppNetCnv = New frmApplyNetConvert
                    ' This form stays hidden while the next form is shown modally, then reappears
                    ' when that form closes.
                    Call Me.Hide()           '自フォームを非表示
                    frmAppNetCnv.ShowDialog()        '【建設業】画面(モーダル)
                    frmAppNetCnv.Dispose()
                    Call Me.Show()
                End Using
            End If
        End If
    End Sub

    Private Sub cmdPath_Click(sender As Object, e As EventArgs) Handles cmdPathBuild2Data.Click

        Try

            Dim Ret As DialogResult
            With FolderBrowserDialog1
                Ret = .ShowDialog

                If Ret = DialogResult.OK Then

                    Select Case CType(sender, Button).Name
                        Case "cmdPathBuild2Data"
                            ' The fixed database file name is appended to the chosen folder, so
                            ' the user selects a folder and not a file.
                            txtPathBuild2Data.Text = .SelectedPath & "\Build2_be.mdb"
                        Case Else

                    End Select
                End If
            End With

        Catch ex As Exception
            gErrMsg("frmMdbConv - cmdPath_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    ''' <summary>
    ''' Returns String.Empty on success, or a message holding the failed SQL, so the caller can
    ''' collect errors without an exception. The cmd argument is replaced by a new command here.
    ''' </summary>
    Private Function mstrDoSQL(ByVal strSQL As String, ByVal cmd As OleDbCommand, ByVal objCon As OleDbConnection) As String

        mstrDoSQL = String.Empty
        Try
            cmd = New OleDbCommand(strSQL, objCon)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            mstrDoSQL = "インポート文エラー:" & strSQL
        End Try
    End Function

    ''' <summary>
    ''' Turns strValue into SQL literal text based on the data type of the column named FieldName.
    ''' The result is String.Empty if the table has no rows or no such column.
    ''' </summary>
    Private Function mValue(ByVal dtTable As DataTable, ByVal strValue As String, ByVal FieldName As String) As Object

        mValue = String.Empty

        Try
            For Each dtrw As DataRow In dtTable.Rows
                For Each dtcol As DataColumn In dtTable.Columns
                    ' A column named 期間１ is never matched, so that field always yields
                    ' String.Empty.
                    If dtcol.ColumnName = "期間１" Then
                        '期間１はスルー
                    ElseIf dtcol.ColumnName = FieldName Then
                        '判定
                        Select Case dtcol.DataType.ToString
                            Case System.Type.GetType("System.DateTime").ToString

                                If strValue <> String.Empty Then
                                    Dim tmpDBNullCheck As DateTime
                                    If DateTime.TryParse(strValue, tmpDBNullCheck) Then
                                        mValue = "'" & mclsCP.DatetoEuDateStr(CDate(strValue)) & "'"
                                        ' A date that formats as 0001/01/01 is written as Null.
                                        If mValue = "'0001/01/01'" Then
                                            mValue = "Null"
                                        End If
                                    Else
                                        mValue = "Null"
                                    End If
                                Else
                                    mValue = "Null"
                                End If

                            Case System.Type.GetType("System.String").ToString()

                                If Len(strValue) > 0 Then
                                    '文字列の場合
                                    strValue = Replace(strValue, "'", "")
                                End If
                                ' Text is cut at the first null character, and single quotes were
                                ' removed before it; for example "ab'c" followed by a null char
                                ' and "x" becomes 'abc'.
                                If InStr(strValue, vbNullChar) > 0 Then
                                    strValue = Strings.Left(strValue, InStr(strValue, vbNullChar) - 1)
                                End If
                                mValue = "'" & strValue & "'"

                            Case System.Type.GetType("System.Boolean").ToString

                                If strValue = "True" Then
                                    ' Booleans become -1 or 0. Only the exact text "True" gives
                                    ' -1.
                                    mValue = -1
                                Else
                                    mValue = 0
                                End If

                            Case Else
                                mValue = mclsCP.gvarEmptyToZero(strValue)
                        End Select

                        ' The function returns on the first matching column of the first row, so
                        ' the row's own data is never read.
                        Exit Function
                    End If
                Next
            Next
        Catch ex As Exception
            gErrMsg("mdlOtherSoft - mValue", ex.Message & vbCrLf & ex.StackTrace)
        End Try


    End Function

End Class
