Imports System.IO
Imports Aldevo

''' <summary>The customer jobs from the customer list on, as the program opens its screens.</summary>
Public Class CustomerJobTests

    Private Shared Sub NewCatalog()
        ' A new empty folder per test, so each test starts from a fresh catalog.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cj" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(dir)
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dir)
    End Sub

    ''' <summary>
    ''' Runs act; each time the top visible form is the one the next step names (its Name, or its type's name for
    ''' a message box, answered by the step "Yes" or "No"), hands it to that step. Forms left open at the end of
    ''' the steps, or after 30 s without a step, are closed so the test ends. A step that is a Func(Of Form, Boolean)
    ''' is tried again on the next idle until it returns True (a screen that refreshes after its dialog closes).
    ''' </summary>
    Private Shared Sub Drive(act As Action, ParamArray steps() As Object)
        ' a step that is an array of steps stands for its steps
        Dim queue As New Queue(Of Object)(steps.SelectMany(Function(x) If(TypeOf x Is Object(), CType(x, Object()), {x})))
        ' Time of the last step taken; the 30-second limit is counted from it.
        Dim last As Date = Now
        Dim failure As Exception = Nothing
        Dim handler As EventHandler =
            Sub(s, e)
                ' ShowDialog disables the other forms of the thread, so the last visible and
                ' enabled form is the dialog now in front.
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Enabled)
                If top Is Nothing Then Return
                ' Once the steps run out, or none has matched for 30 seconds, one form is closed
                ' per idle until ShowDialog in act returns.
                If queue.Count = 0 OrElse (Now - last).TotalSeconds > 30 Then
                    top.Close()
                    Return
                End If
                ' The head of the queue is a name: a form's name followed by its step, or Yes or
                ' No standing alone.
                Dim name As String = CStr(queue.Peek())
                ' A message box is recognised by the type name of its form.
                If top.GetType().Name = "MessageBoxForm" Then
                    ' A message box that no Yes or No step expects is left open, and the 30-second
                    ' limit closes it.
                    If name <> "Yes" AndAlso name <> "No" Then Return
                    queue.Dequeue()
                    last = Now
                    Dim answer As DialogResult = If(name = "Yes", DialogResult.Yes, DialogResult.No)
                    Dim buttons = top.Controls.OfType(Of Button)()
                    ' The button whose DialogResult matches the answer, or the first button when
                    ' the box has no such button.
                    Dim b As Button = If(buttons.FirstOrDefault(Function(x) x.DialogResult = answer), buttons.First())
                    b.PerformClick()
                ElseIf top.Name = name Then
                    queue.Dequeue()
                    last = Now
                    ' The name and its step leave the queue before the step runs. A dialog the
                    ' step opens is therefore matched by the following steps, on the idles of that
                    ' dialog's own modal loop, which re-enter this handler.
                    Dim stepAct As [Delegate] = CType(queue.Dequeue(), [Delegate])
                    Try
                        ' A Sub step returns Nothing, which never equals False. A Function step
                        ' returning False is put back at the front with its name and tried again
                        ' on a later idle.
                        If Equals(stepAct.DynamicInvoke(top), False) Then queue = New Queue(Of Object)({name, stepAct}.Concat(queue))
                    Catch ex As Exception
                        ' DynamicInvoke wraps the step's exception, so the inner one is kept. Only
                        ' the first failure is kept, and the form is closed so act can return.
                        failure = If(failure, ex.InnerException)
                        top.Close()
                    End Try
                End If
            End Sub
        AddHandler Application.Idle, handler
        ' ticks wake the message loop so that idle comes again while a step waits
        Dim tick As New System.Windows.Forms.Timer With {.Interval = 200, .Enabled = True}
        Try
            act()
        Finally
            RemoveHandler Application.Idle, handler
            tick.Dispose()
        End Try
        ' The step's failure is thrown once act has returned and the handler is removed.
        If failure IsNot Nothing Then Throw New Exception("step failed", failure)
        ' A step whose form never appeared stays in the queue and fails the test here.
        Assert.Empty(queue)
    End Sub

    Private Shared Function Ctl(Of T As Control)(f As Form, name As String) As T
        ' Searches all nested controls; Single fails unless exactly one control has the name.
        Return CType(f.Controls.Find(name, True).Single(), T)
    End Function

    ''' <summary>Clicks the button as a user does: on its tab page, brought to the front first.</summary>
    Private Shared Sub Click(f As Form, name As String)
        Dim b As Button = Ctl(Of Button)(f, name)
        Dim page As TabPage = TryCast(b.Parent, TabPage)
        ' A button on a tab page is clicked only after its page is made current.
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = page
        b.PerformClick()
    End Sub

    Private Shared Function Value(table As String, keyField As String, key As Object, field As String) As String
        ' An empty string stands for no matching row, as the assertions on deleted rows rely on.
        Return New clsCommonProc().Get_MstData(table, keyField, key, field, "", False)
    End Function

    ''' <summary>The three choices the save writes only when one is made (法人・個人, 法人の種類の位置, 申請区分).</summary>
    Private Shared Sub ChooseRequired(f As Form)
        For Each rad As String In {"radCorporate", "radBefore", "radNew"}
            Ctl(Of RadioButton)(f, rad).Checked = True
        Next
    End Sub

    Private Shared Sub ShowList()
        ' The customer list is shown modally and disposed when its dialog closes.
        Using f As New frmCompanyInfoList
            f.ShowDialog()
        End Using
    End Sub

    <Fact>
    Public Sub NewCustomerIsRegisteredEditedFoundAndSoftDeleted()
        NewCatalog()
        Dim listed As New List(Of String)
        ' The steps: add from the list, answer the box, fill in and save the new customer, read it
        ' back in the list and on edit, search, filter, then delete.
        Drive(AddressOf ShowList,
              "frmCompanyInfoList", Sub(f) Click(f, "cmdAdd"),
              "Yes",
              "frmCompanyInfo", Sub(f)
                                    ChooseRequired(f)
                                    ' typed as the IME gives it: the reading first, then the converted name
                                    Ctl(Of TextBox)(f, "txtTRN").Text = "みどり"
                                    Ctl(Of TextBox)(f, "txtTRN").Text = "緑"
                                    Ctl(Of TextBox)(f, "txtDaihyouNM").Text = "宅建 太郎"
                                    Ctl(Of TextBox)(f, "txtLicenseNumber1").Text = "1"
                                    Ctl(Of TextBox)(f, "txtLicenseNumber2").Text = "15"
                                    Ctl(Of TextBox)(f, "txtLicenseNumber3").Text = "1234"
                                    Ctl(Of TextBox)(f, "txtShihonkin").Text = "10000"
                                    ' Index 1 of the corporate type list, so that a type is
                                    ' chosen.
                                    Ctl(Of ComboBox)(f, "mcmbCorporateType").SelectedIndex = 1
                                    Click(f, "cmdSave")
                                End Sub,
              "frmCompanyInfoList", Sub(f)
                                        Dim grid = Ctl(Of DataGridView)(f, "dgvCompanyInfo")
                                        ' TRN of the first grid row, the customer just saved.
                                        listed.Add(CStr(grid.Rows(0).Cells("TRN").Value))
                                        Click(f, "cmdEdit")
                                    End Sub,
              "frmCompanyInfo", Sub(f)
                                    listed.Add(Ctl(Of TextBox)(f, "txtTRN").Text)
                                    ' The capital is read back with a thousands separator.
                                    listed.Add(Ctl(Of TextBox)(f, "txtShihonkin").Text)
                                    listed.Add(Ctl(Of TextBox)(f, "txtLicenseNumber2").Text)
                                    f.Close()
                                End Sub,
              "frmCompanyInfoList", Sub(f)
                                        Dim grid = Ctl(Of DataGridView)(f, "dgvCompanyInfo")
                                        ' a search on leaving the box, the kana index, clearing
                                        Ctl(Of TextBox)(f, "txtS_TRN").Text = "青"
                                        ' The search runs from the box's private LostFocus
                                        ' handler. It is invoked directly, since setting Text does
                                        ' not leave the box.
                                        f.GetType().GetMethod("txtS_LostFocus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
                                        ' No customer matches the search text.
                                        listed.Add(grid.RowCount.ToString())
                                        Click(f, "cmdSearchClear")
                                        ' The kana index buttons filter the list: one finds the
                                        ' new customer and the other none, as the expected counts
                                        ' show.
                                        Ctl(Of RadioButton)(f, "radS_Kana62").PerformClick()
                                        listed.Add(grid.RowCount.ToString())
                                        Ctl(Of RadioButton)(f, "radS_Kana13").PerformClick()
                                        listed.Add(grid.RowCount.ToString())
                                        ' Kana00 is chosen again before the delete.
                                        Ctl(Of RadioButton)(f, "radS_Kana00").PerformClick()
                                        ' The delete acts on the selected row; the Yes step that
                                        ' follows answers its message box.
                                        Click(f, "cmdDelete")
                                    End Sub,
              "Yes",
              "frmCompanyInfoList", Function(f)
                                        ' the list refreshes after the message box has closed
                                        If Ctl(Of DataGridView)(f, "dgvCompanyInfo").RowCount <> 0 Then Return False
                                        listed.Add("0")
                                        f.Close()
                                        Return True
                                    End Function)
        ' In order: the name in the list and on edit, the capital and licence number 2, then the
        ' row counts after the search, the two kana filters and the delete.
        Assert.Equal(New String() {"緑", "緑", "10,000", "15", "0", "1", "0", "0"}, listed.ToArray())
        ' The row stays in the table with DelFlg set, so the delete is a soft one.
        Assert.Equal("True", Value("TB_CompanyInfo", "CompanyCD", 1, "DelFlg"))
        ' The reading comes from the kana typed before the kanji, in half-width katakana.
        Assert.Equal("ﾐﾄﾞﾘ", Value("TB_CompanyInfo", "CompanyCD", 1, "TRNKana"))
        ' Saving the new customer also creates its head office and an applicant in the staff
        ' table.
        Assert.Equal("主たる事務所", Value("TB_OfficeMst", "BelongCompanyCD", 1, "OfficeNM"))
        Assert.Equal("True", Value("TB_StaffMst", "BelongCompanyCD", 1, "ApplicantFlag"))
    End Sub

    ''' <summary>A customer as an import leaves it opens and, its licence numbers 2 and 3 left empty, is saved with a governor as its licence holder.</summary>
    <Fact>
    Public Sub ImportedCustomerIsSavedWithAGovernorAsLicenceHolder()
        NewCatalog()
        ' an import writes only the columns it brings
        Assert.True(New clsCommonProc().Exec_SQL("INSERT INTO TB_CompanyInfo (CompanyCD, CorporatePrivate) VALUES (1, 1)"))
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f)
                         ChooseRequired(f)
                         ' Index 13 of the licensee list.
                         Ctl(Of ComboBox)(f, "mcmbLicenseeCode").SelectedIndex = 13
                         Click(f, "cmdSave")
                     End Sub)
        ' The licence holder code equals the index picked. The regional bureau and later licence
        ' holder codes are saved as 0, not left NULL.
        Assert.Equal({"13", "0", "0"}, {"LicenseHoldersCD", "RegionalBureauCD", "AfterLicenseHoldersCD"}.Select(Function(c) Value("TB_CompanyInfo", "CompanyCD", 1, c)))
    End Sub

    ''' <summary>
    ''' Each row holds a grid on the customer screen, the column set in it, the value, and the table
    ''' the value must reach.
    ''' </summary>
    Private Shared ReadOnly Records As String(,) = {
        {"mrowAddTradePerformance", "SaleLandNumber", "3", "TB_Trade_Info"},
        {"mrowAddAgentPerformance", "BuildNumberTrade", "2", "TB_MediationInfo"},
        {"MrowBusinessHistory", "History1", "設立", "TB_WORK"},
        {"mrowAddAssetRecord", "BuildingSummary", "本社ビル", "TB_FORTUNE"},
        {"mrowBusiness", "BusinessCode", "1", "TB_Business"},
        {"mrowGroup", "GroupCD", "1", "TB_Group"}}

    ''' <summary>Opens the customer's screen as the list does (Add for a new one, Edit on a page) and hands it to onOpen.</summary>
    Private Shared Sub OpenCustomer(mode As clsCommon.enmBtnEvent, onOpen As Action(Of Form), ParamArray more() As Object)
        ' the list sets the chosen customer before it opens the screen for editing
        If mode = clsCommon.enmBtnEvent._Edit Then gCompanyInfo.lngCompanyCD = 1
        ' The customer screen comes first, followed by the caller's further steps.
        Dim steps As New List(Of Object) From {"frmCompanyInfo", onOpen}
        steps.AddRange(more)
        Drive(Sub()
                  ' Add opens with customer code 0 and Edit with 1, both on page 1.
                  Using f As New frmCompanyInfo With {.btnEvent = mode, .PageNo = 1, .CompanyCDInfo = If(mode = clsCommon.enmBtnEvent._Add, 0, 1)}
                      f.ShowDialog()
                  End Using
              End Sub, steps.ToArray())
    End Sub

    <Fact>
    Public Sub RecordGridsOfTheCustomerAreSavedToTheirTables()
        NewCatalog()
        OpenCustomer(clsCommon.enmBtnEvent._Add,
                     Sub(f)
                         ChooseRequired(f)
                         For i As Integer = 0 To Records.GetLength(0) - 1
                             ' Each grid is bound to a DataTable, which is edited directly.
                             Dim t As DataTable = CType(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, Records(i, 0)).DataSource, DataTable)
                             ' business history and assets are one record that the screen makes; the others add rows
                             If t.Rows.Count = 0 Then t.Rows.Add(t.NewRow())
                             ' The value goes into the first row of each grid.
                             t.Rows(0)(Records(i, 1)) = Records(i, 2)
                         Next
                         Click(f, "cmdSave")
                     End Sub)
        Dim shown As New List(Of String)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f)
                         For i As Integer = 0 To Records.GetLength(0) - 1
                             Dim t As DataTable = CType(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, Records(i, 0)).DataSource, DataTable)
                             ' Row count and value as the screen loads them back.
                             shown.Add(t.Rows.Count & ":" & CStr(t.Rows(0)(Records(i, 1))))
                         Next
                         f.Close()
                     End Sub)
        For i As Integer = 0 To Records.GetLength(0) - 1
            ' The value reaches its table under customer 1.
            Assert.Equal(Records(i, 2), Value(Records(i, 3), "BelongCompanyCD", 1, Records(i, 1)))
            ' One row each after reopening, so the second load does not duplicate the rows saved
            ' by the first.
            Assert.Equal("1:" & Records(i, 2), shown(i))
        Next
    End Sub

    ''' <summary>A group and a business added on edit beside the customer's saved ones are saved too.</summary>
    <Fact>
    Public Sub GroupAndBusinessAddedBesideSavedOnesAreSaved()
        NewCatalog()
        ' Code 1 goes on the new customer; code 2 is added to it on edit.
        For Each code As String In {"1", "2"}
            OpenCustomer(If(code = "1", clsCommon.enmBtnEvent._Add, clsCommon.enmBtnEvent._Edit),
                         Sub(f)
                             ' Only the new customer needs the three choices made.
                             If code = "1" Then ChooseRequired(f)
                             For Each grid As String() In {New String() {"mrowGroup", "GroupCD"}, New String() {"mrowBusiness", "BusinessCode"}}
                                 Dim t As DataTable = CType(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, grid(0)).DataSource, DataTable)
                                 ' A new row after the ones loaded from the table.
                                 t.Rows.Add(t.NewRow())
                                 t.Rows(t.Rows.Count - 1)(grid(1)) = code
                             Next
                             Click(f, "cmdSave")
                         End Sub)
        Next
        ' Sorted by code, so both rows are checked whatever order they were saved in.
        Assert.Equal({"1", "2"}, FormsTests.Rows("TB_Group", "BelongCompanyCD", 1).Select("", "GroupCD").Select(Function(r) CStr(r("GroupCD"))))
        Assert.Equal({"1", "2"}, FormsTests.Rows("TB_Business", "BelongCompanyCD", 1).Select("", "BusinessCode").Select(Function(r) CStr(r("BusinessCode"))))
    End Sub

    ''' <summary>A date picked through the calendar into a grid's date cell is still that date when the user moves on.</summary>
    <Fact>
    Public Sub DatePickedIntoTheBusinessHistoryIsKept()
        ' Customer 1, saved in a fresh catalog, whose grid is then edited.
        NewCustomer()
        Dim seen As New List(Of Object)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f)
                         Dim g = Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, "MrowBusinessHistory")
                         ' a click on the first date cell, below the 21-pixel column header, opens the calendar
                         Raise(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 26, 0))
                         ' the picked date stands in the cell's editor as the cell shows it, and is kept when the user moves on
                         seen.Add(g.Controls(0).Text)
                         g.EndEdit()
                         ' After EndEdit the cell holds a Date value, not the era text.
                         seen.Add(g.Rows(0).Cells("txtDate1").Value)
                         ' the calendar opens again on the date the cell holds
                         Raise(g, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 26, 0))
                         f.Close()
                     End Sub,
                     "frmDateBuilder", Sub(f)
                                           ' Era, year, month and day are set on the builder
                                           ' before OK writes the date into the cell.
                                           Ctl(Of ListBox)(f, "lstJPEra").Text = "平成"
                                           Ctl(Of TextBox)(f, "txtNen").Text = "31"
                                           Ctl(Of TextBox)(f, "txtMon").Text = "04"
                                           Ctl(Of TextBox)(f, "txtDay").Text = "01"
                                           Click(f, "cmdOk")
                                       End Sub,
                     "frmDateBuilder", Sub(f)
                                           ' The builder reopens on the cell's date, recorded here
                                           ' by its era and year.
                                           seen.Add(Ctl(Of ListBox)(f, "lstJPEra").Text & Ctl(Of TextBox)(f, "txtNen").Text)
                                           Click(f, "cmdCancel")
                                       End Sub)
        ' In order: the editor's text, the committed value, and the era and year the builder
        ' reopened with.
        Assert.Equal(New Object() {"平成31年04月01日", #4/1/2019#, "平成31"}, seen.ToArray())
    End Sub

    Private Shared Function Grid(f As Form, name As String) As DataGridView
        Return Ctl(Of DataGridView)(f, name)
    End Function

    Private Shared Sub SelectRow(g As DataGridView, column As String, value As Object)
        ' a user clicks a shown cell of the row (the column may be a hidden one)
        g.CurrentCell = g.Rows.Cast(Of DataGridViewRow)().First(Function(r) r.Cells(column).Value.Equals(value)).Cells.Cast(Of DataGridViewCell)().First(Function(c) c.Visible)
    End Sub

    <Fact>
    Public Sub OfficesAreAddedAndDeletedButTheHeadOfficeStays()
        NewCatalog()
        Dim counts As New List(Of Integer)
        OpenCustomer(clsCommon.enmBtnEvent._Add,
                     Sub(f) Click(f, "cmdAddOfficeMst"),
                     "frmAddOffice", Sub(f)
                                         Ctl(Of TextBox)(f, "txtOfficeNM").Text = "大阪支店"
                                         Ctl(Of TextBox)(f, "txtAddress1").Text = "大阪市北区梅田1-1"
                                         Click(f, "cmdSaveClose")
                                     End Sub,
                     "frmCompanyInfo", Function(f)
                                           Dim g = Grid(f, "dgvOfficeMst")
                                           ' The grid refreshes after the office screen closes, so
                                           ' the step waits for two rows.
                                           If g.RowCount < 2 Then Return False
                                           counts.Add(g.RowCount)
                                           ' The head office is selected first. Its delete is
                                           ' answered with Yes, yet the next step still finds two
                                           ' rows.
                                           SelectRow(g, "CentralOfficeFlg", True)
                                           Click(f, "cmdDeleteOfficeMst")
                                           Return True
                                       End Function,
                     "Yes",
                     "frmCompanyInfo", Sub(f)
                                           Dim g = Grid(f, "dgvOfficeMst")
                                           counts.Add(g.RowCount)
                                           ' Then the branch office just added is selected and
                                           ' deleted.
                                           SelectRow(g, "CentralOfficeFlg", False)
                                           Click(f, "cmdDeleteOfficeMst")
                                       End Sub,
                     "Yes",
                     "frmCompanyInfo", Function(f)
                                           ' the list refreshes after the message box has closed
                                           If Grid(f, "dgvOfficeMst").RowCount <> 1 Then Return False
                                           counts.Add(1)
                                           f.Close()
                                           Return True
                                       End Function)
        ' Two after the add, still two after trying to delete the head office, one after deleting
        ' the branch.
        Assert.Equal(New Integer() {2, 2, 1}, counts.ToArray())
        Assert.Equal("主たる事務所", Value("TB_OfficeMst", "BelongCompanyCD", 1, "OfficeNM"))
        ' The branch office is gone from the table.
        Assert.Equal("", Value("TB_OfficeMst", "OfficeNM", "大阪支店", "ID"))
    End Sub

    Private Shared Sub Invoke(f As Form, method As String)
        ' The handler is private; it is given the zip box as sender.
        f.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Ctl(Of Control)(f, "txtZipCD"), EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub StaffMemberIsRegisteredWithTheZipLookupAndListed()
        NewCatalog()
        OpenCustomer(clsCommon.enmBtnEvent._Add, Sub(f)
                                                      ChooseRequired(f)
                                                      Click(f, "cmdSave")
                                                  End Sub)
        Dim seen As New List(Of String)
        ' the zip lookup reads Address.mdb beside the program
        Dim mdb As String = Path.Combine(Application.StartupPath, "Address.mdb")
        ' Copied only when absent, so a file that was already there is not deleted afterwards.
        Dim copied As Boolean = Not File.Exists(mdb)
        ' The copy is taken from the test output folder.
        If copied Then File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Address.mdb"), mdb)
        Try
            OpenCustomer(clsCommon.enmBtnEvent._Edit,
                         Sub(f) Click(f, "cmdAddStaffMast"),
                         "Yes",
                         "frmAddStaff", Sub(f)
                                            Ctl(Of TextBox)(f, "txtNM").Text = "建物 花子"
                                            Ctl(Of TextBox)(f, "txtZipCD").Text = "100-0001"
                                            ' Tab: the zip box is left for the city box, which the lookup fills and leaves for the address
                                            f.ActiveControl = Ctl(Of TextBox)(f, "txtCityCD")
                                            Invoke(f, "txtZipCD_LostFocus")
                                            f.ActiveControl = Ctl(Of TextBox)(f, "txtAddress1")
                                            ' City code, city name and the address the lookup
                                            ' filled in.
                                            seen.Add(Ctl(Of TextBox)(f, "txtCityCD").Text & " " & Ctl(Of TextBox)(f, "txtCityNMShow").Text & " " & Ctl(Of TextBox)(f, "txtAddress1").Text)
                                            Click(f, "cmdSaveClose")
                                        End Sub,
                         "frmCompanyInfo", Function(f)
                                               Dim g = Grid(f, "dgvStaffMst")
                                               ' Waits until the staff grid shows both the
                                               ' applicant and the new member.
                                               If g.RowCount < 2 Then Return False
                                               ' The applicant created with the customer has no
                                               ' name, so the joined list starts with an empty
                                               ' entry.
                                               seen.Add(String.Join(",", g.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells("NM").Value))))
                                               f.Close()
                                               Return True
                                           End Function)
        Finally
            ' Removes only the copy this test made.
            If copied Then File.Delete(mdb)
        End Try
        Assert.Equal(New String() {"13101 千代田区 千代田", ",建物 花子"}, seen.ToArray())
        ' The zip code is saved with the staff member.
        Assert.Equal("100-0001", Value("TB_StaffMst", "NM", "建物 花子", "ZipCD"))
    End Sub

    <Fact>
    Public Sub PrefecturePickerFillsTheStaffRegistration()
        NewCatalog()
        OpenCustomer(clsCommon.enmBtnEvent._Add, Sub(f)
                                                      ChooseRequired(f)
                                                      Click(f, "cmdSave")
                                                  End Sub)
        Dim seen As String = ""
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdAddStaffMast"),
                     "Yes",
                     "frmAddStaff", Sub(f)
                                        Ctl(Of TextBox)(f, "txtNM").Text = "登録 一郎"
                                        ' The button opens the prefecture map modally; its step
                                        ' picks prefecture 13 before this call returns.
                                        Click(f, "btnPref")
                                        ' The city name box and the first registration number box
                                        ' now hold the prefecture's name and number.
                                        seen = Ctl(Of TextBox)(f, "txtCityName").Text & " " & Ctl(Of TextBox)(f, "txtRegistNumber1").Text
                                        Click(f, "cmdSaveClose")
                                    End Sub,
                     "frmMapPrefSelect", Sub(f) Click(f, "cmdPref13"),
                     "frmCompanyInfo", Function(f)
                                           ' Waits for the staff grid to refresh after the staff
                                           ' screen closes.
                                           If Grid(f, "dgvStaffMst").RowCount < 2 Then Return False
                                           f.Close()
                                           Return True
                                       End Function)
        Assert.Equal("東京都 13", seen)
        ' The prefecture's name is saved as RegistPref.
        Assert.Equal("東京都", Value("TB_StaffMst", "NM", "登録 一郎", "RegistPref"))
    End Sub

    ''' <summary>A new customer, saved; its staff list is where the staff jobs start.</summary>
    Private Shared Sub NewCustomer()
        NewCatalog()
        OpenCustomer(clsCommon.enmBtnEvent._Add, Sub(f)
                                                      ChooseRequired(f)
                                                      Click(f, "cmdSave")
                                                  End Sub)
    End Sub

    <Fact>
    Public Sub RegisteredDomicileIsSavedFromTheStaffMember()
        NewCustomer()
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdEditStaffMast"),
                     "frmAddStaff", Sub(f) Click(f, "cmbDomicile"),
                     "frmAddStaffDomicile", Sub(f)
                                                Ctl(Of TextBox)(f, "txtAddress").Text = "京都市左京区1-1"
                                                Click(f, "cmdSaveClose")
                                            End Sub,
                     "frmAddStaff", Sub(f) TypeInto(f, "txtJobType", "営業", "cmdSaveClose"),
                     "frmCompanyInfo", Sub(f) f.Close())
        ' the staff member's own save afterwards keeps the domicile
        Assert.Equal("営業", Value("TB_StaffMst", "BelongCompanyCD", 1, "JobType"))
        ' The domicile saved by its own screen survives the staff member's later save.
        Assert.Equal("京都市左京区1-1", Value("TB_StaffMst", "BelongCompanyCD", 1, "Domicile"))
    End Sub

    ''' <summary>The resume is saved by its print button, which reaches the print viewer and then shows the saved rows again.</summary>
    <Fact>
    Public Sub ResumeIsSavedPrintedAndShownAgain()
        NewCustomer()
        ' The print templates are read from the frm folder of the test output.
        gConfigOption.strPathFormFile = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "frm") & "\"
        gstrFromFilePath = gConfigOption.strPathFormFile
        ' the resume's print reads the staff member's city (the staff screen asks for it)
        Assert.True(New clsCommonProc().Exec_SQL("UPDATE TB_StaffMst SET CityCD = 13101, Birthday = '1985-09-12'"))
        Dim seen As New List(Of String)
        ' The resume grid's table, read afresh each time a form is handed over.
        Dim table As Func(Of Form, DataTable) = Function(f) CType(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, "mrowAddResume").DataSource, DataTable)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdEditStaffMast"),
                     "frmAddStaff", Sub(f) Click(f, "cmbResume"),
                     "frmAddResume", Sub(f As Form)
                                         Dim row As DataRow = table(f).NewRow()
                                         ' Only the year of the period is given.
                                         row("PeriodFromYear") = "7"
                                         row("JobDescription") = "宅建株式会社 入社"
                                         table(f).Rows.Add(row)
                                         ' The print button; its message box is answered by the
                                         ' Yes step, and the print screens follow in the order of
                                         ' the next steps.
                                         Click(f, "cmdMenuNo1")
                                     End Sub,
                     "Yes",
                     "frmPrintLicenseApplicationForm", Sub(f) Click(f, "cmdPrint"),
                     "frmPrintOption", Sub(f) Click(f, "cmdNext"),
                     "frmPrintResume", Sub(f) Click(f, "cmdPrint"),
                     "frmPrintViewer", Sub(f As Form)
                                           ' The file name of the template the viewer loaded.
                                           seen.Add(Path.GetFileName(f.Controls.OfType(Of AdvanceSoftware.VBReport8.ViewerControl)().Single().Document.FileName))
                                           f.Close()
                                       End Sub,
                     "frmPrintLicenseApplicationForm", Sub(f) f.Close(),
                     "frmAddResume", Sub(f As Form)
                                         ' Back on the resume after the print chain: one saved row
                                         ' is shown.
                                         seen.Add(table(f).Rows.Count & ":" & CStr(table(f).Rows(0)("JobDescription")))
                                         ' The birthday is shown in era form.
                                         seen.Add(Ctl(Of TextBox)(f, "txtBirthday").Text)
                                         f.Close()
                                     End Sub,
                     "frmAddStaff", Sub(f) Click(f, "cmbClose"),
                     "frmCompanyInfo", Sub(f) f.Close())
        Assert.Equal({"A14.xls", "1:宅建株式会社 入社", "昭和 60年9月12日"}, seen)
    End Sub

    ''' <summary>並べ替え saves the new periods and shows the resume again in their date order.</summary>
    <Fact>
    Public Sub ResumeSortShowsThePeriodsInDateOrder()
        NewCustomer()
        Dim shown As String = ""
        Dim table As Func(Of Form, DataTable) = Function(f) CType(Ctl(Of GrapeCity.Win.MultiRow.GcMultiRow)(f, "mrowAddResume").DataSource, DataTable)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdEditStaffMast"),
                     "frmAddStaff", Sub(f) Click(f, "cmbResume"),
                     "frmAddResume", Sub(f As Form)
                                         ' Three periods out of date order, each given as era and
                                         ' year.
                                         For Each period As String In {"令和 2", "平成 3", "平成 13"}
                                             table(f).Rows.Add(table(f).NewRow())
                                             Dim row As DataRow = table(f).Rows(table(f).Rows.Count - 1)
                                             row("PeriodFromNengo") = period.Split(" "c)(0)
                                             row("PeriodFromYear") = period.Split(" "c)(1)
                                             row("PeriodFromMonth") = "4"
                                             row("PeriodFromDay") = "1"
                                         Next
                                         ' Sort saves the periods; the resume is shown again and
                                         ' is met by the next step.
                                         Click(f, "cmdSort")
                                     End Sub,
                     "frmAddResume", Sub(f As Form)
                                         shown = String.Join(",", table(f).Rows.Cast(Of DataRow)().Select(Function(r) r("PeriodFromNengo") & r("PeriodFromYear")))
                                         f.Close()
                                     End Sub,
                     "frmAddStaff", Sub(f) Click(f, "cmbClose"),
                     "frmCompanyInfo", Sub(f) f.Close())
        ' Date order puts the era first and then the year as a number: 3 before 13 in the same
        ' era, and both before the later era.
        Assert.Equal("平成3,平成13,令和2", shown)
    End Sub

    <Fact>
    Public Sub PickersFillTheStaffMemberSavedOnEdit()
        NewCustomer()
        Dim seen As String = ""
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdEditStaffMast"),
                     "frmAddStaff", Sub(f) Click(f, "btnPref"),
                     "frmMapPrefSelect", Sub(f) Click(f, "cmdPref13"),
                     "frmAddStaff", Sub(f) Click(f, "btnCityCD"),
                     "frmMapCitySelect", Sub(f)
                                             ' The city map also starts from a prefecture; the
                                             ' first city of its list is then picked.
                                             Click(f, "cmdPref13")
                                             Ctl(Of ComboBox)(f, "mcmbCity").SelectedIndex = 0
                                         End Sub,
                     "frmAddStaff", Sub(f)
                                        ' City code, and the city name as the city picker writes
                                        ' it, prefecture included.
                                        seen = Ctl(Of TextBox)(f, "txtCityCD").Text & " " & Ctl(Of TextBox)(f, "txtCityNMShow").Text
                                        Click(f, "cmdSaveClose")
                                    End Sub,
                     "frmCompanyInfo", Sub(f) f.Close())
        Assert.Equal("13101 東京都千代田区", seen)
        ' Both the city code and the prefecture are saved with the staff member.
        Assert.Equal({"13101", "東京都"}, {Value("TB_StaffMst", "BelongCompanyCD", 1, "CityCD"), Value("TB_StaffMst", "BelongCompanyCD", 1, "RegistPref")})
    End Sub

    ''' <summary>Types into the box and leaves it for the button, as a user does (the box validates and hands its text to the record).</summary>
    Private Shared Sub TypeInto(f As Form, box As String, text As String, button As String)
        ' The box is made active before its text is set, so moving to the button afterwards leaves
        ' an edited box.
        f.ActiveControl = Ctl(Of TextBox)(f, box)
        Ctl(Of TextBox)(f, box).Text = text
        f.ActiveControl = Ctl(Of Button)(f, button)
        Click(f, button)
    End Sub

    <Fact>
    Public Sub ApplicantIsNamedFromTheCustomerAndCopiedToIt()
        NewCustomer()
        Dim shown As String = ""
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "btnDaihyou"),
                     "frmAddStaff", Sub(f) TypeInto(f, "txtNM", "宅建 花子", "cmdSaveClose"),
                     "frmCompanyInfo", Function(f As Form)
                                           ' the name comes after the staff screen's dialog has returned
                                           shown = Ctl(Of TextBox)(f, "txtDaihyouNM").Text
                                           ' Tried again on a later idle until the name appears.
                                           If shown = "" Then Return False
                                           f.Close()
                                           Return True
                                       End Function)
        ' The screen, the customer row and the staff row flagged as applicant all hold the name.
        Assert.Equal({"宅建 花子", "宅建 花子", "宅建 花子"}, {shown, Value("TB_CompanyInfo", "CompanyCD", 1, "DaihyouNM"), Value("TB_StaffMst", "ApplicantFlag", 1, "NM")})
    End Sub

    ''' <summary>The finder finds by name and by the era birthday that the date builder writes, and lists and opens it in the era.</summary>
    <Fact>
    Public Sub StaffFinderOpensTheStaffMemberFound()
        NewCustomer()
        ' A second staff member with a birthday and CityCD 0.
        Assert.True(New clsCommonProc().Exec_SQL("INSERT INTO TB_StaffMst (BelongCompanyCD, StaffCD, NM, CityCD, Birthday) VALUES (1, 2, '建物 花子', 0, '1985-09-12')"))
        Dim found As New List(Of String)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdSearchStaffMst"),
                     "frmAddStaffSearch", Sub(f As Form)
                                              Ctl(Of TextBox)(f, "txtS_NM").Text = "建物"
                                              ' The birthday is searched in the era form the date
                                              ' builder writes.
                                              Ctl(Of TextBox)(f, "txtS_Birthday").Text = "昭和60年09月12日"
                                              Click(f, "cmdSearch")
                                              ' One row: the nameless applicant does not match the
                                              ' name.
                                              found.Add(Grid(f, "dgvList").RowCount.ToString())
                                              ' The grid shows the birthday in the same era form.
                                              found.Add(CStr(Grid(f, "dgvList").Rows(0).Cells("Birthday").FormattedValue))
                                              ' Opens the staff member found.
                                              Click(f, "cmdNext")
                                          End Sub,
                     "frmAddStaff", Sub(f As Form)
                                        found.Add(Ctl(Of TextBox)(f, "txtNM").Text)
                                        found.Add(Ctl(Of TextBox)(f, "txtBirthday").Text)
                                        Click(f, "cmbClose")
                                    End Sub,
                     "frmCompanyInfo", Sub(f) f.Close())
        Assert.Equal({"1", "昭和60年09月12日", "建物 花子", "昭和60年09月12日"}, found)
    End Sub

    <Fact>
    Public Sub StockholderIsAddedShownAgainAndDeleted()
        NewCustomer()
        Dim seen As New List(Of String)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdAddStock"),
                     "frmAddStockholder", Sub(f) TypeInto(f, "txtPersonName", "株主 一郎", "cmdClose"),
                     "frmCompanyInfo", Function(f As Form)
                                           ' Waits until the stockholder grid has refreshed.
                                           If Grid(f, "dgvStockHolder").RowCount <> 1 Then Return False
                                           seen.Add(Value("TB_STOCKHOLDER", "BelongCompanyCD", 1, "Name"))
                                           Click(f, "cmdEditStock")
                                           Return True
                                       End Function,
                     "frmAddStockholder", Sub(f As Form)
                                              seen.Add(Ctl(Of TextBox)(f, "txtPersonName").Text)
                                              ' The delete asks a question, answered by the Yes
                                              ' step.
                                              Click(f, "cmdDelete")
                                          End Sub,
                     "Yes",
                     "frmCompanyInfo", Function(f As Form)
                                           If Grid(f, "dgvStockHolder").RowCount <> 0 Then Return False
                                           f.Close()
                                           Return True
                                       End Function)
        Assert.Equal({"株主 一郎", "株主 一郎"}, seen)
        ' The row is gone from the table.
        Assert.Equal("", Value("TB_STOCKHOLDER", "BelongCompanyCD", 1, "Name"))
    End Sub

    ''' <summary>A stockholder is taken from a staff member whose birthday is not registered.</summary>
    <Fact>
    Public Sub StockholderIsTakenFromAStaffMemberWithoutBirthday()
        NewCustomer()
        ' Staff member 2 is flagged as a stockholder and has no birthday.
        Assert.True(New clsCommonProc().Exec_SQL("INSERT INTO TB_StaffMst (BelongCompanyCD, StaffCD, NM, StockHolderFlag) VALUES (1, 2, '株主 花子', 1)"))
        Dim seen As New List(Of String)
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdAddStock"),
                     "frmAddStockholder", Sub(f As Form)
                                              ' row 0 is the blank entry for a name typed by hand
                                              Ctl(Of ComboBox)(f, "cmbStockHolderNM").SelectedIndex = 1
                                              seen.Add(Ctl(Of TextBox)(f, "txtPersonName").Text)
                                              ' The birthday box stays empty.
                                              seen.Add(Ctl(Of TextBox)(f, "txtBirthday").Text)
                                              Click(f, "cmdClose")
                                          End Sub,
                     "frmCompanyInfo", Function(f As Form)
                                           If Grid(f, "dgvStockHolder").RowCount <> 1 Then Return False
                                           f.Close()
                                           Return True
                                       End Function)
        Assert.Equal({"株主 花子", ""}, seen)
        ' The stockholder is linked to staff code 2.
        Assert.Equal("2", Value("TB_STOCKHOLDER", "BelongCompanyCD", 1, "StaffCD"))
    End Sub

    ''' <summary>True once the list shows n rows (it refreshes after its dialog or message box has closed); notes n.</summary>
    Private Shared Function Listed(f As Form, n As Integer, counts As List(Of Integer)) As Boolean
        ' The grid refreshes after its dialog or message box closes, so a count other than n means
        ' waiting.
        If Grid(f, "dgvList").RowCount <> n Then Return False
        counts.Add(n)
        Return True
    End Function

    ''' <summary>The steps that wait for the list's added row, delete the row whose column holds value (Yes) and wait for the list to shrink.</summary>
    Private Shared Function DeleteFromList(list As String, column As String, value As Object, counts As List(Of Integer)) As Object()
        ' Returned as one array, which Drive spreads into its queue.
        Return {list, Function(f As Form)
                          If Not Listed(f, 2, counts) Then Return False
                          ' The row whose column holds the value is selected, then deleted.
                          SelectRow(Grid(f, "dgvList"), column, value)
                          Click(f, "cmdDelete")
                          Return True
                      End Function,
                "Yes", list, Function(f As Form) Listed(f, 1, counts)}
    End Function

    <Fact>
    Public Sub OfficeWizardFromTheStaffMemberAddsAndDeletesAnOffice()
        Dim counts As New List(Of Integer)
        NewCustomer()
        OpenCustomer(clsCommon.enmBtnEvent._Edit,
                     Sub(f) Click(f, "cmdEditStaffMast"),
                     "frmAddStaff", Sub(f) Click(f, "cmdOfficeMstList"),
                     "frmAddOfficeList", Sub(f) Click(f, "cmdAdd"),
                     "frmAddOffice", Sub(f) TypeInto(f, "txtOfficeNM", "横浜支店", "cmdSaveClose"),
                     DeleteFromList("frmAddOfficeList", "CentralOfficeFlg", False, counts))
        ' The head office and the new office, then the head office alone.
        Assert.Equal({2, 1}, counts)
        Assert.Equal("", Value("TB_OfficeMst", "OfficeNM", "横浜支店", "ID"))
    End Sub

    <Fact>
    Public Sub StaffWizardFromTheDeathNoticeAddsAndDeletesAStaffMember()
        Dim counts As New List(Of Integer)
        NewCustomer()
        ' The list is opened directly, so the current customer is set here as OpenCustomer does
        ' for Edit.
        gCompanyInfo.lngCompanyCD = 1
        Drive(Sub()
                  Using f As New frmEditOtherDocDeathList
                      f.ShowDialog()
                  End Using
              End Sub,
              "frmEditOtherDocDeathList", Sub(f) Click(f, "cmdAdd"),
              "frmEditOtherDocDeath", Sub(f) Click(f, "cmdOfficeMst"),
              "frmAddStaffList", Sub(f) Click(f, "cmdAdd"),
              "frmAddStaff", Sub(f) TypeInto(f, "txtNM", "死亡 太郎", "cmdSaveClose"),
              DeleteFromList("frmAddStaffList", "StaffCD", 2, counts))
        Assert.Equal({2, 1}, counts)
        Assert.Equal("", Value("TB_StaffMst", "NM", "死亡 太郎", "ID"))
    End Sub

    ''' <summary>The main menu's logo and links hand their pages to the browser command, and the logo changes its picture under the mouse.</summary>
    <Fact>
    Public Sub WebLinksOpenTheBrowserCommand()
        ' the logo's pictures are read beside the program; under dotnet test that is the test's folder
        Dim saved As String = AppPath
        AppPath = AppDomain.CurrentDomain.BaseDirectory
        ' Waits for three addresses: the picture's click and the two links.
        Dim opened As String() = OpenedInBrowser(3,
            Sub()
                Using f As New frmMainMenu
                    ' Hover and leave run before the click; since three addresses are expected in
                    ' all, these two open none.
                    For Each e As String In {"OnMouseHover", "OnMouseLeave", "OnClick"}
                        Raise(Ctl(Of Control)(f, "picWebLink"), e, EventArgs.Empty)
                    Next
                    For Each link As String In {"lblHistory", "lblManual"}
                        ' Each link is clicked through its protected handler, with its first link.
                        Raise(Ctl(Of LinkLabel)(f, link), "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Ctl(Of LinkLabel)(f, link).Links(0)))
                    Next
                End Using
            End Sub)
        AppPath = saved
        ' Compared sorted, so the order in which the recording script appends does not matter.
        Assert.Equal({"http://www.vendor.example", gstrUpdateSite & "verup/aldevoupdatehistory.html", "http://www.vendor.example/download/aldevo/manual/op_manual.html"}.OrderBy(Function(x) x),
                     opened.OrderBy(Function(x) x))
    End Sub

    ''' <summary>The work menu's version history opens, and the latest update downloads after Yes.</summary>
    <Fact>
    Public Sub WorkMenuOpensTheVersionHistoryAndTheLatestUpdate()
        ' Two addresses are awaited.
        Dim opened As String() = OpenedInBrowser(2,
            Sub() Drive(Sub()
                            Using m As New frmMenuWorkSelect
                                m.ShowDialog()
                            End Using
                        End Sub,
                        "frmMenuWorkSelect", Sub(f As Form)
                                                 ' The message box raised on the way is answered by
                                                 ' the Yes step that follows.
                                                 For Each link As String In {"lblHistory", "lblVerupFile"}
                                                     Raise(Ctl(Of LinkLabel)(f, link), "OnLinkClicked", New LinkLabelLinkClickedEventArgs(Ctl(Of LinkLabel)(f, link).Links(0)))
                                                 Next
                                             End Sub,
                        "Yes"))
        ' Compared in the order the links were clicked.
        Assert.Equal({gstrUpdateSite & "verup/aldevoupdatehistory.html", gstrVersionUpFile}, opened)
    End Sub

    ''' <summary>環境設定's remote-support button (its リモート tab) hands its page to the browser command.</summary>
    <Fact>
    Public Sub RemoteSupportButtonOpensTheBrowserCommand()
        NewCatalog()
        Dim opened As String() = OpenedInBrowser(1,
            Sub() Drive(Sub()
                            Using f As New frmEnv(0)
                                f.ShowDialog()
                            End Using
                        End Sub,
                        "frmEnv", Sub(f As Form)
                                      ' The remote tab is made current before its button is
                                      ' clicked.
                                      Ctl(Of TabControl)(f, "tabEnvInfo").SelectedTab = Ctl(Of TabPage)(f, "TabPage2")
                                      Click(f, "cmdAnySupport")
                                  End Sub))
        Assert.Equal({"http://www.support.example/top/remote.php"}, opened)
    End Sub

    Private Shared Sub Raise(c As Control, method As String, e As EventArgs)
        ' Calls a protected On method by reflection, raising the event as the control itself
        ' would.
        c.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {e})
    End Sub

    ''' <summary>The addresses act hands to xdg-open, read from a recording xdg-open put first on PATH.</summary>
    Private Shared Function OpenedInBrowser(count As Integer, act As Action) As String()
        ' A new folder per call.
        Dim bin As String = Path.Combine(Path.GetTempPath(), "xo" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(bin)
        Dim opened As String = Path.Combine(bin, "opened")
        ' The script appends its first argument, as one line, to the file opened.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        Dim saved As String = Environment.GetEnvironmentVariable("PATH")
        ' Put first on PATH, so a lookup of xdg-open finds the recording script.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & saved)
        Try
            act()
            ' Polls for up to about five seconds for count lines, since each address is written by
            ' its own process.
            For i As Integer = 1 To 50
                If File.Exists(opened) AndAlso File.ReadAllLines(opened).Length = count Then Exit For
                Threading.Thread.Sleep(100)
            Next
        Finally
            ' PATH is restored even when act throws.
            Environment.SetEnvironmentVariable("PATH", saved)
        End Try
        Return File.ReadAllLines(opened)
    End Function

End Class
