Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

' 003's start (frmMainMenu with the settings loaded, its hint from the update site, the settings written back on
' exit) and frmMdbConv's import from a Build2_be.mdb. The update site is reached through a proxy on 127.0.0.1.
Public Class StartTests

    ' A plain HTTP server on 127.0.0.1 that answers every request with body; it keeps the request lines.
    Friend Shared Function Serve(body As String, requests As List(Of String)) As Integer
        Dim listener As New TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        Dim t As New Thread(
            Sub()
                Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                    Dim reader As New StreamReader(stream)
                    requests.Add(reader.ReadLine())
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim data As Byte() = Text.Encoding.UTF8.GetBytes(body)
                    Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: " & data.Length & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(data, 0, data.Length)
                End Using
                listener.Stop()
            End Sub) With {.IsBackground = True}
        t.Start()
        Return CType(listener.LocalEndpoint, IPEndPoint).Port
    End Function

    ' Answers each message box that opens while it runs: Yes to a question, OK to the others; keeps their texts.
    Private Shared Function Answering(texts As List(Of String)) As IDisposable
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each dlg As Form In Application.OpenForms.Cast(Of Form).ToList()
                    Dim field As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If field Is Nothing OrElse dlg.DialogResult <> DialogResult.None Then Continue For
                    Dim text As String = CStr(field.GetValue(dlg))
                    texts.Add(text)
                    dlg.DialogResult = If(text.Contains("よろしいですか"), DialogResult.Yes, DialogResult.OK)
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    <Fact>
    Public Sub MainMenuShowsTheHintFromTheUpdateSite()
        Dim requests As New List(Of String)
        Dim saved As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & Serve("【サポート情報】テスト", requests))
        Try
            Aldevo.mdlPublicDefinition.gLoadReg()
            Using frm As New Aldevo.frmMainMenu
                frm.Show()
                Assert.Equal("【サポート情報】テスト", frm.rtxtSupport.Text)
                Assert.Equal("2019.05.28.2", frm.lblVersionInfo.Text)
            End Using
            Assert.Equal({"GET http://update.vendor.example/201903aldevo/aldevohint.ini HTTP/1.1"}, requests)
        Finally
            WebRequest.DefaultWebProxy = saved
        End Try
    End Sub

    ' The network is up but the update site cannot be reached: the menu still loads.
    <Fact>
    Public Sub MainMenuLoadsWhenTheUpdateSiteCannotBeReached()
        Dim closed As New TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        Dim port As Integer = CType(closed.LocalEndpoint, IPEndPoint).Port
        closed.Stop()
        Dim saved As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & port)
        Try
            Aldevo.mdlPublicDefinition.gLoadReg()
            Using frm As New Aldevo.frmMainMenu
                frm.Show()
                Assert.True(frm.Visible)
            End Using
        Finally
            WebRequest.DefaultWebProxy = saved
        End Try
    End Sub

    ' A first exit saves no connection (""): the next start keeps the default one; a connection saved by the settings
    ' screen is read and written back, and so is the chosen user information (UserInfoID).
    <Fact>
    Public Sub ClosingWritesTheSavedSettingsBack()
        Dim con As String = Aldevo.mdlPublicDefinition.DBCON_STR.Replace("サーバー名", ".")
        Registry.SetValue(Aldevo.mdlPublicDefinition.gRegKeyBase & "\Config\", "DBConStr", "")
        Aldevo.mdlPublicDefinition.gLoadReg()
        Assert.Equal(con, Aldevo.mdlPublicDefinition.gstrCon)
        Assert.Equal(con.Replace("Provider=SQLOLEDB;", ""), New Aldevo.clsDatabase().GetConnectionStrings())
        Registry.SetValue(Aldevo.mdlPublicDefinition.gRegKeyBase & "\Config\", "DBConStr", con)
        Registry.SetValue(Aldevo.mdlPublicDefinition.gRegKeyBase & "\PrtOpt\", "UserInfoID", 7)
        Aldevo.mdlPublicDefinition.gLoadReg()
        Using frm As New Aldevo.frmMainMenu
            GetType(Aldevo.frmMainMenu).GetMethod("RegWrite", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, Nothing)
        End Using
        Assert.Equal(con, Registry.GetValue(Aldevo.mdlPublicDefinition.gRegKeyBase & "\Config\", "DBConStr", Nothing))
        Assert.Equal(Aldevo.mdlPublicDefinition.gstrUpdateSite, Registry.GetValue(Aldevo.mdlPublicDefinition.gRegKeyBase, "UpdateSite", Nothing))
        Assert.Equal("7", CStr(Registry.GetValue(Aldevo.mdlPublicDefinition.gRegKeyBase & "\PrtOpt\", "UserInfoID", Nothing)))
        Registry.SetValue(Aldevo.mdlPublicDefinition.gRegKeyBase & "\PrtOpt\", "UserInfoID", 0)
    End Sub

    ' 003 started twice on a machine with no settings (a registry of its own), 業務の終了 answered Yes each time: no
    ' message but the exit question, and the program ends.
    <Fact>
    Public Sub FirstStartAndExitOnEmptySettingsShowOnlyTheExitQuestion()
        Dim reg As String = Path.Combine(Path.GetTempPath(), "reg" & Guid.NewGuid().ToString("N"))
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        For run As Integer = 1 To 2
            Dim info As New ProcessStartInfo("mono", """" & bin & "/DBBackUpDriver.exe"" cmdClose none 003:frmMainMenu") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            info.EnvironmentVariables("MONO_IOMAP") = "all"
            info.EnvironmentVariables("MONO_REGISTRY_PATH") = reg
            info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & Serve("【サポート情報】", New List(Of String))
            Using p As Process = Process.Start(info)
                Dim exited As Boolean = p.WaitForExit(60000)
                If Not exited Then p.Kill()
                Assert.True(exited)
                Assert.Equal("msgbox: 終了します。よろしいですか？", p.StandardOutput.ReadToEnd().Trim())
                Assert.Equal(0, p.ExitCode)
            End Using
        Next
    End Sub

    ' Runs frmMdbConv on a Build2_be.mdb of two companies and one staff member, into a new Apply10; click presses
    ' its buttons. Returns the progress text, the error text, TB_CompanyInfo and TB_StaffMst as text.
    Private Shared Function Import(click As Action(Of Aldevo.frmMdbConv), texts As List(Of String)) As String()
        Dim work As String = Path.Combine(Path.GetTempPath(), "st" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Dim mdb As String = Path.Combine(work, "Build2_be.mdb")
        Using c As New SqliteConnection("Data Source=" & mdb)
            c.Open()
            Using cmd As SqliteCommand = c.CreateCommand()
                cmd.CommandText = "CREATE TABLE [T_会社基本情報] ([商号又は名称ID] int, [法人個人の別] bit);" &
                    "INSERT INTO [T_会社基本情報] VALUES (7, 1); INSERT INTO [T_会社基本情報] VALUES (8, 0);" &
                    "CREATE TABLE [T_職員マスタ] ([職員ID] int, [商号又は名称ID] int, [名簿順位] int);" &
                    "INSERT INTO [T_職員マスタ] VALUES (21, 7, 3);"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", work)
        Dim savedAppPath As String = Aldevo.mdlPublicDefinition.AppPath
        ' no DBBackUp.exe in work: the backup before the import reports its failure and the import goes on
        Aldevo.mdlPublicDefinition.AppPath = work
        Aldevo.mdlPublicDefinition.gstrCon = Aldevo.mdlPublicDefinition.DBCON_STR.Replace("サーバー名", ".")
        ' the form reads Build2Conv.mdb beside the program; under dotnet test that is the test host's folder
        Dim conv As String = Path.Combine(Application.StartupPath, "Build2Conv.mdb")
        Dim copied As Boolean = Not File.Exists(conv)
        If copied Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Build2Conv.mdb"), conv)
        Try
            Dim result As New List(Of String)
            Using frm As New Aldevo.frmMdbConv, answers As IDisposable = Answering(texts)
                frm.Show()
                frm.txtPathBuild2Data.Text = mdb
                click(frm)
                result.Add(frm.txtSendMsg.Text)
                result.Add(frm.txtErr.Text)
            End Using
            Using c As New SqliteConnection("Data Source=" & Path.Combine(work, "Apply10.db") & ";Journal Mode=WAL")
                c.Open()
                Using cmd As SqliteCommand = c.CreateCommand()
                    cmd.CommandText = "SELECT ifnull(group_concat(CompanyCD || ':' || CorporatePrivate), '') FROM (SELECT * FROM TB_CompanyInfo ORDER BY CompanyCD)"
                    result.Add(CStr(cmd.ExecuteScalar()))
                    cmd.CommandText = "SELECT ifnull(group_concat(StaffCD || ':' || BelongCompanyCD || ':' || RosterRanking), '') FROM TB_StaffMst"
                    result.Add(CStr(cmd.ExecuteScalar()))
                End Using
            End Using
            Return result.ToArray()
        Finally
            If copied Then File.Delete(conv)
            Aldevo.mdlPublicDefinition.AppPath = savedAppPath
            Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Nothing)
        End Try
    End Function

    <Fact>
    Public Sub ImportAllCopiesTheBuild2TablesIntoApply10()
        Dim texts As New List(Of String)
        Assert.Equal({"T_会社基本情報 → TB_CompanyInfo：2件" & vbCrLf & "T_職員マスタ → TB_StaffMst：1件" & vbCrLf, "", "7:-1,8:0", "21:7:3"},
                     Import(Sub(frm) frm.cmdAllImport.PerformClick(), texts))
        Assert.Contains("処理が完了しました。", texts)
    End Sub

    ' The selective layout imports only the ticked table.
    <Fact>
    Public Sub SelectiveImportTakesOnlyTheTickedTable()
        Dim texts As New List(Of String)
        Assert.Equal({"T_職員マスタ → TB_StaffMst：1件" & vbCrLf, "", "", "21:7:3"},
                     Import(Sub(frm)
                                GetType(CheckBox).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm.chkSPConv, {EventArgs.Empty})
                                frm.dgvTable.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells("OriginalTable").Value) = "T_職員マスタ").Cells(1).Value = True
                                frm.cmdSelectImport.PerformClick()
                            End Sub, texts))
        Assert.Contains("処理が完了しました。", texts)
    End Sub
End Class
