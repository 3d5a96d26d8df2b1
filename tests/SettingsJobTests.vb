Imports System.IO
Imports Microsoft.Win32
Imports Mono.Data.Sqlite
Imports Aldevo

' The exit-time backup, the renewal list, user profiles,
' environment settings, masters and backup settings, through the forms as frmMainMenu and frmMst open them, on a
' fresh catalog of the SQL Server stand-in. The registry keys the forms write are saved first and put back
' afterwards.
Public Class SettingsJobTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path. The constructor points
    ''' ALDEVO_DB_DIR at it, Sql reads Apply10.db from it, and the child processes are given it.
    ''' </summary>
    Private ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "sj" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Snapshot of three registry keys, mapping key path to value name to value. The constructor
    ''' takes it and Dispose writes it back; a key that is absent is recorded as an empty map.
    ''' </summary>
    Private ReadOnly Saved As New Dictionary(Of String, Dictionary(Of String, Object))
    ''' <summary>
    ''' Texts of the message boxes Drive answered, each entry the box's control texts and caption
    ''' joined by spaces. Tests count these entries or search them for an expected message.
    ''' </summary>
    Private ReadOnly Shown As New List(Of String)

    Public Sub New()
        ' Every value is read before any form can write. These are the keys under
        ' HKEY_LOCAL_MACHINE that the settings forms touch.
        For Each key As String In {"Software\Aldevo", "Software\Aldevo\Config", "Software\Apply10\Config"}
            Dim values As New Dictionary(Of String, Object)
            Using k As RegistryKey = Registry.LocalMachine.OpenSubKey(key)
                If k IsNot Nothing Then
                    For Each name As String In k.GetValueNames()
                        values(name) = k.GetValue(name)
                    Next
                End If
            End Using
            Saved(key) = values
        Next
        Directory.CreateDirectory(Dir)
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Dir)
        ' Puts "." in place of the server-name marker in the connection string template, and
        ' clears the connection string held in gConfigOption.
        gstrCon = DBCON_STR.Replace("サーバー名", ".")
        gConfigOption.strDBConStr = ""
        ' WHERE 1 = 0 matches no row, so nothing is deleted. The statement only has to pass
        ' through clsCommonProc.Exec_SQL, which Sql asserts returns True, before any test reads
        ' Apply10.db.
        Sql("DELETE FROM TB_City WHERE 1 = 0")
    End Sub

    ''' <summary>
    ''' Restores the snapshot key by key: values added since the constructor are deleted and saved
    ''' values are rewritten. A key that did not exist before is created here and left empty rather
    ''' than removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each key As String In Saved.Keys
            Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(key)
                For Each name As String In k.GetValueNames()
                    ' GetValueNames returns an array, so deleting values inside the loop does not
                    ' disturb the iteration.
                    If Not Saved(key).ContainsKey(name) Then k.DeleteValue(name)
                Next
                For Each v In Saved(key)
                    k.SetValue(v.Key, v.Value)
                Next
                ' Pushes the restored values to the store at once instead of waiting for the key
                ' to close.
                k.Flush()
            End Using
        Next
    End Sub

    ' Runs act; each form that shows is handed to the first unused step of its name; a message box is answered with
    ' answer (its text kept in Shown); a form left open after its step is closed. Every step must have run.
    Private Sub Drive(act As Action, answer As DialogResult, ParamArray steps() As KeyValuePair(Of String, Action(Of Form)))
        ' Forms already handled. Idle fires many times while one dialog stays open, and without
        ' this set the same form would be answered or driven again on each tick.
        Dim done As New HashSet(Of Form)
        ' Steps already consumed. Two steps with one form name, such as frmUserInfo shown twice,
        ' are therefore matched in the order given.
        Dim used As New List(Of KeyValuePair(Of String, Action(Of Form)))
        ' Runs each time the message loop of the open modal dialog goes idle. This is how the test
        ' gets control while ShowDialog blocks inside act.
        Dim handler As EventHandler =
            Sub(s, e)
                ' Copied to an array because a step may open or close forms, which would change
                ' OpenForms while it is being walked.
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                    If Not f.Visible OrElse done.Contains(f) Then Continue For
                    ' A message box is matched by its runtime type name, not by a step. It is
                    ' answered even if no step mentions it, so a test learns of it only through
                    ' Shown.
                    If f.GetType().Name = "MessageBoxForm" Then
                        done.Add(f)
                        Shown.Add(String.Join(" ", f.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & " " & f.Text)
                        ' Setting DialogResult on a modal form closes it and makes ShowDialog
                        ' return that value to the code that raised the box.
                        f.DialogResult = answer
                        Continue For
                    End If
                    ' Matched on the form's Name property, not its type. A visible form with no
                    ' unused step left is skipped and stays open.
                    Dim st As Integer = Array.FindIndex(steps, Function(x) x.Key = f.Name AndAlso Not used.Contains(x))
                    If st < 0 Then Continue For
                    done.Add(f)
                    used.Add(steps(st))
                    ' The step runs inside the Idle handler. A dialog it opens runs its own loop,
                    ' during which Idle fires again and the nested form gets its own step.
                    steps(st).Value.Invoke(f)
                    ' Closing here ends the ShowDialog that showed the form, so act returns once
                    ' the outermost form's step is done. A form the step already closed or
                    ' disposed is left alone.
                    If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                Next
            End Sub
        Try
            AddHandler Application.Idle, handler
            act()
        Finally
            ' Detached in Finally, so the handler never runs for a later test's forms, even after
            ' a failed assertion.
            RemoveHandler Application.Idle, handler
        End Try
        ' A step whose form never showed fails the test here, because used then holds fewer
        ' entries than steps.
        Assert.Equal(steps.Length, used.Count)
    End Sub

    ''' <summary>
    ''' Builds one step: the form name that Drive compares with Form.Name, and the action to run on
    ''' that form.
    ''' </summary>
    Private Shared Function Stp(name As String, act As Action(Of Form)) As KeyValuePair(Of String, Action(Of Form))
        Return New KeyValuePair(Of String, Action(Of Form))(name, act)
    End Function

    Private Function Sql(text As String) As DataTable
        Dim cp As New clsCommonProc
        ' The prefix check is case-sensitive. Anything not starting with upper-case SELECT,
        ' including CREATE INDEX, goes through the application's Exec_SQL and must return True.
        If Not text.StartsWith("SELECT") Then
            Assert.True(cp.Exec_SQL(text))
            Return Nothing
        End If
        ' Queries bypass the application and read Apply10.db in Dir directly with SQLite, in WAL
        ' journal mode. The adapter opens and closes the connection itself.
        Using c As New SqliteConnection("Data Source=" & Path.Combine(Dir, "Apply10.db") & ";Journal Mode=WAL"), a As New SqliteDataAdapter(text, c)
            Dim t As New DataTable
            a.Fill(t)
            Return t
        End Using
    End Function

    Private Shared Sub Click(f As Form, name As String)
        ' Find searches nested containers too. Single throws unless exactly one control has the
        ' name, and the cast throws if that control is not a Button.
        CType(f.Controls.Find(name, True).Single(), Button).PerformClick()
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        ' Uses the same lookup as Click, for any control type; a wrong T throws
        ' InvalidCastException.
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function

    ' Adds a row of values (column, value, ...) to the table the grid shows.
    Private Shared Sub AddRow(dgv As DataGridView, ParamArray values() As Object)
        ' The grid must be bound directly to a DataTable. The new row goes into that table and
        ' reaches the grid through the binding.
        Dim t As DataTable = CType(dgv.DataSource, DataTable)
        Dim r As DataRow = t.NewRow()
        ' Values come in pairs, column name then value. Columns that are not named keep their
        ' defaults, and an unknown column name throws.
        For i As Integer = 0 To values.Length - 1 Step 2
            r(CStr(values(i))) = values(i + 1)
        Next
        t.Rows.Add(r)
    End Sub

    Private Shared Function Reg(key As String, name As String) As Object
        ' Registry.GetValue returns Nothing when the key or the value is absent. Tests can
        ' therefore compare the result with a value read before a change.
        Return Registry.GetValue("HKEY_LOCAL_MACHINE\" & key, name, Nothing)
    End Function

    <Fact>
    Public Sub RenewalListFindsCompaniesWhoseTermEndsInTheSearchedPeriod()
        Sql("INSERT INTO TB_CompanyInfo (CompanyCD, TRN, ExpirationDate, DelFlg, ClosedFlg, LicenseNumber1) VALUES (1, '更新不動産', '2021-06-10', 0, 0, 13)")
        Sql("INSERT INTO TB_CompanyInfo (CompanyCD, TRN, ExpirationDate, DelFlg, ClosedFlg, LicenseNumber1) VALUES (2, '先の不動産', '2024-06-10', 0, 0, 13)")
        ' Only company 1 gets an office, with CentralOfficeFlg 1. The search is expected to list
        ' that company alone, with more address text ahead of Address1.
        Sql("INSERT INTO TB_OfficeMst (BelongCompanyCD, OfficeCD, CentralOfficeFlg, CityCD, Address1) VALUES (1, 1, 1, 13101, '丸の内1-1')")
        Dim rows As New List(Of String)
        Using f As New frmUpdateLicenseList
            Drive(Sub() f.ShowDialog(), DialogResult.OK,
                  Stp("frmUpdateLicenseList", Sub(g)
                                                  ' The period is typed as era text into the boxes,
                                                  ' not set as a date value.
                                                  f.txtPeriodFrom.Text = "令和08年06月01日"
                                                  f.txtPeriodTo.Text = "令和08年06月30日"
                                                  ' Each result row is read as trade name, displayed
                                                  ' expiry and address joined by spaces. The asserts
                                                  ' below match that string by prefix and by
                                                  ' substring.
                                                  f.btnSearch.PerformClick()
                                                  For i As Integer = 0 To f.mrowUpdateLicense.Rows.Count - 1
                                                      rows.Add(f.mrowUpdateLicense.Rows(i).Cells("txtTRN").Value & " " & f.mrowUpdateLicense.Rows(i).Cells("txtExpDate").DisplayText & " " & f.mrowUpdateLicense.Rows(i).Cells("txtAddress").Value)
                                                  Next
                                              End Sub))
        End Using
        Assert.Equal(1, rows.Count)
        Assert.StartsWith("更新不動産", rows(0))
        Assert.Contains("東京都千代田区丸の内1-1", rows(0))
    End Sub

    <Fact>
    Public Sub UserProfileIsAddedEditedAndShownAgain()
        Using f As New frmUserInfoList
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmUserInfoList", Sub(g)
                                             ' cmdAdd shows frmUserInfo for a new profile, and
                                             ' cmdNext shows it again with the saved data. Drive
                                             ' hands these two showings to the two frmUserInfo
                                             ' steps in order.
                                             f.cmdAdd.PerformClick()
                                             f.cmdNext.PerformClick()
                                         End Sub),
                  Stp("frmUserInfo", Sub(g)
                                         Ctl(Of TextBox)(g, "txtUserNM").Text = "宅建行政書士事務所"
                                         Ctl(Of TextBox)(g, "txtDaihyouNM").Text = "代理 太郎"
                                         Click(g, "cmdSaveClose")
                                     End Sub),
                  Stp("frmUserInfo", Sub(g)
                                         Assert.Equal("代理 太郎", Ctl(Of TextBox)(g, "txtDaihyouNM").Text)
                                         Ctl(Of TextBox)(g, "txtDaihyouNM").Text = "代理 花子"
                                         ' Focus moves to txtDaihyouNM and then to txtUserNM, so
                                         ' the edited box loses focus before the save, as when a
                                         ' user leaves it.
                                         Ctl(Of TextBox)(g, "txtDaihyouNM").Focus()
                                         Ctl(Of TextBox)(g, "txtUserNM").Focus()
                                         Click(g, "cmdSaveClose")
                                     End Sub))
        End Using
        Assert.Equal("代理 花子", Sql("SELECT DaihyouNM FROM TB_UserInfo WHERE UserNM = '宅建行政書士事務所'").Rows(0)(0))
        ' No message box appeared in the whole flow, although Drive would have answered one with
        ' Yes.
        Assert.Empty(Shown)
    End Sub

    <Fact>
    Public Sub UserProfilesAreCopiedFromTheSisterProductWhereItIsInstalled()
        ' This Uninstall entry's DisplayName decides whether cmdCnvApply shows. Finally deletes
        ' the entry whatever happens.
        Const Uninstall As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall\sister-product"
        ' The source row sits in T_UserInfo. After the copy it must appear in TB_UserInfo, with
        ' Email moved to Mail and the flag 1 read back as True.
        Sql("INSERT INTO T_UserInfo (UserNM, DaihyouNM, DaihyouExecutiveFlg, CorporateFlg, MemberNo, Email) VALUES ('建設事務所', '建設 次郎', 1, NULL, NULL, 'a@example.com')")
        Dim visible As New List(Of Boolean)
        Try
            ' The first DisplayName must leave cmdCnvApply hidden and the second must show it.
            ' Only a visible button is clicked, so the copy runs once.
            For Each name As String In {"他製品", "建設業.NET"}
                Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(Uninstall)
                    k.SetValue("DisplayName", name)
                End Using
                Using f As New frmUserInfoList
                    Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                          Stp("frmUserInfoList", Sub(g)
                                                     visible.Add(f.cmdCnvApply.Visible)
                                                     If f.cmdCnvApply.Visible Then f.cmdCnvApply.PerformClick()
                                                 End Sub))
                End Using
            Next
        Finally
            ' Passing False means no exception is thrown if the key is already gone.
            Registry.LocalMachine.DeleteSubKeyTree(Uninstall, False)
        End Try
        Assert.Equal({False, True}, visible)
        Dim t As DataTable = Sql("SELECT UserNM, DaihyouNM, DaihyouExecutiveFlg, Mail FROM TB_UserInfo")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal({"建設事務所", "建設 次郎", "True", "a@example.com"}, t.Rows(0).ItemArray.Select(Function(v) CStr(v)))
        ' Across both openings, two message boxes were raised and answered Yes.
        Assert.Equal(2, Shown.Count)
    End Sub

    <Fact>
    Public Sub EnvironmentSettingsAreSavedAndReadBackButAWrongKeyIsNot()
        ' License1 as stored before the form runs; the rejected key below must leave it unchanged.
        Dim lic As Object = Reg("Software\Aldevo\Config", "License1")
        Using f As New frmEnv(0)
            Drive(Sub() f.ShowDialog(), DialogResult.OK,
                  Stp("frmEnv", Sub(g)
                                    f.txtPathFormFileUser.Text = Dir & "\user\"
                                    f.txtBackUpPath.Text = Dir & "\bk\"
                                    f.txtUpdateSiteID.Text = "site-id"
                                    f.txtUpdateSitePW.Text = "site-pw"
                                    f.pibScreenColor.BackColor = Color.FromArgb(255, 200, 220, 240)
                                    ' Selects the last tab before the license boxes are focused,
                                    ' since Focus has no effect on a control that is not visible.
                                    f.tabEnvInfo.SelectedIndex = f.tabEnvInfo.TabPages.Count - 1
                                    f.txtLicense1.Text = "abcd"
                                    f.txtLicense2.Text = "1234"
                                    ' Focus moves from txtLicense1 to txtLicense2, so the first
                                    ' box is left before cmdClose saves.
                                    f.txtLicense1.Focus()
                                    f.txtLicense2.Focus()
                                    f.cmdClose.PerformClick()
                                End Sub))
        End Using
        Assert.Equal(lic, Reg("Software\Aldevo\Config", "License1"))
        ' Exactly one box, the license error, was raised during the first session.
        Assert.Contains("ライセンス認証エラー", Shown.Single())
        ' Reloads the globals from the registry. The user form path must read back exactly,
        ' trailing separator included.
        gLoadReg()
        Assert.Equal(Dir & "\user\", gConfigOption.strPathFormFileUser)
        Using f As New frmEnv(0)
            Drive(Sub() f.ShowDialog(), DialogResult.OK,
                  Stp("frmEnv", Sub(g)
                                    Assert.Equal(Dir & "\bk\", f.txtBackUpPath.Text)
                                    Assert.Equal("site-id", f.txtUpdateSiteID.Text)
                                    Assert.Equal(Color.FromArgb(255, 200, 220, 240).ToArgb(), f.pibScreenColor.BackColor.ToArgb())
                                    Assert.Equal("ライセンスキーが未登録です（体験版）", f.lblLicense.Text)
                                    Assert.True(f.optStandAlone.Checked)
                                End Sub))
        End Using
        ' Shown still holds only the first session's box, so reopening raised none.
        Assert.Single(Shown)
    End Sub

    <Fact>
    Public Sub EnvironmentSettingsKeepTheStoredDataPathsTheFormLeftAlone()
        ' A stored data path the step never touches. Saving on close must leave it as it was.
        Registry.SetValue("HKEY_LOCAL_MACHINE\Software\Aldevo\Config", "PathZaimuData", Dir & "\zaimu\")
        Using f As New frmEnv(0)
            Drive(Sub() f.ShowDialog(), DialogResult.OK, Stp("frmEnv", Sub(g) f.cmdClose.PerformClick()))
        End Using
        Assert.Equal(Dir & "\zaimu\", Reg("Software\Aldevo\Config", "PathZaimuData"))
    End Sub

    <Fact>
    Public Sub BackUpSettingsAreSavedAndShownAgain()
        Using f As New frmBackUp
            Drive(Sub() f.ShowDialog(), DialogResult.OK,
                  Stp("frmBackUp", Sub(g)
                                       ' Dir has no trailing separator and must be stored and
                                       ' shown back exactly like that.
                                       f.txtFilePath.Text = Dir
                                       f.optBakuUpTimingC.Checked = True
                                       f.optStrageTermB.Checked = True
                                       f.chkDayOneExe.Checked = False
                                       f.cmdClose.PerformClick()
                                   End Sub))
        End Using
        Assert.Equal(Dir, Reg("Software\Aldevo\Config", "BackUpPath"))
        Using f As New frmBackUp
            Drive(Sub() f.ShowDialog(), DialogResult.OK,
                  Stp("frmBackUp", Sub(g)
                                       Assert.Equal(Dir, f.txtFilePath.Text)
                                       ' optBackUpYes was not set in the first session, yet it
                                       ' must be checked on reopening.
                                       Assert.True(f.optBackUpYes.Checked)
                                       Assert.True(f.optBakuUpTimingC.Checked)
                                       Assert.True(f.optStrageTermB.Checked)
                                       Assert.False(f.chkDayOneExe.Checked)
                                   End Sub))
        End Using
    End Sub

    <Fact>
    Public Sub BackUpButtonQuits003AndStartsDBBackUp()
        ' 003 ends itself (End) after starting DBBackUp.exe beside it, so frmBackUp runs in the test driver's process.
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        ' Standard output is redirected so the driver's lines, each message box reported as
        ' "msgbox: " and its text, can be read here.
        Dim info As New ProcessStartInfo("mono", """" & bin & "/DBBackUpDriver.exe"" cmdBackUp none 003:frmBackUp") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        ' MONO_IOMAP=all makes Mono resolve Windows-style paths, with backslashes and differing
        ' case, on this file system.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("ALDEVO_DB_DIR") = Dir
        Dim started As String = Nothing
        Using p As Process = Process.Start(info)
            ' The first line the driver prints must be the quit confirmation. ReadLine blocks
            ' until the child writes it.
            Assert.StartsWith("msgbox: 【宅建業】.NETを終了し、", p.StandardOutput.ReadLine())
            Assert.True(p.WaitForExit(60000))
            ' Polls /proc up to 100 times at 100 ms intervals, about 10 seconds, for a process
            ' whose command line holds the full path of DBBackUp.exe. cmdline is NUL-separated,
            ' but Contains still finds the path inside it.
            For i As Integer = 1 To 100
                Try
                    started = Directory.GetDirectories("/proc").FirstOrDefault(Function(d) File.Exists(d & "/cmdline") AndAlso File.ReadAllText(d & "/cmdline").Contains(Path.Combine(bin, "DBBackUp.exe")))
                    If started IsNot Nothing Then Exit For
                Catch ex As IOException ' a process that ended meanwhile
                End Try
                Threading.Thread.Sleep(100)
            Next
        End Using
        Assert.NotNull(started)
        ' Each /proc directory is named by its process ID, so the folder name gives the ID used to
        ' kill the started backup.
        Process.GetProcessById(CInt(Path.GetFileName(started))).Kill()
    End Sub

    ' With the automatic backup on at exit, the main menu's exit asks, tells of the backup and runs
    ' DBBackUp.exe /bg beside it into BackUpPath before 003 ends (End ends the test driver's process).
    <Fact>
    Public Sub ExitRunsTheBackupIntoTheBackUpFolder()
        ' Sets BackUpOptin 0, BackUpTiming 2 and BackUpPath Dir through RegistryAccess under
        ' gRegKeyBase, before the child process starts.
        For Each v In {({"BackUpOptin", 0}), ({"BackUpTiming", 2}), ({"BackUpPath", Dir})}
            RegistryAccess.Write(gRegKeyBase & "\Config", CStr(v(0)), v(1))
        Next
        Dim bin As String = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        Dim info As New ProcessStartInfo("mono", """" & bin & "/DBBackUpDriver.exe"" cmdClose none 003:frmMainMenu") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        info.EnvironmentVariables("ALDEVO_DB_DIR") = Dir
        ' http_proxy points the child's web requests at a local port, the value returned by
        ' StartTests.Serve.
        info.EnvironmentVariables("http_proxy") = "http://127.0.0.1:" & StartTests.Serve("【サポート情報】", New List(Of String))
        Using p As Process = Process.Start(info)
            ' Output is read to the end before WaitForExit. A child that fills the pipe would
            ' otherwise block and never exit.
            Dim output As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(120000))
            Assert.Contains("msgbox: バックアップを実行します。", output)
        End Using
        ' The expected folder is 宅建業_, then today's date as yyyyMMdd in invariant culture, then
        ' bk_1, and it must hold TB_CompanyInfo.csv.
        Assert.True(File.Exists(Path.Combine(Dir, "宅建業_" & Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & "bk_1", "TB_CompanyInfo.csv")))
    End Sub

    <Fact>
    Public Sub MastersKeepNewRows()
        Using f As New frmMst
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmMst", Sub(g) f.cmdGroupCode.PerformClick()),
                  Stp("frmAddGroupCode", Sub(g)
                                             ' Columns are filled by position: DBNull first, then
                                             ' code 9, then the name. The asserts find the group
                                             ' by code 9.
                                             CType(Ctl(Of DataGridView)(g, "dgvGroupCode").DataSource, DataTable).Rows.Add(DBNull.Value, 9, "宅建協会")
                                             Click(g, "cmdSaveClose")
                                         End Sub))
        End Using
        ' Staff code 1 is taken before frmUserStaff opens, so the staff row saved below is
        ' expected to get code 2.
        Sql("INSERT INTO TB_UserStaff (UserStaffCD, UserStaffNM) VALUES (1, '担当 花子')")
        Using f As New frmAddCityCode
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmAddCityCode", Sub(g)
                                            AddRow(f.dgvCity, "PrefCode", 13, "CityCode", 13102, "CityName", "中央区")
                                            f.cmdSaveClose.PerformClick()
                                        End Sub))
        End Using
        Using f As New frmUserStaff
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmUserStaff", Sub(g)
                                          AddRow(f.dgvUserStaff, "UserStaffNM", "担当 一郎", "Pass", "pw")
                                          f.cmdSaveClose.PerformClick()
                                      End Sub))
        End Using
        Using f As New frmAddDocForm
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmAddDocForm", Sub(g)
                                           AddRow(f.dgvDoc, "GroupID", 1, "DocName", "白紙様式", "Form", "Z90", "Invisible", False)
                                           f.cmdSaveClose.PerformClick()
                                       End Sub))
        End Using
        ' None of the four saves may raise a message box of any kind.
        Assert.Empty(Shown)
        Assert.Equal("Z90", Sql("SELECT Form FROM TB_Doc WHERE DocName = '白紙様式'").Rows(0)(0))
        Assert.Equal("宅建協会", Sql("SELECT Name FROM MB_Group WHERE Code = 9").Rows(0)(0))
        Assert.Equal("中央区", Sql("SELECT CityName FROM TB_City WHERE CityCode = 13102").Rows(0)(0))
        Assert.Equal("担当 一郎", Sql("SELECT UserStaffNM FROM TB_UserStaff WHERE UserStaffCD = 2").Rows(0)(0))
    End Sub

    ' A staff row deleted and a new one added in the same save: the old one goes, the new one stays.
    <Fact>
    Public Sub UserStaffReplacedByANewRowIsDeleted()
        Sql("INSERT INTO TB_UserStaff (UserStaffCD, UserStaffNM) VALUES (1, '担当 花子')")
        Using f As New frmUserStaff
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmUserStaff", Sub(g)
                                          ' Delete on a row loaded from the database only marks it
                                          ' Deleted. It stays in the table until the save, which
                                          ' must then remove it from TB_UserStaff.
                                          CType(f.dgvUserStaff.DataSource, DataTable).Select("UserStaffNM = '担当 花子'")(0).Delete()
                                          AddRow(f.dgvUserStaff, "UserStaffNM", "担当 一郎", "Pass", "pw")
                                          f.cmdSaveClose.PerformClick()
                                      End Sub))
        End Using
        Assert.Empty(Shown)
        ' Ordered by ID: the 未設定 row, present though this test never adds it, comes first, then
        ' the new staff member. 担当 花子 is gone.
        Assert.Equal({"未設定", "担当 一郎"}, Sql("SELECT UserStaffNM FROM TB_UserStaff ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

    ' Adds rows (each column, value, ...) to the grid dgv of f and saves: the save fails with one error message and
    ' f stays open.
    Private Sub SaveFailsAndStaysOpen(f As Form, dgv As DataGridView, save As Button, ParamArray rows As Object()())
        Dim open As Boolean
        ' The error box is answered OK, after which the form must still be visible.
        Drive(Sub() f.ShowDialog(), DialogResult.OK,
              Stp(f.Name, Sub(g)
                              For Each r As Object() In rows
                                  AddRow(dgv, r)
                              Next
                              save.PerformClick()
                              ' Read inside the step, right after the click and before Drive
                              ' closes whatever is still open.
                              open = f.Visible
                          End Sub))
        Assert.True(open)
        Assert.Contains("エラーが発生しました", Shown.Single())
    End Sub

    ' A save that fails at a row without a city code writes none of the rows before it.
    <Fact>
    Public Sub CitySaveThatFailsWritesNothingAndStaysOpen()
        Using f As New frmAddCityCode
            ' The second row has no CityCode, so the save fails there. The first, complete row
            ' must not be written either.
            SaveFailsAndStaysOpen(f, f.dgvCity, f.cmdSaveClose, {"PrefCode", 13, "CityCode", 13102, "CityName", "中央区"}, {"PrefCode", 13, "CityName", "港区"})
        End Using
        Assert.Equal(0, Sql("SELECT CityName FROM TB_City WHERE CityCode = 13102").Rows.Count)
    End Sub

    ' With a staff code the database holds only once, a save whose second new row repeats one writes none of them.
    <Fact>
    Public Sub UserStaffSaveThatFailsWritesNothingAndStaysOpen()
        ' Runs through Exec_SQL because it is not a SELECT. With this index, any insert that
        ' repeats a UserStaffCD fails.
        Sql("CREATE UNIQUE INDEX UX_UserStaffCD ON TB_UserStaff (UserStaffCD)")
        Using f As New frmUserStaff
            SaveFailsAndStaysOpen(f, f.dgvUserStaff, f.cmdSaveClose, {"UserStaffNM", "担当 一郎", "Pass", "pw"}, {"UserStaffCD", 0, "UserStaffNM", "担当 二郎", "Pass", "pw"})
        End Using
        ' Only 未設定 remains, so the first new row was not kept when the second one failed.
        Assert.Equal({"未設定"}, Sql("SELECT UserStaffNM FROM TB_UserStaff").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
    End Sub

    <Fact>
    Public Sub GroupEnteredWithoutNumberGetsTheNextOne()
        Using f As New frmMst
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmMst", Sub(g) f.cmdGroupCode.PerformClick()),
                  Stp("frmAddGroupCode", Sub(g)
                                             ' ID and code are both DBNull; only the name is
                                             ' given.
                                             CType(Ctl(Of DataGridView)(g, "dgvGroupCode").DataSource, DataTable).Rows.Add(DBNull.Value, DBNull.Value, "宅建協会")
                                             Click(g, "cmdSaveClose")
                                         End Sub))
        End Using
        Assert.Empty(Shown)
        ' The value is 4L because SQLite returns integer columns as Int64. The code assigned to
        ' the new group must be 4.
        Assert.Equal(4L, Sql("SELECT Code FROM MB_Group WHERE Name = '宅建協会'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DocFormDeletedBesideANewOneIsGone()
        Dim gone As Object = Nothing
        Using f As New frmAddDocForm
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmAddDocForm", Sub(g)
                                           ' a row the user deletes leaves the grid's table as a deleted row
                                           Dim t As DataTable = CType(f.dgvDoc.DataSource, DataTable)
                                           ' Read before Delete, because reading a deleted row's
                                           ' current values throws
                                           ' DeletedRowInaccessibleException.
                                           gone = t.Rows(0)("ID")
                                           t.Rows(0).Delete()
                                           AddRow(f.dgvDoc, "GroupID", 1, "DocName", "白紙様式", "Form", "Z90", "Invisible", False)
                                           f.cmdSaveClose.PerformClick()
                                       End Sub))
        End Using
        Assert.Empty(Shown)
        ' The deleted ID must be gone from TB_Doc, even though a new row was added in the same
        ' save.
        Assert.Equal(0, Sql("SELECT ID FROM TB_Doc WHERE ID = " & CStr(gone)).Rows.Count)
        Assert.Equal("Z90", Sql("SELECT Form FROM TB_Doc WHERE DocName = '白紙様式'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub ProxyTextIsAddedAndTextTenIsReset()
        ' Text 10 starts out with its own wording. After the clicks below it must hold different
        ' text.
        Sql("INSERT INTO TB_ProxyTextMst (ProxyTextCD, Title, ProxyText) VALUES (10, '標準', '古い文章')")
        Using f As New frmProxyTextMstList
            ' cmdAdd and then cmdReadMst are clicked inside one step. frmProxyTextMst, shown
            ' during the cmdAdd click, is driven by its own step.
            Drive(Sub() f.ShowDialog(), DialogResult.Yes,
                  Stp("frmProxyTextMstList", Sub(g) Array.ForEach({f.cmdAdd, f.cmdReadMst}, Sub(b) b.PerformClick())),
                  Stp("frmProxyTextMst", Sub(g)
                                             Ctl(Of TextBox)(g, "txtTitle").Text = "追加文章"
                                             Ctl(Of TextBox)(g, "txtProxyText").Text = "１．登録に関する一切の件。"
                                             Click(g, "cmdSaveClose")
                                         End Sub))
        End Using
        Assert.Equal("１．登録に関する一切の件。", Sql("SELECT ProxyText FROM TB_ProxyTextMst WHERE Title = '追加文章'").Rows(0)(0))
        ' Row 10 must now begin with the standard text instead of the inserted one.
        Assert.StartsWith("１．宅地建物取引業者免許申請に係る", CStr(Sql("SELECT ProxyText FROM TB_ProxyTextMst WHERE ProxyTextCD = 10").Rows(0)(0)))
    End Sub
End Class
