Imports Aldevo

''' <summary>
''' The licence-application and change-notice jobs, started as frmMenuWorkSelect starts
''' them: each hub is opened, its own dialogs fill and save, and the rows are read back and reopened.
''' </summary>
<Collection("Forms")>
Public Class NoticeJobTests
    Implements IDisposable

    ''' <summary>FormsTests' catalog, with customer 2 (a licensed private business: its offices, an officer and an employee) as the current one.</summary>
    Public Sub New()
        ' Constructing FormsTests runs its one-time seeding of the shared catalog. The instance
        ' itself is not used.
        Dim catalog As New FormsTests()
        ' Set on every construction, before the early return below. xUnit builds a new instance
        ' for each test and calls Dispose after it, so each test runs with customer 2.
        gCompanyInfo.lngCompanyCD = 2
        gCompanyInfo.strTRN = "二号不動産"
        ' Customer 2's rows are inserted only by the first test of the class; later constructors
        ' find the row and stop here.
        If FormsTests.Rows("TB_CompanyInfo", "CompanyCD", 2).Rows.Count > 0 Then Return
        ' Customer 2 is CorporatePrivate 2 with licence numbers 13, 3 and 12345. The chief-matters
        ' case types the same 12345 into txtLicenseNumber3.
        FormsTests.Exec("INSERT INTO TB_CompanyInfo (CompanyCD,TRN,TRNKana,DaihyouNM,DaihyouKana,Address1,LicenseHoldersCD,LicenseType,CurUnit,CorporatePrivate,CorporateType,CorporateTypePos,DelFlg,LicenseNumber1,LicenseNumber2,LicenseNumber3) VALUES (@CD,@TRN,@K,@NM,@Kana,@A1,@LH,@LT,@CU,@CP,@CT,@Pos,@Del,@L1,@L2,@L3)",
             "@CD", 2, "@TRN", "二号不動産", "@K", "ﾆｺﾞｳﾌﾄﾞｳｻﾝ", "@NM", "鈴木一郎", "@Kana", "ｽｽﾞｷｲﾁﾛｳ", "@A1", "東京都港区", "@LH", 13, "@LT", 1, "@CU", 0, "@CP", 2, "@CT", 1, "@Pos", 1, "@Del", False, "@L1", 13, "@L2", 3, "@L3", 12345)
        ' Office 21 is the head office and office 22 a branch. The cases choose 21 for offices and
        ' 22 for relocations.
        FormsTests.Exec("INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,CentralOfficeFlg,CityCD,Address1) VALUES (@B,@O,@N,@C,@City,@A1)",
             "@B", 2, "@O", 21, "@N", "本店", "@C", True, "@City", 13103, "@A1", "芝一丁目")
        FormsTests.Exec("INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,CentralOfficeFlg,CityCD,Address1) VALUES (@B,@O,@N,@C,@City,@A1)",
            "@B", 2, "@O", 22, "@N", "横浜支店", "@C", False, "@City", 14104, "@A1", "中区一丁目")
        ' A city row for 13103, the CityCD of head office 21.
        FormsTests.Exec("INSERT INTO TB_City (CityCode,PrefName1,CityName,PrefCode) VALUES (@CD,@P,@C,@PC)", "@CD", 13103, "@P", "東京都", "@C", "港区", "@PC", 13)
        ' Each array holds staff code, name, kana, the officer flag, and birthday. Code 31 is the
        ' officer and 32 is not.
        For Each staff As Object() In {New Object() {31, "鈴木一郎", "ｽｽﾞｷｲﾁﾛｳ", True, New Date(1970, 1, 2)}, New Object() {32, "田中次郎", "ﾀﾅｶｼﾞﾛｳ", False, New Date(1985, 3, 4)}}
            ' As frmAddStaff saves a staff member: every flag set; 31 is the representative and an officer.
            FormsTests.Exec("INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,StaffKana,OfficeCD,Birthday,ExecutiveFlg,ApplicantFlag,ExecutiveNM,EmployeeFlag,DecreeNo2ServantFlag,FullTimeTradingChiefFlag,ResidentBuildingTradingChiefFlag) " &
                            "VALUES (@B,@S,@N,@K,@O,@D,@E,@A,@J,@F,@F2,@F3,@F4)", "@B", 2, "@S", staff(0), "@N", staff(1), "@K", staff(2), "@O", 21, "@D", staff(4),
                            "@E", staff(3), "@A", staff(3), "@J", If(CBool(staff(3)), "代表取締役", ""), "@F", True, "@F2", False, "@F3", False, "@F4", True)
        Next
    End Sub

    ''' <summary>
    ''' Returns the shared global to customer 1, which FormsTests' tests expect.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        gCompanyInfo.lngCompanyCD = 1
    End Sub

    ''' <summary>
    ''' Opens hub, makes a new document through its name dialog, presses the content button, lets fill
    ''' enter the change and save it, then opens the entry again and hands it to check.
    ''' </summary>
    Private Shared Function AddThroughHub(hub As Form, buttonName As String, fill As Action(Of Form), check As Action(Of Form),
                                          Optional answer As DialogResult = DialogResult.Yes) As DataRow
        ' Counts the entry forms that reach onForm: the first is filled and saved, the second is
        ' the same entry reopened for check.
        Dim opened As Integer = 0
        FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  ' Everything runs inside nested modal dialogs. cmdNewDoc opens the name dialog,
                  ' buttonName opens the entry form, and cmdEdit opens the saved entry again. Each
                  ' dialog reaches onForm while the hub waits in PerformClick.
                  If f Is hub Then
                      ' Find searches all nested controls. Indexing (0) throws if no control has
                      ' that name.
                      Dim click As Action(Of String) = Sub(name) DirectCast(hub.Controls.Find(name, True)(0), Button).PerformClick()
                      click("cmdNewDoc")
                      click(buttonName)
                      Assert.Equal(1, DirectCast(hub.Controls.Find("dgvNewModModDocSub", True)(0), DataGridView).RowCount)
                      click("cmdEdit")
                      hub.Close()
                  ElseIf f.Controls.Find("txtNewTitle", True).Length > 0 Then
                      f.Controls.Find("txtNewTitle", True)(0).Text = "変更届"
                      ' The employee notice is for an office, the chief's for a broker.
                      For Each c As ComboBox In f.Controls.Find("cmbOfficeNM", True).Concat(f.Controls.Find("cmbStaffNM", True))
                          ' Whichever of the two combos the dialog has gets its value: office 21
                          ' for the employee notice, staff 31 for the chief's.
                          c.SelectedValue = If(c.Name = "cmbOfficeNM", 21, 31)
                      Next
                      DirectCast(f.Controls.Find("cmdSaveClose", True)(0), Button).PerformClick()
                  Else
                      opened += 1
                      If opened = 1 Then
                          fill(f)
                          DirectCast(f.Controls.Find("cmdSaveClose", True)(0), Button).PerformClick()
                      Else
                          check(f)
                          f.Close()
                      End If
                  End If
              End Sub, answer)
        ' Exactly two entry forms are expected. Fewer means the entry was not saved or could not
        ' be reopened.
        Assert.Equal(2, opened)
        ' The newest entry of customer 2, found by sorting its rows on ID descending and taking
        ' the first.
        Return FormsTests.Rows("TB_NewModModDocSub", "CompanyCD", 2).Select("", "ID DESC")(0)
    End Function

    ''' <summary>
    ''' A change through the hub's button: each named control gets its value (an Integer is the value
    ''' of a combo box, a String the text of a box); on reopening the last one shows its value again, and
    ''' the saved entry's AftMod holds aftMod.
    ''' </summary>
    Private Shared Function Change(hub As Form, buttonName As String, aftMod As String, answer As DialogResult, ParamArray namesValues() As Object) As String
        ' Reads a control back the way it was filled: a combo's SelectedValue, otherwise its Text.
        Dim value As Func(Of Form, Integer, Object) =
            Function(f, i)
                Dim c As Control = f.Controls.Find(CStr(namesValues(i)), True)(0)
                Return If(TypeOf c Is ComboBox, DirectCast(c, ComboBox).SelectedValue, c.Text)
            End Function
        Dim dr As DataRow = AddThroughHub(hub, buttonName,
                                          Sub(f)
                                              For i As Integer = 0 To namesValues.Length - 1 Step 2
                                                  Dim c As Control = f.Controls.Find(CStr(namesValues(i)), True)(0)
                                                  ' namesValues alternates control name and value.
                                                  ' Controls are filled in order, so a later pair can
                                                  ' rely on a combo chosen earlier.
                                                  If TypeOf c Is ComboBox Then DirectCast(c, ComboBox).SelectedValue = namesValues(i + 1) Else c.Text = namesValues(i + 1)
                                              Next
                                          End Sub,
                                          Sub(f) Assert.Equal(namesValues(namesValues.Length - 1), value(f, namesValues.Length - 2)), answer)
        ' AftMod only has to contain aftMod, since the stored text can carry more, such as a
        ' corporate type around the name.
        Assert.Contains(aftMod, CStr(dr("AftMod")))
        Return CStr(dr("ModType"))
    End Function

    ''' <summary>Roster changes, employee changes, the chief's employing dealer and the licence rewrite.</summary>
    <Theory>
    <InlineData("frmNewModDoc", "cmdTRN", "1", "テスト商事", "txtAfterTRNKana", "ﾃｽﾄｼｮｳｼﾞ", "txtAfterTRN", "テスト商事")>
    <InlineData("frmNewModDoc", "cmdOfficeNM", "7", "港本店", "cmbOfficeNM", 21, "txtOfficeNMAft", "港本店")>
    <InlineData("frmNewModDoc", "cmdDaihyou", "3", "田中次郎", "cmbAftDaihyouNM", 32)>
    <InlineData("frmNewModDoc", "cmdExecutive", "2", "田中次郎", "cmbExecutiveStaffCD", 32)>
    <InlineData("frmNewModDoc", "cmdNM", "4", "鈴木一朗", "cmbStaffNM", 31, "txtStaffNM", "鈴木一朗")>
    <InlineData("frmNewModDoc", "cmdTrading", "10", "田中次郎", "cmbOfficeNM", 21, "cmbExecutiveStaffCD", 32)>
    <InlineData("frmNewModDoc", "cmdEmployee", "9", "田中次郎", "cmbOfficeNM", 21, "cmbExecutiveStaffCD", 32)>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdAddEmployee", "21", "田中次郎", "cmbStaffNM", 32)>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdDeleteEmployee", "22", "──", "cmbStaffNM", 32)>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdName", "23", "田中二郎", "cmbStaffNM", 32, "txtStaffNM", "田中二郎")>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdRelocation", "24", "横浜支店", "cmbStaffNM", 32, "cmbOfficeNM", 22)>
    <InlineData("frmSelectChiefChangeNotice", "cmdMatters", "34", "新日本商事", "txtLicenseNumber3", "12345", "txtTRN", "新日本商事")>
    <InlineData("frmSelectRewriteLicense", "cmdTRN", "41", "新日本商事", "txtTRNKana", "ｼﾝﾆﾎﾝｼｮｳｼﾞ", "txtTRN", "新日本商事")>
    <InlineData("frmSelectRewriteLicense", "cmdOfficeAddress", "43", "浜松町二丁目", "txtCityCD", "13103", "txtAddress1", "浜松町二丁目")>
    <InlineData("frmSelectRewriteLicense", "cmdNMChange", "42", "鈴木一朗", "txtKana", "ｽｽﾞｷｲﾁﾛｳ", "txtNM", "鈴木一朗")>
    Public Sub AChangeEnteredThroughItsHubIsSavedAndShownAgain(hub As String, button As String, modType As String, aftMod As String, ParamArray namesValues() As Object)
        ' The hub type is resolved by name in the namespace "Aldevo" of the assembly holding
        ' frmSelectNoticeBase. GetType with True throws if the name is wrong.
        Dim form As Form = Activator.CreateInstance(GetType(frmSelectNoticeBase).Assembly.GetType("Aldevo." & hub, True))
        ' Every box is answered No, so only the entry is stored. Example: cmdTrading with office
        ' 21 and officer 32 must give ModType "10" and an AftMod containing staff 32's name
        ' "田中次郎".
        Assert.Equal(modType, Change(form, button, aftMod, DialogResult.No, namesValues))
    End Sub

    ''' <summary>A document renamed through its name dialog keeps the office or applicant it is for.</summary>
    <Theory>
    <InlineData("frmSelectEmployeeChangeNotice", "cmbOfficeNM", 21)>
    <InlineData("frmSelectChiefChangeNotice", "cmbStaffNM", 31)>
    Public Sub ARenamedDocumentKeepsItsOfficeOrApplicant(hub As String, combo As String, code As Integer)
        Dim form As Form = Activator.CreateInstance(GetType(frmSelectNoticeBase).Assembly.GetType("Aldevo." & hub, True))
        ' The first name dialog comes from cmdNewDoc, the second from cmdEditDoc on the same
        ' document.
        Dim dialogs As Integer = 0
        Dim boxes = FormsTests.RunUI(Sub() form.ShowDialog(),
              Sub(f)
                  Dim click As Action(Of String) = Sub(name) DirectCast(f.Controls.Find(name, True)(0), Button).PerformClick()
                  If f Is form Then
                      click("cmdNewDoc")
                      click("cmdEditDoc")
                      form.Close()
                  Else
                      dialogs += 1
                      Dim c As ComboBox = f.Controls.Find(combo, True)(0)
                      ' The first dialog chooses the code. The second must show it already chosen,
                      ' read back from the saved document.
                      If dialogs = 1 Then c.SelectedValue = code Else Assert.Equal(code, c.SelectedValue)
                      f.Controls.Find("txtNewTitle", True)(0).Text = "届出" & dialogs
                      click("cmdSaveClose")
                  End If
              End Sub)
        Dim doc As DataRow = FormsTests.Rows("TB_NewModModDocMain", "CompanyCD", 2).Select("", "ID DESC")(0)
        ' One assertion checks the final title, the stored office or staff code, and that the
        ' joined box texts are blank, so a failure shows all three together.
        Assert.Equal({"届出2", CStr(code), ""}, {doc("Title"), doc("DescribedBelow"), String.Join("/", boxes)})
    End Sub

    ''' <summary>An entry added to an employee-change document brings the document's 更新日 up to date.</summary>
    <Theory>
    <InlineData("cmdAddEmployee", 0)>
    <InlineData("cmdDeleteEmployee", 0)>
    <InlineData("cmdRelocation", 22)>
    Public Sub AnEmployeeEntryUpdatesItsDocument(button As String, office As Integer)
        Dim dr As DataRow = AddThroughHub(New frmSelectEmployeeChangeNotice, button,
                                          Sub(f)
                                              ' fill runs after the name dialog has created the
                                              ' document but before the entry is saved. It
                                              ' backdates the newest document to 2000-01-01, so
                                              ' only the entry's save can bring it to today.
                                              FormsTests.Exec("UPDATE TB_NewModModDocMain SET UpdateDate=@D WHERE ID=(SELECT MAX(ID) FROM TB_NewModModDocMain)", "@D", New Date(2000, 1, 1))
                                              DirectCast(f.Controls.Find("cmbStaffNM", True)(0), ComboBox).SelectedValue = 32
                                              ' An office of 0 leaves the office combo alone, as
                                              ' in the add and delete cases.
                                              If office > 0 Then DirectCast(f.Controls.Find("cmbOfficeNM", True)(0), ComboBox).SelectedValue = office
                                          End Sub, Sub(f) Return, DialogResult.No)
        Assert.Equal(Today, CDate(FormsTests.Rows("TB_NewModModDocMain", "ID", CInt(dr("AttachCD"))).Rows(0)("UpdateDate")).Date)
    End Sub

    ''' <summary>An entry whose change-date box is left empty is saved, dated today.</summary>
    <Theory>
    <InlineData("frmNewModDoc", "cmdNM", "鈴木一朗", "cmbStaffNM", 31, "txtStaffNM", "鈴木一朗")>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdAddEmployee", "田中次郎", "cmbStaffNM", 32)>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdDeleteEmployee", "──", "cmbStaffNM", 32)>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdRelocation", "横浜支店", "cmbStaffNM", 32, "cmbOfficeNM", 22)>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdName", "田中二郎", "cmbStaffNM", 32, "txtStaffNM", "田中二郎")>
    <InlineData("frmSelectRewriteLicense", "cmdTRN", "新日本商事", "txtTRNKana", "ｼﾝﾆﾎﾝｼｮｳｼﾞ", "txtTRN", "新日本商事")>
    Public Sub AnEntryWithAnEmptyDateIsSavedDatedToday(hub As String, button As String, aftMod As String, ParamArray namesValues() As Object)
        Dim form As Form = Activator.CreateInstance(GetType(frmSelectNoticeBase).Assembly.GetType("Aldevo." & hub, True))
        ' The date pair is placed first, so the date box is cleared before the case's own controls
        ' are set. The case's own last pair stays the one checked on reopening.
        Change(form, button, aftMod, DialogResult.No, New Object() {"txtModDate", ""}.Concat(namesValues).ToArray())
        Assert.Equal(Today, CDate(FormsTests.Rows("TB_NewModModDocSub", "CompanyCD", 2).Select("", "ID DESC")(0)("EntryDate")).Date)
    End Sub

    ''' <summary>An employee's leaving, entered for an office with no staff, shows its message and opens no form.</summary>
    <Fact>
    Public Sub LeavingForAnOfficeWithoutStaffIsRefusedWithItsMessage()
        ' Document 999 is not seeded, and office 22 has no staff, since both seeded staff are at
        ' office 21.
        Dim frm As New frmDeleteEmployeeChangeNoticeEmployee With {.btnEvent = clsCommon.enmBtnEvent._Add, .pAttachCD = 999, .pOfficeCD = 22}
        ' The result must be exactly that one message. onForm closes any form that does become
        ' visible, so the run still ends.
        Assert.Equal({"この事務所に従業員が存在しません。" & vbCrLf & "事務所マスタの職員データを確認してください。"},
                     FormsTests.RunUI(Sub() frm.ShowDialog(), Sub(f) f.Close()))
    End Sub

    ''' <summary>The print list preselects for a broker or a manager change the form named for it.</summary>
    <Theory>
    <InlineData("cmdTrading", "専任の宅地建物取引士")>
    <InlineData("cmdEmployee", "政令使用人")>
    Public Sub ARosterChangePreselectsTheFormNamedForIt(button As String, docName As String)
        ' First stores a roster entry through Change, answered No, so the newest document carries
        ' that change.
        Change(New frmNewModDoc, button, "田中次郎", DialogResult.No, "cmbOfficeNM", 21, "cmbExecutiveStaffCD", 32)
        Dim hub As New frmNewModDoc
        Dim selected As String = ""
        ' A fresh hub, whose print button opens the print list for the newest document.
        FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  If f Is hub Then
                      DirectCast(hub.Controls.Find("cmdPrint", True)(0), Button).PerformClick()
                      hub.Close()
                  Else
                      ' Joins the DocName of every preselected row with "/".
                      selected = String.Join("/", DirectCast(f.Controls.Find("dgvList", True)(0), DataGridView).SelectedRows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("DocName").Value))
                      f.Close()
                  End If
              End Sub)
        Assert.Contains(docName, selected)
    End Sub

    ''' <summary>
    ''' Prints the newest document of the hub as a user does: its print button, the forms its entries
    ''' preselect, the print options, then the preview; returns the text of every filled cell.
    ''' </summary>
    Private Shared Function PrintNewest(hub As Form) As String
        ' The trailing backslash matters because file names are appended directly, as in folder &
        ' PrintDocumentName.
        Dim folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "frm") & "\"
        gConfigOption.strPathFormFile = folder
        gstrFromFilePath = folder
        Dim text As New Text.StringBuilder
        Dim click As Action(Of Form, String) = Sub(f, name) DirectCast(f.Controls.Find(name, True)(0), Button).PerformClick()
        ' Flattens every cell's text across all sheets, row by row, for both the template and the
        ' filled book.
        Dim cellsOf As Func(Of NPOI.SS.UserModel.IWorkbook, List(Of String)) =
            Function(book)
                Dim all As New List(Of String)
                For i As Integer = 0 To book.NumberOfSheets - 1
                    For Each r As NPOI.SS.UserModel.IRow In book.GetSheetAt(i)
                        all.AddRange(r.Cells.Select(Function(c) c.ToString()))
                    Next
                Next
                Return all
            End Function
        Dim boxes = FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  ' OfType looks only at the form's direct children. SingleOrDefault gives Nothing
                  ' for forms without a viewer and throws if one has two.
                  Dim viewer = f.Controls.OfType(Of AdvanceSoftware.VBReport8.ViewerControl)().SingleOrDefault()
                  If f Is hub Then
                      click(hub, "cmdPrint")
                      hub.Close()
                  ElseIf TypeOf f Is frmPrintOption Then
                      click(f, "cmdNext")
                  ElseIf viewer IsNot Nothing Then
                      ' The labels beside the template's marker cells are left out: only what was filled in remains.
                      Using template As New NPOI.HSSF.UserModel.HSSFWorkbook(IO.File.OpenRead(folder & viewer.PrintDocumentName))
                          ' Template cells with their leading '*' removed become labels. Any
                          ' printed cell equal to a label is dropped, so a template cell "*X" also
                          ' removes a printed "X".
                          Dim labels As New HashSet(Of String)(cellsOf(template).Select(Function(c) c.TrimStart("*"c)))
                          ' The remaining values are joined with no separator, which is why
                          ' callers test with Contains.
                          text.Append(String.Concat(cellsOf(viewer.Document.Book).Where(Function(c) Not labels.Contains(c))))
                      End Using
                      f.Close()
                  Else
                      ' The print list must have at least one form preselected before its print
                      ' button is pressed.
                      Assert.NotEmpty(DirectCast(f.Controls.Find("dgvList", True)(0), DataGridView).SelectedRows)
                      click(f, "cmdPrint")
                      f.Close()
                  End If
              End Sub)
        ' Any box shown while printing fails the run, with the box texts as the message.
        If boxes.Count > 0 Then Throw New Exception(String.Join(" / ", boxes))
        Return text.ToString()
    End Function

    ''' <summary>Each notice's print, the roster change's too: what was entered shows on the printed form (an office's new name once the office is renamed too).</summary>
    <Theory>
    <InlineData("frmNewModDoc", "cmdTRN", "1", "東西商事", "txtAfterTRNKana", "ﾄｳｻﾞｲｼｮｳｼﾞ", "txtAfterTRN", "東西商事")>
    <InlineData("frmNewModDoc", "cmdOfficeNM", "7", "芝営業所", "cmbOfficeNM", 21, "txtOfficeNMAft", "芝営業所")>
    <InlineData("frmSelectRewriteLicense", "cmdTRN", "41", "大和商事", "txtTRNKana", "ﾔﾏﾄｼｮｳｼﾞ", "txtTRN", "大和商事")>
    <InlineData("frmSelectChiefChangeNotice", "cmdMatters", "34", "新日本商事", "txtLicenseNumber3", "12345", "txtTRN", "新日本商事")>
    <InlineData("frmSelectEmployeeChangeNotice", "cmdAddEmployee", "21", "田中次郎", "cmbStaffNM", 32)>
    Public Sub AChangeIsPrintedWithWhatWasEntered(hub As String, button As String, modType As String, aftMod As String, ParamArray namesValues() As Object)
        ' A factory, so storing the change and printing the newest document each use their own hub
        ' instance.
        Dim newHub As Func(Of Form) = Function() Activator.CreateInstance(GetType(frmSelectNoticeBase).Assembly.GetType("Aldevo." & hub, True))
        ' Only the office rename (ModType "7") is answered Yes, so office 21 is renamed too and
        ' the printed form shows the office's new name.
        Assert.Equal(modType, Change(newHub(), button, aftMod, If(modType = "7", DialogResult.Yes, DialogResult.No), namesValues))
        Assert.Contains(aftMod, PrintNewest(newHub()))
    End Sub

    ''' <summary>PrintXlsC01 gives each employee engaged on one notice a slot of its own (five a page, four rows apart).</summary>
    <Fact>
    Public Sub EmployeesEngagedOnOneNoticeArePrintedInTheirOwnSlots()
        Dim hub As New frmSelectEmployeeChangeNotice
        ' The two employee entry forms take staff 31 and then 32, in the order they open.
        Dim staff As New Queue(Of Integer)({31, 32})
        FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  Dim click As Action(Of String) = Sub(name) DirectCast(f.Controls.Find(name, True)(0), Button).PerformClick()
                  If f Is hub Then
                      click("cmdNewDoc")
                      click("cmdAddEmployee")
                      click("cmdAddEmployee")
                      hub.Close()
                  Else
                      ' The name dialog, recognised by txtNewTitle, gets office 21. Each employee
                      ' entry form gets the next staff code from the queue.
                      Dim office As Boolean = f.Controls.Find("txtNewTitle", True).Length > 0
                      DirectCast(f.Controls.Find(If(office, "cmbOfficeNM", "cmbStaffNM"), True)(0), ComboBox).SelectedValue = If(office, 21, staff.Dequeue())
                      click("cmdSaveClose")
                  End If
              End Sub, DialogResult.No)
        gstrFromFilePath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "frm") & "\"
        Dim doc As AdvanceSoftware.VBReport8.Document = Nothing
        ' Printed directly on the test thread. doc is filled by the call, as its Book is read
        ' right after. The last argument is the ID of customer 2's newest document.
        Assert.True(New clsPrintDocment().PrintXlsC01(doc, 2, "C01", CLng(FormsTests.Rows("TB_NewModModDocMain", "CompanyCD", 2).Select("", "ID DESC")(0)("ID"))))
        ' Keeps rows where both column A and column B have a cell, mapping A's text to B's.
        ' ToDictionary throws if a label appears twice.
        Dim filled = doc.Book.GetSheetAt(0).Cast(Of NPOI.SS.UserModel.IRow)().Where(Function(r) r.GetCell(0) IsNot Nothing AndAlso r.GetCell(1) IsNot Nothing).ToDictionary(Function(r) r.GetCell(0).ToString(), Function(r) r.GetCell(1).ToString())
        ' The second employee's label carries the suffix " 2", so each name lands in its own slot.
        Assert.Equal({"鈴木一郎", "田中次郎"}, {filled("新_氏名"), filled("新_氏名 2")})
    End Sub

    ''' <summary>A broker replaced at an office (Modtype 10) with no side chosen (Note empty) prints both the new and the former broker on form B04.</summary>
    <Fact>
    Public Sub ABrokerReplacedWithNoSideChosenPrintsBothBrokers()
        ' Entry 9035 has ModType "10", office "21" in Yobi1, staff "32" in Yobi2, staff "31" in
        ' Yobi3, and no Note. The expected output puts 31 (鈴木一郎) after the change and 32 (田中次郎)
        ' before it.
        FormsTests.Exec("INSERT INTO TB_NewModModDocSub (AttachCD,CompanyCD,ModType,Yobi1,Yobi2,Yobi3) VALUES (@A,@C,@M,@O,@B,@N)", "@A", 9035, "@C", 2, "@M", "10", "@O", "21", "@B", "32", "@N", "31")
        gstrFromFilePath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "frm") & "\"
        ' Cleared so the print uses the standard layout rather than a user one.
        gPrtOption.strUserLayoutName = String.Empty
        Dim doc As AdvanceSoftware.VBReport8.Document = Nothing
        Dim printed As Boolean = False
        ' Run through RunUI because the print may open forms. Any form that appears is closed, and
        ' no box may be shown.
        Assert.Empty(FormsTests.RunUI(Sub() printed = New clsPrintDocment().PrintXlsB04(doc, 2, "B04", 9035), Sub(f) f.Close()))
        Assert.True(printed)
        Dim filled = doc.Book.GetSheetAt(0).Cast(Of NPOI.SS.UserModel.IRow)().Where(Function(r) r.GetCell(0) IsNot Nothing AndAlso r.GetCell(1) IsNot Nothing).ToDictionary(Function(r) r.GetCell(0).ToString(), Function(r) r.GetCell(1).ToString())
        Assert.Equal({"鈴木一郎", "田中次郎"}, {filled("取引士1_後_氏名"), filled("取引士1_前_氏名")})
    End Sub

    ''' <summary>The licence application forms (group 1) are listed, and the first one prints the customer.</summary>
    <Fact>
    Public Sub LicenceApplicationFormsAreListedAndTheFirstPrintsTheCustomer()
        Dim frm As New frmPrintLicenseApplicationForm
        Dim printed As String = PrintNewest(frm)
        ' Seventeen forms are expected in the licence application list.
        Assert.Equal(17, frm.dgvList.RowCount)
        Assert.Contains("二号不動産", printed)
    End Sub

    ''' <summary>
    ''' A rewrite application is made, renamed, gets an entry that is deleted again,
    ''' and the document is deleted.
    ''' </summary>
    <Fact>
    Public Sub RewriteApplicationIsRenamedItsEntryDeletedAndTheDocumentDeleted()
        Dim hub As New frmSelectRewriteLicense
        Dim titles As New List(Of String)
        Dim click As Action(Of String) = Sub(name) DirectCast(hub.Controls.Find(name, True)(0), Button).PerformClick()
        FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  If f Is hub Then
                      click("cmdNewDoc")
                      ' The title toggles between the two texts. The new document gets "書換え", and
                      ' the rename sees "書換え" and saves "書換え申請", the one title recorded below.
                      click("cmdEditDoc")
                      titles.Add(CStr(hub.dgvNewModModDocMain.CurrentRow.Cells("Title").Value))
                      ' cmdNMChange opens the name entry form, which is filled and saved in the
                      ' last branch, leaving exactly one entry.
                      click("cmdNMChange")
                      Assert.Equal(1, hub.dgvNewModModDocSub.RowCount)
                      ' Deleting the entry and then the document are both confirmed with RunUI's
                      ' default Yes.
                      click("cmdDelete")
                      Assert.Equal(0, hub.dgvNewModModDocSub.RowCount)
                      click("cmdDeleteDoc")
                      hub.Close()
                  ElseIf TypeOf f Is frmAddRewriteLicense Then
                      Dim title As Control = f.Controls.Find("txtNewTitle", True)(0)
                      title.Text = If(title.Text = "書換え", "書換え申請", "書換え")
                      DirectCast(f.Controls.Find("cmdSaveClose", True)(0), Button).PerformClick()
                  ElseIf TypeOf f Is frmEditRewriteLicenseName Then
                      DirectCast(f, frmEditRewriteLicenseName).txtNM.Text = "鈴木一郎"
                      DirectCast(f, frmEditRewriteLicenseName).cmdSaveClose.PerformClick()
                  End If
              End Sub)
        Assert.Equal({"書換え申請"}, titles)
        ' No document of customer 2 whose title begins with "書換え" may remain.
        Assert.Empty(FormsTests.Rows("TB_NewModModDocMain", "CompanyCD", 2).Select("Title LIKE '書換え%'"))
    End Sub

    ''' <summary>The rewrite application's staff and office button opens the current customer on its third page.</summary>
    <Fact>
    Public Sub RewriteApplicationOpensTheCustomerOnItsStaffPage()
        Dim hub As New frmSelectRewriteLicense
        Dim shown As String = ""
        Dim boxes = FormsTests.RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  If f Is hub Then
                      ' This button opens the customer screen, handed to onForm as frmCompanyInfo.
                      hub.cmdMenuNo4.PerformClick()
                      hub.Close()
                  ElseIf TypeOf f Is frmCompanyInfo Then
                      ' Joins the trade name with the selected tab index. Index 2 is the third
                      ' page, giving "二号不動産2".
                      shown = f.Controls.Find("txtTRN", True)(0).Text & DirectCast(f.Controls.Find("tabCompanyInfo", True)(0), TabControl).SelectedIndex
                      f.Close()
                  End If
              End Sub)
        ' Any box text appended to the result breaks the equality.
        Assert.Equal("二号不動産2", shown & String.Join("/", boxes))
    End Sub

    ''' <summary>A full-time broker change that names no staff member is refused with its message, and nothing is stored.</summary>
    <Fact>
    Public Sub ABrokerChangeWithoutAStaffMemberIsRefused()
        Dim frm As New frmNewModDocSubTrading
        Dim boxes = FormsTests.RunUI(Sub()
                                         frm.btnEvent = clsCommon.enmBtnEvent._Add
                                         frm.pAttachCD = 999
                                         frm.ShowDialog()
                                     End Sub,
                                     Sub(f)
                                         ' An office is chosen but no staff member, either before
                                         ' or after the change.
                                         frm.cmbOfficeNM.SelectedValue = 21
                                         frm.cmdSaveClose.PerformClick()
                                         ' The refused save leaves the form open. Closing it ends
                                         ' the run.
                                         Assert.True(frm.Visible)
                                         frm.Close()
                                     End Sub)
        Assert.Equal("変更前あるいは変更後の職員を選択してください", boxes(0))
        ' Document 999 is not seeded, and the refused save stored no entry under it.
        Assert.Empty(FormsTests.Rows("TB_NewModModDocSub", "AttachCD", 999).Rows)
    End Sub

    ''' <summary>A trade name change for a corporation with no corporate type chosen saves the new name as entered.</summary>
    <Fact>
    Public Sub ACorporationWithNoTypeChosenSavesItsNewName()
        ' CorporatePrivate 1 is set for this test only. Finally puts back the seeded 2, even when
        ' the assertion fails.
        FormsTests.Exec("UPDATE TB_CompanyInfo SET CorporatePrivate=1 WHERE CompanyCD=2")
        Try
            ' Corporate type 0 is the value for no type chosen. The entry must still be ModType
            ' "1" with the typed name in AftMod.
            Assert.Equal("1", Change(New frmNewModDoc, "cmdTRN", "北南商事", DialogResult.No, "cmbCorporateType", 0, "txtAfterTRNKana", "ﾎｸﾅﾝｼｮｳｼﾞ", "txtAfterTRN", "北南商事"))
        Finally
            FormsTests.Exec("UPDATE TB_CompanyInfo SET CorporatePrivate=2 WHERE CompanyCD=2")
        End Try
    End Sub

    ''' <summary>An office renamed with Yes keeps its old name as the name before the change when its entry is saved again.</summary>
    <Fact>
    Public Sub ARenamedOfficeKeepsItsOldNameWhenItsEntryIsSavedAgain()
        ' Read at run time, since other tests in the class rename office 21 when they answer Yes.
        Dim oldName As String = CStr(FormsTests.Rows("TB_OfficeMst", "OfficeCD", 21).Rows(0)("OfficeNM"))
        Dim dr As DataRow = AddThroughHub(New frmNewModDoc, "cmdOfficeNM",
                                          Sub(f)
                                              DirectCast(f.Controls.Find("cmbOfficeNM", True)(0), ComboBox).SelectedValue = 21
                                              ' The new name is the old one with "二" appended.
                                              f.Controls.Find("txtOfficeNMAft", True)(0).Text = oldName & "二"
                                          End Sub,
                                          Sub(f) DirectCast(f.Controls.Find("cmdSaveClose", True)(0), Button).PerformClick())
        ' BefMod must still hold the old name, not the office's current name.
        Assert.Equal(oldName, CStr(dr("BefMod")))
    End Sub

    ''' <summary>An officer change saved with Yes is not opened again for editing: its message shows and the hub carries on.</summary>
    <Fact>
    Public Sub AnAppliedOfficerChangeIsNotOpenedAgain()
        Dim hub As New frmNewModDoc
        ' Guards the entry form so it is filled only once. The second attempt, through cmdEdit,
        ' must be refused with a box instead.
        Dim opened As Integer = 0
        Dim click As Action(Of Form, String) = Sub(f, name) DirectCast(f.Controls.Find(name, True)(0), Button).PerformClick()
        Try
            Dim boxes = FormsTests.RunUI(Sub() hub.ShowDialog(),
                  Sub(f)
                      If f Is hub Then
                          click(hub, "cmdNewDoc")
                          click(hub, "cmdExecutive")
                          ' cmdEdit targets the entry just saved with Yes. The expected result is
                          ' the box checked below, not a second entry form.
                          click(hub, "cmdEdit")
                          hub.Close()
                      ElseIf f.Controls.Find("txtNewTitle", True).Length > 0 Then
                          f.Controls.Find("txtNewTitle", True)(0).Text = "変更届"
                          click(f, "cmdSaveClose")
                      ElseIf opened = 0 Then
                          opened += 1
                          DirectCast(f.Controls.Find("cmbExecutiveStaffCD", True)(0), ComboBox).SelectedValue = 32
                          click(f, "cmdSaveClose")
                      End If
                  End Sub)
            ' At least one box must start with this message. Other boxes may appear too.
            Assert.Contains(boxes, Function(b) b.StartsWith("このデータはすでに更新済みです。"))
        Finally
            ' Yes wrote the officer change into staff 32's row, so Finally restores its seeded
            ' flags for the tests that follow.
            FormsTests.Exec("UPDATE TB_StaffMst SET ExecutiveFlg=@E,ExecutiveNM=@N,FullTimeFlg=NULL WHERE StaffCD=32", "@E", False, "@N", "")
        End Try
    End Sub
End Class
