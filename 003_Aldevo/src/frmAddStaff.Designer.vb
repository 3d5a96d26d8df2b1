Partial Class frmAddStaff
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddStaff))
        Me.chkStockHolderFlg = New System.Windows.Forms.CheckBox()
        Me.radFullTime = New System.Windows.Forms.RadioButton()
        Me.radNotFullTime = New System.Windows.Forms.RadioButton()
        Me.lblFullTime = New System.Windows.Forms.Label()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.panStaffFlg = New System.Windows.Forms.Panel()
        Me.chkAdviserFlg = New System.Windows.Forms.CheckBox()
        Me.chkEmployeeFlg = New System.Windows.Forms.CheckBox()
        Me.chkFullTimeTradingChiefFlag = New System.Windows.Forms.CheckBox()
        Me.chkResidentBuildingTradingChiefFlag = New System.Windows.Forms.CheckBox()
        Me.chkDecreeNo2ServantFlag = New System.Windows.Forms.CheckBox()
        Me.chkApplicantFlag = New System.Windows.Forms.CheckBox()
        Me.chkExecutiveFlg = New System.Windows.Forms.CheckBox()
        Me.lblStaffFlg = New System.Windows.Forms.Label()
        Me.cmdOfficeMstList = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmbOfficeCD = New System.Windows.Forms.ComboBox()
        Me.cmbSex = New System.Windows.Forms.ComboBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtZipCD = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblOfficeCD = New System.Windows.Forms.Label()
        Me.lblZipCD = New System.Windows.Forms.Label()
        Me.txtJobType = New System.Windows.Forms.TextBox()
        Me.txtEmployeeNo = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblEmployeeNo = New System.Windows.Forms.Label()
        Me.txtRegistrySeq = New System.Windows.Forms.TextBox()
        Me.lblRegistrySeq = New System.Windows.Forms.Label()
        Me.txtJoinedDate = New System.Windows.Forms.TextBox()
        Me.txtBirthday = New System.Windows.Forms.TextBox()
        Me.lblJoinedDate = New System.Windows.Forms.Label()
        Me.lblSex = New System.Windows.Forms.Label()
        Me.lblBirthday = New System.Windows.Forms.Label()
        Me.txtNM = New System.Windows.Forms.TextBox()
        Me.lblNM = New System.Windows.Forms.Label()
        Me.txtStaffKana = New System.Windows.Forms.TextBox()
        Me.lblStaffKana = New System.Windows.Forms.Label()
        Me.txtStaffCD = New System.Windows.Forms.TextBox()
        Me.lblStaffCD = New System.Windows.Forms.Label()
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmbClose = New System.Windows.Forms.Button()
        Me.cmbResume = New System.Windows.Forms.Button()
        Me.cmbDomicile = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCityNMShow = New System.Windows.Forms.TextBox()
        Me.txtCityCD = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.txtRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtRegistDate = New System.Windows.Forms.TextBox()
        Me.txtExpirationDate = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblTEl = New System.Windows.Forms.Label()
        Me.txtCityName = New System.Windows.Forms.TextBox()
        Me.lblJobType = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtShootingDate = New System.Windows.Forms.TextBox()
        Me.lblShootingdate = New System.Windows.Forms.Label()
        Me.txtTEL = New System.Windows.Forms.TextBox()
        Me.TStaffMstBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabelCityCD = New System.Windows.Forms.Label()
        Me.btnCityCD = New System.Windows.Forms.Button()
        Me.txtEmployeeNumber2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnPref = New System.Windows.Forms.Button()
        Me.cmbJobTitle = New System.Windows.Forms.ComboBox()
        Me.lblDaihyouInfo = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbJobTitle2 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblExecutiveNM = New System.Windows.Forms.Label()
        Me.cmbExecutiveNM = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.panStaffFlg.SuspendLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.TStaffMstBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkStockHolderFlg
        '
        Me.chkStockHolderFlg.AutoSize = True
        Me.chkStockHolderFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkStockHolderFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkStockHolderFlg.Location = New System.Drawing.Point(16, 224)
        Me.chkStockHolderFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkStockHolderFlg.Name = "chkStockHolderFlg"
        Me.chkStockHolderFlg.Size = New System.Drawing.Size(56, 19)
        Me.chkStockHolderFlg.TabIndex = 7
        Me.chkStockHolderFlg.Text = "株主"
        Me.chkStockHolderFlg.UseVisualStyleBackColor = False
        '
        'radFullTime
        '
        Me.radFullTime.BackColor = System.Drawing.Color.Transparent
        Me.radFullTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radFullTime.Location = New System.Drawing.Point(40, 0)
        Me.radFullTime.Margin = New System.Windows.Forms.Padding(4)
        Me.radFullTime.Name = "radFullTime"
        Me.radFullTime.Size = New System.Drawing.Size(77, 28)
        Me.radFullTime.TabIndex = 0
        Me.radFullTime.TabStop = True
        Me.radFullTime.Text = "常勤"
        Me.radFullTime.UseVisualStyleBackColor = False
        '
        'radNotFullTime
        '
        Me.radNotFullTime.BackColor = System.Drawing.Color.Transparent
        Me.radNotFullTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radNotFullTime.Location = New System.Drawing.Point(141, 0)
        Me.radNotFullTime.Margin = New System.Windows.Forms.Padding(4)
        Me.radNotFullTime.Name = "radNotFullTime"
        Me.radNotFullTime.Size = New System.Drawing.Size(93, 28)
        Me.radNotFullTime.TabIndex = 2
        Me.radNotFullTime.TabStop = True
        Me.radNotFullTime.Text = "非常勤"
        Me.radNotFullTime.UseVisualStyleBackColor = False
        '
        'lblFullTime
        '
        Me.lblFullTime.BackColor = System.Drawing.Color.Transparent
        Me.lblFullTime.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFullTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFullTime.Location = New System.Drawing.Point(482, 419)
        Me.lblFullTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFullTime.Name = "lblFullTime"
        Me.lblFullTime.Size = New System.Drawing.Size(89, 27)
        Me.lblFullTime.TabIndex = 120
        Me.lblFullTime.Text = "常勤非常勤"
        Me.lblFullTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.radFullTime)
        Me.panFullTimeFlg.Controls.Add(Me.radNotFullTime)
        Me.panFullTimeFlg.Controls.Add(Me.cmdCancel)
        Me.panFullTimeFlg.Location = New System.Drawing.Point(577, 419)
        Me.panFullTimeFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(268, 27)
        Me.panFullTimeFlg.TabIndex = 29
        Me.panFullTimeFlg.TabStop = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(-1, 161)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(131, 38)
        Me.cmdCancel.TabIndex = 0
        Me.cmdCancel.TabStop = False
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.Visible = False
        '
        'panStaffFlg
        '
        Me.panStaffFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panStaffFlg.Controls.Add(Me.chkStockHolderFlg)
        Me.panStaffFlg.Controls.Add(Me.chkAdviserFlg)
        Me.panStaffFlg.Controls.Add(Me.chkEmployeeFlg)
        Me.panStaffFlg.Controls.Add(Me.chkFullTimeTradingChiefFlag)
        Me.panStaffFlg.Controls.Add(Me.chkResidentBuildingTradingChiefFlag)
        Me.panStaffFlg.Controls.Add(Me.chkDecreeNo2ServantFlag)
        Me.panStaffFlg.Controls.Add(Me.chkApplicantFlag)
        Me.panStaffFlg.Controls.Add(Me.chkExecutiveFlg)
        Me.panStaffFlg.Controls.Add(Me.lblStaffFlg)
        Me.panStaffFlg.Location = New System.Drawing.Point(593, 10)
        Me.panStaffFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.panStaffFlg.Name = "panStaffFlg"
        Me.panStaffFlg.Size = New System.Drawing.Size(245, 250)
        Me.panStaffFlg.TabIndex = 27
        Me.panStaffFlg.TabStop = True
        '
        'chkAdviserFlg
        '
        Me.chkAdviserFlg.AutoSize = True
        Me.chkAdviserFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkAdviserFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAdviserFlg.Location = New System.Drawing.Point(16, 196)
        Me.chkAdviserFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAdviserFlg.Name = "chkAdviserFlg"
        Me.chkAdviserFlg.Size = New System.Drawing.Size(109, 19)
        Me.chkAdviserFlg.TabIndex = 6
        Me.chkAdviserFlg.Text = "顧問・相談役"
        Me.chkAdviserFlg.UseVisualStyleBackColor = False
        '
        'chkEmployeeFlg
        '
        Me.chkEmployeeFlg.AutoSize = True
        Me.chkEmployeeFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkEmployeeFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkEmployeeFlg.Location = New System.Drawing.Point(16, 171)
        Me.chkEmployeeFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkEmployeeFlg.Name = "chkEmployeeFlg"
        Me.chkEmployeeFlg.Size = New System.Drawing.Size(131, 19)
        Me.chkEmployeeFlg.TabIndex = 5
        Me.chkEmployeeFlg.Text = "宅建業務従事者"
        Me.chkEmployeeFlg.UseVisualStyleBackColor = False
        '
        'chkFullTimeTradingChiefFlag
        '
        Me.chkFullTimeTradingChiefFlag.AutoSize = True
        Me.chkFullTimeTradingChiefFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkFullTimeTradingChiefFlag.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFullTimeTradingChiefFlag.Location = New System.Drawing.Point(16, 144)
        Me.chkFullTimeTradingChiefFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFullTimeTradingChiefFlag.Name = "chkFullTimeTradingChiefFlag"
        Me.chkFullTimeTradingChiefFlag.Size = New System.Drawing.Size(131, 19)
        Me.chkFullTimeTradingChiefFlag.TabIndex = 4
        Me.chkFullTimeTradingChiefFlag.Text = "宅地建物取引士"
        Me.chkFullTimeTradingChiefFlag.UseVisualStyleBackColor = False
        '
        'chkResidentBuildingTradingChiefFlag
        '
        Me.chkResidentBuildingTradingChiefFlag.AutoSize = True
        Me.chkResidentBuildingTradingChiefFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkResidentBuildingTradingChiefFlag.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkResidentBuildingTradingChiefFlag.Location = New System.Drawing.Point(16, 115)
        Me.chkResidentBuildingTradingChiefFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.chkResidentBuildingTradingChiefFlag.Name = "chkResidentBuildingTradingChiefFlag"
        Me.chkResidentBuildingTradingChiefFlag.Size = New System.Drawing.Size(146, 19)
        Me.chkResidentBuildingTradingChiefFlag.TabIndex = 3
        Me.chkResidentBuildingTradingChiefFlag.Text = "宅建取引有資格者"
        Me.chkResidentBuildingTradingChiefFlag.UseVisualStyleBackColor = False
        '
        'chkDecreeNo2ServantFlag
        '
        Me.chkDecreeNo2ServantFlag.AutoSize = True
        Me.chkDecreeNo2ServantFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkDecreeNo2ServantFlag.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkDecreeNo2ServantFlag.Location = New System.Drawing.Point(16, 88)
        Me.chkDecreeNo2ServantFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDecreeNo2ServantFlag.Name = "chkDecreeNo2ServantFlag"
        Me.chkDecreeNo2ServantFlag.Size = New System.Drawing.Size(126, 19)
        Me.chkDecreeNo2ServantFlag.TabIndex = 2
        Me.chkDecreeNo2ServantFlag.Text = "政令第２使用人"
        Me.chkDecreeNo2ServantFlag.UseVisualStyleBackColor = False
        '
        'chkApplicantFlag
        '
        Me.chkApplicantFlag.AutoSize = True
        Me.chkApplicantFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkApplicantFlag.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkApplicantFlag.Location = New System.Drawing.Point(16, 35)
        Me.chkApplicantFlag.Margin = New System.Windows.Forms.Padding(4)
        Me.chkApplicantFlag.Name = "chkApplicantFlag"
        Me.chkApplicantFlag.Size = New System.Drawing.Size(186, 19)
        Me.chkApplicantFlag.TabIndex = 0
        Me.chkApplicantFlag.Text = "申請者欄記載者(代表者)"
        Me.chkApplicantFlag.UseVisualStyleBackColor = False
        '
        'chkExecutiveFlg
        '
        Me.chkExecutiveFlg.AutoSize = True
        Me.chkExecutiveFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkExecutiveFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkExecutiveFlg.Location = New System.Drawing.Point(16, 61)
        Me.chkExecutiveFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExecutiveFlg.Name = "chkExecutiveFlg"
        Me.chkExecutiveFlg.Size = New System.Drawing.Size(56, 19)
        Me.chkExecutiveFlg.TabIndex = 1
        Me.chkExecutiveFlg.Text = "役員"
        Me.chkExecutiveFlg.UseVisualStyleBackColor = False
        '
        'lblStaffFlg
        '
        Me.lblStaffFlg.BackColor = System.Drawing.Color.Gray
        Me.lblStaffFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStaffFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStaffFlg.ForeColor = System.Drawing.Color.White
        Me.lblStaffFlg.Location = New System.Drawing.Point(-1, -1)
        Me.lblStaffFlg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStaffFlg.Name = "lblStaffFlg"
        Me.lblStaffFlg.Size = New System.Drawing.Size(259, 27)
        Me.lblStaffFlg.TabIndex = 1
        Me.lblStaffFlg.Text = "職員属性"
        Me.lblStaffFlg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdOfficeMstList
        '
        Me.cmdOfficeMstList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOfficeMstList.Location = New System.Drawing.Point(698, 386)
        Me.cmdOfficeMstList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOfficeMstList.Name = "cmdOfficeMstList"
        Me.cmdOfficeMstList.Size = New System.Drawing.Size(147, 30)
        Me.cmdOfficeMstList.TabIndex = 18
        Me.cmdOfficeMstList.Text = "営業所登録(&T)"
        Me.cmdOfficeMstList.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(749, 630)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 42
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmbOfficeCD
        '
        Me.cmbOfficeCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOfficeCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbOfficeCD.FormattingEnabled = True
        Me.cmbOfficeCD.Location = New System.Drawing.Point(129, 390)
        Me.cmbOfficeCD.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbOfficeCD.Name = "cmbOfficeCD"
        Me.cmbOfficeCD.Size = New System.Drawing.Size(527, 23)
        Me.cmbOfficeCD.TabIndex = 17
        '
        'cmbSex
        '
        Me.cmbSex.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSex.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbSex.FormattingEnabled = True
        Me.cmbSex.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbSex.Location = New System.Drawing.Point(129, 120)
        Me.cmbSex.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbSex.MaxLength = 50
        Me.cmbSex.Name = "cmbSex"
        Me.cmbSex.Size = New System.Drawing.Size(105, 23)
        Me.cmbSex.TabIndex = 3
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress1.Location = New System.Drawing.Point(129, 304)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress1.MaxLength = 40
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(682, 22)
        Me.txtAddress1.TabIndex = 13
        Me.txtAddress1.Tag = ""
        '
        'txtZipCD
        '
        Me.txtZipCD.BackColor = System.Drawing.SystemColors.Window
        Me.txtZipCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZipCD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCD.Location = New System.Drawing.Point(129, 244)
        Me.txtZipCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtZipCD.MaxLength = 8
        Me.txtZipCD.Name = "txtZipCD"
        Me.txtZipCD.Size = New System.Drawing.Size(105, 22)
        Me.txtZipCD.TabIndex = 10
        Me.txtZipCD.Tag = ""
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAddress.Location = New System.Drawing.Point(11, 300)
        Me.lblAddress.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(168, 55)
        Me.lblAddress.TabIndex = 77
        Me.lblAddress.Text = "住所"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblOfficeCD
        '
        Me.lblOfficeCD.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficeCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOfficeCD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblOfficeCD.Location = New System.Drawing.Point(11, 390)
        Me.lblOfficeCD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOfficeCD.Name = "lblOfficeCD"
        Me.lblOfficeCD.Size = New System.Drawing.Size(168, 28)
        Me.lblOfficeCD.TabIndex = 81
        Me.lblOfficeCD.Text = "所属事務所"
        Me.lblOfficeCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZipCD
        '
        Me.lblZipCD.BackColor = System.Drawing.Color.Transparent
        Me.lblZipCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZipCD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblZipCD.Location = New System.Drawing.Point(11, 244)
        Me.lblZipCD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblZipCD.Name = "lblZipCD"
        Me.lblZipCD.Size = New System.Drawing.Size(168, 28)
        Me.lblZipCD.TabIndex = 75
        Me.lblZipCD.Text = "郵便番号"
        Me.lblZipCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJobType
        '
        Me.txtJobType.BackColor = System.Drawing.SystemColors.Window
        Me.txtJobType.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJobType.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtJobType.Location = New System.Drawing.Point(129, 510)
        Me.txtJobType.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJobType.MaxLength = 40
        Me.txtJobType.Name = "txtJobType"
        Me.txtJobType.Size = New System.Drawing.Size(682, 22)
        Me.txtJobType.TabIndex = 33
        Me.txtJobType.Tag = ""
        '
        'txtEmployeeNo
        '
        Me.txtEmployeeNo.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEmployeeNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEmployeeNo.Location = New System.Drawing.Point(341, 670)
        Me.txtEmployeeNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeNo.MaxLength = 10
        Me.txtEmployeeNo.Name = "txtEmployeeNo"
        Me.txtEmployeeNo.Size = New System.Drawing.Size(120, 22)
        Me.txtEmployeeNo.TabIndex = 40
        Me.txtEmployeeNo.Tag = ""
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Blue
        Me.Label18.Location = New System.Drawing.Point(474, 670)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(124, 22)
        Me.Label18.TabIndex = 99
        Me.Label18.Text = "※検索用"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblNote
        '
        Me.lblNote.BackColor = System.Drawing.Color.Transparent
        Me.lblNote.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNote.Location = New System.Drawing.Point(11, 510)
        Me.lblNote.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(168, 28)
        Me.lblNote.TabIndex = 100
        Me.lblNote.Text = "主な職務内容"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEmployeeNo
        '
        Me.lblEmployeeNo.BackColor = System.Drawing.Color.Transparent
        Me.lblEmployeeNo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEmployeeNo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblEmployeeNo.Location = New System.Drawing.Point(268, 665)
        Me.lblEmployeeNo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblEmployeeNo.Name = "lblEmployeeNo"
        Me.lblEmployeeNo.Size = New System.Drawing.Size(87, 28)
        Me.lblEmployeeNo.TabIndex = 97
        Me.lblEmployeeNo.Text = "社員番号"
        Me.lblEmployeeNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistrySeq
        '
        Me.txtRegistrySeq.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegistrySeq.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistrySeq.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistrySeq.Location = New System.Drawing.Point(129, 570)
        Me.txtRegistrySeq.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRegistrySeq.MaxLength = 5
        Me.txtRegistrySeq.Name = "txtRegistrySeq"
        Me.txtRegistrySeq.Size = New System.Drawing.Size(79, 22)
        Me.txtRegistrySeq.TabIndex = 36
        Me.txtRegistrySeq.Tag = ""
        Me.txtRegistrySeq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblRegistrySeq
        '
        Me.lblRegistrySeq.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistrySeq.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRegistrySeq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRegistrySeq.Location = New System.Drawing.Point(11, 565)
        Me.lblRegistrySeq.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblRegistrySeq.Name = "lblRegistrySeq"
        Me.lblRegistrySeq.Size = New System.Drawing.Size(99, 28)
        Me.lblRegistrySeq.TabIndex = 91
        Me.lblRegistrySeq.Text = "印刷順"
        Me.lblRegistrySeq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJoinedDate
        '
        Me.txtJoinedDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtJoinedDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtJoinedDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtJoinedDate.Location = New System.Drawing.Point(129, 480)
        Me.txtJoinedDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtJoinedDate.MaxLength = 11
        Me.txtJoinedDate.Name = "txtJoinedDate"
        Me.txtJoinedDate.Size = New System.Drawing.Size(140, 22)
        Me.txtJoinedDate.TabIndex = 32
        Me.txtJoinedDate.Tag = ""
        '
        'txtBirthday
        '
        Me.txtBirthday.BackColor = System.Drawing.SystemColors.Window
        Me.txtBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBirthday.Location = New System.Drawing.Point(129, 93)
        Me.txtBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBirthday.MaxLength = 11
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtBirthday.TabIndex = 2
        Me.txtBirthday.Tag = ""
        '
        'lblJoinedDate
        '
        Me.lblJoinedDate.BackColor = System.Drawing.Color.Transparent
        Me.lblJoinedDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJoinedDate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblJoinedDate.Location = New System.Drawing.Point(11, 480)
        Me.lblJoinedDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJoinedDate.Name = "lblJoinedDate"
        Me.lblJoinedDate.Size = New System.Drawing.Size(168, 28)
        Me.lblJoinedDate.TabIndex = 87
        Me.lblJoinedDate.Text = "就任年月日"
        Me.lblJoinedDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSex
        '
        Me.lblSex.BackColor = System.Drawing.Color.Transparent
        Me.lblSex.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSex.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblSex.Location = New System.Drawing.Point(11, 121)
        Me.lblSex.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSex.Name = "lblSex"
        Me.lblSex.Size = New System.Drawing.Size(168, 28)
        Me.lblSex.TabIndex = 73
        Me.lblSex.Text = "性別"
        Me.lblSex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBirthday
        '
        Me.lblBirthday.BackColor = System.Drawing.Color.Transparent
        Me.lblBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBirthday.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblBirthday.Location = New System.Drawing.Point(11, 93)
        Me.lblBirthday.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(168, 28)
        Me.lblBirthday.TabIndex = 71
        Me.lblBirthday.Text = "生年月日"
        Me.lblBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNM
        '
        Me.txtNM.BackColor = System.Drawing.SystemColors.Window
        Me.txtNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNM.Location = New System.Drawing.Point(129, 63)
        Me.txtNM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNM.MaxLength = 40
        Me.txtNM.Name = "txtNM"
        Me.txtNM.Size = New System.Drawing.Size(371, 22)
        Me.txtNM.TabIndex = 0
        Me.txtNM.Tag = ""
        '
        'lblNM
        '
        Me.lblNM.BackColor = System.Drawing.Color.Transparent
        Me.lblNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNM.Location = New System.Drawing.Point(11, 63)
        Me.lblNM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNM.Name = "lblNM"
        Me.lblNM.Size = New System.Drawing.Size(144, 28)
        Me.lblNM.TabIndex = 69
        Me.lblNM.Text = "氏名"
        Me.lblNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStaffKana
        '
        Me.txtStaffKana.BackColor = System.Drawing.SystemColors.Window
        Me.txtStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtStaffKana.Location = New System.Drawing.Point(129, 40)
        Me.txtStaffKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStaffKana.MaxLength = 20
        Me.txtStaffKana.Name = "txtStaffKana"
        Me.txtStaffKana.Size = New System.Drawing.Size(371, 22)
        Me.txtStaffKana.TabIndex = 1
        Me.txtStaffKana.Tag = ""
        '
        'lblStaffKana
        '
        Me.lblStaffKana.BackColor = System.Drawing.Color.Transparent
        Me.lblStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStaffKana.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStaffKana.Location = New System.Drawing.Point(11, 40)
        Me.lblStaffKana.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStaffKana.Name = "lblStaffKana"
        Me.lblStaffKana.Size = New System.Drawing.Size(168, 28)
        Me.lblStaffKana.TabIndex = 67
        Me.lblStaffKana.Text = "フリガナ"
        Me.lblStaffKana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStaffCD
        '
        Me.txtStaffCD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtStaffCD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtStaffCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtStaffCD.Location = New System.Drawing.Point(129, 11)
        Me.txtStaffCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStaffCD.Name = "txtStaffCD"
        Me.txtStaffCD.ReadOnly = True
        Me.txtStaffCD.Size = New System.Drawing.Size(106, 22)
        Me.txtStaffCD.TabIndex = 66
        Me.txtStaffCD.TabStop = False
        Me.txtStaffCD.Tag = ""
        Me.txtStaffCD.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStaffCD
        '
        Me.lblStaffCD.BackColor = System.Drawing.Color.Transparent
        Me.lblStaffCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStaffCD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblStaffCD.Location = New System.Drawing.Point(11, 10)
        Me.lblStaffCD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStaffCD.Name = "lblStaffCD"
        Me.lblStaffCD.Size = New System.Drawing.Size(168, 28)
        Me.lblStaffCD.TabIndex = 65
        Me.lblStaffCD.Text = "コード"
        Me.lblStaffCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.None
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2})
        Me.BindingNavigator1.Location = New System.Drawing.Point(14, 667)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(218, 25)
        Me.BindingNavigator1.TabIndex = 50
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(29, 22)
        Me.BindingNavigatorCountItem.Text = "/ {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "項目の総数"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "最初に移動"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "前に戻る"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "位置"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(65, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "現在の場所"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "次に移動"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "最後に移動"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmbClose
        '
        Me.cmbClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbClose.Location = New System.Drawing.Point(647, 630)
        Me.cmbClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbClose.Name = "cmbClose"
        Me.cmbClose.Size = New System.Drawing.Size(98, 30)
        Me.cmbClose.TabIndex = 41
        Me.cmbClose.Text = "キャンセル"
        Me.cmbClose.UseVisualStyleBackColor = True
        '
        'cmbResume
        '
        Me.cmbResume.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbResume.Location = New System.Drawing.Point(12, 630)
        Me.cmbResume.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbResume.Name = "cmbResume"
        Me.cmbResume.Size = New System.Drawing.Size(98, 30)
        Me.cmbResume.TabIndex = 38
        Me.cmbResume.Text = "略歴書(&S)"
        Me.cmbResume.UseVisualStyleBackColor = True
        '
        'cmbDomicile
        '
        Me.cmbDomicile.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbDomicile.Location = New System.Drawing.Point(122, 630)
        Me.cmbDomicile.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbDomicile.Name = "cmbDomicile"
        Me.cmbDomicile.Size = New System.Drawing.Size(98, 30)
        Me.cmbDomicile.TabIndex = 39
        Me.cmbDomicile.Text = "本籍情報(&O)"
        Me.cmbDomicile.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(11, 152)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(168, 28)
        Me.Label4.TabIndex = 129
        Me.Label4.Text = "登録都道府県"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCityNMShow
        '
        Me.txtCityNMShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityNMShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCityNMShow.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityNMShow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCityNMShow.Location = New System.Drawing.Point(294, 274)
        Me.txtCityNMShow.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCityNMShow.Name = "txtCityNMShow"
        Me.txtCityNMShow.ReadOnly = True
        Me.txtCityNMShow.Size = New System.Drawing.Size(242, 22)
        Me.txtCityNMShow.TabIndex = 14
        Me.txtCityNMShow.TabStop = False
        '
        'txtCityCD
        '
        Me.txtCityCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCityCD.Location = New System.Drawing.Point(129, 274)
        Me.txtCityCD.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCityCD.MaxLength = 6
        Me.txtCityCD.Name = "txtCityCD"
        Me.txtCityCD.Size = New System.Drawing.Size(99, 22)
        Me.txtCityCD.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(11, 182)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 28)
        Me.Label2.TabIndex = 135
        Me.Label2.Text = "登録番号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistNumber1
        '
        Me.txtRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber1.Location = New System.Drawing.Point(129, 182)
        Me.txtRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRegistNumber1.MaxLength = 2
        Me.txtRegistNumber1.Name = "txtRegistNumber1"
        Me.txtRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtRegistNumber1.TabIndex = 5
        '
        'txtRegistNumber2
        '
        Me.txtRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber2.Location = New System.Drawing.Point(192, 182)
        Me.txtRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRegistNumber2.MaxLength = 6
        Me.txtRegistNumber2.Name = "txtRegistNumber2"
        Me.txtRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtRegistNumber2.TabIndex = 6
        '
        'txtRegistNumber3
        '
        Me.txtRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber3.Location = New System.Drawing.Point(304, 182)
        Me.txtRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRegistNumber3.MaxLength = 1
        Me.txtRegistNumber3.Name = "txtRegistNumber3"
        Me.txtRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtRegistNumber3.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(172, 180)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(19, 28)
        Me.Label3.TabIndex = 139
        Me.Label3.Text = "-"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(281, 180)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(19, 28)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "-"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(11, 213)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(168, 28)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "登録年月日"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistDate
        '
        Me.txtRegistDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegistDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistDate.Location = New System.Drawing.Point(129, 213)
        Me.txtRegistDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRegistDate.MaxLength = 11
        Me.txtRegistDate.Name = "txtRegistDate"
        Me.txtRegistDate.Size = New System.Drawing.Size(140, 22)
        Me.txtRegistDate.TabIndex = 8
        Me.txtRegistDate.Tag = ""
        '
        'txtExpirationDate
        '
        Me.txtExpirationDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtExpirationDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtExpirationDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExpirationDate.Location = New System.Drawing.Point(383, 213)
        Me.txtExpirationDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtExpirationDate.MaxLength = 11
        Me.txtExpirationDate.Name = "txtExpirationDate"
        Me.txtExpirationDate.Size = New System.Drawing.Size(140, 22)
        Me.txtExpirationDate.TabIndex = 9
        Me.txtExpirationDate.Tag = ""
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label8.Location = New System.Drawing.Point(311, 210)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(168, 28)
        Me.Label8.TabIndex = 143
        Me.Label8.Text = "有効期限"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTEl
        '
        Me.lblTEl.BackColor = System.Drawing.Color.Transparent
        Me.lblTEl.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTEl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblTEl.Location = New System.Drawing.Point(11, 357)
        Me.lblTEl.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTEl.Name = "lblTEl"
        Me.lblTEl.Size = New System.Drawing.Size(168, 22)
        Me.lblTEl.TabIndex = 147
        Me.lblTEl.Text = "電話番号"
        Me.lblTEl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCityName
        '
        Me.txtCityName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCityName.Location = New System.Drawing.Point(192, 152)
        Me.txtCityName.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCityName.MaxLength = 11
        Me.txtCityName.Name = "txtCityName"
        Me.txtCityName.ReadOnly = True
        Me.txtCityName.Size = New System.Drawing.Size(153, 22)
        Me.txtCityName.TabIndex = 5
        Me.txtCityName.TabStop = False
        '
        'lblJobType
        '
        Me.lblJobType.BackColor = System.Drawing.Color.Transparent
        Me.lblJobType.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJobType.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblJobType.Location = New System.Drawing.Point(11, 449)
        Me.lblJobType.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblJobType.Name = "lblJobType"
        Me.lblJobType.Size = New System.Drawing.Size(144, 28)
        Me.lblJobType.TabIndex = 151
        Me.lblJobType.Text = "職名"
        Me.lblJobType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress2
        '
        Me.txtAddress2.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress2.Location = New System.Drawing.Point(129, 327)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress2.MaxLength = 40
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(682, 22)
        Me.txtAddress2.TabIndex = 14
        Me.txtAddress2.Tag = ""
        '
        'txtNote
        '
        Me.txtNote.BackColor = System.Drawing.SystemColors.Window
        Me.txtNote.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNote.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtNote.Location = New System.Drawing.Point(129, 600)
        Me.txtNote.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNote.MaxLength = 40
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(682, 22)
        Me.txtNote.TabIndex = 37
        Me.txtNote.Tag = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(10, 600)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(168, 22)
        Me.Label1.TabIndex = 153
        Me.Label1.Text = "備考"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtShootingDate
        '
        Me.txtShootingDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtShootingDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtShootingDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtShootingDate.Location = New System.Drawing.Point(577, 540)
        Me.txtShootingDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtShootingDate.MaxLength = 11
        Me.txtShootingDate.Name = "txtShootingDate"
        Me.txtShootingDate.Size = New System.Drawing.Size(140, 22)
        Me.txtShootingDate.TabIndex = 35
        Me.txtShootingDate.Tag = ""
        '
        'lblShootingdate
        '
        Me.lblShootingdate.BackColor = System.Drawing.Color.Transparent
        Me.lblShootingdate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblShootingdate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblShootingdate.Location = New System.Drawing.Point(482, 540)
        Me.lblShootingdate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblShootingdate.Name = "lblShootingdate"
        Me.lblShootingdate.Size = New System.Drawing.Size(77, 22)
        Me.lblShootingdate.TabIndex = 155
        Me.lblShootingdate.Text = "撮影日"
        Me.lblShootingdate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTEL
        '
        Me.txtTEL.BackColor = System.Drawing.SystemColors.Window
        Me.txtTEL.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTEL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTEL.Location = New System.Drawing.Point(129, 357)
        Me.txtTEL.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTEL.MaxLength = 14
        Me.txtTEL.Name = "txtTEL"
        Me.txtTEL.Size = New System.Drawing.Size(140, 22)
        Me.txtTEL.TabIndex = 15
        Me.txtTEL.Tag = ""
        '
        'TStaffMstBindingSource
        '
        Me.TStaffMstBindingSource.DataMember = "T_StaffMst"
        '
        'LabelCityCD
        '
        Me.LabelCityCD.BackColor = System.Drawing.Color.Transparent
        Me.LabelCityCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelCityCD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LabelCityCD.Location = New System.Drawing.Point(11, 274)
        Me.LabelCityCD.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelCityCD.Name = "LabelCityCD"
        Me.LabelCityCD.Size = New System.Drawing.Size(168, 28)
        Me.LabelCityCD.TabIndex = 156
        Me.LabelCityCD.Text = "市区町村コード"
        Me.LabelCityCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnCityCD
        '
        Me.btnCityCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCityCD.Location = New System.Drawing.Point(231, 272)
        Me.btnCityCD.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCityCD.Name = "btnCityCD"
        Me.btnCityCD.Size = New System.Drawing.Size(60, 30)
        Me.btnCityCD.TabIndex = 12
        Me.btnCityCD.Text = "参照"
        Me.btnCityCD.UseVisualStyleBackColor = True
        '
        'txtEmployeeNumber2
        '
        Me.txtEmployeeNumber2.BackColor = System.Drawing.SystemColors.Window
        Me.txtEmployeeNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEmployeeNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEmployeeNumber2.Location = New System.Drawing.Point(129, 540)
        Me.txtEmployeeNumber2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmployeeNumber2.MaxLength = 10
        Me.txtEmployeeNumber2.Name = "txtEmployeeNumber2"
        Me.txtEmployeeNumber2.Size = New System.Drawing.Size(200, 22)
        Me.txtEmployeeNumber2.TabIndex = 34
        Me.txtEmployeeNumber2.Tag = ""
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(11, 540)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 22)
        Me.Label5.TabIndex = 159
        Me.Label5.Text = "従業者証明書No"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPref
        '
        Me.btnPref.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnPref.Location = New System.Drawing.Point(129, 147)
        Me.btnPref.Margin = New System.Windows.Forms.Padding(4)
        Me.btnPref.Name = "btnPref"
        Me.btnPref.Size = New System.Drawing.Size(60, 30)
        Me.btnPref.TabIndex = 4
        Me.btnPref.Text = "参照"
        Me.btnPref.UseVisualStyleBackColor = True
        '
        'cmbJobTitle
        '
        Me.cmbJobTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbJobTitle.FormattingEnabled = True
        Me.cmbJobTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbJobTitle.Location = New System.Drawing.Point(129, 450)
        Me.cmbJobTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbJobTitle.MaxLength = 40
        Me.cmbJobTitle.Name = "cmbJobTitle"
        Me.cmbJobTitle.Size = New System.Drawing.Size(268, 23)
        Me.cmbJobTitle.TabIndex = 30
        '
        'lblDaihyouInfo
        '
        Me.lblDaihyouInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblDaihyouInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDaihyouInfo.ForeColor = System.Drawing.Color.Blue
        Me.lblDaihyouInfo.Location = New System.Drawing.Point(330, 94)
        Me.lblDaihyouInfo.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDaihyouInfo.Name = "lblDaihyouInfo"
        Me.lblDaihyouInfo.Size = New System.Drawing.Size(197, 52)
        Me.lblDaihyouInfo.TabIndex = 160
        Me.lblDaihyouInfo.Text = "※氏名の間には全角の空白を入れてください。"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(545, 268)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(271, 34)
        Me.Label9.TabIndex = 161
        Me.Label9.Text = "※市区町村コードは必ず登録してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "未登録時0「国土交通省」が登録されます。"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(233, 570)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(520, 22)
        Me.Label10.TabIndex = 162
        Me.Label10.Text = "※役員に関する事項など一部の帳票で任意の順番で印刷したい場合に設定します。"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbJobTitle2
        '
        Me.cmbJobTitle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbJobTitle2.FormattingEnabled = True
        Me.cmbJobTitle2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbJobTitle2.Location = New System.Drawing.Point(577, 451)
        Me.cmbJobTitle2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbJobTitle2.MaxLength = 40
        Me.cmbJobTitle2.Name = "cmbJobTitle2"
        Me.cmbJobTitle2.Size = New System.Drawing.Size(268, 23)
        Me.cmbJobTitle2.TabIndex = 31
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(482, 449)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 28)
        Me.Label11.TabIndex = 164
        Me.Label11.Text = "職名2"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFax
        '
        Me.txtFax.BackColor = System.Drawing.SystemColors.Window
        Me.txtFax.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFax.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFax.Location = New System.Drawing.Point(368, 357)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFax.MaxLength = 14
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(140, 22)
        Me.txtFax.TabIndex = 16
        Me.txtFax.Tag = ""
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(323, 357)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 22)
        Me.Label14.TabIndex = 167
        Me.Label14.Text = "FAX"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblExecutiveNM
        '
        Me.lblExecutiveNM.BackColor = System.Drawing.Color.Transparent
        Me.lblExecutiveNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblExecutiveNM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblExecutiveNM.Location = New System.Drawing.Point(11, 419)
        Me.lblExecutiveNM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExecutiveNM.Name = "lblExecutiveNM"
        Me.lblExecutiveNM.Size = New System.Drawing.Size(139, 28)
        Me.lblExecutiveNM.TabIndex = 1
        Me.lblExecutiveNM.Text = "役職名"
        Me.lblExecutiveNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbExecutiveNM
        '
        Me.cmbExecutiveNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExecutiveNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbExecutiveNM.FormattingEnabled = True
        Me.cmbExecutiveNM.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbExecutiveNM.Location = New System.Drawing.Point(129, 419)
        Me.cmbExecutiveNM.Margin = New System.Windows.Forms.Padding(4)
        Me.cmbExecutiveNM.MaxLength = 40
        Me.cmbExecutiveNM.Name = "cmbExecutiveNM"
        Me.cmbExecutiveNM.Size = New System.Drawing.Size(268, 23)
        Me.cmbExecutiveNM.TabIndex = 28
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(225, 634)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(334, 22)
        Me.Label12.TabIndex = 168
        Me.Label12.Text = "※職員データ登録後にデータ入力することができます。"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAddStaff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(860, 701)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.cmbExecutiveNM)
        Me.Controls.Add(Me.lblExecutiveNM)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.cmbJobTitle2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cmbJobTitle)
        Me.Controls.Add(Me.btnPref)
        Me.Controls.Add(Me.txtEmployeeNumber2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnCityCD)
        Me.Controls.Add(Me.txtTEL)
        Me.Controls.Add(Me.txtShootingDate)
        Me.Controls.Add(Me.lblShootingdate)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.lblJobType)
        Me.Controls.Add(Me.txtCityName)
        Me.Controls.Add(Me.lblTEl)
        Me.Controls.Add(Me.txtExpirationDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtRegistDate)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRegistNumber3)
        Me.Controls.Add(Me.txtRegistNumber2)
        Me.Controls.Add(Me.txtRegistNumber1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCityNMShow)
        Me.Controls.Add(Me.txtCityCD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbDomicile)
        Me.Controls.Add(Me.cmbResume)
        Me.Controls.Add(Me.cmbClose)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.Controls.Add(Me.lblFullTime)
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.panStaffFlg)
        Me.Controls.Add(Me.cmdOfficeMstList)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.cmbOfficeCD)
        Me.Controls.Add(Me.cmbSex)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtZipCD)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblOfficeCD)
        Me.Controls.Add(Me.lblZipCD)
        Me.Controls.Add(Me.txtJobType)
        Me.Controls.Add(Me.txtEmployeeNo)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblEmployeeNo)
        Me.Controls.Add(Me.txtRegistrySeq)
        Me.Controls.Add(Me.lblRegistrySeq)
        Me.Controls.Add(Me.txtJoinedDate)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.lblJoinedDate)
        Me.Controls.Add(Me.lblSex)
        Me.Controls.Add(Me.lblBirthday)
        Me.Controls.Add(Me.txtNM)
        Me.Controls.Add(Me.lblNM)
        Me.Controls.Add(Me.txtStaffKana)
        Me.Controls.Add(Me.lblStaffKana)
        Me.Controls.Add(Me.txtStaffCD)
        Me.Controls.Add(Me.lblStaffCD)
        Me.Controls.Add(Me.LabelCityCD)
        Me.Controls.Add(Me.lblDaihyouInfo)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddStaff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "職員登録"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.panStaffFlg.ResumeLayout(False)
        Me.panStaffFlg.PerformLayout()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.TStaffMstBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
