Partial Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.lblSearch = New System.Windows.Forms.Label()
        Me.lblS_CompanyCD = New System.Windows.Forms.Label()
        Me.txtS_CompanyCD = New System.Windows.Forms.TextBox()
        Me.lblS_TRN = New System.Windows.Forms.Label()
        Me.txtS_TRN = New System.Windows.Forms.TextBox()
        Me.lblS_ShortNM = New System.Windows.Forms.Label()
        Me.txtS_ShortNM = New System.Windows.Forms.TextBox()
        Me.lblS_TEL = New System.Windows.Forms.Label()
        Me.txtS_TEL = New System.Windows.Forms.TextBox()
        Me.lblS_UserStaffNM = New System.Windows.Forms.Label()
        Me.txtS_UserStaffNM = New System.Windows.Forms.TextBox()
        Me.lblS_OfficeCityCD = New System.Windows.Forms.Label()
        Me.txtS_OfficeCityCD = New System.Windows.Forms.TextBox()
        Me.lblSort = New System.Windows.Forms.Label()
        Me.cmbSort = New System.Windows.Forms.ComboBox()
        Me.cmdSearchClear = New System.Windows.Forms.Button()
        Me.panS_Kana = New System.Windows.Forms.Panel()
        Me.radS_Kana00 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana01 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana02 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana03 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana04 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana05 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana11 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana12 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana13 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana14 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana15 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana21 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana22 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana23 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana24 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana25 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana31 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana32 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana33 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana34 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana35 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana41 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana42 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana43 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana44 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana45 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana51 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana52 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana53 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana54 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana55 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana61 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana62 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana63 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana64 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana65 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana71 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana72 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana73 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana74 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana75 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana81 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana82 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana83 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana84 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana85 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana91 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana111 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana112 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana113 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana114 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana115 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana211 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana212 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana213 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana214 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana215 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana311 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana312 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana313 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana314 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana315 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana511 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana512 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana513 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana514 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana515 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana611 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana612 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana613 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana614 = New System.Windows.Forms.RadioButton()
        Me.radS_Kana615 = New System.Windows.Forms.RadioButton()
        Me.CompanyCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TRNKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCompanyInfo = New System.Windows.Forms.DataGridView()
        Me.lblCompanyCD = New System.Windows.Forms.Label()
        Me.txtCompanyCD = New System.Windows.Forms.TextBox()
        Me.lblTRN = New System.Windows.Forms.Label()
        Me.txtShortNM_TRN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTRNKana = New System.Windows.Forms.TextBox()
        Me.lblDaihyouNM = New System.Windows.Forms.Label()
        Me.txtDaihyouNM = New System.Windows.Forms.TextBox()
        Me.lblZipCD = New System.Windows.Forms.Label()
        Me.txtZipCD = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.lblTEL = New System.Windows.Forms.Label()
        Me.txtTEL = New System.Windows.Forms.TextBox()
        Me.lblFAX = New System.Windows.Forms.Label()
        Me.txtFAX = New System.Windows.Forms.TextBox()
        Me.lblKessanDate = New System.Windows.Forms.Label()
        Me.txtKessanDate = New System.Windows.Forms.TextBox()
        Me.lblShihonkin = New System.Windows.Forms.Label()
        Me.txtShihonkin = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCorporatePrivate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLicenseHoldersCD = New System.Windows.Forms.TextBox()
        Me.txtLicenseHolders = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtLicenseNumber = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtExpirationDateFrom = New System.Windows.Forms.TextBox()
        Me.txtExpirationDateTo = New System.Windows.Forms.TextBox()
        Me.lblOfficeClose = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSearchStaffMst = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.panSearch.SuspendLayout()
        Me.panS_Kana.SuspendLayout()
        CType(Me.dgvCompanyInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.txtS_OfficeCityCD)
        Me.panSearch.Controls.Add(Me.lblS_OfficeCityCD)
        Me.panSearch.Controls.Add(Me.txtS_UserStaffNM)
        Me.panSearch.Controls.Add(Me.lblS_UserStaffNM)
        Me.panSearch.Controls.Add(Me.txtS_TEL)
        Me.panSearch.Controls.Add(Me.lblS_TEL)
        Me.panSearch.Controls.Add(Me.txtS_ShortNM)
        Me.panSearch.Controls.Add(Me.lblS_ShortNM)
        Me.panSearch.Controls.Add(Me.txtS_TRN)
        Me.panSearch.Controls.Add(Me.lblS_TRN)
        Me.panSearch.Controls.Add(Me.txtS_CompanyCD)
        Me.panSearch.Controls.Add(Me.lblS_CompanyCD)
        Me.panSearch.Controls.Add(Me.lblSearch)
        Me.panSearch.Location = New System.Drawing.Point(10, 10)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(520, 125)
        Me.panSearch.TabIndex = 1
        Me.panSearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'lblSearch
        '
        Me.lblSearch.Location = New System.Drawing.Point(5, 3)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(60, 22)
        Me.lblSearch.TabIndex = 2
        Me.lblSearch.Text = "検索"
        Me.lblSearch.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblS_CompanyCD
        '
        Me.lblS_CompanyCD.Location = New System.Drawing.Point(5, 28)
        Me.lblS_CompanyCD.Name = "lblS_CompanyCD"
        Me.lblS_CompanyCD.Size = New System.Drawing.Size(95, 22)
        Me.lblS_CompanyCD.TabIndex = 3
        Me.lblS_CompanyCD.Text = "顧客ｺｰﾄﾞ"
        Me.lblS_CompanyCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtS_CompanyCD
        '
        Me.txtS_CompanyCD.Location = New System.Drawing.Point(103, 28)
        Me.txtS_CompanyCD.Name = "txtS_CompanyCD"
        Me.txtS_CompanyCD.Size = New System.Drawing.Size(150, 22)
        Me.txtS_CompanyCD.TabIndex = 4
        Me.txtS_CompanyCD.Tag = "CompanyCD"
        '
        'lblS_TRN
        '
        Me.lblS_TRN.Location = New System.Drawing.Point(263, 28)
        Me.lblS_TRN.Name = "lblS_TRN"
        Me.lblS_TRN.Size = New System.Drawing.Size(95, 22)
        Me.lblS_TRN.TabIndex = 5
        Me.lblS_TRN.Text = "商号又は名称"
        Me.lblS_TRN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtS_TRN
        '
        Me.txtS_TRN.Location = New System.Drawing.Point(361, 28)
        Me.txtS_TRN.Name = "txtS_TRN"
        Me.txtS_TRN.Size = New System.Drawing.Size(150, 22)
        Me.txtS_TRN.TabIndex = 6
        Me.txtS_TRN.Tag = "TRN"
        '
        'lblS_ShortNM
        '
        Me.lblS_ShortNM.Location = New System.Drawing.Point(5, 58)
        Me.lblS_ShortNM.Name = "lblS_ShortNM"
        Me.lblS_ShortNM.Size = New System.Drawing.Size(95, 22)
        Me.lblS_ShortNM.TabIndex = 7
        Me.lblS_ShortNM.Text = "法人の種類"
        Me.lblS_ShortNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtS_ShortNM
        '
        Me.txtS_ShortNM.Location = New System.Drawing.Point(103, 58)
        Me.txtS_ShortNM.Name = "txtS_ShortNM"
        Me.txtS_ShortNM.Size = New System.Drawing.Size(150, 22)
        Me.txtS_ShortNM.TabIndex = 8
        Me.txtS_ShortNM.Tag = "ShortNM"
        '
        'lblS_TEL
        '
        Me.lblS_TEL.Location = New System.Drawing.Point(263, 58)
        Me.lblS_TEL.Name = "lblS_TEL"
        Me.lblS_TEL.Size = New System.Drawing.Size(95, 22)
        Me.lblS_TEL.TabIndex = 9
        Me.lblS_TEL.Text = "電話番号"
        Me.lblS_TEL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtS_TEL
        '
        Me.txtS_TEL.Location = New System.Drawing.Point(361, 58)
        Me.txtS_TEL.Name = "txtS_TEL"
        Me.txtS_TEL.Size = New System.Drawing.Size(150, 22)
        Me.txtS_TEL.TabIndex = 10
        Me.txtS_TEL.Tag = "TB_CompanyInfo.Tel"
        '
        'lblS_UserStaffNM
        '
        Me.lblS_UserStaffNM.Location = New System.Drawing.Point(5, 88)
        Me.lblS_UserStaffNM.Name = "lblS_UserStaffNM"
        Me.lblS_UserStaffNM.Size = New System.Drawing.Size(95, 22)
        Me.lblS_UserStaffNM.TabIndex = 11
        Me.lblS_UserStaffNM.Text = "担当職員"
        Me.lblS_UserStaffNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtS_UserStaffNM
        '
        Me.txtS_UserStaffNM.Location = New System.Drawing.Point(103, 88)
        Me.txtS_UserStaffNM.Name = "txtS_UserStaffNM"
        Me.txtS_UserStaffNM.Size = New System.Drawing.Size(150, 22)
        Me.txtS_UserStaffNM.TabIndex = 12
        Me.txtS_UserStaffNM.Tag = "UserStaffNM"
        '
        'lblS_OfficeCityCD
        '
        Me.lblS_OfficeCityCD.Location = New System.Drawing.Point(263, 88)
        Me.lblS_OfficeCityCD.Name = "lblS_OfficeCityCD"
        Me.lblS_OfficeCityCD.Size = New System.Drawing.Size(95, 22)
        Me.lblS_OfficeCityCD.TabIndex = 13
        Me.lblS_OfficeCityCD.Text = "市区町村ｺｰﾄﾞ"
        Me.lblS_OfficeCityCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtS_OfficeCityCD
        '
        Me.txtS_OfficeCityCD.Location = New System.Drawing.Point(361, 88)
        Me.txtS_OfficeCityCD.Name = "txtS_OfficeCityCD"
        Me.txtS_OfficeCityCD.Size = New System.Drawing.Size(150, 22)
        Me.txtS_OfficeCityCD.TabIndex = 14
        Me.txtS_OfficeCityCD.Tag = "OfficeCityCD"
        '
        'lblSort
        '
        Me.lblSort.Location = New System.Drawing.Point(10, 142)
        Me.lblSort.Name = "lblSort"
        Me.lblSort.Size = New System.Drawing.Size(60, 22)
        Me.lblSort.TabIndex = 15
        Me.lblSort.Text = "並び順"
        Me.lblSort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbSort
        '
        Me.cmbSort.Location = New System.Drawing.Point(75, 142)
        Me.cmbSort.Name = "cmbSort"
        Me.cmbSort.Size = New System.Drawing.Size(180, 23)
        Me.cmbSort.TabIndex = 16
        Me.cmbSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'cmdSearchClear
        '
        Me.cmdSearchClear.Location = New System.Drawing.Point(420, 139)
        Me.cmdSearchClear.Name = "cmdSearchClear"
        Me.cmdSearchClear.Size = New System.Drawing.Size(110, 30)
        Me.cmdSearchClear.TabIndex = 17
        Me.cmdSearchClear.Text = "条件クリア"
        Me.cmdSearchClear.UseVisualStyleBackColor = True
        '
        'panS_Kana
        '
        Me.panS_Kana.Controls.Add(Me.radS_Kana615)
        Me.panS_Kana.Controls.Add(Me.radS_Kana614)
        Me.panS_Kana.Controls.Add(Me.radS_Kana613)
        Me.panS_Kana.Controls.Add(Me.radS_Kana612)
        Me.panS_Kana.Controls.Add(Me.radS_Kana611)
        Me.panS_Kana.Controls.Add(Me.radS_Kana515)
        Me.panS_Kana.Controls.Add(Me.radS_Kana514)
        Me.panS_Kana.Controls.Add(Me.radS_Kana513)
        Me.panS_Kana.Controls.Add(Me.radS_Kana512)
        Me.panS_Kana.Controls.Add(Me.radS_Kana511)
        Me.panS_Kana.Controls.Add(Me.radS_Kana315)
        Me.panS_Kana.Controls.Add(Me.radS_Kana314)
        Me.panS_Kana.Controls.Add(Me.radS_Kana313)
        Me.panS_Kana.Controls.Add(Me.radS_Kana312)
        Me.panS_Kana.Controls.Add(Me.radS_Kana311)
        Me.panS_Kana.Controls.Add(Me.radS_Kana215)
        Me.panS_Kana.Controls.Add(Me.radS_Kana214)
        Me.panS_Kana.Controls.Add(Me.radS_Kana213)
        Me.panS_Kana.Controls.Add(Me.radS_Kana212)
        Me.panS_Kana.Controls.Add(Me.radS_Kana211)
        Me.panS_Kana.Controls.Add(Me.radS_Kana115)
        Me.panS_Kana.Controls.Add(Me.radS_Kana114)
        Me.panS_Kana.Controls.Add(Me.radS_Kana113)
        Me.panS_Kana.Controls.Add(Me.radS_Kana112)
        Me.panS_Kana.Controls.Add(Me.radS_Kana111)
        Me.panS_Kana.Controls.Add(Me.radS_Kana91)
        Me.panS_Kana.Controls.Add(Me.radS_Kana85)
        Me.panS_Kana.Controls.Add(Me.radS_Kana84)
        Me.panS_Kana.Controls.Add(Me.radS_Kana83)
        Me.panS_Kana.Controls.Add(Me.radS_Kana82)
        Me.panS_Kana.Controls.Add(Me.radS_Kana81)
        Me.panS_Kana.Controls.Add(Me.radS_Kana75)
        Me.panS_Kana.Controls.Add(Me.radS_Kana74)
        Me.panS_Kana.Controls.Add(Me.radS_Kana73)
        Me.panS_Kana.Controls.Add(Me.radS_Kana72)
        Me.panS_Kana.Controls.Add(Me.radS_Kana71)
        Me.panS_Kana.Controls.Add(Me.radS_Kana65)
        Me.panS_Kana.Controls.Add(Me.radS_Kana64)
        Me.panS_Kana.Controls.Add(Me.radS_Kana63)
        Me.panS_Kana.Controls.Add(Me.radS_Kana62)
        Me.panS_Kana.Controls.Add(Me.radS_Kana61)
        Me.panS_Kana.Controls.Add(Me.radS_Kana55)
        Me.panS_Kana.Controls.Add(Me.radS_Kana54)
        Me.panS_Kana.Controls.Add(Me.radS_Kana53)
        Me.panS_Kana.Controls.Add(Me.radS_Kana52)
        Me.panS_Kana.Controls.Add(Me.radS_Kana51)
        Me.panS_Kana.Controls.Add(Me.radS_Kana45)
        Me.panS_Kana.Controls.Add(Me.radS_Kana44)
        Me.panS_Kana.Controls.Add(Me.radS_Kana43)
        Me.panS_Kana.Controls.Add(Me.radS_Kana42)
        Me.panS_Kana.Controls.Add(Me.radS_Kana41)
        Me.panS_Kana.Controls.Add(Me.radS_Kana35)
        Me.panS_Kana.Controls.Add(Me.radS_Kana34)
        Me.panS_Kana.Controls.Add(Me.radS_Kana33)
        Me.panS_Kana.Controls.Add(Me.radS_Kana32)
        Me.panS_Kana.Controls.Add(Me.radS_Kana31)
        Me.panS_Kana.Controls.Add(Me.radS_Kana25)
        Me.panS_Kana.Controls.Add(Me.radS_Kana24)
        Me.panS_Kana.Controls.Add(Me.radS_Kana23)
        Me.panS_Kana.Controls.Add(Me.radS_Kana22)
        Me.panS_Kana.Controls.Add(Me.radS_Kana21)
        Me.panS_Kana.Controls.Add(Me.radS_Kana15)
        Me.panS_Kana.Controls.Add(Me.radS_Kana14)
        Me.panS_Kana.Controls.Add(Me.radS_Kana13)
        Me.panS_Kana.Controls.Add(Me.radS_Kana12)
        Me.panS_Kana.Controls.Add(Me.radS_Kana11)
        Me.panS_Kana.Controls.Add(Me.radS_Kana05)
        Me.panS_Kana.Controls.Add(Me.radS_Kana04)
        Me.panS_Kana.Controls.Add(Me.radS_Kana03)
        Me.panS_Kana.Controls.Add(Me.radS_Kana02)
        Me.panS_Kana.Controls.Add(Me.radS_Kana01)
        Me.panS_Kana.Controls.Add(Me.radS_Kana00)
        Me.panS_Kana.Location = New System.Drawing.Point(10, 172)
        Me.panS_Kana.Name = "panS_Kana"
        Me.panS_Kana.Size = New System.Drawing.Size(520, 170)
        Me.panS_Kana.TabIndex = 18
        Me.panS_Kana.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'radS_Kana00
        '
        Me.radS_Kana00.Location = New System.Drawing.Point(5, 5)
        Me.radS_Kana00.Name = "radS_Kana00"
        Me.radS_Kana00.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana00.TabIndex = 19
        Me.radS_Kana00.Text = "全"
        Me.radS_Kana00.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana00.UseVisualStyleBackColor = True
        '
        'radS_Kana01
        '
        Me.radS_Kana01.Location = New System.Drawing.Point(480, 5)
        Me.radS_Kana01.Name = "radS_Kana01"
        Me.radS_Kana01.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana01.TabIndex = 20
        Me.radS_Kana01.Text = "ア"
        Me.radS_Kana01.Tag = "ア"
        Me.radS_Kana01.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana01.UseVisualStyleBackColor = True
        '
        'radS_Kana02
        '
        Me.radS_Kana02.Location = New System.Drawing.Point(480, 37)
        Me.radS_Kana02.Name = "radS_Kana02"
        Me.radS_Kana02.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana02.TabIndex = 21
        Me.radS_Kana02.Text = "イ"
        Me.radS_Kana02.Tag = "イ"
        Me.radS_Kana02.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana02.UseVisualStyleBackColor = True
        '
        'radS_Kana03
        '
        Me.radS_Kana03.Location = New System.Drawing.Point(480, 69)
        Me.radS_Kana03.Name = "radS_Kana03"
        Me.radS_Kana03.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana03.TabIndex = 22
        Me.radS_Kana03.Text = "ウ"
        Me.radS_Kana03.Tag = "ウ"
        Me.radS_Kana03.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana03.UseVisualStyleBackColor = True
        '
        'radS_Kana04
        '
        Me.radS_Kana04.Location = New System.Drawing.Point(480, 101)
        Me.radS_Kana04.Name = "radS_Kana04"
        Me.radS_Kana04.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana04.TabIndex = 23
        Me.radS_Kana04.Text = "エ"
        Me.radS_Kana04.Tag = "エ"
        Me.radS_Kana04.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana04.UseVisualStyleBackColor = True
        '
        'radS_Kana05
        '
        Me.radS_Kana05.Location = New System.Drawing.Point(480, 133)
        Me.radS_Kana05.Name = "radS_Kana05"
        Me.radS_Kana05.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana05.TabIndex = 24
        Me.radS_Kana05.Text = "オ"
        Me.radS_Kana05.Tag = "オ"
        Me.radS_Kana05.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana05.UseVisualStyleBackColor = True
        '
        'radS_Kana11
        '
        Me.radS_Kana11.Location = New System.Drawing.Point(448, 5)
        Me.radS_Kana11.Name = "radS_Kana11"
        Me.radS_Kana11.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana11.TabIndex = 25
        Me.radS_Kana11.Text = "カ"
        Me.radS_Kana11.Tag = "カ"
        Me.radS_Kana11.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana11.UseVisualStyleBackColor = True
        '
        'radS_Kana12
        '
        Me.radS_Kana12.Location = New System.Drawing.Point(448, 37)
        Me.radS_Kana12.Name = "radS_Kana12"
        Me.radS_Kana12.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana12.TabIndex = 26
        Me.radS_Kana12.Text = "キ"
        Me.radS_Kana12.Tag = "キ"
        Me.radS_Kana12.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana12.UseVisualStyleBackColor = True
        '
        'radS_Kana13
        '
        Me.radS_Kana13.Location = New System.Drawing.Point(448, 69)
        Me.radS_Kana13.Name = "radS_Kana13"
        Me.radS_Kana13.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana13.TabIndex = 27
        Me.radS_Kana13.Text = "ク"
        Me.radS_Kana13.Tag = "ク"
        Me.radS_Kana13.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana13.UseVisualStyleBackColor = True
        '
        'radS_Kana14
        '
        Me.radS_Kana14.Location = New System.Drawing.Point(448, 101)
        Me.radS_Kana14.Name = "radS_Kana14"
        Me.radS_Kana14.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana14.TabIndex = 28
        Me.radS_Kana14.Text = "ケ"
        Me.radS_Kana14.Tag = "ケ"
        Me.radS_Kana14.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana14.UseVisualStyleBackColor = True
        '
        'radS_Kana15
        '
        Me.radS_Kana15.Location = New System.Drawing.Point(448, 133)
        Me.radS_Kana15.Name = "radS_Kana15"
        Me.radS_Kana15.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana15.TabIndex = 29
        Me.radS_Kana15.Text = "コ"
        Me.radS_Kana15.Tag = "コ"
        Me.radS_Kana15.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana15.UseVisualStyleBackColor = True
        '
        'radS_Kana21
        '
        Me.radS_Kana21.Location = New System.Drawing.Point(416, 5)
        Me.radS_Kana21.Name = "radS_Kana21"
        Me.radS_Kana21.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana21.TabIndex = 30
        Me.radS_Kana21.Text = "サ"
        Me.radS_Kana21.Tag = "サ"
        Me.radS_Kana21.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana21.UseVisualStyleBackColor = True
        '
        'radS_Kana22
        '
        Me.radS_Kana22.Location = New System.Drawing.Point(416, 37)
        Me.radS_Kana22.Name = "radS_Kana22"
        Me.radS_Kana22.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana22.TabIndex = 31
        Me.radS_Kana22.Text = "シ"
        Me.radS_Kana22.Tag = "シ"
        Me.radS_Kana22.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana22.UseVisualStyleBackColor = True
        '
        'radS_Kana23
        '
        Me.radS_Kana23.Location = New System.Drawing.Point(416, 69)
        Me.radS_Kana23.Name = "radS_Kana23"
        Me.radS_Kana23.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana23.TabIndex = 32
        Me.radS_Kana23.Text = "ス"
        Me.radS_Kana23.Tag = "ス"
        Me.radS_Kana23.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana23.UseVisualStyleBackColor = True
        '
        'radS_Kana24
        '
        Me.radS_Kana24.Location = New System.Drawing.Point(416, 101)
        Me.radS_Kana24.Name = "radS_Kana24"
        Me.radS_Kana24.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana24.TabIndex = 33
        Me.radS_Kana24.Text = "セ"
        Me.radS_Kana24.Tag = "セ"
        Me.radS_Kana24.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana24.UseVisualStyleBackColor = True
        '
        'radS_Kana25
        '
        Me.radS_Kana25.Location = New System.Drawing.Point(416, 133)
        Me.radS_Kana25.Name = "radS_Kana25"
        Me.radS_Kana25.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana25.TabIndex = 34
        Me.radS_Kana25.Text = "ソ"
        Me.radS_Kana25.Tag = "ソ"
        Me.radS_Kana25.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana25.UseVisualStyleBackColor = True
        '
        'radS_Kana31
        '
        Me.radS_Kana31.Location = New System.Drawing.Point(384, 5)
        Me.radS_Kana31.Name = "radS_Kana31"
        Me.radS_Kana31.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana31.TabIndex = 35
        Me.radS_Kana31.Text = "タ"
        Me.radS_Kana31.Tag = "タ"
        Me.radS_Kana31.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana31.UseVisualStyleBackColor = True
        '
        'radS_Kana32
        '
        Me.radS_Kana32.Location = New System.Drawing.Point(384, 37)
        Me.radS_Kana32.Name = "radS_Kana32"
        Me.radS_Kana32.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana32.TabIndex = 36
        Me.radS_Kana32.Text = "チ"
        Me.radS_Kana32.Tag = "チ"
        Me.radS_Kana32.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana32.UseVisualStyleBackColor = True
        '
        'radS_Kana33
        '
        Me.radS_Kana33.Location = New System.Drawing.Point(384, 69)
        Me.radS_Kana33.Name = "radS_Kana33"
        Me.radS_Kana33.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana33.TabIndex = 37
        Me.radS_Kana33.Text = "ツ"
        Me.radS_Kana33.Tag = "ツ"
        Me.radS_Kana33.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana33.UseVisualStyleBackColor = True
        '
        'radS_Kana34
        '
        Me.radS_Kana34.Location = New System.Drawing.Point(384, 101)
        Me.radS_Kana34.Name = "radS_Kana34"
        Me.radS_Kana34.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana34.TabIndex = 38
        Me.radS_Kana34.Text = "テ"
        Me.radS_Kana34.Tag = "テ"
        Me.radS_Kana34.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana34.UseVisualStyleBackColor = True
        '
        'radS_Kana35
        '
        Me.radS_Kana35.Location = New System.Drawing.Point(384, 133)
        Me.radS_Kana35.Name = "radS_Kana35"
        Me.radS_Kana35.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana35.TabIndex = 39
        Me.radS_Kana35.Text = "ト"
        Me.radS_Kana35.Tag = "ト"
        Me.radS_Kana35.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana35.UseVisualStyleBackColor = True
        '
        'radS_Kana41
        '
        Me.radS_Kana41.Location = New System.Drawing.Point(352, 5)
        Me.radS_Kana41.Name = "radS_Kana41"
        Me.radS_Kana41.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana41.TabIndex = 40
        Me.radS_Kana41.Text = "ナ"
        Me.radS_Kana41.Tag = "ナ"
        Me.radS_Kana41.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana41.UseVisualStyleBackColor = True
        '
        'radS_Kana42
        '
        Me.radS_Kana42.Location = New System.Drawing.Point(352, 37)
        Me.radS_Kana42.Name = "radS_Kana42"
        Me.radS_Kana42.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana42.TabIndex = 41
        Me.radS_Kana42.Text = "ニ"
        Me.radS_Kana42.Tag = "ニ"
        Me.radS_Kana42.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana42.UseVisualStyleBackColor = True
        '
        'radS_Kana43
        '
        Me.radS_Kana43.Location = New System.Drawing.Point(352, 69)
        Me.radS_Kana43.Name = "radS_Kana43"
        Me.radS_Kana43.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana43.TabIndex = 42
        Me.radS_Kana43.Text = "ヌ"
        Me.radS_Kana43.Tag = "ヌ"
        Me.radS_Kana43.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana43.UseVisualStyleBackColor = True
        '
        'radS_Kana44
        '
        Me.radS_Kana44.Location = New System.Drawing.Point(352, 101)
        Me.radS_Kana44.Name = "radS_Kana44"
        Me.radS_Kana44.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana44.TabIndex = 43
        Me.radS_Kana44.Text = "ネ"
        Me.radS_Kana44.Tag = "ネ"
        Me.radS_Kana44.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana44.UseVisualStyleBackColor = True
        '
        'radS_Kana45
        '
        Me.radS_Kana45.Location = New System.Drawing.Point(352, 133)
        Me.radS_Kana45.Name = "radS_Kana45"
        Me.radS_Kana45.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana45.TabIndex = 44
        Me.radS_Kana45.Text = "ノ"
        Me.radS_Kana45.Tag = "ノ"
        Me.radS_Kana45.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana45.UseVisualStyleBackColor = True
        '
        'radS_Kana51
        '
        Me.radS_Kana51.Location = New System.Drawing.Point(320, 5)
        Me.radS_Kana51.Name = "radS_Kana51"
        Me.radS_Kana51.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana51.TabIndex = 45
        Me.radS_Kana51.Text = "ハ"
        Me.radS_Kana51.Tag = "ハ"
        Me.radS_Kana51.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana51.UseVisualStyleBackColor = True
        '
        'radS_Kana52
        '
        Me.radS_Kana52.Location = New System.Drawing.Point(320, 37)
        Me.radS_Kana52.Name = "radS_Kana52"
        Me.radS_Kana52.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana52.TabIndex = 46
        Me.radS_Kana52.Text = "ヒ"
        Me.radS_Kana52.Tag = "ヒ"
        Me.radS_Kana52.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana52.UseVisualStyleBackColor = True
        '
        'radS_Kana53
        '
        Me.radS_Kana53.Location = New System.Drawing.Point(320, 69)
        Me.radS_Kana53.Name = "radS_Kana53"
        Me.radS_Kana53.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana53.TabIndex = 47
        Me.radS_Kana53.Text = "フ"
        Me.radS_Kana53.Tag = "フ"
        Me.radS_Kana53.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana53.UseVisualStyleBackColor = True
        '
        'radS_Kana54
        '
        Me.radS_Kana54.Location = New System.Drawing.Point(320, 101)
        Me.radS_Kana54.Name = "radS_Kana54"
        Me.radS_Kana54.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana54.TabIndex = 48
        Me.radS_Kana54.Text = "ヘ"
        Me.radS_Kana54.Tag = "ヘ"
        Me.radS_Kana54.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana54.UseVisualStyleBackColor = True
        '
        'radS_Kana55
        '
        Me.radS_Kana55.Location = New System.Drawing.Point(320, 133)
        Me.radS_Kana55.Name = "radS_Kana55"
        Me.radS_Kana55.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana55.TabIndex = 49
        Me.radS_Kana55.Text = "ホ"
        Me.radS_Kana55.Tag = "ホ"
        Me.radS_Kana55.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana55.UseVisualStyleBackColor = True
        '
        'radS_Kana61
        '
        Me.radS_Kana61.Location = New System.Drawing.Point(288, 5)
        Me.radS_Kana61.Name = "radS_Kana61"
        Me.radS_Kana61.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana61.TabIndex = 50
        Me.radS_Kana61.Text = "マ"
        Me.radS_Kana61.Tag = "マ"
        Me.radS_Kana61.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana61.UseVisualStyleBackColor = True
        '
        'radS_Kana62
        '
        Me.radS_Kana62.Location = New System.Drawing.Point(288, 37)
        Me.radS_Kana62.Name = "radS_Kana62"
        Me.radS_Kana62.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana62.TabIndex = 51
        Me.radS_Kana62.Text = "ミ"
        Me.radS_Kana62.Tag = "ミ"
        Me.radS_Kana62.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana62.UseVisualStyleBackColor = True
        '
        'radS_Kana63
        '
        Me.radS_Kana63.Location = New System.Drawing.Point(288, 69)
        Me.radS_Kana63.Name = "radS_Kana63"
        Me.radS_Kana63.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana63.TabIndex = 52
        Me.radS_Kana63.Text = "ム"
        Me.radS_Kana63.Tag = "ム"
        Me.radS_Kana63.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana63.UseVisualStyleBackColor = True
        '
        'radS_Kana64
        '
        Me.radS_Kana64.Location = New System.Drawing.Point(288, 101)
        Me.radS_Kana64.Name = "radS_Kana64"
        Me.radS_Kana64.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana64.TabIndex = 53
        Me.radS_Kana64.Text = "メ"
        Me.radS_Kana64.Tag = "メ"
        Me.radS_Kana64.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana64.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana64.UseVisualStyleBackColor = True
        '
        'radS_Kana65
        '
        Me.radS_Kana65.Location = New System.Drawing.Point(288, 133)
        Me.radS_Kana65.Name = "radS_Kana65"
        Me.radS_Kana65.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana65.TabIndex = 54
        Me.radS_Kana65.Text = "モ"
        Me.radS_Kana65.Tag = "モ"
        Me.radS_Kana65.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana65.UseVisualStyleBackColor = True
        '
        'radS_Kana71
        '
        Me.radS_Kana71.Location = New System.Drawing.Point(256, 5)
        Me.radS_Kana71.Name = "radS_Kana71"
        Me.radS_Kana71.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana71.TabIndex = 55
        Me.radS_Kana71.Text = "ヤ"
        Me.radS_Kana71.Tag = "ヤ"
        Me.radS_Kana71.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana71.UseVisualStyleBackColor = True
        '
        'radS_Kana72
        '
        Me.radS_Kana72.Location = New System.Drawing.Point(256, 37)
        Me.radS_Kana72.Name = "radS_Kana72"
        Me.radS_Kana72.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana72.TabIndex = 56
        Me.radS_Kana72.Text = ""
        Me.radS_Kana72.Tag = ""
        Me.radS_Kana72.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana72.Visible = False
        Me.radS_Kana72.UseVisualStyleBackColor = True
        '
        'radS_Kana73
        '
        Me.radS_Kana73.Location = New System.Drawing.Point(256, 69)
        Me.radS_Kana73.Name = "radS_Kana73"
        Me.radS_Kana73.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana73.TabIndex = 57
        Me.radS_Kana73.Text = "ユ"
        Me.radS_Kana73.Tag = "ユ"
        Me.radS_Kana73.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana73.UseVisualStyleBackColor = True
        '
        'radS_Kana74
        '
        Me.radS_Kana74.Location = New System.Drawing.Point(256, 101)
        Me.radS_Kana74.Name = "radS_Kana74"
        Me.radS_Kana74.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana74.TabIndex = 58
        Me.radS_Kana74.Text = ""
        Me.radS_Kana74.Tag = ""
        Me.radS_Kana74.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana74.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana74.Visible = False
        Me.radS_Kana74.UseVisualStyleBackColor = True
        '
        'radS_Kana75
        '
        Me.radS_Kana75.Location = New System.Drawing.Point(256, 133)
        Me.radS_Kana75.Name = "radS_Kana75"
        Me.radS_Kana75.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana75.TabIndex = 59
        Me.radS_Kana75.Text = "ヨ"
        Me.radS_Kana75.Tag = "ヨ"
        Me.radS_Kana75.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana75.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana75.UseVisualStyleBackColor = True
        '
        'radS_Kana81
        '
        Me.radS_Kana81.Location = New System.Drawing.Point(224, 5)
        Me.radS_Kana81.Name = "radS_Kana81"
        Me.radS_Kana81.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana81.TabIndex = 60
        Me.radS_Kana81.Text = "ラ"
        Me.radS_Kana81.Tag = "ラ"
        Me.radS_Kana81.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana81.UseVisualStyleBackColor = True
        '
        'radS_Kana82
        '
        Me.radS_Kana82.Location = New System.Drawing.Point(224, 37)
        Me.radS_Kana82.Name = "radS_Kana82"
        Me.radS_Kana82.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana82.TabIndex = 61
        Me.radS_Kana82.Text = "リ"
        Me.radS_Kana82.Tag = "リ"
        Me.radS_Kana82.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana82.UseVisualStyleBackColor = True
        '
        'radS_Kana83
        '
        Me.radS_Kana83.Location = New System.Drawing.Point(224, 69)
        Me.radS_Kana83.Name = "radS_Kana83"
        Me.radS_Kana83.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana83.TabIndex = 62
        Me.radS_Kana83.Text = "ル"
        Me.radS_Kana83.Tag = "ル"
        Me.radS_Kana83.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana83.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana83.UseVisualStyleBackColor = True
        '
        'radS_Kana84
        '
        Me.radS_Kana84.Location = New System.Drawing.Point(224, 101)
        Me.radS_Kana84.Name = "radS_Kana84"
        Me.radS_Kana84.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana84.TabIndex = 63
        Me.radS_Kana84.Text = "レ"
        Me.radS_Kana84.Tag = "レ"
        Me.radS_Kana84.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana84.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana84.UseVisualStyleBackColor = True
        '
        'radS_Kana85
        '
        Me.radS_Kana85.Location = New System.Drawing.Point(224, 133)
        Me.radS_Kana85.Name = "radS_Kana85"
        Me.radS_Kana85.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana85.TabIndex = 64
        Me.radS_Kana85.Text = "ロ"
        Me.radS_Kana85.Tag = "ロ"
        Me.radS_Kana85.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana85.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana85.UseVisualStyleBackColor = True
        '
        'radS_Kana91
        '
        Me.radS_Kana91.Location = New System.Drawing.Point(192, 5)
        Me.radS_Kana91.Name = "radS_Kana91"
        Me.radS_Kana91.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana91.TabIndex = 65
        Me.radS_Kana91.Text = "ワ"
        Me.radS_Kana91.Tag = "ワ"
        Me.radS_Kana91.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana91.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana91.UseVisualStyleBackColor = True
        '
        'radS_Kana111
        '
        Me.radS_Kana111.Location = New System.Drawing.Point(160, 5)
        Me.radS_Kana111.Name = "radS_Kana111"
        Me.radS_Kana111.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana111.TabIndex = 66
        Me.radS_Kana111.Text = "ガ"
        Me.radS_Kana111.Tag = "ガ"
        Me.radS_Kana111.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana111.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana111.UseVisualStyleBackColor = True
        '
        'radS_Kana112
        '
        Me.radS_Kana112.Location = New System.Drawing.Point(160, 37)
        Me.radS_Kana112.Name = "radS_Kana112"
        Me.radS_Kana112.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana112.TabIndex = 67
        Me.radS_Kana112.Text = "ギ"
        Me.radS_Kana112.Tag = "ギ"
        Me.radS_Kana112.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana112.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana112.UseVisualStyleBackColor = True
        '
        'radS_Kana113
        '
        Me.radS_Kana113.Location = New System.Drawing.Point(160, 69)
        Me.radS_Kana113.Name = "radS_Kana113"
        Me.radS_Kana113.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana113.TabIndex = 68
        Me.radS_Kana113.Text = "グ"
        Me.radS_Kana113.Tag = "グ"
        Me.radS_Kana113.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana113.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana113.UseVisualStyleBackColor = True
        '
        'radS_Kana114
        '
        Me.radS_Kana114.Location = New System.Drawing.Point(160, 101)
        Me.radS_Kana114.Name = "radS_Kana114"
        Me.radS_Kana114.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana114.TabIndex = 69
        Me.radS_Kana114.Text = "ゲ"
        Me.radS_Kana114.Tag = "ゲ"
        Me.radS_Kana114.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana114.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana114.UseVisualStyleBackColor = True
        '
        'radS_Kana115
        '
        Me.radS_Kana115.Location = New System.Drawing.Point(160, 133)
        Me.radS_Kana115.Name = "radS_Kana115"
        Me.radS_Kana115.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana115.TabIndex = 70
        Me.radS_Kana115.Text = "ゴ"
        Me.radS_Kana115.Tag = "ゴ"
        Me.radS_Kana115.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana115.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana115.UseVisualStyleBackColor = True
        '
        'radS_Kana211
        '
        Me.radS_Kana211.Location = New System.Drawing.Point(128, 5)
        Me.radS_Kana211.Name = "radS_Kana211"
        Me.radS_Kana211.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana211.TabIndex = 71
        Me.radS_Kana211.Text = "ザ"
        Me.radS_Kana211.Tag = "ザ"
        Me.radS_Kana211.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana211.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana211.UseVisualStyleBackColor = True
        '
        'radS_Kana212
        '
        Me.radS_Kana212.Location = New System.Drawing.Point(128, 37)
        Me.radS_Kana212.Name = "radS_Kana212"
        Me.radS_Kana212.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana212.TabIndex = 72
        Me.radS_Kana212.Text = "ジ"
        Me.radS_Kana212.Tag = "ジ"
        Me.radS_Kana212.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana212.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana212.UseVisualStyleBackColor = True
        '
        'radS_Kana213
        '
        Me.radS_Kana213.Location = New System.Drawing.Point(128, 69)
        Me.radS_Kana213.Name = "radS_Kana213"
        Me.radS_Kana213.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana213.TabIndex = 73
        Me.radS_Kana213.Text = "ズ"
        Me.radS_Kana213.Tag = "ズ"
        Me.radS_Kana213.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana213.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana213.UseVisualStyleBackColor = True
        '
        'radS_Kana214
        '
        Me.radS_Kana214.Location = New System.Drawing.Point(128, 101)
        Me.radS_Kana214.Name = "radS_Kana214"
        Me.radS_Kana214.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana214.TabIndex = 74
        Me.radS_Kana214.Text = "ゼ"
        Me.radS_Kana214.Tag = "ゼ"
        Me.radS_Kana214.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana214.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana214.UseVisualStyleBackColor = True
        '
        'radS_Kana215
        '
        Me.radS_Kana215.Location = New System.Drawing.Point(128, 133)
        Me.radS_Kana215.Name = "radS_Kana215"
        Me.radS_Kana215.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana215.TabIndex = 75
        Me.radS_Kana215.Text = "ゾ"
        Me.radS_Kana215.Tag = "ゾ"
        Me.radS_Kana215.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana215.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana215.UseVisualStyleBackColor = True
        '
        'radS_Kana311
        '
        Me.radS_Kana311.Location = New System.Drawing.Point(96, 5)
        Me.radS_Kana311.Name = "radS_Kana311"
        Me.radS_Kana311.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana311.TabIndex = 76
        Me.radS_Kana311.Text = "ダ"
        Me.radS_Kana311.Tag = "ダ"
        Me.radS_Kana311.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana311.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana311.UseVisualStyleBackColor = True
        '
        'radS_Kana312
        '
        Me.radS_Kana312.Location = New System.Drawing.Point(96, 37)
        Me.radS_Kana312.Name = "radS_Kana312"
        Me.radS_Kana312.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana312.TabIndex = 77
        Me.radS_Kana312.Text = "ヂ"
        Me.radS_Kana312.Tag = "ヂ"
        Me.radS_Kana312.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana312.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana312.UseVisualStyleBackColor = True
        '
        'radS_Kana313
        '
        Me.radS_Kana313.Location = New System.Drawing.Point(96, 69)
        Me.radS_Kana313.Name = "radS_Kana313"
        Me.radS_Kana313.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana313.TabIndex = 78
        Me.radS_Kana313.Text = "ヅ"
        Me.radS_Kana313.Tag = "ヅ"
        Me.radS_Kana313.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana313.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana313.UseVisualStyleBackColor = True
        '
        'radS_Kana314
        '
        Me.radS_Kana314.Location = New System.Drawing.Point(96, 101)
        Me.radS_Kana314.Name = "radS_Kana314"
        Me.radS_Kana314.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana314.TabIndex = 79
        Me.radS_Kana314.Text = "デ"
        Me.radS_Kana314.Tag = "デ"
        Me.radS_Kana314.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana314.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana314.UseVisualStyleBackColor = True
        '
        'radS_Kana315
        '
        Me.radS_Kana315.Location = New System.Drawing.Point(96, 133)
        Me.radS_Kana315.Name = "radS_Kana315"
        Me.radS_Kana315.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana315.TabIndex = 80
        Me.radS_Kana315.Text = "ド"
        Me.radS_Kana315.Tag = "ド"
        Me.radS_Kana315.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana315.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana315.UseVisualStyleBackColor = True
        '
        'radS_Kana511
        '
        Me.radS_Kana511.Location = New System.Drawing.Point(64, 5)
        Me.radS_Kana511.Name = "radS_Kana511"
        Me.radS_Kana511.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana511.TabIndex = 81
        Me.radS_Kana511.Text = "バ"
        Me.radS_Kana511.Tag = "バ"
        Me.radS_Kana511.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana511.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana511.UseVisualStyleBackColor = True
        '
        'radS_Kana512
        '
        Me.radS_Kana512.Location = New System.Drawing.Point(64, 37)
        Me.radS_Kana512.Name = "radS_Kana512"
        Me.radS_Kana512.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana512.TabIndex = 82
        Me.radS_Kana512.Text = "ビ"
        Me.radS_Kana512.Tag = "ビ"
        Me.radS_Kana512.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana512.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana512.UseVisualStyleBackColor = True
        '
        'radS_Kana513
        '
        Me.radS_Kana513.Location = New System.Drawing.Point(64, 69)
        Me.radS_Kana513.Name = "radS_Kana513"
        Me.radS_Kana513.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana513.TabIndex = 83
        Me.radS_Kana513.Text = "ブ"
        Me.radS_Kana513.Tag = "ブ"
        Me.radS_Kana513.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana513.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana513.UseVisualStyleBackColor = True
        '
        'radS_Kana514
        '
        Me.radS_Kana514.Location = New System.Drawing.Point(64, 101)
        Me.radS_Kana514.Name = "radS_Kana514"
        Me.radS_Kana514.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana514.TabIndex = 84
        Me.radS_Kana514.Text = "ベ"
        Me.radS_Kana514.Tag = "ベ"
        Me.radS_Kana514.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana514.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana514.UseVisualStyleBackColor = True
        '
        'radS_Kana515
        '
        Me.radS_Kana515.Location = New System.Drawing.Point(64, 133)
        Me.radS_Kana515.Name = "radS_Kana515"
        Me.radS_Kana515.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana515.TabIndex = 85
        Me.radS_Kana515.Text = "ボ"
        Me.radS_Kana515.Tag = "ボ"
        Me.radS_Kana515.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana515.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana515.UseVisualStyleBackColor = True
        '
        'radS_Kana611
        '
        Me.radS_Kana611.Location = New System.Drawing.Point(32, 5)
        Me.radS_Kana611.Name = "radS_Kana611"
        Me.radS_Kana611.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana611.TabIndex = 86
        Me.radS_Kana611.Text = "パ"
        Me.radS_Kana611.Tag = "パ"
        Me.radS_Kana611.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana611.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana611.UseVisualStyleBackColor = True
        '
        'radS_Kana612
        '
        Me.radS_Kana612.Location = New System.Drawing.Point(32, 37)
        Me.radS_Kana612.Name = "radS_Kana612"
        Me.radS_Kana612.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana612.TabIndex = 87
        Me.radS_Kana612.Text = "ピ"
        Me.radS_Kana612.Tag = "ピ"
        Me.radS_Kana612.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana612.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana612.UseVisualStyleBackColor = True
        '
        'radS_Kana613
        '
        Me.radS_Kana613.Location = New System.Drawing.Point(32, 69)
        Me.radS_Kana613.Name = "radS_Kana613"
        Me.radS_Kana613.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana613.TabIndex = 88
        Me.radS_Kana613.Text = "プ"
        Me.radS_Kana613.Tag = "プ"
        Me.radS_Kana613.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana613.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana613.UseVisualStyleBackColor = True
        '
        'radS_Kana614
        '
        Me.radS_Kana614.Location = New System.Drawing.Point(32, 101)
        Me.radS_Kana614.Name = "radS_Kana614"
        Me.radS_Kana614.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana614.TabIndex = 89
        Me.radS_Kana614.Text = "ペ"
        Me.radS_Kana614.Tag = "ペ"
        Me.radS_Kana614.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana614.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana614.UseVisualStyleBackColor = True
        '
        'radS_Kana615
        '
        Me.radS_Kana615.Location = New System.Drawing.Point(32, 133)
        Me.radS_Kana615.Name = "radS_Kana615"
        Me.radS_Kana615.Size = New System.Drawing.Size(30, 26)
        Me.radS_Kana615.TabIndex = 90
        Me.radS_Kana615.Text = "ポ"
        Me.radS_Kana615.Tag = "ポ"
        Me.radS_Kana615.Appearance = System.Windows.Forms.Appearance.Button
        Me.radS_Kana615.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radS_Kana615.UseVisualStyleBackColor = True
        '
        'dgvCompanyInfo
        '
        Me.dgvCompanyInfo.AllowUserToAddRows = False
        Me.dgvCompanyInfo.AllowUserToDeleteRows = False
        Me.dgvCompanyInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCompanyInfo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CompanyCD, Me.TRN, Me.TRNKana, Me.ID})
        Me.dgvCompanyInfo.Location = New System.Drawing.Point(10, 350)
        Me.dgvCompanyInfo.Name = "dgvCompanyInfo"
        Me.dgvCompanyInfo.MultiSelect = False
        Me.dgvCompanyInfo.ReadOnly = True
        Me.dgvCompanyInfo.RowHeadersVisible = False
        Me.dgvCompanyInfo.RowTemplate.Height = 21
        Me.dgvCompanyInfo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCompanyInfo.Size = New System.Drawing.Size(520, 330)
        Me.dgvCompanyInfo.TabIndex = 91
        '
        'CompanyCD
        '
        Me.CompanyCD.DataPropertyName = "CompanyCD"
        Me.CompanyCD.HeaderText = "顧客ｺｰﾄﾞ"
        Me.CompanyCD.Name = "CompanyCD"
        Me.CompanyCD.Width = 80
        '
        'TRN
        '
        Me.TRN.DataPropertyName = "TRN"
        Me.TRN.HeaderText = "商号又は名称"
        Me.TRN.Name = "TRN"
        Me.TRN.Width = 250
        '
        'TRNKana
        '
        Me.TRNKana.DataPropertyName = "TRNKana"
        Me.TRNKana.HeaderText = "フリガナ"
        Me.TRNKana.Name = "TRNKana"
        Me.TRNKana.Width = 165
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'lblCompanyCD
        '
        Me.lblCompanyCD.Location = New System.Drawing.Point(550, 10)
        Me.lblCompanyCD.Name = "lblCompanyCD"
        Me.lblCompanyCD.Size = New System.Drawing.Size(110, 22)
        Me.lblCompanyCD.TabIndex = 92
        Me.lblCompanyCD.Text = "顧客ｺｰﾄﾞ"
        Me.lblCompanyCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCompanyCD
        '
        Me.txtCompanyCD.Location = New System.Drawing.Point(665, 10)
        Me.txtCompanyCD.Name = "txtCompanyCD"
        Me.txtCompanyCD.Size = New System.Drawing.Size(100, 22)
        Me.txtCompanyCD.TabIndex = 93
        Me.txtCompanyCD.ReadOnly = True
        '
        'lblTRN
        '
        Me.lblTRN.Location = New System.Drawing.Point(550, 40)
        Me.lblTRN.Name = "lblTRN"
        Me.lblTRN.Size = New System.Drawing.Size(110, 22)
        Me.lblTRN.TabIndex = 94
        Me.lblTRN.Text = "商号又は名称"
        Me.lblTRN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShortNM_TRN
        '
        Me.txtShortNM_TRN.Location = New System.Drawing.Point(665, 40)
        Me.txtShortNM_TRN.Name = "txtShortNM_TRN"
        Me.txtShortNM_TRN.Size = New System.Drawing.Size(380, 22)
        Me.txtShortNM_TRN.TabIndex = 95
        Me.txtShortNM_TRN.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(550, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 22)
        Me.Label1.TabIndex = 96
        Me.Label1.Text = "フリガナ"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTRNKana
        '
        Me.txtTRNKana.Location = New System.Drawing.Point(665, 70)
        Me.txtTRNKana.Name = "txtTRNKana"
        Me.txtTRNKana.Size = New System.Drawing.Size(380, 22)
        Me.txtTRNKana.TabIndex = 97
        Me.txtTRNKana.ReadOnly = True
        '
        'lblDaihyouNM
        '
        Me.lblDaihyouNM.Location = New System.Drawing.Point(550, 100)
        Me.lblDaihyouNM.Name = "lblDaihyouNM"
        Me.lblDaihyouNM.Size = New System.Drawing.Size(110, 22)
        Me.lblDaihyouNM.TabIndex = 98
        Me.lblDaihyouNM.Text = "代表者"
        Me.lblDaihyouNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDaihyouNM
        '
        Me.txtDaihyouNM.Location = New System.Drawing.Point(665, 100)
        Me.txtDaihyouNM.Name = "txtDaihyouNM"
        Me.txtDaihyouNM.Size = New System.Drawing.Size(250, 22)
        Me.txtDaihyouNM.TabIndex = 99
        Me.txtDaihyouNM.ReadOnly = True
        '
        'lblZipCD
        '
        Me.lblZipCD.Location = New System.Drawing.Point(550, 130)
        Me.lblZipCD.Name = "lblZipCD"
        Me.lblZipCD.Size = New System.Drawing.Size(110, 22)
        Me.lblZipCD.TabIndex = 100
        Me.lblZipCD.Text = "郵便番号"
        Me.lblZipCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZipCD
        '
        Me.txtZipCD.Location = New System.Drawing.Point(665, 130)
        Me.txtZipCD.Name = "txtZipCD"
        Me.txtZipCD.Size = New System.Drawing.Size(100, 22)
        Me.txtZipCD.TabIndex = 101
        Me.txtZipCD.ReadOnly = True
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(550, 160)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(110, 22)
        Me.lblAddress.TabIndex = 102
        Me.lblAddress.Text = "所在地"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(665, 160)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(380, 22)
        Me.txtAddress1.TabIndex = 103
        Me.txtAddress1.ReadOnly = True
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(665, 190)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(380, 22)
        Me.txtAddress2.TabIndex = 104
        Me.txtAddress2.ReadOnly = True
        '
        'lblTEL
        '
        Me.lblTEL.Location = New System.Drawing.Point(550, 220)
        Me.lblTEL.Name = "lblTEL"
        Me.lblTEL.Size = New System.Drawing.Size(110, 22)
        Me.lblTEL.TabIndex = 105
        Me.lblTEL.Text = "電話番号"
        Me.lblTEL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTEL
        '
        Me.txtTEL.Location = New System.Drawing.Point(665, 220)
        Me.txtTEL.Name = "txtTEL"
        Me.txtTEL.Size = New System.Drawing.Size(140, 22)
        Me.txtTEL.TabIndex = 106
        Me.txtTEL.ReadOnly = True
        '
        'lblFAX
        '
        Me.lblFAX.Location = New System.Drawing.Point(815, 220)
        Me.lblFAX.Name = "lblFAX"
        Me.lblFAX.Size = New System.Drawing.Size(50, 22)
        Me.lblFAX.TabIndex = 107
        Me.lblFAX.Text = "FAX"
        Me.lblFAX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFAX
        '
        Me.txtFAX.Location = New System.Drawing.Point(865, 220)
        Me.txtFAX.Name = "txtFAX"
        Me.txtFAX.Size = New System.Drawing.Size(140, 22)
        Me.txtFAX.TabIndex = 108
        Me.txtFAX.ReadOnly = True
        '
        'lblKessanDate
        '
        Me.lblKessanDate.Location = New System.Drawing.Point(550, 250)
        Me.lblKessanDate.Name = "lblKessanDate"
        Me.lblKessanDate.Size = New System.Drawing.Size(110, 22)
        Me.lblKessanDate.TabIndex = 109
        Me.lblKessanDate.Text = "決算日"
        Me.lblKessanDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKessanDate
        '
        Me.txtKessanDate.Location = New System.Drawing.Point(665, 250)
        Me.txtKessanDate.Name = "txtKessanDate"
        Me.txtKessanDate.Size = New System.Drawing.Size(100, 22)
        Me.txtKessanDate.TabIndex = 110
        Me.txtKessanDate.ReadOnly = True
        '
        'lblShihonkin
        '
        Me.lblShihonkin.Location = New System.Drawing.Point(550, 280)
        Me.lblShihonkin.Name = "lblShihonkin"
        Me.lblShihonkin.Size = New System.Drawing.Size(110, 22)
        Me.lblShihonkin.TabIndex = 111
        Me.lblShihonkin.Text = "資本金(千円)"
        Me.lblShihonkin.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShihonkin
        '
        Me.txtShihonkin.Location = New System.Drawing.Point(665, 280)
        Me.txtShihonkin.Name = "txtShihonkin"
        Me.txtShihonkin.Size = New System.Drawing.Size(150, 22)
        Me.txtShihonkin.TabIndex = 112
        Me.txtShihonkin.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(550, 310)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 22)
        Me.Label2.TabIndex = 113
        Me.Label2.Text = "法人・個人"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCorporatePrivate
        '
        Me.txtCorporatePrivate.Location = New System.Drawing.Point(665, 310)
        Me.txtCorporatePrivate.Name = "txtCorporatePrivate"
        Me.txtCorporatePrivate.Size = New System.Drawing.Size(100, 22)
        Me.txtCorporatePrivate.TabIndex = 114
        Me.txtCorporatePrivate.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(550, 340)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 22)
        Me.Label3.TabIndex = 115
        Me.Label3.Text = "免許権者"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicenseHoldersCD
        '
        Me.txtLicenseHoldersCD.Location = New System.Drawing.Point(665, 340)
        Me.txtLicenseHoldersCD.Name = "txtLicenseHoldersCD"
        Me.txtLicenseHoldersCD.Size = New System.Drawing.Size(50, 22)
        Me.txtLicenseHoldersCD.TabIndex = 116
        Me.txtLicenseHoldersCD.ReadOnly = True
        '
        'txtLicenseHolders
        '
        Me.txtLicenseHolders.Location = New System.Drawing.Point(720, 340)
        Me.txtLicenseHolders.Name = "txtLicenseHolders"
        Me.txtLicenseHolders.Size = New System.Drawing.Size(200, 22)
        Me.txtLicenseHolders.TabIndex = 117
        Me.txtLicenseHolders.ReadOnly = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(550, 370)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 22)
        Me.Label4.TabIndex = 118
        Me.Label4.Text = "免許番号"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicenseNumber
        '
        Me.txtLicenseNumber.Location = New System.Drawing.Point(665, 370)
        Me.txtLicenseNumber.Name = "txtLicenseNumber"
        Me.txtLicenseNumber.Size = New System.Drawing.Size(250, 22)
        Me.txtLicenseNumber.TabIndex = 119
        Me.txtLicenseNumber.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(550, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 22)
        Me.Label5.TabIndex = 120
        Me.Label5.Text = "有効期間"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExpirationDateFrom
        '
        Me.txtExpirationDateFrom.Location = New System.Drawing.Point(665, 400)
        Me.txtExpirationDateFrom.Name = "txtExpirationDateFrom"
        Me.txtExpirationDateFrom.Size = New System.Drawing.Size(180, 22)
        Me.txtExpirationDateFrom.TabIndex = 121
        Me.txtExpirationDateFrom.ReadOnly = True
        '
        'txtExpirationDateTo
        '
        Me.txtExpirationDateTo.Location = New System.Drawing.Point(850, 400)
        Me.txtExpirationDateTo.Name = "txtExpirationDateTo"
        Me.txtExpirationDateTo.Size = New System.Drawing.Size(180, 22)
        Me.txtExpirationDateTo.TabIndex = 122
        Me.txtExpirationDateTo.ReadOnly = True
        '
        'lblOfficeClose
        '
        Me.lblOfficeClose.Location = New System.Drawing.Point(665, 435)
        Me.lblOfficeClose.Name = "lblOfficeClose"
        Me.lblOfficeClose.Size = New System.Drawing.Size(100, 22)
        Me.lblOfficeClose.TabIndex = 123
        Me.lblOfficeClose.Text = "廃業"
        Me.lblOfficeClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblOfficeClose.ForeColor = System.Drawing.Color.Red
        Me.lblOfficeClose.Visible = False
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(550, 560)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(130, 40)
        Me.cmdNext.TabIndex = 124
        Me.cmdNext.Text = "業務選択(&N)"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(690, 560)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(120, 40)
        Me.cmdAdd.TabIndex = 125
        Me.cmdAdd.Text = "新規登録(&A)"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(820, 560)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(140, 40)
        Me.cmdEdit.TabIndex = 126
        Me.cmdEdit.Text = "顧客情報修正(&E)"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(970, 560)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(100, 40)
        Me.cmdDelete.TabIndex = 127
        Me.cmdDelete.Text = "削除(&D)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdSearchStaffMst
        '
        Me.cmdSearchStaffMst.Location = New System.Drawing.Point(550, 615)
        Me.cmdSearchStaffMst.Name = "cmdSearchStaffMst"
        Me.cmdSearchStaffMst.Size = New System.Drawing.Size(130, 40)
        Me.cmdSearchStaffMst.TabIndex = 128
        Me.cmdSearchStaffMst.Text = "職員検索(&S)"
        Me.cmdSearchStaffMst.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(970, 615)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(100, 40)
        Me.cmdClose.TabIndex = 129
        Me.cmdClose.Text = "閉じる(&X)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(820, 655)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(250, 22)
        Me.lblVersion.TabIndex = 130
        Me.lblVersion.Text = ""
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCompanyInfoList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1085, 700)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSearchStaffMst)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblOfficeClose)
        Me.Controls.Add(Me.txtExpirationDateTo)
        Me.Controls.Add(Me.txtExpirationDateFrom)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtLicenseNumber)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLicenseHolders)
        Me.Controls.Add(Me.txtLicenseHoldersCD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCorporatePrivate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtShihonkin)
        Me.Controls.Add(Me.lblShihonkin)
        Me.Controls.Add(Me.txtKessanDate)
        Me.Controls.Add(Me.lblKessanDate)
        Me.Controls.Add(Me.txtFAX)
        Me.Controls.Add(Me.lblFAX)
        Me.Controls.Add(Me.txtTEL)
        Me.Controls.Add(Me.lblTEL)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtZipCD)
        Me.Controls.Add(Me.lblZipCD)
        Me.Controls.Add(Me.txtDaihyouNM)
        Me.Controls.Add(Me.lblDaihyouNM)
        Me.Controls.Add(Me.txtTRNKana)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtShortNM_TRN)
        Me.Controls.Add(Me.lblTRN)
        Me.Controls.Add(Me.txtCompanyCD)
        Me.Controls.Add(Me.lblCompanyCD)
        Me.Controls.Add(Me.dgvCompanyInfo)
        Me.Controls.Add(Me.panS_Kana)
        Me.Controls.Add(Me.cmdSearchClear)
        Me.Controls.Add(Me.cmbSort)
        Me.Controls.Add(Me.lblSort)
        Me.Controls.Add(Me.panSearch)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCompanyInfoList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "顧客一覧"
        Me.panSearch.ResumeLayout(False)
        Me.panS_Kana.ResumeLayout(False)
        CType(Me.dgvCompanyInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblS_OfficeCityCD As Label
    Friend WithEvents radS_Kana615 As RadioButton
    Friend WithEvents radS_Kana614 As RadioButton
    Friend WithEvents radS_Kana613 As RadioButton
    Friend WithEvents radS_Kana612 As RadioButton
    Friend WithEvents radS_Kana611 As RadioButton
    Friend WithEvents radS_Kana515 As RadioButton
    Friend WithEvents radS_Kana514 As RadioButton
    Friend WithEvents lblCompanyCD As Label
    Friend WithEvents radS_Kana513 As RadioButton
    Friend WithEvents radS_Kana512 As RadioButton
    Friend WithEvents radS_Kana511 As RadioButton
    Friend WithEvents lblSearch As Label
    Friend WithEvents radS_Kana315 As RadioButton
    Friend WithEvents lblFAX As Label
    Friend WithEvents radS_Kana314 As RadioButton
    Friend WithEvents radS_Kana313 As RadioButton
    Friend WithEvents radS_Kana312 As RadioButton
    Friend WithEvents radS_Kana311 As RadioButton
    Friend WithEvents radS_Kana215 As RadioButton
    Friend WithEvents lblSort As Label
    Friend WithEvents radS_Kana214 As RadioButton
    Friend WithEvents lblS_TRN As Label
    Friend WithEvents radS_Kana213 As RadioButton
    Friend WithEvents lblShihonkin As Label
    Friend WithEvents radS_Kana212 As RadioButton
    Friend WithEvents radS_Kana211 As RadioButton
    Friend WithEvents radS_Kana115 As RadioButton
    Friend WithEvents radS_Kana114 As RadioButton
    Friend WithEvents radS_Kana113 As RadioButton
    Friend WithEvents radS_Kana112 As RadioButton
    Friend WithEvents lblS_CompanyCD As Label
    Friend WithEvents lblTEL As Label
    Friend WithEvents lblDaihyouNM As Label
    Friend WithEvents radS_Kana111 As RadioButton
    Friend WithEvents lblS_TEL As Label
    Friend WithEvents txtS_OfficeCityCD As TextBox
    Friend WithEvents radS_Kana45 As RadioButton
    Friend WithEvents radS_Kana85 As RadioButton
    Friend WithEvents radS_Kana35 As RadioButton
    Friend WithEvents radS_Kana75 As RadioButton
    Friend WithEvents radS_Kana25 As RadioButton
    Friend WithEvents radS_Kana65 As RadioButton
    Friend WithEvents radS_Kana15 As RadioButton
    Friend WithEvents radS_Kana55 As RadioButton
    Friend WithEvents lblTRN As Label
    Friend WithEvents lblS_UserStaffNM As Label
    Friend WithEvents lblS_ShortNM As Label
    Friend WithEvents radS_Kana05 As RadioButton
    Friend WithEvents txtShihonkin As TextBox
    Friend WithEvents txtS_CompanyCD As TextBox
    Friend WithEvents radS_Kana44 As RadioButton
    Friend WithEvents radS_Kana84 As RadioButton

End Class
