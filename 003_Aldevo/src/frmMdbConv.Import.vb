' Copies the tables of an Access file chosen by the user into the application's database,
' following the field pairs read from a conversion mapping. cmdAllImport_Click sets mblnAll, ticks
' every grid row and calls cmdSelectImport_Click, which backs up, empties each target table once
' and inserts one row per source row. Values are built into INSERT text: date columns go through
' mDataValue, other columns through mValue, and every value first goes through SanitizeSQL. For
' the targets listed in GetNewID, each row also gets an ID from a MAX(ID)+1 query. chkSPConv
' switches the form between the single-button layout and the table-selection layout.
Option Explicit On

Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Win32

Imports VBReport8.Document
Imports itextsharp.text
Imports itextsharp.text.pdf
Imports System.Data.SqlClient

Partial Public Class frmMdbConv
    Inherits System.Windows.Forms.Form

#Region "データ値の取得"
    ''' <summary>
    ''' Turns one source value into the SQL text for a date column: a parsable date becomes a quoted
    ''' string from DatetoEuDateStr, while anything else becomes the bare keyword Null. For example,
    ''' an empty string or "abc" gives Null.
    ''' </summary>
    Private Function mDataValue(ByVal strValue As String) As String

        ' If an exception is reported below, the function returns this empty string rather than
        ' Null.
        mDataValue = String.Empty

        Try
            If strValue <> String.Empty Then
                Dim dtmValue As DateTime
                ' The parse only decides whether the text is a date. The original string, not
                ' dtmValue, is what gets passed on for formatting.
                If DateTime.TryParse(strValue, dtmValue) Then
                    mDataValue = "'" & mclsCP.DatetoEuDateStr(strValue) & "'"
                    ' A value that formats as the DateTime minimum date is stored as Null instead
                    ' of a real date.
                    If mDataValue = "'0001/01/01'" Then
                        mDataValue = "Null"
                    End If
                Else
                    mDataValue = "Null"
                End If
            Else
                mDataValue = "Null"
            End If
        Catch ex As Exception
            gErrMsg("frmMdbConv - mDataValue", ex.Message & vbCrLf & ex.StackTrace, enmErrMsg.errStop, "")
        End Try


    End Function

#End Region
#Region "各テーブル用ID取得"
    ''' <summary>
    ''' Returns the next free ID for TB_SecurityDeposit as MAX(ID)+1, or 1 when the table is empty
    ''' (ISNULL turns a NULL max into 0). For example, a highest ID of 41 gives 42. Returns 0 on
    ''' failure, and cmdSelectImport_Click then leaves ID out of the INSERT.
    ''' </summary>
    Private Function GetSecurityDepositID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim DR As OleDbDataReader
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_SecurityDeposit"

            ' Each call opens its own connection and reads the current maximum. Because it runs
            ' once per row after the previous INSERT, consecutive rows get consecutive IDs.
            mclsDB.dbConnect(cn)

            ' The scalar Object is converted to Long on return. The Finally block still closes and
            ' disposes the connection after this Return.
            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmMdbConv - GetSecurityDepositID", ex.StackTrace, enmErrMsg.errStop, "")
            GetSecurityDepositID = 0
        Finally
            mclsDB.dbClose(cn)

            cn.Dispose()
            cmd.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Same MAX(ID)+1 scheme as GetSecurityDepositID, applied to TB_SecurityOffice, and also 0 on
    ''' failure.
    ''' </summary>
    Private Function GetSecurityOfficeID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim DR As OleDbDataReader
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_SecurityOffice"

            mclsDB.dbConnect(cn)

            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmMdbConv - GetSecurityOfficeID", ex.StackTrace, enmErrMsg.errStop, "")
            GetSecurityOfficeID = 0
        Finally
            mclsDB.dbClose(cn)

            cn.Dispose()
            cmd.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Same MAX(ID)+1 scheme, reading TB_SecurityInfo; GetNewID maps that table name to this
    ''' function.
    ''' </summary>
    Private Function GetSecurityDepositInfoID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim DR As OleDbDataReader
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_SecurityInfo"

            mclsDB.dbConnect(cn)

            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmMdbConv - GetSecurityDepositInfoID", ex.StackTrace, enmErrMsg.errStop, "")
            GetSecurityDepositInfoID = 0
        Finally
            mclsDB.dbClose(cn)

            cn.Dispose()
            cmd.Dispose()

        End Try

    End Function

    ''' <summary>
    ''' Same MAX(ID)+1 scheme for TB_Apology; 1 for an empty table, 0 on failure.
    ''' </summary>
    Private Function GetApologyID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim DR As OleDbDataReader
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Apology"

            mclsDB.dbConnect(cn)

            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmMdbConv - GetApologyID", ex.StackTrace, enmErrMsg.errStop, "")
            GetApologyID = 0
        Finally
            mclsDB.dbClose(cn)

            cn.Dispose()
            cmd.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Same MAX(ID)+1 scheme for TB_Promise; 1 for an empty table, 0 on failure.
    ''' </summary>
    Private Function GetPromiseID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim DR As OleDbDataReader
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Promise"

            mclsDB.dbConnect(cn)

            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmMdbConv - GetPromiseID", ex.StackTrace, enmErrMsg.errStop, "")
            GetPromiseID = 0
        Finally
            mclsDB.dbClose(cn)

            cn.Dispose()
            cmd.Dispose()

        End Try

    End Function
    ''' <summary>
    ''' Same MAX(ID)+1 scheme, reading TB_HISTORY; GetNewID maps that table name to this function.
    ''' </summary>
    Private Function GetResumeID() As Long
        Dim cmd As New OleDb.OleDbCommand
        Dim cn As New OleDb.OleDbConnection
        Dim DR As OleDbDataReader
        Try
            cn.ConnectionString = gstrCon
            cmd.Connection = cn
            cmd.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_HISTORY"

            mclsDB.dbConnect(cn)

            Return cmd.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmMdbConv - GetResumeID", ex.StackTrace, enmErrMsg.errStop, "")
            GetResumeID = 0
        Finally
            mclsDB.dbClose(cn)

            cn.Dispose()
            cmd.Dispose()

        End Try

    End Function
#End Region

    ''' <summary>
    ''' Clears the tick in column 1 of every grid row; cmdSelectImport_Click reads that column to
    ''' choose the tables.
    ''' </summary>
    Private Sub cmdCheckFalse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckFalse.Click
        Try

            For lngRow As Integer = 0 To dgvTable.RowCount - 1
                dgvTable.Item(1, lngRow).Value = False
            Next

        Catch ex As Exception
            gErrMsg("frmMdbConv - cmdCheckFalse_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Ticks column 1 of every grid row. cmdAllImport_Click also calls it, so the grid shows every
    ''' table as selected during a full import.
    ''' </summary>
    Private Sub cmdCheckTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckTrue.Click
        Try
            For lngRow As Integer = 0 To dgvTable.RowCount - 1
                dgvTable.Item(1, lngRow).Value = True
            Next
        Catch ex As Exception
            gErrMsg("frmMdbConv - cmdCheckTrue_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs a full import only after the user confirms overwriting all existing data.
    ''' </summary>
    Private Sub cmdAllImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllImport.Click

        If gMsgbox(enmMsgbox.msgQuestion, "全てのデータを取り込みます。" & vbCrLf _
       & "現在入力されている既存のデータは全て上書きされます。" & vbCrLf _
       & "よろしいですか？", "全てのデータを取り込み") = True Then

            ' Setting mblnAll makes cmdSelectImport_Click skip its own prompt and take every grid
            ' row whatever its tick.
            mblnAll = True
            cmdCheckTrue_Click(sender, e)

            ' The buttons are disabled so no second import or close can start while this one runs
            ' on the UI thread.
            cmdAllImport.Enabled = False
            cmdPathBuild2Data.Enabled = False
            chkSPConv.Enabled = False
            cmdCheckTrue.Enabled = False
            cmdCheckFalse.Enabled = False
            cmdSelectImport.Enabled = False

            cmdCancel.Enabled = False
            cmdClose.Enabled = False

            ' cmdSelectImport_Click catches the errors of its import loop itself, so control comes
            ' back here to reset the flag and re-enable the buttons.
            cmdSelectImport_Click(sender, e)
            ' Resetting the flag means a later selective import asks for confirmation again and
            ' honours the ticks.
            mblnAll = False

            cmdAllImport.Enabled = True
            cmdPathBuild2Data.Enabled = True
            chkSPConv.Enabled = True
            cmdCheckTrue.Enabled = True
            cmdCheckFalse.Enabled = True
            cmdSelectImport.Enabled = True
            cmdCancel.Enabled = True
            cmdClose.Enabled = True
        Else
        End If

    End Sub

    ''' <summary>
    ''' 選択したテーブルのみ取り込み: copies each ticked table of dgvTable (every table when mblnAll) from the
    ''' chosen Build2_be.mdb into Apply10, by the column pairs of T_Build2ConvField in Build2Conv.mdb. Each
    ''' target table is emptied once first (the data is overwritten); a target that takes its ID from a
    ''' Get*ID function gets the next one per row. A statement that fails is listed in txtErr.
    ''' </summary>
    Private Sub cmdSelectImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectImport.Click
        ' The prompt is shown only for a selective import; a full import has already asked in
        ' cmdAllImport_Click.
        If Not mblnAll Then
            If Not gMsgbox(enmMsgbox.msgQuestion, "選択したテーブルのデータを取り込みます。" & vbCrLf _
                & "現在入力されている既存のデータは上書きされます。" & vbCrLf _
                & "よろしいですか？", "選択したテーブルのみ取り込み") Then
                Exit Sub
            End If
        End If

        Dim strSQL As String = String.Empty
        Dim strErr As String
        Dim cmd As OleDbCommand = Nothing
        Dim cn As New OleDbConnection(gstrCon)
        Dim dbConv As New AccessMdb
        ' Records the target tables already emptied. This way, two source tables mapped to the
        ' same target do not delete each other's rows.
        Dim lstCleared As New List(Of String)
        Me.Cursor = Cursors.WaitCursor
        ChangeEnabled(False)
        Try
            gLog("frmMdbConv-インポート開始-")
            ' The backup runs and finishes before any DELETE below changes the data.
            backUp()
            txtSendMsg.Text = String.Empty
            txtErr.Text = String.Empty
            dbConv.Connect("", -1, Application.StartupPath & "\Build2Conv.mdb")
            Connect("", -1, txtPathBuild2Data.Text)
            ' Ordering the mapping by ID keeps the column order of each generated INSERT stable.
            Dim dtConv As DataTable = dbConv.ExecuteSql("SELECT * FROM T_Build2ConvField ORDER BY ID", -1)
            cn.Open()

            For Each dgvRow As DataGridViewRow In dgvTable.Rows
                ' A cell with no value counts as unticked.
                If Not mblnAll AndAlso Not CBool(mclsCP.gvarNullToZero(dgvRow.Cells(1).Value)) Then
                    Continue For
                End If
                Dim strTable As String = dgvRow.Cells("OriginalTable").Value
                ' Collects every mapping row for this source table. The target table is taken from
                ' the first one, so all rows of one source table go to the same target.
                Dim drConvs As DataRow() = dtConv.AsEnumerable().Where(Function(dr) dr("OriginalTable") = strTable).ToArray()
                If drConvs.Length = 0 Then
                    Continue For
                End If
                Dim strConvTable As String = drConvs(0)("ConvTable")
                Dim dtSource As DataTable = ExecuteSql("SELECT * FROM [" & strTable & "]")
                Dim dtTarget As New DataTable
                Using da As New OleDbDataAdapter("SELECT * FROM " & strConvTable & " WHERE 1=0", cn)
                    da.Fill(dtTarget)
                End Using
                If Not lstCleared.Contains(strConvTable) Then
                    lstCleared.Add(strConvTable)
                    ' A failed DELETE is listed in txtErr, and the inserts still go ahead.
                    txtErr.AppendText(mstrDoSQL("DELETE FROM " & strConvTable, cmd, cn))
                End If

                Dim lngCount As Long = 0
                For Each drSource As DataRow In dtSource.Rows
                    Dim strFields As String = String.Empty
                    Dim strValues As String = String.Empty
                    For Each drConv As DataRow In drConvs
                        ' A null source value becomes an empty string, and each apostrophe is
                        ' replaced. For example, it's becomes it‘s.
                        Dim strValue As String = SanitizeSQL(mclsCP.gvarNullToEmpty(drSource(drConv("OriginalField"))).ToString)
                        strFields &= "," & drConv("ConvField")
                        If dtTarget.Columns(drConv("ConvField")).DataType Is GetType(DateTime) Then
                            strValues &= "," & mDataValue(strValue)
                        Else
                            strValues &= "," & mValue(dtSource, strValue, drConv("OriginalField"))
                        End If
                    Next
                    ' The ID is requested per row, after the mapped fields, so it always comes
                    ' last in the column list.
                    Dim lngID As Long = GetNewID(strConvTable)
                    If lngID > 0 Then
                        strFields &= ",ID"
                        strValues &= "," & lngID
                    End If
                    strSQL = "INSERT INTO " & strConvTable & " (" & strFields.Substring(1) & ") VALUES (" & strValues.Substring(1) & ")"
                    strErr = mstrDoSQL(strSQL, cmd, cn)
                    ' The code treats an empty result from mstrDoSQL as success. A failing row is
                    ' listed and skipped, and only successful rows are counted.
                    If strErr = String.Empty Then
                        lngCount += 1
                    Else
                        txtErr.AppendText(strErr & vbCrLf)
                    End If
                Next
                ' Writes one summary line per table with the source name, the target name and the
                ' number of inserted rows.
                txtSendMsg.AppendText(strTable & " → " & strConvTable & "：" & lngCount & "件" & vbCrLf)
            Next

            gLog("frmMdbConv-インポート終了-")
            MsgBox("処理が完了しました。", MsgBoxStyle.OkOnly, "確認")
        Catch ex As Exception
            txtErr.AppendText("取り込みでエラーが発生しました。データをご確認ください。" & vbCrLf)
            gErrMsg("frmMdbConv - cmdSelectImport_Click", ex.Message & vbCrLf & ex.StackTrace & vbCrLf & strSQL, enmErrMsg.errStop, "")
        Finally
            ' The connections are closed and the form re-enabled on every path, including after an
            ' error.
            cn.Close()
            If _con IsNot Nothing Then
                _con.Close()
            End If
            dbConv.Disconnect()
            ChangeEnabled(True)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>The next ID of the targets that take it from a Get*ID function; 0 for the others.</summary>
    Private Function GetNewID(ByVal strConvTable As String) As Long
        ' ToUpper makes the match case-insensitive, so a mapping that writes TB_History still gets
        ' IDs.
        Select Case strConvTable.ToUpper
            Case "TB_SECURITYDEPOSIT" : Return GetSecurityDepositID()
            Case "TB_SECURITYOFFICE" : Return GetSecurityOfficeID()
            Case "TB_SECURITYINFO" : Return GetSecurityDepositInfoID()
            Case "TB_APOLOGY" : Return GetApologyID()
            Case "TB_PROMISE" : Return GetPromiseID()
            Case "TB_HISTORY" : Return GetResumeID()
        End Select
        ' Any other target gets 0, so its INSERT carries no ID column.
        Return 0
    End Function

    ''' <summary>
    ''' Makes sure the DBBackup folder exists, runs DBBackUp.exe with /bg and waits for it to exit,
    ''' then stores the folder path in the registry. Errors are reported with errResumeNext, so a
    ''' failed backup does not stop the import.
    ''' </summary>
    Private Sub backUp()
        Try
            If Directory.Exists(AppPath & "\DBBackup") = False Then
                Directory.CreateDirectory(AppPath & "\DBBackup")
            End If

            gLog("frmLogin_Load-バックアップ実行-")
            Dim process As System.Diagnostics.Process = System.Diagnostics.Process.Start(IO.Path.Combine(AppPath, "DBBackUp.exe"), "/bg")
            ' Waiting keeps the import from starting until the backup process has ended.
            process.WaitForExit()

            'レジストリに書き込む値を作成
            Registry.SetValue(gRegKeyBase + "\Config\", "BackUpPath", AppPath & "\DBBackup")
        Catch ex As Exception
            gErrMsg("frmMdbConv - backUp", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try


    End Sub

    ''' <summary>
    ''' Checked shows the table grid with its tick buttons and moves the output boxes to the right
    ''' half of a 1000-wide form. Unchecked hides the grid, shows the full-import button and widens
    ''' the boxes across a 690-wide form.
    ''' </summary>
    Private Sub chkSPConv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkSPConv.Click
        If chkSPConv.Checked = True Then
            Me.Width = 1000
            Me.Height = 740
            cmdAllImport.Visible = False
            Label6.Visible = True
            dgvTable.Visible = True
            cmdCheckFalse.Visible = True
            cmdCheckTrue.Visible = True
            cmdSelectImport.Visible = True
            Label4.Left = 500
            Label4.Width = 470
            txtSendMsg.Left = 500
            txtSendMsg.Width = 470
            Label5.Left = 500
            Label5.Width = 470
            txtErr.Left = 500
            txtErr.Width = 470
            cmdCancel.Top = 655
            cmdCancel.Left = 769
            cmdClose.Top = 655
            cmdClose.Left = 875
        Else
            Me.Width = 690
            Me.Height = 740
            cmdAllImport.Visible = True
            Label6.Visible = False
            dgvTable.Visible = False
            cmdCheckFalse.Visible = False
            cmdCheckTrue.Visible = False
            cmdSelectImport.Visible = False
            Label4.Left = 13
            Label4.Width = 645
            txtSendMsg.Left = 13
            txtSendMsg.Width = 645
            Label5.Left = 13
            Label5.Width = 645
            txtErr.Left = 13
            txtErr.Width = 645
            cmdCancel.Top = 655
            cmdCancel.Left = 454
            cmdClose.Top = 655
            cmdClose.Left = 560
        End If
        ' The form is re-centred because its width changes between the two layouts.
        Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' Replaces each ASCII apostrophe with the typographic ‘ so that no single quote reaches the
    ''' INSERT text built in cmdSelectImport_Click. The stored text therefore holds ‘ where the
    ''' source had '.
    ''' </summary>
    Public Function SanitizeSQL(value As String) As String
        Return value.Replace("'", "‘")
    End Function

    ''' <summary>
    ''' Has the same signature as ChangeEnabled so that the method can pass itself to Invoke.
    ''' </summary>
    Public Delegate Sub CallbackChangeEnabled(enable As Boolean)

    Private Sub ChangeEnabled(enable As Boolean)
        ' Disables or enables the whole form at once. Invoke is synchronous, so the change is in
        ' place when the call returns.
        If Me.InvokeRequired Then  'マルチスレッドの場合
            '自分自身を呼ぶデリゲートを作成
            Dim d As New CallbackChangeEnabled(AddressOf ChangeEnabled)
            '別のスレッドから自分自身を呼び出す
            Me.Invoke(d, New Object() {enable})
        Else
            'シングルスレッドの場合
            Me.Enabled = enable
        End If
    End Sub

End Class
''' <summary>
''' Derives from ApplicationException and only forwards its three constructors to the base class.
''' </summary>
Public Class MdbConvException
    Inherits ApplicationException

    '追加のコンストラクタ
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(ByVal message As String, _
        ByVal innerException As Exception)
        ' Keeps the original exception as InnerException, so its stack trace is not lost when it
        ' is wrapped.
        MyBase.New(message, innerException)
    End Sub

End Class
