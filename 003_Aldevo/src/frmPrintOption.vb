' Runs a print-options dialog: on load it copies the shared gPrtOption settings into check boxes,
' a user combo and a date box, and on 決定 it writes the user's choices back together with an output
' file name and folder. It also manages a user copy of the Excel form template. 編集 opens the
' standard or user template in an Excel instance through COM interop, 保存 saves it into the user
' folder, 終了 discards the edit and 削除 removes the user copy. flgClose tells the Excel before-save
' and before-close handlers whether this form is the one closing the workbook. DocCD must be set
' before the form loads, and IsCancel is read after it closes.
Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.Office.Interop
Public Class frmPrintOption
    ''' <summary>
    ''' Shared helper instance used for date conversion, master lookups, format checks and the date
    ''' builder.
    ''' </summary>
    Private mclsCP As New clsCommonProc
    ''' <summary>登録官庁コード</summary>
    Private mlngPrefCD As Long

    ''' <summary>登録書類コード</summary>
    Private mlngDocCD As Long

    ''' <summary>受渡情報</summary>
    Private mdrFromFileList As DataRow

    ''' <summary>キャンセルフラグ</summary>
    Private mblnCancel As Boolean = False

    ''' <summary>
    ''' The Excel application, its workbook collection and the open workbook exist only between 編集
    ''' and a successful 保存 or 終了; GP_ReleaseComObject sets xlApp and xlBook back to Nothing.
    ''' </summary>
    Private xlApp As Excel.Application
    Private xlBooks As Excel.Workbooks
    Private xlBook As Excel.Workbook
    ''' <summary>
    ''' True only while this form itself is saving or closing the workbook; while it is False, the
    ''' Excel event handlers below refuse saves and closes made from inside Excel.
    ''' </summary>
    Private flgClose As Boolean

    Public Sub New()
        InitializeComponent()
        ' cmdEdit_Click has no Handles clause, so this AddHandler is what connects it to the
        ' button, exactly once per form instance.
        AddHandler cmdEdit.Click, AddressOf cmdEdit_Click
    End Sub

    ''' <summary>書類コードのプロパティ</summary>
    Public WriteOnly Property DocCD() As Long
        Set(ByVal Value As Long)
            ' Read in Load, so it must be assigned before the form is shown.
            mlngDocCD = Value
        End Set
    End Property

    ''' <summary>返戻情報のプロパティ</summary>
    Public ReadOnly Property FromFileList() As DataRow
        Get
            Return mdrFromFileList
        End Get
    End Property

    ''' <summary>キャンセルフラグのプロパティ</summary>
    Public ReadOnly Property IsCancel() As Boolean
        Get
            ' Becomes True only through cmdClose; cmdNext closes the form with it still False.
            Return mblnCancel
        End Get
    End Property

    Private Sub frmPrintOption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Test mode is reset on every load; only a double-click on Label1 turns it on again.
        gblnWTest = False
        Try
            Call Set_Combo_Data()
            ' Fills the date box only when the stored date is later than the default Date value,
            ' so an unset date leaves the box empty.
            If gPrtOption.dateAddDate > Nothing Then
                txtAddDate.Text = mclsCP.DatetoJpDateStr(gPrtOption.dateAddDate)
            End If

            chkApplicant.Checked = gPrtOption.blnApplicant
            chkProxyApply.Checked = gPrtOption.blnProxyApply
            chkApplyAgent.Checked = gPrtOption.blnApplyAgent
            chkNMOnlyPrt.Checked = gPrtOption.blnNMOnlyPrt
            chkFormalityAgent.Checked = gPrtOption.blnFormalityAgent
            ' The registration office comes from the saved options when blnPrefForm is set;
            ' otherwise it is the company master's LicenseGovernment, and an empty value becomes
            ' 0.
            If gPrtOption.blnPrefForm = True Then
                mlngPrefCD = gPrtOption.lngPrefCD
            Else
                Dim houjinPrefCD As Object = mclsCP.Get_MstData("T_CompanyInfo", _
                        "CompanyCD", gCompanyInfo.lngCompanyCD, "LicenseGovernment", _
                        "", False)
                If houjinPrefCD = String.Empty Then
                    mlngPrefCD = 0
                Else
                    mlngPrefCD = houjinPrefCD
                End If
            End If

            chkNMOnlyPrt.Visible = chkApplyAgent.Checked
            ' blnLoad True is passed only from here, so gstrFormFileName can tell the initial name
            ' lookup apart from later refreshes.
            Call Get_SaveUserExcelFileName(mlngDocCD, mlngPrefCD, e, True)
            ' The user combo is shown whenever any of the three agent or proxy options is checked;
            ' the CheckedChanged handlers below repeat this same rule.
            If chkProxyApply.Checked = True Or chkApplyAgent.Checked = True Or chkFormalityAgent.Checked = True Then
                cmbUserInfoID.Visible = True
            Else
                cmbUserInfoID.Visible = False
            End If
            '会社区分によるコントロール
            If gCompanyInfo.strTRN Is String.Empty Then
                radUserForm2.Checked = True
                chkExcelPrint.Enabled = False
                radUserForm1.Enabled = False
                cmdEdit.Enabled = False
            End If

        Catch ex As Exception
            Call gErrMsg("frmPrintOption - frmPrintOption_Load", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub frmPrintOption_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' Turns Enter into Tab so that Enter moves focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                System.Windows.Forms.SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintOption - frmPrintOption_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub DateBuilder_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddDate.KeyDown
        Try
            If e.KeyCode = Keys.Space Then
                e.Handled = True
                ' SuppressKeyPress keeps the space character out of the text box while the date
                ' builder opens.
                e.SuppressKeyPress = True
                Call mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintOption - DateBuilder_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Date_Click(sender As Object, e As EventArgs) Handles txtAddDate.Click
        Call mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.Normal, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)
    End Sub

    Private Sub NumericText_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        ' Validation is cancelled, keeping focus in the box, whenever Chk_TextFormat returns True
        ' for the numeric format.
        If mclsCP.Chk_TextFormat(sender.Text.ToString, clsCommon.enmFormatType._Numeric) = True Then
            e.Cancel = True
        Else
        End If
    End Sub
    ''' <summary>ボタンを押すと登録官庁選択処理を呼び出します</summary>
    Private Sub cmdMapPrefSelect_Click(sender As Object, e As EventArgs)
        Try
            '登録官庁選択処理を呼び出す
            Dim frmPrefSel As New frmMapPrefSelect
            frmPrefSel.IniPrefCD = mlngPrefCD
            frmPrefSel.ShowDialog()
            ' The selected office code comes back from the dialog through IniPrefCD, whether or
            ' not the user changed it.
            mlngPrefCD = frmPrefSel.IniPrefCD.ToString
            frmPrefSel.Dispose()

            '定款以外の場合オプション情報を取得する
            If mlngDocCD = 109 And mlngPrefCD = 25 Then
            Else
                Call Get_SaveUserExcelFileName(mlngDocCD, mlngPrefCD, e)
            End If

        Catch ex As Exception
            Call gErrMsg("frmPrintOption - cmdMapPrefSelect_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>決定をクリックしたとき</summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs) Handles cmdNext.Click

        Try

            ' A user form can only be printed through Excel, so choosing it without 「EXCELで起動する」
            ' stops here and keeps the dialog open; choosing the standard form clears the user
            ' layout name.
            If radUserForm1.Checked = True Then
                If chkExcelPrint.Checked = False Then
                    MessageBox.Show("ユーザー帳票を印刷する場合は「EXCELで起動する」にチェックを入れてください。", "「EXCELで起動する」入力チェック", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information, _
                            MessageBoxDefaultButton.Button1)
                    Exit Sub
                Else
                    Debug.Print(gPrtOption.strUserLayoutName)
                End If
            Else
                gPrtOption.strUserLayoutName = String.Empty
            End If
            gPrtOption.blnPrtPreview = True
            gPrtOption.blnApplicant = chkApplicant.Checked
            gPrtOption.blnProxyApply = chkProxyApply.Checked
            gPrtOption.blnApplyAgent = chkApplyAgent.Checked
            gPrtOption.blnNMOnlyPrt = chkNMOnlyPrt.Checked
            gPrtOption.blnFormalityAgent = chkFormalityAgent.Checked
            gPrtOption.lngPrefCD = mlngPrefCD
            gPrtOption.lngUserInfoID = cmbUserInfoID.SelectedValue
            gPrtOption.blnExcelPrint = chkExcelPrint.Checked

            Dim nowDate As DateTime = Now()
            Dim strNow As String = mclsCP.DatetoGrDateStr(nowDate)
            ' Appends a timestamp from characters 1–4, 6–7, 9–10 and 12–13 of the formatted date;
            ' for a string laid out as yyyy/MM/dd HH this gives "_yyyyMMddHH", so files made
            ' within the same hour get the same name.
            gPrtOption.strExcelFileName &= "_" & Mid(strNow.ToString, 1, 4) & Mid(strNow.ToString, 6, 2) _
                        & Mid(strNow.ToString, 9, 2) & Mid(strNow.ToString, 12, 2)
            ' Full-width spaces become underscores and square brackets are removed from the output
            ' file name.
            gPrtOption.strExcelFileName = Replace(gPrtOption.strExcelFileName, "　", "_")
            gPrtOption.strExcelFileName = Replace(gPrtOption.strExcelFileName, "[", "")
            gPrtOption.strExcelFileName = Replace(gPrtOption.strExcelFileName, "]", "")
            ' The save folder is the configured Excel path plus the company TRN converted to
            ' full-width characters; it is created if missing, so a later save does not fail.
            gPrtOption.strExcelSavePath = gConfigOption.strPathFormPrtExcel & StrConv(gCompanyInfo.strTRN, vbWide) & "\"
            If Directory.Exists(gPrtOption.strExcelSavePath) = False Then
                Directory.CreateDirectory(gPrtOption.strExcelSavePath)
            End If
            ' An add date that does not parse as a Japanese-era date string is stored as Nothing,
            ' not rejected.
            If mclsCP.JpDateStrCheck_ResultBoolean(txtAddDate.Text) Then
                gPrtOption.dateAddDate = mclsCP.JpDateStrtoDate(txtAddDate.Text)
            Else
                gPrtOption.dateAddDate = Nothing
            End If
            Me.Close()

        Catch ex As Exception
            Call gErrMsg("frmPrintOption - cmdNext_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdAdjustment_Click(sender As Object, e As EventArgs) Handles cmdAdjustment.Click
        Try
            ' The adjustment dialog is always opened with selection ID 0.
            Dim SelID As Long = 0
            Dim Frm As New frmPrintOptionAdjustment
            Frm.FromInfo = clsCommon.enmForm._PrintOption
            Frm.SelectID = SelID
            Frm.ShowDialog()
            Frm.Dispose()
        Catch ex As Exception
            Call gErrMsg("frmPrintOption - cmdAdjustment_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        mblnCancel = True
        Me.Close()
    End Sub

    Private Sub chkPref_CheckedChanged(sender As Object, e As EventArgs)
        Call Get_SaveUserExcelFileName(mlngDocCD, mlngPrefCD, e)

    End Sub

    Private Sub chkApplyAgent_CheckedChanged(sender As Object, e As EventArgs) Handles chkApplyAgent.CheckStateChanged
        chkNMOnlyPrt.Visible = chkApplyAgent.Checked
    End Sub

    ''' <summary>
    ''' Fills the user combo from TB_UserInfo ordered by ID. ValueMember is ID, so SelectedValue in
    ''' cmdNext yields the user's ID. A failure here is reported with errStop, unlike the
    ''' resume-next handling elsewhere.
    ''' </summary>
    Private Sub Set_Combo_Data()

        Dim objCon As New OleDbConnection
        Dim objDa As New OleDbDataAdapter
        Dim objDs As New DataSet

        Try

            objCon.ConnectionString = gstrCon

            objDs.Tables.Add("UserInfo")
            objDa.SelectCommand = New OleDbCommand("SELECT ID, UserNM FROM TB_UserInfo ORDER BY ID", objCon)

            ' The data adapter opens and closes the connection itself, so the Finally block only
            ' has to dispose the objects.
            objDa.Fill(objDs, "UserInfo")
            cmbUserInfoID.DataSource = objDs.Tables("UserInfo")
            cmbUserInfoID.DisplayMember = "UserNM"
            cmbUserInfoID.ValueMember = "ID"

            ' Builds a three-row Value/Name table pairing the codes 0, 1 and 2 with the marks －, △
            ' and ▲.
            Dim intIsDeletes As Integer() = New Integer() {0, 1, 2}
            Dim strIsDelete As String() = New String() {"－", "△", "▲"}
            '-----------------------------------------------------
            '属性情報のデータのセット
            '-----------------------------------------------------
            Dim objDt2 As New DataTable
            Dim Drw2 As DataRow

            objDt2.Columns.Add("Value", GetType(Integer))
            objDt2.Columns.Add("Name")

            For i As Integer = 0 To UBound(intIsDeletes)
                Drw2 = objDt2.NewRow
                Drw2("Value") = intIsDeletes(i)
                Drw2("Name") = strIsDelete(i)
                objDt2.Rows.Add(Drw2)
            Next
        Catch ex As Exception
            Call gErrMsg("frmPrintOption - Set_Combo_Data", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            objCon.Dispose()
            objDa.Dispose()
        End Try
    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If MsgBox("以前作られたユーザー帳票がある場合は、上書きされますがよろしいですか？", vbYesNo, "保存") = vbYes Then
            Dim strPrevLayoutName As String = gPrtOption.strUserLayoutName
            Dim strPrevExcelFileName As String = gPrtOption.strExcelFileName
            ' With proxy application checked, the user copy is saved as "<name>_0.xls", and the
            ' output file name gets the suffix (代理申請); cmdDelete uses the same naming.
            If chkProxyApply.Checked = True Then
                gPrtOption.strUserLayoutName = gPrtOption.strUserLayoutName.Replace(".xls", "_0.xls")
                gPrtOption.strExcelFileName = gPrtOption.strExcelFileName & "(代理申請)"
            End If
            Call ExcelClose()
            ' ExcelClose releases the workbook, setting xlBook to Nothing, only when SaveAs
            ' succeeds. A workbook that is still present therefore means the save failed, so the
            ' previous names are restored and the edit stays open.
            If xlBook IsNot Nothing Then
                gPrtOption.strUserLayoutName = strPrevLayoutName
                gPrtOption.strExcelFileName = strPrevExcelFileName
                Exit Sub
            End If
            cmdSave.Enabled = False
            cmdEnd.Enabled = False
            cmdEdit.Enabled = True
            cmdDelete.Enabled = True
            radUserForm1.Checked = True
            cmdClose.Enabled = True
            cmdNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 編集ボタン: opens the current form file (standard or user folder, by the radio buttons) in
    ''' Excel. 保存 (ExcelClose) or 終了 (cmdEnd_Click) ends the edit and sets the buttons back.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs)
        Try
            flgClose = False
            xlApp = New Excel.Application
            xlBooks = xlApp.Workbooks
            ' Opens from gstrFromFilePath, which the radio-button handlers point at the standard
            ' or user form folder.
            xlBook = xlBooks.Open(gstrFromFilePath & gPrtOption.strUserLayoutName)
            ' Close, 決定 and delete are locked while the workbook is open, so the form cannot close
            ' with Excel still running under its control.
            cmdEdit.Enabled = False
            cmdDelete.Enabled = False
            cmdClose.Enabled = False
            cmdNext.Enabled = False
            cmdSave.Enabled = True
            cmdEnd.Enabled = True
        Catch ex As Exception
            Call gErrMsg("frmPrintOption - cmdEdit_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>終了ボタンを押すとき</summary>
    Private Sub cmdEnd_Click(sender As Object, e As EventArgs) Handles cmdEnd.Click
        Try
            Dim Replay As Boolean
            Replay = MsgBox("帳票を編集せずに閉じますか？", vbYesNo, "閉じる") = MsgBoxResult.Yes
            If Replay Then
                ' flgClose is set before Close, so the before-close guard lets this close through;
                ' the workbook is closed without saving.
                flgClose = True
                xlBook.Close()
                xlApp.Quit()
                GP_ReleaseComObject(xlBook)
                GP_ReleaseComObject(xlApp)
                cmdEnd.Enabled = False
                cmdSave.Enabled = False
                cmdEdit.Enabled = True
                ' Delete is offered again only when a user copy exists under the plain layout
                ' name.
                If System.IO.File.Exists(gstrFormFileUserPath & gPrtOption.strUserLayoutName) = True Then
                    cmdDelete.Enabled = True
                End If
                cmdClose.Enabled = True
                cmdNext.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>削除ボタンを押すとき</summary>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDelete.Click
        Try
            Dim strDelLayoutName As String = gPrtOption.strUserLayoutName
            ' The existence check uses the proxy "_0" name when proxy application is checked; the
            ' global names are changed the same way only after the user confirms.
            If chkProxyApply.Checked = True Then
                strDelLayoutName = strDelLayoutName.Replace(".xls", "_0.xls")
            End If
            If System.IO.File.Exists(gstrFormFileUserPath & strDelLayoutName) = True Then
                If MsgBox("ユーザー帳票を削除してよろしいですか？", vbYesNo, "削除") <> vbYes Then
                    Exit Sub
                End If
                If chkProxyApply.Checked = True Then
                    gPrtOption.strUserLayoutName = gPrtOption.strUserLayoutName.Replace(".xls", "_0.xls")
                    gPrtOption.strExcelFileName = gPrtOption.strExcelFileName & "(代理申請)"
                End If
                System.IO.File.Delete(gstrFormFileUserPath & gPrtOption.strUserLayoutName)
                ' After deletion, or when no user copy is found, the dialog falls back to the
                ' standard form.
                radUserForm2.Checked = True
                cmdDelete.Enabled = False
            Else
                MsgBox("ユーザー帳票がありません。", , "処理の中止")
                radUserForm2.Checked = True
                cmdDelete.Enabled = False
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub xlApp_WorkbookBeforeClose(Wb As Excel.Workbook, ByRef Cancel As Boolean)
        ' While flgClose is False, a close started from inside Excel is cancelled. The message
        ' uses ServiceNotification so it shows on top of Excel, and BeginInvoke brings this form
        ' forward by toggling TopMost on its UI thread.
        If Not flgClose Then
            Cancel = True
            MessageBox.Show("「印刷オプション」画面の「終了ボタン」で終了してください。", "処理の中止", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            BeginInvoke(Sub()
                            TopMost = True
                            Me.Show()
                            TopMost = False
                        End Sub)
        Else
            Cancel = False
        End If
    End Sub

    Private Sub xlBooks_WorkbookBeforeSave(Wb As Excel.Workbook, SaveAsUi As Boolean, ByRef Cancel As Boolean)
        ' While flgClose is False, a save started from inside Excel is cancelled, so the user copy
        ' is written only through 保存, to the user folder.
        If Not flgClose Then
            SaveAsUi = True
            Cancel = True
            MessageBox.Show("「印刷オプション」画面の「保存ボタン」で保存してください。", "処理の中止", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.ServiceNotification)
            BeginInvoke(Sub()
                            TopMost = True
                            Me.Show()
                            TopMost = False
                        End Sub)
        Else
            SaveAsUi = False
            Cancel = False
        End If
    End Sub

    Private Sub ExcelClose(Optional CancelSave As Boolean = True)
        ' flgClose is raised first so the save and close guards pass. If SaveAs or the close
        ' fails, the flag is lowered again and xlBook keeps its value, which cmdSave checks.
        flgClose = True
        If CancelSave Then
            Try
                If Not IO.Directory.Exists(gstrFormFileUserPath) Then
                    IO.Directory.CreateDirectory(gstrFormFileUserPath)
                End If
                ' Saving under the user folder and layout name creates or overwrites the user
                ' copy, after which the user-form choice is enabled.
                xlBook.SaveAs(gstrFormFileUserPath & gPrtOption.strUserLayoutName)
                radUserForm1.Enabled = True
                xlBook.Close()
                xlApp.Quit()
                GP_ReleaseComObject(xlBook)
                GP_ReleaseComObject(xlApp)
            Catch ex As Exception
                flgClose = False
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' ByRef lets the Finally block clear the caller's field, which cmdSave relies on.
    ''' FinalReleaseComObject drops every runtime reference at once, so the COM object is not kept
    ''' alive by this process.
    ''' </summary>
    Private Sub GP_ReleaseComObject(ByRef objCOM As Object)
        Try
            If objCOM IsNot Nothing AndAlso Runtime.InteropServices.Marshal.IsComObject(objCOM) Then
                Runtime.InteropServices.Marshal.FinalReleaseComObject(objCOM)
            End If
        Finally
            objCOM = Nothing
        End Try
    End Sub

    Private Sub Get_SaveUserExcelFileName(lngDocCD As Long, lngPrefCD As Long, e As EventArgs,
            Optional blnLoad As Boolean = False)
        ' ユーザー帳票名は、書類の帳票名（OpenPrintOption が入れる）を書類番号・都道府県で選んだテンプレート名 & ".xls"
        Dim strName As String = IO.Path.GetFileNameWithoutExtension(gPrtOption.strUserLayoutName)
        gstrFormFileName(strName, lngDocCD, lngPrefCD, chkFormalityAgent.Checked, gPrtOption.blnH27, False, blnLoad)
        gPrtOption.strUserLayoutName = strName & ".xls"
    End Sub

    Private Sub radUserForm1_CheckedChanged(sender As Object, e As EventArgs) Handles radUserForm1.CheckedChanged
        ' The source folder and the Excel-print check are set on every change of this button,
        ' whether it is being checked or unchecked.
        gstrFromFilePath = gConfigOption.strPathFormFileUser
        chkExcelPrint.Checked = True
        If radUserForm1.Checked = True Then
            ' A layout name of exactly ".xls" has an empty base name, so it is looked up again
            ' before use.
            If gPrtOption.strUserLayoutName = ".xls" Then
                Call Get_SaveUserExcelFileName(mlngDocCD, mlngPrefCD, e)
            End If
        End If
    End Sub

    Private Sub radUserForm2_CheckedChanged(sender As Object, e As EventArgs) Handles radUserForm2.CheckedChanged
        gstrFromFilePath = gConfigOption.strPathFormFile
        chkExcelPrint.Checked = False
    End Sub

    Private Sub chkH27_CheckedChanged(sender As Object, e As EventArgs)
        Call Get_SaveUserExcelFileName(mlngDocCD, mlngPrefCD, e)
    End Sub

    Private Sub chkProxyApply_CheckedChanged(sender As Object, e As EventArgs) Handles chkProxyApply.CheckedChanged
        If chkProxyApply.Checked = True Or chkApplyAgent.Checked = True Or chkFormalityAgent.Checked = True Then
            cmbUserInfoID.Visible = True
        Else
            cmbUserInfoID.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' This second handler on chkApplyAgent also ties the combo's visibility to the shared
    ''' three-option rule, alongside the CheckStateChanged handler above.
    ''' </summary>
    Private Sub chkApplyAgent_CheckedChanged_1(sender As Object, e As EventArgs) Handles chkApplyAgent.CheckedChanged
        If chkProxyApply.Checked = True Or chkApplyAgent.Checked = True Or chkFormalityAgent.Checked = True Then
            cmbUserInfoID.Visible = True
            chkNMOnlyPrt.Visible = True
        Else
            cmbUserInfoID.Visible = False
            chkNMOnlyPrt.Visible = False
        End If
    End Sub

    Private Sub Label1_DoubleClick(sender As Object, e As EventArgs) Handles Label1.DoubleClick
        ' The double-click reveals the formality-agent option and sets the global test flag until
        ' the next load.
        chkFormalityAgent.Visible = True
        gblnWTest = True
        Me.Text = "印刷オプション(TEST)"
    End Sub

    Private Sub chkFormalityAgent_CheckedChanged(sender As Object, e As EventArgs) Handles chkFormalityAgent.CheckedChanged
        If chkProxyApply.Checked = True Or chkApplyAgent.Checked = True Or chkFormalityAgent.Checked = True Then
            cmbUserInfoID.Visible = True
        Else
            cmbUserInfoID.Visible = False
        End If
        ' The formality-agent state is passed to the name lookup, so the layout name is
        ' recalculated each time this option changes.
        Call Get_SaveUserExcelFileName(mlngDocCD, mlngPrefCD, e)
    End Sub


End Class
