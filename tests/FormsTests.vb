Imports System.Threading
Imports System.Windows.Forms
Imports Aldevo
Imports Aldevo.Extensions

''' <summary>
''' The screens the first commit lacked, opened as their callers open them, filled and saved on a UI
''' thread; message boxes are answered, and the rows are read back through clsDatabase.
''' </summary>
<Collection("Forms")>
Public Class FormsTests

    ''' <summary>
    ''' Both test classes in the "Forms" collection create a FormsTests, so this constructor runs
    ''' before each of their tests. xUnit runs a collection's tests one after another, and the lock
    ''' with mblnReady makes the seeding below happen only once per process.
    ''' </summary>
    Private Shared ReadOnly Setup As New Object
    ''' <summary>
    ''' Set only after every insert below has succeeded. If one throws, the flag stays False and the
    ''' next constructor runs the whole seeding again.
    ''' </summary>
    Private Shared mblnReady As Boolean

    ''' <summary>One catalog for the class: customer 1 with its head office and one login user.</summary>
    Public Sub New()
        ' NoticeJobTests also enters here through New FormsTests(), so both classes share this one
        ' catalog and its globals.
        SyncLock Setup
            If mblnReady Then Return
            ' The folder name gets a new GUID in "N" form (hex digits without dashes), so each run
            ' gets its own name. It is set before the first Exec below, so every database call
            ' that follows sees it.
            Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", IO.Path.Combine(IO.Path.GetTempPath(), "formstests-" & Guid.NewGuid().ToString("N")))
            ' Replaces the placeholder token in DBCON_STR with ".". Rows later opens its OleDb
            ' connection with this same gstrCon.
            gstrCon = DBCON_STR.Replace("サーバー名", ".")
            ' Customer 1 is the current customer. NoticeJobTests switches it to 2 for its tests
            ' and its Dispose sets it back to 1.
            gCompanyInfo.lngCompanyCD = 1
            ' Error boxes then carry the error's text, which RunUI reports.
            Using app As New clsApplication
                app.DispErr = True
            End Using
            ' The ClosureNotice and Apology tests read this row back. The expected printed address
            ' "東京都千代田区一丁目1番" is Address1 "東京都千代田区" followed directly by Address2 "一丁目1番".
            Exec("INSERT INTO TB_CompanyInfo (CompanyCD,TRN,DaihyouNM,DaihyouKana,Address1,Address2,LicenseHoldersCD,DelFlg) VALUES (@CD,@TRN,@NM,@Kana,@A1,@A2,@LH,@Del)",
                 "@CD", 1, "@TRN", "株式会社テスト不動産", "@NM", "山田太郎", "@Kana", "ﾔﾏﾀﾞﾀﾛｳ", "@A1", "東京都千代田区", "@A2", "一丁目1番", "@LH", 13, "@Del", False)
            ' Office 1 is customer 1's head office (CentralOfficeFlg True). The address-change
            ' test answered No checks that its Address1 "千代田一丁目" is left unchanged.
            Exec("INSERT INTO TB_OfficeMst (BelongCompanyCD,OfficeCD,OfficeNM,CentralOfficeFlg,CityCD,Address1,Tel) VALUES (@B,@O,@N,@C,@City,@A1,@Tel)",
                 "@B", 1, "@O", 1, "@N", "本店", "@C", True, "@City", 13101, "@A1", "千代田一丁目", "@Tel", "03-0000-0000")
            ' User 7 and its password are the values the login test selects and types.
            Exec("INSERT INTO TB_UserStaff (UserStaffCD,UserStaffNM,Pass) VALUES (@CD,@NM,@P)", "@CD", 7, "@NM", "担当一郎", "@P", "secret")
            mblnReady = True
        End SyncLock
    End Sub

    ''' <summary>
    ''' nameValues alternates parameter name and value. An odd count makes nameValues(i + 1) throw
    ''' IndexOutOfRangeException at the last name.
    ''' </summary>
    Friend Shared Sub Exec(strSQL As String, ParamArray nameValues() As Object)
        ' The list and the parameters come from AldevoTests helpers and are passed late-bound as
        ' Object, so nothing here ties them to a concrete parameter type.
        Dim prms As Object = AldevoTests.NewParameterList()
        For i As Integer = 0 To nameValues.Length - 1 Step 2
            SqlParameterExtension.AddSqlParameter(prms, AldevoTests.New003("SqlParameter", CStr(nameValues(i)), nameValues(i + 1)))
        Next
        ' A new clsDatabase is used for each statement, and ExecuteScalar runs INSERTs and UPDATEs
        ' alike. Its return value is discarded.
        Call New clsDatabase().ExecuteScalar(strSQL, prms)
    End Sub

    ''' <summary>The rows of strTable whose strKey is intCode, read through 003's OleDb classes.</summary>
    Friend Shared Function Rows(strTable As String, strKey As String, intCode As Integer) As DataTable
        Dim asm = GetType(SqlParameterExtension).Assembly
        ' The OleDb types are looked up in the assembly that holds SqlParameterExtension. The True
        ' argument makes GetType throw if a type is absent, so it never returns Nothing.
        Dim cn As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbConnection", True), gstrCon)
        ' strTable and strKey are spliced into the SQL text as given and intCode as its decimal
        ' digits. Callers therefore pass only fixed table and column names. Example: ("TB_Closed",
        ' "CompanyCD", 1) gives "SELECT * FROM TB_Closed WHERE CompanyCD = 1".
        Dim da As Object = Activator.CreateInstance(asm.GetType("System.Data.OleDb.OleDbDataAdapter", True), "SELECT * FROM " & strTable & " WHERE " & strKey & " = " & intCode, cn)
        Dim dt As New DataTable
        ' A late-bound call on the Object adapter. DataAdapter.Fill opens a closed connection
        ' itself and closes it again afterwards.
        da.Fill(dt)
        Return dt
    End Function

    ''' <summary>
    ''' Runs open() on an STA thread. Every 200 ms each open form is handed once to onForm; a
    ''' message box is answered with answer.
    ''' </summary>
    Friend Shared Function RunUI(open As Action, onForm As Action(Of Form), Optional answer As DialogResult = DialogResult.Yes) As List(Of String)
        ' Box texts are appended in the order the boxes appear. The caller reads this list only
        ' after Join, when the UI thread has finished with it.
        Dim boxes As New List(Of String)
        ' Only the first exception is kept, whether it comes from open() or from onForm. Later
        ' ones are dropped.
        Dim failure As Exception = Nothing
        ' open() blocks in ShowDialog on this thread. The modal loop pumps this thread's messages,
        ' which is what makes the timer below tick, including inside nested dialogs that onForm
        ' opens with PerformClick.
        Dim ui As New Thread(
            Sub()
                ' A form stays in OpenForms across many ticks. The set makes each form instance
                ' reach onForm only once.
                Dim seen As New HashSet(Of Form)
                ' A WinForms Timer raises Tick on the thread that created it, through that
                ' thread's message loop. Its handler therefore runs on the UI thread, never
                ' concurrently with onForm.
                Dim tmr As New System.Windows.Forms.Timer With {.Interval = 200}
                AddHandler tmr.Tick,
                    Sub()
                        ' ToArray takes a snapshot, because answering a box or closing forms
                        ' changes Application.OpenForms while the loop walks it.
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                            ' Message boxes are told apart by type name alone. Their text comes
                            ' from a non-public "msgbox_text" field when the type has one, and
                            ' otherwise from the window caption.
                            If f.GetType().Name.Contains("MessageBox") Then
                                Dim text = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                boxes.Add(If(text Is Nothing, f.Text, CStr(text.GetValue(f))))
                                ' Setting DialogResult on a modal form closes it with that value.
                                ' Every box in one run gets the same answer.
                                f.DialogResult = answer
                            ElseIf f.Visible AndAlso seen.Add(f) Then
                                ' Run after the tick: Mono does not tick a timer again while its handler runs,
                                ' and the screen's own dialogs must still be answered.
                                f.BeginInvoke(Sub()
                                                  ' On failure every open form is closed. This unwinds
                                                  ' each nested ShowDialog, so open() returns and the
                                                  ' thread ends instead of waiting out the 60-second
                                                  ' Join.
                                                  Try
                                                      onForm(f)
                                                  Catch ex As Exception
                                                      If failure Is Nothing Then failure = ex
                                                      For Each g As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                                          g.Close()
                                                      Next
                                                  End Try
                                              End Sub)
                            End If
                        Next
                    End Sub
                ' Started before open(), because open() does not return until the screen closes.
                tmr.Start()
                Try
                    open()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                End Try
                ' Reached only after open() has returned, so the timer stops once the screen and
                ' its dialogs are gone.
                tmr.Dispose()
            End Sub)
        ' WinForms windows need a single-threaded apartment, and a new Thread defaults to MTA, so
        ' this must be set before Start.
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ' Join waits up to 60000 ms. If the screen stays open, the assertion fails while the UI
        ' thread keeps running.
        Assert.True(ui.Join(60000), "the screen did not close")
        ' The outer message lists the box texts joined with " / ". Because DispErr is on, this
        ' usually includes the screen's error text. The inner exception is the original failure.
        If failure IsNot Nothing Then Throw New Exception(String.Join(" / ", boxes), failure)
        ' Returned even on success, so tests can assert on the boxes shown; the login test, for
        ' example, expects exactly one.
        Return boxes
    End Function

    <Fact>
    Public Sub OfficeEditorAddsAnOfficeAndHandsBackItsCode()
        ' The form is created on the test thread, filled on the UI thread, and read here again
        ' after RunUI returns, so OfficeCDInfo can be used once the dialog has closed.
        Dim frm As New frmAddOffice
        RunUI(Sub()
                  ' Set inside open(), so both properties are in place before ShowDialog loads the
                  ' screen on the UI thread.
                  frm.btnEvent = clsCommon.enmBtnEvent._Add
                  frm.CompanyCDInfo = 1
                  frm.ShowDialog()
              End Sub,
              Sub(f)
                  frm.txtOfficeNM.Text = "横浜支店"
                  frm.txtAddress1.Text = "横浜市中区"
                  frm.txtTel.Text = "045-000-0000"
                  ' Saving closes the dialog, which ends ShowDialog and so the UI thread.
                  frm.cmdSaveClose.PerformClick()
              End Sub)
        ' OfficeCDInfo, read after closing, carries the code the save gave the new office. Rows(0)
        ' throws if no row was stored under it.
        Dim dr As DataRow = Rows("TB_OfficeMst", "OfficeCD", frm.OfficeCDInfo).Rows(0)
        Assert.Equal("横浜支店", dr("OfficeNM"))
        Assert.Equal(1, dr("BelongCompanyCD"))
        ' A second office added for customer 1 is stored as a branch, not as the head office.
        Assert.Equal(False, dr("CentralOfficeFlg"))
        Assert.Equal("045-000-0000", dr("Tel"))
    End Sub

    <Fact>
    Public Sub ClosureNoticeIsSavedAndEditedFromItsList()
        Dim frm As New frmEditOtherDocClosed
        RunUI(Sub()
                  frm.btnEvent = clsCommon.enmBtnEvent._Add
                  frm.ShowDialog()
              End Sub,
              Sub(f)
                  ' New notices start from the customer's trade name and representative.
                  Assert.Equal("株式会社テスト不動産", frm.txtTRN.Text)
                  Assert.Equal("山田太郎", frm.txtRepresentativeName.Text)
                  frm.txtTitle.Text = "廃業届"
                  frm.txtNotificationPersonName.Text = "山田太郎"
                  frm.cmdSaveClose.PerformClick()
              End Sub)
        ' Exactly one row is expected for customer 1, so each run adds its notice only once.
        Dim dt As DataTable = Rows("TB_Closed", "CompanyCD", 1)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("廃業届", dt.Rows(0)("Title"))
        Assert.IsType(Of DateTime)(dt.Rows(0)("AddDate"))

        ' A second, separate screen in edit mode, pointed by SelectID at the row just saved.
        Dim edit As New frmEditOtherDocClosed
        RunUI(Sub()
                  edit.btnEvent = clsCommon.enmBtnEvent._Edit
                  edit.SelectID = dt.Rows(0)("ID")
                  edit.ShowDialog()
              End Sub,
              Sub(f)
                  ' The edit screen loads the stored title before the new one is typed over it.
                  Assert.Equal("廃業届", edit.txtTitle.Text)
                  edit.txtTitle.Text = "廃業等届出書"
                  edit.cmdSaveClose.PerformClick()
              End Sub)
        dt = Rows("TB_Closed", "CompanyCD", 1)
        ' Still one row, so saving in edit mode updates the existing row instead of inserting a
        ' new one.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("廃業等届出書", dt.Rows(0)("Title"))
        ' The notification person was not touched by the edit and must survive it.
        Assert.Equal("山田太郎", dt.Rows(0)("NotificationPersonName"))
    End Sub

    <Fact>
    Public Sub LetterOfApologyIsSavedWithTheCustomersDetails()
        Dim frm As New frmEditOtherDocManuscript
        RunUI(Sub()
                  frm.btnEvent = clsCommon.enmBtnEvent._Add
                  frm.ShowDialog()
              End Sub,
              Sub(f)
                  frm.txtTitle.Text = "始末書"
                  frm.txtSentence.Text = "届出が遅れました。" & vbCrLf & "今後注意いたします。"
                  frm.cmdSaveClose.PerformClick()
              End Sub)
        ' Apology rows are keyed by BelongCompanyCD, not CompanyCD.
        Dim dr As DataRow = Rows("TB_Apology", "BelongCompanyCD", 1).Rows(0)
        ' The two lines must come back with their vbCrLf intact.
        Assert.Equal("届出が遅れました。" & vbCrLf & "今後注意いたします。", dr("Sentence"))
        Assert.Equal("株式会社テスト不動産", dr("TRN"))
        ' The stored address is the customer's Address1 and Address2 run together with no
        ' separator.
        Assert.Equal("東京都千代田区一丁目1番", dr("Address"))
    End Sub

    ''' <summary>
    ''' Adds a change entry to a new rewrite-application document (Entry 4, as frmAddRewriteLicense makes
    ''' it) the way frmSelectRewriteLicense opens the entry form; returns the saved entry.
    ''' </summary>
    Private Shared Function AddRewriteEntry(frm As frmEditDocBase, intDoc As Integer, fill As Action, answer As DialogResult) As DataRow
        ' The document's UpdateDate is seeded at 2020-01-01 so the assertion after saving can show
        ' that adding the entry moved it forward.
        Exec("INSERT INTO TB_NewModModDocMain (ID,Title,AddDate,UpdateDate,CompanyCD,Entry) VALUES (@ID,@T,@D,@D,@C,@E)",
             "@ID", intDoc, "@T", "書換え", "@D", New DateTime(2020, 1, 1), "@C", 1, "@E", "4")
        RunUI(Sub()
                  frm.btnEvent = clsCommon.enmBtnEvent._Add
                  ' pAttachCD ties the new entry to document intDoc. The caller gives each use its
                  ' own intDoc (101, 102) so their entries never mix.
                  frm.pAttachCD = intDoc
                  frm.ShowDialog()
              End Sub,
              Sub(f)
                  fill()
                  ' frm is typed as frmEditDocBase, so the save button is taken by name from the
                  ' form's own Controls.
                  DirectCast(frm.Controls("cmdSaveClose"), Button).PerformClick()
              End Sub, answer)
        ' UpdateDate must now be later than the seeded 2020-01-01.
        Assert.True(CDate(Rows("TB_NewModModDocMain", "ID", intDoc).Rows(0)("UpdateDate")) > New DateTime(2020, 1, 1))
        ' Only one entry exists under intDoc, so the first row is the one just saved.
        Return Rows("TB_NewModModDocSub", "AttachCD", intDoc).Rows(0)
    End Function

    <Fact>
    Public Sub RepresentativeNameChangeAnsweredYesAlsoRenamesTheRepresentative()
        Dim frm As New frmEditRewriteLicenseName
        Dim dr As DataRow = AddRewriteEntry(frm, 101,
                                            Sub()
                                                ' The "before" name is filled from the customer's
                                                ' DaihyouNM "山田太郎" seeded in the constructor.
                                                Assert.Equal("山田太郎", frm.txtBeforeNM.Text)
                                                frm.txtNM.Text = "山田花子"
                                                frm.txtKana.Text = "ﾔﾏﾀﾞﾊﾅｺ"
                                            End Sub, DialogResult.Yes)
        ' A representative-name entry is stored as ModType "42", with the old name in BefMod, the
        ' new one in AftMod and the new kana in Yobi4.
        Assert.Equal("42", CStr(dr("ModType")))
        Assert.Equal("山田太郎", dr("BefMod"))
        Assert.Equal("山田花子", dr("AftMod"))
        Assert.Equal("ﾔﾏﾀﾞﾊﾅｺ", dr("Yobi4"))
        ' Answering Yes also writes the new name into the customer row itself.
        Assert.Equal("山田花子", Rows("TB_CompanyInfo", "CompanyCD", 1).Rows(0)("DaihyouNM"))
        ' Restores the seeded name, since later tests read the same customer row.
        Exec("UPDATE TB_CompanyInfo SET DaihyouNM=@NM WHERE CompanyCD=@CD", "@NM", "山田太郎", "@CD", 1)
    End Sub

    <Fact>
    Public Sub HeadOfficeAddressChangeAnsweredNoLeavesTheOfficeAsItWas()
        Dim frm As New frmEditRewriteLicenseAddress
        Dim dr As DataRow = AddRewriteEntry(frm, 102,
                                            Sub()
                                                frm.txtZipCD.Text = "100-0001"
                                                frm.txtCityCD.Text = "13102"
                                                frm.txtAddress1.Text = "日本橋一丁目"
                                                frm.txtAddress2.Text = "2番3号"
                                            End Sub, DialogResult.No)
        ' An address entry is ModType "43". Yobi2 holds the city code, Yobi3 the two address boxes
        ' joined ("日本橋一丁目" + "2番3号"), and Yobi7 only the second box.
        Assert.Equal("43", CStr(dr("ModType")))
        Assert.Equal("13102", CStr(dr("Yobi2")))
        Assert.Equal("日本橋一丁目2番3号", dr("Yobi3"))
        Assert.Equal("2番3号", dr("Yobi7"))
        Assert.Contains("千代田一丁目", CStr(dr("BefMod")))
        ' Answering No leaves the head office, picked out by its CentralOfficeFlg, with its seeded
        ' Address1.
        Assert.Equal("千代田一丁目", Rows("TB_OfficeMst", "BelongCompanyCD", 1).Select("CentralOfficeFlg = True")(0)("Address1"))
    End Sub

    <Fact>
    Public Sub LoginTakesTheChosenUserOnlyWithItsPassword()
        ' Turns on the password check for this test only. It is switched off again once RunUI
        ' returns.
        gConfigOption.blnLoginPass = True
        Dim frm As New frmLogin
        Dim boxes = RunUI(Sub() frm.ShowDialog(),
                          Sub(f)
                              ' Both attempts run in one onForm call. The wrong password raises
                              ' one box, which is answered OK; the right one lets the screen
                              ' close.
                              frm.cmbUserStaff.SelectedValue = 7
                              frm.txtPass.Text = "wrong"
                              frm.cmdLogin.PerformClick()
                              frm.txtPass.Text = "secret"
                              frm.cmdLogin.PerformClick()
                          End Sub, DialogResult.OK)
        gConfigOption.blnLoginPass = False
        ' Copies the global, then clears it before any assertion, so a failing assertion still
        ' leaves the global reset.
        Dim chosen = glngUserStaffID
        glngUserStaffID = 0
        ' One box in all: the refused attempt. The accepted login shows none.
        Assert.Single(boxes)
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal(7L, chosen)
    End Sub

    <Fact>
    Public Sub EmployeeNoticeHubListsOnlyItsDocumentsAndDeletesADocumentWithItsEntries()
        ' Document 201 has Entry "2" and document 202 has Entry "1". The hub is expected to list
        ' only the first.
        Exec("INSERT INTO TB_NewModModDocMain (ID,Title,AddDate,CompanyCD,Entry,DescribedBelow) VALUES (@ID,@T,@D,@C,@E,@O)",
             "@ID", 201, "@T", "本店の従業員", "@D", Now, "@C", 1, "@E", "2", "@O", "1")
        Exec("INSERT INTO TB_NewModModDocMain (ID,Title,AddDate,CompanyCD,Entry) VALUES (@ID,@T,@D,@C,@E)",
             "@ID", 202, "@T", "名簿の変更", "@D", Now, "@C", 1, "@E", "1")
        ' One entry with ModType "23" under document 201, so deleting 201 must remove it too.
        Exec("INSERT INTO TB_NewModModDocSub (AttachCD,CompanyCD,ModType,Submit) VALUES (@A,@C,@M,@S)", "@A", 201, "@C", 1, "@M", "23", "@S", "氏名変更")
        Dim hub As New frmSelectEmployeeChangeNotice
        RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  Assert.Equal(1, hub.dgvNewModModDocMain.RowCount)
                  Assert.Equal(1, hub.dgvNewModModDocSub.RowCount)
                  Assert.True(hub.cmdEdit.Enabled)
                  ' The delete confirmation is answered Yes by RunUI's default.
                  hub.cmdDeleteDoc.PerformClick()
                  Assert.Equal(0, hub.dgvNewModModDocMain.RowCount)
                  ' With no document left, the content panel is disabled.
                  Assert.False(hub.panModContent.Enabled)
                  hub.Close()
              End Sub)
        Assert.Equal(0, Rows("TB_NewModModDocMain", "ID", 201).Rows.Count)
        Assert.Equal(0, Rows("TB_NewModModDocSub", "AttachCD", 201).Rows.Count)
        ' Document 202 belongs to another kind and must survive the deletion.
        Assert.Equal(1, Rows("TB_NewModModDocMain", "ID", 202).Rows.Count)
    End Sub

    <Fact>
    Public Sub ChiefNoticeHubMakesANewDocumentThroughItsNameDialog()
        ' Staff 5 is flagged as a resident broker, so it is offered in the name dialog's staff
        ' combo.
        Exec("INSERT INTO TB_StaffMst (BelongCompanyCD,StaffCD,NM,ResidentBuildingTradingChiefFlag) VALUES (@B,@S,@N,@F)", "@B", 1, "@S", 5, "@N", "取引士五郎", "@F", True)
        Dim hub As New frmSelectChiefChangeNotice
        RunUI(Sub() hub.ShowDialog(),
              Sub(f)
                  ' onForm sees both forms. cmdNewDoc opens the name dialog modally, the timer
                  ' hands that dialog to onForm while the hub's handler still waits in
                  ' PerformClick, and the hub's assertions run only after the dialog has saved and
                  ' closed.
                  If f Is hub Then
                      hub.cmdNewDoc.PerformClick()
                      Assert.Equal(1, hub.dgvNewModModDocMain.RowCount)
                      ' DescribedBelow holds the code of the staff member chosen in the dialog.
                      Assert.Equal("5", CStr(hub.dgvNewModModDocMain.CurrentRow.Cells("sDescribedBelow").Value))
                      hub.Close()
                  ElseIf TypeOf f Is frmEditChiefChangeNoticeDocName Then
                      Dim dlg = DirectCast(f, frmEditChiefChangeNoticeDocName)
                      dlg.cmbStaffNM.SelectedValue = 5
                      dlg.txtNewTitle.Text = "登録簿の変更"
                      dlg.cmdSaveClose.PerformClick()
                  End If
              End Sub)
    End Sub
End Class
