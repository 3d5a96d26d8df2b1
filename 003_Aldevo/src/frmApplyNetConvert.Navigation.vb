' Handles the company list form: it shows the selected company's details, sets up the sort
' choices, restores the grid selection after a reload, reacts to the kana filter buttons, opens
' the menu and edit dialogs, and runs three database routines. Selecting a row calls
' Set_OriginalDisp. Go_FormMenu and Go_FormEdit show a dialog, then call Set_SerachData to reload
' and Set_SelectDataGridView to find the same company again. State is shared through
' gCompanyInfo.lngCompanyCD and the mds table. mDelStaffMst0, mCorWorkTypeKankoudk and
' mblnSetRegCompany each open their own OleDb connection, and the last two read
' gCompanyInfo.lngCompanyCD, so it must be set before they run.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Partial Public Class frmApplyNetConvert
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the detail fields from the grid's current row, and does nothing when the grid is
    ''' empty. Any exception goes to gErrMsg with errResumeNext, and the method then returns,
    ''' leaving the fields as far as they were filled.
    ''' </summary>
    Private Sub Set_OriginalDisp()
        Try
            If dgvCompanyInfo.RowCount > 0 Then

                Dim dr() As DataRow 'データロー
                ' データの取得 (行情報の取得)
                dr = mds.Tables(0).Select("CompanyCD = " & dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value)
                Dim dvOffice As DataView = New DataView
                Dim dvApplicant As DataView
                ' The global code follows whichever row is displayed, even when no dialog is
                ' opened.
                gCompanyInfo.lngCompanyCD = dr(0)("CompanyCD")

                ' 事業所閉鎖フラグ
                If IsDBNull(dr(0)("ClosedFlg")) = True Then
                    lblOfficeClose.Visible = False
                Else
                    lblOfficeClose.Visible = CBool(dr(0)("ClosedFlg"))
                End If

                ' One clsApplication instance serves both the office lookup and the applicant
                ' lookup, and Using disposes it after both.
                Using clsApp As New clsApplication
                    '事業所情報
                    dvOffice = clsApp.GetOfficeInfoData(CInt(dr(0)("CompanyCD")))

                    ' The fields are blanked first so that a company without usable office or
                    ' applicant data does not keep showing the previous company's values.
                    Me.txtZipCD.Text = String.Empty
                    Me.txtAddress1.Text = String.Empty
                    Me.txtAddress2.Text = String.Empty
                    Me.txtTEL.Text = String.Empty
                    Me.txtFAX.Text = String.Empty
                    Me.txtDaihyouNM.Text = String.Empty

                    ' Only the first office row is checked, and when it does not carry
                    ' CentralOfficeFlg the address fields stay empty. A DBNull flag makes CBool
                    ' throw.
                    If dvOffice.Count <> 0 AndAlso CBool(dvOffice(0)("CentralOfficeFlg")) = True Then
                        ' Each field is copied only when it is not DBNull, so a null column leaves
                        ' its box empty from the clearing above.
                        If IsDBNull(dvOffice(0)("ZipCD")) = False Then
                            Me.txtZipCD.Text = CStr(dvOffice(0)("ZipCD"))
                        End If

                        If IsDBNull(dvOffice(0)("Address1")) = False Then
                            Me.txtAddress1.Text = CStr(dvOffice(0)("Address1"))
                        End If

                        If IsDBNull(dvOffice(0)("Address2")) = False Then
                            Me.txtAddress2.Text = CStr(dvOffice(0)("Address2"))
                        End If

                        If IsDBNull(dvOffice(0)("Tel")) = False Then
                            Me.txtTEL.Text = CStr(dvOffice(0)("Tel"))
                        End If

                        If IsDBNull(dvOffice(0)("Fax")) = False Then
                            Me.txtFAX.Text = CStr(dvOffice(0)("Fax"))
                        End If

                    End If


                    '申請者データ取得
                    dvApplicant = clsApp.GetApplicantData(CInt(dr(0)("CompanyCD")), False)

                    ' Only the first applicant row counts: if it is unflagged, the name stays
                    ' empty even when a later row carries ApplicantFlag.
                    If dvApplicant.Count <> 0 AndAlso CBool(dvApplicant(0)("ApplicantFlag")) = True Then

                        If IsDBNull(dvApplicant(0)("NM")) = False Then
                            Me.txtDaihyouNM.Text = CStr(dvApplicant(0)("NM"))
                        End If

                    End If

                End Using



            Else

            End If
        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - SetCorporate_TRN", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Builds a two-row Value/Name table for cmbSort. Value holds a column name ("TRNKana" or
    ''' "CompanyCD"), and Name holds the caption shown to the user. Unlike the other helpers, this
    ''' one reports with errStop and then throws CompanyInfoListException, so the caller sees the
    ''' failure.
    ''' </summary>
    Private Sub Set_ComboBox_Sort()
        Try
            ' コンボボックス設定
            Dim values() As Object = {"TRNKana", "CompanyCD"}
            Dim names() As String = {"フリガナ", "顧客ｺｰﾄﾞ"}

            ' コンボボックスにデータ設定
            Dim dTable As New DataTable
            Dim dRow As DataRow
            ' Value is typed Object, so SelectedValue returns the stored column-name string
            ' unchanged.
            dTable.Columns.Add("Value", GetType(Object))
            dTable.Columns.Add("Name")
            ' The values and names arrays are read with the same index, so they must stay the same
            ' length; a shorter names array would throw inside the loop.
            For iCnt1 As Integer = 0 To UBound(values)
                dRow = dTable.NewRow
                dRow("Value") = values(iCnt1)
                dRow("Name") = names(iCnt1)
                dTable.Rows.Add(dRow)
            Next
            cmbSort.DataSource = dTable
            cmbSort.ValueMember = dTable.Columns(0).ColumnName
            cmbSort.DisplayMember = dTable.Columns(1).ColumnName

        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - SetCombo_Sort", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New CompanyInfoListException
        End Try
    End Sub

    ''' <summary>
    ''' Looks for the grid row whose CompanyCD equals lngCD, makes it current and refreshes the
    ''' details. If no row matches, for example because the reload filtered the company out, row 0
    ''' is used instead. An empty grid is left alone.
    ''' </summary>
    Private Sub Set_SelectDataGridView(ByVal lngCD As Long)
        Try
            Dim blnKey As Boolean = False


            For intCnt As Integer = 0 To dgvCompanyInfo.RowCount - 1
                ' With Option Strict Off, the Object cell value is compared late-bound with the
                ' Long.
                If dgvCompanyInfo.Rows(intCnt).Cells("CompanyCD").Value = lngCD Then
                    'データグリッドビューの行選択
                    dgvCompanyInfo.Rows(intCnt).Selected = True
                    ' Setting CurrentCell is what moves CurrentRow, which Set_OriginalDisp reads;
                    ' Selected alone would not change it. Reusing the current column index keeps
                    ' the horizontal position.
                    dgvCompanyInfo.CurrentCell = dgvCompanyInfo.Item(dgvCompanyInfo.CurrentCell.ColumnIndex, intCnt)
                    Set_OriginalDisp()
                    blnKey = True
                    Exit For
                End If
            Next
            ' Fallback for when the loop found no match: the first row becomes current.
            If dgvCompanyInfo.RowCount > 0 And blnKey = False Then
                'データグリッドビューの行選択
                dgvCompanyInfo.Rows(0).Selected = True
                dgvCompanyInfo.CurrentCell = dgvCompanyInfo.Item(dgvCompanyInfo.CurrentCell.ColumnIndex, 0)
                Set_OriginalDisp()
            End If

        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every kana radio button. Clicks are ignored while mblnLoad is True, so
    ''' buttons set during loading do not start a search. Only buttons whose direct parent is
    ''' panS_Kana trigger Set_SerachData; sender is used late-bound.
    ''' </summary>
    Private Sub radS_Kana00_Click(sender As Object, e As EventArgs) Handles radS_Kana615.Click, radS_Kana614.Click, radS_Kana613.Click, _
        radS_Kana612.Click, radS_Kana611.Click, radS_Kana515.Click, radS_Kana514.Click, radS_Kana513.Click, radS_Kana512.Click, _
        radS_Kana511.Click, radS_Kana315.Click, radS_Kana314.Click, radS_Kana313.Click, radS_Kana312.Click, radS_Kana311.Click, _
        radS_Kana215.Click, radS_Kana214.Click, radS_Kana213.Click, radS_Kana212.Click, radS_Kana211.Click, radS_Kana115.Click, _
        radS_Kana114.Click, radS_Kana113.Click, radS_Kana112.Click, radS_Kana111.Click, radS_Kana45.Click, radS_Kana85.Click, _
        radS_Kana35.Click, radS_Kana75.Click, radS_Kana25.Click, radS_Kana65.Click, radS_Kana15.Click, radS_Kana55.Click, _
        radS_Kana05.Click, radS_Kana44.Click, radS_Kana84.Click, radS_Kana34.Click, radS_Kana74.Click, radS_Kana24.Click, _
        radS_Kana64.Click, radS_Kana14.Click, radS_Kana54.Click, radS_Kana04.Click, radS_Kana43.Click, radS_Kana83.Click, _
        radS_Kana33.Click, radS_Kana73.Click, radS_Kana23.Click, radS_Kana63.Click, radS_Kana13.Click, radS_Kana53.Click, _
        radS_Kana03.Click, radS_Kana00.Click, radS_Kana42.Click, radS_Kana82.Click, radS_Kana32.Click, radS_Kana72.Click, _
        radS_Kana22.Click, radS_Kana62.Click, radS_Kana12.Click, radS_Kana52.Click, radS_Kana02.Click, radS_Kana91.Click, _
        radS_Kana41.Click, radS_Kana81.Click, radS_Kana31.Click, radS_Kana71.Click, radS_Kana21.Click, radS_Kana61.Click, _
        radS_Kana11.Click, radS_Kana51.Click, radS_Kana01.Click
        If mblnLoad = True Then Exit Sub
        If sender.Parent.Name = panS_Kana.Name Then
            Call Set_SerachData()
        End If
    End Sub

    ''' <summary>
    ''' Opens frmMenuWorkSelect for the current row. The form hides itself while the modal menu is
    ''' open and shows itself again afterwards. The grid is then reloaded and the company code is
    ''' read back from gCompanyInfo after the dialog, so if the menu changes lngCompanyCD, the
    ''' selection follows the new value.
    ''' </summary>
    Private Sub Go_FormMenu()
        Try
            Dim lngCD As Long 'CD

            If dgvCompanyInfo.RowCount > 0 Then
                'グローバル変数初期化
                gCompanyInfo.initCompanyInfo()

                '企業情報の設定
                Dim dr() As DataRow 'データロー
                ' データの取得 (行情報の取得)
                dr = mds.Tables(0).Select("CompanyCD = " & dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value)
                gCompanyInfo.lngCompanyCD = dr(0)("CompanyCD")
                ' ToString turns a DBNull TRN into an empty string instead of throwing.
                gCompanyInfo.strTRN = dr(0)("TRN").ToString

                If IsDBNull(dr(0)("FirstApplyGovernorCD")) = False Then
                    gCompanyInfo.lngFirstApplyGovernorCD = CLng(dr(0)("FirstApplyGovernorCD"))
                End If


                gstrCityCD = String.Empty
                Me.Hide()
                Dim frmM As New frmMenuWorkSelect
                ' ShowDialog blocks here until the menu closes; only then is it disposed and this
                ' form shown again.
                Call frmM.ShowDialog()
                Call frmM.Dispose()
                Call Me.Show()

                lngCD = gCompanyInfo.lngCompanyCD
                Call Set_SerachData()
                Call Set_SelectDataGridView(lngCD)
            End If

        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - Go_FormMenu", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ' スタッフマスターから不要データ削除処理（mDelStaffMst0）
    Private Sub mDelStaffMst0()
        'DB接続
        Dim Con As New OleDbConnection(gstrCon)

        'DB接続を開く
        Con.Open()

        ' 必要な変数の宣言  ------------------★
        Dim strSQL As String = String.Empty

        ' DBへの接続とデータの取得  ---------------★
        Dim daStaffMst0 As New OleDbDataAdapter
        ' Finds T_StaffMst rows with StaffCD 0 and a non-empty NM, and blanks NM on the first one
        ' only, by ID; three such rows take three calls. The connection is opened before the Try,
        ' so a failed Open reaches the caller. Exceptions inside the Try are swallowed by the
        ' empty Catch, and Finally closes the connection.
        Dim dsStaffMst0 As New DataSet
        Dim dtStaffMst0 As DataTable
        Dim dvStaffMst0 As DataView

        Try
            Dim lngCD As Long = 0

            '新データの取得
            strSQL = "SELECT ID,NM FROM T_StaffMst WHERE StaffCD = 0 AND NM <> '';"
            daStaffMst0.SelectCommand = New OleDbCommand(strSQL, Con)

            ' 　既にデータがあれば、クリア＆再描画
            dsStaffMst0.Clear()
            daStaffMst0.Fill(dsStaffMst0)

            dtStaffMst0 = dsStaffMst0.Tables(0)
            dvStaffMst0 = dtStaffMst0.DefaultView
            If dvStaffMst0.Count > 0 Then
                ' lngCD stays 0 as the "nothing found" marker, so a matching row whose ID is 0 is
                ' never updated.
                If mclsCP.gvarNullToEmpty(dvStaffMst0(0)("NM")) <> "" Then
                    lngCD = CLng(dvStaffMst0(0)("ID"))
                End If

            End If
            ' Only lngCD is needed after this point, so the fetched table is cleared and the view
            ' disposed before the update.
            dtStaffMst0.Clear()
            dvStaffMst0.Dispose()
            If lngCD <> 0 Then
                strSQL = "UPDATE T_StaffMst "

                strSQL &= "SET NM = ''"
                strSQL &= " WHERE ID = " & CStr(lngCD) & ";"
                ' A non-empty result from gstrDoSQL only prints a debug line; the caller is not
                ' told.
                If gstrDoSQL(strSQL, Con) <> String.Empty Then
                    Debug.Print("Error")
                End If

            End If
        Catch ex As Exception

        Finally
            'DB接続を閉じる
            Con.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Reads the first T_WorkTypeKankoudkMain row for gCompanyInfo.lngCompanyCD and rewrites its
    ''' twelve date columns, each cut down to the first day of its month. The connection is opened
    ''' outside the Try, exceptions inside it are swallowed, and Finally closes the connection.
    ''' </summary>
    Private Sub mCorWorkTypeKankoudk()

        'DB接続
        Dim Con As New OleDbConnection(gstrCon)
        'DB接続を開く
        Con.Open()

        ' 必要な変数の宣言  ------------------★
        Dim strSQL As String = String.Empty

        ' DBへの接続とデータの取得  ---------------★
        Dim daWorkTypeKankoudkMain As New OleDbDataAdapter
        Dim dsWorkTypeKankoudkMain As New DataSet
        Dim dtWorkTypeKankoudkMain As DataTable
        Dim dvWorkTypeKankoudkMain As DataView

        Try
            Dim lngWorkKankouMainCD As Long = 0
            ' dtmx is reused for each column in turn; only the Year and Month it holds are used.
            Dim dtmx As DateTime
            Dim strKKFrom As String = ""
            Dim strKKTo As String = ""
            Dim strZenki1 As String = ""
            Dim strZenki2 As String = ""
            Dim strZZenki1 As String = ""
            Dim strZZenki2 As String = ""
            Dim strZZZenki1 As String = ""
            Dim strZZZenki2 As String = ""
            Dim strZZZZenki1 As String = ""
            Dim strZZZZenki2 As String = ""
            Dim strZZZZZenki1 As String = ""
            Dim strZZZZZenki2 As String = ""
            '新データの取得
            strSQL = "SELECT ID,  CompanyCD ,  KKFrom ,  KKTo ,Zenki1, Zenki2 ,ZZenki1, ZZenki2, ZZZenki1, ZZZenki2, ZZZZenki1, ZZZZenki2, ZZZZZenki1, ZZZZZenki2  "
            strSQL &= "FROM T_WorkTypeKankoudkMain"
            strSQL &= " WHERE CompanyCD = " & CStr(gCompanyInfo.lngCompanyCD)

            daWorkTypeKankoudkMain.SelectCommand = New OleDbCommand(strSQL, Con)

            ' 　既にデータがあれば、クリア＆再描画
            dsWorkTypeKankoudkMain.Clear()
            daWorkTypeKankoudkMain.Fill(dsWorkTypeKankoudkMain)

            dtWorkTypeKankoudkMain = dsWorkTypeKankoudkMain.Tables(0)
            dvWorkTypeKankoudkMain = dtWorkTypeKankoudkMain.DefaultView
            If dvWorkTypeKankoudkMain.Count > 0 Then
                ' As in the staff routine, an ID of 0 is treated as "no row found", and nothing is
                ' updated.
                lngWorkKankouMainCD = CLng(dvWorkTypeKankoudkMain(0)("ID"))
                If IsDBNull(dvWorkTypeKankoudkMain(0)("KKFrom")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("KKFrom"))
                    ' Builds a quoted SQL date literal with the time dropped and the day fixed at
                    ' 01, without zero-padding the month; a value on day 23 of month 7 becomes
                    ' '<year>/7/01'.
                    strKKFrom = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("KKTo")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("KKTo"))
                    strKKTo = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("Zenki1")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("Zenki1"))
                    strZenki1 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("Zenki2")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("Zenki2"))
                    strZenki2 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZenki1")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZenki1"))
                    strZZenki1 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZenki2")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZenki2"))
                    strZZenki2 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZZenki1")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZZenki1"))
                    strZZZenki1 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZZenki2")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZZenki2"))
                    strZZZenki2 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZZZenki1")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZZZenki1"))
                    strZZZZenki1 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZZZenki2")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZZZenki2"))
                    strZZZZenki2 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZZZZenki1")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZZZZenki1"))
                    strZZZZZenki1 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
                If IsDBNull(dvWorkTypeKankoudkMain(0)("ZZZZZenki2")) = False Then
                    dtmx = CDate(dvWorkTypeKankoudkMain(0)("ZZZZZenki2"))
                    strZZZZZenki2 = "'" & CStr(dtmx.Year) & "/" & CStr(dtmx.Month) & "/01'"
                End If
            End If
            dtWorkTypeKankoudkMain.Clear()
            dvWorkTypeKankoudkMain.Dispose()
            ' Every column is rewritten, even when it is already on the first of the month. An
            ' empty string marks a DBNull source column, which is written back as Null, so null
            ' columns stay null.
            If lngWorkKankouMainCD <> 0 Then
                strSQL = "UPDATE T_WorkTypeKankoudkMain "
                strSQL &= "SET KKFrom = " & IIf(strKKFrom = "", "Null", strKKFrom) & ","
                strSQL &= " KKTo = " & IIf(strKKTo = "", "Null", strKKTo) & ","
                strSQL &= " Zenki1 = " & IIf(strZenki1 = "", "Null", strZenki1) & ","
                strSQL &= " Zenki2 = " & IIf(strZenki2 = "", "Null", strZenki2) & ","
                strSQL &= " ZZenki1 = " & IIf(strZZenki1 = "", "Null", strZZenki1) & ","
                strSQL &= " ZZenki2 = " & IIf(strZZenki2 = "", "Null", strZZenki2) & ","
                strSQL &= " ZZZenki1 = " & IIf(strZZZenki1 = "", "Null", strZZZenki1) & ","
                strSQL &= " ZZZenki2 = " & IIf(strZZZenki2 = "", "Null", strZZZenki2) & ","
                strSQL &= " ZZZZenki1 = " & IIf(strZZZZenki1 = "", "Null", strZZZZenki1) & ","
                strSQL &= " ZZZZenki2 = " & IIf(strZZZZenki2 = "", "Null", strZZZZenki2) & ","
                strSQL &= " ZZZZZenki1 = " & IIf(strZZZZZenki1 = "", "Null", strZZZZZenki1) & ","
                strSQL &= " ZZZZZenki2 = " & IIf(strZZZZZenki2 = "", "Null", strZZZZZenki2)
                ' The update is limited by both ID and CompanyCD, the same company the SELECT
                ' used.
                strSQL &= " WHERE ID = " & CStr(lngWorkKankouMainCD) & " AND CompanyCD = " & CStr(gCompanyInfo.lngCompanyCD)
                If gstrDoSQL(strSQL, Con) <> String.Empty Then
                    Debug.Print("Error")
                End If
            End If
        Catch ex As Exception

        Finally
            'DB接続を閉じる
            Con.Close()

        End Try
    End Sub

    ' T_TDWorkData用設定処理
    Private Function mblnSetRegCompany() As Boolean
        ' Returns True when the caller should stop. Any row in T_TDWorkData for the current
        ' company causes a warning naming the stored PC. Answering Yes returns False and No
        ' returns True. When there is no row, one is inserted with this machine's name and False
        ' is returned. An exception is reported and leaves blnError at False.
        Dim blnError As Boolean = False

        'DB接続
        Dim Con As New OleDbConnection(gstrCon)
        'DB接続を開く
        Con.Open()

        ' 必要な変数の宣言  ------------------★
        Dim strSQL As String = String.Empty


        ' DBへの接続とデータの取得  ---------------★
        Dim daCorporate_TRN As New OleDbDataAdapter
        Dim dsCorporate_TRN As New DataSet
        Dim dtCorporate_TRN As DataTable
        Dim dvCorporate_TRN As DataView

        Try
            '既存データの確認(ID)
            Dim lngID As Long = 0
            ' When PCNameinUse is null, it stays empty, and the warning shows empty brackets.
            Dim strPCNameinUse As String = String.Empty

            strSQL = "SELECT ID,  SelectCompanyCD,  PCNameinUse " & _
                     " FROM T_TDWorkData" & _
                     " WHERE SelectCompanyCD = " & gCompanyInfo.lngCompanyCD

            daCorporate_TRN.SelectCommand = New OleDbCommand(strSQL, Con)

            ' 　既にデータがあれば、クリア＆再描画
            dsCorporate_TRN.Clear()
            daCorporate_TRN.Fill(dsCorporate_TRN)

            dtCorporate_TRN = dsCorporate_TRN.Tables(0)
            dvCorporate_TRN = dtCorporate_TRN.DefaultView
            If dvCorporate_TRN.Count > 0 Then
                lngID = CLng(dvCorporate_TRN(0)("ID"))
                strPCNameinUse = CStr(mclsCP.gvarNullToEmpty(dvCorporate_TRN(0)("PCNameinUse")))
            End If
            dtCorporate_TRN.Clear()
            dvCorporate_TRN.Dispose()

            ' The stored PC name is not compared with this machine's name, so a row left by this
            ' same PC also triggers the warning.
            If lngID <> 0 Then '既存レコードあり

                If MsgBox("「" & strPCNameinUse & "」で使用中の顧客が選択されています。" & vbCrLf & _
                           "強制的に起動しますか？", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, _
                           "選択顧客重複チェック") = MsgBoxResult.Yes Then
                    blnError = False
                Else
                    blnError = True
                End If
            Else
                ' 登録処理
                strSQL = "INSERT INTO T_TDWorkData (SelectCompanyCD,PCNameinUse) " & _
                             "VALUES (" & gCompanyInfo.lngCompanyCD & ",'" & Replace(My.Computer.Name, "'", "''") & "')"

                ' A failed insert only prints a debug line, and the function still returns False.
                If gstrDoSQL(strSQL, Con) <> String.Empty Then
                    Debug.Print("Error")
                End If

                blnError = False
            End If


        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - mSetRegCompany", ex.StackTrace, enmErrMsg.errResumeNext, "")
        Finally
            'DB接続を閉じる
            Con.Close()
        End Try
        Return blnError
    End Function

    ''' <summary>
    ''' Opens frmCompanyInfo modally in edit mode at intPageNo for the current row. Unlike
    ''' Go_FormMenu, the code used to reselect the row is captured before the dialog opens, so the
    ''' same company is sought after the reload.
    ''' </summary>
    Private Sub Go_FormEdit(ByVal intPageNo As Integer)
        Try
            Dim lngCD As Long 'CD

            If dgvCompanyInfo.RowCount > 0 Then
                ' With Option Strict Off, the Object cell value is converted to Long implicitly.
                lngCD = dgvCompanyInfo.CurrentRow.Cells("CompanyCD").Value
                gCompanyInfo.lngCompanyCD = lngCD
                Dim frmC As New frmCompanyInfo
                frmC.btnEvent = clsCommon.enmBtnEvent._Edit
                frmC.PageNo = intPageNo
                frmC.CompanyCDInfo = lngCD
                frmC.ShowDialog()
                frmC.Dispose()
                Call Set_SerachData()
                Call Set_SelectDataGridView(lngCD)
            End If

        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - Go_FormEdit", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Go_FormMenu catches its own exceptions, so this errStop handler sees only what escapes that
    ''' handler.
    ''' </summary>
    Private Sub cmdNext_Click(sender As Object, e As EventArgs)
        Try
            Call Go_FormMenu()
        Catch ex As Exception
            Call gErrMsg("frmCompanyInfoList - cmdNext_Click", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

End Class
