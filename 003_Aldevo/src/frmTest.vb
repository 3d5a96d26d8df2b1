''' <summary>
''' A developer test form whose buttons each open one of the application's dialogs modally, mostly
''' with a fixed company or staff code of 1 and an add or edit mode. Values go into a dialog through
''' its properties before ShowDialog. Because ShowDialog blocks until the dialog closes, the same or
''' other properties can be read back afterwards. The shared mclsCP instance provides the date
''' builder, text format checks, the city code lookup and the city code digit calculation. Load
''' switches the application culture to Japanese with the Japanese calendar before any button is
''' used, and most handlers send exceptions to gErrMsg with errResumeNext so the form stays open.
''' </summary>
Public Class frmTest

    '---　共通処理　----------------------------------
    Dim mclsCP As New clsCommonProc

    '****************************************
    '*  処理概要 カレンダボタンがクリックされた
    '*  @Param      なし
    '*  @Return     なし
    '*  @Create     2008/06/03
    '*  @Update     2022/03/15　日付を共通処理からの呼び出し方法に修正
    '*
    '****************************************
    Private Sub DateBuilder_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        ' Clicking TextBox1 opens the shared date builder for the clicked control. It treats the
        ' sender as a TextBox, uses date-time mode and the Japanese date string calendar type, and
        ' passes False through unchanged.
        Try
            mclsCP.Set_DateBuilder(sender, clsCommon.DateBuilderModeEnum.DateTime_, clsCommon.enmObjectType._TextBox, False, clsCommon.enmCalendarType._JpDateStr)

        Catch ex As Exception
            ' The stack trace goes to gErrMsg in errResumeNext mode, so a failure here is reported
            ' and the form keeps running.
            gErrMsg("frmTest - DateBuilder_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ' 環境設定
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' The environment settings dialog is built with argument 0. Using disposes it at End Using
        ' even if ShowDialog throws.
        Using frmEnv As New frmEnv(0) 'Form インスタンス（実体）の生成

            'frmの表示
            frmEnv.ShowDialog()

            'formの後始末
            frmEnv.Dispose()
        End Using
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            ' The viewer is cleared before printing, so if the print does not succeed the viewer
            ' is left empty rather than showing an older report.
            ViewerControl1.Clear()
            Dim p As New clsPrintDocment
            ' report starts as Nothing and is handed to PrintXlsE06 together with the company
            ' code, a text argument and 1.
            Dim report As AdvanceSoftware.VBReport8.Document = Nothing
            Const LNG_COMPANYCD As Long = 1

            ' The report is attached to the viewer only when PrintXlsE06 returns True; a False
            ' result leaves the cleared viewer as it is.
            If p.PrintXlsE06(report, LNG_COMPANYCD, "test", 1) Then
                ViewerControl1.Document = report
            End If
        Catch ex As Exception
            gErrMsg("frmTest - Button3_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Try
            ' The Try is outside the Using block, so an exception from the dialog is reported only
            ' after Using has disposed it.
            Using frmMdbConv As New frmMdbConv 'Form インスタンス（実体）の生成

                'frmの表示
                frmMdbConv.ShowDialog()

                'formの後始末
                frmMdbConv.Dispose()
            End Using
        Catch ex As Exception
            gErrMsg("frmTest - Button6_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        Try
            ' The login dialog is shown modally with no values passed in or read back.
            Using frmLogin As New frmLogin 'Form インスタンス（実体）の生成
                frmLogin.ShowDialog()
                frmLogin.Dispose()
            End Using

        Catch ex As Exception
            gErrMsg("frmTest - Button7_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        Dim lngOfficeCityCD As Long

        Try
            ' 都道府県選択ビルダー起動
            Dim frmMapPrefSelect As New frmMapPrefSelect
            ' lngOfficeCityCD is declared fresh on each click, and a Long starts at 0, so the
            ' selector always receives prefecture code 0. The current name box text is passed in
            ' alongside it.
            frmMapPrefSelect.IniPrefCD = lngOfficeCityCD

            frmMapPrefSelect.IniPrefNM = txtPrefNM.Text

            ' IniPrefCD and IniPrefNM carry both the initial values and the user's choice, so they
            ' must be read only after ShowDialog returns.
            frmMapPrefSelect.ShowDialog()

            ' 戻り値の取得
            txtPrefNM.Text = frmMapPrefSelect.IniPrefNM
            IniPrefCD.Text = frmMapPrefSelect.IniPrefCD.ToString
            ' The code is converted through its string form with CLng. A value that is not a
            ' number throws, and the Catch below handles it.
            lngOfficeCityCD = CLng(frmMapPrefSelect.IniPrefCD.ToString)
            frmMapPrefSelect.Dispose()

        Catch ex As Exception
            gErrMsg("frmPrintOption - cmdMapPrefSelect_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        Try
            ' 市区町村選択ビルダー起動
            Dim frmMapCitySelect As New frmMapCitySelect
            ' The city code and name text go into the selector, and the same two properties are
            ' copied back into the text boxes after it closes.
            frmMapCitySelect.IniCityCD = txtOfficeCityCD.Text
            frmMapCitySelect.IniCityNM = txtCityNMShow.Text
            frmMapCitySelect.ShowDialog()

            ' 戻り値の取得
            txtOfficeCityCD.Text = frmMapCitySelect.IniCityCD
            txtCityNMShow.Text = frmMapCitySelect.IniCityNM
            frmMapCitySelect.Dispose()

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - txtOfficeCityCD_DoubleClick", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    '****************************************
    '*   処理概要  入力チェック
    '*   @Param    e as system.component...
    '*   @Return   なし    
    '*   @Create   2007/11/11
    '****************************************
    Private Sub NumericText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtOfficeCityCD.Validating

        '----------------------------
        ' Numeric系書式チェック
        '----------------------------
        If mclsCP.Chk_TextFormat(sender.Text.ToString(), clsCommon.enmFormatType._Numeric) = True Then

            ' A True result from the numeric format check cancels validation, which keeps focus in
            ' the text box until the text passes.
            e.Cancel = True

        Else

            ' Select Case True runs the first Case whose condition is True. Only txtOfficeCityCD
            ' has a Case, so for any other sender nothing further happens.
            Select Case True

                Case sender.Name = txtOfficeCityCD.Name

                    ' When the code box is empty, the city name is cleared and validation succeeds
                    ' without a lookup.
                    If txtOfficeCityCD.Text.ToString() = String.Empty Then
                        txtCityNMShow.Text = String.Empty
                    Else
                        ' IsExistCityCD gets the code and the name box text. A True result shows
                        ' the stop message and cancels validation.
                        If mclsCP.IsExistCityCD(txtOfficeCityCD.Text, txtCityNMShow.Text) Then
                            gMsgbox(enmMsgbox.msgStop, "そのコードに該当する市区町村は存在しません。", "")
                            e.Cancel = True
                        End If
                    End If

            End Select

        End If


    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            ' The user entry dialog is built with argument 0 and shown modally.
            Using frmClicksUserEntry As New frmClicksUserEntry(0)
                frmClicksUserEntry.ShowDialog()
                frmClicksUserEntry.Dispose()
            End Using


        Catch ex As Exception

            gErrMsg("frmTest - Button10Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub btnStockHolder_Click(sender As Object, e As EventArgs) Handles btnStockHolder.Click
        Try
            Using frmAddStockholder As New frmAddStockholder
                ' Company 1 in edit mode are set before ShowDialog so the dialog has them when it
                ' opens.
                frmAddStockholder.CompanyCDInfo = 1
                frmAddStockholder.btnEvent = clsCommon.enmBtnEvent._Edit
                frmAddStockholder.ShowDialog()
                frmAddStockholder.Dispose()
            End Using


        Catch ex As Exception

            gErrMsg("frmTest - Button10Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub btnAddStaff_Click(sender As Object, e As EventArgs) Handles btnAddStaff.Click
        Try
            Using frmAddStaff As New frmAddStaff
                ' This opens staff 1 of company 1 in edit mode. Button15 opens the same dialog in
                ' add mode with no staff code.
                frmAddStaff.CompanyCDInfo = 1
                frmAddStaff.StaffCDInfo = 1
                frmAddStaff.btnEvent = clsCommon.enmBtnEvent._Edit
                frmAddStaff.ShowDialog()
                frmAddStaff.Dispose()
            End Using


        Catch ex As Exception

            gErrMsg("frmTest - Button10Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub



    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        Try
            Using frmAddCityCode As New frmAddCityCode
                frmAddCityCode.ShowDialog()
                frmAddCityCode.Dispose()
            End Using


        Catch ex As Exception

            gErrMsg("frmTest - Button10Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        Try
            Using frmAddGroupCode As New frmAddGroupCode
                frmAddGroupCode.ShowDialog()
                frmAddGroupCode.Dispose()
            End Using


        Catch ex As Exception

            gErrMsg("frmTest - Button10Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        Try
            ' ロード処理
            Dim frmCompanyInfo As New frmCompanyInfo
            ' This opens company 1 in edit mode with PageNo 3; Button16 differs only in using
            ' PageNo 2. There is no Using block here, so Dispose is reached only if ShowDialog
            ' returns normally.
            frmCompanyInfo.btnEvent = clsCommon.enmBtnEvent._Edit
            frmCompanyInfo.PageNo = 3
            frmCompanyInfo.CompanyCDInfo = 1
            frmCompanyInfo.ShowDialog()
            frmCompanyInfo.Dispose()


        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub frmTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' A clsApplication is created and disposed at once, so only its constructor and Dispose
        ' have any effect here.
        Using o As New clsApplication

        End Using

        ' A new Ja-jp CultureInfo is created so that its date format can be changed.
        Dim cul As Globalization.CultureInfo = New System.Globalization.CultureInfo("Ja-jp")

        Dim dtfi As Globalization.DateTimeFormatInfo = cul.DateTimeFormat
        Dim cal As Globalization.JapaneseCalendar = New Globalization.JapaneseCalendar()

        ' Setting a JapaneseCalendar on the format info makes dates formatted with this culture
        ' use Japanese era years instead of Gregorian years.
        dtfi.Calendar = cal
        cul.DateTimeFormat = dtfi
        ' Application.CurrentCulture sets the culture of the current thread. Date formatting on
        ' this UI thread, including in dialogs opened from here, then follows the Japanese era
        ' calendar.
        System.Windows.Forms.Application.CurrentCulture = cul

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Try
            Using frmTestMultiRow As New frmTestMultiRow
                frmTestMultiRow.ShowDialog()
                frmTestMultiRow.Dispose()
            End Using


        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            Using frmAddStaff As New frmAddStaff
                frmAddStaff.CompanyCDInfo = 1
                ' Add mode is given a company code but no staff code, so this dialog starts with
                ' no existing staff record.
                frmAddStaff.btnEvent = clsCommon.enmBtnEvent._Add
                frmAddStaff.ShowDialog()
                frmAddStaff.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button10Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            ' ロード処理
            Dim frmCompanyInfo As New frmCompanyInfo
            frmCompanyInfo.btnEvent = clsCommon.enmBtnEvent._Edit
            frmCompanyInfo.PageNo = 2
            frmCompanyInfo.CompanyCDInfo = 1
            frmCompanyInfo.ShowDialog()
            frmCompanyInfo.Dispose()

        Catch ex As Exception
            gErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Try
            Using frmAddResume As New frmAddResume
                ' The resume dialog gets staff code 1 and no company code.
                frmAddResume.StaffCDInfo = 1
                frmAddResume.ShowDialog()
                frmAddResume.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        Try
            Using frmAddAgentPerformance As New frmAddAgentPerformance
                ' Company code 1 is the only value set before the agent performance dialog is
                ' shown; the next three handlers follow the same pattern for their own dialogs.
                frmAddAgentPerformance.CompanyCDInfo = 1
                frmAddAgentPerformance.ShowDialog()
                frmAddAgentPerformance.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        Try
            Using frmAddTradePerformance As New frmAddTradePerformance
                frmAddTradePerformance.CompanyCDInfo = 1
                frmAddTradePerformance.ShowDialog()
                frmAddTradePerformance.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        Try
            Using frmAddAssetRecord As New frmAddAssetRecord
                frmAddAssetRecord.CompanyCDInfo = 1
                frmAddAssetRecord.ShowDialog()
                frmAddAssetRecord.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        Try
            Using frmBusinessHistory As New frmBusinessHistory
                frmBusinessHistory.CompanyCDInfo = 1
                frmBusinessHistory.ShowDialog()
                frmBusinessHistory.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        Try
            Using frmUpdateLicenseList As New frmUpdateLicenseList
                frmUpdateLicenseList.ShowDialog()
                frmUpdateLicenseList.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub


    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        Try
            Using frmNewModDoc As New frmNewModDoc
                frmNewModDoc.ShowDialog()
                frmNewModDoc.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Try
            ' This form is hidden while the print dialog is open and shown again once ShowDialog
            ' returns.
            Me.Hide()

            Dim frmPrintLicenseApplicationForm As New frmPrintLicenseApplicationForm

            '前回のフォームからの引継ぎ情報
            gCompanyInfo.lngCompanyCD = 1

            ' Company code 1 is handed over through the global gCompanyInfo set just above, not
            ' through a property on the dialog.
            frmPrintLicenseApplicationForm.ShowDialog()
            frmPrintLicenseApplicationForm.Dispose()
            Me.Show()

        Catch ex As Exception

            gErrMsg("frmMenuLicenseApply - cmdMenuNo1_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles Button25.Click
        Try
            Using frmAddDocForm As New frmAddDocForm
                frmAddDocForm.ShowDialog()
                frmAddDocForm.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles Button26.Click
        Try
            Using frmUserStaff As New frmUserStaff
                frmUserStaff.ShowDialog()
                frmUserStaff.Dispose()
            End Using

        Catch ex As Exception

            gErrMsg("frmTest - Button14Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub Button27_Click(sender As Object, e As EventArgs) Handles Button27.Click
        Try
            Using frmPrintRequestList As New frmPrintRequestList
                frmPrintRequestList.ShowDialog()
                frmPrintRequestList.Dispose()
            End Using


        Catch ex As Exception
            gErrMsg("frmTest - Button27_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub Button28_Click(sender As Object, e As EventArgs) Handles Button28.Click
        Try
            Dim frmAddStaffSearch As New frmAddStaffSearch
            ' The staff search opens for company 1 with the CompanyInfo_StaffMst form setting, and
            ' nothing is read back from it.
            frmAddStaffSearch.FormInfo = clsCommon.enmForm._CompanyInfo_StaffMst
            frmAddStaffSearch.CompanyCDInfo = 1
            frmAddStaffSearch.ShowDialog()
            frmAddStaffSearch.Dispose()

        Catch ex As Exception
            gErrMsg("frmTest - cmdSearchStaffMst_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub

    Private Sub Button29_Click(sender As Object, e As EventArgs) Handles Button29.Click
        Try
            Dim frmDBBackup As New frmDBBackup
            frmDBBackup.ShowDialog()
            frmDBBackup.Dispose()


        Catch ex As Exception
            gErrMsg("frmTest - Button29_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

    Private Sub TextBox2_DoubleClick(sender As Object, e As EventArgs) Handles txtStaffMN.DoubleClick
        Const INT_STAFFMAG As clsCommon.enmForm = clsCommon.enmForm._None
        Const LNG_STAFFCD As Long = 1
        ' A double-click runs the staff search with the _None form setting and staff code 1.
        Go_FormStaffMstSearch(INT_STAFFMAG, LNG_STAFFCD)
    End Sub

    Private Sub Go_FormStaffMstSearch(ByVal intFrom As clsCommon.enmForm, ByVal lngCD As Long)

        Try
            Dim frmAddStaffSearch As New frmAddStaffSearch
            frmAddStaffSearch.FormInfo = intFrom
            frmAddStaffSearch.CompanyCDInfo = 1
            frmAddStaffSearch.ShowDialog()
            ' Results are read only when the search was not cancelled. The name text comes from
            ' the NM column of the row held in drStaffMstInfo.
            If frmAddStaffSearch.IsCancel = False Then
                lngCD = frmAddStaffSearch.StaffCDInfo
                txtStaffMN.Text = frmAddStaffSearch.drStaffMstInfo("NM")

            End If
            frmAddStaffSearch.Dispose()

        Catch ex As Exception
            gErrMsg("frmTest - Go_FormStaffMstSearch", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try


    End Sub

    ''' <summary>
    ''' TextBox2 is replaced with the value CalctCityCD computes from its current text, with False
    ''' as the second argument.
    ''' </summary>
    Private Sub Button30_Click(sender As Object, e As EventArgs) Handles Button30.Click
        '市区町村ディジット
        TextBox2.Text = mclsCP.CalctCityCD(TextBox2.Text, False)

    End Sub

    Private Sub Button31_Click(sender As Object, e As EventArgs) Handles Button31.Click

    End Sub

End Class
