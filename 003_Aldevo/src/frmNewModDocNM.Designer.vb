<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDocNM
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
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtSubmit = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtStaffNM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtStaffKana = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmbStaffNM = New System.Windows.Forms.ComboBox()
        Me.radDaihyo = New System.Windows.Forms.RadioButton()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.radTrading = New System.Windows.Forms.RadioButton()
        Me.radEmployee = New System.Windows.Forms.RadioButton()
        Me.radExecutive = New System.Windows.Forms.RadioButton()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.lblPrintSort = New System.Windows.Forms.Label()
        Me.txtPrintSort = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtAfterExecutiveNM = New System.Windows.Forms.TextBox()
        Me.txtAfterBirthday = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtAfterRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtAfterRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtAfterRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtBeforeExecutiveNM = New System.Windows.Forms.TextBox()
        Me.txtBeforeBirthday = New System.Windows.Forms.TextBox()
        Me.txtBeforeStaffKana = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtBeforeRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(324, 485)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(428, 485)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(144, 105)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 5
        Me.txtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(11, 105)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 22)
        Me.Label43.TabIndex = 37
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubmit
        '
        Me.txtSubmit.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubmit.Location = New System.Drawing.Point(144, 10)
        Me.txtSubmit.MaxLength = 20
        Me.txtSubmit.Name = "txtSubmit"
        Me.txtSubmit.Size = New System.Drawing.Size(132, 22)
        Me.txtSubmit.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 22)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "届出事項"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(22, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 22)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "変更する職員"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStaffNM
        '
        Me.txtStaffNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtStaffNM.Location = New System.Drawing.Point(147, 98)
        Me.txtStaffNM.MaxLength = 20
        Me.txtStaffNM.Name = "txtStaffNM"
        Me.txtStaffNM.Size = New System.Drawing.Size(202, 22)
        Me.txtStaffNM.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 22)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "変更後の名前"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStaffKana
        '
        Me.txtStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtStaffKana.Location = New System.Drawing.Point(147, 68)
        Me.txtStaffKana.MaxLength = 20
        Me.txtStaffKana.Name = "txtStaffKana"
        Me.txtStaffKana.Size = New System.Drawing.Size(202, 22)
        Me.txtStaffKana.TabIndex = 6
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(16, 68)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 22)
        Me.Label22.TabIndex = 31
        Me.Label22.Text = "フリガナ"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStaffNM
        '
        Me.cmbStaffNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaffNM.FormattingEnabled = True
        Me.cmbStaffNM.Location = New System.Drawing.Point(153, 98)
        Me.cmbStaffNM.Name = "cmbStaffNM"
        Me.cmbStaffNM.Size = New System.Drawing.Size(202, 23)
        Me.cmbStaffNM.TabIndex = 8
        '
        'radDaihyo
        '
        Me.radDaihyo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radDaihyo.Location = New System.Drawing.Point(62, 3)
        Me.radDaihyo.Name = "radDaihyo"
        Me.radDaihyo.Size = New System.Drawing.Size(173, 22)
        Me.radDaihyo.TabIndex = 4
        Me.radDaihyo.TabStop = True
        Me.radDaihyo.Text = "代表又は個人"
        Me.radDaihyo.UseVisualStyleBackColor = True
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.radTrading)
        Me.panFullTimeFlg.Controls.Add(Me.radEmployee)
        Me.panFullTimeFlg.Controls.Add(Me.radExecutive)
        Me.panFullTimeFlg.Controls.Add(Me.radDaihyo)
        Me.panFullTimeFlg.Controls.Add(Me.cmdCancel)
        Me.panFullTimeFlg.Location = New System.Drawing.Point(11, 65)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(515, 30)
        Me.panFullTimeFlg.TabIndex = 3
        '
        'radTrading
        '
        Me.radTrading.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radTrading.Location = New System.Drawing.Point(390, 3)
        Me.radTrading.Name = "radTrading"
        Me.radTrading.Size = New System.Drawing.Size(115, 22)
        Me.radTrading.TabIndex = 4
        Me.radTrading.TabStop = True
        Me.radTrading.Text = "専任の取引士"
        Me.radTrading.UseVisualStyleBackColor = True
        '
        'radEmployee
        '
        Me.radEmployee.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radEmployee.Location = New System.Drawing.Point(179, 3)
        Me.radEmployee.Name = "radEmployee"
        Me.radEmployee.Size = New System.Drawing.Size(220, 22)
        Me.radEmployee.TabIndex = 4
        Me.radEmployee.TabStop = True
        Me.radEmployee.Text = "政令第2条の2で定める使用人"
        Me.radEmployee.UseVisualStyleBackColor = True
        '
        'radExecutive
        '
        Me.radExecutive.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radExecutive.Location = New System.Drawing.Point(3, 2)
        Me.radExecutive.Name = "radExecutive"
        Me.radExecutive.Size = New System.Drawing.Size(58, 22)
        Me.radExecutive.TabIndex = 4
        Me.radExecutive.TabStop = True
        Me.radExecutive.Text = "役員"
        Me.radExecutive.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(-1, 136)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(98, 30)
        Me.cmdCancel.TabIndex = 104
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 22)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "職員属性"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(363, 93)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 9
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'lblPrintSort
        '
        Me.lblPrintSort.Location = New System.Drawing.Point(322, 10)
        Me.lblPrintSort.Name = "lblPrintSort"
        Me.lblPrintSort.Size = New System.Drawing.Size(108, 22)
        Me.lblPrintSort.TabIndex = 596
        Me.lblPrintSort.Text = "印刷順"
        Me.lblPrintSort.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrintSort
        '
        Me.txtPrintSort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPrintSort.Location = New System.Drawing.Point(446, 11)
        Me.txtPrintSort.MaxLength = 20
        Me.txtPrintSort.Name = "txtPrintSort"
        Me.txtPrintSort.Size = New System.Drawing.Size(80, 22)
        Me.txtPrintSort.TabIndex = 2
        '
        'Label19
        '
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label19.Location = New System.Drawing.Point(21, 309)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(2, 54)
        Me.Label19.TabIndex = 657
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label20
        '
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Location = New System.Drawing.Point(23, 361)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(10, 2)
        Me.Label20.TabIndex = 658
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Gray
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(36, 311)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(22, 160)
        Me.Label24.TabIndex = 655
        Me.Label24.Text = "変更前"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label32
        '
        Me.Label32.Location = New System.Drawing.Point(13, 296)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 24)
        Me.Label32.TabIndex = 656
        Me.Label32.Text = "▲"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtAfterExecutiveNM)
        Me.Panel2.Controls.Add(Me.txtAfterBirthday)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.Label35)
        Me.Panel2.Controls.Add(Me.txtAfterRegistNumber3)
        Me.Panel2.Controls.Add(Me.txtAfterRegistNumber2)
        Me.Panel2.Controls.Add(Me.txtAfterRegistNumber1)
        Me.Panel2.Controls.Add(Me.Label36)
        Me.Panel2.Controls.Add(Me.Label37)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.txtStaffKana)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.txtStaffNM)
        Me.Panel2.Location = New System.Drawing.Point(32, 135)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(494, 160)
        Me.Panel2.TabIndex = 10
        Me.Panel2.TabStop = True
        '
        'txtAfterExecutiveNM
        '
        Me.txtAfterExecutiveNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterExecutiveNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterExecutiveNM.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtAfterExecutiveNM.Location = New System.Drawing.Point(147, 8)
        Me.txtAfterExecutiveNM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAfterExecutiveNM.MaxLength = 20
        Me.txtAfterExecutiveNM.Name = "txtAfterExecutiveNM"
        Me.txtAfterExecutiveNM.ReadOnly = True
        Me.txtAfterExecutiveNM.Size = New System.Drawing.Size(164, 22)
        Me.txtAfterExecutiveNM.TabIndex = 619
        Me.txtAfterExecutiveNM.TabStop = False
        Me.txtAfterExecutiveNM.Tag = ""
        '
        'txtAfterBirthday
        '
        Me.txtAfterBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterBirthday.Location = New System.Drawing.Point(147, 127)
        Me.txtAfterBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAfterBirthday.MaxLength = 11
        Me.txtAfterBirthday.Name = "txtAfterBirthday"
        Me.txtAfterBirthday.ReadOnly = True
        Me.txtAfterBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtAfterBirthday.TabIndex = 611
        Me.txtAfterBirthday.TabStop = False
        Me.txtAfterBirthday.Tag = ""
        Me.txtAfterBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label33
        '
        Me.Label33.Location = New System.Drawing.Point(16, 8)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(128, 22)
        Me.Label33.TabIndex = 618
        Me.Label33.Text = "役職名"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label34.Location = New System.Drawing.Point(297, 36)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(19, 28)
        Me.Label34.TabIndex = 609
        Me.Label34.Text = "-"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label35.Location = New System.Drawing.Point(188, 36)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(19, 28)
        Me.Label35.TabIndex = 608
        Me.Label35.Text = "-"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAfterRegistNumber3
        '
        Me.txtAfterRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber3.Location = New System.Drawing.Point(320, 38)
        Me.txtAfterRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber3.MaxLength = 1
        Me.txtAfterRegistNumber3.Name = "txtAfterRegistNumber3"
        Me.txtAfterRegistNumber3.ReadOnly = True
        Me.txtAfterRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtAfterRegistNumber3.TabIndex = 607
        Me.txtAfterRegistNumber3.TabStop = False
        '
        'txtAfterRegistNumber2
        '
        Me.txtAfterRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber2.Location = New System.Drawing.Point(208, 38)
        Me.txtAfterRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber2.MaxLength = 6
        Me.txtAfterRegistNumber2.Name = "txtAfterRegistNumber2"
        Me.txtAfterRegistNumber2.ReadOnly = True
        Me.txtAfterRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtAfterRegistNumber2.TabIndex = 606
        Me.txtAfterRegistNumber2.TabStop = False
        '
        'txtAfterRegistNumber1
        '
        Me.txtAfterRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber1.Location = New System.Drawing.Point(147, 38)
        Me.txtAfterRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber1.MaxLength = 2
        Me.txtAfterRegistNumber1.Name = "txtAfterRegistNumber1"
        Me.txtAfterRegistNumber1.ReadOnly = True
        Me.txtAfterRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtAfterRegistNumber1.TabIndex = 605
        Me.txtAfterRegistNumber1.TabStop = False
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(16, 127)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(128, 22)
        Me.Label36.TabIndex = 604
        Me.Label36.Text = "生年月日"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(16, 38)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(128, 22)
        Me.Label37.TabIndex = 602
        Me.Label37.Text = "登録番号"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.txtBeforeExecutiveNM)
        Me.Panel3.Controls.Add(Me.txtBeforeBirthday)
        Me.Panel3.Controls.Add(Me.txtBeforeStaffKana)
        Me.Panel3.Controls.Add(Me.Label38)
        Me.Panel3.Controls.Add(Me.Label39)
        Me.Panel3.Controls.Add(Me.txtBeforeRegistNumber3)
        Me.Panel3.Controls.Add(Me.txtBeforeRegistNumber2)
        Me.Panel3.Controls.Add(Me.btnSearchStaff)
        Me.Panel3.Controls.Add(Me.txtBeforeRegistNumber1)
        Me.Panel3.Controls.Add(Me.Label40)
        Me.Panel3.Controls.Add(Me.Label41)
        Me.Panel3.Controls.Add(Me.Label42)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.cmbStaffNM)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Location = New System.Drawing.Point(57, 311)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(469, 160)
        Me.Panel3.TabIndex = 20
        Me.Panel3.TabStop = True
        '
        'txtBeforeExecutiveNM
        '
        Me.txtBeforeExecutiveNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeExecutiveNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeExecutiveNM.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeExecutiveNM.Location = New System.Drawing.Point(153, 8)
        Me.txtBeforeExecutiveNM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeExecutiveNM.MaxLength = 20
        Me.txtBeforeExecutiveNM.Name = "txtBeforeExecutiveNM"
        Me.txtBeforeExecutiveNM.ReadOnly = True
        Me.txtBeforeExecutiveNM.Size = New System.Drawing.Size(164, 22)
        Me.txtBeforeExecutiveNM.TabIndex = 617
        Me.txtBeforeExecutiveNM.TabStop = False
        Me.txtBeforeExecutiveNM.Tag = ""
        '
        'txtBeforeBirthday
        '
        Me.txtBeforeBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeBirthday.Location = New System.Drawing.Point(153, 127)
        Me.txtBeforeBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeBirthday.MaxLength = 11
        Me.txtBeforeBirthday.Name = "txtBeforeBirthday"
        Me.txtBeforeBirthday.ReadOnly = True
        Me.txtBeforeBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtBeforeBirthday.TabIndex = 616
        Me.txtBeforeBirthday.TabStop = False
        Me.txtBeforeBirthday.Tag = ""
        Me.txtBeforeBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBeforeStaffKana
        '
        Me.txtBeforeStaffKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeStaffKana.Location = New System.Drawing.Point(153, 68)
        Me.txtBeforeStaffKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeStaffKana.MaxLength = 20
        Me.txtBeforeStaffKana.Name = "txtBeforeStaffKana"
        Me.txtBeforeStaffKana.ReadOnly = True
        Me.txtBeforeStaffKana.Size = New System.Drawing.Size(202, 22)
        Me.txtBeforeStaffKana.TabIndex = 615
        Me.txtBeforeStaffKana.TabStop = False
        Me.txtBeforeStaffKana.Tag = ""
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label38.Location = New System.Drawing.Point(303, 36)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(19, 28)
        Me.Label38.TabIndex = 614
        Me.Label38.Text = "-"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label39.Location = New System.Drawing.Point(194, 36)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(19, 28)
        Me.Label39.TabIndex = 613
        Me.Label39.Text = "-"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeforeRegistNumber3
        '
        Me.txtBeforeRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber3.Location = New System.Drawing.Point(326, 38)
        Me.txtBeforeRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber3.MaxLength = 1
        Me.txtBeforeRegistNumber3.Name = "txtBeforeRegistNumber3"
        Me.txtBeforeRegistNumber3.ReadOnly = True
        Me.txtBeforeRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtBeforeRegistNumber3.TabIndex = 612
        Me.txtBeforeRegistNumber3.TabStop = False
        '
        'txtBeforeRegistNumber2
        '
        Me.txtBeforeRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber2.Location = New System.Drawing.Point(214, 38)
        Me.txtBeforeRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber2.MaxLength = 6
        Me.txtBeforeRegistNumber2.Name = "txtBeforeRegistNumber2"
        Me.txtBeforeRegistNumber2.ReadOnly = True
        Me.txtBeforeRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtBeforeRegistNumber2.TabIndex = 611
        Me.txtBeforeRegistNumber2.TabStop = False
        '
        'txtBeforeRegistNumber1
        '
        Me.txtBeforeRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber1.Location = New System.Drawing.Point(153, 38)
        Me.txtBeforeRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber1.MaxLength = 2
        Me.txtBeforeRegistNumber1.Name = "txtBeforeRegistNumber1"
        Me.txtBeforeRegistNumber1.ReadOnly = True
        Me.txtBeforeRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtBeforeRegistNumber1.TabIndex = 610
        Me.txtBeforeRegistNumber1.TabStop = False
        '
        'Label40
        '
        Me.Label40.Location = New System.Drawing.Point(22, 127)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(128, 22)
        Me.Label40.TabIndex = 605
        Me.Label40.Text = "生年月日"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label41
        '
        Me.Label41.Location = New System.Drawing.Point(22, 68)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(128, 22)
        Me.Label41.TabIndex = 606
        Me.Label41.Text = "フリガナ"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label42
        '
        Me.Label42.Location = New System.Drawing.Point(22, 38)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(128, 22)
        Me.Label42.TabIndex = 605
        Me.Label42.Text = "登録番号"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label44
        '
        Me.Label44.Location = New System.Drawing.Point(22, 8)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(128, 22)
        Me.Label44.TabIndex = 604
        Me.Label44.Text = "役職名"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Gray
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(11, 135)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(22, 160)
        Me.Label25.TabIndex = 653
        Me.Label25.Text = "変更後"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNewModDocNM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(539, 526)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.lblPrintSort)
        Me.Controls.Add(Me.txtPrintSort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.txtSubmit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewModDocNM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "氏名"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtSubmit As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtStaffNM As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtStaffKana As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmbStaffNM As System.Windows.Forms.ComboBox
    Friend WithEvents radDaihyo As System.Windows.Forms.RadioButton
    Friend WithEvents panFullTimeFlg As System.Windows.Forms.Panel
    Friend WithEvents radTrading As System.Windows.Forms.RadioButton
    Friend WithEvents radEmployee As System.Windows.Forms.RadioButton
    Friend WithEvents radExecutive As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents lblPrintSort As System.Windows.Forms.Label
    Friend WithEvents txtPrintSort As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtAfterExecutiveNM As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterBirthday As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtAfterRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtBeforeExecutiveNM As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeBirthday As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeStaffKana As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
End Class
