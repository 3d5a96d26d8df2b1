Imports System.IO
Imports Microsoft.Win32
Imports Mono.Data.Sqlite

' Mono keeps the registry in memory per application domain and writes a key's values out later, as a whole: the
' tests read what the programs wrote through a domain of their own (unloading it drops it), and write in this
' domain, flushed at once.

Public Class RegistryAccess
    Inherits MarshalByRefObject

    Public Function GetValue(key As String, name As String) As Object
        Return Registry.GetValue(key, name, Nothing)
    End Function

    Private Shared Function InDomain(Of T)(action As Func(Of RegistryAccess, T)) As T
        Dim domain As AppDomain = AppDomain.CreateDomain("registry", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            Return action(CType(domain.CreateInstanceAndUnwrap(GetType(RegistryAccess).Assembly.FullName, GetType(RegistryAccess).FullName), RegistryAccess))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    Public Shared Function Read(key As String, name As String) As Object
        Return InDomain(Function(r) r.GetValue(key, name))
    End Function

    ' Nothing deletes the value.
    Public Shared Sub Write(key As String, name As String, value As Object)
        Using k As RegistryKey = Registry.LocalMachine.CreateSubKey(key.Substring("HKEY_LOCAL_MACHINE\".Length))
            If value IsNot Nothing Then k.SetValue(name, value) Else k.DeleteValue(name, False)
            k.Flush()
        End Using
    End Sub
End Class

' 004_DBBackUp with the SQL Server stand-in: SMO (stubs/Smo), bcp and sqlcmd (stubs/SqlTools/bin on the PATH of
' the processes started here) over a catalog folder of the test's own (ALDEVO_DB_DIR), made from 003's
' Apply10.sql. The form runs in DBBackUpDriver (tests/DBBackUpDriver), from the checkout root as README shows.
Public Class DBBackUpTests
    Implements IDisposable

    Private Const AldevoKey As String = "HKEY_LOCAL_MACHINE\Software\Aldevo"
    Private Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly Root As String = Path.GetFullPath(Path.Combine(Bin, "..", "..", "..", ".."))
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "dbbackup-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Catalog As String = Path.Combine(Work, "data", "Apply10.db")
    Private ReadOnly Saved As New Dictionary(Of String, Object)
    Private ReadOnly Tables As New List(Of String)
    Private ReadOnly Day As String = Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)

    Public Sub New()
        For Each name As String In {"\Config\BackUpPath", "\Config\VPN", "\ExportResult", "\importResult", "\AppVersion"}
            Saved(name) = GetValue(AldevoKey & Path.GetDirectoryName(name), Path.GetFileName(name))
        Next
        Dim xml As New DBBackUp.XMLFunc.XmlFunctions
        xml.OpenXMLDoc(Path.Combine(Bin, "BackUpTable.xml"))
        Tables.AddRange(xml.GetFiles().Select(Function(f) f.Table))
        Directory.CreateDirectory(Path.GetDirectoryName(Catalog))
        Sql(File.ReadAllText(Path.Combine(Bin, "Apply10.sql")) &
            "INSERT INTO TB_CompanyInfo (CompanyCD, CompanyNM, FormationDate, DelFlg, Shihonkin) VALUES (1, '株式会社東京建物', '2020-04-01 00:00:00', 0, 10000000);" &
            "INSERT INTO TB_CompanyInfo (CompanyCD, CompanyNM, FormationDate, DelFlg) VALUES (2, '', NULL, 1);" &
            "INSERT INTO TB_OfficeMst (BelongCompanyCD, OfficeCD, OfficeNM) VALUES (1, 1, '本店');" &
            "INSERT INTO TB_OfficeMst (BelongCompanyCD, OfficeCD, OfficeNM) VALUES (1, 2, '大阪支店');" &
            "DELETE FROM TB_OfficeMst WHERE OfficeCD = 1;" &
            "INSERT INTO TB_FORTUNE (ID, BelongCompanyCD, AccountsPayablePrice) VALUES (1, 1, 1234.5);")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pair In Saved
            SetValue(AldevoKey & Path.GetDirectoryName(pair.Key), Path.GetFileName(pair.Key), pair.Value)
        Next
        ' rm, as Mono with MONO_IOMAP=all deletes no file whose name holds a backslash (a C:\ path's, as a backup's can)
        Process.Start("rm", "-rf " & Work).WaitForExit()
    End Sub

    <Fact>
    Public Sub XmlFunctionsReadsTheTablesOfABackUpTableFile()
        Dim path = IO.Path.GetTempFileName()
        Try
            File.WriteAllText(path, "<?xml version=""1.0""?><db><table name=""TB_CompanyInfo""><type>1</type></table>" &
                                    "<table name=""TB_OfficeMst""><type>2</type></table></db>")
            Dim xml As New DBBackUp.XMLFunc.XmlFunctions
            xml.OpenXMLDoc(path)
            Dim tables = xml.GetFiles()
            Assert.Equal(2, tables.Count)
            Assert.Equal("TB_CompanyInfo", tables(0).Table)
            Assert.Equal("1", tables(0).Type)
            Assert.Equal("TB_OfficeMst", tables(1).Table)
            Assert.Equal("2", tables(1).Type)
            ' GetNodeVal reads the attribute of the last node selected.
            xml.XMLSNode("db/table")
            Assert.Equal("TB_OfficeMst", xml.GetNodeVal("name"))
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' DBBackUp.exe /bg backs up every table of BackUpTable.xml to the folder BackUpPath
    ' names, without a dialog; a second run of the day takes the next number.
    <Fact>
    Public Sub BackgroundRunBacksUpEveryTableIntoTheNextFolderOfTheDay()
        For i As Integer = 1 To 2
            SetValue(AldevoKey & "\Config", "BackUpPath", Work)
            Run(Root, "DBBackUp.exe", "/bg")
        Next
        For Each folder As String In {"bk_1", "bk_2"}
            Dim dir As String = Path.Combine(Work, "宅建業_" & Day & folder)
            Assert.All(Tables, Sub(t) Assert.Equal(0, New FileInfo(Path.Combine(dir, t & "_err.log")).Length))
            Assert.True(File.Exists(Path.Combine(dir, "TB_CompanyInfo_output.log")))
            Dim csv As String() = File.ReadAllLines(Path.Combine(dir, "TB_CompanyInfo.csv"), Text.Encoding.GetEncoding(932))
            Assert.Equal(2, csv.Length)
            Assert.StartsWith("1,1,,,,,,0,,0,0,,,,,0,,株式会社東京建物,,0,0,,,2020-04-01 00:00:00.000,,,,,,10000000.0000,", csv(0))
            Assert.StartsWith("2,2,,,,,,0,,1,0,,,,,0,," & vbNullChar & ",,0,0,,,,", csv(1))
        Next
        Assert.Equal(Tables.Last() & " Exported", GetValue(AldevoKey, "ExportResult"))
    End Sub

    ' The background backup after an import, which sets BackUpPath to C:\Aldevo\DBBackup: Mono takes that path as a
    ' file name in the working folder (README), where /bg makes the day's folder and bcp writes each file under its name.
    <Fact>
    Public Sub BackgroundRunIntoTheImportsBackUpPathWritesIntoTheWorkingFolder()
        SetValue(AldevoKey & "\Config", "BackUpPath", "C:\Aldevo\DBBackup")
        Run(Work, "DBBackUp.exe", "/bg")
        Assert.Contains(Path.Combine(Work, "C:\Aldevo\DBBackup\宅建業_" & Day & "bk_1\TB_CompanyInfo.csv"), Directory.GetFiles(Work))
    End Sub

    ' Back up, change rows, restore from the backup's folder: the rows are as backed up.
    <Fact>
    Public Sub RestoreFromTheBackUpFolderReturnsChangedRowsToTheirBackedUpValues()
        Dim before As List(Of String) = Snapshot()
        Assert.Equal({"データのバックアップが正常に終了しました。"}, Run(Root, "DBBackUpDriver.exe", "cmdBackup", Work))
        ChangeRows()
        Assert.Equal({"データの復元が正常に終了しました。", "以前のバージョンを復元した場合、バージョンアップが必要になります。|バージョンアップを行ってよろしいですか？"},
                     Run(Root, "DBBackUpDriver.exe", "cmdImport", Path.Combine(Work, "宅建業_" & Day & "bk_1")))
        Assert.Equal(before, Snapshot())
        Assert.True(File.Exists(Path.Combine(Work, "宅建業_" & Day & "bk_1", "TB_CompanyInfo_input.log")))
        Assert.Equal(Tables.Last() & " imported", GetValue(AldevoKey, "importResult"))
    End Sub

    ' Ctrl + double-click on the hidden label switches to the old mode, whose backup is a
    ' .bak of the whole database (tables outside BackUpTable.xml too); restoring it returns changed rows to their
    ' backed-up values.
    <Fact>
    Public Sub OldModeBackUpAndRestoreOfTheWholeDatabase()
        Tables.Add("T_PrefMst")
        Dim before As List(Of String) = Snapshot()
        Assert.Equal({"旧形式の全体バックアップ&リストアモードに切り替えますか？", "データのバックアップが正常に終了しました。"}, Run(Root, "DBBackUpDriver.exe", "cmdBackup", Work, "old"))
        Dim bak As String = Directory.GetFiles(Path.Combine(Work, "宅建業_" & Day & "bk_1"), "*_Aldevo_0_054.bak").Single()
        File.Delete(Path.Combine(BackupDirectory(), Path.GetFileName(bak)))
        ChangeRows()
        Sql("UPDATE T_PrefMst SET GovernorNM = '変更'")
        Assert.Equal({"旧形式の全体バックアップ&リストアモードに切り替えますか？", "データの復元が正常に終了しました。", "以前のバージョンを復元した場合、バージョンアップが必要になります。|バージョンアップを行ってよろしいですか？"},
                     Run(Root, "DBBackUpDriver.exe", "cmdImport", bak, "old"))
        File.Delete(Path.Combine(BackupDirectory(), Path.GetFileName(bak)))
        Assert.Equal(before, Snapshot())
    End Sub

    ' A table that fails stops the loop there: the tables before it are backed up, none after it.
    <Fact>
    Public Sub AFailingTableStopsTheBackUpAtThatTable()
        Sql("DROP TABLE [" & Tables(5) & "]")
        Assert.Equal({Tables(5) & "テーブルのバックアップに失敗しました。|クリックスサポートセンターにお問合せください。"}, Run(Root, "DBBackUpDriver.exe", "cmdBackup", Work))
        Dim dir As String = Path.Combine(Work, "宅建業_" & Day & "bk_1")
        Assert.True(File.Exists(Path.Combine(dir, Tables(4) & ".csv")))
        Assert.NotEqual(0, New FileInfo(Path.Combine(dir, Tables(5) & "_err.log")).Length)
        Assert.False(File.Exists(Path.Combine(dir, Tables(6) & "_formatfile.xml")))
        Assert.Equal(Tables(4) & " Exported", GetValue(AldevoKey, "ExportResult"))
    End Sub

    ' Old mode: a .bak that SqlVerify rejects stops the restore with its message; the data stays.
    <Fact>
    Public Sub OldModeRestoreOfADamagedBackUpLeavesTheDatabaseAsItWas()
        Dim bak As String = Path.Combine(Work, "damaged.bak")
        File.WriteAllText(bak, "not a backup")
        ChangeRows()
        Dim before As List(Of String) = Snapshot()
        Dim messages As List(Of String) = Run(Root, "DBBackUpDriver.exe", "cmdImport", bak, "old")
        File.Delete(Path.Combine(BackupDirectory(), "damaged.bak"))
        Assert.Equal(before, Snapshot())
        Assert.Equal(2, messages.Count)
        Assert.Contains("not a database", messages(1))
    End Sub

    ' 003's older copy of the screen (frmDBBackup, opened from frmMenuUtility) backs up the whole
    ' database to a .bak and restores it.
    <Fact>
    Public Sub TheMainProgramsCopyBacksUpAndRestoresTheWholeDatabase()
        Dim before As List(Of String) = Snapshot()
        Assert.Equal({"データのバックアップが正常に終了しました。"}, Run(Root, "DBBackUpDriver.exe", "cmdBackup", Work, "003"))
        Dim bak As String = Directory.GetFiles(Path.Combine(Work, "宅建業_" & Day & "bk_1"), "*_Aldevo_0_053.bak").Single()
        File.Delete(Path.Combine(BackupDirectory(), Path.GetFileName(bak)))
        ChangeRows()
        Assert.Equal({"【建設業】.NETがインストールされている環境では【宅建業】.NETでバックアップを作成した時点のデータに【建設業】.NETのデータも復元されます。|復元を行いますか？",
                      "localhost\Apply10", "データの復元が正常に終了しました。", "以前のバージョンを復元した場合、バージョンアップが必要になります。|バージョンアップを行ってよろしいですか？"},
                     Run(Root, "DBBackUpDriver.exe", "cmdImport", bak, "003"))
        File.Delete(Path.Combine(BackupDirectory(), Path.GetFileName(bak)))
        Assert.Equal(before, Snapshot())
    End Sub

    ' Started elsewhere than where SqlServerSetup made SQL Server's DATA folder, InstallCheck finds SQL Server
    ' not installed: the buttons stay disabled and a click backs up nothing.
    <Fact>
    Public Sub WithoutTheDataFolderTheButtonsStayDisabled()
        Assert.Empty(Run(Work, "DBBackUpDriver.exe", "cmdBackup", Work))
        Assert.False(Directory.Exists(Path.Combine(Work, "宅建業_" & Day & "bk_1")))
    End Sub

    ' With a VPN set whose disconnect batch is missing, the close button (the form's only one) reports the failure
    ' and still closes the form.
    <Fact>
    Public Sub CloseWithAMissingVPNBatchReportsItAndCloses()
        SetValue(AldevoKey & "\Config", "VPN", "1")
        Dim messages As List(Of String) = Run(Root, "DBBackUpDriver.exe", "cmdClose", Work)
        Assert.StartsWith("想定していない問題が発生しました。", messages(0))
        Assert.DoesNotContain("(still open)", messages)
    End Sub

    ' Starts a program of the tests' output folder in the folder given, with the stand-in's tools on the PATH
    ' and the test's catalog folder; returns the messages DBBackUpDriver reports.
    Private Function Run(from As String, program As String, ParamArray args As String()) As List(Of String)
        Dim info As New ProcessStartInfo("mono", String.Join(" ", {Path.Combine(Bin, program)}.Concat(args).Select(Function(a) """" & a & """"))) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = from}
        info.EnvironmentVariables("PATH") = Path.Combine(Root, "stubs", "SqlTools", "bin") & ":" & info.EnvironmentVariables("PATH")
        info.EnvironmentVariables("ALDEVO_DB_DIR") = Path.GetDirectoryName(Catalog)
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(info)
            Dim lines As New List(Of String)
            Do
                Dim line As String = p.StandardOutput.ReadLine()
                If line Is Nothing Then Exit Do
                If line.StartsWith("msgbox: ") Then lines.Add(line.Substring(8))
            Loop
            Assert.True(p.WaitForExit(120000))
            Return lines
        End Using
    End Function

    Private Sub ChangeRows()
        Sql("UPDATE TB_CompanyInfo SET CompanyNM = '変更', FormationDate = '2021-01-01 00:00:00', DelFlg = 1 WHERE CompanyCD = 1;" &
            "DELETE FROM TB_OfficeMst;" &
            "INSERT INTO TB_OfficeMst (BelongCompanyCD, OfficeCD, OfficeNM) VALUES (1, 3, '追加');" &
            "UPDATE TB_FORTUNE SET AccountsPayablePrice = NULL;")
    End Sub

    ' Every row of the tables in Tables, as text.
    Private Function Snapshot() As List(Of String)
        Dim rows As New List(Of String)
        Using con As New SqliteConnection("Data Source=" & Catalog & ";Journal Mode=WAL")
            con.Open()
            For Each t As String In Tables
                Using cmd As New SqliteCommand("SELECT * FROM [" & t & "] ORDER BY 1", con), rd As SqliteDataReader = cmd.ExecuteReader()
                    While rd.Read()
                        rows.Add(t & ": " & String.Join(" | ", Enumerable.Range(0, rd.FieldCount).Select(Function(i) If(rd.IsDBNull(i), "NULL", Convert.ToString(rd.GetValue(i))))))
                    End While
                End Using
            Next
        End Using
        Return rows
    End Function

    Private Sub Sql(text As String)
        Using con As New SqliteConnection("Data Source=" & Catalog & ";Journal Mode=WAL"), cmd As New SqliteCommand(text, con)
            con.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function BackupDirectory() As String
        Return CStr(GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Microsoft SQL Server\MSSQL10_50.APPLY10\MSSQLServer", "BackupDirectory"))
    End Function

    Private Shared Function GetValue(key As String, name As String) As Object
        Return RegistryAccess.Read(key, name)
    End Function

    Private Shared Sub SetValue(key As String, name As String, value As Object)
        RegistryAccess.Write(key, name, value)
    End Sub
End Class
