<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm502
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.lblAddDate = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtExhibitionTel = New System.Windows.Forms.TextBox()
        Me.txtExhibitionAddress = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtExhibitionName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.radType4 = New System.Windows.Forms.RadioButton()
        Me.radType3 = New System.Windows.Forms.RadioButton()
        Me.radType2 = New System.Windows.Forms.RadioButton()
        Me.radType1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.radAspects2 = New System.Windows.Forms.RadioButton()
        Me.radAspects1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mcmbLicenseeStation = New System.Windows.Forms.ComboBox()
        Me.txtSellerLicenseNumber3 = New System.Windows.Forms.TextBox()
        Me.txtSellerLicenseNumber2 = New System.Windows.Forms.TextBox()
        Me.txtSellerLicenseNumber1 = New System.Windows.Forms.TextBox()
        Me.txtLicenseeCode = New System.Windows.Forms.TextBox()
        Me.mcmbLicenseeCode = New MultiColumnCC.Extentions.MultiColumnComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtSellerName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtArticleShoyuArea = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtArticleShoyu = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtArticleTodateArea = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtArticleTodate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtArticleTakuchiArea = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtArticleTakuchi = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtArticleAddress = New System.Windows.Forms.TextBox()
        Me.txtArticleName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtBusinessStartDate = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtBusinessEndDate = New System.Windows.Forms.TextBox()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmbStaffNM = New System.Windows.Forms.ComboBox()
        Me.txtRegistNumber = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(425, 658)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 32
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(531, 658)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 31
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 9)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 28)
        Me.Label12.TabIndex = 772
        Me.Label12.Text = "作成書類名"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(205, 11)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(388, 22)
        Me.txtTitle.TabIndex = 0
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(205, 36)
        Me.txtAddDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddDate.MaxLength = 13
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(133, 22)
        Me.txtAddDate.TabIndex = 1
        '
        'lblAddDate
        '
        Me.lblAddDate.BackColor = System.Drawing.Color.Transparent
        Me.lblAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddDate.Location = New System.Drawing.Point(11, 34)
        Me.lblAddDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddDate.Name = "lblAddDate"
        Me.lblAddDate.Size = New System.Drawing.Size(89, 28)
        Me.lblAddDate.TabIndex = 771
        Me.lblAddDate.Text = "作成日付"
        Me.lblAddDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtExhibitionTel)
        Me.GroupBox1.Controls.Add(Me.txtExhibitionAddress)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtExhibitionName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(205, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 105)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "届出の対象となる案内所、展示会等の場所"
        '
        'txtExhibitionTel
        '
        Me.txtExhibitionTel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtExhibitionTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtExhibitionTel.Location = New System.Drawing.Point(87, 72)
        Me.txtExhibitionTel.Margin = New System.Windows.Forms.Padding(0)
        Me.txtExhibitionTel.MaxLength = 40
        Me.txtExhibitionTel.Name = "txtExhibitionTel"
        Me.txtExhibitionTel.Size = New System.Drawing.Size(118, 22)
        Me.txtExhibitionTel.TabIndex = 4
        '
        'txtExhibitionAddress
        '
        Me.txtExhibitionAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtExhibitionAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtExhibitionAddress.Location = New System.Drawing.Point(87, 46)
        Me.txtExhibitionAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.txtExhibitionAddress.MaxLength = 40
        Me.txtExhibitionAddress.Name = "txtExhibitionAddress"
        Me.txtExhibitionAddress.Size = New System.Drawing.Size(337, 22)
        Me.txtExhibitionAddress.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(18, 65)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 35)
        Me.Label5.TabIndex = 786
        Me.Label5.Text = "電話番号"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtExhibitionName
        '
        Me.txtExhibitionName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtExhibitionName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtExhibitionName.Location = New System.Drawing.Point(87, 20)
        Me.txtExhibitionName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtExhibitionName.MaxLength = 40
        Me.txtExhibitionName.Name = "txtExhibitionName"
        Me.txtExhibitionName.Size = New System.Drawing.Size(183, 22)
        Me.txtExhibitionName.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 39)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 35)
        Me.Label4.TabIndex = 783
        Me.Label4.Text = "所在地"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 13)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 35)
        Me.Label3.TabIndex = 782
        Me.Label3.Text = "名称"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.radType4)
        Me.GroupBox2.Controls.Add(Me.radType3)
        Me.GroupBox2.Controls.Add(Me.radType2)
        Me.GroupBox2.Controls.Add(Me.radType1)
        Me.GroupBox2.Location = New System.Drawing.Point(205, 173)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(293, 48)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "業務の種別"
        '
        'radType4
        '
        Me.radType4.BackColor = System.Drawing.Color.Transparent
        Me.radType4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType4.Location = New System.Drawing.Point(235, 17)
        Me.radType4.Margin = New System.Windows.Forms.Padding(4)
        Me.radType4.Name = "radType4"
        Me.radType4.Size = New System.Drawing.Size(112, 28)
        Me.radType4.TabIndex = 8
        Me.radType4.Text = "媒介"
        Me.radType4.UseVisualStyleBackColor = False
        '
        'radType3
        '
        Me.radType3.BackColor = System.Drawing.Color.Transparent
        Me.radType3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType3.Location = New System.Drawing.Point(160, 17)
        Me.radType3.Margin = New System.Windows.Forms.Padding(4)
        Me.radType3.Name = "radType3"
        Me.radType3.Size = New System.Drawing.Size(67, 28)
        Me.radType3.TabIndex = 7
        Me.radType3.Text = "代理"
        Me.radType3.UseVisualStyleBackColor = False
        '
        'radType2
        '
        Me.radType2.BackColor = System.Drawing.Color.Transparent
        Me.radType2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType2.Location = New System.Drawing.Point(86, 17)
        Me.radType2.Margin = New System.Windows.Forms.Padding(4)
        Me.radType2.Name = "radType2"
        Me.radType2.Size = New System.Drawing.Size(66, 28)
        Me.radType2.TabIndex = 6
        Me.radType2.Text = "交換"
        Me.radType2.UseVisualStyleBackColor = False
        '
        'radType1
        '
        Me.radType1.BackColor = System.Drawing.Color.Transparent
        Me.radType1.Checked = True
        Me.radType1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType1.Location = New System.Drawing.Point(10, 17)
        Me.radType1.Margin = New System.Windows.Forms.Padding(4)
        Me.radType1.Name = "radType1"
        Me.radType1.Size = New System.Drawing.Size(68, 28)
        Me.radType1.TabIndex = 5
        Me.radType1.TabStop = True
        Me.radType1.Text = "売買"
        Me.radType1.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.radAspects2)
        Me.GroupBox3.Controls.Add(Me.radAspects1)
        Me.GroupBox3.Location = New System.Drawing.Point(205, 225)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(294, 52)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "業務の態様"
        '
        'radAspects2
        '
        Me.radAspects2.BackColor = System.Drawing.Color.Transparent
        Me.radAspects2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radAspects2.Location = New System.Drawing.Point(120, 17)
        Me.radAspects2.Margin = New System.Windows.Forms.Padding(4)
        Me.radAspects2.Name = "radAspects2"
        Me.radAspects2.Size = New System.Drawing.Size(156, 28)
        Me.radAspects2.TabIndex = 10
        Me.radAspects2.Text = "契約の申込みの受理"
        Me.radAspects2.UseVisualStyleBackColor = False
        '
        'radAspects1
        '
        Me.radAspects1.BackColor = System.Drawing.Color.Transparent
        Me.radAspects1.Checked = True
        Me.radAspects1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radAspects1.Location = New System.Drawing.Point(10, 17)
        Me.radAspects1.Margin = New System.Windows.Forms.Padding(4)
        Me.radAspects1.Name = "radAspects1"
        Me.radAspects1.Size = New System.Drawing.Size(97, 28)
        Me.radAspects1.TabIndex = 9
        Me.radAspects1.TabStop = True
        Me.radAspects1.Text = "契約の締結"
        Me.radAspects1.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.mcmbLicenseeStation)
        Me.GroupBox4.Controls.Add(Me.txtSellerLicenseNumber3)
        Me.GroupBox4.Controls.Add(Me.txtSellerLicenseNumber2)
        Me.GroupBox4.Controls.Add(Me.txtSellerLicenseNumber1)
        Me.GroupBox4.Controls.Add(Me.txtLicenseeCode)
        Me.GroupBox4.Controls.Add(Me.mcmbLicenseeCode)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.txtSellerName)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Location = New System.Drawing.Point(205, 283)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(430, 119)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "売主である宅地建物取引業者の商号又は名称等"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(7, 84)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(96, 22)
        Me.Label19.TabIndex = 794
        Me.Label19.Text = "免許証番号"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mcmbLicenseeStation
        '
        Me.mcmbLicenseeStation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mcmbLicenseeStation.Enabled = False
        Me.mcmbLicenseeStation.FormattingEnabled = True
        Me.mcmbLicenseeStation.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.mcmbLicenseeStation.Location = New System.Drawing.Point(245, 57)
        Me.mcmbLicenseeStation.Margin = New System.Windows.Forms.Padding(4)
        Me.mcmbLicenseeStation.Name = "mcmbLicenseeStation"
        Me.mcmbLicenseeStation.Size = New System.Drawing.Size(152, 23)
        Me.mcmbLicenseeStation.TabIndex = 14
        '
        'txtSellerLicenseNumber3
        '
        Me.txtSellerLicenseNumber3.BackColor = System.Drawing.SystemColors.Window
        Me.txtSellerLicenseNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSellerLicenseNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSellerLicenseNumber3.Location = New System.Drawing.Point(256, 86)
        Me.txtSellerLicenseNumber3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSellerLicenseNumber3.MaxLength = 20
        Me.txtSellerLicenseNumber3.Name = "txtSellerLicenseNumber3"
        Me.txtSellerLicenseNumber3.Size = New System.Drawing.Size(127, 22)
        Me.txtSellerLicenseNumber3.TabIndex = 17
        '
        'txtSellerLicenseNumber2
        '
        Me.txtSellerLicenseNumber2.BackColor = System.Drawing.SystemColors.Window
        Me.txtSellerLicenseNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSellerLicenseNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSellerLicenseNumber2.Location = New System.Drawing.Point(180, 85)
        Me.txtSellerLicenseNumber2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSellerLicenseNumber2.MaxLength = 20
        Me.txtSellerLicenseNumber2.Name = "txtSellerLicenseNumber2"
        Me.txtSellerLicenseNumber2.Size = New System.Drawing.Size(49, 22)
        Me.txtSellerLicenseNumber2.TabIndex = 16
        '
        'txtSellerLicenseNumber1
        '
        Me.txtSellerLicenseNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSellerLicenseNumber1.Enabled = False
        Me.txtSellerLicenseNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSellerLicenseNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSellerLicenseNumber1.Location = New System.Drawing.Point(114, 85)
        Me.txtSellerLicenseNumber1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtSellerLicenseNumber1.MaxLength = 20
        Me.txtSellerLicenseNumber1.Name = "txtSellerLicenseNumber1"
        Me.txtSellerLicenseNumber1.Size = New System.Drawing.Size(47, 22)
        Me.txtSellerLicenseNumber1.TabIndex = 15
        '
        'txtLicenseeCode
        '
        Me.txtLicenseeCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLicenseeCode.Enabled = False
        Me.txtLicenseeCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicenseeCode.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLicenseeCode.Location = New System.Drawing.Point(110, 57)
        Me.txtLicenseeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLicenseeCode.MaxLength = 20
        Me.txtLicenseeCode.Name = "txtLicenseeCode"
        Me.txtLicenseeCode.Size = New System.Drawing.Size(130, 22)
        Me.txtLicenseeCode.TabIndex = 13
        '
        'mcmbLicenseeCode
        '
        Me.mcmbLicenseeCode.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.mcmbLicenseeCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mcmbLicenseeCode.DropDownWidth = 140
        Me.mcmbLicenseeCode.FormattingEnabled = True
        Me.mcmbLicenseeCode.Location = New System.Drawing.Point(41, 57)
        Me.mcmbLicenseeCode.Margin = New System.Windows.Forms.Padding(4)
        Me.mcmbLicenseeCode.Name = "mcmbLicenseeCode"
        Me.mcmbLicenseeCode.Size = New System.Drawing.Size(66, 23)
        Me.mcmbLicenseeCode.TabIndex = 12
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(162, 83)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(93, 28)
        Me.Label21.TabIndex = 793
        Me.Label21.Text = "（　　       　）"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSellerName
        '
        Me.txtSellerName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSellerName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSellerName.Location = New System.Drawing.Point(110, 26)
        Me.txtSellerName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtSellerName.MaxLength = 40
        Me.txtSellerName.Name = "txtSellerName"
        Me.txtSellerName.Size = New System.Drawing.Size(183, 22)
        Me.txtSellerName.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(7, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 35)
        Me.Label1.TabIndex = 785
        Me.Label1.Text = "商号又は名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.txtArticleShoyuArea)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.txtArticleShoyu)
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.txtArticleTodateArea)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.Label14)
        Me.GroupBox5.Controls.Add(Me.txtArticleTodate)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.txtArticleTakuchiArea)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txtArticleTakuchi)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txtArticleAddress)
        Me.GroupBox5.Controls.Add(Me.txtArticleName)
        Me.GroupBox5.Controls.Add(Me.Label2)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Location = New System.Drawing.Point(205, 408)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(430, 166)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "物件の種類等"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(368, 127)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(70, 35)
        Me.Label16.TabIndex = 807
        Me.Label16.Text = "㎡"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleShoyuArea
        '
        Me.txtArticleShoyuArea.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleShoyuArea.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtArticleShoyuArea.Location = New System.Drawing.Point(301, 134)
        Me.txtArticleShoyuArea.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleShoyuArea.MaxLength = 40
        Me.txtArticleShoyuArea.Name = "txtArticleShoyuArea"
        Me.txtArticleShoyuArea.Size = New System.Drawing.Size(65, 22)
        Me.txtArticleShoyuArea.TabIndex = 25
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(187, 127)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(87, 35)
        Me.Label17.TabIndex = 805
        Me.Label17.Text = "延べ面積"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(149, 127)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(65, 35)
        Me.Label18.TabIndex = 804
        Me.Label18.Text = "戸"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleShoyu
        '
        Me.txtArticleShoyu.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleShoyu.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtArticleShoyu.Location = New System.Drawing.Point(80, 134)
        Me.txtArticleShoyu.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleShoyu.MaxLength = 40
        Me.txtArticleShoyu.Name = "txtArticleShoyu"
        Me.txtArticleShoyu.Size = New System.Drawing.Size(65, 22)
        Me.txtArticleShoyu.TabIndex = 24
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(11, 127)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(65, 35)
        Me.Label20.TabIndex = 802
        Me.Label20.Text = "区分所有建物"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(368, 101)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 35)
        Me.Label11.TabIndex = 801
        Me.Label11.Text = "㎡"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleTodateArea
        '
        Me.txtArticleTodateArea.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleTodateArea.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtArticleTodateArea.Location = New System.Drawing.Point(301, 108)
        Me.txtArticleTodateArea.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleTodateArea.MaxLength = 40
        Me.txtArticleTodateArea.Name = "txtArticleTodateArea"
        Me.txtArticleTodateArea.Size = New System.Drawing.Size(65, 22)
        Me.txtArticleTodateArea.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(187, 101)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 35)
        Me.Label13.TabIndex = 799
        Me.Label13.Text = "延べ面積"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(149, 101)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 35)
        Me.Label14.TabIndex = 798
        Me.Label14.Text = "戸"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleTodate
        '
        Me.txtArticleTodate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleTodate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtArticleTodate.Location = New System.Drawing.Point(80, 108)
        Me.txtArticleTodate.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleTodate.MaxLength = 40
        Me.txtArticleTodate.Name = "txtArticleTodate"
        Me.txtArticleTodate.Size = New System.Drawing.Size(65, 22)
        Me.txtArticleTodate.TabIndex = 22
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(11, 101)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(67, 35)
        Me.Label15.TabIndex = 796
        Me.Label15.Text = "戸建住宅"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(368, 73)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 35)
        Me.Label10.TabIndex = 795
        Me.Label10.Text = "㎡"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleTakuchiArea
        '
        Me.txtArticleTakuchiArea.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleTakuchiArea.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtArticleTakuchiArea.Location = New System.Drawing.Point(301, 80)
        Me.txtArticleTakuchiArea.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleTakuchiArea.MaxLength = 40
        Me.txtArticleTakuchiArea.Name = "txtArticleTakuchiArea"
        Me.txtArticleTakuchiArea.Size = New System.Drawing.Size(65, 22)
        Me.txtArticleTakuchiArea.TabIndex = 21
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(187, 73)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 35)
        Me.Label9.TabIndex = 793
        Me.Label9.Text = "敷地面積の合計"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(149, 73)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 35)
        Me.Label8.TabIndex = 792
        Me.Label8.Text = "区画"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleTakuchi
        '
        Me.txtArticleTakuchi.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleTakuchi.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtArticleTakuchi.Location = New System.Drawing.Point(80, 80)
        Me.txtArticleTakuchi.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleTakuchi.MaxLength = 40
        Me.txtArticleTakuchi.Name = "txtArticleTakuchi"
        Me.txtArticleTakuchi.Size = New System.Drawing.Size(65, 22)
        Me.txtArticleTakuchi.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 73)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 35)
        Me.Label7.TabIndex = 790
        Me.Label7.Text = "宅地"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtArticleAddress
        '
        Me.txtArticleAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtArticleAddress.Location = New System.Drawing.Point(80, 51)
        Me.txtArticleAddress.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleAddress.MaxLength = 40
        Me.txtArticleAddress.Name = "txtArticleAddress"
        Me.txtArticleAddress.Size = New System.Drawing.Size(337, 22)
        Me.txtArticleAddress.TabIndex = 19
        '
        'txtArticleName
        '
        Me.txtArticleName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtArticleName.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtArticleName.Location = New System.Drawing.Point(80, 25)
        Me.txtArticleName.Margin = New System.Windows.Forms.Padding(0)
        Me.txtArticleName.MaxLength = 40
        Me.txtArticleName.Name = "txtArticleName"
        Me.txtArticleName.Size = New System.Drawing.Size(183, 22)
        Me.txtArticleName.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 44)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 35)
        Me.Label2.TabIndex = 787
        Me.Label2.Text = "所在地"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(11, 18)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 35)
        Me.Label6.TabIndex = 786
        Me.Label6.Text = "名称"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBusinessStartDate
        '
        Me.txtBusinessStartDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtBusinessStartDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBusinessStartDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBusinessStartDate.Location = New System.Drawing.Point(337, 579)
        Me.txtBusinessStartDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBusinessStartDate.MaxLength = 13
        Me.txtBusinessStartDate.Name = "txtBusinessStartDate"
        Me.txtBusinessStartDate.Size = New System.Drawing.Size(133, 22)
        Me.txtBusinessStartDate.TabIndex = 26
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(208, 575)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(117, 28)
        Me.Label22.TabIndex = 783
        Me.Label22.Text = "事業開始年月日"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(477, 575)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(32, 28)
        Me.Label23.TabIndex = 784
        Me.Label23.Text = "～"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBusinessEndDate
        '
        Me.txtBusinessEndDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtBusinessEndDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBusinessEndDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBusinessEndDate.Location = New System.Drawing.Point(502, 579)
        Me.txtBusinessEndDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBusinessEndDate.MaxLength = 13
        Me.txtBusinessEndDate.Name = "txtBusinessEndDate"
        Me.txtBusinessEndDate.Size = New System.Drawing.Size(133, 22)
        Me.txtBusinessEndDate.TabIndex = 27
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(563, 601)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 29
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Location = New System.Drawing.Point(208, 603)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(107, 22)
        Me.Label24.TabIndex = 788
        Me.Label24.Text = "氏名"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStaffNM
        '
        Me.cmbStaffNM.DisplayMember = "OfficeNM"
        Me.cmbStaffNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaffNM.FormattingEnabled = True
        Me.cmbStaffNM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbStaffNM.Location = New System.Drawing.Point(337, 603)
        Me.cmbStaffNM.Name = "cmbStaffNM"
        Me.cmbStaffNM.Size = New System.Drawing.Size(220, 23)
        Me.cmbStaffNM.TabIndex = 28
        Me.cmbStaffNM.ValueMember = "OfficeCD"
        '
        'txtRegistNumber
        '
        Me.txtRegistNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtRegistNumber.Enabled = False
        Me.txtRegistNumber.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRegistNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtRegistNumber.Location = New System.Drawing.Point(337, 630)
        Me.txtRegistNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRegistNumber.MaxLength = 20
        Me.txtRegistNumber.Name = "txtRegistNumber"
        Me.txtRegistNumber.Size = New System.Drawing.Size(220, 22)
        Me.txtRegistNumber.TabIndex = 30
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(208, 630)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(124, 22)
        Me.Label25.TabIndex = 790
        Me.Label25.Text = "取引士　登録番号"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(11, 64)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(89, 28)
        Me.Label26.TabIndex = 791
        Me.Label26.Text = "所在地"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(11, 173)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(89, 28)
        Me.Label27.TabIndex = 792
        Me.Label27.Text = "業務の内容"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 283)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(172, 28)
        Me.Label28.TabIndex = 793
        Me.Label28.Text = "取り扱う宅地建物の内容等"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(11, 575)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(118, 28)
        Me.Label29.TabIndex = 794
        Me.Label29.Text = "業務を行う機関"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(11, 603)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(172, 38)
        Me.Label30.TabIndex = 795
        Me.Label30.Text = "専任の宅地建物取引士に関する事項"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm502
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(646, 701)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.txtRegistNumber)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.cmbStaffNM)
        Me.Controls.Add(Me.txtBusinessEndDate)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.txtBusinessStartDate)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.lblAddDate)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm502"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "宅地建物取引業法第50条第２項の届出書"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents txtAddDate As TextBox
    Friend WithEvents lblAddDate As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents txtExhibitionTel As TextBox
    Friend WithEvents txtExhibitionAddress As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtExhibitionName As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents radAspects2 As RadioButton
    Friend WithEvents radAspects1 As RadioButton
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents txtSellerName As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents mcmbLicenseeStation As ComboBox
    Friend WithEvents txtSellerLicenseNumber3 As TextBox
    Friend WithEvents txtSellerLicenseNumber2 As TextBox
    Friend WithEvents txtSellerLicenseNumber1 As TextBox
    Friend WithEvents txtLicenseeCode As TextBox
    Friend WithEvents mcmbLicenseeCode As MultiColumnCC.Extentions.MultiColumnComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtArticleTakuchiArea As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtArticleTakuchi As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtArticleAddress As TextBox
    Friend WithEvents txtArticleName As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents txtArticleShoyuArea As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtArticleShoyu As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtArticleTodateArea As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtArticleTodate As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents txtBusinessStartDate As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents txtBusinessEndDate As TextBox
    Friend WithEvents btnSearchStaff As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents cmbStaffNM As ComboBox
    Friend WithEvents txtRegistNumber As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents radType4 As RadioButton
    Friend WithEvents radType3 As RadioButton
    Friend WithEvents radType2 As RadioButton
    Friend WithEvents radType1 As RadioButton
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
End Class
