Option Explicit On

Imports System.Globalization
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Text

''' <summary>
''' Main menu form that runs the application's navigation, startup information and shutdown. Each
''' menu button hides the form and opens its screen modally; ShowDialog blocks until that screen
''' closes, then the screen is disposed and the menu is shown again. The company list, utility and
''' import buttons first check the database connection through clsDB. Load sets the version label
''' and the update addresses in gstrUpdateSite and gstrVersionUpFile, which the history link and
''' RegWrite use later. It also fetches a hint file and shows it. Closing saves the global option
''' structures to the registry, may run a backup program and a VPN disconnect script, and then ends
''' the process.
''' </summary>
Public Class frmMainMenu

    ''' <summary>
    ''' Database helper shared by the company list, utility and import buttons. Each of these calls
    ''' DBCon_Check(True) before hiding the menu.
    ''' </summary>
    Private clsDB As New clsDatabase
    Private myCI As New CultureInfo("Ja-jp")
    ''' <summary>
    ''' DateTimeFormat returns the culture's own format object, so the calendar and patterns set on
    ''' it in New become myCI's formatting.
    ''' </summary>
    Private myDTFmtInfo As DateTimeFormatInfo = myCI.DateTimeFormat
    Private jpCal As New JapaneseCalendar

    Public Sub New()
        InitializeComponent()
        ' Dates are written and read in the Japanese era calendar. Mono keeps the Gregorian patterns when the
        ' calendar changes (a date would print its era year without the era), so the culture gets the ones Windows
        ' gives it; and Mono's Application.CurrentCulture sets only the UI culture, so the thread takes it.
        myDTFmtInfo.Calendar = jpCal
        ' gg is the era name and y is the year within the era. M and d have no leading zeros, so a
        ' date prints as the era name, then a space, then a pattern such as 1/5/28.
        myDTFmtInfo.ShortDatePattern = "gg y/M/d"
        myDTFmtInfo.LongDatePattern = "gg y'年'M'月'd'日'"
        Threading.Thread.CurrentThread.CurrentCulture = myCI
    End Sub

    ' ----------------------------------------------------------------------------------
    ' 会社一覧ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub btnCompanyInfo_Click(sender As System.Object, e As System.EventArgs) Handles cmdCompanyInfo.Click
        ' Proc is passed to gErrMsg so the error report names this handler.
        Const Proc As String = "btnCompanyInfo_Click"
        Dim fCompanyInfoList As frmCompanyInfoList

        Try
            '================================
            '2009.10.02 ADD Sta
            '================================
            If glngLicenseType = 2 Or glngLicenseType = 3 Then
                'サーバー名存在チェック
                If IsNothing(Registry.GetValue(gRegKeyBase & "\Config\", "DBConServer", Nothing)) Then
                    ' Registry.GetValue returns Nothing when the key or value does not exist. The
                    ' ElseIf catches a value that exists but is empty. Both cases show the same
                    ' message and leave before the menu is hidden.
                    MsgBox("環境設定「関連ファイルパス」にて『DB接続先』にサーバーコンピュータ名を入力してください。", MsgBoxStyle.Exclamation, "DB接続先確認")
                    Exit Sub
                ElseIf CStr(Registry.GetValue(gRegKeyBase & "\Config\", "DBConServer", String.Empty)) = String.Empty Then
                    MsgBox("環境設定「関連ファイルパス」にて『DB接続先』にサーバーコンピュータ名を入力してください。", MsgBoxStyle.Exclamation, "DB接続先確認")
                    Exit Sub
                End If
            End If
            '================================
            '2019.03.25 ADD Sta
            '================================
            If Not clsDB.DBCon_Check(True) Then
                ' If the connection check fails, the menu stays visible and the company list never
                ' opens.
                Exit Sub
            End If
            '================================
            '2019.03.25 ADD End
            '================================

            '自画面を非表示にして、会社一覧[会社TBL]画面を開く
            Me.Hide()
            fCompanyInfoList = New frmCompanyInfoList
            ' ShowDialog blocks here, so Dispose and Show run only after the user closes the
            ' company list.
            fCompanyInfoList.ShowDialog()

            '会社一覧[会社TBL]画面を閉じた後、フォームを破棄してから自画面を表示する
            fCompanyInfoList.Dispose()
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub frmMainMenu_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'ｳｨﾝﾄﾞｳが表示状態になる要素をここで指定する
        Using clsApp As New clsApplication()
        End Using

        Dim strVersion As String
        'バージョン情報
        strVersion = "2019.05.28.2"
        ' The version text is fixed in code and is only displayed; it is not read back from
        ' anywhere.
        Me.lblVersionInfo.Text = strVersion

        'アップデートファイルの置き場所は常にここ
        gstrUpdateSite = "http://update.vendor.example/201903aldevo"
        '自動アップデート用アップデートプログラムのダウンロード先
        gstrVersionUpFile = "http://update.vendor.example/201903aldevoverup/AldevoUpdate.exe"

        'hint情報
        Dim str As String
        ' The hint file sits beside the executable, and the same path is used for the download
        ' target and for the read below.
        str = Application.StartupPath & "\aldevohint.ini"
        ' The download is tried only when some network interface is up. Without a network,
        ' whatever file an earlier run left behind is shown.
        If NetworkInterface.GetIsNetworkAvailable Then
            'サーバーに届かない、フォルダーに書けない時はダウンロードせずに続ける
            '(届かない時は DownloadFile が前回のファイルも消すので、ヒントは表示されない)
            Try
                Using wc As New WebClient
                    ' The download overwrites the local copy each time. Only a WebException is
                    ' swallowed, so the form still loads when the server is unreachable.
                    wc.DownloadFile(gstrUpdateSite & "/aldevohint.ini", str)
                End Using
            Catch ex As WebException
            End Try
        End If

        Dim sr As StreamReader
        ' If no file exists, the support box keeps the text it was given in the designer.
        If File.Exists(str) Then
            ' The file is decoded with Encoding.Default, the platform's default encoding, rather
            ' than UTF-8.
            sr = New StreamReader(str, System.Text.Encoding.Default)
            Me.rtxtSupport.Text = sr.ReadToEnd
            sr.Close()
            sr.Dispose()
        End If

    End Sub

    ' ----------------------------------------------------------------------------------
    ' ユーザー登録ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdUserInfo_Click(sender As System.Object, e As System.EventArgs) Handles cmdUserInfo.Click
        ' Unlike the company list, this screen opens without any database connection check.
        Const Proc As String = "cmdUserInfo_Click"

        Try
            Dim pfrmUserInfoList As frmUserInfoList = New frmUserInfoList

            Me.Hide()

            pfrmUserInfoList.ShowDialog()
            pfrmUserInfoList.Dispose()
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ' ----------------------------------------------------------------------------------
    ' 環境設定ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdConfig_Click(sender As System.Object, e As System.EventArgs) Handles cmdConfig.Click
        Const Proc As String = "cmdConfig_Click"

        Try
            '自画面を非表示にして、環境設定画面を開く
            Dim pfrmEnv As frmEnv = New frmEnv(0)
            ' The menu is hidden before the modal settings screen opens and is shown again only
            ' after that screen is disposed.
            Me.Hide()

            '環境設定画面を閉じた後、フォームを破棄してから自画面を表示する
            pfrmEnv.ShowDialog()
            pfrmEnv.Dispose()
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ' ----------------------------------------------------------------------------------
    ' 販売従業者の免許更新一覧表ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdMenuVarietyList_Click(sender As System.Object, e As System.EventArgs) Handles cmdMenuVarietyList.Click
        Const Proc As String = "cmdMenuVarietyList_Click"

        Try
            Me.Hide()

            ' End Using disposes the form even when ShowDialog throws, so the license list is
            ' released on every path.
            Using pfrmUpdateLicenseList As frmUpdateLicenseList = New frmUpdateLicenseList
                pfrmUpdateLicenseList.ShowDialog()
                pfrmUpdateLicenseList.Dispose()
            End Using
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ' ----------------------------------------------------------------------------------
    ' マスタ登録ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdMst_Click(sender As System.Object, e As System.EventArgs) Handles cmdMst.Click
        Const Proc As String = "cmdMst_Click"

        Try
            ' The master registration screen opens without a connection check, following the same
            ' hide, modal, dispose and show sequence.
            Dim pfrmMst As frmMst = New frmMst
            Me.Hide()

            pfrmMst.ShowDialog()
            pfrmMst.Dispose()
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ' ----------------------------------------------------------------------------------
    ' ユーティリティーボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdUtility_Click(sender As System.Object, e As System.EventArgs) Handles cmdUtility.Click
        Const Proc As String = "cmdUtility_Click"
        Dim frmMenuUtility As frmMenuUtility

        Try
            '================================
            '2019.03.25 ADD Sta
            '================================
            If Not clsDB.DBCon_Check(True) Then
                ' A failed connection check leaves the menu visible and skips the utility screen
                ' entirely.
                Exit Sub
            End If
            '================================
            '2019.03.25 ADD End
            '================================

            '自画面を非表示にして、ユーティリティー(frmMenuUtility)画面を開く
            Me.Hide()
            frmMenuUtility = New frmMenuUtility
            frmMenuUtility.ShowDialog()

            'ユーティリティー(frmMenuUtility)画面を閉じた後、フォームを破棄してから自画面を表示する
            frmMenuUtility.Dispose()
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    ' ----------------------------------------------------------------------------------
    ' 終了ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdClose_Click(sender As System.Object, e As System.EventArgs) Handles cmdClose.Click
        ' レジストリ書き込み
        Dim fMsgBtn As enmMsgbox
        Dim fTitle As String
        Dim fMsg As String

        ' gMsgbox shows a question box, and shutdown continues only when it returns True.
        ' Declining leaves the menu open with nothing saved.
        fMsgBtn = enmMsgbox.msgQuestion
        fMsg = "終了します。よろしいですか？"
        fTitle = "終了の確認"
        If gMsgbox(fMsgBtn, fMsg, fTitle) Then
            'レジストリに書き込み
            RegWrite()

            'バックアップ設定を確認し、実行
            '■設定値をレジストリから読み込み
            If Registry.GetValue(gRegKeyBase & "\Config\", "BackUpOptin", Nothing) IsNot Nothing Then
                ' The backup runs only when BackUpOptin exists and equals 0 and BackUpTiming
                ' exists and is 1 or 2. A missing value or any other number skips the backup.
                If Registry.GetValue(gRegKeyBase & "\Config\", "BackUpOptin", Nothing) = 0 Then
                    ' The menu is hidden before the backup so it cannot be used while the backup
                    ' program runs.
                    Me.Hide()
                    If Registry.GetValue(gRegKeyBase & "\Config\", "BackUpTiming", Nothing) IsNot Nothing Then
                        Select Case Registry.GetValue(gRegKeyBase & "\Config\", "BackUpTiming", Nothing)
                            Case 1, 2
                                fMsgBtn = enmMsgbox.msgInfo
                                fMsg = "バックアップを実行します。"
                                fTitle = "バックアップ"
                                ' The information box is shown before the backup program starts,
                                ' so the user must acknowledge it first.
                                gMsgbox(fMsgBtn, fMsg, fTitle)
                                'バックアップ
                                Dim objProcess As Process = System.Diagnostics.Process.Start(IO.Path.Combine(AppPath, "DBBackUp.exe"), "/bg")
                                ' 処理が完了するまで待機する
                                objProcess.WaitForExit()
                        End Select
                    End If
                End If
            End If

            ' The VPN setting is read from the gRegKeyBaseApplyNet key, not from gRegKeyBase. Any
            ' non-empty value runs the disconnect script with a hidden window.
            If Registry.GetValue(gRegKeyBaseApplyNet & "\Config\", "VPN", String.Empty) <> String.Empty Then
                Dim objProcess As New Process
                '================================
                '2013.09.10 UPD Sta
                '================================
                objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
                '================================
                '2013.09.10 UPD End
                '================================
                objProcess.StartInfo.FileName = Application.StartupPath & "\VPNDisconnect.bat"
                ' WaitForExit holds shutdown until the script finishes, so the disconnect
                ' completes before the process ends.
                objProcess.Start()

                'プロセスの終了を待つ
                objProcess.WaitForExit()

                '終了
                objProcess.Close()
                objProcess.Dispose()
            End If

            'アプリ終了
            Me.Close()
            ' End stops the whole process at once, after the registry writes, the backup and the
            ' VPN step have finished.
            Me.Dispose()
            End

        End If

    End Sub
    ' ----------------------------------------------------------------------------------
    ' 復元画面ボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdBackImp_Click(sender As System.Object, e As System.EventArgs) Handles cmdBackImp.Click
        ' Errors inside the screen sequence are reported by the inner handler. The outer handler
        ' is reached only if that reporting itself throws.
        Const Proc As String = "cmdBackImp_Click"

        Try
            Dim fBackUp As frmBackUp

            Try
                '自画面を非表示にしてフォームをロードする
                Me.Hide()
                fBackUp = New frmBackUp
                fBackUp.ShowDialog()
                fBackUp.Dispose()

                '自画面を再表示する
                Me.Show()
            Catch ex As Exception
                ' The inner handler reports errors under the label of the backup screen's own
                ' button, not under Proc.
                Call gErrMsg("frmBackUp - cmdBackUp_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
            End Try
        Catch ex As Exception
            Call gErrMsg("frmMenuUtility - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the logo opens the product website in the desktop's browser through xdg-open.
    ''' </summary>
    Private Sub picWebLink_Click(sender As System.Object, e As System.EventArgs) Handles picWebLink.Click

        ' Mono's shell execute finds no browser for a URL (and the error ends the program); xdg-open opens it
        Process.Start("xdg-open", "http://www.vendor.example")

    End Sub

    ''' <summary>
    ''' Hovering swaps in the second logo image, loaded from the application folder.
    ''' </summary>
    Private Sub picWebLink_MouseHover(sender As System.Object, e As System.EventArgs) Handles picWebLink.MouseHover

        ' libgdiplus opens the file itself, where MONO_IOMAP does not reach: the path is joined with the system's separator
        picWebLink.Image = Image.FromFile(IO.Path.Combine(AppPath, "logo_vendor2.gif"))

    End Sub

    Private Sub picWebLink_MouseLeave(sender As System.Object, e As System.EventArgs) Handles picWebLink.MouseLeave

        ' Leaving the picture restores the first logo. Each hover and leave reads the image file
        ' from disk again.
        Me.picWebLink.Image = Image.FromFile(IO.Path.Combine(AppPath, "logo_vendor1.gif"))

    End Sub

    Private Sub lblHistory_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblHistory.LinkClicked

        Dim dbWebSite As String
        ' The page address is built from gstrUpdateSite, so it depends on the value Load assigned.
        dbWebSite = gstrUpdateSite & "verup/aldevoupdatehistory.html"
        ' The link opens through xdg-open, for the same reason given for the logo click.
        Process.Start("xdg-open", dbWebSite)

    End Sub
    Private Sub lblManual_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblManual.LinkClicked

        ' Marking the link as visited changes its color. The history link does not set this.
        Me.lblManual.LinkVisited = True
        Dim dbWebSite As String
        dbWebSite = "http://www.vendor.example/download/aldevo/manual/op_manual.html"
        Process.Start("xdg-open", dbWebSite)

    End Sub

    ' ----------------------------------------------------------------------------------
    ' データの取り込みボタンのクリック時の動作
    ' ----------------------------------------------------------------------------------
    Private Sub cmdImport_Click(sender As System.Object, e As System.EventArgs) Handles cmdImport.Click
        ' Proc labels any error this import handler reports through gErrMsg.
        Const Proc As String = "cmdImport_Click"
        Dim pfrmMenuImport As frmMenuImport

        Try
            '================================
            '2019.03.25 ADD Sta
            '================================
            If Not clsDB.DBCon_Check(True) Then
                ' A failed connection check stops here, before the menu is hidden, so the import
                ' screen never opens.
                Exit Sub
            End If
            '================================
            '2019.03.25 ADD End
            '================================

            Me.Hide()
            pfrmMenuImport = New frmMenuImport
            pfrmMenuImport.ShowDialog()

            pfrmMenuImport.Dispose()
            Me.Show()

        Catch ex As Exception
            Call gErrMsg("frmMainMenu - " & Proc, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

#Region " レジストリ書込/読込処理 "
    '-------------------------------------------------------------------------------
    ' 機能      : レジストリに書き込む
    '-------------------------------------------------------------------------------
    Private Sub RegWrite()
        ' 印刷項目
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "PrtPreview", gPrtOption.blnPrtPreview)
        ' Each print option is copied from the global gPrtOption structure into the PrtOpt subkey.
        ' Registry.SetValue creates the key if it is missing.
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "Applicant", gPrtOption.blnApplicant)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "PrefForm", gPrtOption.blnPrefForm)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "PrefCD", gPrtOption.lngPrefCD)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "UserInfoID", gPrtOption.lngUserInfoID)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "ProxyApply", gPrtOption.blnProxyApply)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "ApplyAgent", gPrtOption.blnApplyAgent)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "NMOnlyPrt", gPrtOption.blnNMOnlyPrt)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "FormalityAgent", gPrtOption.blnFormalityAgent)
        Registry.SetValue(gRegKeyBase & "\PrtOpt\", "MarginLocal", gPrtOption.blnMarginLocal)

        ' 環境設定
        Registry.SetValue(gRegKeyBase & "\Config\", "FirstBoot", gConfigOption.blnFirstBoot)
        ' Settings come from gConfigOption and go under Config, the same subkey that the close
        ' handler's backup checks and the company list's server check read.
        Registry.SetValue(gRegKeyBase & "\Config\", "TaxRate", gConfigOption.intTaxRate)
        Registry.SetValue(gRegKeyBase & "\Config\", "TaxModDate", gConfigOption.dateTaxModDate)
        Registry.SetValue(gRegKeyBase & "\Config\", "BefTaxRate", gConfigOption.intBefTaxRate)
        Registry.SetValue(gRegKeyBase & "\Config\", "KankodakaTotalPattern", gConfigOption.blnKankodakaTotalPattern)
        Registry.SetValue(gRegKeyBase & "\Config\", "KankodakaDivisionPattern", gConfigOption.blnKankodakaDivisionPattern)
        Registry.SetValue(gRegKeyBase & "\Config\", "PathFormFile", gConfigOption.strPathFormFile)
        Registry.SetValue(gRegKeyBase & "\Config\", "PathZaimu", gConfigOption.strPathZaimu)
        Registry.SetValue(gRegKeyBase & "\Config\", "PathKeishin", gConfigOption.strPathKeishin)
        Registry.SetValue(gRegKeyBase & "\Config\", "PathZaimuData", gConfigOption.strPathZaimuData)
        Registry.SetValue(gRegKeyBase & "\Config\", "PathKeishinData", gConfigOption.strPathKeishinData)
        Registry.SetValue(gRegKeyBase & "\Config\", "DBConStr", gConfigOption.strDBConStr)
        Registry.SetValue(gRegKeyBase & "\Config\", "DBConServer", gConfigOption.strDBConServer)
        Registry.SetValue(gRegKeyBase & "\Config\", "LoginPass", gConfigOption.blnLoginPass)
        Registry.SetValue(gRegKeyBase & "\Config\", "VerupID", gConfigOption.strVerupID)
        Registry.SetValue(gRegKeyBase & "\Config\", "VerupPass", gConfigOption.strVerupPass)
        Registry.SetValue(gRegKeyBase & "\Config\", "CheckNewVer", gConfigOption.blnCheckNewVer)
        ' UpdateSite is written to the base key itself, not to a subkey. It stores the address
        ' Load assigned during this run.
        Registry.SetValue(gRegKeyBase, "UpdateSite", gstrUpdateSite)

        ' 印刷時追加項目
        Registry.SetValue(gRegKeyBase & "\PrtOptAddon\", "PrtPreview", gADPrtOption.blnPrtPreview)
        ' These add-on print flags come from gADPrtOption and go to a separate PrtOptAddon subkey,
        ' so they do not overwrite the PrtOpt values of the same name.
        Registry.SetValue(gRegKeyBase & "\PrtOptAddon\", "FormalityAgent", gADPrtOption.blnFormalityAgent)

    End Sub
#End Region

End Class
