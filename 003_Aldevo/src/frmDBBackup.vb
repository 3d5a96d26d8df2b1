' Lets the user back up and restore the Apply10 SQL Server database through SMO, enabling either
' action only when the server is found installed on this machine. On load, InstallCheck looks in
' the Uninstall registry entries for the SQL Server display name and checks the data folder, then
' enables or disables both buttons. Backup and restore each optionally run VPNConnect.bat, then
' choose the server instance from registry values and connect as sa. Backup writes a .bak into the
' server's backup directory and copies it into a numbered folder per day. Restore copies the
' chosen .bak into that directory, verifies it and replaces the database.
Imports System.IO
Imports Microsoft.Win32

Public Class frmDBBackup
    '------------------------------------------------------
    ' SQL Server関連情報
    '------------------------------------------------------
    Private mstrSQLServerPath As String = "C:\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQL\DATA"
    ''' <summary>
    ''' Compared exactly, case-sensitively, with each DisplayName value under the Uninstall key.
    ''' </summary>
    Private mstrSQLServerDisplayName As String = "Microsoft SQL Server 2008 R2"

    '------------------------------------------------------
    ' SQL Serverインストールフラグ
    '------------------------------------------------------
    Private mblnSQLServerInst As Boolean = False
    ''' <summary>
    ''' Used only in the backup file name.
    ''' </summary>
    Private AppVersion As Decimal = 0.053D
    '----レジストリへのキー設定用文字列
    Private mRegKeyHome As String = "Software\Aldevo"
    ''' <summary>
    ''' Builds the full key name, starting with HKEY_LOCAL_MACHINE, which Registry.GetValue needs
    ''' instead of a RegistryKey object.
    ''' </summary>
    Private mRegKeyBase As String _
        = Registry.LocalMachine.Name + "\" + mRegKeyHome
    Private Const REG_KEY_CONFIG As String = "\Config\"
    ''' <summary>
    ''' When True, the backup takes its target folder from the BackUpPath registry value and shows
    ''' no dialog or success message.
    ''' </summary>
    Private mBackGroundFlg As Boolean = False

    ''' <summary>
    ''' Any exception while creating the DBBackup folder or checking the install is reported and
    ''' closes the form, so the buttons are never used in an unchecked state.
    ''' </summary>
    Private Sub frmDBBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Try
            If Not Directory.Exists(AppPath & "\DBBackup") Then
                Directory.CreateDirectory(AppPath & "\DBBackup")
            End If
            ''インストールチェック
            InstallCheck()

        Catch ex As Exception
            gErrMsg("frmDBBackup - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            Me.Close()
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As System.EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmDBBackup - cmdSaveClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdBackup_Click(sender As System.Object, e As System.EventArgs) Handles cmdBackup.Click
        Cursor.Current = Cursors.WaitCursor
        Dim cnsv As Microsoft.SqlServer.Management.Smo.Server = Nothing
        Try
            ' A non-empty VPN value runs the batch file hidden and waits for it to exit, so the
            ' connection below starts only after it has finished.
            If Not String.IsNullOrEmpty(CStr(Registry.GetValue(gRegKeyBaseApplyNet + REG_KEY_CONFIG, "VPN", String.Empty))) Then
                Dim ps As New Process
                ps.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                ps.StartInfo.FileName = Application.StartupPath & "\VPNConnect.bat"
                ps.Start()
                ps.WaitForExit()
                ps.Close()
                ps.Dispose()
            End If

            cnsv = New Microsoft.SqlServer.Management.Smo.Server
            Dim strLocalIpAddress As String = ""
            ' With no DBConStr value, the local Apply10 instance is used. Otherwise DBConServer
            ' names the host, and a blank host falls back to localhost. strLocalIpAddress keeps
            ' the host for the client share path later on.
            If IsNothing(Registry.GetValue(mRegKeyBase + REG_KEY_CONFIG, "DBConStr", Nothing)) Then
                cnsv.ConnectionContext.ServerInstance = "localhost\Apply10"
            Else
                strLocalIpAddress = Registry.GetValue(mRegKeyBase + REG_KEY_CONFIG, "DBConServer", String.Empty)
                If strLocalIpAddress.Trim = String.Empty Then
                    cnsv.ConnectionContext.ServerInstance = "localhost\Apply10"
                Else
                    cnsv.ConnectionContext.ServerInstance = strLocalIpAddress & "\" & "Apply10"
                End If
            End If
            cnsv.ConnectionContext.LoginSecure = False
            cnsv.ConnectionContext.Login = "sa"
            cnsv.ConnectionContext.Password = "<sa-password>"
            cnsv.ConnectionContext.Connect()
            Dim cbak As New Microsoft.SqlServer.Management.Smo.Backup
            ' Full database backup. Initialize = True overwrites any backup sets already in a file
            ' with the same name instead of appending.
            cbak.Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database
            cbak.Database = "Apply10"
            cbak.Incremental = False
            cbak.Initialize = True
            cbak.LogTruncation = Microsoft.SqlServer.Management.Smo.BackupTruncateLogType.TruncateOnly
            ' The server's configured backup directory. It opens the folder dialog and is the
            ' source folder for non-client licenses.
            Dim strBackupfolder As String = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory", String.Empty)
            Dim strTmpFolder As String = String.Empty
            If mBackGroundFlg = True Then
                strTmpFolder = Registry.GetValue(gRegKeyBase + REG_KEY_CONFIG, "BackUpPath", String.Empty)
            Else
                Dim dig As New FolderBrowserDialog
                dig.Description = "バックアップ先を選択してください"
                dig.SelectedPath = strBackupfolder
                dig.ShowNewFolderButton = True

                If dig.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                    strTmpFolder = dig.SelectedPath
                Else
                    ' Cancelling ends the method before any backup runs. Finally still disconnects
                    ' and resets the cursor.
                    Exit Sub
                End If
            End If
            Dim strFilename As String
            ' Gives a 14-digit stamp: the four-digit year followed by MMddHHmmss. Its first 8
            ' digits (yyyyMMdd) name the per-day folder.
            strFilename = (Now.Year.ToString & Now.ToString("MMddHHmmss"))
            ' With AppVersion 0.053, the name ends in "_Aldevo_0_053.bak". The dot is replaced so
            ' that the version adds no extra extension.
            Dim strBackupName As String = (strFilename & "_" & "Aldevo_" & AppVersion.ToString.Replace(".", "_") & ".bak")
            Dim strSrcFile As String = String.Empty
            Dim strSaveFile As String = String.Empty
            ' The first folder of the day ends in "bk_1\". If it already exists, the next free
            ' number is found below.
            Dim strTaccBackupFolder As String = strTmpFolder & "\宅建業_" & strFilename.Substring(0, 8) & "bk_1\"
            '同日付フォルダがある場合はナンバーをカウント加算する
            If Directory.Exists(strTaccBackupFolder) = True Then
                Dim strFolders As String()
                Dim d As New DirectoryInfo(strTmpFolder)
                ' Searches recursively and takes the number after the last underscore of each
                ' match. For example, if bk_1 and bk_3 exist, intCount becomes 3 and the new
                ' folder is bk_4. A suffix that is not a number makes Integer.Parse throw, and the
                ' outer handler ends the backup.
                Dim di() As DirectoryInfo = d.GetDirectories("宅建業_" & strFilename.Substring(0, 8) & "bk*", SearchOption.AllDirectories)
                Dim intCount As Integer = 0
                For Each DirName As DirectoryInfo In di
                    strFolders = DirName.FullName.Split("_"c)
                    If Integer.Parse(strFolders(strFolders.Length - 1)) > intCount Then
                        intCount = Integer.Parse(strFolders(strFolders.Length - 1))
                    End If
                Next
                strTaccBackupFolder = strTmpFolder & "\宅建業_" & strFilename.Substring(0, 8) & "bk_" & (intCount + 1) & "\"
            End If
            Dim strPathZaimuData As String = Registry.GetValue(gRegKeyBase + REG_KEY_CONFIG, "PathZaimuData", String.Empty)
            Dim strPathKeishinData As String = Registry.GetValue(gRegKeyBase + REG_KEY_CONFIG, "PathKeishinData", String.Empty)
            Dim LicenseType = Registry.GetValue(gRegKeyBase + REG_KEY_CONFIG, "LicenseType", String.Empty)

            '親子PC対応
            If (LicenseType = "SpecialClient" OrElse LicenseType = "PrivateClient") Then
                strSrcFile = "\\" & strLocalIpAddress & "\" & "Backup"
            Else
                strSrcFile = strBackupfolder
            End If
            ' Checked before SqlBackup, so a missing source folder means no backup is taken at
            ' all.
            If Directory.Exists(strSrcFile) = False Then
                gMsgbox(enmMsgbox.msgInfo, "親機のバックアップフォルダが見つかりません。" & vbCrLf & _
                        "子機の場合は親機のバックアップフォルダ共有設定をした後に実行して下さい。" & vbCrLf & _
                        "親機でこのメッセージが表示される場合は、サポートセンターまでご連絡下さい。", "親機バックアップフォルダ取得エラー")
                Exit Sub
            End If
            ' A bare file name, so SQL Server writes the file into its default backup directory.
            ' That is the folder strSrcFile points at.
            Dim d2 = New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(strBackupName, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            cbak.Devices.Add(d2)
            cbak.PercentCompleteNotification = 10
            cbak.SqlBackup(cnsv)
            If Not Directory.Exists(strTaccBackupFolder) Then
                Directory.CreateDirectory(strTaccBackupFolder)
            End If
            ' Copies without overwrite. The name carries a timestamp to the second, so the copy
            ' throws only if two backups run in the same second into the same folder.
            File.Copy(strSrcFile & "\" & strBackupName, strTaccBackupFolder & strBackupName)
            If mBackGroundFlg = False Then
                gMsgbox(enmMsgbox.msgInfo, "データのバックアップが正常に終了しました。", "")
            End If
        Catch ex As Exception
            gErrMsg("frmDBBackup - cmdBackup_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            ' Runs on every exit path, including the early Exit Subs. It disconnects only a
            ' connection that was actually opened.
            If cnsv IsNot Nothing AndAlso cnsv.ConnectionContext.IsOpen Then
                cnsv.ConnectionContext.Disconnect()
            End If
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub cmdImport_Click(sender As System.Object, e As System.EventArgs) Handles cmdImport.Click
        Dim cnsv As Microsoft.SqlServer.Management.Smo.Server = Nothing
        Try
            ' The empty Then branch lets a Yes answer continue, and any other answer leaves before
            ' anything is touched.
            If gMsgbox(enmMsgbox.msgQuestion, "【建設業】.NETがインストールされている環境では【宅建業】.NETでバックアップを作成した時点のデータに【建設業】.NETのデータも復元されます。" & vbCrLf & "復元を行いますか？", "データの復元") Then
            Else
                Exit Sub
            End If
            Dim strPurchaseBackupPath As String = String.Empty
            Dim strBackupFileName As String
            Dim strSaveFile As String
            If Not String.IsNullOrEmpty(CStr(Registry.GetValue(gRegKeyBaseApplyNet + REG_KEY_CONFIG, "VPN", String.Empty))) Then
                Dim ps As New Process
                ps.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                ps.StartInfo.FileName = Application.StartupPath & "\VPNConnect.bat"
                ps.Start()
                ps.WaitForExit()
                ps.Close()
                ps.Dispose()
                ' Set only when the VPN is configured. A non-empty value makes the chosen file
                ' also be copied to this share after the local copy.
                strPurchaseBackupPath = "\\172.16.0.1\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQL\Backup\"
            End If
            strSaveFile = String.Empty
            Dim ofd As New OpenFileDialog()
            'はじめのファイル名を指定する
            'はじめに「ファイル名」で表示される文字列を指定する
            ofd.FileName = "*.bak"
            'はじめに表示されるフォルダを指定する
            '指定しない（空の文字列）の時は、現在のディレクトリが表示される
            ofd.InitialDirectory = Application.StartupPath & "\" & "DBBackup" & "\"
            '[ファイルの種類]に表示される選択肢を指定する
            ofd.Filter = "データバックアップファイル(*.bak)|*.bak|すべてのファイル(*.*)|*.*"
            '[ファイルの種類]ではじめに選択されるものを指定する
            ofd.FilterIndex = 1
            'タイトルを設定する
            ofd.Title = "ファイルを選択してください"
            'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
            ofd.RestoreDirectory = True
            'ファイルが存在しないときに警告を表示する
            ofd.CheckFileExists = True
            'パスが存在しないときに警告を表示する
            ofd.CheckPathExists = True

            'OKボタンがクリックされたとき、選択されたファイルをバックアップフォルダにコピーする
            If ofd.ShowDialog() = DialogResult.OK Then
                strBackupFileName = ofd.FileName
                'バックアップデータ読込
                Dim strBackupfolder As String = Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory", String.Empty)
                ' The chosen file is copied, overwriting, into the server's backup directory. The
                ' restore then reads it from there, because the server resolves the path itself.
                strSaveFile = strBackupfolder & "\" & Path.GetFileName(strBackupFileName)
                File.Copy(strBackupFileName, strSaveFile, True)
                '購買データのバックアップフォルダビルドバックアップファイルをコピーする
                If strPurchaseBackupPath <> String.Empty Then
                    File.Copy(strSaveFile, strPurchaseBackupPath & Path.GetFileName(strBackupFileName), True)
                End If
            Else
                strBackupFileName = ""
            End If

            ' An empty name means the dialog was cancelled, so no connection is made.
            If strBackupFileName = String.Empty Then
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            cnsv = New Microsoft.SqlServer.Management.Smo.Server
            Dim strLocalIpAddress As String = ""
            ' The same instance choice as in cmdBackup_Click.
            If IsNothing(Registry.GetValue(mRegKeyBase + REG_KEY_CONFIG, "DBConStr", Nothing)) Then
                cnsv.ConnectionContext.ServerInstance = "localhost\Apply10"
            Else
                strLocalIpAddress = Registry.GetValue(mRegKeyBase + REG_KEY_CONFIG, "DBConServer", String.Empty)
                If strLocalIpAddress.Trim = String.Empty Then
                    cnsv.ConnectionContext.ServerInstance = "localhost\Apply10"
                Else
                    cnsv.ConnectionContext.ServerInstance = strLocalIpAddress & "\" & "Apply10"
                End If
            End If
            cnsv.ConnectionContext.LoginSecure = False
            cnsv.ConnectionContext.Login = "sa"
            cnsv.ConnectionContext.Password = "<sa-password>"
            cnsv.ConnectionContext.Connect()
            Dim c_rst As New Microsoft.SqlServer.Management.Smo.Restore
            Dim d2 = New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(strSaveFile, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            c_rst.Devices.Add(d2)
            'バックアップファイルの整合性チェック
            Dim strErrMsg As String = ""
            ' SqlVerify returns False with a reason in strErrMsg for an unreadable or damaged
            ' backup. The message is shown and the database is left untouched.
            If c_rst.SqlVerify(cnsv, strErrMsg) = False Then
                gMsgbox(enmMsgbox.msgStop, strErrMsg, "")
                Exit Sub
            End If

            Dim strDBNames As String = "Apply10"

            c_rst.Action = Microsoft.SqlServer.Management.Smo.RestoreActionType.Database
            c_rst.Database = strDBNames
            ' ReplaceDatabase overwrites the existing Apply10 database even if the backup was
            ' taken from a database with another name.
            c_rst.ReplaceDatabase = True
            c_rst.PercentCompleteNotification = 10
            ' Shows the connected server name just before the restore starts.
            gMsgbox(enmMsgbox.msgInfo, cnsv.Name, "")
            c_rst.SqlRestore(cnsv)
            gMsgbox(enmMsgbox.msgInfo, "データの復元が正常に終了しました。", "")
            '20200708
            If MsgBox("以前のバージョンを復元した場合、バージョンアップが必要になります。" & vbCrLf & "バージョンアップを行ってよろしいですか？", MsgBoxStyle.YesNo, "バージョンアップ確認") = vbYes Then
                ' Writes "1.0" as AppVersion directly under gRegKeyBase, not under the Config
                ' subkey. It then starts the updater from the startup folder and closes this form.
                Registry.SetValue(gRegKeyBase, "AppVersion", "1.0")
                Shell(Application.StartupPath + "\AldevoUpdate.exe", AppWinStyle.NormalFocus)
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            gErrMsg("frmDBBackup - cmdImport_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            If cnsv IsNot Nothing AndAlso cnsv.ConnectionContext.IsOpen Then
                cnsv.ConnectionContext.Disconnect()
            End If
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Sets mblnSQLServerInst and the button and label state. Errors are rethrown to
    ''' frmDBBackup_Load, which reports them and closes the form.
    ''' </summary>
    Private Sub InstallCheck()
        Me.mblnSQLServerInst = False
        Dim rkey As RegistryKey
        Dim regKey As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall"
        Const displayName As String = "DisplayName"
        '自身がインストールされているレジストリを開く
        rkey = Registry.LocalMachine.OpenSubKey(regKey, False)
        Try
            Dim key As String
            ' Every subkey is scanned with no early exit. One match is enough, and later
            ' non-matching subkeys never reset the flag.
            For Each key In rkey.GetSubKeyNames()
                'サブキーを開く
                Dim subkey As RegistryKey =
                    Registry.LocalMachine.OpenSubKey(regKey & "\" & key, False)
                Try
                    Dim val As String
                    For Each val In subkey.GetValueNames()
                        If val = displayName Then
                            ' Only the DisplayName value is read. Subkeys without it contribute
                            ' nothing.
                            Dim str As String = subkey.GetValue(val).ToString()
                            If str = mstrSQLServerDisplayName Then
                                Me.mblnSQLServerInst = True
                            End If
                        End If
                    Next val
                Catch ex As Exception
                    Throw ex
                Finally
                    subkey.Close()
                End Try
            Next key
            '20210415
            If Directory.Exists(mstrSQLServerPath) = False Then
                Me.mblnSQLServerInst = False
            End If
            ' Both buttons and the info label depend only on this flag. The label is shown exactly
            ' when the buttons are disabled.
            If mblnSQLServerInst = True Then
                cmdBackup.Enabled = True
                cmdImport.Enabled = True
                lblInfo.Visible = False
            Else
                cmdBackup.Enabled = False
                cmdImport.Enabled = False
                lblInfo.Visible = True
            End If
        Catch ex As Exception
            Throw ex
        Finally
            rkey.Close()
        End Try
    End Sub
End Class
