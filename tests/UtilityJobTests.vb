Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

' The import and utility jobs of 003 on the SQL Server stand-in: a
' catalog folder of the test's own (ALDEVO_DB_DIR) made from Apply10.sql, the screens shown in this process,
' their buttons pressed, and every message box answered Yes/OK (its text kept in Messages). AppPath is the test's
' output folder, where DBBackUp.exe sits as beside Aldevo.exe; its /bg backup goes to the work folder.
Public Class UtilityJobTests
    Implements IDisposable

    Private Const AldevoKey As String = "HKEY_LOCAL_MACHINE\Software\Aldevo"
    Private Shared ReadOnly Bin As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "utility-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Catalog As String = Path.Combine(Work, "data", "Apply10.db")
    Private ReadOnly SavedBackUpPath As Object = RegistryAccess.Read(AldevoKey & "\Config", "BackUpPath")
    Private ReadOnly Messages As New List(Of String)

    Public Sub New()
        Directory.CreateDirectory(Path.GetDirectoryName(Catalog))
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Path.GetDirectoryName(Catalog))
        Sql(File.ReadAllText(Path.Combine(Bin, "Apply10.sql")))
        Aldevo.mdlPublicDefinition.gstrCon = "Provider=SQLOLEDB;Data Source=.\Apply10;Initial Catalog=Apply10"
        Aldevo.mdlPublicDefinition.AppPath = Bin.TrimEnd("/"c)
        RegistryAccess.Write(AldevoKey & "\Config", "BackUpPath", Work)
        Dim tools As String = Path.GetFullPath(Path.Combine(Bin, "..", "..", "..", "..", "stubs", "SqlTools", "bin"))
        Directory.SetCurrentDirectory(Path.GetFullPath(Path.Combine(Bin, "..", "..", "..", "..")))
        If Not Environment.GetEnvironmentVariable("PATH").Contains(tools) Then Environment.SetEnvironmentVariable("PATH", tools & ":" & Environment.GetEnvironmentVariable("PATH"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        RegistryAccess.Write(AldevoKey & "\Config", "BackUpPath", SavedBackUpPath)
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Nothing)
        Directory.Delete(Work, True)
    End Sub

    ' Customers of the sister product's T_ tables, with their offices and staff, come over into the TB_
    ' tables: the ticked row, then all rows; the backup runs first.
    <Fact>
    Public Sub SisterProductCustomersImportTickedAndAll()
        Sql("INSERT INTO T_CompanyInfo (CompanyCD, CompanyNM, TRN, DelFlg, PortableFlg, CorporatePrivate) VALUES (7, '株式会社青葉建設', 'アオバ', 0, 0, 1);" &
            "INSERT INTO T_CompanyInfo (CompanyCD, CompanyNM, TRN, DelFlg, PortableFlg, CorporatePrivate) VALUES (8, '山田工務店', 'ヤマダ', 0, 0, 2);" &
            "INSERT INTO T_OfficeMst (OfficeCD, OfficeNM, CompanyCD, CentralOfficeFlg) VALUES (1, '本店', 7, 1);" &
            "INSERT INTO T_StaffMst (BelongCompanyCD, StaffCD, OfficeCD, NM, StaffKana) VALUES (7, 1, 1, '青葉太郎', 'アオバタロウ');")
        Using frm As New Aldevo.frmApplyNetConvert
            Show(frm)
            Dim grid As DataGridView = Field(Of DataGridView)(frm, "dgvCompanyInfo")
            Assert.Equal(2, grid.RowCount)
            ' The user clicks into the grid (the search box loses focus, which searches) and ticks the first row.
            grid.Focus()
            Application.DoEvents()
            grid.Rows(0).Cells(0).Value = True
            Click(frm, "cmdSelectImport")
            Assert.Equal({"株式会社青葉建設|1"}, Rows("SELECT CompanyNM, CorporatePrivate FROM TB_CompanyInfo"))
            Assert.True(File.Exists(Path.Combine(Work, "宅建業_" & Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & "bk_1", "TB_CompanyInfo.csv")))
            Click(frm, "cmdAllImport")
        End Using
        Assert.Equal({"株式会社青葉建設|1", "株式会社青葉建設|1", "山田工務店|2"}, Rows("SELECT CompanyNM, CorporatePrivate FROM TB_CompanyInfo ORDER BY CompanyCD"))
        Assert.Equal({"本店|True", "本店|True"}, Rows("SELECT o.OfficeNM, o.CentralOfficeFlg FROM TB_OfficeMst o JOIN TB_CompanyInfo c ON o.BelongCompanyCD = c.CompanyCD WHERE c.CompanyNM = '株式会社青葉建設'"))
        Assert.Equal({"青葉太郎|アオバタロウ", "青葉太郎|アオバタロウ"}, Rows("SELECT s.NM, s.StaffKana FROM TB_StaffMst s JOIN TB_CompanyInfo c ON s.BelongCompanyCD = c.CompanyCD WHERE c.CompanyNM = '株式会社青葉建設'"))
        Assert.Equal("処理が完了しました。", Messages.Last())
    End Sub

    ' The DB browser lists the tables with their descriptions; its row editor saves a changed cell, a
    ' new row and a deleted row of the table chosen, as the list's Go_Form opens it.
    <Fact>
    Public Sub DBBrowserListsTablesAndSavesEditedRows()
        Using list As New Aldevo.frmDBBrowserList
            Show(list)
            Assert.Contains("TB_JobTitle|職名マスタ", Field(Of DataGridView)(list, "dgvList").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("TABLE_NAME").Value) & "|" & CStr(r.Cells("COMMENT").Value)))
        End Using
        Using frm As New Aldevo.frmDBBrowser With {.SelectCommandText = "SELECT * FROM [TB_JobTitle]", .TableName = "TB_JobTitle"}
            Show(frm)
            Dim table As DataTable = CType(Field(Of DataGridView)(frm, "dgvList").DataSource, DataTable)
            table.Rows(0)("JobTitle") = "代表取締役"
            table.Rows(1).Delete()
            table.Rows.Add(Nothing, 99, "監査役")
            Click(frm, "cmdSaveClose")
        End Using
        Dim saved As String() = Rows("SELECT JobTitleCD, JobTitle FROM TB_JobTitle ORDER BY ID")
        Assert.Equal("1|代表取締役", saved(0))
        Assert.DoesNotContain(saved, Function(r) r.StartsWith("2|"))
        Assert.Equal("99|監査役", saved.Last())
        Assert.Empty(Messages)
    End Sub

    ' The row editor with a query that leaves out the ID column: the new row is saved, with its columns apart.
    <Fact>
    Public Sub DBBrowserSavesANewRowOfAQueryWithoutID()
        Using frm As New Aldevo.frmDBBrowser With {.SelectCommandText = "SELECT JobTitleCD, JobTitle FROM [TB_JobTitle]", .TableName = "TB_JobTitle"}
            Show(frm)
            CType(Field(Of DataGridView)(frm, "dgvList").DataSource, DataTable).Rows.Add(99, "監査役")
            Click(frm, "cmdSaveClose")
        End Using
        Assert.Equal("99|監査役", Rows("SELECT JobTitleCD, JobTitle FROM TB_JobTitle ORDER BY ID").Last())
        Assert.Empty(Messages)
    End Sub

    ' An inquiry added and edited through the list's own form, sent to the support page (here a
    ' plain HTTP server on 127.0.0.1, through the process's proxy setting), marked sent, and deleted.
    <Fact>
    Public Sub InquiryIsAddedEditedSentAndDeleted()
        Sql("INSERT INTO TB_UserInfo (UserNM, DaihyouNM, DaihyouKana, ZipCD, Address1, Address2, Tel, Fax, Mail) VALUES " &
            "('佐藤', '佐藤行政書士事務所', 'サトウ', '100-0001', '東京都千代田区', '1-1', '03-1111-2222', '03-1111-2223', 'sato@example.jp')")
        Dim posted As String = Nothing
        Dim port As Integer = New Random().Next(20000, 30000)
        Using server As New Net.HttpListener
            server.Prefixes.Add("http://+:" & port & "/")
            server.Start()
            server.BeginGetContext(Sub(ar)
                                       Dim ctx As Net.HttpListenerContext = server.EndGetContext(ar)
                                       posted = ctx.Request.Url.AbsolutePath & "?" & New StreamReader(ctx.Request.InputStream).ReadToEnd()
                                       ctx.Response.Close()
                                   End Sub, Nothing)
            Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
            Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
            Using list As New Aldevo.frmPrintRequestList
                Show(list)
                Click(list, "cmdAdd", Sub(frm)
                                          Field(Of TextBox)(frm, "txtContent").Text = "印刷が途中で止まる"
                                          Field(Of CheckBox)(frm, "chkPrint").Checked = True
                                          Field(Of Button)(frm, "cmdClose").PerformClick()
                                      End Sub)
                Assert.Equal({"1|印刷が途中で止まる|True|False"}, Rows("SELECT BUG_ID, Symptom, Printer, flgSend FROM TB_BUG_REPORT"))
                Click(list, "cmdEdit", Sub(frm)
                                           Type(frm, "txtContent", "印刷が２枚目で止まる")
                                           Field(Of Button)(frm, "cmdMail").PerformClick()
                                           Field(Of Button)(frm, "cmdClose").PerformClick()
                                       End Sub)
                Net.WebRequest.DefaultWebProxy = proxy
                Assert.Equal({"1|印刷が２枚目で止まる|True|True"}, Rows("SELECT BUG_ID, Symptom, Printer, flgSend FROM TB_BUG_REPORT"))
                Assert.StartsWith("/aldevo/sendmailaldevos.php?", posted)
                Assert.Contains(Uri.EscapeDataString("【症状】印刷が２枚目で止まる"), posted)
                Assert.Contains("from=" & Uri.EscapeDataString("sato@example.jp"), posted)
                Click(list, "cmdDelete")
            End Using
        End Using
        Assert.Empty(Rows("SELECT * FROM TB_BUG_REPORT"))
        Assert.Equal(3, Messages.Count)
        Assert.StartsWith("(株)jalmeto　サポートセンター宛にメールを送信しました。", Messages(1))
    End Sub

    ' A Shift-JIS CSV file imported into TB_UserStaff, its columns mapped by the table's column
    ' descriptions, inside a TransactionScope; importing before a file is chosen is refused.
    <Fact>
    Public Sub CsvFileIsImportedThroughTheColumnDescriptions()
        Dim csv As String = Path.Combine(Work, "職員.csv")
        File.WriteAllText(csv, "担当職員コード,担当職員名,電話番号" & vbCrLf & "11,鈴木一郎,03-1234-5678" & vbCrLf & "12,高橋花子," & vbCrLf, Text.Encoding.GetEncoding(932))
        Dim before As Integer = Rows("SELECT * FROM TB_UserStaff").Length
        Using frm As New Aldevo.frmCSVImport2
            Show(frm)
            Click(frm, "cmdImport")
            ChooseTable(frm, "TB_UserStaff")
            Click(frm, "cmdOpenPath", Sub(dlg) Pick(dlg, csv))
            Assert.Equal({"担当職員コード", "担当職員名", "電話番号"}, Field(Of DataGridView)(frm, "dgvCSV").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value)))
            Click(frm, "cmdAutoSelect")
            Click(frm, "cmdImport")
        End Using
        Assert.Equal({"読み込み元となるCSVファイルを指定してください。", "自動確定が終了しました。", "インポートが終了しました。"}, Messages)
        Assert.Equal({"11|鈴木一郎|03-1234-5678", "12|高橋花子|"}, Rows("SELECT UserStaffCD, UserStaffNM, ifnull(Tel, '') FROM TB_UserStaff WHERE UserStaffCD > 10 ORDER BY UserStaffCD"))
        Assert.Equal(before + 2, Rows("SELECT * FROM TB_UserStaff").Length)
    End Sub

    ' A CSV file with a rejected row in the middle imports none of its rows, not even the good ones after it.
    <Fact>
    Public Sub CsvFileWithARejectedRowImportsNothing()
        ImportCsv("TB_UserStaff", "担当職員コード,担当職員名" & vbCrLf & "21,鈴木一郎" & vbCrLf & "22," & vbCrLf & "23,高橋花子" & vbCrLf)
        Assert.Equal({"自動確定が終了しました。", "事務所職員名が入力されていません。CSVデータを修正してください。" & vbNewLine & "エラー位置行番号 = 3 、エラー項目名 = 担当職員名"}, Messages)
        Assert.Empty(Rows("SELECT * FROM TB_UserStaff WHERE UserStaffCD > 20"))
    End Sub

    ' Offices come in from a CSV file for their company: a new office code, the file's code kept beside it.
    <Fact>
    Public Sub OfficeCsvFileIsImportedForItsCompany()
        ImportCsv("TB_OfficeMst", "会社コード,事務所コード,事務所名,市区町村コード" & vbCrLf & "1,5,本店,13101" & vbCrLf)
        Assert.Equal({"自動確定が終了しました。", "インポートが終了しました。"}, Messages)
        Assert.Equal({"1|1|1|5|本店"}, Rows("SELECT BelongCompanyCD, CompanyCD, OfficeCD, CsvOfficeCD, OfficeNM FROM TB_OfficeMst"))
    End Sub

    ' Staff come in from a CSV file beside a staff row saved by the company screen, which has no office,
    ' with their telephone number and job title.
    <Fact>
    Public Sub StaffCsvFileIsImportedBesideStaffWithoutAnOffice()
        Sql("INSERT INTO TB_StaffMst (BelongCompanyCD, StaffCD, NM, ApplicantFlag) VALUES (1, 1, '山田太郎', 1)")
        ImportCsv("TB_StaffMst", "職員コード,事務所コード,会社コード,氏名,電話番号,職名" & vbCrLf & "7,5,1,佐藤次郎,03-1111-2222,主任" & vbCrLf)
        Assert.Equal({"自動確定が終了しました。", "インポートが終了しました。"}, Messages)
        Assert.Equal({"1|NULL|NULL|山田太郎|NULL|NULL", "2|7|5|佐藤次郎|03-1111-2222|主任"}, Rows("SELECT StaffCD, CsvStaffCD, CsvOfficeCD, NM, Tel, JobTitle FROM TB_StaffMst ORDER BY StaffCD"))
    End Sub

    ' The template of the chosen table is a Shift-JIS CSV header of its column descriptions.
    <Fact>
    Public Sub CsvTemplateOfATableIsExported()
        Dim template As String = Path.Combine(Work, "template.csv")
        Using frm As New Aldevo.frmCSVImport2
            Show(frm)
            ChooseTable(frm, "TB_UserStaff")
            Click(frm, "cmdTmpWrite", Sub(dlg) Pick(dlg, template))
        End Using
        Assert.Equal("担当職員コード,担当職員名,住所,FAX番号,パスワード,電話番号,郵便番号", File.ReadAllText(template, Text.Encoding.GetEncoding(932)))
        Assert.Equal({"テンプレートを出力しました。"}, Messages)
    End Sub

    ' A mapping saved as a pattern file comes back, with its CSV file and table, in a new screen; saving
    ' before a CSV file is chosen is refused.
    <Fact>
    Public Sub CsvMappingPatternIsSavedAndLoaded()
        Dim csv As String = Path.Combine(Work, "staff.csv")
        Dim pattern As String = Path.Combine(Work, "pattern.xml")
        File.WriteAllText(csv, "担当職員名,電話番号" & vbCrLf, Text.Encoding.GetEncoding(932))
        Using frm As New Aldevo.frmCSVImport2
            Show(frm)
            Click(frm, "cmdParSave")
            ChooseTable(frm, "TB_UserStaff")
            Click(frm, "cmdOpenPath", Sub(dlg) Pick(dlg, csv))
            Click(frm, "cmdAutoSelect")
            Click(frm, "cmdParSave", Sub(dlg) Pick(dlg, pattern))
        End Using
        Using frm As New Aldevo.frmCSVImport2
            Show(frm)
            Click(frm, "cmdParRead", Sub(dlg) Pick(dlg, pattern))
            Assert.Equal(csv, Field(Of Label)(frm, "lblCSVPath").Text)
            Assert.Equal("TB_UserStaff", Field(Of ComboBox)(frm, "cmbTable").SelectedValue)
            Assert.Equal({"1|担当職員名", "2|電話番号"}, Field(Of DataGridView)(frm, "dgvCSV").Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(1).Value))
            Assert.Equal({"|担当職員コード||", "*|担当職員名|1|担当職員名", "|住所||", "|FAX番号||", "|パスワード||", "*|電話番号|2|電話番号", "|郵便番号||"},
                         Field(Of DataGridView)(frm, "dgvDB").Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", Enumerable.Range(0, 4).Select(Function(i) CStr(r.Cells(i).Value)))))
        End Using
        Assert.Equal({"CSVファイルを選択してください。", "自動確定が終了しました。", "パラメータファイルを保存しました。"}, Messages)
    End Sub

    ' The older product's import (whole and selective imports: StartTests): where the path shown holds no Build2_be.mdb, the import
    ' ends in its error message and leaves Apply10 as it was.
    <Fact>
    Public Sub OlderProductImportFromAMissingFileEndsInItsErrorMessage()
        Sql("INSERT INTO TB_CompanyInfo (CompanyCD, CompanyNM) VALUES (1, '株式会社東京建物')")
        Using conv As IDisposable = BesideTestHost("Build2Conv.mdb"), frm As New Aldevo.frmMdbConv
            Show(frm)
            Click(frm, "cmdAllImport")
            Assert.StartsWith("取り込みでエラーが発生しました。", Field(Of TextBox)(frm, "txtErr").Text)
        End Using
        Assert.Equal({"1|株式会社東京建物"}, Rows("SELECT CompanyCD, CompanyNM FROM TB_CompanyInfo"))
        Assert.Equal(2, Messages.Count)
    End Sub

    ' Importing from both products backs up first; closing the older product's import leads on to the
    ' sister product's import screen, whose customers then come over too.
    <Fact>
    Public Sub BothProductsImportLeadsOnToTheSisterProductsScreen()
        Dim folder As String = MakeBuild2()
        Sql("INSERT INTO T_CompanyInfo (CompanyCD, CompanyNM, DelFlg, PortableFlg) VALUES (7, '株式会社青葉建設', 0, 0)")
        Using conv As IDisposable = BesideTestHost("Build2Conv.mdb"), frm As New Aldevo.frmMdbConv With {.Both = True}
            Show(frm)
            Click(frm, "cmdPathBuild2Data", Sub(dlg) PickFolder(dlg, folder))
            Click(frm, "cmdAllImport")
            Assert.True(File.Exists(Path.Combine(Work, "宅建業_" & Now.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & "bk_1", "TB_CompanyInfo.csv")))
            Click(frm, "cmdClose", Sub(dlg)
                                       Assert.IsType(Of Aldevo.frmApplyNetConvert)(dlg)
                                       Field(Of Button)(dlg, "cmdAllImport").PerformClick()
                                       dlg.Close()
                                   End Sub)
        End Using
        Assert.Equal({"1|", "2|", "3|株式会社青葉建設"}, Rows("SELECT CompanyCD, ifnull(CompanyNM, '') FROM TB_CompanyInfo ORDER BY 1"))
        Assert.Equal("引き続き、【建設業】.NETのデータ取り込み画面に移動します。", Messages(2))
    End Sub

    ' The blank-form browser lists the documents that have a form, narrows them to the one chosen, and
    ' shows all again.
    <Fact>
    Public Sub BlankFormBrowserSearchesAndShowsAll()
        Dim docs As String() = Rows("SELECT ID FROM TB_Doc WHERE Form != ''")
        Using frm As New Aldevo.frmFormFileList
            Show(frm)
            Dim grid As DataGridView = Field(Of DataGridView)(frm, "dgvList")
            Assert.Equal(docs.Length, grid.RowCount)
            Field(Of RadioButton)(frm, "radDocList").Checked = True
            Field(Of ComboBox)(frm, "cmbDocList").SelectedValue = CInt(docs.Last())
            Click(frm, "cmdSearch")
            Assert.Equal({docs.Last()}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("ID").Value)))
            Click(frm, "cmdAllDisp")
            Assert.Equal(docs.Length, grid.RowCount)
        End Using
        Assert.Empty(Messages)
    End Sub

    ' Shift + right-click (xdotool) on the bottom-left label reveals the maintenance button, which runs the
    ' repair batch of the program's folder and waits for it. The batch is not shipped: the test puts a script there.
    <Fact>
    Public Sub HiddenMaintenanceRunsTheRepairBatchAndWaits()
        Dim batch As String = Path.Combine(Application.StartupPath, "DB修復用20190205.bat")
        Dim ran As String = Path.Combine(Work, "ran.txt")
        File.WriteAllText(batch, "#!/bin/sh" & vbLf & "sleep 1; echo ok > '" & ran & "'" & vbLf)
        Process.Start("chmod", "+x """ & batch & """").WaitForExit()
        Try
            Using frm As New Aldevo.frmMenuUtility
                Show(frm)
                Dim at As Point = Field(Of Label)(frm, "lblUraMenu").PointToScreen(New Point(40, 20))
                Using Answering()
                    For Each keys As String In {"mousemove " & at.X & " " & at.Y & " keydown shift", "click 3", "keyup shift"}
                        Process.Start("xdotool", keys).WaitForExit()
                        For i As Integer = 1 To 10
                            Application.DoEvents()
                            Threading.Thread.Sleep(100)
                        Next
                    Next
                End Using
                Click(frm, "cmdMente")
            End Using
        Finally
            File.Delete(batch)
        End Try
        Assert.Equal({"メンテナンス機能を表示します。。よろしいですか？", "データベースの修復を行いますか？", "データーベースの修復が終了しました。"}, Messages)
        Assert.Equal("ok", File.ReadAllText(ran).Trim())
    End Sub

    ' The repair reads Build2_be.mdb of the folder picked and sets the corporate/private flag (1 or 2) and
    ' the roster rank of the customers and staff imported earlier; a cancelled folder choice stops it.
    <Fact>
    Public Sub RepairSetsCorporateFlagAndRosterRankFromTheOlderDatabase()
        Dim folder As String = MakeBuild2()
        Sql("INSERT INTO TB_CompanyInfo (CompanyCD, CorporatePrivate) VALUES (1, -1), (2, 0); INSERT INTO TB_StaffMst (StaffCD, BelongCompanyCD, RosterRanking) VALUES (5, 1, 0)")
        Using conv As IDisposable = BesideTestHost("Build2Conv.mdb"), frm As New Aldevo.frmMenuImport
            Show(frm)
            Click(frm, "cmdRepair", Sub(dlg) dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "Cancel").PerformClick())
            Assert.Equal("取り込み元データベースを指定してください。", Messages.Last())
            Click(frm, "cmdRepair", Sub(dlg) PickFolder(dlg, folder))
        End Using
        Assert.Equal({"1|1", "2|2"}, Rows("SELECT CompanyCD, CorporatePrivate FROM TB_CompanyInfo ORDER BY 1"))
        Assert.Equal({"5|3"}, Rows("SELECT StaffCD, RosterRanking FROM TB_StaffMst"))
        Assert.Equal("処理が完了しました。", Messages.Last())
    End Sub

    ' Build2_be.mdb of the older product, as the stand-in opens it: two customers and one staff member.
    Private Function MakeBuild2() As String
        Dim folder As String = Path.Combine(Work, "Build2")
        Directory.CreateDirectory(folder)
        Build2Sql(folder, "CREATE TABLE T_会社基本情報 (商号又は名称ID int, 法人個人の別 bit); CREATE TABLE T_職員マスタ (職員ID int, 商号又は名称ID int, 名簿順位 int);" &
                          "INSERT INTO T_会社基本情報 VALUES (1, 1), (2, 0); INSERT INTO T_職員マスタ VALUES (5, 1, 3);")
        Return folder
    End Function

    Private Shared Sub Build2Sql(folder As String, text As String)
        Using con As New SqliteConnection("Data Source=" & Path.Combine(folder, "Build2_be.mdb"))
            con.Open()
            Call New SqliteCommand(text, con).ExecuteNonQuery()
        End Using
    End Sub

    ' The code reads this file from Application.StartupPath, which under the test host is the host's folder: it is
    ' put there for the test and taken away after.
    Private Shared Function BesideTestHost(name As String) As IDisposable
        Dim target As String = Path.Combine(Application.StartupPath, name)
        If File.Exists(target) Then Return New IO.MemoryStream()
        File.Copy(Path.Combine(Bin, name), target)
        Return New Disposer(Sub() File.Delete(target))
    End Function

    Private Class Disposer
        Implements IDisposable
        Private ReadOnly Action As Action
        Public Sub New(action As Action)
            Me.Action = action
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Action()
        End Sub
    End Class

    ' Picks a folder in the folder dialog that dlg shows and presses OK.
    Private Shared Sub PickFolder(dlg As Form, folder As String)
        CType(Field(Of Object)(dlg, "owner"), FolderBrowserDialog).SelectedPath = folder
        dlg.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    Private Sub ChooseTable(frm As Form, table As String)
        Using Answering()
            Field(Of ComboBox)(frm, "cmbTable").SelectedValue = table
        End Using
    End Sub

    ' Imports lines, written as a Shift-JIS CSV file, into the table, its columns mapped by the automatic match.
    Private Sub ImportCsv(table As String, lines As String)
        Dim csv As String = Path.Combine(Work, table & ".csv")
        File.WriteAllText(csv, lines, Text.Encoding.GetEncoding(932))
        Using frm As New Aldevo.frmCSVImport2
            Show(frm)
            ChooseTable(frm, table)
            Click(frm, "cmdOpenPath", Sub(dlg) Pick(dlg, csv))
            Click(frm, "cmdAutoSelect")
            Click(frm, "cmdImport")
        End Using
    End Sub

    ' Picks a file in the file dialog that dlg shows, as a user types its name and presses Open or Save.
    Private Shared Sub Pick(dlg As Form, file As String)
        Dim owner As Object = Field(Of Object)(dlg, "owner")
        Field(Of ComboBox)(owner, "fileNameComboBox").Text = file
        Field(Of Button)(owner, "openSaveButton").PerformClick()
    End Sub

    Private Sub Show(frm As Form)
        Using Answering()
            frm.Show()
            Application.DoEvents()
        End Using
    End Sub

    ' onForm acts on the first other form the click opens (once it shows), as a user would.
    Private Sub Click(frm As Form, button As String, Optional onForm As Action(Of Form) = Nothing)
        Using Answering(onForm)
            Field(Of Button)(frm, button).PerformClick()
            Application.DoEvents()
        End Using
    End Sub

    ' Types into a box and leaves it, so that its data binding takes the text.
    Private Shared Sub Type(frm As Form, box As String, text As String)
        Field(Of TextBox)(frm, box).Focus()
        Field(Of TextBox)(frm, box).Text = text
        frm.SelectNextControl(Field(Of TextBox)(frm, box), True, True, True, True)
    End Sub

    Private Shared Function Field(Of T)(o As Object, name As String) As T
        Dim t0 As Type = o.GetType()
        Do
            Dim f As FieldInfo = t0.GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance)
            If f IsNot Nothing Then Return CType(f.GetValue(o), T)
            Dim p As PropertyInfo = t0.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
            If p IsNot Nothing Then Return CType(p.GetValue(o), T)
            t0 = t0.BaseType
        Loop
    End Function

    ' Answers each message box that opens while the result lives: Yes where it asks (Mono's Yes button has no
    ' DialogResult, so it is found by its text), else OK.
    Private Function Answering(Optional onForm As Action(Of Form) = Nothing) As IDisposable
        Dim done As New HashSet(Of Form)
        Dim timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dlg As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso Not done.Contains(f)).ToList()
                    Dim text As FieldInfo = dlg.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    done.Add(dlg)
                    If text Is Nothing Then
                        If onForm IsNot Nothing Then dlg.BeginInvoke(onForm, dlg)
                        onForm = Nothing
                        Continue For
                    End If
                    Messages.Add(CStr(text.GetValue(dlg)))
                    dlg.DialogResult = If(dlg.Controls.OfType(Of Button).Any(Function(b) b.Text = "Yes"), DialogResult.Yes, DialogResult.OK)
                Next
            End Sub
        timer.Start()
        Return timer
    End Function

    Private Function Rows(query As String) As String()
        Dim list As New List(Of String)
        Using con As SqliteConnection = Open(), rd As SqliteDataReader = New SqliteCommand(query, con).ExecuteReader()
            While rd.Read()
                list.Add(String.Join("|", Enumerable.Range(0, rd.FieldCount).Select(Function(i) If(rd.IsDBNull(i), "NULL", Convert.ToString(rd.GetValue(i))))))
            End While
        End Using
        Return list.ToArray()
    End Function

    Private Sub Sql(text As String)
        Using con As SqliteConnection = Open()
            Call New SqliteCommand(text, con).ExecuteNonQuery()
        End Using
    End Sub

    Private Function Open() As SqliteConnection
        Dim con As New SqliteConnection("Data Source=" & Catalog & ";Journal Mode=WAL")
        con.Open()
        Return con
    End Function
End Class
