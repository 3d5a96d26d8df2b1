Imports System.IO
Imports Aldevo
Imports NPOI.HSSF.UserModel

' The other notices and certificates, each tried from the work menu as a user would:
' add in the editor, see it in the list, print it, delete it.
Public Class OtherDocJobTests

    ' The "**" markers each print function writes (a template missing one fails the report).
    Private Shared ReadOnly Markers As New Dictionary(Of String, String) From {
        {"E01", "提出日_元号,提出日_年,提出日_月,提出日_日,地方整備局長,知事,内容,所在地,商号又は名称,役職,代表氏名"},
        {"E02", "印刷日_年号,印刷日_年,印刷日_月,印刷日_日,地方整備局長,知事,届出者_住所1,届出者_住所2,届出者_住所3,届出者_住所4,届出者_氏名,登録氏名,生年月日_年号,生年月日_年,生年月日_月,生年月日_日,登録年月日_年号,登録年月日_年,登録年月日_月,登録年月日_日,本籍1,本籍2,本籍3,住所1,住所2,住所3,住所,商号又は名称,県名,免許証番号2,免許証番号3,理由_年号,理由_年,理由_月,理由_日,届出時の登録番号1,届出時の登録番号2,届出時の登録番号3,届出時の登録番号4,届出時の登録番号5,届出時の登録番号6,届出時の登録番号7,届出時の登録番号8,届出時の登録番号9"},
        {"E03", "年号,年,月,日,地方整備局長,知事,氏名"},
        {"E04", "年号,年,月,日,地方整備局長,知事,届出者_住所1,届出者_住所2,届出者_住所3,届出者_住所4,届出者_役職,届出者_氏名,商号又は名称,氏名,所在地1,所在地2,理由_年号,理由_年,理由_月,理由_日,届出時の免許証番号1,届出時の免許証番号2,届出時の免許証番号3,届出時の免許証番号4,届出時の免許証番号5,届出時の免許証番号6,届出時の免許証番号7,届出時の免許証番号8,届出時の免許証番号9,届出時の免許証番号10"},
        {"E05", "受任者_所在地,受任者_TEL_Text,受任者_TEL,受任者_FAX_Text,受任者_FAX,受任者_氏名,受任者_番号_Text,受任者_番号,文章,委任期間_年号,委任期間_年,委任期間_月,委任期間_日,提出日_元号,委任者_所在地,委任者_商号又は名称,委任者_氏名"},
        {"E06", "届出日_年号,届出日_年,届出日_月,届出日_日,地方整備局長,知事,供託の原因,供託番号_年号,供託番号_年1,供託番号_年2,供託番号_,供託年月日_年号,供託年月日_年,供託年月日_月,供託年月日_日,供託所_法務局,供託所_支局,供託所_出張所,金銭,有価証券,充当額,振替国債,前供託番号,前供託年月日,事務所,届出時の免許証番号1,届出時の免許証番号2,届出時の免許証番号3,届出時の免許証番号4,届出時の免許証番号5,届出時の免許証番号6,届出時の免許証番号7,届出時の免許証番号8,届出時の免許証番号9,届出時の免許証番号10,届出者_商号又は名称,届出者_郵便番号,届出者_所在地1,届出者_所在地2,届出者_所在地3,届出者_所在地4,届出者_TEL,届出者_FAX,届出者_役職,届出者_氏名,事務所1_名称2,事務所1_所在地2,供託番号_番号1,供託番号_番号2,供託番号_番号3,供託番号_番号4,供託番号_番号5,供託番号_番号6,供託番号_番号7,供託番号_番号8,充当額1,充当額2,充当額3,充当額4,充当額5,充当額6,充当額7,充当額8,充当額9,充当額10,充当額11,振替国債1,振替国債2,振替国債3,振替国債4,振替国債5,振替国債6,振替国債7,振替国債8,振替国債9,振替国債10,振替国債11,金銭1,金銭2,金銭3,金銭4,金銭5,金銭6,金銭7,金銭8,金銭9,金銭10,金銭11,前供託年月日1_年,前供託年月日1_年号,前供託年月日1_日,前供託年月日1_月,前供託番号1_番号1,前供託番号1_番号2,前供託番号1_番号3,前供託番号1_番号4,前供託番号1_番号5,前供託番号1_番号6,前供託番号1_番号7,前供託番号1_番号8,前供託番号1_年1,前供託番号1_年2,前供託番号1_年号"},
        {"Z03", "線路名,最寄駅,徒歩"},
        {"Z04", "提出日_元号,提出日_年,提出日_月,提出日_日,地方整備局長,知事,届出者_住所1,届出者_住所2,届出者_氏名,その他,免許証番号,商号又は名称,代表者氏名,所在地,取戻し額,失効年月日_元号,失効年月日_年,失効年月日_月,失効年月日_日,事務所の名称1,事務所所在地1,事務所の名称2,事務所所在地2,事務所の名称3,事務所所在地3,廃止日,申請者_所属,申請者_氏名,TEL"},
        {"Z05", "提出日_元号,提出日_年,提出日_月,提出日_日,地方整備局長,知事,申請者_住所1,申請者_住所2,申請者_氏名,その他,商号又は名称1,代表者氏名1,所在地1"},
        {"Z07", "提出日_元号,提出日_年,提出日_月,提出日_日,地方整備局長,知事,申請者_商号又は名称1,申請者_商号又は名称2,申請者_郵便番号,申請者_所在地1,申請者_所在地2,申請者_所在地3,申請者_所在地4,申請者_氏名,申請者_役職,申請者_TEL,申請者_FAX,申請時の免許証番号,商号又は名称カナ,商号又は名称,代表者氏名カナ,代表者氏名,事務所所在地1,理由1,申請時の免許証番号1,申請時の免許証番号2,申請時の免許証番号3,申請時の免許証番号4,申請時の免許証番号5,申請時の免許証番号6,申請時の免許証番号7,申請時の免許証番号8,申請時の免許証番号9,申請時の免許証番号10"},
        {"Z08", "提出日_元号,提出日_年,提出日_月,提出日_日,地方整備局長,知事,商号又は名称,免許証番号_知事,免許証番号_1,免許証番号_2,役職,代表者氏名,対象_名称1,対象_名称2,対象_所在地1,対象_所在地2,対象_TEL,売主_商号又は名称,売主_知事,売主_登録番号1,売主_登録番号2,物件_名称,物件_所在地,物件_宅地,物件_敷地面積,物件_戸建住宅,物件_戸建_延べ面積,物件_区分所有建物,物件_区分_延べ面積,業務開始_元号,業務開始_年,業務開始_月,業務開始_日,業務終了_元号,業務終了_年,業務終了_月,業務終了_日,取引士_氏名,取引士_登録番号"}
    }

    ' A fresh catalog with customer 1 (Tokyo licence), its head office and its chief broker and applicant (staff 7), the user's office, and the templates of
    ' the forms named in a folder of their own, one marker a row in column F from row 6 (room for the offsets some markers are written at).
    Private Shared Sub NewCustomer(ParamArray forms() As String)
        ' Each call works in a new temporary folder named by a GUID in "N" format (32 hex digits,
        ' no hyphens), so no two runs share a database or templates. The other tests treat
        ' ALDEVO_DB_DIR as the folder the database is opened from, and one of them swaps it to
        ' make database access fail.
        Dim dir As String = Path.Combine(Path.GetTempPath(), "od" & Guid.NewGuid().ToString("N"))
        ' The "frm" subfolder receives the templates written below, and strPathFormFile points at
        ' it.
        Directory.CreateDirectory(Path.Combine(dir, "frm"))
        Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dir)
        Dim cp As New clsCommonProc
        ' Customer code 1 must match gCompanyInfo.lngCompanyCD set below, or the lists and prints
        ' would find no company.
        cp.Exec_SQL("INSERT INTO TB_CompanyInfo (CompanyCD, TRN, LicenseHoldersCD, RegionalBureauCD, LicenseNumber1, LicenseNumber2, LicenseNumber3) VALUES (1, '宅建不動産', 13, 0, 13, 5, 12345)")
        ' The office's Transport and Station values are what the office guide map is expected to
        ' print under 線路名 and 最寄駅.
        cp.Exec_SQL("INSERT INTO TB_OfficeMst (BelongCompanyCD, OfficeCD, OfficeNM, CentralOfficeFlg, Address1, Transport, Station, TimeRequired) VALUES (1, 1, '本店', 'True', '新宿区西新宿2-8-1', 'JR中央線', '新宿', 5)")
        ' Staff code 7 is the value the death notice's combo box is set to, and both flags are set
        ' so this one person counts as the chief broker and as the applicant.
        cp.Exec_SQL("INSERT INTO TB_StaffMst (StaffCD, BelongCompanyCD, NM, ResidentBuildingTradingChiefFlag, ApplicantFlag, RegistNumber1) VALUES (7, 1, '宅建 太郎', 'True', 'True', 13)")
        cp.Exec_SQL("INSERT INTO TB_UserInfo (UserNM, DaihyouNM, Address1) VALUES ('宅建事務所', '行政 一郎', '千代田区1-1')")
        ' These globals are set by hand because no login runs here. Every later step reads them as
        ' the current company and template paths.
        gCompanyInfo.lngCompanyCD = 1
        gCompanyInfo.strTRN = "宅建不動産"
        ' Both folder paths end in a backslash, the same form the fourth-deposit test uses for
        ' gstrFromFilePath.
        gConfigOption.strPathFormFile = Path.Combine(dir, "frm") & "\"
        gConfigOption.strPathFormPrtExcel = dir & "\"
        ' With no forms given, no template is written; tests that print nothing, or that read
        ' templates elsewhere, call it that way.
        For Each form As String In forms
            Using book As New HSSFWorkbook()
                Dim sheet = book.CreateSheet("Sheet1")
                ' A form code missing from Markers throws KeyNotFoundException here, before any
                ' screen opens.
                Dim names() As String = Markers(form).Split(","c)
                For i As Integer = 0 To names.Length - 1
                    ' Row and cell indexes are zero-based, so marker i goes in row i+5 (sheet row
                    ' 6 onward), column F. For example, E03's "年号" lands at row index 5 and "氏名"
                    ' at row index 11. Printed reads the same cell back, so the two must keep the
                    ' same offset.
                    sheet.CreateRow(i + 5).CreateCell(5).SetCellValue("**" & names(i))
                Next
                ' FileMode.Create overwrites an existing file. HSSFWorkbook writes the legacy
                ' binary .xls format the file name promises.
                Using fs As New FileStream(Path.Combine(dir, "frm", form & ".xls"), FileMode.Create)
                    book.Write(fs)
                End Using
            End Using
        Next
    End Sub

    ''' <summary>
    ''' A step is matched by Name against the topmost visible form: the form's Name, or
    ''' "MessageBoxForm" for a message box. Act then runs on that form.
    ''' </summary>
    Private Class [Step]
        Public Name As String
        Public Act As Action(Of Form)
    End Class

    ''' <summary>
    ''' Short constructor so step lists read as a script.
    ''' </summary>
    Private Shared Function S(name As String, act As Action(Of Form)) As [Step]
        Return New [Step] With {.Name = name, .Act = act}
    End Function

    Private Shared Function Ctl(f As Form, name As String) As Control
        ' The recursive Find searches nested containers too. Indexing (0) throws when no control
        ' has that name, and Drive records that as the step's error.
        Return f.Controls.Find(name, True)(0)
    End Function

    Private Shared Sub Click(f As Form, name As String)
        ' The cast throws for a control that is not a Button. PerformClick raises the same Click
        ' handler a user's click would.
        CType(Ctl(f, name), Button).PerformClick()
    End Sub

    ' The text a message box shows (Mono keeps it in a field of its form).
    Private Shared Function MessageText(box As Form) As String
        ' Joins every non-public instance String field of the box's type, so the caption and any
        ' other strings come along with the message. Callers therefore check with Contains or just
        ' report the text.
        Return String.Join(" ", box.GetType().GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                                Where(Function(fi) fi.FieldType Is GetType(String)).Select(Function(fi) fi.GetValue(box)))
    End Function

    ' Opens the work menu and runs each step on the form of its name when that form is the last one
    ' opened. A message box no step waits for is an error: its text is returned and everything closes.
    ' "MessageBoxForm" steps answer a message box. The page read by the last print is in mPrinted.
    Private Shared Function Drive(ParamArray steps() As [Step]) As List(Of String)
        Dim errors As New List(Of String)
        Dim todo As New Queue(Of [Step])(steps)
        ' The stopwatch measures time since the last step ran, which feeds the 30-second timeout
        ' below.
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Dim busy As Boolean = False
        ' A 100 ms polling timer; its Tick runs on the UI thread, so it can inspect forms
        ' directly.
        Dim timer As New Timer With {.Interval = 100}
        Dim closeAll As Action = Sub()
                                     ' Newest forms close first, so a modal dialog is closed
                                     ' before its owner. ToArray takes a snapshot because closing
                                     ' a form changes Application.OpenForms during the loop.
                                     For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToArray()
                                         If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                     Next
                                 End Sub
        AddHandler timer.Tick,
            Sub()
                ' busy stays set from the moment a step is dequeued until its posted action
                ' starts. Without it, later ticks could match the same form again or skip ahead.
                If busy Then Return
                ' The last visible form in opening order is taken as the one the user would be
                ' facing.
                Dim top As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible)
                If top Is Nothing Then Return
                ' Message boxes are recognised by their type name, so steps wait for them with the
                ' fixed name "MessageBoxForm".
                Dim name As String = If(top.GetType().Name = "MessageBoxForm", "MessageBoxForm", top.Name)
                ' Only the head of the queue is considered. A form no step waits for is left alone
                ' unless it is a message box, or until the timeout.
                If todo.Count > 0 AndAlso todo.Peek().Name = name Then
                    Dim s As [Step] = todo.Dequeue()
                    busy = True
                    ' The action is posted with BeginInvoke so it runs after this Tick returns.
                    ' busy is cleared before the action runs because a click that opens a modal
                    ' dialog blocks inside Act. The dialog's own message loop keeps the timer
                    ' ticking, and the next steps can then drive that dialog.
                    top.BeginInvoke(Sub()
                                        busy = False
                                        Try
                                            s.Act(top)
                                        Catch ex As Exception
                                            ' Any exception, including a failed Assert inside a
                                            ' step, is recorded with the step name. closeAll then
                                            ' closes everything so ShowDialog below returns
                                            ' instead of hanging.
                                            errors.Add(s.Name & ": " & ex.ToString())
                                            closeAll()
                                        End Try
                                    End Sub)
                    ' Restarting on every step taken makes the 30-second limit count from the last
                    ' progress, not from the start.
                    watch.Restart()
                ElseIf name = "MessageBoxForm" Then
                    ' A message box that no step is waiting for ends the run, and its text becomes
                    ' the error.
                    errors.Add("message: " & MessageText(top))
                    closeAll()
                ElseIf watch.Elapsed.TotalSeconds > 30 Then
                    errors.Add("stuck on " & name & If(todo.Count > 0, " waiting for " & todo.Peek().Name, ""))
                    watch.Restart()
                    closeAll()
                End If
            End Sub
        ' The menu runs modally, so this call returns only when the menu closes, either by the
        ' last step or by closeAll. The timer starts just before so the first tick can find the
        ' menu.
        Using menu As New frmMenuWorkSelect
            timer.Start()
            menu.ShowDialog()
            timer.Stop()
        End Using
        timer.Dispose()
        ' Only the first unreached step is reported; the rest of the queue follows from it.
        If todo.Count > 0 Then errors.Add("not reached: " & todo.Peek().Name)
        Return errors
    End Function

    ' The print option dialog goes on; the viewer's first page is kept.
    Private Shared mPrinted As NPOI.SS.UserModel.ISheet

    ''' <summary>
    ''' The two steps are returned separately so a caller can put another screen between them, as
    ''' the office map test does with print(0) and print(1).
    ''' </summary>
    Private Shared Function PrintSteps() As [Step]()
        Return {S("frmPrintOption", Sub(f) Click(f, "cmdNext")),
                S("frmPrintViewer", Sub(f)
                                        ' Single throws unless the viewer holds exactly one viewer
                                        ' control. Only page 0 is kept, and mPrinted is shared and
                                        ' overwritten by each print.
                                        mPrinted = f.Controls.OfType(Of AdvanceSoftware.VBReport8.ViewerControl)().Single().Document.Pages(0).Sheet
                                        f.Close()
                                    End Sub)}
    End Function

    ' The text printed in place of a marker of the form.
    Private Shared Function Printed(form As String, marker As String) As String
        ' The marker's position in the Markers list gives its row, matching the layout NewCustomer
        ' wrote. For example, E03's "氏名" is at index 6, so row index 11, cell 5.
        Dim i As Integer = Array.IndexOf(Markers(form).Split(","c), marker)
        ' DataFormatter returns the cell's displayed text, so numeric cells compare as strings
        ' such as "1234".
        Return New NPOI.SS.UserModel.DataFormatter().FormatCellValue(mPrinted.GetRow(i + 5).GetCell(5))
    End Function

    Private Shared Function Yes() As [Step]
        ' Setting DialogResult closes the modal box and answers Yes, as a confirmation expects.
        Return S("MessageBoxForm", Sub(f) f.DialogResult = DialogResult.Yes)
    End Function

    Private Shared Function Rows(f As Form, Optional grid As String = "dgvList") As Integer
        ' Counts the grid's rows; Manage expects 0 once the only notice is deleted.
        Return CType(Ctl(f, grid), DataGridView).RowCount
    End Function

    ' "rows:title of the first row" of a list, the row clicked (made current) as a user does before printing.
    Private Shared Function Listed(f As Form, Optional grid As String = "dgvList") As String
        Dim dgv As DataGridView = Ctl(f, grid)
        ' Setting CurrentCell makes row 0 current, as a click would, so print and delete act on
        ' it. This throws when the list is empty.
        dgv.CurrentCell = dgv.Rows(0).Cells("Title")
        ' For example, one saved death notice gives "1:死亡届".
        Return dgv.RowCount & ":" & CStr(dgv.CurrentRow.Cells("Title").Value)
    End Function

    Private Shared Function Steps(ParamArray parts()() As [Step]) As [Step]()
        ' Concatenates the step groups in the order given, so one queue runs the whole job.
        Return parts.SelectMany(Function(p) p).ToArray()
    End Function

    ' A job as a user does it: from the work menu's button to the list, Add, fill and save in the
    ' editor (then the steps of afterSave), print the new row, delete it. Returns the errors on the
    ' way and what the list showed after the save ("rows:title").
    Private Shared Function Manage(menuButton As String, list As String, editor As String, fill As Action(Of Form),
                                   ParamArray afterSave() As [Step]) As Tuple(Of List(Of String), String)
        Dim shown As String = ""
        ' The proxy list names its grid differently from every other list here.
        Dim grid As String = If(list = "frmProxyList", "dgvProxyList", "dgvList")
        ' The queue follows the user's path. After the last step closes the menu, Drive returns.
        Dim errors = Drive(Steps(
            {S("frmMenuWorkSelect", Sub(f) Click(f, menuButton)),
             S(list, Sub(f) Click(f, "cmdAdd")),
             S(editor, Sub(f)
                           ' fill runs before the save, so cmdSaveClose sees the typed values.
                           fill(f)
                           Click(f, "cmdSaveClose")
                       End Sub)},
            afterSave,
            {S(list, Sub(f)
                         ' The list is read right after the save returns to it. Listed also makes
                         ' the new row current for cmdPrint.
                         shown = Listed(f, grid)
                         Click(f, "cmdPrint")
                     End Sub)},
            PrintSteps(),
            {S(list, Sub(f) Click(f, "cmdDel")), Yes(),
             S(list, Sub(f)
                         ' Expects no rows after the delete because NewCustomer's fresh catalog
                         ' held only the row added here. A failure here is recorded by Drive like
                         ' any other step error.
                         Assert.Equal(0, Rows(f, grid))
                         Click(f, "cmdClose")
                     End Sub),
             S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose"))}))
        ' Item1 holds the errors and Item2 the "rows:title" text captured from the list.
        Return Tuple.Create(errors, shown)
    End Function

    ' One job of a list and its editor, the fields given as "control=value" (a combo box takes the
    ' value, a radio button is checked); the title and the last field must come out in list and print.
    <Theory>
    <InlineData("cmdDeathList", "frmEditOtherDocDeathList", "frmEditOtherDocDeath", "E02", "登録氏名", "txtTitle=死亡届", "cmbStaffNM=7", "=宅建 太郎")>
    <InlineData("cmdEtcDocCertificate", "frmEditOtherDocClosedList", "frmEditOtherDocClosed", "E04", "届出者_氏名", "txtTitle=廃業届", "txtNotificationPersonName=宅建 次郎")>
    <InlineData("cmdNotRegistryCert", "frmEditOtherDocCommitList", "frmEditOtherDocCommit", "E03", "氏名", "txtTitle=誓約書", "txtNM=宅建 三郎")>
    <InlineData("cmdSendCnfirmDocs", "frmEditOtherDocManuscriptList", "frmEditOtherDocManuscript", "E01", "内容", "txtTitle=始末書", "txtSentence=帳簿の備付けを怠りました。")>
    <InlineData("cmdRegain", "frmBusinessGuaranteeBackList", "frmBusinessGuaranteeBack", "Z04", "申請者_氏名", "txtTitle=取戻公告", "txtName=宅建 四郎")>
    <InlineData("cmdNoOffer", "frmNoLoanOfferList", "frmNoLoanOffer", "Z05", "その他", "txtTitle=債権証明", "radType6=", "txtRelationOther=保証協会")>
    <InlineData("cmdReissue", "frmReissueList", "frmReissue", "Z07", "理由1", "txtTitle=再交付", "txtReason=汚損")>
    <InlineData("cmdProxyList", "frmProxyList", "frmProxy", "E05", "文章", "txtTitle=委任状", "txtProxyText=申請手続の一切")>
    <InlineData("cmd502", "frm502List", "frm502", "Z08", "物件_名称", "txtTitle=案内所届", "txtArticleName=宅建ヒルズ")>
    <InlineData("Button1", "frmEditOtherDocDepositList", "frmEditOtherDocDeposit", "E06", "供託所_法務局", "txtTitle=供託済届", "txtLegalBureau=東京")>
    Public Sub NoticeIsAddedListedPrintedAndDeleted(menuButton As String, list As String, editor As String, form As String, marker As String,
                                                    ParamArray fields() As String)
        ' Only the template of the form under test is written.
        NewCustomer(form)
        Dim r = Manage(menuButton, list, editor,
                       Sub(f)
                           ' Entries starting with "=" set nothing: they only give the expected
                           ' printed text, for example the staff name printed when the combo box
                           ' picks a staff code.
                           For Each field As String In fields.Where(Function(x) Not x.StartsWith("="))
                               ' The control name is before the first "=", and the value is after
                               ' it. "radType6=" gives an empty value that the radio branch
                               ' ignores.
                               Dim c As Control = Ctl(f, field.Split("="c)(0))
                               Dim value As String = field.Split("="c)(1)
                               If TypeOf c Is ComboBox Then
                                   ' The value must parse as an Integer. "cmbStaffNM=7" selects
                                   ' the staff row with code 7 that NewCustomer inserted.
                                   CType(c, ComboBox).SelectedValue = CInt(value)
                               ElseIf TypeOf c Is RadioButton Then
                                   CType(c, RadioButton).Checked = True
                               Else
                                   c.Text = value
                               End If
                           Next
                       End Sub)
        ' All errors are joined into the failure message, so a failing case shows every reason at
        ' once.
        Assert.True(r.Item1.Count = 0, String.Join(vbLf, r.Item1))
        ' The first field is always the title, so the list must show "1:" plus it, for example
        ' "1:廃業届".
        Assert.Equal("1:" & fields(0).Split("="c)(1), r.Item2)
        ' The last entry's value must appear at the marker, for example "保証協会" under "その他" for
        ' Z05.
        Assert.Equal(fields.Last().Split("="c)(1), Printed(form, marker))
    End Sub

    ' A row typed into a MultiRow grid of a sub-form, then the sub-form saved.
    Private Shared Function GridRow(form As String, ParamArray values() As Object) As [Step]
        Return S(form, Sub(f)
                           ' The row goes into the grid's bound DataTable rather than being typed
                           ' cell by cell; the cast assumes the grid's DataSource is a DataTable.
                           Dim table As DataTable = CType(Ctl(f, "dgvDepositOffice"), GrapeCity.Win.MultiRow.GcMultiRow).DataSource
                           Dim row As DataRow = table.NewRow()
                           ' values alternate column name and value. ("OfficeCD", 1, "OfficeNM",
                           ' "本店") sets two columns of one new row.
                           For i As Integer = 0 To values.Length - 1 Step 2
                               row(CStr(values(i))) = values(i + 1)
                           Next
                           table.Rows.Add(row)
                           Click(f, "cmdSaveClose")
                       End Sub)
    End Function

    ' The deposit notice's offices and its deposit items before conversion, entered in
    ' their grids from the editor, come out on the notice and go with it.
    <Fact>
    Public Sub DepositNoticeCarriesItsOfficesAndEarlierDeposits()
        ' Only the E06 template is written; both sub-forms and the list use it through the same
        ' print.
        NewCustomer("E06")
        Dim errors = Drive(Steps(
            {S("frmMenuWorkSelect", Sub(f) Click(f, "Button1")),
             S("frmEditOtherDocDepositList", Sub(f) Click(f, "cmdAdd")),
             S("frmEditOtherDocDeposit", Sub(f)
                                             Ctl(f, "txtTitle").Text = "供託済届"
                                             ' btnOffice opens the office sub-form. The next step
                                             ' fills its grid and saves, which brings the editor
                                             ' back on top.
                                             Click(f, "btnOffice")
                                         End Sub),
             GridRow("frmEditOtherDocDepositOffice", "OfficeCD", 1, "OfficeNM", "本店"),
             S("frmEditOtherDocDeposit", Sub(f) Click(f, "btnDeposit")),
             GridRow("frmEditOtherDocDepositConv", "DepositType", 1, "DepositNumber", "1234"),
             S("frmEditOtherDocDeposit", Sub(f) Click(f, "cmdSaveClose")),
             S("frmEditOtherDocDepositList", Sub(f)
                                                 ' The result is not needed; the call only makes the
                                                 ' new row current before printing.
                                                 Listed(f)
                                                 Click(f, "cmdPrint")
                                             End Sub)},
            PrintSteps(),
            {S("frmEditOtherDocDepositList", Sub(f) Click(f, "cmdDel")), Yes(),
             S("frmEditOtherDocDepositList", Sub(f) Click(f, "cmdClose")),
             S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose"))}))
        ' Errors are checked before the database and page, because those would be empty after a
        ' failed run.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
        ' Deleting the notice takes its offices and earlier deposits along.
        Dim cp As New clsCommonProc
        ' Each lookup searches for a value saved earlier. All three must come back empty for the
        ' notice, its office and its deposit.
        Assert.Equal({"", "", ""}, {cp.Get_MstData("TB_SecurityInfo", "Title", "供託済届", "ID", "", False),
                                    cp.Get_MstData("TB_SecurityOffice", "OfficeNM", "本店", "ID", "", False),
                                    cp.Get_MstData("TB_SecurityDeposit", "DepositNumber", "1234", "ID", "", False)})
        ' The office typed in the sub-grid must print in the first office's name slot.
        Assert.Equal("本店", Printed("E06", "事務所1_名称2"))
        ' Range(4, 4) yields 4 to 7, so markers 番号4 to 番号7 joined must read "1234": one digit a
        ' slot, filling the last four of eight.
        Assert.Equal("1234", String.Concat(From i In Enumerable.Range(4, 4) Select Printed("E06", "前供託番号1_番号" & i)))
    End Sub

    ' A deposit notice with four earlier deposits prints three on its first page and the
    ' fourth in the first slot of its second page, its era year without the year suffix.
    <Fact>
    Public Sub DepositNoticeCarriesItsFourthEarlierDepositOnToItsSecondPage()
        ' No templates are written: this case calls the print routine directly and reads templates
        ' from the frm folder under the test's base directory.
        NewCustomer()
        Dim cp As New clsCommonProc
        cp.Exec_SQL("INSERT INTO TB_SecurityInfo (ID, DocID, Title) VALUES (1, 1, '供託済届')")
        For i As Integer = 1 To 4
            ' Deposit i gets number i*1111 and year text "平成i年度". The fourth, 4444 with "平成4年度",
            ' is the one expected on page 2.
            cp.Exec_SQL("INSERT INTO TB_SecurityDeposit (ID, DocID, DepositType, DepositNumber, DepositYear) VALUES (" & i & ", 1, 1, " & i * 1111 & ", '平成" & i & "年度')")
        Next
        gstrFromFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "frm") & "\"
        ' An empty layout name is set before the print routine runs.
        gPrtOption.strUserLayoutName = String.Empty
        Dim doc As AdvanceSoftware.VBReport8.Document = Nothing
        ' doc starts as Nothing and is read afterwards, so the call must fill it.
        Assert.True(New clsPrintDocment().PrintXlsE06(doc, 1, "E06", 1))
        ' This template puts a label in column A and its value in column B. field finds the one
        ' row whose label matches, and Single fails on none or several.
        Dim field As Func(Of String, String) = Function(label) (From r As NPOI.SS.UserModel.IRow In doc.Pages(1).Sheet Where r.GetCell(0)?.ToString() = label
                                                                Select New NPOI.SS.UserModel.DataFormatter().FormatCellValue(r.GetCell(1))).Single()
        Assert.Equal(2, doc.Pages.Count)
        ' 4444 occupies slots 4 to 7, the same right-aligned placement as the first deposit on
        ' page 1.
        Assert.Equal("4444", String.Concat(From i In Enumerable.Range(4, 4) Select field("前供託番号1_番号" & i)))
        ' The era year 4 fills only the second year slot and the first stays empty; the era name
        ' and the year suffix are not in either slot.
        Assert.Equal({"", "4"}, {field("前供託番号1_年1"), field("前供託番号1_年2")})
    End Sub

    ' The office guide map of the office ticked, from its button on the work menu.
    <Fact>
    Public Sub OfficeGuideMapPrintsTheHeadOfficesWay()
        ' Only the Z03 template is written; the office data comes from the head office seeded in
        ' NewCustomer.
        NewCustomer("Z03")
        Dim print() As [Step] = PrintSteps()
        ' The print option dialog comes first here, then the office choice, then the viewer, so
        ' the two print steps are split around it.
        Dim errors = Drive(Steps({S("frmMenuWorkSelect", Sub(f) Click(f, "cmdOfficeMap")), print(0),
                                  S("frmPrintOfficeTitle", Sub(f)
                                                               ' Ticking row 0 picks the head office, the only
                                                               ' office in the fresh catalog.
                                                               CType(Ctl(f, "dgvOffice"), DataGridView).Rows(0).Cells("chkPrint").Value = True
                                                               Click(f, "cmdPrint")
                                                           End Sub), print(1)},
                                 {S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose"))}))
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
        ' Both values come from the seeded office's Transport and Station.
        Assert.Equal({"JR中央線", "新宿"}, {Printed("Z03", "線路名"), Printed("Z03", "最寄駅")})
    End Sub

    ' A saved notice opened again from its list saves again and closes.
    <Theory>
    <InlineData("cmdDeathList", "frmEditOtherDocDeathList", "frmEditOtherDocDeath")>
    <InlineData("cmd502", "frm502List", "frm502")>
    Public Sub NoticeOpenedAgainIsSavedAgain(menuButton As String, list As String, editor As String)
        ' The empty form list is enough because this case never prints.
        NewCustomer()
        Dim closed As Boolean = False
        Dim errors = Drive(S("frmMenuWorkSelect", Sub(f) Click(f, menuButton)),
                           S(list, Sub(f) Click(f, "cmdAdd")),
                           S(editor, Sub(f)
                                         Ctl(f, "txtTitle").Text = "届出"
                                         ' Only the death notice needs a broker chosen before it
                                         ' can save.
                                         If editor = "frmEditOtherDocDeath" Then CType(Ctl(f, "cmbStaffNM"), ComboBox).SelectedValue = 7
                                         Click(f, "cmdSaveClose")
                                     End Sub),
                           S(list, Sub(f) Click(f, "cmdEdit")),
                           S(editor, Sub(f)
                                         Click(f, "cmdSaveClose")
                                         ' A form that closed is no longer visible, so Visible
                                         ' right after the click tells whether the save closed it.
                                         closed = Not f.Visible
                                         ' A screen left open is closed past its validation, so that the run goes on.
                                         If Not closed Then f.DialogResult = DialogResult.Cancel
                                     End Sub),
                           S(list, Sub(f) Click(f, "cmdClose")),
                           S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose")))
        ' The closed state is added to the message so a failure shows it next to any errors.
        Assert.True(closed AndAlso errors.Count = 0, String.Join(vbLf, errors.Append(editor & " closed: " & closed)))
    End Sub

    ' On a list that already holds notices: after Add, the row that edit, delete and print
    ' act on is the new notice, listed first.
    <Fact>
    Public Sub NoticeAddedToAListIsTheCurrentRow()
        NewCustomer()
        Dim cp As New clsCommonProc
        ' Two older notices exist so the case can tell whether the new one becomes the current
        ' row.
        cp.Exec_SQL("INSERT INTO TB_502 (BelongCompanyCD, Title, AddDate) VALUES (1, '旧届出1', '2020-04-01')")
        cp.Exec_SQL("INSERT INTO TB_502 (BelongCompanyCD, Title, AddDate) VALUES (1, '旧届出2', '2020-04-01')")
        Dim current As String = ""
        Dim errors = Drive(S("frmMenuWorkSelect", Sub(f) Click(f, "cmd502")),
                           S("frm502List", Sub(f) Click(f, "cmdAdd")),
                           S("frm502", Sub(f)
                                           Ctl(f, "txtTitle").Text = "新届出"
                                           Click(f, "cmdSaveClose")
                                       End Sub),
                           S("frm502List", Sub(f)
                                               ' Reads the current row, the one edit, delete and
                                               ' print would act on.
                                               current = CStr(CType(Ctl(f, "dgvList"), DataGridView).CurrentRow.Cells("Title").Value)
                                               Click(f, "cmdClose")
                                           End Sub),
                           S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose")))
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
        Assert.Equal("新届出", current)
    End Sub

    ' A delete that cannot reach the database is reported, and the list stays open.
    <Fact>
    Public Sub NoticeDeletedWithoutTheDatabaseIsReported()
        NewCustomer()
        Dim cp As New clsCommonProc
        cp.Exec_SQL("INSERT INTO TB_502 (BelongCompanyCD, Title, AddDate) VALUES (1, '案内所届', '2020-04-01')")
        ' The working folder is kept so the setting can be put back before closing.
        Dim dir As String = Environment.GetEnvironmentVariable("ALDEVO_DB_DIR")
        Dim broken As String = Path.Combine(Path.GetTempPath(), "od" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(broken)
        ' A file with the database's name but plain text content, so opening it as a database
        ' fails.
        File.WriteAllText(Path.Combine(broken, "Apply10.db"), "not a database")
        Dim errors = Drive(S("frmMenuWorkSelect", Sub(f) Click(f, "cmd502")),
                           S("frm502List", Sub(f)
                                               ' The variable is switched only now, after the list
                                               ' has loaded from the working database, so only the
                                               ' delete meets the broken one.
                                               Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", broken)
                                               Click(f, "cmdDel")
                                           End Sub), Yes(),
                           S("MessageBoxForm", Sub(f) f.DialogResult = DialogResult.OK),
                           S("frm502List", Sub(f)
                                               ' Restored before closing, so anything the list does
                                               ' on close works against the working database again.
                                               Environment.SetEnvironmentVariable("ALDEVO_DB_DIR", dir)
                                               Click(f, "cmdClose")
                                           End Sub),
                           S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose")))
        ' The expected message box was answered by a step, so any error here is something else.
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
    End Sub

    ' The death notice checks that a broker is chosen: saving without one says so and stores nothing.
    <Fact>
    Public Sub DeathNoticeWithoutABrokerIsNotSaved()
        ' No template is needed because nothing reaches print.
        NewCustomer()
        Dim message As String = ""
        Dim errors = Drive(S("frmMenuWorkSelect", Sub(f) Click(f, "cmdDeathList")),
                           S("frmEditOtherDocDeathList", Sub(f) Click(f, "cmdAdd")),
                           S("frmEditOtherDocDeath", Sub(f)
                                                         Ctl(f, "txtTitle").Text = "死亡届"
                                                         ' No combo value is set, so the save should stop at
                                                         ' the broker check.
                                                         Click(f, "cmdSaveClose")
                                                     End Sub),
                           S("MessageBoxForm", Sub(f)
                                                   ' The text is kept so the check below can confirm
                                                   ' which message appeared.
                                                   message = MessageText(f)
                                                   f.DialogResult = DialogResult.OK
                                               End Sub),
                           S("frmEditOtherDocDeath", Sub(f) Click(f, "cmdClose")), Yes(),
                           S("frmEditOtherDocDeathList", Sub(f)
                                                             ' Nothing was stored, so the list stays empty.
                                                             Assert.Equal(0, Rows(f))
                                                             Click(f, "cmdClose")
                                                         End Sub),
                           S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose")))
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
        Assert.Contains("職員が選択されていません", message)
    End Sub

    ' A save the database refuses (a licence number in full-width digits) is reported once, and the
    ' editor stays open with what was typed.
    <Fact>
    Public Sub NoticeThatCannotBeSavedKeepsItsInput()
        ' No template is needed; the save fails before any print.
        NewCustomer()
        Dim kept As String = ""
        Dim errors = Drive(S("frmMenuWorkSelect", Sub(f) Click(f, "cmd502")),
                           S("frm502List", Sub(f) Click(f, "cmdAdd")),
                           S("frm502", Sub(f)
                                           Ctl(f, "txtTitle").Text = "案内所届"
                                           ' Full-width digits in the seller's licence number
                                           ' field are what makes the database refuse the save.
                                           Ctl(f, "txtSellerLicenseNumber2").Text = "１２３"
                                           Click(f, "cmdSaveClose")
                                       End Sub),
                           S("MessageBoxForm", Sub(f) f.DialogResult = DialogResult.OK),
                           S("frm502", Sub(f)
                                           ' Read after the error box closes, to show the editor
                                           ' kept the typed title.
                                           kept = Ctl(f, "txtTitle").Text
                                           Click(f, "cmdClose")
                                       End Sub), Yes(),
                           S("frm502List", Sub(f)
                                               ' The failed save left no row in the list.
                                               Assert.Equal(0, Rows(f))
                                               Click(f, "cmdClose")
                                           End Sub),
                           S("frmMenuWorkSelect", Sub(f) Click(f, "cmdClose")))
        Assert.True(errors.Count = 0, String.Join(vbLf, errors))
        Assert.Equal("案内所届", kept)
    End Sub

End Class
