<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDocSubDaihyou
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
        Me.txtDaihyoStaffCDBef = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbAftDaihyouExecutive = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbAftDaihyouNM = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.TxtModDate = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtSubmit = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDaihyouNM = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbDaihyouExecutive = New System.Windows.Forms.ComboBox()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.TxtBefDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panModContent = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBeforeBirthday = New System.Windows.Forms.TextBox()
        Me.txtBefDaihyouNMKana = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtBeforeRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtAfterBirthday = New System.Windows.Forms.TextBox()
        Me.txtAftDaihyouNMKana = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAfterRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtAfterRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtAfterRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.panModContent.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDaihyoStaffCDBef
        '
        Me.txtDaihyoStaffCDBef.Location = New System.Drawing.Point(389, 11)
        Me.txtDaihyoStaffCDBef.MaxLength = 20
        Me.txtDaihyoStaffCDBef.Name = "txtDaihyoStaffCDBef"
        Me.txtDaihyoStaffCDBef.Size = New System.Drawing.Size(62, 22)
        Me.txtDaihyoStaffCDBef.TabIndex = 2
        Me.txtDaihyoStaffCDBef.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(8, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 22)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "役職名"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAftDaihyouExecutive
        '
        Me.cmbAftDaihyouExecutive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAftDaihyouExecutive.FormattingEnabled = True
        Me.cmbAftDaihyouExecutive.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbAftDaihyouExecutive.Location = New System.Drawing.Point(125, 38)
        Me.cmbAftDaihyouExecutive.MaxLength = 40
        Me.cmbAftDaihyouExecutive.Name = "cmbAftDaihyouExecutive"
        Me.cmbAftDaihyouExecutive.Size = New System.Drawing.Size(164, 23)
        Me.cmbAftDaihyouExecutive.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(8, 128)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 22)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "変更後の代表者"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbAftDaihyouNM
        '
        Me.cmbAftDaihyouNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAftDaihyouNM.FormattingEnabled = True
        Me.cmbAftDaihyouNM.Location = New System.Drawing.Point(125, 128)
        Me.cmbAftDaihyouNM.Name = "cmbAftDaihyouNM"
        Me.cmbAftDaihyouNM.Size = New System.Drawing.Size(164, 23)
        Me.cmbAftDaihyouNM.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(247, 449)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(353, 449)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'TxtModDate
        '
        Me.TxtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtModDate.Location = New System.Drawing.Point(125, 8)
        Me.TxtModDate.MaxLength = 11
        Me.TxtModDate.Name = "TxtModDate"
        Me.TxtModDate.Size = New System.Drawing.Size(132, 22)
        Me.TxtModDate.TabIndex = 3
        Me.TxtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(8, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(111, 22)
        Me.Label43.TabIndex = 40
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubmit
        '
        Me.txtSubmit.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubmit.Location = New System.Drawing.Point(158, 10)
        Me.txtSubmit.MaxLength = 20
        Me.txtSubmit.Name = "txtSubmit"
        Me.txtSubmit.Size = New System.Drawing.Size(164, 22)
        Me.txtSubmit.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 22)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "届出事項"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(8, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 22)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "役職名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDaihyouNM
        '
        Me.txtDaihyouNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDaihyouNM.Location = New System.Drawing.Point(125, 128)
        Me.txtDaihyouNM.Name = "txtDaihyouNM"
        Me.txtDaihyouNM.ReadOnly = True
        Me.txtDaihyouNM.Size = New System.Drawing.Size(164, 22)
        Me.txtDaihyouNM.TabIndex = 31
        Me.txtDaihyouNM.TabStop = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Location = New System.Drawing.Point(8, 128)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(111, 22)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "現在の代表者"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbDaihyouExecutive
        '
        Me.cmbDaihyouExecutive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDaihyouExecutive.FormattingEnabled = True
        Me.cmbDaihyouExecutive.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbDaihyouExecutive.Location = New System.Drawing.Point(125, 38)
        Me.cmbDaihyouExecutive.MaxLength = 40
        Me.cmbDaihyouExecutive.Name = "cmbDaihyouExecutive"
        Me.cmbDaihyouExecutive.Size = New System.Drawing.Size(164, 23)
        Me.cmbDaihyouExecutive.TabIndex = 8
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(298, 124)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 6
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'TxtBefDate
        '
        Me.TxtBefDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBefDate.Location = New System.Drawing.Point(125, 8)
        Me.TxtBefDate.MaxLength = 11
        Me.TxtBefDate.Name = "TxtBefDate"
        Me.TxtBefDate.Size = New System.Drawing.Size(132, 22)
        Me.TxtBefDate.TabIndex = 7
        Me.TxtBefDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 22)
        Me.Label2.TabIndex = 51
        Me.Label2.Text = "変更年月日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panModContent
        '
        Me.panModContent.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panModContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panModContent.Controls.Add(Me.Label43)
        Me.panModContent.Controls.Add(Me.btnSearchStaff)
        Me.panModContent.Controls.Add(Me.Label8)
        Me.panModContent.Controls.Add(Me.cmbAftDaihyouExecutive)
        Me.panModContent.Controls.Add(Me.TxtModDate)
        Me.panModContent.Controls.Add(Me.Label1)
        Me.panModContent.Controls.Add(Me.cmbAftDaihyouNM)
        Me.panModContent.Location = New System.Drawing.Point(32, 40)
        Me.panModContent.Name = "panModContent"
        Me.panModContent.Size = New System.Drawing.Size(419, 190)
        Me.panModContent.TabIndex = 10
        Me.panModContent.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtBeforeBirthday)
        Me.Panel1.Controls.Add(Me.txtBefDaihyouNMKana)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtBeforeRegistNumber3)
        Me.Panel1.Controls.Add(Me.txtBeforeRegistNumber2)
        Me.Panel1.Controls.Add(Me.txtBeforeRegistNumber1)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.cmbDaihyouExecutive)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.txtDaihyouNM)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TxtBefDate)
        Me.Panel1.Location = New System.Drawing.Point(57, 246)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(394, 193)
        Me.Panel1.TabIndex = 20
        Me.Panel1.TabStop = True
        '
        'txtBeforeBirthday
        '
        Me.txtBeforeBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeBirthday.Location = New System.Drawing.Point(125, 158)
        Me.txtBeforeBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeBirthday.MaxLength = 11
        Me.txtBeforeBirthday.Name = "txtBeforeBirthday"
        Me.txtBeforeBirthday.ReadOnly = True
        Me.txtBeforeBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtBeforeBirthday.TabIndex = 626
        Me.txtBeforeBirthday.TabStop = False
        Me.txtBeforeBirthday.Tag = ""
        Me.txtBeforeBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBefDaihyouNMKana
        '
        Me.txtBefDaihyouNMKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBefDaihyouNMKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBefDaihyouNMKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBefDaihyouNMKana.Location = New System.Drawing.Point(125, 98)
        Me.txtBefDaihyouNMKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBefDaihyouNMKana.MaxLength = 20
        Me.txtBefDaihyouNMKana.Name = "txtBefDaihyouNMKana"
        Me.txtBefDaihyouNMKana.ReadOnly = True
        Me.txtBefDaihyouNMKana.Size = New System.Drawing.Size(164, 22)
        Me.txtBefDaihyouNMKana.TabIndex = 625
        Me.txtBefDaihyouNMKana.TabStop = False
        Me.txtBefDaihyouNMKana.Tag = ""
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label14.Location = New System.Drawing.Point(275, 66)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(19, 28)
        Me.Label14.TabIndex = 624
        Me.Label14.Text = "-"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(166, 66)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(19, 28)
        Me.Label23.TabIndex = 623
        Me.Label23.Text = "-"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeforeRegistNumber3
        '
        Me.txtBeforeRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber3.Location = New System.Drawing.Point(298, 68)
        Me.txtBeforeRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber3.MaxLength = 1
        Me.txtBeforeRegistNumber3.Name = "txtBeforeRegistNumber3"
        Me.txtBeforeRegistNumber3.ReadOnly = True
        Me.txtBeforeRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtBeforeRegistNumber3.TabIndex = 622
        Me.txtBeforeRegistNumber3.TabStop = False
        '
        'txtBeforeRegistNumber2
        '
        Me.txtBeforeRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber2.Location = New System.Drawing.Point(186, 68)
        Me.txtBeforeRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber2.MaxLength = 6
        Me.txtBeforeRegistNumber2.Name = "txtBeforeRegistNumber2"
        Me.txtBeforeRegistNumber2.ReadOnly = True
        Me.txtBeforeRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtBeforeRegistNumber2.TabIndex = 621
        Me.txtBeforeRegistNumber2.TabStop = False
        '
        'txtBeforeRegistNumber1
        '
        Me.txtBeforeRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber1.Location = New System.Drawing.Point(125, 68)
        Me.txtBeforeRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber1.MaxLength = 2
        Me.txtBeforeRegistNumber1.Name = "txtBeforeRegistNumber1"
        Me.txtBeforeRegistNumber1.ReadOnly = True
        Me.txtBeforeRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtBeforeRegistNumber1.TabIndex = 620
        Me.txtBeforeRegistNumber1.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(8, 158)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 22)
        Me.Label16.TabIndex = 617
        Me.Label16.Text = "生年月日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(8, 98)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 22)
        Me.Label15.TabIndex = 619
        Me.Label15.Text = "フリガナ"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(8, 68)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(128, 22)
        Me.Label18.TabIndex = 618
        Me.Label18.Text = "登録番号"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAfterBirthday
        '
        Me.txtAfterBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterBirthday.Location = New System.Drawing.Point(158, 198)
        Me.txtAfterBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAfterBirthday.MaxLength = 11
        Me.txtAfterBirthday.Name = "txtAfterBirthday"
        Me.txtAfterBirthday.ReadOnly = True
        Me.txtAfterBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtAfterBirthday.TabIndex = 621
        Me.txtAfterBirthday.TabStop = False
        Me.txtAfterBirthday.Tag = ""
        Me.txtAfterBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAftDaihyouNMKana
        '
        Me.txtAftDaihyouNMKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAftDaihyouNMKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAftDaihyouNMKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtAftDaihyouNMKana.Location = New System.Drawing.Point(158, 139)
        Me.txtAftDaihyouNMKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAftDaihyouNMKana.MaxLength = 20
        Me.txtAftDaihyouNMKana.Name = "txtAftDaihyouNMKana"
        Me.txtAftDaihyouNMKana.ReadOnly = True
        Me.txtAftDaihyouNMKana.Size = New System.Drawing.Size(164, 22)
        Me.txtAftDaihyouNMKana.TabIndex = 620
        Me.txtAftDaihyouNMKana.TabStop = False
        Me.txtAftDaihyouNMKana.Tag = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(308, 106)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 28)
        Me.Label17.TabIndex = 619
        Me.Label17.Text = "-"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(199, 106)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 28)
        Me.Label21.TabIndex = 618
        Me.Label21.Text = "-"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAfterRegistNumber3
        '
        Me.txtAfterRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber3.Location = New System.Drawing.Point(331, 108)
        Me.txtAfterRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber3.MaxLength = 1
        Me.txtAfterRegistNumber3.Name = "txtAfterRegistNumber3"
        Me.txtAfterRegistNumber3.ReadOnly = True
        Me.txtAfterRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtAfterRegistNumber3.TabIndex = 617
        Me.txtAfterRegistNumber3.TabStop = False
        '
        'txtAfterRegistNumber2
        '
        Me.txtAfterRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber2.Location = New System.Drawing.Point(219, 108)
        Me.txtAfterRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber2.MaxLength = 6
        Me.txtAfterRegistNumber2.Name = "txtAfterRegistNumber2"
        Me.txtAfterRegistNumber2.ReadOnly = True
        Me.txtAfterRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtAfterRegistNumber2.TabIndex = 616
        Me.txtAfterRegistNumber2.TabStop = False
        '
        'txtAfterRegistNumber1
        '
        Me.txtAfterRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber1.Location = New System.Drawing.Point(158, 108)
        Me.txtAfterRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber1.MaxLength = 2
        Me.txtAfterRegistNumber1.Name = "txtAfterRegistNumber1"
        Me.txtAfterRegistNumber1.ReadOnly = True
        Me.txtAfterRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtAfterRegistNumber1.TabIndex = 615
        Me.txtAfterRegistNumber1.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(41, 198)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 22)
        Me.Label9.TabIndex = 614
        Me.Label9.Text = "生年月日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(41, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 22)
        Me.Label5.TabIndex = 613
        Me.Label5.Text = "フリガナ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(41, 108)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 612
        Me.Label7.Text = "登録番号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(23, 296)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 2)
        Me.Label12.TabIndex = 626
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(21, 244)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 54)
        Me.Label11.TabIndex = 625
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 231)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 24)
        Me.Label10.TabIndex = 624
        Me.Label10.Text = "▲"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(36, 246)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 193)
        Me.Label6.TabIndex = 623
        Me.Label6.Text = "変更前"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(11, 40)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 190)
        Me.Label13.TabIndex = 622
        Me.Label13.Text = "変更後"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNewModDocSubDaihyou
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(464, 491)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtAfterBirthday)
        Me.Controls.Add(Me.txtAftDaihyouNMKana)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtAfterRegistNumber3)
        Me.Controls.Add(Me.txtAfterRegistNumber2)
        Me.Controls.Add(Me.txtAfterRegistNumber1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDaihyoStaffCDBef)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtSubmit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panModContent)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewModDocSubDaihyou"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "代表者"
        Me.panModContent.ResumeLayout(False)
        Me.panModContent.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDaihyoStaffCDBef As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbAftDaihyouExecutive As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbAftDaihyouNM As System.Windows.Forms.ComboBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents TxtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtSubmit As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDaihyouNM As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbDaihyouExecutive As System.Windows.Forms.ComboBox
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents TxtBefDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panModContent As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtAfterBirthday As System.Windows.Forms.TextBox
    Friend WithEvents txtAftDaihyouNMKana As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAfterRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeBirthday As System.Windows.Forms.TextBox
    Friend WithEvents txtBefDaihyouNMKana As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
