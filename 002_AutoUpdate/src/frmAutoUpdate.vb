Imports System.Net
Imports System.Xml
Imports System.IO
Imports System.Net.NetworkInformation
Imports System.Data.OleDb

''' <summary>
''' Runs a self-update when the form is first shown, then launches the main program and closes. The
''' Shown handler loads settings from the registry under Defaults.gRegKeyBase into the fields and
''' calls StartUpdate. StartUpdate downloads a support text and an XML manifest, then downloads each
''' listed file whose version is newer than the installed one. If any file was replaced, Exec_CDE
''' applies database changes listed in an Access table to SQL Server. StartUpdate records each stage
''' as a string in the "VerupResult" registry value. It ends in LoadApp, which sets Closeme so that
''' FormClosing lets the form close; mblnDBOpenErr is shared between StartUpdate and Exec_CDE to
''' report a database failure.
''' </summary>
Public Class frmAutoUpdate
    Inherits Form

    'メッセージ
    'Error999-1:自動更新エラー：
    Dim mclsCP As New clsPublic
    'XMLクラス
    Dim XMLFunction As New AutoUpdate.XMLFunc.XmlFunctions

    'Form closing boolean
    Dim Closeme As Boolean = False
    ''' <summary>
    ''' Set to True once a manifest file passes all checks and is about to be replaced; after the
    ''' file loop it decides whether the database step runs and whether AppVersion is rewritten.
    ''' </summary>
    Dim Updated As Boolean = False

    Dim AppName As String = ""
    Dim AppID As String = ""
    Dim AppPath As String = ""
    Dim AppEXE As String = ""
    Dim UpdateSite As String = ""
    ''' <summary>
    ''' Installed version held as a dot-free whole number so it compares directly with manifest
    ''' versions; for example, a manifest "1.205" becomes 1205.
    ''' </summary>
    Dim AppVersion As Long = 0
    Dim TimeOutlen As Integer = 0
    Dim VerupFName As String = ""

    ''' <summary>
    ''' Set when the connection string is missing, the update database file is absent, or the SQL
    ''' connection fails; Exec_CDE checks it before connecting and StartUpdate checks it afterwards
    ''' to choose the final message.
    ''' </summary>
    Dim mblnDBOpenErr As Boolean = False

    Private Sub AutoUpdater_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any close not started by LoadApp is cancelled, including one from the user, so the
        ' update cannot be interrupted by closing the window.
        If Closeme = False Then e.Cancel = True

    End Sub

    Private Sub AutoUpdater_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        lblVersionInfo.Text = "自動更新アプリケーション Version " & Defaults.AutoUpdateVer.ToString("0.000")

        ' Registry.GetValue returns the given default when the value name is absent, and Nothing
        ' when the key itself does not exist.
        AppName = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "AppName", "建設業.NET"), String)
        AppID = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "AppID", "Apply10"), String)
        AppPath = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "AppPath", "C:\Apply10"), String)
        AppEXE = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "AppEXE", "Apply10.exe"), String)
        UpdateSite = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "UpdateSite", String.Empty), String)
        ' The default 0.0 converts to 0, so with no stored version every manifest entry with a
        ' positive version counts as newer.
        AppVersion = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "AppVersion", 0.0), Long)
        TimeOutlen = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "TimeOutlen", 30), Integer)
        VerupFName = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase, "VERUP_FNAME", "apply10hint.ini"), String)

        ' The update runs synchronously on the UI thread inside Shown, so StartUpdate repaints
        ' labels itself with Refresh calls.
        StartUpdate()

    End Sub

    Private Sub AutoUpdater_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Enter Then
            '
            'リターンキーでタブ移動
            '
            e.Handled = True
            ' Enter is turned into Tab so it moves focus to the next control, as the existing
            ' comment says.
            SendKeys.Send(vbTab)
        End If

    End Sub

#Region "Update"

    ''' <summary>
    ''' Downloads the support text, reads the manifest, replaces newer files and runs the database
    ''' step, writing a progress marker to "VerupResult" before each stage. Every handled path ends
    ''' in LoadApp; on the normal paths a 10-second pause first keeps the final message visible.
    ''' </summary>
    Private Sub StartUpdate()
        'Main Function

        Try

            'Web Client used for update
            Dim UpWeb As New WebClient
            Dim VerupLog As String = ""

            ' The button stays disabled for the whole run, because control only leaves this method
            ' through LoadApp, which closes the form.
            cmdExec.Enabled = False
            Me.Show()

            LblText.Text = "サーバーに接続中です。"

            Me.Refresh()

            ' The VerupResult markers written through this method leave a trace of the last stage
            ' reached, which can be read after the form has closed.
            Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "StartUpdate")

            VerupLog = AppPath & "\" & VerupFName

            '接続チェック(後々フォーム化)
            If NetworkInterface.GetIsNetworkAvailable Then
                'ネットワークチェック
                lblCon.Text = "WEBアップデート"

                '接続中
                'サポート文の書き込み
                Try
                    ' The support text is saved into the application folder under the
                    ' registry-configured name, replacing any earlier copy; DownloadFile throws on
                    ' a failed transfer, which goes to the Catch below.
                    UpWeb.DownloadFile(UpdateSite & "/" & VerupFName, VerupLog)
                    UpWeb.Dispose()
                    If File.Exists(VerupLog) = True Then
                        ' Encoding.Default reads the text with the system's ANSI code page, not as
                        ' UTF-8.
                        Dim Upread As New System.IO.StreamReader(VerupLog, System.Text.Encoding.Default)
                        rtxtSupport.Text = Upread.ReadToEnd
                        Upread.Close()
                        Upread.Dispose()

                        Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "SupportText Downloaded")
                    End If

                Catch ex As Exception

                    Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "SupportText Download Failed")

                    ' A failed support-text download ends the whole update; Exit Sub skips the
                    ' manifest, the file loop and the 10-second pause.
                    MsgBox("サーバーの接続に失敗しました。" & vbCrLf & AppName & "を起動します。")
                    UpWeb.Dispose()
                    LoadApp()
                    Exit Sub
                End Try


            Else
                ''接続していない

                Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "Network Connection Failed")


                MsgBox("サーバーの接続に失敗しました。" & vbCrLf & AppName & "を起動します。")
                UpWeb.Dispose()
                LoadApp()
                Exit Sub
            End If


            LblText.Text = "サーバーに接続しました。" & vbCrLf & "新しいプログラムのチェックが完了するまで、しばらくお待ちください。"
            ' Only the group box is repainted, enough to show the new label text while the UI
            ' thread is blocked.
            GBLbl.Refresh()

            'UpdateLogファイルをダウンロード
            Dim UpdateLog As String = AppPath & "\UpdateLog.xml"

            Dim LogSite As String
            Dim FilesList As List(Of XmlFunc.XmlFunctions.FileDetails)
            Dim UpdateSum As String
            Dim LocalFile As String
            Dim LocalSum As String

            LogSite = UpdateSite & "/" & AppID & "Update.xml"

            Try

                '旧ファイルの削除
                If File.Exists(UpdateLog) Then
                    ' The old manifest is deleted before the new download so the next step only
                    ' reads the copy fetched in this run.
                    File.Delete(UpdateLog)
                End If
                'ログファイルのDL
                UpWeb.DownloadFile(LogSite, UpdateLog)

                Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "UpdateLog Downloaded")

                '更新ファイルの調査
                'ファイルのオープン
                XMLFunction.OpenXMLDoc(UpdateLog)
                'アップデートリストノード選択()
                XMLFunction.XMLSNode("/updates")


                'アップデートファイルのバージョン比較
                UpdateSum = XMLFunction.GetNodeVal("total")
                ' Dots are removed before conversion, so "2.013" becomes 2013; a value that is not
                ' numeric throws and goes to the Catch at the end of this block.
                Dim UpdateSum_Long As Long = CType(UpdateSum.Replace(".", ""), Long)

                ' AppVersion is turned into a string and back with dots removed; since a Long has
                ' no dots, its value stays the same.
                UpdateSum = AppVersion
                AppVersion = CType(UpdateSum.Replace(".", ""), Long)

                ' Files are checked only when the manifest's overall version is greater than the
                ' installed one.
                If UpdateSum_Long > AppVersion Then
                    'ファイルの更新を開始
                    'Downloadリストの取得
                    FilesList = XMLFunction.GetFiles()
                    For Each FD As XmlFunc.XmlFunctions.FileDetails In FilesList
                        LocalSum = FD.Update
                        LocalSum = LocalSum.Replace(".", "")
                        ' Each entry is compared with the installed version rather than with the
                        ' manifest total. For example, with 1204 installed, an entry "1.203"
                        ' (1203) is skipped and "1.205" (1205) is downloaded.
                        If CType(LocalSum, Long) > AppVersion Then
                            LocalFile = AppPath & "\" & FD.Local
                            ' Entries whose Local path resolves outside the application folder,
                            ' for example through "..\" segments, are skipped without a message
                            ' and do not set Updated.
                            If Not IsUnderAppPath(LocalFile) Then
                                Continue For
                            End If
                            Updated = True

                            ' The folder part is everything before the last backslash, so a Local
                            ' value such as "sub\a.dll" needs its subfolder created before the
                            ' download.
                            Dim DirName As String = Strings.Left(LocalFile, LocalFile.LastIndexOf("\"))
                            If System.IO.Directory.Exists(DirName) = False Then
                                'フォルダが存在しないとき、フォルダを作成する
                                System.IO.Directory.CreateDirectory(DirName)
                            End If

                            ' DeleteFile clears a read-only attribute first, so a read-only local
                            ' copy does not block the overwrite.
                            DeleteFile(LocalFile)

                            ' The URL is built with a backslash and then every backslash in the
                            ' whole string becomes a slash, so the manifest's Server path may use
                            ' either separator.
                            LogSite = UpdateSite & "\" & FD.Server
                            LogSite = Replace(LogSite, "\", "/")
                            ''サブディレクトリ作成/ファイルの削除
                            LblText.Text = "ファイル（" & FD.File & "）を更新中です。" & vbCrLf & "アップデートが完了するまでお待ちください。"
                            GBLbl.Refresh()
                            UpWeb.DownloadFile(LogSite, LocalFile)

                            Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", FD.Local & " Downloaded")

                        End If
                    Next


                End If


                ' The database step and the version write only happen when at least one file was
                ' replaced; otherwise the program is reported as up to date.
                If Updated = True Then
                    'Need_Patch_DB
                    'データベースの更新

                    Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "DBUpdate Init")

                    ' The connection string comes from the Config subkey; a missing value skips
                    ' Exec_CDE and marks a database error.
                    If IsNothing(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase & "\Config\", "DBConStr", Nothing)) = False Then
                        'DBUpdate0.mdbは使用できるのか？
                        'Exec_CDE
                        Defaults.gstrCon = CType(Microsoft.Win32.Registry.GetValue(Defaults.gRegKeyBase & "\Config\", "DBConStr", String.Empty), String)

                        Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "DBUpdate ExecSQL")

                        ' The Access file that lists the database changes must exist locally,
                        ' normally delivered by the file loop above.
                        If File.Exists(Defaults.gstrApply10Update0MDB) = True Then
                            MsgBox("データベースの更新を行います。：" & Defaults.gstrApply10Update0MDB, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "データベース更新")

                            LblText.Text = "データベースを更新中です。" & vbCrLf & "アップデートが完了するまでお待ちください。"

                            ' Exec_CDE sets mblnDBOpenErr if the SQL connection fails; other
                            ' exceptions it raises propagate to the Catch below.
                            Call Exec_CDE()

                        Else
                            LblText.Text = "データベースの更新を中止しました。" & vbCrLf & _
                                "必要なファイルのダウンロードに失敗している可能性があります。"
                            mblnDBOpenErr = True

                            Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "DBUpdate DBConStr Nothing")

                        End If
                    Else
                        'REGISTRY Error
                        mblnDBOpenErr = True

                        Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "DBUpdate DBConStr Nothing")

                        ' The label directly follows, so this jump has the same effect as falling
                        ' through.
                        GoTo Openerr
                    End If

Openerr:
                    ' The new version is only written when the database step had no connection
                    ' error. Otherwise AppVersion stays old, so the next run downloads the same
                    ' files again and retries the database changes.
                    If mblnDBOpenErr = True Then

                        LblText.Text = "データベースに接続できませんでした。" & vbCrLf & _
                        "10秒後に" & AppName & "を起動します。"

                        ' Jumps past the success branch to the end of the Try block, skipping the
                        ' version write and the deletion of the Access file.
                        GoTo DBNotNeeded
                    Else
                        LblText.Text = "プログラムは正常にインストールされました。" & vbCrLf & _
                        "10秒後に" & AppName & "を起動します。"

                        ' Removing the Access file after success means Exec_CDE will not run again
                        ' unless a later update downloads a new copy.
                        DeleteFile(Defaults.gstrApply10Update0MDB)

                        Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "AppVersion", UpdateSum_Long)
                        Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "Update Completed")
                    End If


                Else
                    LblText.Text = "プログラムは最新のバージョンです。" & vbCrLf & _
                    "10秒後に" & AppName & "を起動します。"

                    'REGISTRY(LatestVersion)
                    Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "Latest Version")

                End If
DBNotNeeded:

            Catch e As Exception

                'REGISTRY(Exception)
                Microsoft.Win32.Registry.SetValue(Defaults.gRegKeyBase, "VerupResult", "Exception")

                ' Any failure after the support text, such as a bad manifest or a failed file
                ' download, still ends with the 10-second wait and the program launch.
                LblText.Text = "プログラムダウンロード中にエラーが発生しました。" & vbCrLf & _
                "10秒後に" & AppName & "を起動します。"
                MsgBox(e.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "自動更新エラー")
            End Try
            '
            '
UpdateFinished:
            '
            UpWeb.Dispose()

            'REFRESH（操作不能状態初期化)
            Application.DoEvents()

            '
            '
            'Progress
            System.Threading.Thread.Sleep(10000)

            ' DoEvents runs first so pending repaints show the final message before Sleep blocks
            ' the UI thread for 10 seconds.
            LoadApp()


        Catch ex As Exception
            ' Exceptions that escape the inner handling land here; this path does not reach
            ' LoadApp.
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "自動更新エラー")
        End Try

    End Sub

    ''' <summary>
    ''' Checks that a path is inside the application folder by normalising both with GetFullPath,
    ''' which resolves ".." segments. The base is forced to end in a separator, so for a base
    ''' "C:\App\", "C:\App\x.dll" passes while "C:\AppOld\x.dll" fails. The comparison ignores case.
    ''' </summary>
    Private Function IsUnderAppPath(ByVal strPath As String) As Boolean
        Dim strBase As String = Path.GetFullPath(AppPath & "\")
        If Not strBase.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            strBase &= Path.DirectorySeparatorChar
        End If
        Dim strFull As String = Path.GetFullPath(strPath)
        Return strFull.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub LoadApp()
        'アプリケーション起動

        Try

            ' Starts the main executable with the quoted argument "auto"; style 1 shows it as a
            ' normal focused window. Only FileNotFoundException is caught; the Finally closes the
            ' form either way.
            Shell(IO.Path.Combine(AppPath, AppEXE) & " " & Chr(34) & "auto" & Chr(34), 1)

        Catch ex As IO.FileNotFoundException
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "自動更新エラー")

        Finally
            ' Closeme must be set before Close, or the FormClosing handler cancels the close.
            Closeme = True
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Reads rows from the M_Update table of the downloaded Access file in ID order and applies
    ''' each one to SQL Server. TypeID selects the action: 1 creates a table with one primary-key
    ''' column, 2 adds a column, 3 inserts a row if its ID is missing, 4 changes a column type. Any
    ''' other TypeID is ignored.
    ''' </summary>
    Private Sub Exec_CDE()

        Dim objCmd As New OleDbCommand
        Dim objCon As New OleDbConnection

        Dim sSQL As String = String.Empty
        Dim idSQL As Long = 0

        Dim blnNeedINS As Boolean = False

        Dim objAdp As New OleDbDataAdapter
        Dim sqlDs As New DataSet

        Dim objDataTable As DataTable
        Dim objDataView As DataView

        objCon.ConnectionString = Defaults.gstrCon

        Dim strTName As String = String.Empty
        Dim strFName As String = String.Empty
        Dim strFType As String = String.Empty
        Dim strFSize As String = String.Empty
        Dim strNullTypeSQL As String = String.Empty
        Dim blnIdentity As Boolean = False
        Dim strFItem As String = String.Empty
        Dim strFValue As String = String.Empty
        Dim FTypeWithSizeSQL As String = String.Empty

        Cursor.Current = Cursors.WaitCursor

        Dim objCon_SQL As New SqlClient.SqlConnection
        ' SqlConnection rejects the Provider keyword used by OLE DB, so it is removed from the
        ' shared string; Replace is case-sensitive here, so only this exact spelling is removed.
        objCon_SQL.ConnectionString = Replace(Defaults.gstrCon, "Provider=SQLOLEDB;", "")

        Try
            Try
                'クエリに接続する
                If mblnDBOpenErr = False Then
                    ' Only a SqlException is caught, setting mblnDBOpenErr so that no changes are
                    ' applied and StartUpdate shows the connection-failure message.
                    objCon_SQL.Open()
                End If

            Catch objOLEE As SqlClient.SqlException
                'DB接続できない場合はDB変更処理は行わない
                mblnDBOpenErr = True

            End Try

            If mblnDBOpenErr = False Then
                'データ接続開始
                'データの接続（アップデートログ内）

                Dim MdbCon As New AccessMdb
                MdbCon.Connect(String.Empty, -1, Defaults.gstrApply10Update0MDB)
                Try

                ' Rows are applied in ascending ID order, so a row that adds to a table must come
                ' after the row that creates it.
                Dim DbT As DataTable = MdbCon.ExecuteSql("SELECT * FROM M_Update WHERE ID > 0 ORDER BY ID", -1)

                Dim iRow As Integer
                'LOOP
                If DbT.Rows.Count > 0 Then

                    For iRow = 0 To DbT.Rows.Count - 1

                        idSQL = mclsCP.gvarNullToZero(DbT.Rows(iRow)("ID"))


                        Const CREATE_TABLE As Integer = 1
                        Const ADD_COLUMN As Integer = 2
                        Const INSERT_ITEMS As Integer = 3
                        Const MODIFY_COLUMN As Integer = 4

                        Const INT_DEFAULT As String = " DEFAULT 0"

                        'ID情報
                        blnNeedINS = False

                        Select Case mclsCP.gvarNullToZero(DbT.Rows(iRow)("TypeID"))
                            Case CREATE_TABLE
                                '
                                'COLUMNの作成
                                '
                                strTName = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("TName"))

                                ' A failure here is ignored and the loop continues, so running the
                                ' same rows against an already-changed database does not stop the
                                ' remaining rows.
                                Try
                                    'テーブルの作成をここに書く
                                    FTypeWithSizeSQL = "[" & mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FName")) & "]"
                                    FTypeWithSizeSQL &= " [" & mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FType")) & "]"
                                    '
                                    'Identity or Size
                                    If mclsCP.gvarNullToZero(DbT.Rows(iRow)("FIdentity")) <> 0 Then
                                        ' FValue supplies the IDENTITY arguments, such as "1,1".
                                        FTypeWithSizeSQL &= " IDENTITY(" & mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FValue")) & ")"
                                    End If

                                    If mclsCP.gvarNullToZero(DbT.Rows(iRow)("FNullType")) <> 0 Then
                                        FTypeWithSizeSQL &= " NOT NULL"
                                    Else
                                        FTypeWithSizeSQL &= " NULL"
                                    End If

                                    ' For example, TName "T_A", FName "ID", FType "int", FIdentity
                                    ' 1, FValue "1,1" and FNullType 1 give a CREATE TABLE for T_A
                                    ' with "[ID] [int] IDENTITY(1,1) NOT NULL" and primary key
                                    ' PK_T_A on ID, in the fixed database and dbo schema.
                                    sSQL = "CREATE TABLE [Apply10].[dbo].[" & strTName & "](" & _
                                    FTypeWithSizeSQL & ", CONSTRAINT [PK_" & strTName & "] PRIMARY KEY CLUSTERED ([" & mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FName")) & "] ASC))"

                                    Dim cmdCreateCol As New SqlClient.SqlCommand(sSQL, objCon_SQL)
                                    cmdCreateCol.ExecuteNonQuery()

                                Catch ex As Exception

                                End Try

                            Case ADD_COLUMN
                                'ADD_COLUMNの作成
                                '
                                Try
                                    strTName = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("TName"))
                                    strFName = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FName"))
                                    strFType = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FType"))

                                    ' Only nvarchar gets a size and only int gets " DEFAULT 0";
                                    ' any other type name is used exactly as given.
                                    Select Case strFType
                                        Case "nvarchar"
                                            strFType = strFType & "(" & mclsCP.gvarNullToZero(DbT.Rows(iRow)("FSize")) & ")"
                                        Case "int"
                                            strFType = strFType & INT_DEFAULT
                                    End Select
                                    'ここは事前に設定しておく必要がある
                                    If mclsCP.gvarNullToZero(DbT.Rows(iRow)("FNullType")) <> 0 Then
                                        strNullTypeSQL = " NOT NULL"
                                    Else
                                        strNullTypeSQL = " NULL"
                                    End If

                                    ' For example, T "M_X", F "Memo", nvarchar, FSize 50 and
                                    ' FNullType 1 give "ALTER TABLE M_X ADD Memo nvarchar(50) NOT
                                    ' NULL;". With the int default, a NOT NULL int column can also
                                    ' be added to a table that already has rows.
                                    sSQL = "ALTER TABLE " & strTName & " ADD " _
                                    & strFName & " " & strFType & strNullTypeSQL & ";"

                                    Dim cmdAddCol As New SqlClient.SqlCommand(sSQL, objCon_SQL)
                                    cmdAddCol.ExecuteNonQuery()

                                Catch ex As Exception

                                End Try

                            ' The ID check uses the OLE DB connection with the unmodified string;
                            ' this block has no Try, so a failed lookup or insert ends Exec_CDE
                            ' and is rethrown to StartUpdate.
                            Case INSERT_ITEMS

                                'INSERT_ITEMSの作成
                                '
                                strTName = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("TName"))
                                '
                                '前処理SQLの作成
                                '
                                'テーブルのスキーマ作成
                                '
                                sSQL = "SELECT * FROM " & strTName & " WHERE ID=?;"
                                objAdp.SelectCommand = New OleDbCommand(sSQL, objCon)
                                ' The positional "?" parameter takes the row's FItemID, and Fill
                                ' opens and closes objCon itself.
                                objAdp.SelectCommand.Parameters.AddWithValue("?", mclsCP.gvarNullToZero(DbT.Rows(iRow)("FItemID")))
                                '
                                sqlDs.Clear()
                                'アウトプット
                                objAdp.Fill(sqlDs)
                                objDataTable = sqlDs.Tables(0)
                                objDataView = objDataTable.DefaultView
                                '
                                If objDataView.Count = 0 Then
                                    '
                                    'データなし　Insert文作成
                                    blnNeedINS = True
                                End If

                                ' The dataset and table are cleared before each lookup so the
                                ' count only reflects the current row's query.
                                objDataTable.Clear()
                                '
                                If blnNeedINS = True Then
                                    'ID指定が必要か識別
                                    If mclsCP.gvarNullToZero(DbT.Rows(iRow)("FIdentity")) <> 0 Then
                                        blnIdentity = True
                                    Else
                                        blnIdentity = False
                                    End If

                                    strFItem = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FItem"))
                                    strFValue = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FValue"))

                                    ' IDENTITY_INSERT is turned on around the insert so the
                                    ' FItem/FValue lists may give an explicit value for an
                                    ' identity column.
                                    If blnIdentity Then
                                        sSQL = "SET IDENTITY_INSERT " & strTName & " ON;"
                                        sSQL = sSQL & "INSERT INTO " & strTName & "(" & strFItem & ") " & "VALUES (" & strFValue & ");"
                                        sSQL = sSQL & "SET IDENTITY_INSERT " & strTName & " OFF;"
                                        '
                                    Else
                                        sSQL = "INSERT INTO " & strTName & "(" & strFItem & ") " & "VALUES (" & strFValue & ");"
                                        '
                                    End If

                                    Dim cmdInsertItems As New SqlClient.SqlCommand(sSQL, objCon_SQL)
                                    cmdInsertItems.ExecuteNonQuery()

                                End If
                            Case MODIFY_COLUMN

                                'MODIFY_COLUMNの作成
                                '
                                Try
                                    strTName = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("TName"))
                                    strFName = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FName"))
                                    strFType = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FType"))
                                    strFSize = mclsCP.gvarNullToEmpty(DbT.Rows(iRow)("FSize"))

                                    sSQL = "ALTER TABLE " & strTName & " ALTER COLUMN " _
                                    & strFName & " " & strFType & "(" & strFSize & ");"
                                    Dim cmdAddCol2 As New SqlClient.SqlCommand(sSQL, objCon_SQL)
                                    cmdAddCol2.ExecuteNonQuery()

                                Catch ex As Exception
                                    ' Unlike the other actions, a failed column change shows the
                                    ' error number and the SQL, then the loop continues.
                                    MsgBox("error：" & Err.Number & vbCrLf & sSQL)
                                End Try
                        End Select


                    Next

                End If

                Finally
                'MDB Disconnect処理を行う
                MdbCon.Disconnect()
                End Try

            End If

        Catch ex As Exception

            ' The exception goes on to StartUpdate's handler, after the Finally below has run.
            Throw ex

        Finally
            'ノーマル処理
            Cursor.Current = Cursors.Default

            '終了処理
            If Not IsNothing(objCmd) Then objCmd.Dispose()
            If Not IsNothing(objCon) Then
                objCon.Close()
                objCon.Dispose()
            End If
            ' The SQL connection is closed in every case, including when it was never opened.
            objCon_SQL.Close()
            objCon_SQL.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' A missing file does nothing. A read-only file has its attributes set to Normal first,
    ''' because deleting a read-only file throws.
    ''' </summary>
    Public Shared Sub DeleteFile(ByVal stFilePath As String)
        '---------------------------------------------------------------------
        '機能    : 指定された一つのファイルを削除する
        '戻り値  : なし
        '機能説明: 読み取り専用ファイルの場合は属性を変更する
        '引数    : stFilePath : ファイルパス
        '---------------------------------------------------------------------
        Try
            Dim ifFileInfo As New IO.FileInfo(stFilePath)
            If ifFileInfo.Exists = True Then
                '読み取り専用ならファイルの属性を通常に変更する
                If (ifFileInfo.Attributes And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
                    ifFileInfo.Attributes = IO.FileAttributes.Normal
                End If

                ifFileInfo.Delete()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A file counts as in use if it exists and cannot be opened for read/write with no sharing;
    ''' any failure to open counts as in use. A missing file returns False.
    ''' </summary>
    Private Shared Function FileInUse(sFile As String) As Boolean
        Dim bInUse As Boolean = False

        If IO.File.Exists(sFile) Then
            Try
                Using fsStream As New IO.FileStream( _
                  sFile, _
                  IO.FileMode.Open, _
                  IO.FileAccess.ReadWrite, _
                  IO.FileShare.None)
                End Using
            Catch
                bInUse = True
            End Try
        End If

        Return bInUse
    End Function

    ''' <summary>
    ''' Walks every file under the folder and clears only the ReadOnly bit, keeping the other
    ''' attributes.
    ''' </summary>
    Private Sub mRemoveReadOnlyFlag( _
        ByVal strFolder As String)
        '------------------------------------------------------------------
        '機能    : 指定フォルダ配下のファイルすべてから読み取り専用フラグを外す
        '戻り値  : なし
        '------------------------------------------------------------------
        Try
            '-------------------------------------------------------------------
            '配下の全ファイルパスでループ
            '-------------------------------------------------------------------
            For Each strFilePath As String In GetFilesMostDeep(strFolder, "*.*")
                '-------------------------------------------------------------------
                'ファイル属性取得
                '-------------------------------------------------------------------
                Dim fileAttr As IO.FileAttributes = IO.File.GetAttributes(strFilePath)

                If (fileAttr And IO.FileAttributes.ReadOnly) = IO.FileAttributes.ReadOnly Then
                    '-------------------------------------------------------------------
                    ' 属性に読み取り専用=1⇒0設定
                    '-------------------------------------------------------------------
                    fileAttr = fileAttr And Not IO.FileAttributes.ReadOnly
                    '-------------------------------------------------------------------
                    '属性設定
                    '-------------------------------------------------------------------
                    IO.File.SetAttributes(strFilePath, fileAttr)
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Recursive listing: the root's matching files come first, then each subfolder's full list in
    ''' turn, depth first.
    ''' </summary>
    Private Shared Function GetFilesMostDeep( _
            ByVal stRootPath As String, _
            ByVal stPattern As String _
            ) As String()
        '-------------------------------------------------------------------
        '機能    : 深い順でファイル一覧を取得する
        '戻り値  : ファイルパス配列
        '機能説明: 【例】未指定で全ファイルを取得の場合 *.* 
        '引数    : stRootPath [IN]ファイル一覧を取得する基のフォルダ
        '        : stPattern  [IN]対象のファイルパターン
        '-------------------------------------------------------------------
        Dim stcFiles As New Collections.Specialized.StringCollection
        '-------------------------------------------------------------------
        '基フォルダのファイルをコレクションに追加する
        '-------------------------------------------------------------------
        For Each stFile As String In System.IO.Directory.GetFiles(stRootPath, stPattern)
            stcFiles.Add(stFile)
        Next stFile
        '-------------------------------------------------------------------
        '基フォルダのサブフォルダ分ループ
        '-------------------------------------------------------------------
        For Each stDirectory As String In System.IO.Directory.GetDirectories(stRootPath)
            Dim stSubFiles() As String = GetFilesMostDeep(stDirectory, stPattern)
            If stSubFiles IsNot Nothing Then
                stcFiles.AddRange(stSubFiles)
            End If
        Next stDirectory

        Dim stFiles(stcFiles.Count - 1) As String
        stcFiles.CopyTo(stFiles, 0)
        Return stFiles
    End Function

#End Region

End Class
