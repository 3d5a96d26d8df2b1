' Prepares the company information form when it loads. It attaches clsGetKana objects to txtTRN
' and txtDaihyouNM, fills the main and child datasets, and binds them to the MultiRow grids. It
' also maps Escape on the grids to CustomCancelAction. The caller sets btnEvent and PageNo
' beforehand, and btnEvent decides whether existing data is bound with a tab selected (edit) or a
' new record is set up and reloaded (add). The first row of mds then fills the corporate-type,
' licensee, bureau and closed controls, and a registry value switches the staff and office
' buttons.
Imports VBReport8.Document
Imports VBReport8.Document.Formatting
Imports VBReport8.CellReport
Imports VBReport8.Shared.Conditions
Imports VBReport8.Viewer
Imports GrapeCity.Win.MultiRow
Imports MultiColumnCC
Imports System.Data.SqlClient
Imports System.Security.Cryptography


Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

#Region "フォーム準備"
    Public WriteOnly Property btnEvent() As clsCommon.enmBtnEvent
        Set(ByVal Value As clsCommon.enmBtnEvent)
            ' Stored only; frmCompanyInfo_Load reads it to choose between the edit and add paths.
            mintEventValue = Value
        End Set
    End Property
    Public WriteOnly Property PageNo() As Integer
        Set(ByVal Value As Integer)
            ' One-based, because Load selects tab mintPageNo - 1 in edit mode; for example, PageNo
            ' 2 opens the second tab.
            mintPageNo = Value
        End Set
    End Property

    '呼び出した行の会社コードと一致させる
    Public Property CompanyCDInfo() As Long
        Get
            Return mlngCompanyCD
        End Get
        Set(ByVal Value As Long)
            mlngCompanyCD = Value
        End Set
    End Property

    'clsGetkana　NamePlate用
    Private WithEvents clsTRN As Aldevo.IMEComp.clsGetKana
    Private WithEvents clsDaihyou As Aldevo.IMEComp.clsGetKana
    Private WithEvents clsManager As Aldevo.IMEComp.clsGetKana
    Private WithEvents clsAddress1 As Aldevo.IMEComp.clsGetKana
    Private WithEvents clsAddress2 As Aldevo.IMEComp.clsGetKana

#End Region

    Private Sub frmCompanyInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.Default
            ' clsTRN and clsDaihyou are created here, while clsManager, clsAddress1 and
            ' clsAddress2 are only declared in this file.
            clsTRN = New Aldevo.IMEComp.clsGetKana(txtTRN)
            clsDaihyou = New Aldevo.IMEComp.clsGetKana(txtDaihyouNM)
            Set_AllData()
            Set_CmbBusiness()
            Set_CmbGroup()
            Set_Business()
            Set_Group()
            Set_Stock()
            Set_AllData_Trade()
            Set_AllData_Mediation()
            Set_Controls()
            ' The grids are bound only after the Set_AllData_* calls have filled their datasets.
            Me.mrowAddTradePerformance.DataSource = mrmdsTrade.Tables(0)
            Me.mrowAddAgentPerformance.DataSource = mrmdsMediation.Tables(0)
            mrowBusiness.DataSource = mdsBusiness.Tables(0)
            Me.mrowGroup.DataSource = mrmdsGroup.Tables(0)
            Set_StaffMstPage()
            Set_OfficeMstPage()
            Set_TemplateControl()
            ' Unregistering the grid's own Escape action first leaves CustomCancelAction as the
            ' only Escape handler on this grid.
            Me.mrowAddTradePerformance.ShortcutKeyManager.Unregister(Keys.Escape)
            Me.mrowAddTradePerformance.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            Me.mrowAddAgentPerformance.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            KeyPreview = True
            MrowBusinessHistory.ShortcutKeyManager.Unregister(Keys.Escape)
            MrowBusinessHistory.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            KeyPreview = True
            Me.mrowAddAssetRecord.ShortcutKeyManager.Unregister(Keys.Escape)
            Me.mrowAddAssetRecord.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            mrowBusiness.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            KeyPreview = True
            Me.mrowGroup.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            KeyPreview = True
            ' Any other btnEvent value skips both branches, so no bindings are set and no tab is
            ' chosen.
            If mintEventValue = clsCommon.enmBtnEvent._Edit Then
                Set_Bindings()
                tabCompanyInfo.SelectedIndex = mintPageNo - 1
            ElseIf mintEventValue = clsCommon.enmBtnEvent._Add Then
                set_CompanyInfo()
                ' Reloads after set_CompanyInfo so that the add path also ends with mds filled.
                Set_AllData()
            End If
            Set_AllData_BusinessHistory()
            Set_AllData_AssetRecord()
            Set_ComboBox_CurUnit()
            ' Each DBNull column leaves its control unchanged. If mds has no rows, this throws,
            ' and the general handler reports the error and closes the form.
            If Not mds.Tables(0).Rows(0)("CorporateType") Is DBNull.Value Then mcmbCorporateType.Text = CStr(mds.Tables(0).Rows(0)("CorporateType"))
            If Not mds.Tables(0).Rows(0)("LicenseHoldersCD") Is DBNull.Value Then mcmbLicenseeCode.Text = CStr(mds.Tables(0).Rows(0)("LicenseHoldersCD"))
            If Not mds.Tables(0).Rows(0)("AfterLicenseHoldersCD") Is DBNull.Value Then mcmbLicenseeCodeChangeNew.Text = CStr(mds.Tables(0).Rows(0)("AfterLicenseHoldersCD"))
            If Not mds.Tables(0).Rows(0)("RegionalBureauCD") Is DBNull.Value Then mcmbLicenseeStation.SelectedValue = mds.Tables(0).Rows(0)("RegionalBureauCD")
            If Not mds.Tables(0).Rows(0)("ClosedFlg") Is DBNull.Value Then chkClosedFlg.Checked = CBool(mds.Tables(0).Rows(0)("ClosedFlg"))
            MrowBusinessHistory.DataSource = mrmdsBusinessHistory.Tables(0)
            Me.mrowAddAssetRecord.DataSource = mrmdsAssetRecord.Tables(0)
            ' When the SubSerial value is missing, GetValue returns the String.Empty default, so
            ' the four buttons stay enabled.
            If Microsoft.Win32.Registry.GetValue(mdlPublicDefinition.gRegKeyBase & "\Serial\", "SubSerial", String.Empty) <> String.Empty Then
                cmdAddStaffMast.Enabled = False
                cmdDeleteStaffMst.Enabled = False
                cmdAddOfficeMst.Enabled = False
                cmdDeleteOfficeMst.Enabled = False
            Else
                cmdAddStaffMast.Enabled = True
                cmdDeleteStaffMst.Enabled = True
                cmdAddOfficeMst.Enabled = True
                cmdDeleteOfficeMst.Enabled = True
            End If
            ' Cleared only after every step succeeds, so a failed load leaves it unchanged.
            mblnLoad = False
        Catch ex As CompanyInfoException
            ' This exception type closes the form without reporting an error.
            Close()
        Catch ex As Exception
            gErrMsg("frmCompanyInfo - frmCompanyInfo_Load", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Close()
        End Try
    End Sub

End Class
