Partial Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tabCompanyInfo = New System.Windows.Forms.TabControl()
        Me.tbpBase = New System.Windows.Forms.TabPage()
        Me.tbpOffice = New System.Windows.Forms.TabPage()
        Me.tbpStaff = New System.Windows.Forms.TabPage()
        Me.tbpTrading = New System.Windows.Forms.TabPage()
        Me.tbpMediation = New System.Windows.Forms.TabPage()
        Me.tbpHistory = New System.Windows.Forms.TabPage()
        Me.tbpAsset = New System.Windows.Forms.TabPage()
        Me.tbpStockholder = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.radNew = New System.Windows.Forms.RadioButton()
        Me.radChangeNew = New System.Windows.Forms.RadioButton()
        Me.radUpdate = New System.Windows.Forms.RadioButton()
        Me.lblCorporateprivate = New System.Windows.Forms.Label()
        Me.panCorporateprivate = New System.Windows.Forms.Panel()
        Me.radCorporate = New System.Windows.Forms.RadioButton()
        Me.radPrivate = New System.Windows.Forms.RadioButton()
        Me.lblCorporateType = New System.Windows.Forms.Label()
        Me.mcmbCorporateType = New MultiColumnCC.Extentions.MultiColumnComboBox()
        Me.txtCorporateTypeShow = New System.Windows.Forms.TextBox()
        Me.lblCorporateTypePos = New System.Windows.Forms.Label()
        Me.panCorporateTypePos = New System.Windows.Forms.Panel()
        Me.radBefore = New System.Windows.Forms.RadioButton()
        Me.radAfter = New System.Windows.Forms.RadioButton()
        Me.lblTRN = New System.Windows.Forms.Label()
        Me.txtTRN = New System.Windows.Forms.TextBox()
        Me.lblTRNKana = New System.Windows.Forms.Label()
        Me.txtTRNKana = New System.Windows.Forms.TextBox()
        Me.lblDaihyouExecutive = New System.Windows.Forms.Label()
        Me.txtDaihyouExecutive = New System.Windows.Forms.TextBox()
        Me.btnDaihyou = New System.Windows.Forms.Button()
        Me.lblDaihyouNM = New System.Windows.Forms.Label()
        Me.txtDaihyouNM = New System.Windows.Forms.TextBox()
        Me.lblDaihyouKana = New System.Windows.Forms.Label()
        Me.txtDaihyouKana = New System.Windows.Forms.TextBox()
        Me.lblShihonkin = New System.Windows.Forms.Label()
        Me.txtShihonkin = New System.Windows.Forms.TextBox()
        Me.cmbCurUnit = New MultiColumnCC.Extentions.MultiColumnComboBox()
        Me.lblFormationDate = New System.Windows.Forms.Label()
        Me.txtFormationDate = New System.Windows.Forms.TextBox()
        Me.lblInitiationDate = New System.Windows.Forms.Label()
        Me.txtInitiationDate = New System.Windows.Forms.TextBox()
        Me.lblKessanDate = New System.Windows.Forms.Label()
        Me.txtKessanDate = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.mcmbLicenseeCode = New MultiColumnCC.Extentions.MultiColumnComboBox()
        Me.txtLicenseeCode = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mcmbLicenseeStation = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtLicenseNumber1 = New System.Windows.Forms.TextBox()
        Me.txtLicenseNumber2 = New System.Windows.Forms.TextBox()
        Me.txtLicenseNumber3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtExpirationDate = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ExpirationDateTo = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.mcmbLicenseeCodeChangeNew = New MultiColumnCC.Extentions.MultiColumnComboBox()
        Me.chkClosedFlg = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mrowBusiness = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mrowGroup = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.OfficeMst_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfficeMst_OfficeCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CentralOfficeFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OfficeMst_OfficeNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfficeNMKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.officeMst_Address1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfficeMst_NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvOfficeMst = New System.Windows.Forms.DataGridView()
        Me.cmdAddOfficeMst = New System.Windows.Forms.Button()
        Me.cmdEditOfficeMst = New System.Windows.Forms.Button()
        Me.cmdDeleteOfficeMst = New System.Windows.Forms.Button()
        Me.StaffCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ApplicantFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StaffKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birthday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sex = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZipCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Address1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Address2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfficeNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutiveNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JobTitle = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JoinedDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeNumber2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutiveFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FullTimeFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DecreeNo2ServantFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ResidentBuildingTradingChiefFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FullTimeTradingChiefFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.AdviserFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.StockHolderFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EmployeeFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BelongCompanyCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfficeCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrtNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvStaffMst = New System.Windows.Forms.DataGridView()
        Me.cmdAddStaffMast = New System.Windows.Forms.Button()
        Me.cmdEditStaffMast = New System.Windows.Forms.Button()
        Me.cmdDeleteStaffMst = New System.Windows.Forms.Button()
        Me.cmdSearchStaffMst = New System.Windows.Forms.Button()
        Me.cmdPrintStaffList = New System.Windows.Forms.Button()
        Me.chkWideTrading = New System.Windows.Forms.CheckBox()
        Me.mrowAddTradePerformance = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.chkWideMediation = New System.Windows.Forms.CheckBox()
        Me.mrowAddAgentPerformance = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.MrowBusinessHistory = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.mrowAddAssetRecord = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.StockID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Furigana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.shAddress = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StockPossession = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvestmentAmount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Proportion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvStockHolder = New System.Windows.Forms.DataGridView()
        Me.cmdAddStock = New System.Windows.Forms.Button()
        Me.cmdEditStock = New System.Windows.Forms.Button()
        Me.cmdDeleteStock = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.tabCompanyInfo.SuspendLayout()
        Me.tbpBase.SuspendLayout()
        Me.tbpOffice.SuspendLayout()
        Me.tbpStaff.SuspendLayout()
        Me.tbpTrading.SuspendLayout()
        Me.tbpMediation.SuspendLayout()
        Me.tbpHistory.SuspendLayout()
        Me.tbpAsset.SuspendLayout()
        Me.tbpStockholder.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panCorporateprivate.SuspendLayout()
        Me.panCorporateTypePos.SuspendLayout()
        CType(Me.mrowBusiness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrowGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOfficeMst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStaffMst, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrowAddTradePerformance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrowAddAgentPerformance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MrowBusinessHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mrowAddAssetRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvStockHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabCompanyInfo
        '
        Me.tabCompanyInfo.Controls.Add(Me.tbpBase)
        Me.tabCompanyInfo.Controls.Add(Me.tbpOffice)
        Me.tabCompanyInfo.Controls.Add(Me.tbpStaff)
        Me.tabCompanyInfo.Controls.Add(Me.tbpTrading)
        Me.tabCompanyInfo.Controls.Add(Me.tbpMediation)
        Me.tabCompanyInfo.Controls.Add(Me.tbpHistory)
        Me.tabCompanyInfo.Controls.Add(Me.tbpAsset)
        Me.tabCompanyInfo.Controls.Add(Me.tbpStockholder)
        Me.tabCompanyInfo.Location = New System.Drawing.Point(4, 4)
        Me.tabCompanyInfo.Name = "tabCompanyInfo"
        Me.tabCompanyInfo.Size = New System.Drawing.Size(975, 655)
        Me.tabCompanyInfo.TabIndex = 1
        '
        'tbpBase
        '
        Me.tbpBase.Controls.Add(Me.mrowGroup)
        Me.tbpBase.Controls.Add(Me.Label2)
        Me.tbpBase.Controls.Add(Me.mrowBusiness)
        Me.tbpBase.Controls.Add(Me.Label23)
        Me.tbpBase.Controls.Add(Me.chkClosedFlg)
        Me.tbpBase.Controls.Add(Me.mcmbLicenseeCodeChangeNew)
        Me.tbpBase.Controls.Add(Me.Label21)
        Me.tbpBase.Controls.Add(Me.ExpirationDateTo)
        Me.tbpBase.Controls.Add(Me.Label22)
        Me.tbpBase.Controls.Add(Me.txtExpirationDate)
        Me.tbpBase.Controls.Add(Me.Label20)
        Me.tbpBase.Controls.Add(Me.txtLicenseNumber3)
        Me.tbpBase.Controls.Add(Me.txtLicenseNumber2)
        Me.tbpBase.Controls.Add(Me.txtLicenseNumber1)
        Me.tbpBase.Controls.Add(Me.Label19)
        Me.tbpBase.Controls.Add(Me.mcmbLicenseeStation)
        Me.tbpBase.Controls.Add(Me.Label18)
        Me.tbpBase.Controls.Add(Me.txtLicenseeCode)
        Me.tbpBase.Controls.Add(Me.mcmbLicenseeCode)
        Me.tbpBase.Controls.Add(Me.Label17)
        Me.tbpBase.Controls.Add(Me.txtKessanDate)
        Me.tbpBase.Controls.Add(Me.lblKessanDate)
        Me.tbpBase.Controls.Add(Me.txtInitiationDate)
        Me.tbpBase.Controls.Add(Me.lblInitiationDate)
        Me.tbpBase.Controls.Add(Me.txtFormationDate)
        Me.tbpBase.Controls.Add(Me.lblFormationDate)
        Me.tbpBase.Controls.Add(Me.cmbCurUnit)
        Me.tbpBase.Controls.Add(Me.txtShihonkin)
        Me.tbpBase.Controls.Add(Me.lblShihonkin)
        Me.tbpBase.Controls.Add(Me.txtDaihyouKana)
        Me.tbpBase.Controls.Add(Me.lblDaihyouKana)
        Me.tbpBase.Controls.Add(Me.txtDaihyouNM)
        Me.tbpBase.Controls.Add(Me.lblDaihyouNM)
        Me.tbpBase.Controls.Add(Me.btnDaihyou)
        Me.tbpBase.Controls.Add(Me.txtDaihyouExecutive)
        Me.tbpBase.Controls.Add(Me.lblDaihyouExecutive)
        Me.tbpBase.Controls.Add(Me.txtTRNKana)
        Me.tbpBase.Controls.Add(Me.lblTRNKana)
        Me.tbpBase.Controls.Add(Me.txtTRN)
        Me.tbpBase.Controls.Add(Me.lblTRN)
        Me.tbpBase.Controls.Add(Me.panCorporateTypePos)
        Me.tbpBase.Controls.Add(Me.lblCorporateTypePos)
        Me.tbpBase.Controls.Add(Me.txtCorporateTypeShow)
        Me.tbpBase.Controls.Add(Me.mcmbCorporateType)
        Me.tbpBase.Controls.Add(Me.lblCorporateType)
        Me.tbpBase.Controls.Add(Me.panCorporateprivate)
        Me.tbpBase.Controls.Add(Me.lblCorporateprivate)
        Me.tbpBase.Controls.Add(Me.Panel1)
        Me.tbpBase.Location = New System.Drawing.Point(4, 25)
        Me.tbpBase.Name = "tbpBase"
        Me.tbpBase.Size = New System.Drawing.Size(967, 626)
        Me.tbpBase.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpBase.Text = "基本情報"
        Me.tbpBase.UseVisualStyleBackColor = True
        '
        'tbpOffice
        '
        Me.tbpOffice.Controls.Add(Me.cmdDeleteOfficeMst)
        Me.tbpOffice.Controls.Add(Me.cmdEditOfficeMst)
        Me.tbpOffice.Controls.Add(Me.cmdAddOfficeMst)
        Me.tbpOffice.Controls.Add(Me.dgvOfficeMst)
        Me.tbpOffice.Location = New System.Drawing.Point(4, 25)
        Me.tbpOffice.Name = "tbpOffice"
        Me.tbpOffice.Size = New System.Drawing.Size(967, 626)
        Me.tbpOffice.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpOffice.Text = "事務所"
        Me.tbpOffice.UseVisualStyleBackColor = True
        '
        'tbpStaff
        '
        Me.tbpStaff.Controls.Add(Me.cmdPrintStaffList)
        Me.tbpStaff.Controls.Add(Me.cmdSearchStaffMst)
        Me.tbpStaff.Controls.Add(Me.cmdDeleteStaffMst)
        Me.tbpStaff.Controls.Add(Me.cmdEditStaffMast)
        Me.tbpStaff.Controls.Add(Me.cmdAddStaffMast)
        Me.tbpStaff.Controls.Add(Me.dgvStaffMst)
        Me.tbpStaff.Location = New System.Drawing.Point(4, 25)
        Me.tbpStaff.Name = "tbpStaff"
        Me.tbpStaff.Size = New System.Drawing.Size(967, 626)
        Me.tbpStaff.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpStaff.Text = "職員"
        Me.tbpStaff.UseVisualStyleBackColor = True
        '
        'tbpTrading
        '
        Me.tbpTrading.Controls.Add(Me.mrowAddTradePerformance)
        Me.tbpTrading.Controls.Add(Me.chkWideTrading)
        Me.tbpTrading.Location = New System.Drawing.Point(4, 25)
        Me.tbpTrading.Name = "tbpTrading"
        Me.tbpTrading.Size = New System.Drawing.Size(967, 626)
        Me.tbpTrading.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpTrading.Text = "売買実績"
        Me.tbpTrading.UseVisualStyleBackColor = True
        '
        'tbpMediation
        '
        Me.tbpMediation.Controls.Add(Me.mrowAddAgentPerformance)
        Me.tbpMediation.Controls.Add(Me.chkWideMediation)
        Me.tbpMediation.Location = New System.Drawing.Point(4, 25)
        Me.tbpMediation.Name = "tbpMediation"
        Me.tbpMediation.Size = New System.Drawing.Size(967, 626)
        Me.tbpMediation.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpMediation.Text = "代理・媒介実績"
        Me.tbpMediation.UseVisualStyleBackColor = True
        '
        'tbpHistory
        '
        Me.tbpHistory.Controls.Add(Me.MrowBusinessHistory)
        Me.tbpHistory.Location = New System.Drawing.Point(4, 25)
        Me.tbpHistory.Name = "tbpHistory"
        Me.tbpHistory.Size = New System.Drawing.Size(967, 626)
        Me.tbpHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpHistory.Text = "事業沿革"
        Me.tbpHistory.UseVisualStyleBackColor = True
        '
        'tbpAsset
        '
        Me.tbpAsset.Controls.Add(Me.mrowAddAssetRecord)
        Me.tbpAsset.Location = New System.Drawing.Point(4, 25)
        Me.tbpAsset.Name = "tbpAsset"
        Me.tbpAsset.Size = New System.Drawing.Size(967, 626)
        Me.tbpAsset.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpAsset.Text = "資産調書"
        Me.tbpAsset.UseVisualStyleBackColor = True
        '
        'tbpStockholder
        '
        Me.tbpStockholder.Controls.Add(Me.cmdDeleteStock)
        Me.tbpStockholder.Controls.Add(Me.cmdEditStock)
        Me.tbpStockholder.Controls.Add(Me.cmdAddStock)
        Me.tbpStockholder.Controls.Add(Me.dgvStockHolder)
        Me.tbpStockholder.Location = New System.Drawing.Point(4, 25)
        Me.tbpStockholder.Name = "tbpStockholder"
        Me.tbpStockholder.Size = New System.Drawing.Size(967, 626)
        Me.tbpStockholder.Padding = New System.Windows.Forms.Padding(3)
        Me.tbpStockholder.Text = "株主・出資者"
        Me.tbpStockholder.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.radUpdate)
        Me.Panel1.Controls.Add(Me.radChangeNew)
        Me.Panel1.Controls.Add(Me.radNew)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Location = New System.Drawing.Point(15, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(450, 30)
        Me.Panel1.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(0, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 22)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "申請区分"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radNew
        '
        Me.radNew.Location = New System.Drawing.Point(155, 4)
        Me.radNew.Name = "radNew"
        Me.radNew.Size = New System.Drawing.Size(70, 22)
        Me.radNew.TabIndex = 4
        Me.radNew.Text = "新規"
        Me.radNew.UseVisualStyleBackColor = True
        '
        'radChangeNew
        '
        Me.radChangeNew.Location = New System.Drawing.Point(230, 4)
        Me.radChangeNew.Name = "radChangeNew"
        Me.radChangeNew.Size = New System.Drawing.Size(120, 22)
        Me.radChangeNew.TabIndex = 5
        Me.radChangeNew.Text = "免許換え新規"
        Me.radChangeNew.UseVisualStyleBackColor = True
        '
        'radUpdate
        '
        Me.radUpdate.Location = New System.Drawing.Point(355, 4)
        Me.radUpdate.Name = "radUpdate"
        Me.radUpdate.Size = New System.Drawing.Size(70, 22)
        Me.radUpdate.TabIndex = 6
        Me.radUpdate.Text = "更新"
        Me.radUpdate.UseVisualStyleBackColor = True
        '
        'lblCorporateprivate
        '
        Me.lblCorporateprivate.Location = New System.Drawing.Point(15, 45)
        Me.lblCorporateprivate.Name = "lblCorporateprivate"
        Me.lblCorporateprivate.Size = New System.Drawing.Size(150, 22)
        Me.lblCorporateprivate.TabIndex = 7
        Me.lblCorporateprivate.Text = "法人・個人"
        Me.lblCorporateprivate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panCorporateprivate
        '
        Me.panCorporateprivate.Controls.Add(Me.radPrivate)
        Me.panCorporateprivate.Controls.Add(Me.radCorporate)
        Me.panCorporateprivate.Location = New System.Drawing.Point(170, 42)
        Me.panCorporateprivate.Name = "panCorporateprivate"
        Me.panCorporateprivate.Size = New System.Drawing.Size(200, 28)
        Me.panCorporateprivate.TabIndex = 8
        '
        'radCorporate
        '
        Me.radCorporate.Location = New System.Drawing.Point(0, 3)
        Me.radCorporate.Name = "radCorporate"
        Me.radCorporate.Size = New System.Drawing.Size(70, 22)
        Me.radCorporate.TabIndex = 9
        Me.radCorporate.Text = "法人"
        Me.radCorporate.UseVisualStyleBackColor = True
        '
        'radPrivate
        '
        Me.radPrivate.Location = New System.Drawing.Point(80, 3)
        Me.radPrivate.Name = "radPrivate"
        Me.radPrivate.Size = New System.Drawing.Size(70, 22)
        Me.radPrivate.TabIndex = 10
        Me.radPrivate.Text = "個人"
        Me.radPrivate.UseVisualStyleBackColor = True
        '
        'lblCorporateType
        '
        Me.lblCorporateType.Location = New System.Drawing.Point(15, 75)
        Me.lblCorporateType.Name = "lblCorporateType"
        Me.lblCorporateType.Size = New System.Drawing.Size(150, 22)
        Me.lblCorporateType.TabIndex = 11
        Me.lblCorporateType.Text = "法人の種類"
        Me.lblCorporateType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mcmbCorporateType
        '
        Me.mcmbCorporateType.Location = New System.Drawing.Point(170, 75)
        Me.mcmbCorporateType.Name = "mcmbCorporateType"
        Me.mcmbCorporateType.Size = New System.Drawing.Size(120, 23)
        Me.mcmbCorporateType.TabIndex = 12
        '
        'txtCorporateTypeShow
        '
        Me.txtCorporateTypeShow.Location = New System.Drawing.Point(295, 75)
        Me.txtCorporateTypeShow.Name = "txtCorporateTypeShow"
        Me.txtCorporateTypeShow.Size = New System.Drawing.Size(170, 22)
        Me.txtCorporateTypeShow.TabIndex = 13
        Me.txtCorporateTypeShow.ReadOnly = True
        Me.txtCorporateTypeShow.TabStop = False
        '
        'lblCorporateTypePos
        '
        Me.lblCorporateTypePos.Location = New System.Drawing.Point(15, 105)
        Me.lblCorporateTypePos.Name = "lblCorporateTypePos"
        Me.lblCorporateTypePos.Size = New System.Drawing.Size(150, 22)
        Me.lblCorporateTypePos.TabIndex = 14
        Me.lblCorporateTypePos.Text = "法人の種類の位置"
        Me.lblCorporateTypePos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panCorporateTypePos
        '
        Me.panCorporateTypePos.Controls.Add(Me.radAfter)
        Me.panCorporateTypePos.Controls.Add(Me.radBefore)
        Me.panCorporateTypePos.Location = New System.Drawing.Point(170, 102)
        Me.panCorporateTypePos.Name = "panCorporateTypePos"
        Me.panCorporateTypePos.Size = New System.Drawing.Size(200, 28)
        Me.panCorporateTypePos.TabIndex = 15
        '
        'radBefore
        '
        Me.radBefore.Location = New System.Drawing.Point(0, 3)
        Me.radBefore.Name = "radBefore"
        Me.radBefore.Size = New System.Drawing.Size(70, 22)
        Me.radBefore.TabIndex = 16
        Me.radBefore.Text = "前"
        Me.radBefore.UseVisualStyleBackColor = True
        '
        'radAfter
        '
        Me.radAfter.Location = New System.Drawing.Point(80, 3)
        Me.radAfter.Name = "radAfter"
        Me.radAfter.Size = New System.Drawing.Size(70, 22)
        Me.radAfter.TabIndex = 17
        Me.radAfter.Text = "後"
        Me.radAfter.UseVisualStyleBackColor = True
        '
        'lblTRN
        '
        Me.lblTRN.Location = New System.Drawing.Point(15, 135)
        Me.lblTRN.Name = "lblTRN"
        Me.lblTRN.Size = New System.Drawing.Size(150, 22)
        Me.lblTRN.TabIndex = 18
        Me.lblTRN.Text = "商号又は名称"
        Me.lblTRN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTRN
        '
        Me.txtTRN.Location = New System.Drawing.Point(170, 135)
        Me.txtTRN.Name = "txtTRN"
        Me.txtTRN.Size = New System.Drawing.Size(300, 22)
        Me.txtTRN.TabIndex = 19
        '
        'lblTRNKana
        '
        Me.lblTRNKana.Location = New System.Drawing.Point(15, 165)
        Me.lblTRNKana.Name = "lblTRNKana"
        Me.lblTRNKana.Size = New System.Drawing.Size(150, 22)
        Me.lblTRNKana.TabIndex = 20
        Me.lblTRNKana.Text = "フリガナ"
        Me.lblTRNKana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTRNKana
        '
        Me.txtTRNKana.Location = New System.Drawing.Point(170, 165)
        Me.txtTRNKana.Name = "txtTRNKana"
        Me.txtTRNKana.Size = New System.Drawing.Size(300, 22)
        Me.txtTRNKana.TabIndex = 21
        '
        'lblDaihyouExecutive
        '
        Me.lblDaihyouExecutive.Location = New System.Drawing.Point(15, 195)
        Me.lblDaihyouExecutive.Name = "lblDaihyouExecutive"
        Me.lblDaihyouExecutive.Size = New System.Drawing.Size(150, 22)
        Me.lblDaihyouExecutive.TabIndex = 22
        Me.lblDaihyouExecutive.Text = "代表者の役職"
        Me.lblDaihyouExecutive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDaihyouExecutive
        '
        Me.txtDaihyouExecutive.Location = New System.Drawing.Point(170, 195)
        Me.txtDaihyouExecutive.Name = "txtDaihyouExecutive"
        Me.txtDaihyouExecutive.Size = New System.Drawing.Size(200, 22)
        Me.txtDaihyouExecutive.TabIndex = 23
        '
        'btnDaihyou
        '
        Me.btnDaihyou.Location = New System.Drawing.Point(375, 192)
        Me.btnDaihyou.Name = "btnDaihyou"
        Me.btnDaihyou.Size = New System.Drawing.Size(95, 28)
        Me.btnDaihyou.TabIndex = 24
        Me.btnDaihyou.Text = "代表者選択"
        Me.btnDaihyou.UseVisualStyleBackColor = True
        '
        'lblDaihyouNM
        '
        Me.lblDaihyouNM.Location = New System.Drawing.Point(15, 225)
        Me.lblDaihyouNM.Name = "lblDaihyouNM"
        Me.lblDaihyouNM.Size = New System.Drawing.Size(150, 22)
        Me.lblDaihyouNM.TabIndex = 25
        Me.lblDaihyouNM.Text = "代表者の氏名"
        Me.lblDaihyouNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDaihyouNM
        '
        Me.txtDaihyouNM.Location = New System.Drawing.Point(170, 225)
        Me.txtDaihyouNM.Name = "txtDaihyouNM"
        Me.txtDaihyouNM.Size = New System.Drawing.Size(300, 22)
        Me.txtDaihyouNM.TabIndex = 26
        '
        'lblDaihyouKana
        '
        Me.lblDaihyouKana.Location = New System.Drawing.Point(15, 255)
        Me.lblDaihyouKana.Name = "lblDaihyouKana"
        Me.lblDaihyouKana.Size = New System.Drawing.Size(150, 22)
        Me.lblDaihyouKana.TabIndex = 27
        Me.lblDaihyouKana.Text = "フリガナ"
        Me.lblDaihyouKana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDaihyouKana
        '
        Me.txtDaihyouKana.Location = New System.Drawing.Point(170, 255)
        Me.txtDaihyouKana.Name = "txtDaihyouKana"
        Me.txtDaihyouKana.Size = New System.Drawing.Size(300, 22)
        Me.txtDaihyouKana.TabIndex = 28
        '
        'lblShihonkin
        '
        Me.lblShihonkin.Location = New System.Drawing.Point(15, 285)
        Me.lblShihonkin.Name = "lblShihonkin"
        Me.lblShihonkin.Size = New System.Drawing.Size(150, 22)
        Me.lblShihonkin.TabIndex = 29
        Me.lblShihonkin.Text = "資本金"
        Me.lblShihonkin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShihonkin
        '
        Me.txtShihonkin.Location = New System.Drawing.Point(170, 285)
        Me.txtShihonkin.Name = "txtShihonkin"
        Me.txtShihonkin.Size = New System.Drawing.Size(150, 22)
        Me.txtShihonkin.TabIndex = 30
        Me.txtShihonkin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbCurUnit
        '
        Me.cmbCurUnit.Location = New System.Drawing.Point(325, 285)
        Me.cmbCurUnit.Name = "cmbCurUnit"
        Me.cmbCurUnit.Size = New System.Drawing.Size(80, 23)
        Me.cmbCurUnit.TabIndex = 31
        '
        'lblFormationDate
        '
        Me.lblFormationDate.Location = New System.Drawing.Point(15, 315)
        Me.lblFormationDate.Name = "lblFormationDate"
        Me.lblFormationDate.Size = New System.Drawing.Size(150, 22)
        Me.lblFormationDate.TabIndex = 32
        Me.lblFormationDate.Text = "設立年月日"
        Me.lblFormationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFormationDate
        '
        Me.txtFormationDate.Location = New System.Drawing.Point(170, 315)
        Me.txtFormationDate.Name = "txtFormationDate"
        Me.txtFormationDate.Size = New System.Drawing.Size(200, 22)
        Me.txtFormationDate.TabIndex = 33
        '
        'lblInitiationDate
        '
        Me.lblInitiationDate.Location = New System.Drawing.Point(15, 345)
        Me.lblInitiationDate.Name = "lblInitiationDate"
        Me.lblInitiationDate.Size = New System.Drawing.Size(150, 22)
        Me.lblInitiationDate.TabIndex = 34
        Me.lblInitiationDate.Text = "営業開始年月日"
        Me.lblInitiationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtInitiationDate
        '
        Me.txtInitiationDate.Location = New System.Drawing.Point(170, 345)
        Me.txtInitiationDate.Name = "txtInitiationDate"
        Me.txtInitiationDate.Size = New System.Drawing.Size(200, 22)
        Me.txtInitiationDate.TabIndex = 35
        '
        'lblKessanDate
        '
        Me.lblKessanDate.Location = New System.Drawing.Point(15, 375)
        Me.lblKessanDate.Name = "lblKessanDate"
        Me.lblKessanDate.Size = New System.Drawing.Size(150, 22)
        Me.lblKessanDate.TabIndex = 36
        Me.lblKessanDate.Text = "決算日"
        Me.lblKessanDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKessanDate
        '
        Me.txtKessanDate.Location = New System.Drawing.Point(170, 375)
        Me.txtKessanDate.Name = "txtKessanDate"
        Me.txtKessanDate.Size = New System.Drawing.Size(200, 22)
        Me.txtKessanDate.TabIndex = 37
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(500, 8)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(150, 22)
        Me.Label17.TabIndex = 38
        Me.Label17.Text = "免許権者"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mcmbLicenseeCode
        '
        Me.mcmbLicenseeCode.Location = New System.Drawing.Point(655, 8)
        Me.mcmbLicenseeCode.Name = "mcmbLicenseeCode"
        Me.mcmbLicenseeCode.Size = New System.Drawing.Size(90, 23)
        Me.mcmbLicenseeCode.TabIndex = 39
        '
        'txtLicenseeCode
        '
        Me.txtLicenseeCode.Location = New System.Drawing.Point(750, 8)
        Me.txtLicenseeCode.Name = "txtLicenseeCode"
        Me.txtLicenseeCode.Size = New System.Drawing.Size(200, 22)
        Me.txtLicenseeCode.TabIndex = 40
        Me.txtLicenseeCode.ReadOnly = True
        Me.txtLicenseeCode.TabStop = False
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(500, 38)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(150, 22)
        Me.Label18.TabIndex = 41
        Me.Label18.Text = "地方整備局"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mcmbLicenseeStation
        '
        Me.mcmbLicenseeStation.Location = New System.Drawing.Point(655, 38)
        Me.mcmbLicenseeStation.Name = "mcmbLicenseeStation"
        Me.mcmbLicenseeStation.Size = New System.Drawing.Size(200, 23)
        Me.mcmbLicenseeStation.TabIndex = 42
        Me.mcmbLicenseeStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(500, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(150, 22)
        Me.Label19.TabIndex = 43
        Me.Label19.Text = "免許番号"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicenseNumber1
        '
        Me.txtLicenseNumber1.Location = New System.Drawing.Point(655, 68)
        Me.txtLicenseNumber1.Name = "txtLicenseNumber1"
        Me.txtLicenseNumber1.Size = New System.Drawing.Size(50, 22)
        Me.txtLicenseNumber1.TabIndex = 44
        '
        'txtLicenseNumber2
        '
        Me.txtLicenseNumber2.Location = New System.Drawing.Point(710, 68)
        Me.txtLicenseNumber2.Name = "txtLicenseNumber2"
        Me.txtLicenseNumber2.Size = New System.Drawing.Size(60, 22)
        Me.txtLicenseNumber2.TabIndex = 45
        '
        'txtLicenseNumber3
        '
        Me.txtLicenseNumber3.Location = New System.Drawing.Point(775, 68)
        Me.txtLicenseNumber3.Name = "txtLicenseNumber3"
        Me.txtLicenseNumber3.Size = New System.Drawing.Size(100, 22)
        Me.txtLicenseNumber3.TabIndex = 46
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(500, 98)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(150, 22)
        Me.Label20.TabIndex = 47
        Me.Label20.Text = "有効期間"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExpirationDate
        '
        Me.txtExpirationDate.Location = New System.Drawing.Point(655, 98)
        Me.txtExpirationDate.Name = "txtExpirationDate"
        Me.txtExpirationDate.Size = New System.Drawing.Size(140, 22)
        Me.txtExpirationDate.TabIndex = 48
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(797, 98)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(18, 22)
        Me.Label22.TabIndex = 49
        Me.Label22.Text = "～"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ExpirationDateTo
        '
        Me.ExpirationDateTo.Location = New System.Drawing.Point(817, 98)
        Me.ExpirationDateTo.Name = "ExpirationDateTo"
        Me.ExpirationDateTo.Size = New System.Drawing.Size(140, 22)
        Me.ExpirationDateTo.TabIndex = 50
        Me.ExpirationDateTo.ReadOnly = True
        Me.ExpirationDateTo.TabStop = False
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(500, 128)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(150, 22)
        Me.Label21.TabIndex = 51
        Me.Label21.Text = "免許換え後の免許権者"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mcmbLicenseeCodeChangeNew
        '
        Me.mcmbLicenseeCodeChangeNew.Location = New System.Drawing.Point(655, 128)
        Me.mcmbLicenseeCodeChangeNew.Name = "mcmbLicenseeCodeChangeNew"
        Me.mcmbLicenseeCodeChangeNew.Size = New System.Drawing.Size(90, 23)
        Me.mcmbLicenseeCodeChangeNew.TabIndex = 52
        '
        'chkClosedFlg
        '
        Me.chkClosedFlg.Location = New System.Drawing.Point(655, 158)
        Me.chkClosedFlg.Name = "chkClosedFlg"
        Me.chkClosedFlg.Size = New System.Drawing.Size(100, 22)
        Me.chkClosedFlg.TabIndex = 53
        Me.chkClosedFlg.Text = "廃業"
        Me.chkClosedFlg.UseVisualStyleBackColor = True
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(500, 190)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(150, 22)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "兼業"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mrowBusiness
        '
        Me.mrowBusiness.Location = New System.Drawing.Point(500, 215)
        Me.mrowBusiness.Name = "mrowBusiness"
        Me.mrowBusiness.Size = New System.Drawing.Size(450, 180)
        Me.mrowBusiness.TabIndex = 55
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(500, 400)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 22)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "所属団体"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mrowGroup
        '
        Me.mrowGroup.Location = New System.Drawing.Point(500, 425)
        Me.mrowGroup.Name = "mrowGroup"
        Me.mrowGroup.Size = New System.Drawing.Size(450, 180)
        Me.mrowGroup.TabIndex = 57
        '
        'dgvOfficeMst
        '
        Me.dgvOfficeMst.AllowUserToAddRows = False
        Me.dgvOfficeMst.AllowUserToDeleteRows = False
        Me.dgvOfficeMst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOfficeMst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OfficeMst_ID, Me.OfficeMst_OfficeCD, Me.CentralOfficeFlg, Me.OfficeMst_OfficeNM, Me.OfficeNMKana, Me.officeMst_Address1, Me.OfficeMst_NM})
        Me.dgvOfficeMst.Location = New System.Drawing.Point(10, 45)
        Me.dgvOfficeMst.Name = "dgvOfficeMst"
        Me.dgvOfficeMst.MultiSelect = False
        Me.dgvOfficeMst.ReadOnly = True
        Me.dgvOfficeMst.RowHeadersVisible = False
        Me.dgvOfficeMst.RowTemplate.Height = 21
        Me.dgvOfficeMst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOfficeMst.Size = New System.Drawing.Size(945, 570)
        Me.dgvOfficeMst.TabIndex = 58
        '
        'OfficeMst_ID
        '
        Me.OfficeMst_ID.DataPropertyName = "ID"
        Me.OfficeMst_ID.HeaderText = "ID"
        Me.OfficeMst_ID.Name = "OfficeMst_ID"
        Me.OfficeMst_ID.Visible = False
        '
        'OfficeMst_OfficeCD
        '
        Me.OfficeMst_OfficeCD.DataPropertyName = "OfficeCD"
        Me.OfficeMst_OfficeCD.HeaderText = "コード"
        Me.OfficeMst_OfficeCD.Name = "OfficeMst_OfficeCD"
        Me.OfficeMst_OfficeCD.Width = 60
        '
        'CentralOfficeFlg
        '
        Me.CentralOfficeFlg.DataPropertyName = "CentralOfficeFlg"
        Me.CentralOfficeFlg.HeaderText = "主たる事務所"
        Me.CentralOfficeFlg.Name = "CentralOfficeFlg"
        Me.CentralOfficeFlg.Width = 90
        '
        'OfficeMst_OfficeNM
        '
        Me.OfficeMst_OfficeNM.DataPropertyName = "OfficeNM"
        Me.OfficeMst_OfficeNM.HeaderText = "事務所名"
        Me.OfficeMst_OfficeNM.Name = "OfficeMst_OfficeNM"
        Me.OfficeMst_OfficeNM.Width = 200
        '
        'OfficeNMKana
        '
        Me.OfficeNMKana.DataPropertyName = "OfficeNMKana"
        Me.OfficeNMKana.HeaderText = "フリガナ"
        Me.OfficeNMKana.Name = "OfficeNMKana"
        Me.OfficeNMKana.Width = 150
        '
        'officeMst_Address1
        '
        Me.officeMst_Address1.DataPropertyName = "Address1"
        Me.officeMst_Address1.HeaderText = "所在地"
        Me.officeMst_Address1.Name = "officeMst_Address1"
        Me.officeMst_Address1.Width = 250
        '
        'OfficeMst_NM
        '
        Me.OfficeMst_NM.DataPropertyName = "NM"
        Me.OfficeMst_NM.HeaderText = "政令使用人"
        Me.OfficeMst_NM.Name = "OfficeMst_NM"
        Me.OfficeMst_NM.Width = 120
        '
        'cmdAddOfficeMst
        '
        Me.cmdAddOfficeMst.Location = New System.Drawing.Point(10, 8)
        Me.cmdAddOfficeMst.Name = "cmdAddOfficeMst"
        Me.cmdAddOfficeMst.Size = New System.Drawing.Size(98, 30)
        Me.cmdAddOfficeMst.TabIndex = 59
        Me.cmdAddOfficeMst.Text = "追加(&A)"
        Me.cmdAddOfficeMst.UseVisualStyleBackColor = True
        '
        'cmdEditOfficeMst
        '
        Me.cmdEditOfficeMst.Location = New System.Drawing.Point(115, 8)
        Me.cmdEditOfficeMst.Name = "cmdEditOfficeMst"
        Me.cmdEditOfficeMst.Size = New System.Drawing.Size(98, 30)
        Me.cmdEditOfficeMst.TabIndex = 60
        Me.cmdEditOfficeMst.Text = "修正(&E)"
        Me.cmdEditOfficeMst.UseVisualStyleBackColor = True
        '
        'cmdDeleteOfficeMst
        '
        Me.cmdDeleteOfficeMst.Location = New System.Drawing.Point(220, 8)
        Me.cmdDeleteOfficeMst.Name = "cmdDeleteOfficeMst"
        Me.cmdDeleteOfficeMst.Size = New System.Drawing.Size(98, 30)
        Me.cmdDeleteOfficeMst.TabIndex = 61
        Me.cmdDeleteOfficeMst.Text = "削除(&D)"
        Me.cmdDeleteOfficeMst.UseVisualStyleBackColor = True
        '
        'dgvStaffMst
        '
        Me.dgvStaffMst.AllowUserToAddRows = False
        Me.dgvStaffMst.AllowUserToDeleteRows = False
        Me.dgvStaffMst.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStaffMst.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StaffCD, Me.ApplicantFlag, Me.NM, Me.StaffKana, Me.Birthday, Me.Sex, Me.ZipCD, Me.Address1, Me.Address2, Me.OfficeNM, Me.ExecutiveNM, Me.JobTitle, Me.JoinedDate, Me.EmployeeNo, Me.EmployeeNumber2, Me.ExecutiveFlg, Me.FullTimeFlg, Me.DecreeNo2ServantFlag, Me.ResidentBuildingTradingChiefFlag, Me.FullTimeTradingChiefFlag, Me.AdviserFlag, Me.StockHolderFlag, Me.EmployeeFlag, Me.Note, Me.ID, Me.BelongCompanyCD, Me.OfficeCD, Me.PrtNo})
        Me.dgvStaffMst.Location = New System.Drawing.Point(10, 45)
        Me.dgvStaffMst.Name = "dgvStaffMst"
        Me.dgvStaffMst.MultiSelect = False
        Me.dgvStaffMst.RowHeadersVisible = False
        Me.dgvStaffMst.RowTemplate.Height = 21
        Me.dgvStaffMst.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvStaffMst.Size = New System.Drawing.Size(945, 570)
        Me.dgvStaffMst.TabIndex = 62
        '
        'StaffCD
        '
        Me.StaffCD.DataPropertyName = "StaffCD"
        Me.StaffCD.HeaderText = "コード"
        Me.StaffCD.Name = "StaffCD"
        Me.StaffCD.Width = 55
        '
        'ApplicantFlag
        '
        Me.ApplicantFlag.DataPropertyName = "ApplicantFlag"
        Me.ApplicantFlag.HeaderText = "申請者"
        Me.ApplicantFlag.Name = "ApplicantFlag"
        Me.ApplicantFlag.Width = 55
        '
        'NM
        '
        Me.NM.DataPropertyName = "NM"
        Me.NM.HeaderText = "氏名"
        Me.NM.Name = "NM"
        Me.NM.Width = 120
        '
        'StaffKana
        '
        Me.StaffKana.DataPropertyName = "StaffKana"
        Me.StaffKana.HeaderText = "フリガナ"
        Me.StaffKana.Name = "StaffKana"
        Me.StaffKana.Width = 120
        '
        'Birthday
        '
        Me.Birthday.DataPropertyName = "Birthday"
        Me.Birthday.HeaderText = "生年月日"
        Me.Birthday.Name = "Birthday"
        Me.Birthday.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "ggyy""年""MM""月""dd""日"""}
        Me.Birthday.Width = 110
        '
        'Sex
        '
        Me.Sex.DataPropertyName = "Sex"
        Me.Sex.HeaderText = "性別"
        Me.Sex.Name = "Sex"
        Me.Sex.Width = 50
        '
        'ZipCD
        '
        Me.ZipCD.DataPropertyName = "ZipCD"
        Me.ZipCD.HeaderText = "郵便番号"
        Me.ZipCD.Name = "ZipCD"
        Me.ZipCD.Width = 80
        '
        'Address1
        '
        Me.Address1.DataPropertyName = "Address1"
        Me.Address1.HeaderText = "住所１"
        Me.Address1.Name = "Address1"
        Me.Address1.Width = 180
        '
        'Address2
        '
        Me.Address2.DataPropertyName = "Address2"
        Me.Address2.HeaderText = "住所２"
        Me.Address2.Name = "Address2"
        Me.Address2.Width = 150
        '
        'OfficeNM
        '
        Me.OfficeNM.DataPropertyName = "OfficeNM"
        Me.OfficeNM.HeaderText = "事務所"
        Me.OfficeNM.Name = "OfficeNM"
        Me.OfficeNM.Width = 120
        '
        'ExecutiveNM
        '
        Me.ExecutiveNM.DataPropertyName = "ExecutiveNM"
        Me.ExecutiveNM.HeaderText = "役職"
        Me.ExecutiveNM.Name = "ExecutiveNM"
        Me.ExecutiveNM.Width = 90
        '
        'JobTitle
        '
        Me.JobTitle.DataPropertyName = "JobTitle"
        Me.JobTitle.HeaderText = "職名"
        Me.JobTitle.Name = "JobTitle"
        Me.JobTitle.Width = 90
        '
        'JoinedDate
        '
        Me.JoinedDate.DataPropertyName = "JoinedDate"
        Me.JoinedDate.HeaderText = "就任日"
        Me.JoinedDate.Name = "JoinedDate"
        Me.JoinedDate.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "ggyy""年""MM""月""dd""日"""}
        Me.JoinedDate.Width = 110
        '
        'EmployeeNo
        '
        Me.EmployeeNo.DataPropertyName = "EmployeeNo"
        Me.EmployeeNo.HeaderText = "従業者証明書番号"
        Me.EmployeeNo.Name = "EmployeeNo"
        Me.EmployeeNo.Width = 110
        '
        'EmployeeNumber2
        '
        Me.EmployeeNumber2.DataPropertyName = "EmployeeNumber2"
        Me.EmployeeNumber2.HeaderText = "番号２"
        Me.EmployeeNumber2.Name = "EmployeeNumber2"
        Me.EmployeeNumber2.Width = 80
        '
        'ExecutiveFlg
        '
        Me.ExecutiveFlg.DataPropertyName = "ExecutiveFlg"
        Me.ExecutiveFlg.HeaderText = "役員"
        Me.ExecutiveFlg.Name = "ExecutiveFlg"
        Me.ExecutiveFlg.Width = 45
        '
        'FullTimeFlg
        '
        Me.FullTimeFlg.DataPropertyName = "FullTimeFlg"
        Me.FullTimeFlg.HeaderText = "常勤"
        Me.FullTimeFlg.Name = "FullTimeFlg"
        Me.FullTimeFlg.Width = 45
        '
        'DecreeNo2ServantFlag
        '
        Me.DecreeNo2ServantFlag.DataPropertyName = "DecreeNo2ServantFlag"
        Me.DecreeNo2ServantFlag.HeaderText = "政令使用人"
        Me.DecreeNo2ServantFlag.Name = "DecreeNo2ServantFlag"
        Me.DecreeNo2ServantFlag.Width = 70
        '
        'ResidentBuildingTradingChiefFlag
        '
        Me.ResidentBuildingTradingChiefFlag.DataPropertyName = "ResidentBuildingTradingChiefFlag"
        Me.ResidentBuildingTradingChiefFlag.HeaderText = "取引士"
        Me.ResidentBuildingTradingChiefFlag.Name = "ResidentBuildingTradingChiefFlag"
        Me.ResidentBuildingTradingChiefFlag.Width = 55
        '
        'FullTimeTradingChiefFlag
        '
        Me.FullTimeTradingChiefFlag.DataPropertyName = "FullTimeTradingChiefFlag"
        Me.FullTimeTradingChiefFlag.HeaderText = "専任取引士"
        Me.FullTimeTradingChiefFlag.Name = "FullTimeTradingChiefFlag"
        Me.FullTimeTradingChiefFlag.Width = 70
        '
        'AdviserFlag
        '
        Me.AdviserFlag.DataPropertyName = "AdviserFlag"
        Me.AdviserFlag.HeaderText = "相談役・顧問"
        Me.AdviserFlag.Name = "AdviserFlag"
        Me.AdviserFlag.Width = 80
        '
        'StockHolderFlag
        '
        Me.StockHolderFlag.DataPropertyName = "StockHolderFlag"
        Me.StockHolderFlag.HeaderText = "株主"
        Me.StockHolderFlag.Name = "StockHolderFlag"
        Me.StockHolderFlag.Width = 45
        '
        'EmployeeFlag
        '
        Me.EmployeeFlag.DataPropertyName = "EmployeeFlag"
        Me.EmployeeFlag.HeaderText = "従業者"
        Me.EmployeeFlag.Name = "EmployeeFlag"
        Me.EmployeeFlag.Width = 55
        '
        'Note
        '
        Me.Note.DataPropertyName = "Note"
        Me.Note.HeaderText = "備考"
        Me.Note.Name = "Note"
        Me.Note.Width = 150
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'BelongCompanyCD
        '
        Me.BelongCompanyCD.DataPropertyName = "BelongCompanyCD"
        Me.BelongCompanyCD.HeaderText = "BelongCompanyCD"
        Me.BelongCompanyCD.Name = "BelongCompanyCD"
        Me.BelongCompanyCD.Visible = False
        '
        'OfficeCD
        '
        Me.OfficeCD.DataPropertyName = "OfficeCD"
        Me.OfficeCD.HeaderText = "OfficeCD"
        Me.OfficeCD.Name = "OfficeCD"
        Me.OfficeCD.Visible = False
        '
        'PrtNo
        '
        Me.PrtNo.DataPropertyName = "PrtNo"
        Me.PrtNo.HeaderText = "PrtNo"
        Me.PrtNo.Name = "PrtNo"
        Me.PrtNo.Visible = False
        '
        'cmdAddStaffMast
        '
        Me.cmdAddStaffMast.Location = New System.Drawing.Point(10, 8)
        Me.cmdAddStaffMast.Name = "cmdAddStaffMast"
        Me.cmdAddStaffMast.Size = New System.Drawing.Size(98, 30)
        Me.cmdAddStaffMast.TabIndex = 63
        Me.cmdAddStaffMast.Text = "追加(&A)"
        Me.cmdAddStaffMast.UseVisualStyleBackColor = True
        '
        'cmdEditStaffMast
        '
        Me.cmdEditStaffMast.Location = New System.Drawing.Point(115, 8)
        Me.cmdEditStaffMast.Name = "cmdEditStaffMast"
        Me.cmdEditStaffMast.Size = New System.Drawing.Size(98, 30)
        Me.cmdEditStaffMast.TabIndex = 64
        Me.cmdEditStaffMast.Text = "修正(&E)"
        Me.cmdEditStaffMast.UseVisualStyleBackColor = True
        '
        'cmdDeleteStaffMst
        '
        Me.cmdDeleteStaffMst.Location = New System.Drawing.Point(220, 8)
        Me.cmdDeleteStaffMst.Name = "cmdDeleteStaffMst"
        Me.cmdDeleteStaffMst.Size = New System.Drawing.Size(98, 30)
        Me.cmdDeleteStaffMst.TabIndex = 65
        Me.cmdDeleteStaffMst.Text = "削除(&D)"
        Me.cmdDeleteStaffMst.UseVisualStyleBackColor = True
        '
        'cmdSearchStaffMst
        '
        Me.cmdSearchStaffMst.Location = New System.Drawing.Point(325, 8)
        Me.cmdSearchStaffMst.Name = "cmdSearchStaffMst"
        Me.cmdSearchStaffMst.Size = New System.Drawing.Size(110, 30)
        Me.cmdSearchStaffMst.TabIndex = 66
        Me.cmdSearchStaffMst.Text = "職員検索(&F)"
        Me.cmdSearchStaffMst.UseVisualStyleBackColor = True
        '
        'cmdPrintStaffList
        '
        Me.cmdPrintStaffList.Location = New System.Drawing.Point(442, 8)
        Me.cmdPrintStaffList.Name = "cmdPrintStaffList"
        Me.cmdPrintStaffList.Size = New System.Drawing.Size(140, 30)
        Me.cmdPrintStaffList.TabIndex = 67
        Me.cmdPrintStaffList.Text = "職員名簿印刷(&P)"
        Me.cmdPrintStaffList.UseVisualStyleBackColor = True
        '
        'chkWideTrading
        '
        Me.chkWideTrading.Location = New System.Drawing.Point(10, 8)
        Me.chkWideTrading.Name = "chkWideTrading"
        Me.chkWideTrading.Size = New System.Drawing.Size(160, 22)
        Me.chkWideTrading.TabIndex = 68
        Me.chkWideTrading.Text = "横に広げて表示"
        Me.chkWideTrading.UseVisualStyleBackColor = True
        '
        'mrowAddTradePerformance
        '
        Me.mrowAddTradePerformance.Location = New System.Drawing.Point(10, 35)
        Me.mrowAddTradePerformance.Name = "mrowAddTradePerformance"
        Me.mrowAddTradePerformance.Size = New System.Drawing.Size(945, 580)
        Me.mrowAddTradePerformance.TabIndex = 69
        '
        'chkWideMediation
        '
        Me.chkWideMediation.Location = New System.Drawing.Point(10, 8)
        Me.chkWideMediation.Name = "chkWideMediation"
        Me.chkWideMediation.Size = New System.Drawing.Size(160, 22)
        Me.chkWideMediation.TabIndex = 70
        Me.chkWideMediation.Text = "横に広げて表示"
        Me.chkWideMediation.UseVisualStyleBackColor = True
        '
        'mrowAddAgentPerformance
        '
        Me.mrowAddAgentPerformance.Location = New System.Drawing.Point(10, 35)
        Me.mrowAddAgentPerformance.Name = "mrowAddAgentPerformance"
        Me.mrowAddAgentPerformance.Size = New System.Drawing.Size(945, 580)
        Me.mrowAddAgentPerformance.TabIndex = 71
        '
        'MrowBusinessHistory
        '
        Me.MrowBusinessHistory.Location = New System.Drawing.Point(10, 10)
        Me.MrowBusinessHistory.Name = "MrowBusinessHistory"
        Me.MrowBusinessHistory.Size = New System.Drawing.Size(945, 605)
        Me.MrowBusinessHistory.TabIndex = 72
        '
        'mrowAddAssetRecord
        '
        Me.mrowAddAssetRecord.Location = New System.Drawing.Point(10, 10)
        Me.mrowAddAssetRecord.Name = "mrowAddAssetRecord"
        Me.mrowAddAssetRecord.Size = New System.Drawing.Size(945, 605)
        Me.mrowAddAssetRecord.TabIndex = 73
        '
        'dgvStockHolder
        '
        Me.dgvStockHolder.AllowUserToAddRows = False
        Me.dgvStockHolder.AllowUserToDeleteRows = False
        Me.dgvStockHolder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStockHolder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StockID, Me.shNM, Me.Furigana, Me.shAddress, Me.StockPossession, Me.InvestmentAmount, Me.Proportion})
        Me.dgvStockHolder.Location = New System.Drawing.Point(10, 45)
        Me.dgvStockHolder.Name = "dgvStockHolder"
        Me.dgvStockHolder.MultiSelect = False
        Me.dgvStockHolder.ReadOnly = True
        Me.dgvStockHolder.RowHeadersVisible = False
        Me.dgvStockHolder.RowTemplate.Height = 21
        Me.dgvStockHolder.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStockHolder.Size = New System.Drawing.Size(945, 570)
        Me.dgvStockHolder.TabIndex = 74
        '
        'StockID
        '
        Me.StockID.DataPropertyName = "ID"
        Me.StockID.HeaderText = "ID"
        Me.StockID.Name = "StockID"
        Me.StockID.Visible = False
        '
        'shNM
        '
        Me.shNM.DataPropertyName = "Name"
        Me.shNM.HeaderText = "氏名又は名称"
        Me.shNM.Name = "shNM"
        Me.shNM.Width = 200
        '
        'Furigana
        '
        Me.Furigana.DataPropertyName = "Furigana"
        Me.Furigana.HeaderText = "フリガナ"
        Me.Furigana.Name = "Furigana"
        Me.Furigana.Width = 180
        '
        'shAddress
        '
        Me.shAddress.DataPropertyName = "Address"
        Me.shAddress.HeaderText = "住所"
        Me.shAddress.Name = "shAddress"
        Me.shAddress.Width = 250
        '
        'StockPossession
        '
        Me.StockPossession.DataPropertyName = "StockPossession"
        Me.StockPossession.HeaderText = "保有株式数"
        Me.StockPossession.Name = "StockPossession"
        Me.StockPossession.Width = 100
        '
        'InvestmentAmount
        '
        Me.InvestmentAmount.DataPropertyName = "InvestmentAmount"
        Me.InvestmentAmount.HeaderText = "出資の金額"
        Me.InvestmentAmount.Name = "InvestmentAmount"
        Me.InvestmentAmount.Width = 100
        '
        'Proportion
        '
        Me.Proportion.DataPropertyName = "Proportion"
        Me.Proportion.HeaderText = "割合"
        Me.Proportion.Name = "Proportion"
        Me.Proportion.Width = 60
        '
        'cmdAddStock
        '
        Me.cmdAddStock.Location = New System.Drawing.Point(10, 8)
        Me.cmdAddStock.Name = "cmdAddStock"
        Me.cmdAddStock.Size = New System.Drawing.Size(98, 30)
        Me.cmdAddStock.TabIndex = 75
        Me.cmdAddStock.Text = "追加(&A)"
        Me.cmdAddStock.UseVisualStyleBackColor = True
        '
        'cmdEditStock
        '
        Me.cmdEditStock.Location = New System.Drawing.Point(115, 8)
        Me.cmdEditStock.Name = "cmdEditStock"
        Me.cmdEditStock.Size = New System.Drawing.Size(98, 30)
        Me.cmdEditStock.TabIndex = 76
        Me.cmdEditStock.Text = "修正(&E)"
        Me.cmdEditStock.UseVisualStyleBackColor = True
        '
        'cmdDeleteStock
        '
        Me.cmdDeleteStock.Location = New System.Drawing.Point(220, 8)
        Me.cmdDeleteStock.Name = "cmdDeleteStock"
        Me.cmdDeleteStock.Size = New System.Drawing.Size(98, 30)
        Me.cmdDeleteStock.TabIndex = 77
        Me.cmdDeleteStock.Text = "削除(&D)"
        Me.cmdDeleteStock.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(772, 665)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 78
        Me.cmdClose.Text = "閉じる(&X)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(878, 665)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(98, 30)
        Me.cmdSave.TabIndex = 79
        Me.cmdSave.Text = "登録(&S)"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'frmCompanyInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 735)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.tabCompanyInfo)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanyInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "顧客情報"
        Me.tabCompanyInfo.ResumeLayout(False)
        Me.tbpBase.ResumeLayout(False)
        Me.tbpOffice.ResumeLayout(False)
        Me.tbpStaff.ResumeLayout(False)
        Me.tbpTrading.ResumeLayout(False)
        Me.tbpMediation.ResumeLayout(False)
        Me.tbpHistory.ResumeLayout(False)
        Me.tbpAsset.ResumeLayout(False)
        Me.tbpStockholder.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.panCorporateprivate.ResumeLayout(False)
        Me.panCorporateTypePos.ResumeLayout(False)
        CType(Me.mrowBusiness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrowGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOfficeMst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStaffMst, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrowAddTradePerformance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrowAddAgentPerformance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MrowBusinessHistory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mrowAddAssetRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvStockHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ExpirationDateTo As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtExpirationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseeCode As System.Windows.Forms.TextBox
    Friend WithEvents mcmbLicenseeCode As MultiColumnCC.Extentions.MultiColumnComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents mcmbLicenseeCodeChangeNew As MultiColumnCC.Extentions.MultiColumnComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents tbpAsset As System.Windows.Forms.TabPage
    Friend WithEvents tbpHistory As System.Windows.Forms.TabPage
    Friend WithEvents tbpMediation As System.Windows.Forms.TabPage
    Friend WithEvents tbpTrading As System.Windows.Forms.TabPage
    Friend WithEvents tbpStockholder As System.Windows.Forms.TabPage
    Friend WithEvents mrowAddTradePerformance As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents MrowAddTradePerformance1 As Aldevo.mrowAddTradePerformance
    Friend WithEvents mrowAddAgentPerformance As GrapeCity.Win.MultiRow.GcMultiRow
    Private WithEvents MrowAddAgentPerformance1 As Aldevo.mrowAddAgentPerformance
    Friend WithEvents dgvStockHolder As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAddStock As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteStock As System.Windows.Forms.Button
    Friend WithEvents cmdEditStock As System.Windows.Forms.Button
    Friend WithEvents MrowBusinessHistory As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents MrowBusinessHistory1 As Aldevo.mrowBusinessHistory
    Friend WithEvents mrowAddAssetRecord As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents MrowAddAssetRecord1 As Aldevo.mrowAddAssetRecord
    Friend WithEvents mcmbLicenseeStation As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TBGroupBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BelongCompanyCDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupCDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SubscribeDateDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mrowBusiness As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents mrowGroup As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents Label3 As Label
    Friend WithEvents cmbCurUnit As MultiColumnCC.Extentions.MultiColumnComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btnDaihyou As Button
    Friend WithEvents txtDaihyouExecutive As TextBox
    Friend WithEvents tbpBase As System.Windows.Forms.TabPage
    Friend WithEvents chkClosedFlg As CheckBox
    Friend WithEvents OfficeMst_OfficeCD As DataGridViewTextBoxColumn
    Friend WithEvents CentralOfficeFlg As DataGridViewCheckBoxColumn
    Friend WithEvents OfficeMst_OfficeNM As DataGridViewTextBoxColumn
    Friend WithEvents OfficeNMKana As DataGridViewTextBoxColumn
    Friend WithEvents officeMst_Address1 As DataGridViewTextBoxColumn
    Friend WithEvents OfficeMst_NM As DataGridViewTextBoxColumn
End Class
