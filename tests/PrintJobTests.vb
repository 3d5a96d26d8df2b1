Imports System.IO
Imports Aldevo
Imports Mono.Data.Sqlite
Imports NPOI.SS.UserModel

' Print jobs from the screens' print buttons: frmPrintOption, ExecPrint, the PrintXls function over the
' template shipped in frm\ (a label in column A beside each marker in column B), frmPrintViewer.
Public Class PrintJobTests

    Private mDb As String
    Private mSeen As List(Of String)

    ' A fresh catalog with company 1, its central office and its applicant; the shipped templates.
    Private Sub NewCompany()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "pj" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dir)
        mDb = Path.Combine(dir, "Apply10.db")
        Using app As New clsApplication
            app.GetTBDocData("Z04")
        End Using
        ' The standard templates' folder, as gLoadReg reads it at start (frmPrintOption chooses it).
        gConfigOption.strPathFormFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "frm") & "\"
        gstrFromFilePath = gConfigOption.strPathFormFile
        gPrtOption.strUserLayoutName = String.Empty
        gCompanyInfo.lngCompanyCD = 1
        Insert("TB_CompanyInfo", "CompanyCD", 1, "TRN", "株式会社宅建不動産", "DaihyouNM", "宅建 太郎", "DaihyouExecutive", "代表取締役", "CorporatePrivate", 2,
               "Address1", "東京都千代田区", "LicenseHoldersCD", 13, "LicenseNumber1", 13, "LicenseNumber2", 5, "LicenseNumber3", 12345)
        Insert("TB_OfficeMst", "BelongCompanyCD", 1, "OfficeCD", 1, "OfficeNM", "本店", "CentralOfficeFlg", 1, "Address1", "丸の内1-1")
        Insert("TB_StaffMst", "BelongCompanyCD", 1, "StaffCD", 1, "OfficeCD", 1, "NM", "宅建 太郎", "StaffKana", "タッケン タロウ",
               "ApplicantFlag", 1, "ExecutiveFlg", 1, "CityCD", 131032, "Address1", "芝公園1-1", "Birthday", New DateTime(1970, 4, 1))
    End Sub

    Private Sub Insert(table As String, ParamArray pairs() As Object)
        Using con As New SqliteConnection("Data Source=" & mDb & ";Journal Mode=WAL")
            con.Open()
            Using cmd As New SqliteCommand("", con)
                Dim names As New List(Of String)
                For i As Integer = 0 To pairs.Length - 1 Step 2
                    names.Add(CStr(pairs(i)))
                    cmd.Parameters.AddWithValue("@" & CStr(pairs(i)), pairs(i + 1))
                Next
                cmd.CommandText = "INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (@" & String.Join(", @", names) & ")"
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ' Opens the screen, lets pick choose the record, clicks its print button, answers frmPrintOption with 決定 (decide) or キャンセル,
    ' and hands back what frmPrintViewer showed (Nothing when no preview came up).
    ' options, where given, works the print options dialog first; message boxes are answered with Yes.
    Private Shared Function PrintFrom(screen As Form, pick As Action(Of Form), button As String, decide As Boolean, ByRef seen As List(Of String),
                                      Optional options As Action(Of Form) = Nothing) As AdvanceSoftware.VBReport8.Document
        Dim shown As AdvanceSoftware.VBReport8.Document = Nothing
        Dim forms As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim handler As EventHandler = Sub(s, e)
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                              If Not f.Visible OrElse f Is screen OrElse Not handled.Add(f) Then Continue For
                                              forms.Add(f.Name)
                                              Select Case f.Name
                                                  Case "frmPrintOption"
                                                      options?.Invoke(f)
                                                      DirectCast(f.Controls.Find(If(decide, "cmdNext", "cmdClose"), True)(0), Button).PerformClick()
                                                  Case "frmPrintResume", "frmPrintSort", "frmPrintOfficeTitle"
                                                      DirectCast(f.Controls.Find("cmdPrint", True)(0), Button).PerformClick()
                                                  Case "frmPrintViewer"
                                                      shown = f.Controls.OfType(Of AdvanceSoftware.VBReport8.ViewerControl)().Single().Document
                                                      f.Close()
                                                  Case Else
                                                      If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes Else f.Close()
                                              End Select
                                          Next
                                      End Sub
        AddHandler Application.Idle, handler
        Try
            screen.Show()
            Application.DoEvents()
            pick(screen)
            DirectCast(screen.Controls.Find(button, True)(0), Button).PerformClick()
        Finally
            RemoveHandler Application.Idle, handler
            screen.Close()
        End Try
        seen = forms
        Return shown
    End Function

    ' The value filled beside the label (the marker's name without "**") on any page.
    Private Shared Function Field(doc As AdvanceSoftware.VBReport8.Document, label As String) As String
        For Each page In doc.Pages
            For Each row As IRow In page.Sheet
                If row.GetCell(0)?.ToString() = label Then Return New DataFormatter().FormatCellValue(row.GetCell(1))
            Next
        Next
        Return Nothing
    End Function

    ' The licence application's documents (A01-A18) share this path: the company and its officers
    ' land in the chosen document's fields.
    Private Function LicenceApplication(decide As Boolean, Optional form As String = "A17", Optional options As Action(Of Form) = Nothing) As AdvanceSoftware.VBReport8.Document
        Return PrintFrom(New frmPrintLicenseApplicationForm,
                        Sub(f)
                            Dim g = DirectCast(f.Controls.Find("dgvList", True)(0), DataGridView)
                            g.ClearSelection()
                            g.Rows(CType(g.DataSource, DataTable).Rows.IndexOf(CType(g.DataSource, DataTable).Select("Form = '" & form & "'")(0))).Selected = True
                        End Sub, "cmdPrint", decide, mSeen, options)
    End Function

    <Fact>
    Public Sub LicenceApplicationDocumentPrintsTheCompanyAndItsOfficers()
        NewCompany()
        Dim doc = LicenceApplication(True)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal("A17.xls", Path.GetFileName(doc.FileName))
        Assert.Equal("株式会社宅建不動産", Field(doc, "商号又は名称"))
        Assert.Equal("宅建 太郎", Field(doc, "役員1_氏名"))
        Assert.Equal({"05", "012345"}, {Field(doc, "申請時の免許証番号2"), Field(doc, "申請時の免許証番号3")})
    End Sub

    ' The resume (略歴書, A14) asks for its staff in frmPrintResume; their history lands in it.
    <Fact>
    Public Sub ResumePrintsTheStaffChosenInItsDialog()
        NewCompany()
        Insert("TB_City", "CityCode", 131032, "PrefName1", "東京都", "PrefName2", "港区")
        Insert("TB_HISTORY", "StaffCD", 1, "PeriodFromNengo", "平成", "PeriodFromYear", "7", "JobDescription", "宅建株式会社 入社")
        Dim doc = LicenceApplication(True, "A14")
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Contains("frmPrintResume", mSeen)
        Assert.Equal({"宅建 太郎", "タッケン タロウ", "昭和", "45", "東京都港区芝公園1-1"},
                     {Field(doc, "氏名"), Field(doc, "フリガナ"), Field(doc, "生年月日_元号"), Field(doc, "生年月日_年"), Field(doc, "住所1")})
    End Sub

    ' The office photo form (A13) of an office entered as the screens enter one, with no city
    ' code and no owner type: the company itself is the owner.
    <Fact>
    Public Sub OfficePhotoFormPrintsAnOfficeWithoutCityOrOwnerType()
        NewCompany()
        Dim doc = LicenceApplication(True, "A13")
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"本店", "丸の内1-1", "株式会社宅建不"}, {Field(doc, "事項1_事務所名1"), Field(doc, "事項1_所在地1"), Field(doc, "事項1_所有者1")})
    End Sub

    ' The roster of employees (A16) asks for its order in frmPrintSort; the office's employees land in it.
    <Fact>
    Public Sub EmployeeRosterPrintsInTheOrderChosenInItsDialog()
        NewCompany()
        Insert("TB_StaffMst", "BelongCompanyCD", 1, "StaffCD", 2, "OfficeCD", 1, "NM", "乙野 花子", "EmployeeFlag", 1, "FullTimeTradingChiefFlag", 0, "Birthday", New DateTime(1980, 1, 2))
        Dim doc = LicenceApplication(True, "A16")
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Contains("frmPrintSort", mSeen)
        Assert.Equal("本店", Field(doc, "事務所の名称"))
        Assert.Equal({"乙", "野"}, {Field(doc, "従事者1_氏名1"), Field(doc, "従事者1_氏名2")})
    End Sub

    ' The margin adjustment stores the document's margins in TB_Doc and previews it with them.
    <Fact>
    Public Sub MarginAdjustmentIsStoredAndPreviewed()
        NewCompany()
        gPrtOption.blnMarginLocal = False
        Dim screen As New frmPrintOptionAdjustment With {.FromInfo = clsCommon.enmForm._PrintOption}
        Dim doc = PrintFrom(screen, Sub(f)
                                        Dim g = DirectCast(f.Controls.Find("dgvFormFileList", True)(0), DataGridView)
                                        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("Form").Value) = "A17").Cells("DocName")
                                        f.Controls.Find("txtLeft", True)(0).Text = "5"
                                        f.Controls.Find("txtTop", True)(0).Text = "10"
                                        DirectCast(f.Controls.Find("chkPreview", True)(0), CheckBox).Checked = True
                                    End Sub, "cmdExec", True, mSeen)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Dim row As DataRow = New clsApplication().GetTBDocData("A17")
        Assert.Equal({5, 10}, {CInt(row("XlsMarginLeft")), CInt(row("XlsMarginTop"))})
        Assert.Equal(10 / 25.4, doc.Pages(0).Sheet.GetMargin(MarginType.TopMargin), 3)
    End Sub

    ' A print refused for a customer without an applicant (A09) leaves the next print, for a customer with one, to preview.
    <Fact>
    Public Sub PrintAfterARefusedPrintShowsItsPreview()
        NewCompany()
        Insert("TB_CompanyInfo", "CompanyCD", 2, "TRN", "申請者なし不動産")
        gCompanyInfo.lngCompanyCD = 2
        Assert.Null(LicenceApplication(True, "A09"))
        gCompanyInfo.lngCompanyCD = 1
        Assert.NotNull(LicenceApplication(True))
    End Sub

    ' The power of attorney (委任状, E05) from its list: the principal is the customer's representative, the agent the user's.
    <Fact>
    Public Sub PowerOfAttorneyNamesTheCustomersRepresentativeAsPrincipal()
        NewCompany()
        Insert("TB_UserInfo", "UserNM", "行政書士法人さくら事務所", "DaihyouNM", "桜井 一郎")
        Insert("TB_Proxy", "CompanyCD", 1, "Title", "委任状")
        Dim doc = PrintFrom(New frmProxyList, Sub(f) Return, "cmdPrint", True, mSeen)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"代表取締役  宅建 太郎", "桜井 一郎"}, {Field(doc, "委任者_氏名"), Field(doc, "受任者_氏名")})
    End Sub

    ' キャンセル on the print options prints nothing.
    <Fact>
    Public Sub CancelledOptionsPrintNothing()
        NewCompany()
        Assert.Null(LicenceApplication(False))
        Assert.Equal({"frmPrintOption"}, mSeen.Distinct())
    End Sub

    ' Without its template the job tells the user and shows no preview.
    <Fact>
    Public Sub MissingTemplateShowsNoPreview()
        NewCompany()
        gConfigOption.strPathFormFile = Path.GetDirectoryName(mDb) & "\"
        Assert.Null(LicenceApplication(True))
        Assert.Contains("frmPrintOption", mSeen)
        Assert.DoesNotContain("frmPrintViewer", mSeen)
    End Sub

    ' The staff roster (職員名簿, Z09) from the staff tab of the customer: the staff land in it.
    <Fact>
    Public Sub StaffRosterPrintsTheCustomersStaff()
        NewCompany()
        ' A corporate customer, as its screen saves one.
        Insert("TB_CompanyInfo", "CompanyCD", 2, "TRN", "宅建商事", "CorporatePrivate", 1, "CorporateType", 1, "CorporateTypePos", 1, "LicenseType", 1, "CurUnit", 0)
        Insert("TB_OfficeMst", "BelongCompanyCD", 2, "OfficeCD", 2, "OfficeNM", "本社", "CentralOfficeFlg", 1)
        Insert("TB_StaffMst", "BelongCompanyCD", 2, "StaffCD", 2, "OfficeCD", 2, "NM", "乙野 花子", "StaffKana", "オツノ ハナコ", "Birthday", New DateTime(1970, 4, 1))
        gCompanyInfo.lngCompanyCD = 2
        Dim doc = PrintFrom(New frmCompanyInfo With {.btnEvent = clsCommon.enmBtnEvent._Edit, .CompanyCDInfo = 2},
                            Sub(f) DirectCast(f.Controls.Find("tabCompanyInfo", True)(0), TabControl).SelectTab("tbpStaff"),
                            "cmdPrintStaffList", True, mSeen)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"乙野 花子", "オツノ ハナコ", "本社", "宅建商事", "昭和45年04月01日"}, {Field(doc, "氏名1"), Field(doc, "フリガナ1"), Field(doc, "事務所名1"), Field(doc, "顧客名"), Field(doc, "生年月日1")})
    End Sub

    ' The renewal list (免許更新対象者リスト, Z02): the customers whose licence ends in the period searched.
    <Fact>
    Public Sub RenewalListPrintsTheCustomersFound()
        NewCompany()
        Insert("TB_CompanyInfo", "CompanyCD", 2, "TRN", "更新不動産", "DaihyouNM", "更新 次郎", "ExpirationDate", New DateTime(2021, 6, 10),
               "DelFlg", 0, "ClosedFlg", 0, "LicenseNumber1", 13, "LicenseNumber2", 3, "LicenseNumber3", 777)
        Dim doc = PrintFrom(New frmUpdateLicenseList, Sub(f)
                                                          f.Controls.Find("txtPeriodFrom", True)(0).Text = "令和08年06月01日"
                                                          f.Controls.Find("txtPeriodTo", True)(0).Text = "令和08年06月30日"
                                                          DirectCast(f.Controls.Find("btnSearch", True)(0), Button).PerformClick()
                                                      End Sub, "cmdPrint", True, mSeen)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"更新不動産", "更新 次郎", "令和08年06月09日", ""},
                     {Field(doc, "対象1_商号又は名称1"), Field(doc, "対象1_代表者"), Field(doc, "対象1_終了日"), Field(doc, "対象2_商号又は名称1")})
    End Sub

    ' The user's own layout (ユーザー帳票): 編集 hands a copy to the spreadsheet program, 保存 keeps it in the
    ' user forms' folder and the print fills it; 削除 removes it and the standard form prints again.
    <Fact>
    Public Sub UserLayoutIsSavedPrintedAndDeleted()
        NewCompany()
        Dim folder As String = Path.GetDirectoryName(mDb)
        gstrFormFileUserPath = folder & "\user\"
        gConfigOption.strPathFormFileUser = gstrFormFileUserPath
        ' The desktop's spreadsheet program: an opener that leaves the copy as it is.
        File.WriteAllText(Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "xdg-open")).WaitForExit()
        Dim pathVar As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & pathVar)
        Try
            Dim doc = LicenceApplication(True, options:=Sub(f)
                                                            DirectCast(f.Controls.Find("cmdEdit", True)(0), Button).PerformClick()
                                                            DirectCast(f.Controls.Find("cmdSave", True)(0), Button).PerformClick()
                                                        End Sub)
            Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
            Assert.Equal(Path.Combine(folder, "user", "A17.xls"), doc.FileName.Replace("\", "/"))
            Assert.Equal("株式会社宅建不動産", Field(doc, "商号又は名称"))

            doc = LicenceApplication(True, options:=Sub(f) DirectCast(f.Controls.Find("cmdDelete", True)(0), Button).PerformClick())
            Assert.False(File.Exists(Path.Combine(folder, "user", "A17.xls")))
            Assert.Equal("A17.xls", Path.GetFileName(doc.FileName))
            Assert.NotEqual(Path.Combine(folder, "user", "A17.xls"), doc.FileName.Replace("\", "/"))
        Finally
            Environment.SetEnvironmentVariable("PATH", pathVar)
        End Try
    End Sub

    ' The user registration sheet sent by FAX (Z99): what is typed is kept as the user's information and printed from it.
    <Fact>
    Public Sub UserRegistrationSheetPrintsTheUserSaved()
        NewCompany()
        Dim doc = PrintFrom(New frmClicksUserEntry(1), Sub(f)
                                                           For Each box In {"txtCorpName=宅建行政書士事務所", "txtPersonName=代理 太郎", "txtPersonKana=ダイリ タロウ", "txtZipCD=105-0011",
                                                                            "txtAddress1=東京都港区芝公園1-1", "txtTel=03-1111-2222", "txtFax=03-1111-3333"}
                                                               f.Controls.Find(box.Split("="c)(0), True)(0).Text = box.Split("="c)(1)
                                                           Next
                                                           DirectCast(f.Controls.Find("chkSave", True)(0), CheckBox).Checked = True
                                                       End Sub, "cmdFaxPrt", True, mSeen)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"宅建行政書士事務所", "代理 太郎", "東京都港区芝公園1-1", "03-1111-3333"},
                     {Field(doc, "事務所名"), Field(doc, "担当者名"), Field(doc, "住所"), Field(doc, "FAX")})
    End Sub

    ' A customer whose corporate/private kind was never chosen (null): the licence application prints its name as stored.
    <Fact>
    Public Sub LicenceApplicationPrintsTheNameOfACustomerWithNoCorporateKind()
        NewCompany()
        Using con As New SqliteConnection("Data Source=" & mDb & ";Journal Mode=WAL")
            con.Open()
            Using cmd As New SqliteCommand("UPDATE TB_CompanyInfo SET CorporatePrivate = NULL WHERE CompanyCD = 1", con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim doc = LicenceApplication(True)
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal("株式会社宅建不動産", Field(doc, "商号又は名称"))
    End Sub

    ' The officer change notice (B02) of a full-time officer who took office, entered with no note (null):
    ' both sides of the officer's slot are filled and the date of taking office lands on the after side.
    <Fact>
    Public Sub OfficerChangeNoticePrintsAChangeWithNoNote()
        NewCompany()
        Insert("TB_NewModModDocSub", "AttachCD", 5, "ModType", "2", "EntryDate", New DateTime(2024, 5, 1), "Yobi3", "1", "Yobi4", "1")
        Dim doc As AdvanceSoftware.VBReport8.Document = Nothing
        ' A failed print reports through a message box; close it so that the failure shows in the assert.
        Dim shown As New List(Of String)
        Dim handler As EventHandler = Sub(s, e)
                                          For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToArray()
                                              shown.Add(f.Text) : f.Close()
                                          Next
                                      End Sub
        AddHandler Application.Idle, handler
        Try
            Assert.True(New clsPrintDocment().PrintXlsB02(doc, 1, "B02", 5, "PrintSort", " ASC"), String.Join(",", shown))
        Finally
            RemoveHandler Application.Idle, handler
        End Try
        Assert.Equal({"R", "0", "6"}, {Field(doc, "役員1_後_変更年月日1"), Field(doc, "役員1_後_変更年月日2"), Field(doc, "役員1_後_変更年月日3")})
    End Sub

    ' The statement of assets (資産に関する調書, A15) of a company whose land is worth 3 billion yen.
    <Fact>
    Public Sub AssetStatementPrintsAmountsOfBillionsOfYen()
        NewCompany()
        Insert("TB_FORTUNE", "BelongCompanyCD", 1, "CashDepositPrice", 0, "SecuritiesPrice", 0, "AccountsReceivablePrice", 0, "LandPrice", 3000000000L,
               "BuildingPrice", 0, "FixturesPrice", 0, "RightPrice", 0, "OtherPrice", 0, "LoanPrice", 0, "AccountsPayablePrice", 0,
               "DepositPrice", 0, "AdvancePaymentPrice", 0, "OtherPrice2", 0)
        Dim doc = LicenceApplication(True, "A15")
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"3,000,000,000円", "3,000,000,000円"}, {Field(doc, "資産_土地"), Field(doc, "資産_計")})
    End Sub

    ' The record of transactions (取引の実績, A08) of a period whose land and building sales come to 3.5 billion yen.
    <Fact>
    Public Sub TransactionRecordPrintsSalesOfBillionsOfYen()
        NewCompany()
        Insert("TB_Trade_Info", "ID", 1, "BelongCompanyCD", 1, "PeriodYear1", "5", "PeriodMonth1", "4", "PeriodDay1", "1", "PeriodYear2", "6", "PeriodMonth2", "3", "PeriodDay2", "31",
               "SaleLandNumber", 2, "SaleLandPrice", 2000000000L, "SaleBuildNumber", 1, "SaleBuildPrice", 1500000000L, "SaleLandBuildNumber", 0, "SaleLandBuildPrice", 0,
               "PurchaseLandNumber", 0, "PurchaseLandPrice", 0, "PurchaseBuildNumber", 0, "PurchaseBuildPrice", 0, "PurchaseLandBuildNumber", 0, "PurchaseLandBuildPrice", 0,
               "ExchangeLandNumber", 0, "ExchangeLandPrice", 0, "ExchangeBuildNumber", 0, "ExchangeBuildPrice", 0, "ExchangeLandBuildNumber", 0, "ExchangeLandBuildPrice", 0)
        Dim doc = LicenceApplication(True, "A08")
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"3", "3500000000"}, {Field(doc, "売却_合計_件数1"), Field(doc, "売却_合計_価格1")})
    End Sub

    ' The record of transactions (取引の実績, A08) of a period in which only land was sold: the other counts and prices were left empty (null).
    <Fact>
    Public Sub TransactionRecordPrintsAPeriodWithEmptyCountsAndPrices()
        NewCompany()
        Insert("TB_Trade_Info", "ID", 1, "BelongCompanyCD", 1, "PeriodYear1", "5", "PeriodMonth1", "4", "PeriodDay1", "1", "PeriodYear2", "6", "PeriodMonth2", "3", "PeriodDay2", "31",
               "SaleLandNumber", 2, "SaleLandPrice", 50000000)
        Dim doc = LicenceApplication(True, "A08")
        Assert.True(doc IsNot Nothing, String.Join(",", mSeen))
        Assert.Equal({"2", "0", "2", "50000000"}, {Field(doc, "売却_宅地_件数1"), Field(doc, "売却_建物_件数1"), Field(doc, "売却_合計_件数1"), Field(doc, "売却_合計_価格1")})
    End Sub
End Class
