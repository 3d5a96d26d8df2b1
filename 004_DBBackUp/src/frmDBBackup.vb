' Backs up and restores the Apply10 SQL Server database from a Windows form in one of two modes.
' By default, BackUp exports each table listed in BackUpTable.xml to CSV with bcp into a numbered
' per-day folder, and Restore empties each table with sqlcmd and reloads it with bcp. After a
' Ctrl+double-click on the hidden label sets mOld, the two button handlers instead make a full SMO
' .bak backup or restore. Load runs InstallCheck first, which enables the buttons only when the
' server is judged installed, and a /bg argument runs one backup unattended and then closes the
' form. Each operation first runs a VPN connect batch when the VPN registry value is set, and
' connection settings come from registry values under two base keys.
Imports System.IO
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common

Public Class frmDBBackup

    ''' <summary>
    ''' Written into the full-backup .bak file name with dots turned into underscores, so 0.054
    ''' appears there as 0_054.
    ''' </summary>
    Private AppVersion As Decimal = 0.054D
    ''' <summary>
    ''' InstallCheck treats SQL Server as absent unless this data directory exists, even when a
    ''' matching display name was found.
    ''' </summary>
    Private mstrSQLServerPath As String = "C:\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQL\DATA"
    ''' <summary>
    ''' Compared for exact equality with each DisplayName value under the Uninstall registry key in
    ''' InstallCheck.
    ''' </summary>
    Private mstrSQLServerDisplayName As String = "Microsoft SQL Server 2008 R2"
    ''' <summary>
    ''' Set only by InstallCheck, where it decides whether the backup and import buttons are
    ''' enabled.
    ''' </summary>
    Private mblnSQLServerInst As Boolean = False
    ''' <summary>
    ''' True only for a /bg launch; the backup folder then comes from the BackUpPath registry value
    ''' instead of a dialog, and the completion message is skipped.
    ''' </summary>
    Private mBackGroundFlg As Boolean = False

    ''' <summary>
    ''' Shared by BackUp and Restore, which each open BackUpTable.xml on it, select the /db node and
    ''' then read the version and table list, in that order.
    ''' </summary>
    Dim XMLFunction As New XMLFunc.XmlFunctions
    ''' <summary>
    ''' Prefixed to every table name passed to bcp and sqlcmd, giving names such as dbo.TableName.
    ''' </summary>
    Dim SchemaName As String = "dbo" & "."

    ' バックアップ&リストアモード、旧形式フラグ
    Dim mOld As Boolean = False

    Private Const APP_NAME As String = "宅建業"
    Private mRegKeyHome As String = "Software\Aldevo"
    ''' <summary>
    ''' Registry.LocalMachine.Name is the root name HKEY_LOCAL_MACHINE, so this is a full path that
    ''' Registry.GetValue accepts; it is used only for the DBConStr and DBConServer lookups, while
    ''' the other settings are read under gRegKeyBase.
    ''' </summary>
    Private mRegKeyBase As String = Microsoft.Win32.Registry.LocalMachine.Name & "\" & mRegKeyHome
    Private Const REG_KEY_CONFIG As String = "\Config\"


    ''' <summary>
    ''' Creates the DBBackup folder that the import dialog opens in, then runs InstallCheck so the
    ''' buttons reflect the server state before any backup can start. Any exception, including one
    ''' rethrown by InstallCheck, closes the form.
    ''' </summary>
    Private Sub frmDBBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Try

            If IO.Directory.Exists(Application.StartupPath & "\DBBackup") = False Then
                Directory.CreateDirectory(Application.StartupPath & "\DBBackup")
            End If

            '対象システムインストール確認
            InstallCheck()

            mBackGroundFlg = False
            '起動モードチェック
            '引数１：バックグラウンド起動
            If My.Application.CommandLineArgs.Count > 0 Then
                ' Only the first argument is inspected. /bg goes through the button handler, so it
                ' follows whichever mode mOld selects, which at startup is the per-table export,
                ' and the form closes without waiting for input.
                If My.Application.CommandLineArgs(0) = "/bg" Then
                    mBackGroundFlg = True
                    Call cmdBackup_Click(sender, e)
                    Me.Close()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Me.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' ControlBox is off, so this button is the only close control. If starting the batch file
    ''' throws, the error is reported and the form still closes.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Dim VPNProc As System.Diagnostics.Process

        Try

            '======== ＶＰＮ切断 ========
            If (Not String.IsNullOrEmpty(CStr(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "VPN", String.Empty)))) Then
                ' The disconnect script runs hidden and is waited on, so it has finished before
                ' the form closes.
                VPNProc = New System.Diagnostics.Process()
                With VPNProc
                    .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    .StartInfo.FileName = Application.StartupPath & "\VPNDisconnect.bat"
                    .Start()
                    .WaitForExit()
                    .Close()
                    .Dispose()
                End With
            End If

            Me.Close()
        Catch ex As Exception
            Dim strMe As String = "frmDBBackup - cmdClose_Click"
            Call gErrMsg(strMe, ex.StackTrace, enmErrMsg.errResumeNext)
            Me.Close()
        End Try
    End Sub

    '========================================================================
    '   処理名： データのバックアップ処理
    '========================================================================
    Private Sub cmdBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackup.Click
        ' Unless old-format mode was switched on, the per-table CSV export runs instead and the
        ' SMO path below is skipped.
        If Not mOld Then
            Call BackUp()
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim mSvr As Server = Nothing
        Try

            Dim VPNProc As System.Diagnostics.Process
            '======== ＶＰＮ接続 ========
            If (Not String.IsNullOrEmpty(CStr(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "VPN", String.Empty)))) Then
                VPNProc = New System.Diagnostics.Process()
                With VPNProc
                    .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    .StartInfo.FileName = Application.StartupPath & "\VPNConnect.bat"
                    .Start()
                    .WaitForExit()
                    .Close()
                    .Dispose()
                End With
            End If


            '-------------------------------------
            'データベースへの接続確認
            '-------------------------------------

            ' サーバー接続
            mSvr = New Server
            Dim strMainServer As String = ""
            ' A missing DBConStr value means the local instance is used. Otherwise DBConServer
            ' names the main machine, so a value of PC01 gives PC01\Apply10, and a blank value
            ' falls back to localhost.
            If IsNothing(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConStr", Nothing)) Then
                mSvr.ConnectionContext.ServerInstance = "localhost\Apply10"
            Else
                '子機の場合はmainserverへの接続設定を行う
                strMainServer = CType(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConServer", String.Empty), String)
                If strMainServer.Trim = String.Empty Then
                    mSvr.ConnectionContext.ServerInstance = "localhost\Apply10"
                Else
                    mSvr.ConnectionContext.ServerInstance = strMainServer & "\Apply10"
                End If
            End If
            ' SQL Server authentication with the sa login is used rather than Windows
            ' authentication.
            mSvr.ConnectionContext.LoginSecure = False
            mSvr.ConnectionContext.Login = "sa"
            mSvr.ConnectionContext.Password = "YOUR_SA_PASSWORD"

            mSvr.ConnectionContext.Connect()

            '-------------------------------------
            '変数定義
            '-------------------------------------
            Dim sqlBackup As New Backup
            'バックアップ定義
            sqlBackup.Action = BackupActionType.Database
            sqlBackup.Database = "Apply10"
            ' A full, non-incremental backup; Initialize True makes it overwrite any backup sets
            ' already in the target file.
            sqlBackup.Incremental = False
            sqlBackup.Initialize = True
            sqlBackup.LogTruncation = BackupTruncateLogType.TruncateOnly
            Dim strDevDir As String
            Dim TeierDB As String
            Dim Keishin As String

            '-------------------------------------
            '事前確認
            '-------------------------------------
            '物理パス取得
            strDevDir = CType(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory", String.Empty), String)
            ' strDevDir holds the instance's BackupDirectory from the SQL Server registry key. It
            ' seeds the folder dialog and, on a non-client machine, is the folder the .bak is
            ' later copied from.
            Dim strBackupPath As String = String.Empty

            'バックグラウンド処理フラグ確認
            If mBackGroundFlg Then
                'バックアップパス取得
                strBackupPath = CType(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "BackUpPath", String.Empty), String)
            Else

                Dim dlg As New FolderBrowserDialog
                'バックアップ先パス取得
                dlg.Description = "バックアップ先を選択してください"
                dlg.SelectedPath = strDevDir
                dlg.ShowNewFolderButton = True
                If (dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    strBackupPath = dlg.SelectedPath
                Else
                    ' Cancelling leaves before anything is written, and the Finally block still
                    ' disconnects and restores the cursor.
                    Exit Sub
                End If
            End If

            ' This is the four-digit year followed by MMddHHmmss. Its first eight characters are
            ' year, month and day, which name the per-day folder.
            Dim strBackupName As String = (Now.Year.ToString) & Now.ToString("MMddHHmmss")
            ' The backup device gets a bare file name with no folder, so the server writes it into
            ' its own default backup directory. That is why the file is afterwards copied from
            ' strMainPath into the chosen folder.
            Dim strBackupData As String = strBackupName & "_Aldevo_" & AppVersion.ToString.Replace(".", "_") & ".bak"
            Dim strMainPath As String = String.Empty
            Dim strBackupfolder As String = String.Empty


            ' The first backup of a day goes to folder bk_1, and if that already exists the next
            ' free number is worked out below.
            strBackupfolder = strBackupPath & "\宅建業_" & strBackupName.Substring(0, 8) & "bk_1\"
            If IO.Directory.Exists(strBackupfolder) Then
                Dim di As New DirectoryInfo(strBackupPath)
                Dim nameList As DirectoryInfo()
                ' SearchOption.AllDirectories also matches same-named folders nested deeper under
                ' the chosen path.
                nameList = di.GetDirectories("宅建業_" & strBackupName.Substring(0, 8) & "bk*", SearchOption.AllDirectories)

                Dim inCnt As Integer = 0
                Dim strArray() As String

                For Each appData As DirectoryInfo In nameList
                    ' The text after the last underscore of the full path is taken as the folder
                    ' number; existing bk_1 and bk_3 give inCnt 3 and a new folder bk_4. A
                    ' non-numeric suffix makes Integer.Parse throw, which ends the backup in the
                    ' Catch block.
                    strArray = appData.FullName.Split("_"c)
                    If Integer.Parse(strArray(strArray.Length - 1)) > inCnt Then
                        inCnt = Integer.Parse(strArray(strArray.Length - 1))
                    End If
                Next

                strBackupfolder = strBackupPath & "\宅建業_" & strBackupName.Substring(0, 8) & "bk_" & (inCnt + 1) & "\"
            End If

            TeierDB = CType(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathZaimuData", String.Empty), String)
            Keishin = CType(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "PathKeishinData", String.Empty), String)
            Dim strLicenseType As Object = Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "LicenseType", String.Empty)

            ' Client licence types read the .bak from the main machine's shared Backup folder,
            ' built from the raw DBConServer value (PC01 gives \\PC01\Backup). All other types use
            ' the local BackupDirectory.
            If strLicenseType = "SpecialClient" OrElse strLicenseType = "PrivateClient" Then
                strMainPath = "\\" & strMainServer & "\Backup"
            Else
                strMainPath = strDevDir
            End If

            ' Checked before the backup runs, so no .bak is produced when the copy source cannot
            ' be reached.
            If Not IO.Directory.Exists(strMainPath) Then
                Dim msgKind As enmMsgbox = enmMsgbox.msgInfo
                Dim msgContents As String = "親機のバックアップフォルダが見つかりません。" & vbNewLine & _
                                            "子機の場合は親機のバックアップフォルダ共有設定をした後に実行して下さい。" & vbNewLine & _
                                            "親機でこのメッセージが表示される場合は、サポートセンターまでご連絡下さい。"
                Dim msgTitel As String = "親機バックアップフォルダ取得エラー"
                Call gMsgbox(msgKind, msgContents, msgTitel)
                Exit Sub
            End If

            '-------------------------------------
            'バックアップ
            '-------------------------------------
            Dim dvcDataFile As New BackupDeviceItem((strBackupData), DeviceType.File)
            sqlBackup.Devices.Add(dvcDataFile)
            sqlBackup.PercentCompleteNotification = 10
            sqlBackup.SqlBackup(mSvr)

            ' The dated folder is created only after SqlBackup returns, so a failed backup leaves
            ' no new folder behind.
            If Not IO.Directory.Exists(strBackupfolder) Then
                Directory.CreateDirectory(strBackupfolder)
            End If

            ' File.Copy without overwrite throws if a file of the same name is already in the
            ' target folder.
            File.Copy(strMainPath & "\" & strBackupData, strBackupfolder & strBackupData)
            'バックグラウンド処理フラグ確認
            If mBackGroundFlg = False Then
                '完了メッセージ
                Dim msgKind As enmMsgbox = enmMsgbox.msgInfo
                Dim msgContents As String = "データのバックアップが正常に終了しました。"
                Dim msgTitel As String = ""
                Call gMsgbox(msgKind, msgContents, msgTitel)
            End If

        Catch ex As Exception
            '-------------------------------------
            'エラー処理
            '-------------------------------------
            Dim strMe As String = "frmDBBackup - cmdBackup_Click"
            Call gErrMsg(strMe, ex.StackTrace, enmErrMsg.errResumeNext)
        Finally
            ' Disconnects only when a connection was opened, which covers failures before Connect
            ' as well as the early Exit Sub paths.
            If mSvr IsNot Nothing AndAlso mSvr.ConnectionContext.IsOpen Then
                mSvr.ConnectionContext.Disconnect()
            End If
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Old-format restore. It copies the chosen .bak into the instance's BackupDirectory, checks it
    ''' with SqlVerify, and then replaces the Apply10 database from it.
    ''' </summary>
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        If Not mOld Then
            Call Restore()
            Exit Sub
        End If

        Dim mSvr As Server = Nothing
        Try
            Dim strFilePath As String = String.Empty
            Dim strFileName As String

            '-------------------------------------
            'ファイルの選択
            '-------------------------------------
            Dim VPNProc As System.Diagnostics.Process
            '======== ＶＰＮ接続 ========
            If (Not String.IsNullOrEmpty(CStr(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "VPN", String.Empty)))) Then
                VPNProc = New System.Diagnostics.Process()
                With VPNProc
                    .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    .StartInfo.FileName = Application.StartupPath & "\VPNConnect.bat"
                    .Start()
                    .WaitForExit()
                    .Close()
                    .Dispose()
                End With
                ' When the VPN is used, strFilePath points at a remote backup share and the chosen
                ' file is also copied there after the local copy.
                strFilePath = "\\172.16.0.1\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQL\Backup\"
            End If

            Dim strImportData As String = String.Empty
            Dim objDialog As New OpenFileDialog

            objDialog.FileName = "*.bak"
            ' Starts in the DBBackup folder that Load creates.
            objDialog.InitialDirectory = Application.StartupPath & "\DBBackup\"
            objDialog.Filter = "データバックアップファイル(*.bak)|*.bak|すべてのファイル(*.*)|*.*"
            objDialog.FilterIndex = 1
            objDialog.Title = "ファイルを選択してください"
            objDialog.RestoreDirectory = True
            objDialog.CheckFileExists = True
            objDialog.CheckPathExists = True

            If objDialog.ShowDialog() = DialogResult.OK Then
                strFileName = objDialog.FileName
                strImportData = CType(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory", String.Empty), String) & "\" & Path.GetFileName(strFileName)
                ' Copied with overwrite into the instance's BackupDirectory; the restore device
                ' below reads this copy, not the file the user picked.
                File.Copy(strFileName, strImportData, True)
                If strFilePath <> String.Empty Then
                    File.Copy(strImportData, strFilePath & Path.GetFileName(strFileName), True)
                End If
            Else
                strFileName = ""
            End If
            '確定確認フラグ確認
            If strFileName = String.Empty Then
                '"フォルダ参照ダイアログ"キャンセル処理

            Else
                ' Reached only when a file was chosen. A cancelled dialog falls straight through
                ' to the Finally block with no connection made.
                Cursor.Current = Cursors.WaitCursor

                '-------------------------------------
                'データベースへの接続確認
                '-------------------------------------

                ' サーバー接続
                mSvr = New Server
                Dim strMainServer As String = ""
                ' Same server selection as the backup handler: the local instance unless DBConStr
                ' exists and DBConServer is non-blank.
                If IsNothing(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConStr", Nothing)) Then
                    mSvr.ConnectionContext.ServerInstance = "localhost\Apply10"
                Else
                    '子機の場合はmainserverへの接続設定を行う
                    strMainServer = CType(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConServer", String.Empty), String)
                    If strMainServer.Trim = String.Empty Then
                        mSvr.ConnectionContext.ServerInstance = "localhost\Apply10"
                    Else
                        mSvr.ConnectionContext.ServerInstance = strMainServer & "\Apply10"
                    End If
                End If
                mSvr.ConnectionContext.LoginSecure = False
                mSvr.ConnectionContext.Login = "sa"
                mSvr.ConnectionContext.Password = "YOUR_SA_PASSWORD"

                mSvr.ConnectionContext.Connect()

                '-------------------------------------
                'リストア
                '-------------------------------------
                '「復元」インスタンスを生成

                Dim dbbkupRestore As New Restore
                '「バックアップデバイス」定義及び「バックアップデバイス」インスタンス生成
                Dim dvcDataFile As New BackupDeviceItem((strImportData), DeviceType.File)

                '「復元」設定
                'リストア元の「バックアップデバイス」を設定
                dbbkupRestore.Devices.Add(dvcDataFile)

                'リストア可否確認
                Dim strErrMsg As String = ""
                Dim RestoreOk As Boolean
                ' The backup is checked before the database is replaced. On failure, strErrMsg
                ' receives the message that is shown to the user.
                RestoreOk = dbbkupRestore.SqlVerify(mSvr, strErrMsg)
                Dim msgKind As enmMsgbox
                Dim msgContents As String
                Dim msgTitel As String
                If RestoreOk = False Then
                    msgKind = enmMsgbox.msgStop
                    msgTitel = ""
                    Call gMsgbox(msgKind, strErrMsg, msgTitel)
                    Exit Sub
                End If

                ' ReplaceDatabase True lets the restore overwrite the existing Apply10 database in
                ' place.
                Dim strCurBackDataName As String = "Apply10"
                '    "復元の種類をデータベースに設定
                dbbkupRestore.Action = RestoreActionType.Database
                '    "データベース名を設定
                dbbkupRestore.Database = strCurBackDataName
                '    "復元実行前に復元先データベースの内容を上書き設定
                dbbkupRestore.ReplaceDatabase = True
                '    "10%完了毎にPercentComplete イベントを発生させる設定
                dbbkupRestore.PercentCompleteNotification = 10

                '"復元処理実行
                dbbkupRestore.SqlRestore(mSvr)

                msgKind = enmMsgbox.msgInfo
                msgContents = "データの復元が正常に終了しました。"
                msgTitel = ""
                Call gMsgbox(msgKind, msgContents, msgTitel)

                If MsgBox("以前のバージョンを復元した場合、バージョンアップが必要になります。" & vbNewLine _
                          & "バージョンアップを行ってよろしいですか？", MsgBoxStyle.YesNo, "バージョンアップ確認") = MsgBoxResult.Yes Then

                    ' Choosing Yes resets AppVersion to 1.0 under gRegKeyBase, starts the updater
                    ' and closes this form; choosing No leaves the stored version unchanged.
                    Microsoft.Win32.Registry.SetValue(gRegKeyBase, "AppVersion", "1.0")
                    Shell(Application.StartupPath & "\AldevoUpdate.exe", AppWinStyle.NormalFocus)
                    Me.Close()
                    Me.Dispose()
                End If
            End If

        Catch ex As Exception
            '-------------------------------------
            'エラー処理
            '-------------------------------------
            Dim strMe As String = "frmDBBackup - cmdImport_Click"
            Call gErrMsg(strMe, ex.StackTrace, enmErrMsg.errResumeNext)
        Finally
            If mSvr IsNot Nothing AndAlso mSvr.ConnectionContext.IsOpen Then
                mSvr.ConnectionContext.Disconnect()
            End If
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    '========================================================================
    '   処理名： SQL Server インストール確認　処理
    '========================================================================
    Private Sub InstallCheck()
        ' Decides whether the backup and import buttons are usable. Any Uninstall subkey whose
        ' DisplayName matches sets the flag, and later subkeys never clear it. A missing data
        ' directory then clears it, and a SpecialClient licence sets it regardless of both checks.
        ' Exceptions are rethrown to Load, which closes the form.
        Dim Reg10_50 As Microsoft.Win32.RegistryKey
        Dim regnext As String
        Dim regDisplayName As String
        mblnSQLServerInst = False

        Dim regPath As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
        Reg10_50 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(regPath, False)
        Try

            For Each regnext In Reg10_50.GetSubKeyNames()

                '以下でインストールされているアプリケーションを取得します。
                Dim regAppinfo As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(regPath & "\" & regnext, False)
                Try
                    For Each regDisplayName In regAppinfo.GetValueNames
                        If regDisplayName = "DisplayName" Then
                            If regAppinfo.GetValue(regDisplayName).ToString = mstrSQLServerDisplayName Then
                                mblnSQLServerInst = True
                            End If
                        End If
                    Next
                Catch ex As Exception
                    Throw ex
                Finally
                    ' Each subkey handle is closed even when reading its values throws.
                    regAppinfo.Close()
                End Try

            Next

            If IO.Directory.Exists(mstrSQLServerPath) = False Then
                mblnSQLServerInst = False
            End If

            ' GetValue returns an Object, so this is a late-bound comparison with the string; a
            ' missing value yields the empty default and does not match.
            If Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "LicenseType", String.Empty) = "SpecialClient" Then
                mblnSQLServerInst = True
            End If

            ' The information label is shown exactly when both buttons are disabled.
            If mblnSQLServerInst Then
                'インストールされていたら、処理を実行可とする
                Me.cmdBackup.Enabled = True
                Me.cmdImport.Enabled = True

                Me.lblInfo.Visible = False
            Else
                'インストールされていなかったら、処理を実行不可とする
                Me.cmdBackup.Enabled = False
                Me.cmdImport.Enabled = False

                Me.lblInfo.Visible = True
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Reg10_50.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Per-table backup. It exports every table named in BackUpTable.xml to a CSV file and an XML
    ''' format file in a new dated folder, using the bcp tool started by its bare name, one table
    ''' after another.
    ''' </summary>
    Private Sub BackUp()
        Try
            Dim VPNProc As System.Diagnostics.Process
            '======== ＶＰＮ接続 ========
            If (Not String.IsNullOrEmpty(CStr(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "VPN", String.Empty)))) Then
                VPNProc = New System.Diagnostics.Process()
                With VPNProc
                    .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    .StartInfo.FileName = Application.StartupPath & "\VPNConnect.bat"
                    .Start()
                    .WaitForExit()
                    .Close()
                    .Dispose()
                End With
            End If

            '物理パス取得
            Dim strDevDir As String = CType(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory", String.Empty), String)
            Dim strBackupPath As String = ""

            'バックグラウンド処理フラグ確認
            If mBackGroundFlg Then
                'バックアップパス取得
                strBackupPath = CType(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "BackUpPath", String.Empty), String)
            Else

                Dim dlg As New FolderBrowserDialog
                'バックアップ先パス取得
                dlg.Description = "バックアップ先を選択してください"
                dlg.SelectedPath = strDevDir
                dlg.ShowNewFolderButton = True
                If (dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                    strBackupPath = dlg.SelectedPath
                Else
                    Exit Sub
                End If
            End If

            ' A trailing backslash is added here, so the folder names below are appended to it
            ' directly.
            strBackupPath = strBackupPath & "\"
            Dim strDBName As String = String.Empty
            Dim strBackupName As String
            Dim strBackupfolder As String = String.Empty

            ' Only the first eight characters, year, month and day, are used for the folder. hh
            ' here is the 12-hour hour, which therefore never affects the folder name.
            strBackupName = (Now.Year.ToString) & Now.ToString("MMddhhmmss")
            strBackupfolder = strBackupPath & "宅建業_" & strBackupName.Substring(0, 8) & "bk_1\"
            If IO.Directory.Exists(strBackupfolder) Then
                Dim di As New DirectoryInfo(strBackupPath)
                Dim nameList As DirectoryInfo()
                nameList = di.GetDirectories("宅建業_" & strBackupName.Substring(0, 8) & "bk*", SearchOption.AllDirectories)

                Dim inCnt As Integer = 0
                Dim strArray() As String

                For Each appData As DirectoryInfo In nameList
                    strArray = appData.FullName.Split("_"c)
                    If Integer.Parse(strArray(strArray.Length - 1)) > inCnt Then
                        inCnt = Integer.Parse(strArray(strArray.Length - 1))
                    End If
                Next

                strBackupfolder = strBackupPath & "宅建業_" & strBackupName.Substring(0, 8) & "bk_" & (inCnt + 1) & "\"
            End If

            Cursor.Current = Cursors.WaitCursor
            ' Created before any export so that bcp can write its data, format files and logs into
            ' it.
            System.IO.Directory.CreateDirectory(strBackupfolder)
            '-------------------------------------
            'データベースへの接続確認
            '-------------------------------------

            Dim mSvr As New Server


            ' Unlike the SMO path, the \Apply10 instance suffix is folded into this string because
            ' it is passed straight to bcp as -S.
            Dim strMainServer As String = ""
            If IsNothing(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConStr", Nothing)) Then
                strMainServer = "localhost\Apply10"
            Else
                '子機の場合はmainserverへの接続設定を行う
                strMainServer = CType(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConServer", String.Empty), String)
                If strMainServer.Trim = String.Empty Then
                    strMainServer = "localhost\Apply10"
                Else
                    strMainServer = strMainServer & "\Apply10"
                End If
            End If

            Dim username As String = String.Empty
            Dim pw As String = String.Empty

            username = "sa"
            pw = "YOUR_SA_PASSWORD"

            Dim db As String = "Apply10"
            Dim strXMLPath As String = String.Empty
            ' Read from the program folder; it supplies the version node and the table list.
            strXMLPath = System.Windows.Forms.Application.StartupPath + "/BackUpTable.xml"

            Dim strVersion As String = String.Empty
            Dim TableName As String = String.Empty
            XMLFunction.OpenXMLDoc(strXMLPath)
            XMLFunction.XMLSNode("/db")
            strVersion = XMLFunction.GetNodeVal("version")

            ' Dots are stripped before conversion, so 1.2 becomes 12. A non-numeric value throws
            ' and stops the backup before any table is exported.
            Dim version As Long = CType(strVersion.Replace(".", ""), Long)


            Dim valEXE As String = String.Empty
            Dim vaQuery As String = String.Empty

            ' 複数ファイル読出し
            Dim fileList As List(Of XMLFunc.XmlFunctions.FileDetails) = XMLFunction.GetFiles()
            For Each fileDetail As XMLFunc.XmlFunctions.FileDetails In fileList

                TableName = fileDetail.Table

                ' The first bcp run uses format with nul, which reads no data and only writes an
                ' XML format file (-x, -f). That file describes the table in character mode (-c)
                ' with comma field terminators (-t,).
                valEXE = SchemaName & TableName & " format nul -c -x -f """ & strBackupfolder & TableName & "_formatfile.xml""" & " -t, " & "-S " & strMainServer & " -U " & username & " -P " & pw & " -d " & db
                ' The second run exports the rows to TableName.csv through that format file,
                ' sending messages to _output.log and row errors to _err.log.
                vaQuery = SchemaName & TableName & " out """ & strBackupfolder & TableName & ".csv""" & " -S " & strMainServer & " -U " & username & " -P " & pw & " -d " & db & " -f """ & strBackupfolder & TableName & "_formatfile.xml""" & " -t, -o """ & strBackupfolder & TableName & "_output.log"" -e """ & strBackupfolder & TableName & "_err.log"""
                Dim app As New Process
                app.StartInfo.FileName = "bcp"
                app.StartInfo.Arguments = valEXE
                app.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                app.Start()
                app.WaitForExit()
                ' The same Process object is reused for the export once the format run has exited.
                app.StartInfo.FileName = "bcp"
                app.StartInfo.Arguments = vaQuery
                app.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                app.Start()
                app.WaitForExit()

                ' A non-empty error log counts as failure and stops the loop, so tables already
                ' exported stay on disk. If bcp created no error file, Length throws and the outer
                ' Catch reports it.
                Dim fiEXE As New System.IO.FileInfo(strBackupfolder & TableName & "_err.log")
                fiEXE.Refresh()

                If fiEXE.Length > 0 Then
                    Dim msgKind As enmMsgbox = enmMsgbox.msgInfo
                    Dim msgContents As String = TableName & "テーブルのバックアップに失敗しました。" & vbNewLine & "クリックスサポートセンターにお問合せください。"
                    Dim msgTitel As String = ""
                    Call gMsgbox(msgKind, msgContents, msgTitel)
                    Exit Sub
                End If

                ' Overwritten for each table, so after the loop it names the last table exported.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase, "ExportResult", fileDetail.Table & " Exported")

            Next

            'バックグラウンド処理フラグ確認
            If mBackGroundFlg = False Then
                '完了メッセージ
                Dim msgKind As enmMsgbox = enmMsgbox.msgInfo
                Dim msgContents As String = "データのバックアップが正常に終了しました。"
                Dim msgTitel As String = ""
                Call gMsgbox(msgKind, msgContents, msgTitel)
            End If

        Catch ex As Exception
            '-------------------------------------
            'エラー処理
            '-------------------------------------
            Dim strMe As String = "frmDBBackup - BackUp"
            Call gErrMsg(strMe, ex.StackTrace, enmErrMsg.errResumeNext)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Per-table restore, the counterpart of BackUp. For each table in BackUpTable.xml it deletes
    ''' all rows with sqlcmd, then reloads TableName.csv through TableName_formatfile.xml from the
    ''' chosen folder with bcp.
    ''' </summary>
    Private Sub Restore()
        Try

            Dim VPNProc As System.Diagnostics.Process
            '======== ＶＰＮ接続 ========
            If (Not String.IsNullOrEmpty(CStr(Microsoft.Win32.Registry.GetValue(gRegKeyBase & REG_KEY_CONFIG, "VPN", String.Empty)))) Then
                VPNProc = New System.Diagnostics.Process()
                With VPNProc
                    .StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                    .StartInfo.FileName = Application.StartupPath & "\VPNConnect.bat"
                    .Start()
                    .WaitForExit()
                    .Close()
                    .Dispose()
                End With
            End If

            '物理パス取得
            Dim strDevDir As String = CType(Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory", String.Empty), String)
            Dim strBackupPath As String = ""

            Dim dlg As New FolderBrowserDialog
            '復元元パス取得
            dlg.Description = "復元するデータのフォルダを選択してください"
            dlg.SelectedPath = strDevDir
            dlg.ShowNewFolderButton = True
            If (dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                strBackupPath = dlg.SelectedPath
            Else
                Exit Sub
            End If

            ' A trailing backslash is added so the per-table file names can be appended directly.
            strBackupPath = strBackupPath & "\"
            '「復元」処理中はカーソルを中待機状態のマウスカーソルに
            Cursor.Current = Cursors.WaitCursor

            Dim mSvr As New Server
            '-------------------------------------
            'データベースへの接続確認
            Dim strMainServer As String = ""
            If IsNothing(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConStr", Nothing)) Then
                strMainServer = "localhost\Apply10"
            Else
                '子機の場合はmainserverへの接続設定を行う
                strMainServer = CType(Microsoft.Win32.Registry.GetValue(mRegKeyBase & REG_KEY_CONFIG, "DBConServer", String.Empty), String)
                If strMainServer.Trim = String.Empty Then
                    strMainServer = "localhost\Apply10"
                Else
                    strMainServer = strMainServer & "\Apply10"
                End If
            End If

            Dim username As String = String.Empty
            Dim pw As String = String.Empty

            username = "sa"
            pw = "YOUR_SA_PASSWORD"

            Dim db As String = "Apply10"
            Dim strXMLPath As String = String.Empty
            strXMLPath = System.Windows.Forms.Application.StartupPath + "/BackUpTable.xml"

            Dim strVersion As String = String.Empty
            Dim TableName As String = String.Empty
            XMLFunction.OpenXMLDoc(strXMLPath)
            XMLFunction.XMLSNode("/db")
            strVersion = XMLFunction.GetNodeVal("version")

            Dim version As Long = CType(strVersion.Replace(".", ""), Long)


            Dim valEXE As String = String.Empty
            Dim vaQuery As String = String.Empty

            ' 複数ファイル読出し
            Dim fileList As List(Of XMLFunc.XmlFunctions.FileDetails) = XMLFunction.GetFiles()
            For Each fileDetail As XMLFunc.XmlFunctions.FileDetails In fileList

                TableName = fileDetail.Table


                ' bcp in reads the CSV through the saved format file. -E keeps the identity values
                ' stored in the file instead of generating new ones, and row errors go to
                ' _err_imp.log.
                valEXE = SchemaName & TableName & " in """ & strBackupPath & TableName & ".csv""" & " -S " & strMainServer & " -U " & username & " -P " & pw & " -d " & db & " -f """ & strBackupPath & TableName & "_formatfile.xml""" & " -t, -o """ & strBackupPath & TableName & "_input.log"" -e """ & strBackupPath & TableName & "_err_imp.log""" & " -E"
                ' delete文実行用Query生成
                Dim app As New Process
                app.StartInfo.FileName = "sqlcmd"
                ' The table name is bracket-quoted with any ] doubled, so table A]B gives DELETE
                ' FROM Apply10.dbo.[A]]B].
                vaQuery = "-S " & strMainServer & " -U " & username & " -P " & pw & " -Q " & """" & "DELETE FROM " & db & "." & SchemaName & "[" & Replace(TableName, "]", "]]") & "]" & ";" & """"
                app.StartInfo.Arguments = vaQuery
                app.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                app.Start()
                app.WaitForExit()
                ' The delete runs to completion before the import starts, so the table ends up
                ' holding only the file's rows; the deleted rows are not brought back if the
                ' import then fails.
                app.StartInfo.FileName = "bcp"
                app.StartInfo.Arguments = valEXE
                app.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                app.Start()
                app.WaitForExit()

                Dim fiEXE As New System.IO.FileInfo(strBackupPath & TableName & "_err_imp.log")
                fiEXE.Refresh()

                ' As in BackUp, a non-empty error log stops the loop, and tables restored earlier
                ' keep their new contents.
                If fiEXE.Length > 0 Then
                    Dim msgKind As enmMsgbox = enmMsgbox.msgInfo
                    Dim msgContents As String = TableName & "テーブルの復元に失敗しました。" & vbNewLine & "クリックスサポートセンターにお問合せください。"
                    Dim msgTitel As String = ""
                    Call gMsgbox(msgKind, msgContents, msgTitel)
                    Exit Sub
                End If

                ' Overwritten for each table, ending with the name of the last table imported.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase, "importResult", fileDetail.Table & " imported")

            Next

            Dim msgKindRes As enmMsgbox = enmMsgbox.msgInfo
            Dim msgContentsRes As String = "データの復元が正常に終了しました。"
            Dim msgTitelRes As String = ""
            Call gMsgbox(msgKindRes, msgContentsRes, msgTitelRes)


            If MsgBox("以前のバージョンを復元した場合、バージョンアップが必要になります。" & vbNewLine _
                      & "バージョンアップを行ってよろしいですか？", MsgBoxStyle.YesNo, "バージョンアップ確認") = MsgBoxResult.Yes Then

                Microsoft.Win32.Registry.SetValue(gRegKeyBase, "AppVersion", "1.0")
                Shell(Application.StartupPath & "\AldevoUpdate.exe", AppWinStyle.NormalFocus)
                Me.Close()
                Me.Dispose()
            End If

        Catch ex As Exception
            '-------------------------------------
            'エラー処理
            '-------------------------------------
            Dim strMe As String = "frmDBBackup - BackUp"
            Call gErrMsg(strMe, ex.StackTrace, enmErrMsg.errResumeNext)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Handles DoubleClick despite its Click name. The mode switches only when Ctrl is held and the
    ''' user confirms. Nothing in this class sets mOld back to False, so old-format mode lasts for
    ''' the life of the form.
    ''' </summary>
    Private Sub LblHidden_Click(sender As Object, e As EventArgs) Handles lblHidden.DoubleClick
        If ((Control.ModifierKeys And Keys.Control) = Keys.Control) Then

            If Not gMsgbox(enmMsgbox.msgQuestion, "旧形式の全体バックアップ&リストアモードに切り替えますか？", "旧形式切り替え") Then Exit Sub
            mOld = True
            Exit Sub
        End If
    End Sub
End Class
