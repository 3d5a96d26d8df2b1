<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditOtherDocDeath
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.txtBirthday = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNotificationDate = New System.Windows.Forms.TextBox()
        Me.txtSex = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtTRN = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtLicenseNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdOfficeMst = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbStaffNM = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDomicile = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtHeir = New System.Windows.Forms.TextBox()
        Me.txtHeirAddress = New System.Windows.Forms.TextBox()
        Me.cmbRelation = New System.Windows.Forms.ComboBox()
        Me.cmbReason = New System.Windows.Forms.ComboBox()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.lblAddDate = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtRegistDate = New System.Windows.Forms.TextBox()
        Me.lblRegistDate = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtCityCD = New System.Windows.Forms.TextBox()
        Me.txtCityNMShow = New System.Windows.Forms.TextBox()
        Me.txtDomicileCityNMShow = New System.Windows.Forms.TextBox()
        Me.txtDomicileCityCD = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(368, 106)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 4
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'txtBirthday
        '
        Me.txtBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBirthday.Location = New System.Drawing.Point(143, 163)
        Me.txtBirthday.MaxLength = 8
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.ReadOnly = True
        Me.txtBirthday.Size = New System.Drawing.Size(127, 22)
        Me.txtBirthday.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 162)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 22)
        Me.Label5.TabIndex = 707
        Me.Label5.Text = "生年月日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 22)
        Me.Label3.TabIndex = 706
        Me.Label3.Text = "届出事由の生じた日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotificationDate
        '
        Me.txtNotificationDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotificationDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtNotificationDate.Location = New System.Drawing.Point(143, 35)
        Me.txtNotificationDate.MaxLength = 13
        Me.txtNotificationDate.Name = "txtNotificationDate"
        Me.txtNotificationDate.Size = New System.Drawing.Size(127, 22)
        Me.txtNotificationDate.TabIndex = 1
        '
        'txtSex
        '
        Me.txtSex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSex.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSex.Location = New System.Drawing.Point(143, 138)
        Me.txtSex.MaxLength = 8
        Me.txtSex.Name = "txtSex"
        Me.txtSex.ReadOnly = True
        Me.txtSex.Size = New System.Drawing.Size(72, 22)
        Me.txtSex.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 22)
        Me.Label1.TabIndex = 694
        Me.Label1.Text = "性別"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(11, 218)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(128, 22)
        Me.lblAddress.TabIndex = 696
        Me.lblAddress.Text = "住所"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress2
        '
        Me.txtAddress2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress2.Location = New System.Drawing.Point(143, 241)
        Me.txtAddress2.MaxLength = 40
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.ReadOnly = True
        Me.txtAddress2.Size = New System.Drawing.Size(292, 22)
        Me.txtAddress2.TabIndex = 10
        '
        'txtAddress1
        '
        Me.txtAddress1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress1.Location = New System.Drawing.Point(143, 219)
        Me.txtAddress1.MaxLength = 40
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.ReadOnly = True
        Me.txtAddress1.Size = New System.Drawing.Size(292, 22)
        Me.txtAddress1.TabIndex = 9
        '
        'txtTRN
        '
        Me.txtTRN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTRN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTRN.Location = New System.Drawing.Point(143, 302)
        Me.txtTRN.MaxLength = 13
        Me.txtTRN.Name = "txtTRN"
        Me.txtTRN.ReadOnly = True
        Me.txtTRN.Size = New System.Drawing.Size(292, 22)
        Me.txtTRN.TabIndex = 11
        '
        'lblFax
        '
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.Location = New System.Drawing.Point(11, 301)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(128, 22)
        Me.lblFax.TabIndex = 703
        Me.lblFax.Text = "商号又は名称"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicenseNumber
        '
        Me.txtLicenseNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLicenseNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLicenseNumber.Location = New System.Drawing.Point(143, 330)
        Me.txtLicenseNumber.MaxLength = 13
        Me.txtLicenseNumber.Name = "txtLicenseNumber"
        Me.txtLicenseNumber.ReadOnly = True
        Me.txtLicenseNumber.Size = New System.Drawing.Size(177, 22)
        Me.txtLicenseNumber.TabIndex = 12
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 329)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 701
        Me.Label8.Text = "免許証番号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOfficeMst
        '
        Me.cmdOfficeMst.Location = New System.Drawing.Point(16, 506)
        Me.cmdOfficeMst.Name = "cmdOfficeMst"
        Me.cmdOfficeMst.Size = New System.Drawing.Size(111, 30)
        Me.cmdOfficeMst.TabIndex = 19
        Me.cmdOfficeMst.Text = "職員登録(&T)"
        Me.cmdOfficeMst.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(234, 506)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(336, 506)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 17
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(258, 22)
        Me.Label4.TabIndex = 693
        Me.Label4.Text = "法第18条第1項の登録を受けている者"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStaffNM
        '
        Me.cmbStaffNM.DisplayMember = "OfficeNM"
        Me.cmbStaffNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaffNM.FormattingEnabled = True
        Me.cmbStaffNM.Location = New System.Drawing.Point(143, 109)
        Me.cmbStaffNM.Name = "cmbStaffNM"
        Me.cmbStaffNM.Size = New System.Drawing.Size(220, 23)
        Me.cmbStaffNM.TabIndex = 3
        Me.cmbStaffNM.ValueMember = "OfficeCD"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(11, 190)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 22)
        Me.Label6.TabIndex = 709
        Me.Label6.Text = "本籍"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDomicile
        '
        Me.txtDomicile.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDomicile.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDomicile.Location = New System.Drawing.Point(143, 191)
        Me.txtDomicile.MaxLength = 40
        Me.txtDomicile.Name = "txtDomicile"
        Me.txtDomicile.ReadOnly = True
        Me.txtDomicile.Size = New System.Drawing.Size(292, 22)
        Me.txtDomicile.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 355)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(350, 22)
        Me.Label2.TabIndex = 711
        Me.Label2.Text = "法第18条第1項の登録を受けている者と届出人との関係"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(11, 410)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 712
        Me.Label7.Text = "届出の理由"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(11, 439)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 22)
        Me.Label9.TabIndex = 713
        Me.Label9.Text = "相続人名"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(11, 465)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(128, 22)
        Me.Label10.TabIndex = 714
        Me.Label10.Text = "相続人の住所"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHeir
        '
        Me.txtHeir.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeir.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHeir.Location = New System.Drawing.Point(143, 439)
        Me.txtHeir.MaxLength = 13
        Me.txtHeir.Name = "txtHeir"
        Me.txtHeir.Size = New System.Drawing.Size(220, 22)
        Me.txtHeir.TabIndex = 15
        '
        'txtHeirAddress
        '
        Me.txtHeirAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtHeirAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtHeirAddress.Location = New System.Drawing.Point(143, 467)
        Me.txtHeirAddress.MaxLength = 13
        Me.txtHeirAddress.Name = "txtHeirAddress"
        Me.txtHeirAddress.Size = New System.Drawing.Size(292, 22)
        Me.txtHeirAddress.TabIndex = 16
        '
        'cmbRelation
        '
        Me.cmbRelation.DisplayMember = "OfficeNM"
        Me.cmbRelation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRelation.FormattingEnabled = True
        Me.cmbRelation.Location = New System.Drawing.Point(143, 381)
        Me.cmbRelation.Name = "cmbRelation"
        Me.cmbRelation.Size = New System.Drawing.Size(177, 23)
        Me.cmbRelation.TabIndex = 13
        Me.cmbRelation.ValueMember = "OfficeCD"
        '
        'cmbReason
        '
        Me.cmbReason.DisplayMember = "OfficeNM"
        Me.cmbReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReason.FormattingEnabled = True
        Me.cmbReason.Location = New System.Drawing.Point(143, 410)
        Me.cmbReason.Name = "cmbReason"
        Me.cmbReason.Size = New System.Drawing.Size(177, 23)
        Me.cmbReason.TabIndex = 14
        Me.cmbReason.ValueMember = "OfficeCD"
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(143, 59)
        Me.txtAddDate.MaxLength = 13
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(127, 22)
        Me.txtAddDate.TabIndex = 2
        Me.txtAddDate.Visible = False
        '
        'lblAddDate
        '
        Me.lblAddDate.BackColor = System.Drawing.Color.Transparent
        Me.lblAddDate.Location = New System.Drawing.Point(11, 58)
        Me.lblAddDate.Name = "lblAddDate"
        Me.lblAddDate.Size = New System.Drawing.Size(67, 22)
        Me.lblAddDate.TabIndex = 720
        Me.lblAddDate.Text = "作成日付"
        Me.lblAddDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblAddDate.Visible = False
        '
        'txtTitle
        '
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(143, 10)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(292, 22)
        Me.txtTitle.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(11, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 22)
        Me.Label12.TabIndex = 722
        Me.Label12.Text = "作成書類名"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistDate
        '
        Me.txtRegistDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtRegistDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistDate.Location = New System.Drawing.Point(305, 138)
        Me.txtRegistDate.MaxLength = 13
        Me.txtRegistDate.Name = "txtRegistDate"
        Me.txtRegistDate.Size = New System.Drawing.Size(127, 22)
        Me.txtRegistDate.TabIndex = 6
        '
        'lblRegistDate
        '
        Me.lblRegistDate.BackColor = System.Drawing.Color.Transparent
        Me.lblRegistDate.Location = New System.Drawing.Point(232, 138)
        Me.lblRegistDate.Name = "lblRegistDate"
        Me.lblRegistDate.Size = New System.Drawing.Size(67, 22)
        Me.lblRegistDate.TabIndex = 724
        Me.lblRegistDate.Text = "登録日"
        Me.lblRegistDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label11.Location = New System.Drawing.Point(290, 269)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 28)
        Me.Label11.TabIndex = 729
        Me.Label11.Text = "-"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistNumber3
        '
        Me.txtRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber3.Location = New System.Drawing.Point(313, 271)
        Me.txtRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRegistNumber3.MaxLength = 1
        Me.txtRegistNumber3.Name = "txtRegistNumber3"
        Me.txtRegistNumber3.ReadOnly = True
        Me.txtRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtRegistNumber3.TabIndex = 727
        '
        'txtRegistNumber2
        '
        Me.txtRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber2.Location = New System.Drawing.Point(201, 271)
        Me.txtRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRegistNumber2.MaxLength = 6
        Me.txtRegistNumber2.Name = "txtRegistNumber2"
        Me.txtRegistNumber2.ReadOnly = True
        Me.txtRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtRegistNumber2.TabIndex = 726
        '
        'txtRegistNumber1
        '
        Me.txtRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber1.Location = New System.Drawing.Point(143, 271)
        Me.txtRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtRegistNumber1.MaxLength = 2
        Me.txtRegistNumber1.Name = "txtRegistNumber1"
        Me.txtRegistNumber1.ReadOnly = True
        Me.txtRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtRegistNumber1.TabIndex = 725
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(11, 271)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 28)
        Me.Label13.TabIndex = 728
        Me.Label13.Text = "登録番号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(182, 269)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 28)
        Me.Label14.TabIndex = 730
        Me.Label14.Text = "-"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCityCD
        '
        Me.txtCityCD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityCD.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtCityCD.Location = New System.Drawing.Point(283, 35)
        Me.txtCityCD.MaxLength = 40
        Me.txtCityCD.Name = "txtCityCD"
        Me.txtCityCD.ReadOnly = True
        Me.txtCityCD.Size = New System.Drawing.Size(78, 22)
        Me.txtCityCD.TabIndex = 731
        Me.txtCityCD.Visible = False
        '
        'txtCityNMShow
        '
        Me.txtCityNMShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityNMShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCityNMShow.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityNMShow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCityNMShow.Location = New System.Drawing.Point(357, 35)
        Me.txtCityNMShow.Margin = New System.Windows.Forms.Padding(5)
        Me.txtCityNMShow.Name = "txtCityNMShow"
        Me.txtCityNMShow.ReadOnly = True
        Me.txtCityNMShow.Size = New System.Drawing.Size(53, 22)
        Me.txtCityNMShow.TabIndex = 732
        Me.txtCityNMShow.TabStop = False
        Me.txtCityNMShow.Visible = False
        '
        'txtDomicileCityNMShow
        '
        Me.txtDomicileCityNMShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDomicileCityNMShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDomicileCityNMShow.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDomicileCityNMShow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtDomicileCityNMShow.Location = New System.Drawing.Point(357, 63)
        Me.txtDomicileCityNMShow.Margin = New System.Windows.Forms.Padding(5)
        Me.txtDomicileCityNMShow.Name = "txtDomicileCityNMShow"
        Me.txtDomicileCityNMShow.ReadOnly = True
        Me.txtDomicileCityNMShow.Size = New System.Drawing.Size(53, 22)
        Me.txtDomicileCityNMShow.TabIndex = 734
        Me.txtDomicileCityNMShow.TabStop = False
        Me.txtDomicileCityNMShow.Visible = False
        '
        'txtDomicileCityCD
        '
        Me.txtDomicileCityCD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDomicileCityCD.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtDomicileCityCD.Location = New System.Drawing.Point(283, 63)
        Me.txtDomicileCityCD.MaxLength = 40
        Me.txtDomicileCityCD.Name = "txtDomicileCityCD"
        Me.txtDomicileCityCD.ReadOnly = True
        Me.txtDomicileCityCD.Size = New System.Drawing.Size(78, 22)
        Me.txtDomicileCityCD.TabIndex = 733
        Me.txtDomicileCityCD.Visible = False
        '
        'frmEditOtherDocDeath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(443, 543)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtDomicileCityNMShow)
        Me.Controls.Add(Me.txtDomicileCityCD)
        Me.Controls.Add(Me.txtCityNMShow)
        Me.Controls.Add(Me.txtCityCD)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtRegistNumber3)
        Me.Controls.Add(Me.txtRegistNumber2)
        Me.Controls.Add(Me.txtRegistNumber1)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtRegistDate)
        Me.Controls.Add(Me.lblRegistDate)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.lblAddDate)
        Me.Controls.Add(Me.cmbReason)
        Me.Controls.Add(Me.cmbRelation)
        Me.Controls.Add(Me.txtHeirAddress)
        Me.Controls.Add(Me.txtHeir)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDomicile)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtNotificationDate)
        Me.Controls.Add(Me.txtSex)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtTRN)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtLicenseNumber)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdOfficeMst)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbStaffNM)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditOtherDocDeath"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "宅地建物取引士死亡等届出書"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents txtBirthday As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNotificationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtSex As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTRN As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtLicenseNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdOfficeMst As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbStaffNM As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDomicile As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtHeir As System.Windows.Forms.TextBox
    Friend WithEvents txtHeirAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmbRelation As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReason As System.Windows.Forms.ComboBox
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents lblAddDate As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtRegistDate As System.Windows.Forms.TextBox
    Friend WithEvents lblRegistDate As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtCityCD As System.Windows.Forms.TextBox
    Friend WithEvents txtCityNMShow As System.Windows.Forms.TextBox
    Friend WithEvents txtDomicileCityNMShow As System.Windows.Forms.TextBox
    Friend WithEvents txtDomicileCityCD As System.Windows.Forms.TextBox
End Class
