Imports System.IO
Imports System.Net
Imports System.Threading
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

''' <summary>
''' The same collection name as AutoUpdateFullRunTests puts both classes in one xUnit collection, so
''' their runs never overlap. Every run rewrites the same registry key, and the full run also
''' changes a shared field of the updater.
''' </summary>
<Collection("AutoUpdate")>
Public Class AutoUpdateTests

    <Fact>
    Public Sub NullAndEmptyHelpersMapValuesAsTheUpdaterReadsThem()
        Dim p As New AutoUpdate.clsPublic
        ' The helpers convert between empty strings, zero and DBNull in both directions. The pairs
        ' below pin each mapping, including that gvarZeroToEmpty turns both 0 and DBNull into ""
        ' but hands 3 back unchanged.
        Assert.Equal(DBNull.Value, p.gvarEmptyToNull(""))
        Assert.Equal("x", p.gvarEmptyToNull("x"))
        Assert.Equal(0, p.gvarEmptyToZero(""))
        Assert.Equal("", p.gvarNullToEmpty(DBNull.Value))
        Assert.Equal(0, p.gvarNullToZero(DBNull.Value))
        Assert.Equal(5, p.gvarNullToZero(5))
        Assert.Equal("", p.gvarZeroToEmpty(0))
        Assert.Equal("", p.gvarZeroToEmpty(DBNull.Value))
        Assert.Equal(3, p.gvarZeroToEmpty(3))
    End Sub

    <Fact>
    Public Sub AnUpdateListNoNewerThanAppVersionDownloadsNothing()
        Using run As New UpdaterRun
            ' The list total 1.0.0 matches the AppVersion of 100 that UpdaterRun records, the same
            ' way the full run records 1.0.1 as 101, so no entry counts as newer.
            run.ServeUpdate("1.0.0", "1.0.0 new.txt files/new.txt")
            run.RunExpecting("Latest Version")
            ' new.txt would appear only if its entry had been downloaded.
            Assert.False(File.Exists(Path.Combine(run.AppPath, "new.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub AnUnreachableSiteStartsTheAppAtOnce()
        Using run As New UpdaterRun
            ' With serve:=False no listener is started on the probed port, so the first request to
            ' UpdateSite fails. The result must still be recorded and the app still started.
            run.RunExpecting("SupportText Download Failed", serve:=False)
            ' Exactly one message box is expected; its caption is not checked here.
            Assert.Equal(1, run.Boxes.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AMissingUpdateListIsReportedAndTheAppStillStarts()
        Using run As New UpdaterRun
            ' Only the support text is served, so the request for the update list gets the 404 of
            ' the test server.
            run.Serve("hint.ini", "お知らせ")
            run.RunExpecting("Exception")
            ' The error box is the only one; the support text alone raises no box.
            Assert.Equal({"自動更新エラー"}, run.Boxes)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutDBConStrTheFilesStayButTheVersionIsNotRecorded()
        Using run As New UpdaterRun
            run.ServeUpdate("1.0.1", "1.0.1 new.txt files/new.txt")
            ' UpdaterRun never writes DBConStr, so the download step completes but the step that
            ' records the version stops with this result.
            run.RunExpecting("DBUpdate DBConStr Nothing")
            ' ServeUpdate serves each file with its local name as content, so this text shows the
            ' file came from the server and was written under AppPath.
            Assert.Equal("new.txt", File.ReadAllText(Path.Combine(run.AppPath, "new.txt")))
            ' The version stays at the 100 the constructor wrote, because recording it belongs to
            ' the database step that did not run.
            Assert.Equal(100, CLng(run.Setting("AppVersion")))
        End Using
    End Sub
End Class

<Collection("AutoUpdate")>
Public Class AutoUpdateFullRunTests
    Implements IClassFixture(Of FullUpdate)

    ''' <summary>
    ''' xUnit builds the fixture once for the class and disposes it after its last fact, so every
    ''' fact here inspects the same completed run.
    ''' </summary>
    Private ReadOnly run As FullUpdate

    Public Sub New(fixture As FullUpdate)
        run = fixture
    End Sub

    <Fact>
    Public Sub TheSupportTextIsDownloadedAndShown()
        ' Support is the text of the updater's support box as the answering timer first saw it.
        Assert.Equal("お知らせ", run.Support)
        Assert.Equal("お知らせ", File.ReadAllText(Path.Combine(run.AppPath, "hint.ini")))
    End Sub

    <Fact>
    Public Sub OnlyFilesNewerThanAppVersionAreDownloaded()
        ' The local name bin\new.txt lands in a bin subfolder of AppPath, and the file's content
        ' is that local name as ServeUpdate served it.
        Assert.Equal("bin\new.txt", File.ReadAllText(Path.Combine(run.AppPath, "bin", "new.txt")))
        ' old.txt carries update 1.0.0, which is not newer than AppVersion 100, so it is skipped.
        Assert.False(File.Exists(Path.Combine(run.AppPath, "old.txt")))
    End Sub

    <Fact>
    Public Sub AFileOutsideAppPathIsRefused()
        ' The entry's local name climbs out of AppPath with ..\ to the file beside it; its absence
        ' shows the updater wrote nothing there.
        Assert.False(File.Exists(run.Outside))
    End Sub

    <Fact>
    Public Sub TheUpdateMdbAltersTheDatabase()
        ' The caption recorded when the update database was applied.
        Assert.Contains("データベース更新", run.Boxes)
        Using con As New SqliteConnection("Data Source=" & run.Catalog & ";Journal Mode=WAL")
            con.Open()
            Using cmd As New SqliteCommand("SELECT ID || ':' || Note FROM TB_UpdateTest", con)
                ' The second INSERT ITEMS row of ID 1 finds the row there and adds none.
                Assert.Equal("1:新しい行", cmd.ExecuteScalar())
                cmd.CommandText = "SELECT COUNT(*) FROM TB_UpdateTest"
                Assert.Equal(1L, cmd.ExecuteScalar())
                ' M_Update row 2 makes Note an nvarchar of size 10, and row 4 names the same
                ' column with size 50. The column read back from the table's schema must carry the
                ' larger size.
                cmd.CommandText = "SELECT type FROM pragma_table_info('TB_UpdateTest') WHERE name = 'Note'"
                Assert.Equal("nvarchar(50)", cmd.ExecuteScalar())
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TheResultAndTheNewVersionAreRecorded()
        Assert.Equal("Update Completed", run.Setting("VerupResult"))
        ' The list total 1.0.1 is recorded as 101 once the database step has run.
        Assert.Equal(101, CLng(run.Setting("AppVersion")))
        ' The downloaded update database is removed from AppPath after it has been applied.
        Assert.False(File.Exists(Path.Combine(run.AppPath, "JalravikUpdate0.mdb")))
    End Sub

    <Fact>
    Public Sub TheAppIsStartedWithAuto()
        ' The app script writes its arguments to started.txt; the updater passes the single
        ' argument auto.
        Assert.Equal("auto", run.Started)
    End Sub
End Class

''' <summary>
''' One run with a newer update list: a changed file, an older one, one outside AppPath and the update .mdb
''' (M_Update rows of each kind) for a catalog of the stand-in made empty for it. The updater looks for the
''' .mdb beside its exe; here that is the test host's folder, so the run points it at AppPath.
''' </summary>
Public Class FullUpdate
    Inherits UpdaterRun

    ''' <summary>
    ''' The database file the test reads afterwards. Its name is the AppPath folder name, the same
    ''' name the connection string gives as Initial Catalog.
    ''' </summary>
    Public ReadOnly Catalog As String
    ''' <summary>
    ''' A file beside the AppPath folder: for AppPath /tmp/autoupdate-abc this is
    ''' /tmp/autoupdate-abc-outside.txt, reached from inside AppPath as
    ''' ..\autoupdate-abc-outside.txt.
    ''' </summary>
    Public ReadOnly Outside As String = AppPath & "-outside.txt"
    ''' <summary>
    ''' A shared field of the updater that holds the path where it looks for the update database; it
    ''' is read and written through reflection.
    ''' </summary>
    Private ReadOnly mdbField As Reflection.FieldInfo = GetType(AutoUpdate.frmAutoUpdate).Assembly.GetType("AutoUpdate.Defaults").GetField("gstrApply10Update0MDB")
    ''' <summary>
    ''' The field's value before the run, put back by Dispose so later runs see the updater's own
    ''' setting.
    ''' </summary>
    Private ReadOnly mdbPath As Object = mdbField.GetValue(Nothing)

    Public Sub New()
        ' The folder named by the DataFolder property of a settings type in the updater's
        ' assembly; the catalog file is made in it.
        Dim folder = GetType(AutoUpdate.frmAutoUpdate).Assembly.GetType("SqlStandIn.StandInSettings").GetProperty("DataFolder").GetValue(Nothing)
        Catalog = Path.Combine(folder, Path.GetFileName(AppPath) & ".db")
        Directory.CreateDirectory(folder)
        ' A zero-byte file is an empty SQLite database, so the update's table changes start from
        ' nothing.
        File.WriteAllBytes(Catalog, {})
        ' Written under the Config subkey. Without it the version is not recorded, as the test of
        ' a missing DBConStr shows.
        SetSetting("DBConStr", "Provider=SQLOLEDB;Data Source=127.0.0.1\Jalravik;Initial Catalog=" & Path.GetFileName(AppPath) & ";User ID=sa", "\Config")
        ' The update database is built as an SQLite file at a temporary path; its bytes are then
        ' served and the file deleted.
        Dim mdb = Path.GetTempFileName()
        Using con As New SqliteConnection("Data Source=" & mdb)
            con.Open()
            ' Rows 1 and 2 describe the ID and Note columns of TB_UpdateTest. Rows 3 and 5 carry
            ' the same ID 1 with different notes for the item list ID, Note. Row 4 describes Note
            ' again with size 50.
            Using cmd As New SqliteCommand("CREATE TABLE M_Update (ID int, TypeID int, TName nvarchar, FName nvarchar, FType nvarchar, FIdentity int, " &
                                           "FValue nvarchar, FNullType int, FSize int, FItemID int, FItem nvarchar); INSERT INTO M_Update VALUES " &
                                           "(1, 1, 'TB_UpdateTest', 'ID', 'int', 1, '1,1', 1, NULL, NULL, NULL), (2, 2, 'TB_UpdateTest', 'Note', 'nvarchar', 0, NULL, 0, 10, NULL, NULL), " &
                                           "(3, 3, 'TB_UpdateTest', NULL, NULL, 1, '1, ''新しい行''', 0, NULL, 1, 'ID, Note'), (4, 4, 'TB_UpdateTest', 'Note', 'nvarchar', 0, NULL, 0, 50, NULL, NULL), " &
                                           "(5, 3, 'TB_UpdateTest', NULL, NULL, 1, '1, ''二重''', 0, NULL, 1, 'ID, Note')", con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' This is registered before ServeUpdate, so ServeUpdate's check for an existing key keeps
        ' these bytes instead of serving the local name as text.
        Files("JalravikUpdate0.mdb") = File.ReadAllBytes(mdb)
        File.Delete(mdb)
        ' Points the updater at AppPath, where the last list entry downloads the file.
        mdbField.SetValue(Nothing, AppPath & "\JalravikUpdate0.mdb")
        ' Four entries: bin\new.txt is newer, old.txt is not, the outside file is newer but lies
        ' above AppPath, and the update database is newer.
        ServeUpdate("1.0.1", "1.0.1 bin\new.txt files/new.txt", "1.0.0 old.txt files/old.txt", "1.0.1 ..\" & Path.GetFileName(Outside) & " files/outside.txt",
                    "1.0.1 JalravikUpdate0.mdb JalravikUpdate0.mdb")
        ' The whole update runs in the constructor, once for all facts of AutoUpdateFullRunTests.
        Run()
    End Sub

    Public Overrides Sub Dispose()
        ' Restores the field first, then removes the two files outside AppPath, which the base
        ' Dispose does not touch.
        mdbField.SetValue(Nothing, mdbPath)
        File.Delete(Catalog)
        File.Delete(Outside)
        MyBase.Dispose()
    End Sub
End Class

''' <summary>
''' One start of AutoUpdate.exe as its My.Application starts it, on its own thread, with its settings in
''' HKLM\Software\Jalravik (restored afterwards) and UpdateSite on an HTTP server at 127.0.0.1 serving the files
''' a test makes. The app it starts is a script that writes its arguments to started.txt. Message boxes are
''' answered and their captions kept in Boxes; the support text shown at the first one is kept in Support.
''' </summary>
Public Class UpdaterRun
    Implements IDisposable

    ''' <summary>
    ''' The updater's settings key under HKLM. The constructor empties it, and Dispose restores what
    ''' Save recorded.
    ''' </summary>
    Private Const KeyPath As String = "Software\Jalravik"
    ''' <summary>
    ''' A new folder per run, so files of one run never show in another.
    ''' </summary>
    Public ReadOnly AppPath As String = Path.Combine(Path.GetTempPath(), "autoupdate-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Boxes As New List(Of String)
    Public Support As String
    ''' <summary>
    ''' Served bodies keyed by URL path without its leading slash, for example files/new.txt.
    ''' </summary>
    Protected ReadOnly Files As New Dictionary(Of String, Byte())
    ''' <summary>
    ''' Each entry is {key path, value name, value, value kind}. A Nothing name stands for the key
    ''' itself, so a key with no values is recreated too.
    ''' </summary>
    Private ReadOnly saved As New List(Of Object())
    Private ReadOnly port As Integer
    ''' <summary>
    ''' Set only when Run serves; Dispose closes it in that case.
    ''' </summary>
    Private listener As HttpListener

    Public Sub New()
        ' The key is recorded before it is deleted, so Dispose can rebuild it.
        Save(KeyPath)
        ' The False argument means no error is raised when the key is absent.
        Registry.LocalMachine.DeleteSubKeyTree(KeyPath, False)
        Directory.CreateDirectory(AppPath)
        ' echo ends its line with a line feed, which Started waits for before reading the file.
        File.WriteAllText(Path.Combine(AppPath, "app.sh"), "#!/bin/sh" & vbLf & "echo ""$@"" > """ & AppPath & "/started.txt""" & vbLf)
        Process.Start("chmod", "+x " & AppPath & "/app.sh").WaitForExit()
        ' Binding to port 0 makes the system pick a free port. The probe is stopped so the
        ' HttpListener can take that port when Run serves.
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        SetSetting("AppName", "TestApp") : SetSetting("AppID", "Apply10") : SetSetting("AppPath", AppPath)
        ' AppEXE is the script made above, so a started app leaves started.txt behind.
        SetSetting("AppEXE", "app.sh") : SetSetting("UpdateSite", "http://127.0.0.1:" & port)
        ' AppVersion 100 is the version the update lists are compared against.
        SetSetting("VERUP_FNAME", "hint.ini") : SetSetting("AppVersion", 100)
    End Sub

    ''' <summary>
    ''' subKey is appended as given, so it starts with a backslash, for example "\Config".
    ''' </summary>
    Public Sub SetSetting(name As String, value As Object, Optional subKey As String = "")
        Registry.SetValue(Registry.LocalMachine.Name & "\" & KeyPath & subKey, name, value)
    End Sub

    ''' <summary>
    ''' Reads only the main key, not its subkeys; returns Nothing when the value is missing.
    ''' </summary>
    Public Function Setting(name As String) As Object
        Return Registry.GetValue(Registry.LocalMachine.Name & "\" & KeyPath, name, Nothing)
    End Function

    Public Sub Serve(name As String, text As String)
        Files(name) = System.Text.Encoding.UTF8.GetBytes(text)
    End Sub

    ''' <summary>The support text, an update list of entries "update local server" and each file they name.</summary>
    Public Sub ServeUpdate(total As String, ParamArray entries As String())
        ' The support text is served with every update list.
        Serve("hint.ini", "お知らせ")
        Dim xml = "<updates total=""" & total & """>"
        For Each entry In entries
            ' Entries are split on spaces, so their paths must contain none.
            Dim p = entry.Split(" "c)
            ' For "1.0.1 bin\new.txt files/new.txt" this writes update="1.0.1",
            ' local="bin\new.txt", server="files/new.txt" and file="new.txt".
            xml &= String.Format("<file update=""{0}"" local=""{1}"" server=""{2}"" file=""{3}""/>", p(0), p(1), p(2), Path.GetFileName(p(2)))
            ' A body already registered, such as FullUpdate's update database, is kept. Otherwise
            ' the local name serves as the file's text.
            If Not Files.ContainsKey(p(2)) Then Serve(p(2), p(1))
        Next
        Serve("Apply10Update.xml", xml & "</updates>")
    End Sub

    ''' <summary>The arguments the started app got, or Nothing when it was not started.</summary>
    Public ReadOnly Property Started As String
        Get
            Dim f = Path.Combine(AppPath, "started.txt")
            ' Polls for up to about five seconds (50 × 100 ms), since the script runs as a
            ' separate process.
            For i = 1 To 50
                ' Only a file ending in echo's line feed is complete; Trim drops that line feed.
                If File.Exists(f) AndAlso File.ReadAllText(f).EndsWith(vbLf) Then Return File.ReadAllText(f).Trim()
                Thread.Sleep(100)
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>Runs the updater; checks the result it recorded and that it started the app all the same.</summary>
    Public Sub RunExpecting(result As String, Optional serve As Boolean = True)
        Run(serve)
        Assert.Equal(result, Setting("VerupResult"))
        ' Every expected result, failure or not, must still end with the app started with auto.
        Assert.Equal("auto", Started)
    End Sub

    Public Sub Run(Optional serve As Boolean = True)
        If serve Then
            listener = New HttpListener
            listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
            listener.Start()
            ' A background thread serves one request at a time until the listener is closed, so it
            ' does not keep the test host alive.
            Dim server As New Thread(
                Sub()
                    Try
                        Do
                            ' GetContext blocks until a request arrives. Once Dispose closes the
                            ' listener it throws, which ends the loop through the empty Catch.
                            Dim c = listener.GetContext()
                            Dim body As Byte() = Nothing
                            ' The URL path without its leading slash is the key in Files:
                            ' /files/new.txt looks up files/new.txt.
                            If Files.TryGetValue(c.Request.Url.AbsolutePath.TrimStart("/"c), body) Then
                                c.Response.OutputStream.Write(body, 0, body.Length)
                            Else
                                ' Any other path gets 404, which is how a missing update list is
                                ' produced.
                                c.Response.StatusCode = 404
                            End If
                            c.Response.Close()
                        Loop
                    Catch ex As Exception
                    End Try
                End Sub) With {.IsBackground = True}
            server.Start()
        End If
        ' An exception on the UI thread is kept here and rethrown on the test thread after Join.
        Dim failure As Exception = Nothing
        Dim ui As New Thread(
            Sub()
                Try
                    ' A Windows Forms timer ticks on the thread that created it, and only while a
                    ' message loop runs there. The updater's form and its message boxes provide
                    ' that loop.
                    Dim answer As New Windows.Forms.Timer With {.Interval = 300}
                    AddHandler answer.Tick,
                        Sub()
                            ' A copy of OpenForms, since closing a form inside the loop changes
                            ' the collection.
                            For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().ToArray()
                                If f.InvokeRequired Then Continue For
                                If TypeOf f Is AutoUpdate.frmAutoUpdate Then
                                    ' The support text is taken from the updater's form on the
                                    ' first tick that finds it, and kept from then on.
                                    If Support Is Nothing Then Support = f.Controls.Find("rtxtSupport", True)(0).Text
                                Else
                                    ' Any other form is taken as a message box: its caption is
                                    ' kept, and closing it answers it.
                                    Boxes.Add(f.Text)
                                    f.Close()
                                End If
                            Next
                        End Sub
                    answer.Start()
                    ' The updater's entry point, called as the program itself would start.
                    Dim main = GetType(AutoUpdate.frmAutoUpdate).Assembly.EntryPoint
                    ' Main is passed an empty argument array only when it declares a parameter.
                    main.Invoke(Nothing, If(main.GetParameters().Length = 0, Nothing, New Object() {New String() {}}))
                    answer.Dispose()
                    ' The form closed in its Load stays listed under Mono; a later message box would take it as owner.
                    For Each f In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form)().Where(Function(x) Not x.InvokeRequired).ToArray()
                        f.Dispose()
                    Next
                Catch ex As Exception
                    failure = ex
                End Try
            End Sub)
        ' Windows Forms needs a single-threaded apartment.
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ' Fails when the updater has not returned within 120 seconds.
        Assert.True(ui.Join(120000), "the updater did not end")
        If failure IsNot Nothing Then Throw failure
    End Sub

    Private Sub Save(subPath As String)
        Using k = Registry.LocalMachine.OpenSubKey(subPath)
            ' A missing key records nothing, so Dispose leaves no key behind.
            If k Is Nothing Then Return
            saved.Add({subPath, Nothing, Nothing, Nothing})
            For Each n In k.GetValueNames()
                ' The value kind is kept so that a number comes back as the same registry type.
                saved.Add({subPath, n, k.GetValue(n), k.GetValueKind(n)})
            Next
            For Each s In k.GetSubKeyNames()
                ' Subkeys are saved after their parent, depth first, and restored in that order.
                Save(subPath & "\" & s)
            Next
        End Using
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        ' Closing the listener makes the server thread's GetContext throw, so the thread ends.
        If listener IsNot Nothing Then listener.Close()
        ' Also removes started.txt and every file the run downloaded into AppPath.
        Directory.Delete(AppPath, True)
        ' Mono writes a key's values to its file a while after they change; written first, they cannot
        ' land later on the restored key.
        For Each name In {KeyPath, KeyPath & "\Config"}
            Using k = Registry.LocalMachine.OpenSubKey(name, True)
                If k IsNot Nothing Then k.Flush()
            End Using
        Next
        ' The tree as the run left it is removed before the saved entries are written back.
        Registry.LocalMachine.DeleteSubKeyTree(KeyPath, False)
        For Each v In saved
            Using k = Registry.LocalMachine.CreateSubKey(CStr(v(0)))
                ' Marker entries only create the key; the others restore the value with its kind.
                If v(1) IsNot Nothing Then k.SetValue(CStr(v(1)), v(2), CType(v(3), RegistryValueKind))
            End Using
        Next
    End Sub
End Class
