' Declares the controls and working fields of a Windows Forms form for one company's information.
' Its tabs hold staff and office grids with add, edit, delete, search, print, save and close
' buttons, and text boxes, radio buttons, a multi-column combo box and check boxes for the
' company's own details. Every control is declared WithEvents, so event handlers elsewhere in this
' partial class can attach to it with Handles clauses. The private fields at the end hold the
' form's state: a row view, a company code, office and group tables, a button-event value, a page
' number and a print list table.
Option Strict On
Option Explicit On

Imports Aldevo.IMEComp
Imports MultiColumnCC.Extentions
Imports Aldevo.ExcelOutput

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control to one of them detaches
    ''' its Handles-bound methods from the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents cmdAddStaffMast As System.Windows.Forms.Button
    Friend WithEvents cmdSearchStaffMst As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteStaffMst As System.Windows.Forms.Button
    Friend WithEvents cmdEditStaffMast As System.Windows.Forms.Button
    Friend WithEvents cmdPrintStaffList As System.Windows.Forms.Button
    Friend WithEvents dgvStaffMst As System.Windows.Forms.DataGridView
    Friend WithEvents tbpStaff As System.Windows.Forms.TabPage
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteOfficeMst As System.Windows.Forms.Button
    Friend WithEvents tbpOffice As System.Windows.Forms.TabPage
    Friend WithEvents cmdAddOfficeMst As System.Windows.Forms.Button
    Friend WithEvents cmdEditOfficeMst As System.Windows.Forms.Button
    Friend WithEvents dgvOfficeMst As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' The type of mcmbCorporateType comes from the imported MultiColumnCC.Extentions namespace
    ''' rather than System.Windows.Forms, so its members and events follow that library.
    ''' </summary>
    Friend WithEvents mcmbCorporateType As MultiColumnCC.Extentions.MultiColumnComboBox
    Friend WithEvents txtShihonkin As System.Windows.Forms.TextBox
    Friend WithEvents lblShihonkin As System.Windows.Forms.Label
    Friend WithEvents txtDaihyouNM As System.Windows.Forms.TextBox
    Friend WithEvents txtTRN As System.Windows.Forms.TextBox
    Friend WithEvents txtKessanDate As System.Windows.Forms.TextBox
    Friend WithEvents txtInitiationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtFormationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtDaihyouKana As System.Windows.Forms.TextBox
    Friend WithEvents txtTRNKana As System.Windows.Forms.TextBox
    Friend WithEvents radAfter As System.Windows.Forms.RadioButton
    Friend WithEvents radBefore As System.Windows.Forms.RadioButton
    Friend WithEvents radPrivate As System.Windows.Forms.RadioButton
    Friend WithEvents radCorporate As System.Windows.Forms.RadioButton
    Friend WithEvents lblTRNKana As System.Windows.Forms.Label
    Friend WithEvents lblTRN As System.Windows.Forms.Label
    Friend WithEvents txtCorporateTypeShow As System.Windows.Forms.TextBox
    Friend WithEvents panCorporateTypePos As System.Windows.Forms.Panel
    Friend WithEvents panCorporateprivate As System.Windows.Forms.Panel
    Friend WithEvents cmbDaihyouExecutive As System.Windows.Forms.ComboBox
    Friend WithEvents lblCorporateType As System.Windows.Forms.Label
    Friend WithEvents lblCorporateTypePos As System.Windows.Forms.Label
    Friend WithEvents lblCorporateprivate As System.Windows.Forms.Label
    Friend WithEvents lblKessanDate As System.Windows.Forms.Label
    Friend WithEvents lblDaihyouExecutive As System.Windows.Forms.Label
    Friend WithEvents lblInitiationDate As System.Windows.Forms.Label
    Friend WithEvents lblFormationDate As System.Windows.Forms.Label
    Friend WithEvents lblDaihyouNM As System.Windows.Forms.Label
    Friend WithEvents lblDaihyouKana As System.Windows.Forms.Label
    Friend WithEvents tabCompanyInfo As System.Windows.Forms.TabControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents radChangeNew As System.Windows.Forms.RadioButton
    Friend WithEvents radNew As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' MrowBusinessCode1 and MrowGroup1 are Private and lack WithEvents, so no Handles clause can
    ''' target them, and any event wiring for them has to use AddHandler.
    ''' </summary>
    Private MrowBusinessCode1 As Global.Aldevo.mrowBusinessCode
    Private MrowGroup1 As Global.Aldevo.mrowGroup
    Friend WithEvents OfficeMst_ID As DataGridViewTextBoxColumn
    Friend WithEvents CompanyCD As DataGridViewTextBoxColumn
    Friend WithEvents DirectorCD As DataGridViewTextBoxColumn
    Friend WithEvents shNM As DataGridViewTextBoxColumn
    Friend WithEvents Furigana As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents shAddress As DataGridViewTextBoxColumn
    Friend WithEvents StockPossession As DataGridViewTextBoxColumn
    Friend WithEvents InvestmentAmount As DataGridViewTextBoxColumn
    Friend WithEvents Proportion As DataGridViewTextBoxColumn
    Friend WithEvents StockID As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents StaffCD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' ApplicantFlag and the flag columns from ExecutiveFlg through EmployeeFlag are check box
    ''' columns, so their cells show a tick box; the other grid columns show text.
    ''' </summary>
    Friend WithEvents ApplicantFlag As DataGridViewCheckBoxColumn
    Friend WithEvents NM As DataGridViewTextBoxColumn
    Friend WithEvents StaffKana As DataGridViewTextBoxColumn
    Friend WithEvents Birthday As DataGridViewTextBoxColumn
    Friend WithEvents Sex As DataGridViewTextBoxColumn
    Friend WithEvents ZipCD As DataGridViewTextBoxColumn
    Friend WithEvents Address1 As DataGridViewTextBoxColumn
    Friend WithEvents Address2 As DataGridViewTextBoxColumn
    Friend WithEvents OfficeNM As DataGridViewTextBoxColumn
    Friend WithEvents ExecutiveNM As DataGridViewTextBoxColumn
    Friend WithEvents JobTitle As DataGridViewTextBoxColumn
    Friend WithEvents JoinedDate As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeNo As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeNumber2 As DataGridViewTextBoxColumn
    Friend WithEvents ExecutiveFlg As DataGridViewCheckBoxColumn
    Friend WithEvents FullTimeFlg As DataGridViewCheckBoxColumn
    Friend WithEvents DecreeNo2ServantFlag As DataGridViewCheckBoxColumn
    Friend WithEvents ResidentBuildingTradingChiefFlag As DataGridViewCheckBoxColumn
    Friend WithEvents FullTimeTradingChiefFlag As DataGridViewCheckBoxColumn
    Friend WithEvents AdviserFlag As DataGridViewCheckBoxColumn
    Friend WithEvents StockHolderFlag As DataGridViewCheckBoxColumn
    Friend WithEvents EmployeeFlag As DataGridViewCheckBoxColumn
    Friend WithEvents Note As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents BelongCompanyCD As DataGridViewTextBoxColumn
    Friend WithEvents OfficeCD As DataGridViewTextBoxColumn
    Friend WithEvents PrtNo As DataGridViewTextBoxColumn
    ''' <summary>
    ''' chkWideMediation and chkWideTrading are independent check boxes, so both can be ticked at
    ''' once, unlike radio buttons that share a container.
    ''' </summary>
    Friend WithEvents chkWideMediation As CheckBox
    Friend WithEvents chkWideTrading As CheckBox

    ''' <summary>
    ''' A DataRowView reads and writes one row of a DataTable through a DataView, so edits made
    ''' through mdrv change that underlying row.
    ''' </summary>
    Private mdrv As DataRowView


    ''' <summary>
    ''' As a Long field, mlngCompanyCD holds zero until code assigns a company code to it.
    ''' </summary>
    Private mlngCompanyCD As Long
    '氏名をひらがな④
    Private mdtOfficeMst As DataTable
    ''' <summary>
    ''' mdtGroupMst, like mdtOfficeMst, is Nothing until a table is assigned, so any code that reads
    ''' its rows has to run after that assignment.
    ''' </summary>
    Private mdtGroupMst As DataTable

    ''' <summary>
    ''' Despite its int prefix, mintEventValue has the clsCommon.enmBtnEvent enumeration type, and
    ''' under Option Strict On an Integer can only be stored in it through an explicit conversion
    ''' such as CType.
    ''' </summary>
    Private mintEventValue As clsCommon.enmBtnEvent

    ''' <summary>
    ''' mintPageNo is an Integer that starts at zero until it is set.
    ''' </summary>
    Private mintPageNo As Integer

    '印刷参照リスト
    Private mdsPrintList As DataTable

End Class
