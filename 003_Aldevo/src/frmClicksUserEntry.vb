' Collects a user's office and contact details for product registration, then either submits them
' online or prints a paper sheet to fax. The send path checks the fields and builds a plain-text
' body that adds machine details from GetOsDetailVersion and GetMacAddress. It appends that body
' to a local file, POSTs it as a form, and on an "OK" reply stores the details through mblnSave
' and sets a registry flag. The print path skips the network and prints only after mblnSave
' succeeds. chkSave gates both paths, and the constructor flag decides whether each one ends by
' closing the form or by opening the main menu.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports Aldevo.mdlPublicDefinition

Public Class frmClicksUserEntry
    ''' <summary>
    ''' Shared helper instance used for the postal-code address lookup, for printing the
    ''' registration sheet and for running the insert SQL.
    ''' </summary>
    Private mclsCP As New clsCommonProc

    '// *** OSVERSIONINFOEX structure gets OS version ***
    <StructLayout(LayoutKind.Sequential)> _
    Private Structure OSVERSIONINFOEX
        ''' <summary>
        ''' Callers set this to the byte size they expect before calling GetVersionEx, which uses it
        ''' to pick the structure layout to fill.
        ''' </summary>
        Dim dwOSVersionInfoSize As Int32
        Dim dwMajorVersion As Int32
        Dim dwMinorVersion As Int32
        Dim dwBuildNumber As Int32
        Dim dwPlatformId As Int32
        ''' <summary>
        ''' Fixed 128-character inline buffer; with the ANSI entry point this occupies 128 bytes,
        ''' which the size constants below depend on.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=128)> _
        Dim szCSDVersion As String
        Dim wServicePackMajor As Short
        Dim wServicePackMinor As Short
        Dim wSuiteMask As Short
        Dim wProductType As Byte
        Dim wReserved As Byte
    End Structure
    ''' <summary>
    ''' 156 is 148 plus the three Short fields (6 bytes) and the two Byte fields (2 bytes) that
    ''' follow the string.
    ''' </summary>
    Private Const OSVERSIONINFOEX_SIZE As Short = 156
    ''' <summary>
    ''' 148 is the five Int32 fields (20 bytes) plus the 128-byte string, i.e. the structure without
    ''' its extended tail.
    ''' </summary>
    Private Const OSVERSIONINFO_SIZE As Short = 148
    ' OSVERSIONINFOEX type
    Private Const VER_PLATFORM_WIN32s As Byte = 0
    Private Const VER_PLATFORM_WIN32_WINDOWS As Byte = 1
    Private Const VER_PLATFORM_WIN32_NT As Byte = 2
    'NT VERSION INFOMATION CONST
    Private Const VER_SUITE_PERSONAL As Short = &H200
    Private Const VER_SUITE_DATACENTER As Short = &H80
    Private Const VER_SUITE_ENTERPRISE As Short = &H2
    Private Const VER_SUITE_BLADE As Short = &H400
    ''' <summary>
    ''' Declared as Long, so the mask test in GetOsDetailVersion widens the Short wSuiteMask before
    ''' comparing.
    ''' </summary>
    Private Const VER_SUITE_WH_SERVER As Long = &H8000&

    Private Const VER_NT_WORKSTATION As Short = &H1
    Private Const VER_NT_DOMAIN_CONTROLLER As Short = &H2
    'NT 4.0 PRODUCT 
    Private Const VER_NT_SERVER As Short = &H3

    Private Const PROCESSOR_ARCHITECTURE_AMD64 As Short = 9
    Private Const PROCESSOR_ARCHITECTURE_IA64 As Short = 6
    Private Const PROCESSOR_ARCHITECTURE_INTEL As Short = 0

    Private Const PROCESSOR_ARCHITECTURE_UNKNOWN As Long = &HFFFF&
    Private Const PROCESSOR_INTEL_386 As Short = 386
    Private Const PROCESSOR_INTEL_486 As Short = 486
    Private Const PROCESSOR_INTEL_PENTIUM As Short = 586
    Private Const PROCESSOR_INTEL_IA64 As Short = 2200
    Private Const PROCESSOR_AMD_X8664 As Short = 8664
    ' SystemMetrics
    Private Const SM_SERVERR2 As Integer = 89
    Private Const SM_MEDIACENTER As Integer = 87
    Private Const SM_STARTER As Integer = 88
    Private Const SM_TABLETPC As Integer = 86
    ''' <summary>
    ''' Set once by the constructor; the value 1 makes both submit handlers simply close the form,
    ''' while any other value (default 0) makes them open the main menu first.
    ''' </summary>
    Private mintKidouFlg As Integer

    <StructLayout(LayoutKind.Sequential)> _
    Private Structure SYSTEM_INFO
        Dim wProcessorArchitecture As Short
        Dim wReserved As Short
        Dim dwPageSize As Integer
        ''' <summary>
        ''' IntPtr fields keep the pointer-sized members the right width on both 32-bit and 64-bit
        ''' processes, so the later fields line up.
        ''' </summary>
        Dim lpMinimumApplicationAddress As IntPtr
        Dim lpMaximumApplicationAddress As IntPtr
        Dim dwActiveProcessorMask As IntPtr
        Dim dwNumberOrfProcessors As Integer
        Dim dwProcessorType As Integer
        Dim dwAllocationGranularity As Integer
        Dim dwReserved As Integer
    End Structure

    ''' <summary>
    ''' flg is stored only after InitializeComponent, so designer-created controls already exist
    ''' when the form is used.
    ''' </summary>
    Public Sub New(Optional ByVal flg As Integer = 0)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mintKidouFlg = flg
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Dim enmStyle As enmMsgbox
            Dim strMsg As String
            Dim strTitle As String

            enmStyle = enmMsgbox.msgQuestion
            strMsg = "終了します。よろしいですか？"
            strTitle = "終了の確認"

            ' A False result means the user declined, so the form stays open.
            If gMsgbox(enmStyle, strMsg, strTitle) = False Then
                Exit Sub
            End If

            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            Dim strErrMsg As String = "frmClicksUserEntry - cmdClose_Click"
            Call gErrMsg(strErrMsg, ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub txtZipCD_LostFocus(sender As Object, e As EventArgs) Handles txtZipCD.LostFocus
        Dim strAddress As String = String.Empty

        If txtZipCD.Text <> "" Then
            ' InStr is 1-based, so the hyphen must be the fourth character. "123-4567" gives 4 and
            ' passes, while "1234567" gives 0, shows the error and clears the box. Only the first
            ' hyphen is checked.
            If InStr(txtZipCD.Text, "-") <> 4 Then
                MsgBox("郵便番号は「123-5678」のようにハイフン区切りで入力してください。", MsgBoxStyle.OkOnly, "入力値エラー")
                txtZipCD.Text = ""
            Else
                ' Address lookup is handed to the helper with the postal-code box and the first
                ' address box.
                mclsCP.Set_ZipAddress(sender, txtAddress1, strAddress)
            End If
        End If
    End Sub

    Private Sub cmdSend_Click(sender As Object, e As EventArgs) Handles cmdSend.Click
        Try
            Dim strCorpName As String = Me.txtCorpName.Text
            Dim strPersonName As String = Me.txtPersonName.Text
            Dim strPersonKana As String = Me.txtPersonKana.Text
            Dim strZipCD As String = Me.txtZipCD.Text
            ' The two address boxes are joined, so the address counts as missing only when both
            ' are empty.
            Dim strAddress As String = Me.txtAddress1.Text & Me.txtAddress2.Text
            Dim strTel As String = Me.txtTel.Text
            Dim strFax As String = Me.txtFax.Text
            Dim strMail As String = Me.txtMail.Text
            ' All eight fields are required here, including e-mail, which is also used as the
            ' sender value in the POST.
            If strCorpName = String.Empty Or strPersonName = String.Empty Or strPersonKana = String.Empty Or strZipCD = String.Empty Or strAddress = String.Empty _
                Or strTel = String.Empty Or strFax = String.Empty Or strMail = String.Empty Then
                MsgBox("未入力の項目があります。すべて入力してから［オンライン登録］ボタンを押下してください。", vbOKOnly + vbInformation, "確認")
                Exit Sub
            End If

            ' The global is set before the body and the save are built, so both see the current
            ' checkbox state.
            gblnClientEntry = chkClient.Checked

            Dim objOS = System.Environment.OSVersion
            ' カーソルを砂時計にする
            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Lets the wait cursor repaint before the blocking network call below.
            Windows.Forms.Application.DoEvents()

            Dim strBody

            strBody = "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━" & vbNewLine
            strBody = strBody & "■宅建業.NET ユーザー登録申請書  " & vbNewLine
            strBody = strBody & "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━" & vbNewLine
            strBody = strBody & "" & vbNewLine
            strBody = strBody & "【事務所】" & strCorpName & vbNewLine
            strBody = strBody & "【担当者】" & strPersonName & vbNewLine
            strBody = strBody & "【担当者かな】" & strPersonKana & vbNewLine
            strBody = strBody & "【郵便番号】〒" & strZipCD & vbNewLine
            strBody = strBody & "【住　所】" & strAddress & vbNewLine
            strBody = strBody & "【電　話】" & strTel & vbNewLine
            strBody = strBody & "【ＦＡＸ】" & strFax & vbNewLine
            strBody = strBody & "【E-MAIL】" & strMail & vbNewLine
            ' The checkbox picks one of two fixed lines describing whether this PC registers as
            ' the parent or as a client machine.
            If gblnClientEntry Then
                strBody = strBody & "【追加版有無】子機として使用するパソコンから登録（追加版購入者か要確認）" & vbNewLine
            Else
                strBody = strBody & "【追加版有無】親機として使用するパソコンから登録（通常）" & vbNewLine
            End If

            strBody = strBody & "" & vbNewLine
            strBody = strBody & "以下 システム情報　***********************************************" & vbNewLine
            strBody = strBody & "" & vbNewLine
            strBody = strBody & "【コンピュータ名】" & My.Computer.Name & vbNewLine
            strBody = strBody & "【ログイン名】" & My.User.Name & vbNewLine
            strBody = strBody & "【OS】" & GetOsDetailVersion() & vbNewLine
            strBody = strBody & "【MacAddress】" & GetMacAddress() & vbNewLine
            Dim sw1 As System.IO.StreamWriter
            ' Appends (True) with the system default encoding, so each attempt adds a copy of the
            ' body to the file next to the executable. This happens before the POST, so a copy is
            ' written even when sending fails.
            sw1 = New System.IO.StreamWriter(Application.StartupPath & "\MacAddress.txt", True, System.Text.Encoding.Default)
            sw1.WriteLine(strBody)
            sw1.Close()

            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
            Dim uri = "http://www.vendor.example/aldevo/sendmailaldevo.php"
            Dim postdata As String = ""
            Dim posthash As Hashtable = New Hashtable()
            posthash("title") = System.Uri.EscapeDataString("【宅建業.NET】登録申請書")
            ' Every value is percent-encoded, so the joined form string is pure ASCII and the
            ' ASCII byte conversion below loses nothing.
            posthash("text") = System.Uri.EscapeDataString(CStr(strBody))
            posthash("from") = System.Uri.EscapeDataString(strMail)
            ' Hashtable key order is not fixed, so the fields may appear in any order. Each pair
            ' ends with "&", including the last.
            For Each key As String In posthash.Keys
                postdata &= String.Format("{0}={1}&", key, posthash(key))
            Next
            Dim postDataBytes As Byte() = System.Text.Encoding.ASCII.GetBytes(postdata)

            ' WebRequest作成
            Dim req As System.Net.HttpWebRequest = CType(System.Net.WebRequest.Create(uri), System.Net.HttpWebRequest)
            ' メソッドにPOSTを指定
            req.Method = "POST"
            ' ContentTypeを"application/x-www-form-urlencoded"にする
            req.ContentType = "application/x-www-form-urlencoded"
            ' POST送信するデータの長さを指定
            req.ContentLength = CType(postDataBytes.Length, Long)

            'データをPOST送信するためのStreamを取得
            Dim reqStream As IO.Stream = req.GetRequestStream()
            ' 送信するデータを書き込む
            reqStream.Write(postDataBytes, 0, postDataBytes.Length)
            reqStream.Close()

            Dim res As System.Net.WebResponse = req.GetResponse()

            'データを受信するためのStreamを取得
            Dim resStream As IO.Stream = res.GetResponseStream()
            '受信
            Dim sr As System.IO.StreamReader = New System.IO.StreamReader(resStream, enc)
            ' The reply is decoded as UTF-8 and compared exactly. Only the bare text "OK" counts
            ' as success, so "OK" followed by a newline takes the failure branch.
            Dim rData As String = sr.ReadToEnd()

            sr.Close()
            resStream.Close()

            Windows.Forms.Cursor.Current = Cursors.Default

            ' A save failure does not undo the accepted registration. It only changes the message,
            ' and the registry flag is still written.
            If rData = "OK" Then
                If (mblnSave() = True) Then
                    MsgBox("登録を受け付けました。" & vbNewLine _
                           & "また、登録した内容を［ユーザー情報］に保存しました。メインメニュー［ユーザー情報登録］から確認してください。", vbOKOnly + vbInformation, "受付完了")
                Else
                    MsgBox("登録を受け付けました。" & vbNewLine _
                           & "ただし、登録した内容を［ユーザー情報］に保存できませんでした。", vbOKOnly + vbExclamation, "受付完了")
                End If
                ' The persisted registry value and the in-memory config option are set together,
                ' so the current session and later runs agree.
                Registry.SetValue(gRegKeyBase & "\Config\", "ClicksUserEntry", True)
                gConfigOption.blnClicksUserEntry = True
            Else
                MsgBox("登録に失敗しました。", vbOKOnly + vbExclamation, "登録失敗")
            End If

            ' Both the success and the failure replies reach this step, so the form closes or
            ' moves to the menu either way. Only an exception leaves it open.
            If mintKidouFlg = 1 Then
                Me.Hide()
                Me.Close()
                Me.Dispose()
            Else
                Dim objMenu As New frmMainMenu
                Me.Hide()
                ' The main menu is shown modally. This form is hidden meanwhile and is closed only
                ' after the menu returns.
                objMenu.ShowDialog()
                objMenu.Dispose()
                Me.Close()
                Me.Dispose()
            End If

        Catch ex As Exception
            Dim strErrMsg As String = "frmClicksUserEntry - cmdSend_Click"
            Call gErrMsg(strErrMsg, ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    Private Sub cmdFaxPrt_Click(sender As Object, e As EventArgs) Handles cmdFaxPrt.Click
        Try
            Dim strCorpName As String = Me.txtCorpName.Text
            Dim strPersonName As String = Me.txtPersonName.Text
            Dim strPersonKana As String = Me.txtPersonKana.Text
            Dim strZipCD As String = Me.txtZipCD.Text
            Dim strAddress As String = Me.txtAddress1.Text & Me.txtAddress2.Text
            Dim strTel As String = Me.txtTel.Text
            Dim strFax As String = Me.txtFax.Text
            Dim strMail As String = Me.txtMail.Text
            ' Unlike the online path, e-mail is not required here.
            If strCorpName = String.Empty Or strPersonName = String.Empty Or strPersonKana = String.Empty Or strZipCD = String.Empty Or strAddress = String.Empty _
                Or strTel = String.Empty Or strFax = String.Empty Then
                MsgBox("未入力の項目があります。すべて入力してから［オンライン登録］ボタンを押下してください。", vbOKOnly + vbInformation, "確認")
                Exit Sub
            End If

            Dim drReportCFG As System.Data.DataRow = Nothing
            Dim dtCFG As System.Data.DataTable = New System.Data.DataTable("table")

            dtCFG.Columns.Add("Form")
            dtCFG.Columns.Add("DocName")
            dtCFG.Columns.Add("FromFileNM")

            ' The row is created from the table's schema but never added to it. Only the row
            ' itself is passed to the printer helper, with "Z99" as both form and source file
            ' name.
            drReportCFG = dtCFG.NewRow
            drReportCFG("Form") = "Z99"
            drReportCFG("DocName") = "【宅建業】.NET　ユーザー登録シート"
            drReportCFG("FromFileNM") = "Z99"
            gblnClientEntry = chkClient.Checked
            ' Printing, the message and the registry flag all depend on the save. If it fails,
            ' mblnSave has already reported the error, and the form still closes or moves to the
            ' menu below.
            If (mblnSave() = True) Then
                mclsCP.ExecPrint(drReportCFG, 0, "", False, Nothing, 0)
                MsgBox("申込用紙の印刷を行いました。" & vbNewLine _
                       & "また、登録した内容を［ユーザー情報］に保存しました。メインメニュー［ユーザー情報登録］から確認してください。", vbOKOnly + vbInformation, "受付完了")
                Registry.SetValue(gRegKeyBase & "\Config\", "ClicksUserEntry", True)
                gConfigOption.blnClicksUserEntry = True
            End If


            If mintKidouFlg = 1 Then
                Me.Hide()
                Me.Close()
                Me.Dispose()
            Else
                Dim objMenu As New frmMainMenu
                Me.Hide()
                objMenu.ShowDialog()
                objMenu.Dispose()
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            Dim strErrMsg As String = "frmClicksUserEntry - cmdFaxPrt_Click"
            Call gErrMsg(strErrMsg, ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    ''' <summary>
    ''' Both submit buttons follow the checkbox, so neither path can run unless it is checked.
    ''' </summary>
    Private Sub chkSave_CheckedChanged(sender As Object, e As EventArgs) Handles chkSave.CheckedChanged
        If chkSave.Checked Then
            cmdSend.Enabled = True
            cmdFaxPrt.Enabled = True
        Else
            cmdSend.Enabled = False
            cmdFaxPrt.Enabled = False
        End If
    End Sub

    Private Function GetOsDetailVersion() As String
        ' The function-name variable holds the value returned if the Catch below runs. It is set
        ' to "Unknown Windows" first, so an exception still yields that text.
        GetOsDetailVersion = ""

        Dim retValue As Integer
        Dim sFunction As String = "Unknown Windows"

        GetOsDetailVersion = sFunction
        Try
            ' *** OSVERSIONINFOEX folow the original size (156) 
            Dim osvi As New OSVERSIONINFOEX
            ' The size field must be set before the call; it tells the API which layout is being
            ' filled.
            osvi.dwOSVersionInfoSize = OSVERSIONINFOEX_SIZE

            '// *** check it *** 
            retValue = GetVersionEx(osvi)
            '// *** It failed ***  
            If (retValue = 0) Then
                '// *** maybe original size is 148 (Windows NT 4.0)  
                osvi.dwOSVersionInfoSize = OSVERSIONINFO_SIZE
                ' The retry's result is ignored. If it also fails, dwPlatformId stays 0, no case
                ' matches, and the default text is returned.
                Call GetVersionEx(osvi)
            End If

            Dim struct_sys As New SYSTEM_INFO
            ' Filled only for its processor architecture, which separates XP x64 from Server 2003
            ' when both report version 5.2.
            GetSystemInfo(struct_sys)

            ' Only the NT platform with major version 5 or 6 is mapped. Any other platform or
            ' major version, or an unlisted minor version, keeps "Unknown Windows".
            Select Case osvi.dwPlatformId
                Case VER_PLATFORM_WIN32_NT
                    If (osvi.dwMajorVersion = 5) Then
                        Select Case osvi.dwMinorVersion
                            Case 0
                                sFunction = "Windows 2000"

                            Case 1
                                sFunction = "Windows XP"

                            Case 2

                                ' Windows XP Professional x64 Edition / Windows Server 2003
                                If ((osvi.wProductType = VER_NT_WORKSTATION) And _
                                    (struct_sys.wProcessorArchitecture = PROCESSOR_ARCHITECTURE_AMD64)) Then
                                    sFunction = "Windows XP Professional x64 Edition"

                                ElseIf (GetSystemMetrics(SM_SERVERR2) = 0) Then
                                    ' Windows 2003  
                                    sFunction = "Windows Server 2003"

                                ElseIf (osvi.wSuiteMask And VER_SUITE_WH_SERVER) = VER_SUITE_WH_SERVER Then
                                    ' Windows Home Server 
                                    sFunction = "Windows Home Server"

                                ElseIf (GetSystemMetrics(SM_SERVERR2) <> 0) Then
                                    ' Windows 2003 R2 
                                    sFunction = "Windows Server 2003 R2"
                                End If
                        End Select

                        ' Windows NT 6.0 and Windows Vista and Windows Server 2008  
                    ElseIf (osvi.dwMajorVersion = 6) Then
                        Select Case osvi.dwMinorVersion
                            Case 0
                                ' For 6.x, the product type alone splits client from server;
                                ' anything other than workstation is treated as a server edition.
                                If (osvi.wProductType = VER_NT_WORKSTATION) Then
                                    sFunction = "Windows Vista"

                                ElseIf (osvi.wProductType <> VER_NT_WORKSTATION) Then
                                    sFunction = "Windows Server 2008"
                                End If

                            Case 1
                                If (osvi.wProductType <> VER_NT_WORKSTATION) Then
                                    sFunction = "Windows Server 2008 R2"
                                ElseIf (osvi.wProductType = VER_NT_WORKSTATION) Then
                                    sFunction = "Windows 7"
                                End If

                            Case 2
                                If (osvi.wProductType <> VER_NT_WORKSTATION) Then
                                    sFunction = "Windows Server 2012"
                                ElseIf (osvi.wProductType = VER_NT_WORKSTATION) Then
                                    sFunction = "Windows 8"
                                End If

                            Case 3
                                If (osvi.wProductType <> VER_NT_WORKSTATION) Then
                                    sFunction = "Windows Server 2012 R2 Preview"
                                ElseIf (osvi.wProductType = VER_NT_WORKSTATION) Then
                                    sFunction = "Windows 8.1 Preview"
                                End If
                        End Select
                    End If
            End Select

            ' Returned only when the Try completes; otherwise the default set at the top applies.
            Return sFunction
        Catch ex As Exception
            Dim strErrMsg As String = "frmClicksUserEntry - GetMacAddress"
            Call gErrMsg(strErrMsg, ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Function

    ''' <summary>
    ''' Returns the MAC addresses of every adapter that is up, joined with ":". For example, two
    ''' adapters give "00-11-22-33-44-55:66-77-88-99-AA-BB". It returns an empty string if none is
    ''' up or the enumeration throws.
    ''' </summary>
    Private Function GetMacAddress() As String
        Dim adapters() As System.Net.NetworkInformation.NetworkInterface
        Dim address As String = String.Empty

        Try
            adapters = System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()

            For Each adapter As System.Net.NetworkInformation.NetworkInterface In adapters
                If adapter.OperationalStatus = System.Net.NetworkInformation.OperationalStatus.Up Then
                    ' Adapter names, IP addresses and gateways go only to the console; they do not
                    ' affect the returned text.
                    Console.WriteLine(adapter.Name)
                    Console.WriteLine(adapter.Description)

                    Dim props As System.Net.NetworkInformation.IPInterfaceProperties = adapter.GetIPProperties()

                    '割り当てられているIPアドレスの取得
                    Dim addresses As System.Net.NetworkInformation.UnicastIPAddressInformationCollection = props.UnicastAddresses
                    For Each a As System.Net.NetworkInformation.UnicastIPAddressInformation In addresses
                        Console.WriteLine(a.Address.ToString())
                    Next

                    'デフォルトゲートウェイの取得
                    Dim gateways As System.Net.NetworkInformation.GatewayIPAddressInformationCollection = props.GatewayAddresses
                    For Each g As System.Net.NetworkInformation.GatewayIPAddressInformation In gateways
                        Console.WriteLine(g.Address.ToString())
                    Next

                    Dim macAdr As System.Net.NetworkInformation.PhysicalAddress = adapter.GetPhysicalAddress()
                    Dim tmp As String
                    tmp = macAdr.ToString()
                    ' PhysicalAddress.ToString gives bare hex digits, so a 12-character value is
                    ' split into six two-character groups joined by hyphens. "001122334455"
                    ' becomes "00-11-22-33-44-55". Any other length is kept unformatted.
                    If Len(tmp) = 12 Then
                        tmp = gLeft(tmp, 2) & "-" & gMid(tmp, 3, 2) & "-" & gMid(tmp, 5, 2) & "-" & gMid(tmp, 7, 2) & "-" & gMid(tmp, 9, 2) & "-" & gRight(tmp, 2)
                    End If
                    ' The first adapter starts the string; later ones are appended after a ":"
                    ' separator.
                    If address <> String.Empty Then
                        address = address & ":" & tmp
                    Else
                        address = tmp
                    End If
                End If
            Next

        Catch ex As Exception
            Dim strErrMsg As String = "frmClicksUserEntry - GetMacAddress"
            Call gErrMsg(strErrMsg, ex.StackTrace, enmErrMsg.errStop, "")
        End Try

        Return address
    End Function


    ''' <summary>
    ''' Used with SM_SERVERR2 only, to tell Server 2003 from R2.
    ''' </summary>
    Private Declare Function GetSystemMetrics Lib "user32.dll" Alias "GetSystemMetrics" (ByVal nIndex As Integer) As Integer
    Private Declare Function GetSystemInfo Lib "kernel32.dll" Alias "GetSystemInfo" (ByRef Io As SYSTEM_INFO) As Integer
    ''' <summary>
    ''' The ANSI entry point matches the ByValTStr string marshalled as one byte per character,
    ''' which is what the 148/156 sizes assume.
    ''' </summary>
    Private Declare Function GetVersionEx Lib "kernel32.dll" Alias "GetVersionExA" (ByRef osVersionInfo As OSVERSIONINFOEX) As Integer

    ''' <summary>
    ''' Inserts one TB_UserInfo row from the text boxes and returns True only if Exec_SQL does not
    ''' throw. Errors are reported through gErrMsg, and the function then returns False.
    ''' </summary>
    Private Function mblnSave() As Boolean
        mblnSave = False
        Try
            Dim strSQL As String = String.Empty

            strSQL = "INSERT INTO TB_UserInfo ("
            strSQL = strSQL & "UserNM,DaihyouKana,DaihyouNM,"
            strSQL = strSQL & "ZipCD,Address1,Address2,Tel,Fax,Mail"
            strSQL = strSQL & ") VALUES ("
            ' Each value becomes a quoted literal with embedded single quotes doubled, e.g. O'Hara
            ' becomes 'O''Hara'. The value order must match the column list above, where the
            ' person's kana precedes the name.
            strSQL = strSQL & "'" & Replace(Me.txtCorpName.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtPersonKana.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtPersonName.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtZipCD.Text, "'", "''") & "',"
            ' Unlike the POST body, the two address parts are stored in separate columns.
            strSQL = strSQL & "'" & Replace(Me.txtAddress1.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtAddress2.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtTel.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtFax.Text, "'", "''") & "',"
            strSQL = strSQL & "'" & Replace(Me.txtMail.Text, "'", "''") & "')"

            mclsCP.Exec_SQL(strSQL)
            mblnSave = True

        Catch ex As Exception
            Dim strErrMsg As String = "frmClicksUserEntry - mSave"
            Call gErrMsg(strErrMsg, ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Function

End Class
