<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDocSubTrading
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
        Me.cmbExecutiveRetireStaffCD = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbOfficeNM = New System.Windows.Forms.ComboBox()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblExecutiveRetireStaff = New System.Windows.Forms.Label()
        Me.cmbExecutiveStaffCD = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSearchRetireStaff = New System.Windows.Forms.Button()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtAfterBirthday = New System.Windows.Forms.TextBox()
        Me.txtAfterExecutiveStaffKana = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtAfterRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtAfterRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtAfterRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtBefDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtBeforeBirthday = New System.Windows.Forms.TextBox()
        Me.txtBeforeExecutiveStaffKana = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtBeforeRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbExecutiveRetireStaffCD
        '
        Me.cmbExecutiveRetireStaffCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExecutiveRetireStaffCD.FormattingEnabled = True
        Me.cmbExecutiveRetireStaffCD.Location = New System.Drawing.Point(130, 93)
        Me.cmbExecutiveRetireStaffCD.Name = "cmbExecutiveRetireStaffCD"
        Me.cmbExecutiveRetireStaffCD.Size = New System.Drawing.Size(211, 23)
        Me.cmbExecutiveRetireStaffCD.TabIndex = 6
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(11, 93)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(142, 22)
        Me.Label19.TabIndex = 589
        Me.Label19.Text = "専任取引士"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(11, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 22)
        Me.Label4.TabIndex = 587
        Me.Label4.Text = "変更対象の事務所"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbOfficeNM
        '
        Me.cmbOfficeNM.DisplayMember = "OfficeNM"
        Me.cmbOfficeNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOfficeNM.FormattingEnabled = True
        Me.cmbOfficeNM.Location = New System.Drawing.Point(163, 10)
        Me.cmbOfficeNM.Name = "cmbOfficeNM"
        Me.cmbOfficeNM.Size = New System.Drawing.Size(277, 23)
        Me.cmbOfficeNM.TabIndex = 1
        Me.cmbOfficeNM.ValueMember = "OfficeCD"
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(130, 8)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 2
        Me.txtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(11, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 22)
        Me.Label43.TabIndex = 597
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(397, 425)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(295, 425)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblExecutiveRetireStaff
        '
        Me.lblExecutiveRetireStaff.Location = New System.Drawing.Point(11, 95)
        Me.lblExecutiveRetireStaff.Name = "lblExecutiveRetireStaff"
        Me.lblExecutiveRetireStaff.Size = New System.Drawing.Size(142, 22)
        Me.lblExecutiveRetireStaff.TabIndex = 594
        Me.lblExecutiveRetireStaff.Text = "専任取引士"
        Me.lblExecutiveRetireStaff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbExecutiveStaffCD
        '
        Me.cmbExecutiveStaffCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExecutiveStaffCD.FormattingEnabled = True
        Me.cmbExecutiveStaffCD.Location = New System.Drawing.Point(130, 95)
        Me.cmbExecutiveStaffCD.Name = "cmbExecutiveStaffCD"
        Me.cmbExecutiveStaffCD.Size = New System.Drawing.Size(211, 23)
        Me.cmbExecutiveStaffCD.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(130, 116)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(252, 22)
        Me.Label2.TabIndex = 600
        Me.Label2.Text = "※退任の場合は未選択にしてください"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(130, 115)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(252, 22)
        Me.Label1.TabIndex = 599
        Me.Label1.Text = "※就任の場合は未選択にしてください"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearchRetireStaff
        '
        Me.btnSearchRetireStaff.Location = New System.Drawing.Point(349, 89)
        Me.btnSearchRetireStaff.Name = "btnSearchRetireStaff"
        Me.btnSearchRetireStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchRetireStaff.TabIndex = 7
        Me.btnSearchRetireStaff.Text = "検索"
        Me.btnSearchRetireStaff.UseVisualStyleBackColor = True
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(349, 91)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 4
        Me.btnSearchStaff.Text = "検索"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtAfterBirthday)
        Me.Panel1.Controls.Add(Me.txtAfterExecutiveStaffKana)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.txtAfterRegistNumber3)
        Me.Panel1.Controls.Add(Me.txtAfterRegistNumber2)
        Me.Panel1.Controls.Add(Me.txtAfterRegistNumber1)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cmbExecutiveStaffCD)
        Me.Panel1.Controls.Add(Me.lblExecutiveRetireStaff)
        Me.Panel1.Controls.Add(Me.btnSearchStaff)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtModDate)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Location = New System.Drawing.Point(32, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(463, 175)
        Me.Panel1.TabIndex = 10
        Me.Panel1.TabStop = True
        '
        'txtAfterBirthday
        '
        Me.txtAfterBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterBirthday.Location = New System.Drawing.Point(130, 144)
        Me.txtAfterBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAfterBirthday.MaxLength = 11
        Me.txtAfterBirthday.Name = "txtAfterBirthday"
        Me.txtAfterBirthday.ReadOnly = True
        Me.txtAfterBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtAfterBirthday.TabIndex = 631
        Me.txtAfterBirthday.TabStop = False
        Me.txtAfterBirthday.Tag = ""
        Me.txtAfterBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAfterExecutiveStaffKana
        '
        Me.txtAfterExecutiveStaffKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterExecutiveStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterExecutiveStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtAfterExecutiveStaffKana.Location = New System.Drawing.Point(130, 67)
        Me.txtAfterExecutiveStaffKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAfterExecutiveStaffKana.MaxLength = 20
        Me.txtAfterExecutiveStaffKana.Name = "txtAfterExecutiveStaffKana"
        Me.txtAfterExecutiveStaffKana.ReadOnly = True
        Me.txtAfterExecutiveStaffKana.Size = New System.Drawing.Size(164, 22)
        Me.txtAfterExecutiveStaffKana.TabIndex = 630
        Me.txtAfterExecutiveStaffKana.TabStop = False
        Me.txtAfterExecutiveStaffKana.Tag = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(280, 35)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 28)
        Me.Label17.TabIndex = 629
        Me.Label17.Text = "-"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(171, 35)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 28)
        Me.Label21.TabIndex = 628
        Me.Label21.Text = "-"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAfterRegistNumber3
        '
        Me.txtAfterRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber3.Location = New System.Drawing.Point(303, 37)
        Me.txtAfterRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber3.MaxLength = 1
        Me.txtAfterRegistNumber3.Name = "txtAfterRegistNumber3"
        Me.txtAfterRegistNumber3.ReadOnly = True
        Me.txtAfterRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtAfterRegistNumber3.TabIndex = 627
        Me.txtAfterRegistNumber3.TabStop = False
        '
        'txtAfterRegistNumber2
        '
        Me.txtAfterRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber2.Location = New System.Drawing.Point(191, 37)
        Me.txtAfterRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber2.MaxLength = 6
        Me.txtAfterRegistNumber2.Name = "txtAfterRegistNumber2"
        Me.txtAfterRegistNumber2.ReadOnly = True
        Me.txtAfterRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtAfterRegistNumber2.TabIndex = 626
        Me.txtAfterRegistNumber2.TabStop = False
        '
        'txtAfterRegistNumber1
        '
        Me.txtAfterRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber1.Location = New System.Drawing.Point(130, 37)
        Me.txtAfterRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber1.MaxLength = 2
        Me.txtAfterRegistNumber1.Name = "txtAfterRegistNumber1"
        Me.txtAfterRegistNumber1.ReadOnly = True
        Me.txtAfterRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtAfterRegistNumber1.TabIndex = 625
        Me.txtAfterRegistNumber1.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(11, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 22)
        Me.Label9.TabIndex = 624
        Me.Label9.Text = "生年月日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(11, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 623
        Me.Label8.Text = "フリガナ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(11, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 622
        Me.Label7.Text = "登録番号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtBefDate
        '
        Me.TxtBefDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBefDate.Location = New System.Drawing.Point(130, 6)
        Me.TxtBefDate.MaxLength = 11
        Me.TxtBefDate.Name = "TxtBefDate"
        Me.TxtBefDate.Size = New System.Drawing.Size(132, 22)
        Me.TxtBefDate.TabIndex = 5
        Me.TxtBefDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 22)
        Me.Label3.TabIndex = 604
        Me.Label3.Text = "変更年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtBeforeBirthday)
        Me.Panel2.Controls.Add(Me.txtBeforeExecutiveStaffKana)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.txtBeforeRegistNumber3)
        Me.Panel2.Controls.Add(Me.txtBeforeRegistNumber2)
        Me.Panel2.Controls.Add(Me.txtBeforeRegistNumber1)
        Me.Panel2.Controls.Add(Me.Label16)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.TxtBefDate)
        Me.Panel2.Controls.Add(Me.cmbExecutiveRetireStaffCD)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnSearchRetireStaff)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Location = New System.Drawing.Point(57, 236)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(438, 175)
        Me.Panel2.TabIndex = 20
        Me.Panel2.TabStop = True
        '
        'txtBeforeBirthday
        '
        Me.txtBeforeBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeBirthday.Location = New System.Drawing.Point(130, 141)
        Me.txtBeforeBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeBirthday.MaxLength = 11
        Me.txtBeforeBirthday.Name = "txtBeforeBirthday"
        Me.txtBeforeBirthday.ReadOnly = True
        Me.txtBeforeBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtBeforeBirthday.TabIndex = 636
        Me.txtBeforeBirthday.TabStop = False
        Me.txtBeforeBirthday.Tag = ""
        Me.txtBeforeBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBeforeExecutiveStaffKana
        '
        Me.txtBeforeExecutiveStaffKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeExecutiveStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeExecutiveStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeExecutiveStaffKana.Location = New System.Drawing.Point(130, 64)
        Me.txtBeforeExecutiveStaffKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeExecutiveStaffKana.MaxLength = 20
        Me.txtBeforeExecutiveStaffKana.Name = "txtBeforeExecutiveStaffKana"
        Me.txtBeforeExecutiveStaffKana.ReadOnly = True
        Me.txtBeforeExecutiveStaffKana.Size = New System.Drawing.Size(164, 22)
        Me.txtBeforeExecutiveStaffKana.TabIndex = 635
        Me.txtBeforeExecutiveStaffKana.TabStop = False
        Me.txtBeforeExecutiveStaffKana.Tag = ""
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(280, 34)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 28)
        Me.Label22.TabIndex = 634
        Me.Label22.Text = "-"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(171, 34)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(19, 28)
        Me.Label23.TabIndex = 633
        Me.Label23.Text = "-"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeforeRegistNumber3
        '
        Me.txtBeforeRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber3.Location = New System.Drawing.Point(303, 36)
        Me.txtBeforeRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber3.MaxLength = 1
        Me.txtBeforeRegistNumber3.Name = "txtBeforeRegistNumber3"
        Me.txtBeforeRegistNumber3.ReadOnly = True
        Me.txtBeforeRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtBeforeRegistNumber3.TabIndex = 632
        Me.txtBeforeRegistNumber3.TabStop = False
        '
        'txtBeforeRegistNumber2
        '
        Me.txtBeforeRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber2.Location = New System.Drawing.Point(191, 36)
        Me.txtBeforeRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber2.MaxLength = 6
        Me.txtBeforeRegistNumber2.Name = "txtBeforeRegistNumber2"
        Me.txtBeforeRegistNumber2.ReadOnly = True
        Me.txtBeforeRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtBeforeRegistNumber2.TabIndex = 631
        Me.txtBeforeRegistNumber2.TabStop = False
        '
        'txtBeforeRegistNumber1
        '
        Me.txtBeforeRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber1.Location = New System.Drawing.Point(130, 36)
        Me.txtBeforeRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber1.MaxLength = 2
        Me.txtBeforeRegistNumber1.Name = "txtBeforeRegistNumber1"
        Me.txtBeforeRegistNumber1.ReadOnly = True
        Me.txtBeforeRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtBeforeRegistNumber1.TabIndex = 630
        Me.txtBeforeRegistNumber1.TabStop = False
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(11, 141)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 22)
        Me.Label16.TabIndex = 627
        Me.Label16.Text = "生年月日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(11, 64)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 22)
        Me.Label13.TabIndex = 629
        Me.Label13.Text = "フリガナ"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(11, 36)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 22)
        Me.Label14.TabIndex = 628
        Me.Label14.Text = "登録番号"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(23, 286)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 2)
        Me.Label12.TabIndex = 611
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(21, 234)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 54)
        Me.Label11.TabIndex = 610
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 221)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 24)
        Me.Label10.TabIndex = 609
        Me.Label10.Text = "▲"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(36, 236)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 175)
        Me.Label6.TabIndex = 608
        Me.Label6.Text = "変更前"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 175)
        Me.Label5.TabIndex = 607
        Me.Label5.Text = "変更後"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNewModDocSubTrading
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(509, 466)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbOfficeNM)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewModDocSubTrading"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "専任の取引士"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbExecutiveRetireStaffCD As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbOfficeNM As System.Windows.Forms.ComboBox
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents lblExecutiveRetireStaff As System.Windows.Forms.Label
    Friend WithEvents cmbExecutiveStaffCD As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearchRetireStaff As System.Windows.Forms.Button
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtBefDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtAfterBirthday As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterExecutiveStaffKana As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAfterRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeBirthday As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeExecutiveStaffKana As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
