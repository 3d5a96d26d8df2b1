Imports System.IO
Imports Aldevo
Imports Aldevo.Extensions

' The database jobs through 003's own classes, on the SQL Server stand-in (stubs/Data). Each test points the
' stand-in at a new folder, where it makes the catalog Apply10 from the script shipped beside Aldevo.exe.
<Collection("Database")>
Public Class DbTests
    Implements IDisposable

    ''' <summary>
    ''' Captured once, before any test changes gstrCon; the constructor and Dispose both put it
    ''' back, so a test that points gstrCon at another catalog (Apply99) leaves the next test on
    ''' Apply10.
    ''' </summary>
    Private Shared ReadOnly DefaultCon As String = gstrCon
    Private ReadOnly db As New clsDatabase
    ''' <summary>
    ''' Each test gets its own folder, so every test starts from a catalog freshly made from the
    ''' script.
    ''' </summary>
    Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "aldevo-db-" & Guid.NewGuid().ToString("N"))
    ' The code reports a failed job in a modal message box: it is closed and its caption kept, so the test fails
    ' instead of waiting for an answer.
    Private ReadOnly _boxes As New List(Of String)
    ''' <summary>
    ''' Polls every 200 ms, so a message box is closed soon after it opens and the job that showed
    ''' it goes on.
    ''' </summary>
    Private ReadOnly _closer As New Timer With {.Interval = 200}

    Public Sub New()
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", _folder)
        gstrCon = DefaultCon
        AddHandler _closer.Tick, Sub()
                                     ' Only modal forms are taken, so the forms a test opens with
                                     ' Show() stay open. ToArray copies OpenForms first, as
                                     ' closing a box changes that collection during the loop.
                                     For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToArray()
                                         _boxes.Add(box.Text)
                                         box.Close()
                                     Next
                                 End Sub
        _closer.Start()
    End Sub

    ''' <summary>
    ''' The timer goes first so nothing is caught during cleanup. Assert.Empty comes last, so the
    ''' folder and settings are restored even when it fails; a test that expects a box clears _boxes
    ''' itself.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _closer.Dispose()
        gstrCon = DefaultCon
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", Nothing)
        If Directory.Exists(_folder) Then Directory.Delete(_folder, True)
        Assert.Empty(_boxes)
    End Sub

    ''' <summary>A List(Of SqlParameter) of 003's SqlClient, filled as the code fills it: name, type, value, ...</summary>
    Private Shared Function Params(ParamArray values() As Object) As Object
        ' Values come in triples (name, type, value), so their count must be a multiple of three.
        ' Params() with no values runs the loop zero times and gives an empty list, as the ALTER
        ' TABLE call uses.
        Dim list As Object = AldevoTests.NewParameterList()
        For i As Integer = 0 To values.Length - 1 Step 3
            ' The Value is set on the parameter that AddSqlParameter returns. For example, "@B",
            ' SqlDbType.Int, 4 adds @B as Int with value 4.
            SqlParameterExtension.AddSqlParameter(list, AldevoTests.New003("SqlParameter", values(i), values(i + 1))).Value = values(i + 2)
        Next
        Return list
    End Function

    <Fact>
    Public Sub DBConCheckMakesTheMissingCatalogWithItsMasterRows()
        Assert.True(db.DBCon_Check(False))
        Assert.True(File.Exists(Path.Combine(_folder, "Apply10.db")))
        Assert.Equal("東京都", DLookup("PrefNM", "T_PrefMst", "PrefCD=13"))
        Assert.Equal("略歴書", DLookup("DocName", "TB_Doc", "ID=214"))
    End Sub

    <Fact>
    Public Sub DBConCheckIsFalseWithoutTheDatabase()
        ' Only the catalog name changes; the assertion after the check shows it makes no file for
        ' an unknown catalog.
        gstrCon = DefaultCon.Replace("Initial Catalog=Apply10", "Initial Catalog=Apply99")
        Assert.False(db.DBCon_Check(False))
        Assert.False(File.Exists(Path.Combine(_folder, "Apply99.db")))
    End Sub

    <Fact>
    Public Sub SavedStaffComesBackWithTheColumnTypesAndTheirRosterOrder()
        Dim sql As String = "INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,OfficeCD,EmployeeFlag,RosterRanking,Birthday) " &
                            "VALUES (@BelongCompanyCD,@StaffCD,@NM,@OfficeCD,@EmployeeFlag,@RosterRanking,@Birthday)"
        ' Text-box strings and Booleans, as the forms send them: SQL Server converts them to the columns' types.
        db.ExecuteScalar(sql, Params("@BelongCompanyCD", SqlDbType.NVarChar, "5", "@StaffCD", SqlDbType.Int, 1, "@NM", SqlDbType.NVarChar, "山田",
                                     "@OfficeCD", SqlDbType.NVarChar, "7", "@EmployeeFlag", SqlDbType.Bit, True,
                                     "@RosterRanking", SqlDbType.Int, "3", "@Birthday", SqlDbType.DateTime, "1980/4/1"))
        ' Typed values this time, "True" as text for a Bit, and NULL ranking and birthday: the
        ' ranking gives the 999999 of PrintSort below.
        db.ExecuteScalar(sql, Params("@BelongCompanyCD", SqlDbType.Int, 5, "@StaffCD", SqlDbType.Int, 2, "@NM", SqlDbType.NVarChar, "佐藤",
                                     "@OfficeCD", SqlDbType.Int, 7, "@EmployeeFlag", SqlDbType.Bit, "True",
                                     "@RosterRanking", SqlDbType.Int, DBNull.Value, "@Birthday", SqlDbType.DateTime, DBNull.Value))
        ' EmployeeFlag False, so this row is left out of the employees and Count is 2.
        db.ExecuteScalar(sql, Params("@BelongCompanyCD", SqlDbType.Int, 5, "@StaffCD", SqlDbType.Int, 3, "@NM", SqlDbType.NVarChar, "鈴木",
                                     "@OfficeCD", SqlDbType.Int, 7, "@EmployeeFlag", SqlDbType.Bit, False,
                                     "@RosterRanking", SqlDbType.Int, 1, "@Birthday", SqlDbType.DateTime, DBNull.Value))

        ' EmployeeFlag='True' and RosterRanking = '' in the code's SQL: the employees only, unranked ones last.
        Dim staff As DataView = New clsApplication().GetEmployeeStaffData(7)
        staff.Sort = "StaffCD"
        Assert.Equal(2, staff.Count)
        ' The "5" sent as NVarChar comes back as the integer 5 of the column.
        Assert.Equal(5, staff(0)("BelongCompanyCD"))
        Assert.Equal(True, staff(0)("EmployeeFlag"))
        Assert.Equal(New Date(1980, 4, 1), staff(0)("Birthday"))
        ' StaffCD 1 had RosterRanking 3; StaffCD 2 had NULL, which becomes 999999.
        Assert.Equal(3, staff(0)("PrintSort"))
        Assert.Equal(999999, staff(1)("PrintSort"))
    End Sub

    <Fact>
    Public Sub ABadDateInAParameterStopsTheInsert()
        Dim ex As Exception = Record.Exception(
            Sub() db.ExecuteScalar("INSERT INTO TB_StaffMst (StaffCD,Birthday) VALUES (@StaffCD,@Birthday)",
                                                  Params("@StaffCD", SqlDbType.Int, 1, "@Birthday", SqlDbType.DateTime, "2020/13/45")))
        Assert.Equal("SqlException", ex.GetType().Name)
        ' DLookup gives DBNull.Value when no row matches, so this proves the row was not written
        ' at all.
        Assert.Equal(DBNull.Value, DLookup("StaffCD", "TB_StaffMst", "StaffCD=1"))
    End Sub

    <Fact>
    Public Sub ChangeRowsPrintInTheOrderOfTheirNumber()
        ' Traced: the text order is "", "10", "2", "x". The empty string gives 999999, "10" gives
        ' 10, "2" gives 2, and "x" is not numeric, giving 999999.
        For Each yobi6 As String In {"2", "", "x", "10"}
            db.ExecuteScalar("INSERT INTO TB_NewModModDocSub (AttachCD,Yobi6) VALUES (@AttachCD,@Yobi6)",
                                            Params("@AttachCD", SqlDbType.Int, 9, "@Yobi6", SqlDbType.NVarChar, yobi6))
        Next
        ' ISNUMERIC(Yobi6)=0 and '' give 999999; the rows come in the text order of Yobi6.
        Assert.Equal({999999, 10, 2, 999999}, New clsApplication().GetDocData_B02(9).Cast(Of DataRowView).Select(Function(r) r("PrintSort")).ToArray())
    End Sub

    <Fact>
    Public Sub OfficesComeCentralFirstAndMediationInItsOrder()
        ' The non-central office is inserted first, so the central row leading the result comes
        ' from the query's order, not from insertion order.
        For Each central As Boolean In {False, True}
            db.ExecuteScalar("INSERT INTO TB_OfficeMst (BelongCompanyCD,CentralOfficeFlg) VALUES (@B,@C)",
                             Params("@B", SqlDbType.Int, 4, "@C", SqlDbType.Bit, central))
        Next
        ' Inserted as 2 and then 1, so Order 1 first shows the sort.
        For Each order As Integer In {2, 1}
            db.ExecuteScalar("INSERT INTO TB_MediationInfo (BelongCompanyCD,[Order]) VALUES (@B,@O)",
                             Params("@B", SqlDbType.Int, 4, "@O", SqlDbType.Int, order))
        Next
        ' The screens and prints take the first office row as the central office.
        Assert.Equal(True, New clsApplication().GetOfficeInfoData(4)(0)("CentralOfficeFlg"))
        Assert.Equal(1, New clsApplication().GetMediationInfoData(4)(0)("Order"))
    End Sub

    <Fact>
    Public Sub AFormNameFindsItsDocumentWhateverTrailingBlanks()
        ' The trailing blank in "A14 " still finds document 214.
        Dim doc As DataRow = New clsApplication().GetTBDocData("A14 ")
        Assert.Equal(214, doc("ID"))
        Assert.Equal("略歴書", doc("DocName"))
    End Sub

    <Fact>
    Public Sub VersionPatchRewritesTheMasters()
        db.ExecuteScalar("INSERT INTO T_CompanyInfo (CompanyCD,LicenseWorkType) VALUES (@CompanyCD,@LicenseWorkType)",
                                        Params("@CompanyCD", SqlDbType.Int, 1, "@LicenseWorkType", SqlDbType.NVarChar, New String("1"c, 28)))
        ' One call with 2.0D rewrites several master tables; the asserts check one row of each.
        mdlDBUpdate.gUpdateRecordCDE(2.0D)
        Assert.Equal("舛添　要一", DLookup("GovernorNM", "T_PrefMst", "PrefCD=13"))
        Assert.Equal(New Date(2015, 6, 3), DLookup("UpdDate", "T_PrefMst", "PrefCD=13"))
        Assert.Equal("役員等の一覧表", DLookup("DocNM", "T_PrtDocList", "PrtDocListCD=121"))
        Assert.Equal("本人", DLookup("ApplicantRelation", "T_ApplicantRelation", "ID=2"))
        ' A 28-character value comes back 29 long, so the patch adds one character to
        ' LicenseWorkType.
        Assert.Equal(29, CStr(DLookup("LicenseWorkType", "T_CompanyInfo", "CompanyCD=1")).Length)
    End Sub

    ' A data file whose T_OfficeList lacks ConstPrtData: the step that reads it fails, and the patch says so.
    <Fact>
    Public Sub VersionPatchReportsAStepThatFails()
        db.ExecuteScalar("ALTER TABLE T_OfficeList DROP COLUMN ConstPrtData", Params())
        mdlDBUpdate.gUpdateRecordCDE(2.0D)
        ' Exactly one box, with this caption, is expected; the patch returns rather than throwing.
        Assert.Equal({"エラーが発生しました"}, _boxes)
        ' Cleared so Dispose's Assert.Empty passes for the box this test expects.
        _boxes.Clear()
    End Sub

    <Fact>
    Public Sub TheDBBrowserListsEveryTableByItsDescription()
        Using form As New frmDBBrowserList
            form.Show()
            ' IsNewRow drops the grid's blank entry row. ToDictionary would throw on a table
            ' listed twice.
            Dim tables As Dictionary(Of String, String) = form.dgvList.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow) _
                .ToDictionary(Function(r) CStr(r.Cells("TABLE_NAME").Value), Function(r) CStr(r.Cells("COMMENT").Value))
            ' 42 is the count of tables the catalog script makes.
            Assert.Equal(42, tables.Count)
            Assert.Equal("会社情報", tables("TB_CompanyInfo"))
        End Using
    End Sub

    <Fact>
    Public Sub SavingTheGroupMasterAddsAndRenamesGroups()
        Using form As New frmAddGroupCode
            form.Show()
            Dim groups As DataTable = CType(form.dgvGroupCode.DataSource, DataTable)
            groups.Rows(0)("Name") = "宅建協会"
            ' A new row with Code 4; the first cell is left NULL.
            groups.Rows.Add(DBNull.Value, 4, "新しい団体")
            ' The click saves the table to MB_Group. The lookups run after Using disposes the
            ' form, reading what was stored rather than the grid.
            form.cmdSaveClose.PerformClick()
        End Using
        Assert.Equal("宅建協会", DLookup("Name", "MB_Group", "Code=1"))
        Assert.Equal("新しい団体", DLookup("Name", "MB_Group", "Code=4"))
    End Sub
End Class
