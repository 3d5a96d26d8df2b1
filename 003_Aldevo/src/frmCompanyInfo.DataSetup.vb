' Loads one company's record and its related lists from an OLE DB database and prepares the form's
' controls to show them. Each loader builds its own connection from gstrCon and fills a form-level
' DataSet. It uses a query held in a form field, with mlngCompanyCD as the parameter, and disposes
' the connection and adapter in Finally. The ID helpers run scalar MAX(ID) queries, and the
' history and asset loaders use them to insert a starting row when the company has none.
' Set_AllData fills mds and has to run before Set_Bindings, which reads row 0 of mds.Tables(0).
Option Strict Off
Option Explicit On

Imports MultiColumnCC.Extentions
Imports System.Data.OleDb

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    '共通クラス呼び出し定義

    '共通クラス呼び出し定義

    '実績一覧
    '成約件数表　DataSet

    '媒介件数表　DataSet

    ' 営業歴
    ' 資産状況

    '汎用データセット

    '事業所情報

    '事務所リスト

    '媒介業績一覧
    '営業歴

    ' 資産状況

    'Regional Bureauテーブル用SQL文字列

    '事業所CD

    '成約業績一覧

    '-- 業績一覧用ID取得
    Private Function GetMediationInfoID() As Long

        ' The command and connection are created for each call and disposed in Finally, so nothing
        ' stays open between calls.
        Dim cmdID As New OleDbCommand
        Dim con As New OleDbConnection

        Try
            con.ConnectionString = gstrCon
            cmdID.Connection = con


            ' ISNULL turns the MAX of an empty table into 0, so an empty table yields 1, and a
            ' highest ID of 41 yields 42.
            cmdID.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_MediationInfo"
            mclsDB.dbConnect(con)
            ' ExecuteScalar returns an Object, and Option Strict Off lets it convert to Long on
            ' return. Finally still closes and disposes after the Return.
            Return cmdID.ExecuteScalar
        Catch ex As Exception
            ' The stack trace goes to gErrMsg, and callers see a GroupCodeException instead of the
            ' original exception.
            gErrMsg("frmAddMediationPerformance - GetMediationInfoID", ex.StackTrace)

            GetMediationInfoID = 0
            Throw New GroupCodeException
        Finally
            mclsDB.dbClose(con)
            con.Dispose()
            cmdID.Dispose()
        End Try
    End Function
    '-- 業績一覧用ID取得
    Private Function GetTradeInfoID() As Long

        Dim cmdID As New OleDbCommand
        Dim con As New OleDbConnection

        Try
            con.ConnectionString = gstrCon
            cmdID.Connection = con


            ' This is the same next-ID query as GetMediationInfoID, run against TB_Trade_Info.
            cmdID.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_Trade_Info"
            mclsDB.dbConnect(con)
            Return cmdID.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmCompnyInfo - GetTradeInfoID", ex.StackTrace)

            GetTradeInfoID = 0
            Throw New GroupCodeException
        Finally
            mclsDB.dbClose(con)
            con.Dispose()
            cmdID.Dispose()
        End Try
    End Function

    '-- 営業歴　用ID取得
    Private Function GetBusinessHistoryID(ByVal flgFirst As Boolean) As Long

        Dim cmdID As New OleDbCommand
        Dim con As New OleDbConnection

        Try
            con.ConnectionString = gstrCon
            cmdID.Connection = con

            ' With flgFirst True, the query returns this company's highest ID, or 0 when it has no
            ' row, and Set_AllData_BusinessHistory treats 0 as the signal to insert one. With
            ' False, it returns the next free ID across the whole table, not per company.
            If flgFirst Then
                cmdID.CommandText = "SELECT ISNULL(MAX(ID),0) FROM TB_WORK WHERE BelongCompanyCD=?"
                ' OLE DB binds ? placeholders by position, so the parameter name is only a label.
                ' The company code is passed as a string here.
                cmdID.Parameters.Add(New OleDbParameter("@BelongCompanyCD", CStr(mlngCompanyCD)))
            Else
                cmdID.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_WORK"
            End If

            mclsDB.dbConnect(con)
            Return cmdID.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmBusinessHistory - GetBusinessHistoryID", ex.StackTrace)

            GetBusinessHistoryID = 0
            Throw New frmCompanyInfoException
        Finally
            mclsDB.dbClose(con)
            con.Dispose()
            cmdID.Dispose()
        End Try
    End Function

    ' 資産状況　の　ID　取得
    Private Function GetFORTUNEID(ByVal flgFirst As Boolean) As Long

        Dim cmdID As New OleDbCommand
        Dim con As New OleDbConnection

        Try
            con.ConnectionString = gstrCon
            cmdID.Connection = con

            ' This has the same two modes as GetBusinessHistoryID, against TB_FORTUNE.
            ' Set_AllData_AssetRecord uses the True mode to detect a company with no rows.
            If flgFirst Then
                cmdID.CommandText = "SELECT ISNULL(MAX(ID),0) FROM TB_FORTUNE WHERE BelongCompanyCD=?"
                cmdID.Parameters.Add(New OleDbParameter("@BelongCompanyCD", CStr(mlngCompanyCD)))
            Else
                cmdID.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_FORTUNE"
            End If

            mclsDB.dbConnect(con)
            Return cmdID.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmAddAssetRecord - GetFORTUNEID", ex.StackTrace)

            GetFORTUNEID = 0
            Throw New GroupCodeException
        Finally
            mclsDB.dbClose(con)
            con.Dispose()
            cmdID.Dispose()
        End Try
    End Function

    'MultiColumncomboBox on form (CorporateType)
    Private Sub Set_MultiColumnCC_CorporateType()
        ' Create combobox column data
        Dim colData As New ComboBoxColumnData(2)
        Dim con As New OleDbConnection
        Dim sda As New OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As DataTable
        Dim dv As DataView

        Try

            ' Set column width and header text
            colData.Width(0) = 40
            ' Column 0 holds the code at width 40 and column 1 holds the name at width 100,
            ' matching the two values given to each IDName below.
            colData.Width(1) = 100

            colData.DisplayName(0) = "ID"
            colData.DisplayName(1) = "Name"

            ' The connection is never opened here, because Fill opens a closed connection itself
            ' and closes it again afterwards.
            con.ConnectionString = gstrCon


            'OLEデータアダプタ作成
            sda.SelectCommand = New OleDbCommand("SELECT ID, CorporateCD, CorporateType FROM TB_CorporateType", con)

            'データセットにデータを格納！
            sda.Fill(ds)


            'データセットから値を取り出す
            dt = ds.Tables(0)
            dv = dt.DefaultView

            mcmbCorporateType.ColumnData = colData
            For i As Integer = 0 To dv.Count - 1
                ' Each item is built from CorporateCD and CorporateType, so the combo holds the
                ' code, not the table's ID column.
                mcmbCorporateType.Items.Add(New IDName(dv.Item(i).Item("CorporateCD"), dv.Item(i).Item("CorporateType")))
            Next
            ' The display and value members both point to an ID member on the IDName items, not to
            ' a DataTable column.
            mcmbCorporateType.DisplayMember = "ID"
            mcmbCorporateType.ValueMember = "ID"

        Catch ex As Exception

            gErrMsg("frmCompanyInfo - Set_MultiColumnCC_CorporateType", ex.StackTrace)
            Throw New CompanyInfoException

        Finally
            con.Dispose()

            sda.Dispose()

        End Try
    End Sub

    '初期化コントロール定義
    Private Sub Set_Controls()


        ' Setup runs in this order: list box, corporate-type combo, licensee-code combo, bureau
        ' combo, then the row-view step. The inner methods report to gErrMsg before throwing
        ' CompanyInfoException, so that type is only rethrown here. Any other exception is
        ' reported here first.
        Try

            'リストボックス

            Call Set_ListBox()
            Set_MultiColumnCC_CorporateType()
            Call Set_MultiColumnCC_LicenseeCode(False)
            Call Set_LicenseeStation()
            Call Set_ControlToDataRowView()

        Catch ex As CompanyInfoException

            Throw New CompanyInfoException


        Catch ex As Exception

            gErrMsg("frmCompanyInfo - Set_Controls", ex.StackTrace)
            Throw New CompanyInfoException

        End Try

    End Sub

    Private Sub Set_ControlToDataRowView()
        Try

        Catch ex As Exception
            ' Errors here are reported with errResumeNext and are not rethrown, so this step
            ' cannot stop Set_Controls.
            gErrMsg("frmCompanyInfo - Set_ControlToDataRowView", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
    'コントロールをデータオブジェクトへバインド
    Private Sub Set_Bindings()

        ' mds.Tables(0) must already hold at least one row, since Rows(0) is read directly. With
        ' zero rows, the exception surfaces as CompanyInfoException. DataBindings.Add rejects a
        ' second binding to the same property, so this method is meant to run once per control
        ' set.
        Try

            txtTRN.DataBindings.Add("Text", mds.Tables(0), "TRN")
            txtTRNKana.DataBindings.Add("Text", mds.Tables(0), "TRNKana")
            ' The three representative fields are bound only when GetStaffCDByAppFlag returns a
            ' value above 0. Otherwise those text boxes stay unbound.
            If GetStaffCDByAppFlag() > 0 Then
                txtDaihyouKana.DataBindings.Add("Text", mds.Tables(0), "DaihyouKana")
                txtDaihyouNM.DataBindings.Add("Text", mds.Tables(0), "DaihyouNM")
                txtDaihyouExecutive.DataBindings.Add("Text", mds.Tables(0), "DaihyouExecutive")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(0).Item("KessanDate")) Then
                ' KessanDate is not bound. The box is filled once, with the first five characters
                ' of the converted string dropped, and edits do not flow back to the row.
                txtKessanDate.Text = mclsCP.DatetoJpDateStr(CDate(mds.Tables(0).Rows(0).Item("KessanDate"))).Substring(5)
            End If

            ' DataSourceUpdateMode.Never shows the amount with N0 grouping, so 10000000 appears as
            ' 10,000,000, but edits to the box are never written back to the row.
            txtShihonkin.DataBindings.Add("Text", mds.Tables(0), "Shihonkin", True, DataSourceUpdateMode.Never, Nothing, "N0")

            ' This formatted binding shows the era (gg), the year of the era (yy), then month and
            ' day with the literal 年, 月 and 日 text. DBNull displays as an empty string, and the
            ' parsed value is written back on validation.
            txtFormationDate.DataBindings.Add("Text", mds.Tables(0), "FormationDate", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日""")

            txtInitiationDate.DataBindings.Add("Text", mds.Tables(0), "InitiationDate", True, DataSourceUpdateMode.OnValidation, String.Empty, "ggyy""年""MM""月""dd""日""")
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ExpirationDate")) Then
                ' Both expiration boxes are set as text only. The end date is the start date plus
                ' EXPIRATION_DATE_INTERVAL years, minus one day, so with an interval of n a term
                ' starting on the 1st ends on the last day of the previous month, n years later.
                txtExpirationDate.Text = mclsCP.DatetoJpDateStr(CDate(mds.Tables(0).Rows(0).Item("ExpirationDate")))
                Dim date1 As Date
                date1 = CDate(mds.Tables(0).Rows(0).Item("ExpirationDate"))
                date1 = date1.AddYears(EXPIRATION_DATE_INTERVAL)
                date1 = date1.AddDays(-1)

                ExpirationDateTo.Text = mclsCP.DatetoJpDateStr(date1)
            End If

            txtLicenseNumber1.DataBindings.Add("Text", mds.Tables(0), "LicenseNumber1")
            txtLicenseNumber2.DataBindings.Add("Text", mds.Tables(0), "LicenseNumber2")
            txtLicenseNumber3.DataBindings.Add("Text", mds.Tables(0), "LicenseNumber3")


            ' A value that matches neither enum member leaves both radio buttons as they were.
            If Not IsDBNull(mds.Tables(0).Rows(0).Item("CorporatePrivate")) Then
                If mds.Tables(0).Rows(0).Item("CorporatePrivate") = clsCommon.enmCorporateprivate._Corporate Then
                    Me.radCorporate.Checked = True
                ElseIf mds.Tables(0).Rows(0).Item("CorporatePrivate") = clsCommon.enmCorporateprivate._Private Then
                    Me.radPrivate.Checked = True
                End If
            End If


            ' CorporateTypePos and LicenseType follow the same pattern: only a matching enum value
            ' checks a button, and any other value changes nothing.
            If mds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._Before Then
                Me.radBefore.Checked = True
            ElseIf mds.Tables(0).Rows(0).Item("CorporateTypePos") = clsCommon.enmCorporateTypePos._After Then
                Me.radAfter.Checked = True

            End If


            If radAfter.Checked Then
            End If


            'ライセンス種類
            If mds.Tables(0).Rows(0).Item("LicenseType") = clsCommon.enmCorporateLicenseType._New Then
                Me.radNew.Checked = True
            ElseIf mds.Tables(0).Rows(0).Item("LicenseType") = clsCommon.enmCorporateLicenseType._ChangeNew Then
                Me.radChangeNew.Checked = True
            ElseIf mds.Tables(0).Rows(0).Item("LicenseType") = clsCommon.enmCorporateLicenseType.Update Then
                Me.radUpdate.Checked = True
            End If

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_Bindings", ex.StackTrace)
            Throw New CompanyInfoException
        End Try

    End Sub

    'リストボックス設定

    Private Sub Set_ListBox()

        Try

        Catch ex As CompanyInfoException
            Throw New CompanyInfoException

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_ListBox", ex.StackTrace)
            Throw New CompanyInfoException

        End Try

    End Sub

    ' 成約件数データ表示検索定義 
    Private Sub Set_AllData_Trade()

        Dim con As New OleDbConnection    'コネクション
        Dim sda As New OleDbDataAdapter   'データアダプタ

        Try
            con.ConnectionString = gstrCon
            ' The query text comes from mstrAddTradePerformanceSQL, with a single company-code
            ' parameter.
            sda.SelectCommand = New OleDbCommand(mstrAddTradePerformanceSQL, con)

            Dim prmBelongCompanyCD As OleDbParameter
            prmBelongCompanyCD = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)

            sda.SelectCommand.Parameters.Add(prmBelongCompanyCD)

            ' The same adapter fills two DataSets, so the query runs twice. Neither set is cleared
            ' first, so a repeated call adds rows unless the tables carry primary keys.
            sda.Fill(mrmdsTrade)

            sda.Fill(cntmdsTrade)
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_AllData_Trade", ex.StackTrace)

            ' Failures here surface as frmCompanyInfoException, while the mediation, history and
            ' asset loaders throw GroupCodeException, so a caller has to catch each type it
            ' expects.
            Throw New frmCompanyInfoException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try
    End Sub

    ' 媒介件数データ表示検索定義 
    Private Sub Set_AllData_Mediation()

        Dim con As New OleDbConnection    'コネクション
        Dim sda As New OleDbDataAdapter   'データアダプタ

        Try
            con.ConnectionString = gstrCon
            sda.SelectCommand = New OleDbCommand(mstrAddMediationPerformanceSQL, con)

            Dim prmBelongCompanyCD As OleDbParameter
            prmBelongCompanyCD = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)

            sda.SelectCommand.Parameters.Add(prmBelongCompanyCD)

            ' This follows the same two-set fill pattern as Set_AllData_Trade, using
            ' mstrAddMediationPerformanceSQL.
            sda.Fill(mrmdsMediation)

            sda.Fill(cntmdsMediation)
        Catch ex As Exception
            gErrMsg("frmCompabyInfo - Set_AllData_Mediation", ex.StackTrace)

            Throw New GroupCodeException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try
    End Sub

    '社員のデータ表示検索定義  営業歴情報初期化
    Private Sub Set_AllData_BusinessHistory()

        Dim con As New OleDbConnection    'コネクション
        Dim sda As New OleDbDataAdapter   'データアダプタ

        Try

            Dim lngID As Long
            ' A result of 0 means the company has no TB_WORK row yet. InsertBusinessHistory then
            ' runs before the grid data is loaded.
            lngID = GetBusinessHistoryID(True)

            If lngID = 0 Then
                InsertBusinessHistory()

            End If

            con.ConnectionString = gstrCon

            sda.SelectCommand = New OleDbCommand(mstrBusinessHistorySQL, con)

            Dim prmBelongCompanyCD As OleDbParameter
            prmBelongCompanyCD = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)

            sda.SelectCommand.Parameters.Add(prmBelongCompanyCD)

            sda.Fill(mrmdsBusinessHistory)

            sda.Fill(cntmdsBusinessHistory)

        Catch ex As Exception
            gErrMsg("frmCompabyInfo - Set_AllData_BusinessHistory", ex.StackTrace)

            Throw New GroupCodeException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try
    End Sub

    ' 新資産状況データ表示検索定義
    Private Sub Set_AllData_AssetRecord()

        Dim con As New OleDbConnection    'コネクション
        Dim sda As New OleDbDataAdapter   'データアダプタ

        Try

            Dim lngID As Long
            ' The same check applies to TB_FORTUNE: a 0 result runs insertAssetRecord before
            ' loading the asset sets.
            lngID = GetFORTUNEID(True)

            If lngID = 0 Then
                insertAssetRecord()
            End If
            con.ConnectionString = gstrCon

            sda.SelectCommand = New OleDbCommand(mstrAddAssetRecordeSQL, con)


            Dim prmBelongCompany As OleDbParameter
            prmBelongCompany = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)
            sda.SelectCommand.Parameters.Add(prmBelongCompany)


            sda.Fill(mrmdsAssetRecord)
            sda.Fill(cntmdsAssetRecord)


        Catch ex As Exception
            gErrMsg("frmCompabyInfo - Set_AllData_AssetRecord", ex.StackTrace)

            Throw New GroupCodeException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try
    End Sub

    'コンボボックス表示検索定義
    Private Sub Set_LicenseeStation()

        Dim con As New OleDbConnection
        Dim sda As New OleDbDataAdapter

        Try
            con.ConnectionString = gstrCon

            sda.SelectCommand = New OleDbCommand(mstrRegionalBureauSQL, con)

            ' mdsr is cleared before Fill so that a reload does not duplicate bureau rows. The
            ' combo shows RegionalBureauNM and returns RegionalBureauCD as SelectedValue.
            mdsr.Clear()
            sda.Fill(mdsr)
            mcmbLicenseeStation.DataSource = mdsr.Tables(0)

            ' ComboBoxに表示する項目

            mcmbLicenseeStation.DisplayMember = "RegionalBureauNM"
            mcmbLicenseeStation.ValueMember = "RegionalBureauCD"

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_ComboBox", ex.StackTrace)
            Throw New CompanyInfoException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try
    End Sub
    '全データ表示検索定義
    Private Sub Set_AllData()

        Dim con As New OleDbConnection
        Dim sda As New OleDbDataAdapter


        Try
            con.ConnectionString = gstrCon

            sda.SelectCommand = New OleDbCommand(mstrCampanyInfoSQL, con)

            Dim prmCompanyCD As OleDbParameter
            prmCompanyCD = New OleDbParameter("@CompanyCD", mlngCompanyCD)

            sda.SelectCommand.Parameters.Add(prmCompanyCD)

            ' Clearing mds first means a reload replaces the company record that Set_Bindings
            ' reads as row 0, rather than appending after it.
            mds.Clear()
            sda.Fill(mds)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_AllData", ex.StackTrace)
            Throw New CompanyInfoException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try
        '　社員のデータ表示検索定義
        Call Set_AllData_Staffdata()
        ' These two calls run only after the company load succeeds. An exception above leaves the
        ' method before the staff and office data are loaded.
        Call Set_AllData_OfficeMst()

    End Sub

    '　社員のデータ表示検索定義
    Private Sub Set_AllData_Staffdata()

        Dim con As New OleDbConnection
        Dim sda As New OleDbDataAdapter

        Try
            con.ConnectionString = gstrCon

            sda.SelectCommand = New OleDbCommand(mstrStaffSQL, con)

            Dim prmBelongCompanyCD As OleDbParameter
            prmBelongCompanyCD = New OleDbParameter("@BelongCompanyCD", mlngCompanyCD)

            sda.SelectCommand.Parameters.Add(prmBelongCompanyCD)

            ' mdsStaff is cleared and then refilled with the staff rows whose BelongCompanyCD
            ' matches this company.
            mdsStaff.Clear()
            sda.Fill(mdsStaff)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_AllData_StaffMst", ex.StackTrace)
            Throw New CompanyInfoException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try

    End Sub

    ' 所属事務所 のシートの定義  
    Private Sub Set_OfficeMstPage()

        Try

            ' The office data is reloaded here, so the grid reflects the database at the time the
            ' page is set up, even after Set_AllData.
            Set_AllData_OfficeMst()
            ' With AutoGenerateColumns False, only the columns defined on the grid are shown, and
            ' other query columns stay hidden.
            dgvOfficeMst.AutoGenerateColumns = False
            dgvOfficeMst.DataSource = mdsOfficeMst.Tables(0)
            If dgvOfficeMst.RowCount > 0 Then
                dgvOfficeMst.Rows(0).Selected = True
            End If
            ' Sorting is turned off on every column, so rows stay in the order given by
            ' mstrOfficeMstOrderby.
            For Each hdrcolumn As DataGridViewColumn In dgvOfficeMst.Columns
                hdrcolumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As CompanyInfoException
            Throw New CompanyInfoException

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_OfficeMstPage", ex.StackTrace)
            Throw New CompanyInfoException

        End Try

    End Sub


    '　事業所　と紐づけある　事務所データ　のデータを　datasetに付属するの定義
    Private Sub Set_AllData_OfficeMst()

        Dim con As New OleDbConnection
        Dim sda As New OleDbDataAdapter

        Try
            con.ConnectionString = gstrCon

            ' The ORDER BY text is appended to the base query, so both strings must join into a
            ' single valid statement.
            sda.SelectCommand = New OleDbCommand(mstrOfficeMstSQL & mstrOfficeMstOrderby, con)

            Dim prmCompanyCD As OleDbParameter
            prmCompanyCD = New OleDbParameter("@CompanyCD", mlngCompanyCD)

            sda.SelectCommand.Parameters.Add(prmCompanyCD)

            ' mdsOfficeMst is cleared before filling, so calling it from both Set_AllData and
            ' Set_OfficeMstPage does not double the rows.
            mdsOfficeMst.Clear()
            sda.Fill(mdsOfficeMst)

        Catch ex As Exception
            gErrMsg("frmCompanyInfo - Set_AllData_OfficeMst", ex.StackTrace)
            Throw New CompanyInfoException
        Finally
            con.Dispose()
            sda.Dispose()
        End Try

    End Sub

#Region "閉じるボタン"
    '閉じる
    Private Sub cmdClose_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles cmdClose.Click

        Dim intCancel As enmMsgbox

        Try

            intCancel = enmMsgbox.msgQuestion
            ' Only a confirming answer saves the trade and mediation data and then closes the
            ' form. Any other answer returns and leaves the form open.
            If gMsgbox(intCancel, gstrCancelClose, gstrCancelCloseTitle) Then

                Save_Trade()
                Save_Mediation()
                Me.Close()

            Else
                Exit Sub
            End If

        Catch ex As Exception
            ' Any exception, including one from either save, is reported with errResumeNext, and
            ' the form closes anyway.
            gErrMsg("frmCompanyInfo - cmdClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
            Me.Close()
        End Try

    End Sub
#End Region

End Class
