''' <summary>
''' Environment settings screen for this PC. On load it shows machine facts (computer and user name,
''' screen size, free space on the boot drive, physical memory read through WMI) and fills the
''' controls from the registry, gConfigOption and clsApplication. It then sets glngLicenseType from
''' the stored LicenseType, and that value decides which connection controls are shown. mSave, run
''' from the close button, checks the VPN and server input and, when VPN is on, writes a dial-up
''' phonebook entry and runs batch files to test it. It then stores every setting back to the
''' registry and gConfigOption after a database connection check. Load must run before mSave,
''' because mSave relies on glngLicenseType and mstrServerName being set there.
''' </summary>
Public Class frmEnv

    ''' <summary>
    ''' The database connection check in mSave runs on this instance, not on mclsDB.
    ''' </summary>
    Dim clsDB As New clsDatabase 'クラス（データベース）

    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mdrv As DataRowView
    Private mdsStaffMst As New DataSet 'フィールドのデータセット（スタッフマスタ）
    Private mdsStaffMstEngineer As New DataSet 'フィールドのデータセット（スタッフマスタ）
    Private mdsOfficeMst As New DataSet 'フィールドのデータセット（事業所マスタ）
    ''' <summary>
    ''' Set to True whenever any of the four license boxes loses focus. mSave checks and writes the
    ''' license keys only when this is True.
    ''' </summary>
    Private mblnLicenseChange As Boolean = False
    ''' <summary>
    ''' Holds the DB server text as it was at the end of load. mSave compares it with the current
    ''' text to detect a change of server.
    ''' </summary>
    Private mstrServerName As String = "" 'サーバー名
    ''' <summary>
    ''' Set only by the constructor. When it is 1 and glngLicenseType is 0, both mSave and Button1
    ''' dispose the form instead of finishing normally.
    ''' </summary>
    Private mintKidouFlg As Integer     '1が起動時の設定の時、　0が通常
    ''' <summary>
    ''' mSave resets this to False on entry and sets it only on its last step. Every early exit or
    ''' caught exception leaves it False, so cmdClose keeps the form open.
    ''' </summary>
    Private mblnSaved As Boolean = False '保存が完了した時True

    Private Sub frmEnv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Const cstrProcName As String = "frmEnv" & " - " & "frmEnv_Load"
        Try
            Dim intHeight As Integer
            Dim intWidth As Integer
            Dim objClass As Management.ManagementClass
            Dim objInstances As Management.ManagementObjectCollection
            Dim objInstance As Management.ManagementObject
            Dim bootDrive As IO.DriveInfo

            ' Creates and disposes a clsApplication with nothing in between, so only its
            ' construction and disposal take effect here.
            Using New clsApplication
            End Using

            ' TabPage4 is removed on every load, so it is never shown.
            tabEnvInfo.TabPages.Remove(TabPage4)

            ' The VPN values come from the gRegKeyBaseApplyNet key, unlike most other settings,
            ' which use gRegKeyBase. A missing value gives an empty string.
            txtVpnLicense.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VPNLicence", String.Empty)
            txtUID.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VID", String.Empty)
            txtPWD.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VPW", String.Empty)
            ' A missing VPN value converts to False. SetRegVPN stores the string "True", which
            ' CBool accepts. A value CBool cannot convert throws, and the rest of the load is
            ' skipped into the Catch block.
            Dim blnVPN As Boolean = CBool(Microsoft.Win32.Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VPN", False))

            If blnVPN = False Then
                tabEnvInfo.TabPages.Remove(TabVPN)
            End If

            ' Called before the gConfigOption fields are copied into the controls further down.
            mdlPublicDefinition.gLoadReg()

            'コンピュータ名
            txtComName.Text = System.Environment.MachineName

            'ユーザー名
            txtUserName.Text = System.Environment.UserName

            '現在の画面サイズの縦幅、横幅(ドット)の取得
            intHeight = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
            ' The size is shown height first, for example a 1920-wide by 1080-high screen appears
            ' as 1080x1920ドット.
            intWidth = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
            'ドット数の表示
            txtScreenSize.Text = intHeight & "x" & intWidth & "ドット"

            lblDrive.Text = System.Windows.Forms.Application.ProductName & "起動ドライブ空き容量"

            'HDDの容量
            '起動ドライブ空き容量
            Using clsApp As New clsApplication
                bootDrive = New IO.DriveInfo(clsApp.BootDrive)
                If bootDrive.IsReady = True Then
                    ' AvailableFreeSpace is in bytes; dividing twice by 1024 gives a Double in MB,
                    ' so 5368709120 bytes shows as 5120MB and uneven sizes show decimals. If the
                    ' drive is not ready, the box keeps its designer text.
                    txtDrive.Text = bootDrive.AvailableFreeSpace / 1024 / 1024 & "MB"

                End If
            End Using

            ''Memory容量
            objClass = New Management.ManagementClass("Win32_OperatingSystem")
            objInstances = objClass.GetInstances()
            ' TotalVisibleMemorySize is in KB and is divided once by 1024, so 8388608 KB shows as
            ' 8192MB. If the query returns several instances, the last one wins.
            For Each objInstance In objInstances

                '合計物理メモリ(TotalVisibleMemorySize)、利用可能物理メモリ(FreePhysicalMemory)
                '合計仮想メモリ(TotalVirtualMemorySize)、利用可能仮想メモリ(FreeVirtualMemory)
                '単位はいずれもKB

                txtMemory.Text = objInstance("TotalVisibleMemorySize") / 1024 & "MB"

                ' These figures go only to the console and are never shown on the form.
                Console.WriteLine("利用可能物理メモリ:{0}KB", objInstance("FreePhysicalMemory"))
                Console.WriteLine("合計仮想メモリ:{0}KB", objInstance("TotalVirtualMemorySize"))
                Console.WriteLine("利用可能仮想メモリ:{0}KB", objInstance("FreeVirtualMemory"))

                'ページファイルが利用できる場合、次のプロパティが取得できます。
                '利用できない場合、プロパティに Null が設定されます。
                Console.WriteLine("FreeSpaceInPagingFiles:{0}KB", objInstance("FreeSpaceInPagingFiles"))
                Console.WriteLine("SizeStoredInPagingFiles:{0}KB", objInstance("SizeStoredInPagingFiles"))
                Console.WriteLine("TotalSwapSpaceSize:{0}KB", objInstance("TotalSwapSpaceSize"))

                ' Each WMI object is disposed as soon as it has been read, and the collection and
                ' class are disposed after the loop.
                objInstance.Dispose()
            Next

            objInstances.Dispose()
            objClass.Dispose()
            Using clsApp As New clsApplication

                'BootDBPath
                txtBootDBPath.Text = clsApp.BootDBPath

                'DBPath
                txtDBPath.Text = clsApp.DBPath

                '起動エラー処理
                chkDispErr.Checked = clsApp.DispErr

                '画面のバックカラー
                pibScreenColor.BackColor = clsApp.ScreenColor

                'データ新規作成時に自動的にタイトルを挿入する
                chkAutoTitle.Checked = clsApp.AutoTitle

            End Using

            '起動時のオプション設定
            '初回起動
            chkFirstBoot.Checked = gConfigOption.blnFirstBoot

            '様式パス
            txtPathFormFile.Text = gConfigOption.strPathFormFile

            'ユーザー様式パス
            txtPathFormFileUser.Text = gConfigOption.strPathFormFileUser

            ' Like the other gConfigOption values, this path is written back by mSave.
            txtPathFormPrtExcel.Text = gConfigOption.strPathFormPrtExcel

            'データベース接続先を入れます
            txtDBConStr.Text = gConfigOption.strDBConServer

            'ログイン時にパスワードを求めるか？初期値はfalse(求めない)
            chkLoginPass.Checked = gConfigOption.blnLoginPass

            '最新版を確認する
            chkCheckNewVer.Checked = gConfigOption.blnCheckNewVer

            'ユーザー登録済
            chkClicksUserEntry.Checked = gConfigOption.blnClicksUserEntry

            'バックアップ用
            txtBackUpPath.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "BackUpPath", String.Empty)
            ' The backup folder name is normally derived from the backup path by the folder-picker
            ' handler.
            txtBackUpFolder.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "BackUpFolder", String.Empty)
            txtPathZaimuData.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "PathZaimuData", String.Empty)
            txtPathKeishinData.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "PathKeishinData", String.Empty)

            ' The update-site ID and password are loaded here because mSave requires both when the
            ' DB server has changed.
            txtUpdateSitePW.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "UpdateSitePW", String.Empty)
            txtUpdateSiteID.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "UpdateSiteID", String.Empty)


            ''ライセンスキー登録タブ
            txtLicense1.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "License1", String.Empty)
            txtLicense2.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "License2", String.Empty)
            txtLicense3.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "License3", String.Empty)
            txtLicense4.Text = Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "License4", String.Empty)
            ' Each case sets the license label, which connection controls are visible,
            ' glngLicenseType (1, 2 or 3) and which radio option to select. Any other value,
            ' including a missing one, becomes type 0.
            Select Case Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "LicenseType", String.Empty)
                ' Type 1 hides the server box and the child option because it uses the local
                ' database. mSave later clears the stored server name for this type.
                Case "PublicServer"
                    lblLicense.Text = "このコンピュータは親機（データを保存するPC）です"
                    lblDBConStr.Visible = False
                    optChild.Visible = False
                    txtDBConStr.Visible = False
                    lblDBConStr.Text = "DB接続先　　　ローカル"
                    glngLicenseType = 1
                    optStandAlone.Select()
                ' With VPN on, the server box is hidden because SetRegVPN has already stored the
                ' server. Without VPN, the user types the server.
                Case "SpecialClient"
                    lblLicense.Text = "このコンピュータは子機（データは別PCに保存）です"
                    If blnVPN = True Then
                        txtDBConStr.Visible = False
                        lblDBConStr.Text = "VPS接続中"
                    Else
                        txtDBConStr.Visible = True
                        lblDBConStr.Text = "DB接続先"
                    End If
                    ' Types 2 and 3 both make mSave build the connection string from the server
                    ' box.
                    glngLicenseType = 2
                    optParent.Select()

                Case "PrivateClient"
                    lblLicense.Text = "このコンピュータは子機（データは別PCに保存）です"
                    txtDBConStr.Visible = True
                    lblDBConStr.Text = "DB接続先"
                    glngLicenseType = 3
                    optParent.Select()


                Case Else
                    lblLicense.Text = "ライセンスキーが未登録です（体験版）"
                    txtDBConStr.Visible = True
                    lblDBConStr.Text = "DB接続先"
                    glngLicenseType = 0
                    optStandAlone.Select()
            End Select

            ' Runs after the license cases, so a stored ServerClientFlg overrides the option they
            ' selected. Values it does not recognise leave the selection unchanged.
            Select Case Microsoft.Win32.Registry.GetValue(gRegKeyBase & "\Config\", "ServerClientFlg", String.Empty)
                Case "optStandAlone"
                    optStandAlone.Checked = True
                Case "optParent"
                    optParent.Checked = True
                Case "optChild"
                    optChild.Checked = True
            End Select
            ' txtDBConStr was filled from gConfigOption.strDBConServer above, so this is the saved
            ' server name used for change detection.
            mstrServerName = txtDBConStr.Text
            ' For client types 2 and 3, only the child option stays visible, and it is selected
            ' last so it wins over the stored flag.
            If glngLicenseType = 2 Or glngLicenseType = 3 Then
                optStandAlone.Visible = False
                optParent.Visible = False
                btnSetNetwork.Visible = False
                optChild.Select()

            End If

        Catch ex As Exception
            ' Any exception ends the load early and is reported through gErrMsg with its stack
            ' trace.
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Const cstrProcName As String = "frmEnv" & " - " & "frmEnv_cmdClose_Click"

        Try
            ' The form closes only when mSave reached its end. A failed check keeps it open with
            ' focus on the field at fault.
            mSave()
            If mblnSaved Then Me.Close()

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub cmdAnySupport_Click(sender As Object, e As EventArgs) Handles cmdAnySupport.Click

        Const cstrProcName As String = "frmConfig" & " - " & "cmdAnySupport_Click"

        Try

            ' Opens the remote support page through the xdg-open launcher. A failure to start it
            ' is reported through gErrMsg.
            Process.Start("xdg-open", "http://www.support.example/top/remote.php")

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub cmdTeamViewer_Click(sender As Object, e As EventArgs) Handles cmdTeamViewer.Click

        Const cstrProcName As String = "frmConfig" & " - " & "cmdTeamViewer_Click"

        Try

            ' Opens the remote-tool site through the same launcher.
            Process.Start("xdg-open", "http://www.teamviewer.com")

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub
    Private Sub mSave()
        Const cstrProcName As String = "frmEnv" & " - " & "frmEnv_mSave"
        ' Cleared first so that any early exit counts as not saved.
        mblnSaved = False

        Try
            ' These three values are assigned before any validation, so they are set on clsApp
            ' even when a later check exits.
            Using clsApp As New clsApplication

                'コンフィグ情報を一括登録
                '起動エラー処理
                clsApp.DispErr = chkDispErr.Checked

                '画面のバックカラー
                clsApp.ScreenColor = pibScreenColor.BackColor

                'データ新規作成時に自動的にタイトルを挿入する
                clsApp.AutoTitle = chkAutoTitle.Checked
                'VPN
                If Microsoft.Win32.Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VPN", False) = True Then
                    ' UBound 3 means exactly four hyphen-separated parts. "AB12-CD34-EF56-GH78"
                    ' passes, while "AB12-CD34" (UBound 1) and an empty box (UBound 0) fail.
                    If UBound(txtVpnLicense.Text.Split("-"), 1) <> 3 Then
                        MsgBox("VPN接続認証キーが不正です", vbInformation, "ＶＰＮ")
                        txtVpnLicense.Focus()
                        Exit Sub
                    End If
                    If txtUID.Text = String.Empty Then
                        MsgBox("ユーザー名を入力して下さい", vbInformation, "ＶＰＮ")
                        txtUID.Focus()
                        Exit Sub
                    End If
                    If txtPWD.Text = String.Empty Then
                        MsgBox("パスワードを入力して下さい", vbInformation, "ＶＰＮ")
                        txtPWD.Focus()
                        Exit Sub
                    End If

                    ' The phonebook entry for the new key is written before testing. strBfr keeps
                    ' the last stored key because SetVPNConfig does not touch the registry.
                    SetVPNConfig(txtVpnLicense.Text)
                    Dim strBfr As String = CStr(Microsoft.Win32.Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VPNLicence", String.Empty))
                    ' ConnectVpn returns the batch exit code, or -1 if the batch could not be run,
                    ' which falls into Case Else.
                    Select Case ConnectVpn("VpnConTest")
                        Case 0
                            ' Only a zero exit code stores the VPN credentials and server
                            ' settings.
                            SetRegVPN()
                        Case 868    '接続を確立できません
                            ' Each failure branch writes the entry again with the previous key and
                            ' reconnects with the VPNConnect batch before showing its message.
                            SetVPNConfig(strBfr)
                            ConnectVpn("VPNConnect")
                            MsgBox("接続認証キーが正しくありません。", vbInformation, "ＶＰＮ")
                            txtVpnLicense.Focus()
                            Exit Sub
                        Case 691    'ユーザ名かパスワードが間違っている
                            SetVPNConfig(strBfr)
                            ConnectVpn("VPNConnect")
                            MsgBox("ユーザー名かパスワードが間違っています。", vbInformation, "ＶＰＮ")
                            txtUID.Focus()
                            Exit Sub
                        ' Also covers -1 from a batch that failed to start.
                        Case Else
                            SetVPNConfig(strBfr)
                            ConnectVpn("VPNConnect")
                            MsgBox("認証に失敗しました。" & vbNewLine & "入力内容を確認してください。", vbInformation, "ＶＰＮ")
                            txtVpnLicense.Focus()
                            Exit Sub
                    End Select

                End If
                ' The child setting is refused without a server name.
                If optChild.Checked = True And txtDBConStr.Text = String.Empty Then
                    gMsgbox(enmMsgbox.msgInfo, "サーバ名を入力してください。", "サーバ名入力チェック")
                    txtDBConStr.Focus()
                    Exit Sub
                End If
                ' A changed server requires both update-site fields, so that the update can run at
                ' the next start.
                If mstrServerName <> txtDBConStr.Text Then

                    'ID又はパスワードが未設定ならメッセージを表示して
                    If txtUpdateSiteID.Text = String.Empty Then
                        gMsgbox(enmMsgbox.msgInfo, "最新版ダウンロード用のID又はパスワードが未設定です。" & vbNewLine & "接続先を変更した場合はデータベースとアプリケーションの整合性を保つため必ず更新処理を行う必要があります。" & vbNewLine & "ID、パスワードを設定してください", "ＩＤ／パスワード入力チェック")
                        ' Moves to the first tab so that the empty field can take focus.
                        tabEnvInfo.SelectedIndex = 0
                        txtUpdateSiteID.Focus()
                        Exit Sub
                    End If
                    If txtUpdateSitePW.Text = String.Empty Then
                        gMsgbox(enmMsgbox.msgInfo, "最新版ダウンロード用のID又はパスワードが未設定です。" & vbNewLine & "接続先を変更した場合はデータベースとアプリケーションの整合性を保つため必ず更新処理を行う必要があります。" & vbNewLine & "ID、パスワードを設定してください", "ＩＤ／パスワード入力チェック")
                        tabEnvInfo.SelectedIndex = 0
                        txtUpdateSitePW.Focus()
                        Exit Sub
                    End If


                    ' Both options are forced on and copied to gConfigOption. The later copy of
                    ' chkFirstBoot keeps FirstBoot True.
                    chkFirstBoot.Checked = True
                    gConfigOption.blnFirstBoot = chkFirstBoot.Checked
                    chkCheckNewVer.Checked = True
                    gConfigOption.blnCheckNewVer = chkCheckNewVer.Checked
                End If
                'ライセンスキー登録タブ
                If mblnLicenseChange = True Then
                    ' Keys are stored only when gblnLicenseCheck accepts all four parts. Rejected
                    ' keys are skipped without a message and saving continues.
                    If gblnLicenseCheck(txtLicense1.Text, txtLicense2.Text, txtLicense3.Text, txtLicense4.Text) = True Then
                        Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "License1", txtLicense1.Text)
                        Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "License2", txtLicense2.Text)
                        Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "License3", txtLicense3.Text)
                        Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "License4", txtLicense4.Text)
                    End If
                End If
                ' With no option checked, optStandAlone is stored.
                If optStandAlone.Checked = True Then
                    Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "ServerClientFlg", "optStandAlone")

                ElseIf optParent.Checked = True Then
                    Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "ServerClientFlg", "optParent")

                ElseIf optChild.Checked = True Then
                    Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "ServerClientFlg", "optChild")

                Else
                    Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "ServerClientFlg", "optStandAlone")
                End If

                ' Type 1 clears the server, and types 2 and 3 take it from the box. Type 0 leaves
                ' strDBConServer unchanged.
                Select Case glngLicenseType
                    Case 1
                        gConfigOption.strDBConServer = String.Empty
                        txtDBConStr.Text = String.Empty
                    Case 2, 3
                        gConfigOption.strDBConServer = txtDBConStr.Text
                End Select

                ' Types 0 and 1 use the local server ".", while other types put the box text in
                ' place of the placeholder; for example, SRV01 gives Data Source=SRV01\Apply10.
                If glngLicenseType = 0 Or glngLicenseType = 1 Then
                    gConfigOption.strDBConStr = "Provider=SQLOLEDB;Data Source=サーバー名\Apply10;Persist Security Info=True;Password=<password>;User ID=sa;Initial Catalog=Apply10".Replace("サーバー名", ".")
                Else
                    gConfigOption.strDBConStr = "Provider=SQLOLEDB;Data Source=サーバー名\Apply10;Persist Security Info=True;Password=<password>;User ID=sa;Initial Catalog=Apply10".Replace("サーバー名", txtDBConStr.Text)
                End If
                ' gstrCon and gConfigOption already hold the new string before the check. If the
                ' check fails, these in-memory values stay changed while the registry writes below
                ' are skipped.
                gstrCon = gConfigOption.strDBConStr

                'DB接続状態チェック
                If clsDB.DBCon_Check(True) = False Then
                    'DB接続失敗
                    Exit Sub
                End If

                ' Registry writes start only after the database connection check has passed.
                gConfigOption.blnFirstBoot = chkFirstBoot.Checked

                '様式パス
                gConfigOption.strPathFormFile = txtPathFormFile.Text

                'ユーザー様式パス
                gConfigOption.strPathFormFileUser = txtPathFormFileUser.Text

                gConfigOption.strPathFormPrtExcel = txtPathFormPrtExcel.Text

                gstrFromFilePath = txtPathFormFile.Text

                'ログイン時にパスワードを求めるか？初期値はfalse(求めない)
                gConfigOption.blnLoginPass = chkLoginPass.Checked

                '起動時に最新版を確認する
                gConfigOption.blnCheckNewVer = chkCheckNewVer.Checked
                'ユーザー登録済（チェックを外すとユーザー登録画面が起動時に表示されます）
                gConfigOption.blnClicksUserEntry = chkClicksUserEntry.Checked
                ' ClicksUserEntry is written to the registry straight from the checkbox value
                ' copied just above.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "ClicksUserEntry", gConfigOption.blnClicksUserEntry)

                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "FirstBoot", gConfigOption.blnFirstBoot)
                ' The two Kankodaka flags are not edited on this form; their current gConfigOption
                ' values are written back as they are.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "KankodakaTotalPattern", gConfigOption.blnKankodakaTotalPattern)
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "KankodakaDivisionPattern", gConfigOption.blnKankodakaDivisionPattern)

                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "PathFormFile", gConfigOption.strPathFormFile)
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "PathFormFileUser", gConfigOption.strPathFormFileUser)
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "PathFormPrtExcel", gConfigOption.strPathFormPrtExcel)
                ' The connection string is stored so that later runs use the server chosen here.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "DBConStr", gConfigOption.strDBConStr)

                'データベース接続先
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "DBConServer", gConfigOption.strDBConServer)
                'ログイン時にパスワードを求めるか？初期値はfalse(求めない)

                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "LoginPass", gConfigOption.blnLoginPass)
                '起動時に最新バージョンを確認する
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "CheckNewVer", gConfigOption.blnCheckNewVer)
                ' These data paths come straight from the text boxes, unlike the form paths, which
                ' go through gConfigOption first.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "PathZaimuData", txtPathZaimuData.Text)
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "PathKeishinData", txtPathKeishinData.Text)

                'データベース選択したコンサバ
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "SelectConServer", gConfigOption.intSelectConServer)
                'UpdateSite
                Microsoft.Win32.Registry.SetValue(gRegKeyBase, "UpdateSite", gstrUpdateSite)
                'バックアップ設定
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "BackUpPath", txtBackUpPath.Text)
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "BackUpFolder", txtBackUpFolder.Text)
                ' The update-site ID and password are stored as plain text values.
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "UpdateSiteID", txtUpdateSiteID.Text)
                Microsoft.Win32.Registry.SetValue(gRegKeyBase & "\Config\", "UpdateSitePW", txtUpdateSitePW.Text)

                ' Startup mode with a trial license ends the form here, and mSaved stays False, so
                ' cmdClose does not try to close it again.
                If mintKidouFlg = 1 Then
                    If glngLicenseType = 0 Then
                        Me.Hide()
                        Me.Close()
                        Me.Dispose()
                        Exit Sub
                    End If
                End If

                ' Reached only when every check passed and every value was written.
                mblnSaved = True
            End Using

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub cmdYoshiPath_Click(sender As Object, e As EventArgs) Handles cmdYoshiPath.Click
        Const cstrProcName As String = "frmEnv" & " - " & "frmEnv_cmdYoshiPath_Click"

        Try

            ' The chosen folder is stored with a trailing backslash.
            fbdYoshikiPath.Description = "様式フォルダを選択してください"
            fbdYoshikiPath.RootFolder = Environment.SpecialFolder.MyComputer
            fbdYoshikiPath.SelectedPath = txtYoshikiPath.Text

            If fbdYoshikiPath.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                txtYoshikiPath.Text = fbdYoshikiPath.SelectedPath & "\"

            End If

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub cmdScreenColor_Click(sender As Object, e As EventArgs) Handles cmdScreenColor.Click
        Const cstrProcName As String = "frmEnv" & " - " & "cmdScreenColor_Click"

        Try

            ' The color is shown on the preview and the form at once. It is passed to
            ' clsApp.ScreenColor only when mSave runs.
            If cdlScreenColor.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pibScreenColor.BackColor = cdlScreenColor.Color
                Me.BackColor = cdlScreenColor.Color
            End If

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub cmdScreenColorDef_Click(sender As Object, e As EventArgs) Handles cmdScreenColorDef.Click
        ' Color.Empty returns both BackColor properties to their default.
        pibScreenColor.BackColor = Color.Empty
        Me.BackColor = Color.Empty
    End Sub


    ''' <summary>
    ''' Leaves the form without saving. In startup mode with a trial license it only closes;
    ''' otherwise it shows the main menu modally and closes this form after the menu returns.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If mintKidouFlg = 1 Then
            If glngLicenseType = 0 Then
                Me.Hide()
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If
        End If

        Dim oFrmMainMenu As New frmMainMenu
        Me.Hide()
        oFrmMainMenu.ShowDialog()
        oFrmMainMenu.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnSetNetwork_Click(sender As Object, e As EventArgs) Handles btnSetNetwork.Click
        '親機を設定する場合共有するフォルダーを決める
        Try
            Dim ret As MsgBoxResult
            Dim p As Process
            ' No is the default button, so pressing Enter does not start the sharing setup.
            ret = MsgBox("親機データの共有設定を実行します。", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "親機データの共有設定確認")
            If ret = MsgBoxResult.Yes Then
                '共有設定のバッチ処理を実行
                p = Process.Start(Application.StartupPath & "\NetworkAdd.bat")
                'プロセスが終了するまで待機する
                p.WaitForExit()
                ' Reached only after the batch has exited, because WaitForExit blocks until then.
                p.Close()
                p.Dispose()
                MsgBox("親機データの共有設定が終了しました。", MsgBoxStyle.Information, "親機データの共有設定終了")

            End If

        Catch ex As Exception
            ' Any failure, such as a missing batch file, closes the whole form.
            MsgBox(ex.Message & vbLf & "処理を中止します。", MsgBoxStyle.Critical, "中止")
            Me.Close()
        End Try
    End Sub


    Private Sub cmdPathFormFile_Click(sender As Object, e As EventArgs) Handles cmdPathFormFile.Click, cmdPathZaimuData.Click, cmdPathKeishinData.Click, cmdPathFormFileUser.Click, cmdPathFormPrtExcel.Click, cmdBackUpPath.Click

        Const cstrProcName As String = "frmConfig" & " - " & "cmdPathFormFile_Click"

        Try
            Dim objFolderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
            Dim objResult As System.Windows.Forms.DialogResult
            Dim lngInStr As Long


            ' One dialog serves all six buttons, and the sender's name decides which text box
            ' receives the path.
            objFolderBrowserDialog = FolderBrowserDialog1
            objResult = objFolderBrowserDialog.ShowDialog()

            If objResult = System.Windows.Forms.DialogResult.OK Then
                ' DirectCast assumes the sender is one of the buttons in the Handles list.
                Select Case DirectCast(sender, Button).Name

                    Case "cmdPathFormFile"
                        '様式パス
                        txtPathFormFile.Text = objFolderBrowserDialog.SelectedPath & "\"

                    Case "cmdPathFormFileUser"
                        'ユｰザー様式パス
                        txtPathFormFileUser.Text = objFolderBrowserDialog.SelectedPath & "\"

                    Case "cmdPathFormPrtExcel"
                        txtPathFormPrtExcel.Text = objFolderBrowserDialog.SelectedPath & "\"

                    Case "cmdPathZaimuData"
                        '財務データパス
                        txtPathZaimuData.Text = objFolderBrowserDialog.SelectedPath & "\"

                    Case "cmdPathKeishinData"
                        '経審データパス
                        txtPathKeishinData.Text = objFolderBrowserDialog.SelectedPath & "\"

                    Case "cmdBackUpPath"
                        txtBackUpPath.Text = objFolderBrowserDialog.SelectedPath & "\"

                        ' The last backslash is searched in SelectedPath, which has no trailing
                        ' backslash, and the Mid length stops before the one added above.
                        ' "D:\Data\Bk" finds position 8, so Mid("D:\Data\Bk\", 9, 2) gives Bk. A
                        ' drive root such as "D:\" gives an empty folder name.
                        lngInStr = CLng(InStrRev(objFolderBrowserDialog.SelectedPath, "\"))
                        If lngInStr <> 0 Then
                            txtBackUpFolder.Text = Mid(txtBackUpPath.Text, CInt(lngInStr + 1), CInt(Len(txtBackUpPath.Text) - (lngInStr + 1)))
                        End If
                End Select

            End If

        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub txtLicense_LostFocus(sender As Object, e As System.EventArgs) Handles txtLicense1.LostFocus, txtLicense2.LostFocus, txtLicense3.LostFocus, txtLicense4.LostFocus
        Const cstrProcName As String = "frmConfig" & " - " & "txtLicense_LostFocus"

        Try
            ' sender is read late-bound. Blank boxes stay blank, and any other text is converted
            ' to uppercase.
            Dim strBuf As String = sender.text.ToString
            If strBuf <> String.Empty Then
                sender.text = StrConv(strBuf, VbStrConv.Uppercase)
            End If
            ' The flag is set even when the text is empty or unchanged.
            mblnLicenseChange = True
        Catch ex As Exception
            gErrMsg(cstrProcName, ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    ''' <summary>
    ''' flg becomes mintKidouFlg; the default of 0 gives normal mode.
    ''' </summary>
    Public Sub New(Optional flg As Integer = 0)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mintKidouFlg = flg
    End Sub

    ''' <summary>
    ''' Builds one dial-up phonebook section as INI-style text. strLicence affects only the
    ''' PhoneNumber line; every other value is fixed.
    ''' </summary>
    Private Sub SetVPNConfig(strLicence As String)
        Try
            Dim strConf As String
            strConf = "[建設業VPN 接続]" & vbNewLine
            strConf &= "Encoding=1" & vbNewLine
            strConf &= "PBVersion=1" & vbNewLine
            strConf &= "Type=2" & vbNewLine
            strConf &= "AutoLogon=0" & vbNewLine
            strConf &= "UseRasCredentials=1" & vbNewLine
            strConf &= "LowDateTime=-1277201632" & vbNewLine
            strConf &= "HighDateTime=30593741" & vbNewLine
            strConf &= "DialParamsUID=-1858475181" & vbNewLine
            strConf &= "Guid=73047F9605900F4FAEAA59DFCB9AB701" & vbNewLine
            strConf &= "VpnStrategy=2" & vbNewLine
            strConf &= "ExcludedProtocols=8" & vbNewLine
            strConf &= "LcpExtensions=1" & vbNewLine
            strConf &= "DataEncryption=256" & vbNewLine
            strConf &= "SwCompression=0" & vbNewLine
            strConf &= "NegotiateMultilinkAlways=0" & vbNewLine
            strConf &= "SkipDoubleDialDialog=0" & vbNewLine
            strConf &= "DialMode=0" & vbNewLine
            strConf &= "OverridePref=15" & vbNewLine
            strConf &= "RedialAttempts=3" & vbNewLine
            strConf &= "RedialSeconds=60" & vbNewLine
            strConf &= "IdleDisconnectSeconds=0" & vbNewLine
            strConf &= "RedialOnLinkFailure=1" & vbNewLine
            strConf &= "CallbackMode=0" & vbNewLine
            strConf &= "CustomDialDll=" & vbNewLine
            strConf &= "CustomDialFunc=" & vbNewLine
            strConf &= "CustomRasDialDll=" & vbNewLine
            strConf &= "ForceSecureCompartment=0" & vbNewLine
            strConf &= "DisableIKENameEkuCheck=0" & vbNewLine
            strConf &= "AuthenticateServer=0" & vbNewLine
            strConf &= "ShareMsFilePrint=1" & vbNewLine
            strConf &= "BindMsNetClient=1" & vbNewLine
            strConf &= "SharedPhoneNumbers=0" & vbNewLine
            strConf &= "GlobalDeviceSettings=0" & vbNewLine
            strConf &= "PrerequisiteEntry=" & vbNewLine
            strConf &= "PrerequisitePbk=" & vbNewLine
            strConf &= "PreferredPort=VPN3-0" & vbNewLine
            strConf &= "PreferredDevice=WAN Miniport (PPTP)" & vbNewLine
            strConf &= "PreferredBps=0" & vbNewLine
            strConf &= "PreferredHwFlow=1" & vbNewLine
            strConf &= "PreferredProtocol=1" & vbNewLine
            strConf &= "PreferredCompression=1" & vbNewLine
            strConf &= "PreferredSpeaker=1" & vbNewLine
            strConf &= "PreferredMdmProtocol=0" & vbNewLine
            strConf &= "PreviewUserPw=1" & vbNewLine
            strConf &= "PreviewDomain=1" & vbNewLine
            strConf &= "PreviewPhoneNumber=0" & vbNewLine
            strConf &= "ShowDialingProgress=1" & vbNewLine
            strConf &= "ShowMonitorIconInTaskBar=1" & vbNewLine
            strConf &= "CustomAuthKey=0" & vbNewLine
            strConf &= "AuthRestrictions=544" & vbNewLine
            strConf &= "IpPrioritizeRemote=1" & vbNewLine
            strConf &= "IpInterfaceMetric=0" & vbNewLine
            strConf &= "IpHeaderCompression=0" & vbNewLine
            strConf &= "IpAddress=0.0.0.0" & vbNewLine
            strConf &= "IpDnsAddress=0.0.0.0" & vbNewLine
            strConf &= "IpDns2Address=0.0.0.0" & vbNewLine
            strConf &= "IpWinsAddress=0.0.0.0" & vbNewLine
            strConf &= "IpWins2Address=0.0.0.0" & vbNewLine
            strConf &= "IpAssign=1" & vbNewLine
            strConf &= "IpNameAssign=1" & vbNewLine
            strConf &= "IpDnsFlags=0" & vbNewLine
            strConf &= "IpNBTFlags=1" & vbNewLine
            strConf &= "TcpWindowSize=0" & vbNewLine
            strConf &= "UseFlags=2" & vbNewLine
            strConf &= "IpSecFlags=0" & vbNewLine
            strConf &= "IpDnsSuffix=" & vbNewLine
            strConf &= "Ipv6Assign=1" & vbNewLine
            strConf &= "Ipv6Address=::" & vbNewLine
            strConf &= "Ipv6PrefixLength=0" & vbNewLine
            strConf &= "Ipv6PrioritizeRemote=1" & vbNewLine
            strConf &= "Ipv6InterfaceMetric=0" & vbNewLine
            strConf &= "Ipv6NameAssign=1" & vbNewLine
            strConf &= "Ipv6DnsAddress=::" & vbNewLine
            strConf &= "Ipv6Dns2Address=::" & vbNewLine
            strConf &= "Ipv6Prefix=0000000000000000" & vbNewLine
            strConf &= "Ipv6InterfaceId=0000000000000000" & vbNewLine
            strConf &= "DisableClassBasedDefaultRoute=0" & vbNewLine
            strConf &= "DisableMobility=0" & vbNewLine
            strConf &= "NetworkOutageTime=0" & vbNewLine
            strConf &= "ProvisionType=0" & vbNewLine
            strConf &= "PreSharedKey=" & vbNewLine
            strConf &= "" & vbNewLine
            strConf &= "NETCOMPONENTS=" & vbNewLine
            strConf &= "ms_msclient=1" & vbNewLine
            strConf &= "ms_server=1" & vbNewLine
            strConf &= "" & vbNewLine
            strConf &= "MEDIA=rastapi" & vbNewLine
            strConf &= "Port=VPN3-0" & vbNewLine
            strConf &= "Device=WAN Miniport (PPTP)" & vbNewLine
            strConf &= "" & vbNewLine
            strConf &= "DEVICE=vpn" & vbNewLine
            ' The PhoneNumber value is whatever mlngVpnLicenseKey returns for the given key.
            strConf &= "PhoneNumber=" & mlngVpnLicenseKey(strLicence) & vbNewLine
            strConf &= "AreaCode=" & vbNewLine
            strConf &= "CountryCode=0" & vbNewLine
            strConf &= "CountryID=0" & vbNewLine
            strConf &= "UseDialingRules=0" & vbNewLine
            strConf &= "Comment=" & vbNewLine
            strConf &= "FriendlyName=" & vbNewLine
            strConf &= "LastSelectedPhone=0" & vbNewLine
            strConf &= "PromoteAlternates=0" & vbNewLine
            strConf &= "TryNextAlternateOnFail=1"

            Dim strUserProfile As String
            strUserProfile = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)
            ' The phonebook file sits under the roaming profile of the current user.
            strUserProfile &= "\AppData\Roaming\Microsoft\Network\Connections\Pbk\rasphone.pbk"
            Dim blnAppend As Boolean = False
            ' If the file exists, the section is appended after a line break; otherwise the file
            ' is created. Each call while the file exists adds another section with the same
            ' heading.
            If IO.File.Exists(strUserProfile) Then
                strConf = vbCrLf & strConf
                blnAppend = True
            End If
            ' UTF-8 is written without a byte order mark.
            Dim enc As New System.Text.UTF8Encoding(False)

            Dim writer As New System.IO.StreamWriter(strUserProfile, blnAppend, enc)
            writer.Write(strConf)
            writer.Flush()
            writer.Close()


        Catch ex As Exception
            ' The error is shown and the form closed, but nothing is rethrown, so mSave carries on
            ' with the connection test.
            MsgBox(ex.Message & vbLf & "VPN接続設定作成でエラーが発生しました。" & vbNewLine & "処理を中止します。", MsgBoxStyle.Critical, "中止")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs StartupPath\name.bat hidden, passing the user ID and password as two quoted arguments,
    ''' and returns its exit code. The result is -1 if the batch could not be run.
    ''' </summary>
    Private Function ConnectVpn(strBatchName As String) As Integer
        Dim process As New System.Diagnostics.Process()
        '起動するファイルのパスを指定する
        Dim intRtn As Integer = -1
        Try
            With process.StartInfo
                .WindowStyle = ProcessWindowStyle.Hidden
                .FileName = Application.StartupPath & "\" & strBatchName & ".bat"
                ' Double quotes are removed from each value so it stays one argument, for example
                ' ab"c is passed as "abc".
                .Arguments = """" & txtUID.Text.Replace("""", String.Empty) & """ """ & txtPWD.Text.Replace("""", String.Empty) & """"
            End With

            'アプリケーションを起動する
            process.Start()
            ' The UI thread waits here until the batch ends.
            process.WaitForExit()
            intRtn = process.ExitCode
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "VPN接続でエラーが発生しました。" & vbNewLine & "処理を中止します。", MsgBoxStyle.Critical, "中止")
            Me.Close()
        Finally
            ' The process object is released whether or not the batch ran.
            process.Close()
            process.Dispose()
        End Try
        Return intRtn

    End Function

    ''' <summary>
    ''' Writes the VPN settings to the Config key under HKEY_LOCAL_MACHINE. The key path is fixed
    ''' here rather than taken from gRegKeyBase.
    ''' </summary>
    Private Sub SetRegVPN()
        Try
            Dim strVPNServer As String = "172.16.0.1"

            ' Registry.LocalMachine.Name is the hive name, so this is a full key path as SetValue
            ' expects.
            Dim strKey As String = Microsoft.Win32.Registry.LocalMachine.Name & "\Software\Aldevo\Config\"
            Dim strcon As String = "Provider=SQLOLEDB;Data Source=" & strVPNServer & "\Apply10;Persist Security Info=True;Password=<password>;User ID=sa;Initial Catalog=Apply10"
            ' The flag is stored as the string "True", which the CBool in frmEnv_Load accepts.
            Microsoft.Win32.Registry.SetValue(strKey, "VPN", "True")
            Microsoft.Win32.Registry.SetValue(strKey, "VID", txtUID.Text)
            Microsoft.Win32.Registry.SetValue(strKey, "VPW", txtPWD.Text)
            Microsoft.Win32.Registry.SetValue(strKey, "VPNLicence", txtVpnLicense.Text)

            Microsoft.Win32.Registry.SetValue(strKey, "DBConServer", strVPNServer)
            Microsoft.Win32.Registry.SetValue(strKey, "DBConStr", strcon)
            Microsoft.Win32.Registry.SetValue(strKey, "PathZaimuData", "\\" & strVPNServer & "\Apply10\Zaimu3\")
            Microsoft.Win32.Registry.SetValue(strKey, "PathKeishinData", "\\" & strVPNServer & "\Apply10\keisin3\")
            ' The next load treats this PC as license type 2 with VPN on, so the server box is
            ' hidden.
            Microsoft.Win32.Registry.SetValue(strKey, "LicenseType", "SpecialClient")
        Catch ex As Exception
            MsgBox(ex.Message & vbLf & "処理を中止します。", MsgBoxStyle.Critical, "中止")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A Shift+right-click on this label asks Yes/No/Cancel and fills all four license boxes with
    ''' fixed text. Cancel leaves them unchanged.
    ''' </summary>
    Private Sub lblUraMenu_MouseUp(sender As Object, e As MouseEventArgs) Handles lblUraMenu.MouseUp
        'シフトキー同時に押したとき
        If (Control.ModifierKeys And Keys.Shift) = Keys.Shift Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Dim ret As DialogResult = MessageBox.Show("親機ライセンスキーを登録します。よろしいですか？" & vbNewLine & vbNewLine & "※［いいえ］を選択した場合は子機ライセンスキーを登録します。", "隠し機能", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)

                If ret = DialogResult.Yes Then
                    txtLicense1.Text = "XXXX"
                    txtLicense2.Text = "XXXX"
                    txtLicense3.Text = "XXXX"
                    txtLicense4.Text = "XXXX"
                    ' Setting Text does not raise mblnLicenseChange. Focusing txtLicense4 means
                    ' its next LostFocus sets the flag, so mSave then checks and stores the keys.
                    txtLicense4.Focus()
                ElseIf ret = DialogResult.No Then
                    txtLicense1.Text = "YYYY"
                    txtLicense2.Text = "YYYY"
                    txtLicense3.Text = "YYYY"
                    txtLicense4.Text = "YYYY"
                    txtLicense4.Focus()
                End If
            End If
        End If
    End Sub
End Class
