<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDocSubExecutive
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbExecutiveStaffCD = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.panExecutiveTime = New System.Windows.Forms.Panel()
        Me.radExecutiveTime2 = New System.Windows.Forms.RadioButton()
        Me.radExecutiveTime1 = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panExecutive = New System.Windows.Forms.Panel()
        Me.radExecutive3 = New System.Windows.Forms.RadioButton()
        Me.radExecutive2 = New System.Windows.Forms.RadioButton()
        Me.radExecutive1 = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSubmit = New System.Windows.Forms.TextBox()
        Me.cmbAfterExecutiveNM = New System.Windows.Forms.ComboBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.TxtBefDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPrintSort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.panModContent = New System.Windows.Forms.Panel()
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
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBeforeExecutiveNM = New System.Windows.Forms.TextBox()
        Me.txtBeforeBirthday = New System.Windows.Forms.TextBox()
        Me.txtBeforeExecutiveStaffKana = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtBeforeRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtBeforeRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.lblExecutiveRetireStaff = New System.Windows.Forms.Label()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnSearchRetireStaff = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cmbExecutiveRetireStaffCD = New System.Windows.Forms.ComboBox()
        Me.panExecutiveTime.SuspendLayout()
        Me.panExecutive.SuspendLayout()
        Me.panModContent.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(49, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 22)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "役職名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbExecutiveStaffCD
        '
        Me.cmbExecutiveStaffCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExecutiveStaffCD.FormattingEnabled = True
        Me.cmbExecutiveStaffCD.Location = New System.Drawing.Point(180, 200)
        Me.cmbExecutiveStaffCD.Name = "cmbExecutiveStaffCD"
        Me.cmbExecutiveStaffCD.Size = New System.Drawing.Size(164, 23)
        Me.cmbExecutiveStaffCD.TabIndex = 6
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(11, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 22)
        Me.Label20.TabIndex = 28
        Me.Label20.Text = "変更の種類"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panExecutiveTime
        '
        Me.panExecutiveTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panExecutiveTime.Controls.Add(Me.radExecutiveTime2)
        Me.panExecutiveTime.Controls.Add(Me.radExecutiveTime1)
        Me.panExecutiveTime.Location = New System.Drawing.Point(180, 231)
        Me.panExecutiveTime.Name = "panExecutiveTime"
        Me.panExecutiveTime.Size = New System.Drawing.Size(148, 28)
        Me.panExecutiveTime.TabIndex = 8
        Me.panExecutiveTime.TabStop = True
        '
        'radExecutiveTime2
        '
        Me.radExecutiveTime2.Location = New System.Drawing.Point(70, 3)
        Me.radExecutiveTime2.Name = "radExecutiveTime2"
        Me.radExecutiveTime2.Size = New System.Drawing.Size(72, 20)
        Me.radExecutiveTime2.TabIndex = 8
        Me.radExecutiveTime2.TabStop = True
        Me.radExecutiveTime2.Text = "非常勤"
        Me.radExecutiveTime2.UseVisualStyleBackColor = True
        '
        'radExecutiveTime1
        '
        Me.radExecutiveTime1.Checked = True
        Me.radExecutiveTime1.Location = New System.Drawing.Point(6, 3)
        Me.radExecutiveTime1.Name = "radExecutiveTime1"
        Me.radExecutiveTime1.Size = New System.Drawing.Size(56, 20)
        Me.radExecutiveTime1.TabIndex = 7
        Me.radExecutiveTime1.TabStop = True
        Me.radExecutiveTime1.Text = "常勤"
        Me.radExecutiveTime1.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(49, 201)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(128, 22)
        Me.Label19.TabIndex = 30
        Me.Label19.Text = "就任する職員"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(49, 231)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 28)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "（常勤・非常勤）"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panExecutive
        '
        Me.panExecutive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panExecutive.Controls.Add(Me.radExecutive3)
        Me.panExecutive.Controls.Add(Me.radExecutive2)
        Me.panExecutive.Controls.Add(Me.radExecutive1)
        Me.panExecutive.Location = New System.Drawing.Point(108, 42)
        Me.panExecutive.Name = "panExecutive"
        Me.panExecutive.Size = New System.Drawing.Size(363, 28)
        Me.panExecutive.TabIndex = 3
        Me.panExecutive.TabStop = True
        '
        'radExecutive3
        '
        Me.radExecutive3.Location = New System.Drawing.Point(230, 4)
        Me.radExecutive3.Name = "radExecutive3"
        Me.radExecutive3.Size = New System.Drawing.Size(112, 20)
        Me.radExecutive3.TabIndex = 2
        Me.radExecutive3.Text = "役員の就退任"
        Me.radExecutive3.UseVisualStyleBackColor = True
        '
        'radExecutive2
        '
        Me.radExecutive2.Location = New System.Drawing.Point(122, 4)
        Me.radExecutive2.Name = "radExecutive2"
        Me.radExecutive2.Size = New System.Drawing.Size(100, 20)
        Me.radExecutive2.TabIndex = 1
        Me.radExecutive2.Text = "役員の退任"
        Me.radExecutive2.UseVisualStyleBackColor = True
        '
        'radExecutive1
        '
        Me.radExecutive1.Checked = True
        Me.radExecutive1.Location = New System.Drawing.Point(19, 4)
        Me.radExecutive1.Name = "radExecutive1"
        Me.radExecutive1.Size = New System.Drawing.Size(100, 20)
        Me.radExecutive1.TabIndex = 0
        Me.radExecutive1.TabStop = True
        Me.radExecutive1.Text = "役員の就任"
        Me.radExecutive1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(11, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(89, 22)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "届出事項"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSubmit
        '
        Me.txtSubmit.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubmit.Location = New System.Drawing.Point(108, 10)
        Me.txtSubmit.MaxLength = 20
        Me.txtSubmit.Name = "txtSubmit"
        Me.txtSubmit.Size = New System.Drawing.Size(153, 22)
        Me.txtSubmit.TabIndex = 1
        '
        'cmbAfterExecutiveNM
        '
        Me.cmbAfterExecutiveNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAfterExecutiveNM.FormattingEnabled = True
        Me.cmbAfterExecutiveNM.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.cmbAfterExecutiveNM.Location = New System.Drawing.Point(180, 113)
        Me.cmbAfterExecutiveNM.MaxLength = 40
        Me.cmbAfterExecutiveNM.Name = "cmbAfterExecutiveNM"
        Me.cmbAfterExecutiveNM.Size = New System.Drawing.Size(164, 23)
        Me.cmbAfterExecutiveNM.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(271, 497)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(373, 497)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'lblNote
        '
        Me.lblNote.Location = New System.Drawing.Point(33, 496)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(49, 22)
        Me.lblNote.TabIndex = 43
        Me.lblNote.Text = "区分"
        Me.lblNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNote.Visible = False
        '
        'txtNote
        '
        Me.txtNote.Enabled = False
        Me.txtNote.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtNote.Location = New System.Drawing.Point(67, 497)
        Me.txtNote.MaxLength = 20
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(30, 22)
        Me.txtNote.TabIndex = 44
        Me.txtNote.TabStop = False
        Me.txtNote.Visible = False
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(350, 197)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 7
        Me.btnSearchStaff.Text = "検索"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'TxtBefDate
        '
        Me.TxtBefDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBefDate.Location = New System.Drawing.Point(180, 84)
        Me.TxtBefDate.MaxLength = 11
        Me.TxtBefDate.Name = "TxtBefDate"
        Me.TxtBefDate.Size = New System.Drawing.Size(132, 22)
        Me.TxtBefDate.TabIndex = 4
        Me.TxtBefDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(49, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(111, 22)
        Me.Label2.TabIndex = 592
        Me.Label2.Text = "変更年月日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(311, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 22)
        Me.Label4.TabIndex = 594
        Me.Label4.Text = "印刷順"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrintSort
        '
        Me.txtPrintSort.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtPrintSort.Location = New System.Drawing.Point(395, 10)
        Me.txtPrintSort.MaxLength = 20
        Me.txtPrintSort.Name = "txtPrintSort"
        Me.txtPrintSort.Size = New System.Drawing.Size(76, 22)
        Me.txtPrintSort.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 220)
        Me.Label5.TabIndex = 596
        Me.Label5.Text = "変更後"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panModContent
        '
        Me.panModContent.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panModContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panModContent.Controls.Add(Me.txtAfterBirthday)
        Me.panModContent.Controls.Add(Me.txtAfterExecutiveStaffKana)
        Me.panModContent.Controls.Add(Me.Label17)
        Me.panModContent.Controls.Add(Me.Label21)
        Me.panModContent.Controls.Add(Me.txtAfterRegistNumber3)
        Me.panModContent.Controls.Add(Me.txtAfterRegistNumber2)
        Me.panModContent.Controls.Add(Me.txtAfterRegistNumber1)
        Me.panModContent.Controls.Add(Me.Label9)
        Me.panModContent.Controls.Add(Me.Label8)
        Me.panModContent.Controls.Add(Me.Label7)
        Me.panModContent.Location = New System.Drawing.Point(32, 76)
        Me.panModContent.Name = "panModContent"
        Me.panModContent.Size = New System.Drawing.Size(439, 220)
        Me.panModContent.TabIndex = 595
        Me.panModContent.TabStop = True
        '
        'txtAfterBirthday
        '
        Me.txtAfterBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterBirthday.Location = New System.Drawing.Point(147, 189)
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
        'txtAfterExecutiveStaffKana
        '
        Me.txtAfterExecutiveStaffKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterExecutiveStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterExecutiveStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtAfterExecutiveStaffKana.Location = New System.Drawing.Point(147, 96)
        Me.txtAfterExecutiveStaffKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAfterExecutiveStaffKana.MaxLength = 20
        Me.txtAfterExecutiveStaffKana.Name = "txtAfterExecutiveStaffKana"
        Me.txtAfterExecutiveStaffKana.ReadOnly = True
        Me.txtAfterExecutiveStaffKana.Size = New System.Drawing.Size(164, 22)
        Me.txtAfterExecutiveStaffKana.TabIndex = 610
        Me.txtAfterExecutiveStaffKana.TabStop = False
        Me.txtAfterExecutiveStaffKana.Tag = ""
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(297, 64)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 28)
        Me.Label17.TabIndex = 609
        Me.Label17.Text = "-"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label21.Location = New System.Drawing.Point(188, 64)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 28)
        Me.Label21.TabIndex = 608
        Me.Label21.Text = "-"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAfterRegistNumber3
        '
        Me.txtAfterRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAfterRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAfterRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAfterRegistNumber3.Location = New System.Drawing.Point(320, 66)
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
        Me.txtAfterRegistNumber2.Location = New System.Drawing.Point(208, 66)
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
        Me.txtAfterRegistNumber1.Location = New System.Drawing.Point(147, 66)
        Me.txtAfterRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtAfterRegistNumber1.MaxLength = 2
        Me.txtAfterRegistNumber1.Name = "txtAfterRegistNumber1"
        Me.txtAfterRegistNumber1.ReadOnly = True
        Me.txtAfterRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtAfterRegistNumber1.TabIndex = 605
        Me.txtAfterRegistNumber1.TabStop = False
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 189)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 22)
        Me.Label9.TabIndex = 604
        Me.Label9.Text = "生年月日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(16, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 603
        Me.Label8.Text = "フリガナ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 602
        Me.Label7.Text = "登録番号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(23, 362)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 2)
        Me.Label12.TabIndex = 601
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(21, 310)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 54)
        Me.Label11.TabIndex = 600
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 297)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 24)
        Me.Label10.TabIndex = 599
        Me.Label10.Text = "▲"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(36, 312)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 175)
        Me.Label6.TabIndex = 598
        Me.Label6.Text = "変更前"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtBeforeExecutiveNM)
        Me.Panel1.Controls.Add(Me.txtBeforeBirthday)
        Me.Panel1.Controls.Add(Me.txtBeforeExecutiveStaffKana)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.txtBeforeRegistNumber3)
        Me.Panel1.Controls.Add(Me.txtBeforeRegistNumber2)
        Me.Panel1.Controls.Add(Me.txtBeforeRegistNumber1)
        Me.Panel1.Controls.Add(Me.lblExecutiveRetireStaff)
        Me.Panel1.Controls.Add(Me.txtModDate)
        Me.Panel1.Controls.Add(Me.Label43)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.btnSearchRetireStaff)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Controls.Add(Me.cmbExecutiveRetireStaffCD)
        Me.Panel1.Location = New System.Drawing.Point(57, 312)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(414, 175)
        Me.Panel1.TabIndex = 10
        Me.Panel1.TabStop = True
        '
        'txtBeforeExecutiveNM
        '
        Me.txtBeforeExecutiveNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeExecutiveNM.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeExecutiveNM.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeExecutiveNM.Location = New System.Drawing.Point(153, 35)
        Me.txtBeforeExecutiveNM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeExecutiveNM.MaxLength = 20
        Me.txtBeforeExecutiveNM.Name = "txtBeforeExecutiveNM"
        Me.txtBeforeExecutiveNM.ReadOnly = True
        Me.txtBeforeExecutiveNM.Size = New System.Drawing.Size(164, 22)
        Me.txtBeforeExecutiveNM.TabIndex = 651
        Me.txtBeforeExecutiveNM.TabStop = False
        Me.txtBeforeExecutiveNM.Tag = ""
        '
        'txtBeforeBirthday
        '
        Me.txtBeforeBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeBirthday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeBirthday.Location = New System.Drawing.Point(153, 146)
        Me.txtBeforeBirthday.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeBirthday.MaxLength = 11
        Me.txtBeforeBirthday.Name = "txtBeforeBirthday"
        Me.txtBeforeBirthday.ReadOnly = True
        Me.txtBeforeBirthday.Size = New System.Drawing.Size(140, 22)
        Me.txtBeforeBirthday.TabIndex = 650
        Me.txtBeforeBirthday.TabStop = False
        Me.txtBeforeBirthday.Tag = ""
        Me.txtBeforeBirthday.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBeforeExecutiveStaffKana
        '
        Me.txtBeforeExecutiveStaffKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeExecutiveStaffKana.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeExecutiveStaffKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeExecutiveStaffKana.Location = New System.Drawing.Point(153, 90)
        Me.txtBeforeExecutiveStaffKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBeforeExecutiveStaffKana.MaxLength = 20
        Me.txtBeforeExecutiveStaffKana.Name = "txtBeforeExecutiveStaffKana"
        Me.txtBeforeExecutiveStaffKana.ReadOnly = True
        Me.txtBeforeExecutiveStaffKana.Size = New System.Drawing.Size(164, 22)
        Me.txtBeforeExecutiveStaffKana.TabIndex = 649
        Me.txtBeforeExecutiveStaffKana.TabStop = False
        Me.txtBeforeExecutiveStaffKana.Tag = ""
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label22.Location = New System.Drawing.Point(303, 60)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(19, 28)
        Me.Label22.TabIndex = 648
        Me.Label22.Text = "-"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label23.Location = New System.Drawing.Point(194, 60)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(19, 28)
        Me.Label23.TabIndex = 647
        Me.Label23.Text = "-"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeforeRegistNumber3
        '
        Me.txtBeforeRegistNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber3.Location = New System.Drawing.Point(326, 62)
        Me.txtBeforeRegistNumber3.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber3.MaxLength = 1
        Me.txtBeforeRegistNumber3.Name = "txtBeforeRegistNumber3"
        Me.txtBeforeRegistNumber3.ReadOnly = True
        Me.txtBeforeRegistNumber3.Size = New System.Drawing.Size(29, 22)
        Me.txtBeforeRegistNumber3.TabIndex = 646
        Me.txtBeforeRegistNumber3.TabStop = False
        '
        'txtBeforeRegistNumber2
        '
        Me.txtBeforeRegistNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber2.Location = New System.Drawing.Point(214, 62)
        Me.txtBeforeRegistNumber2.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber2.MaxLength = 6
        Me.txtBeforeRegistNumber2.Name = "txtBeforeRegistNumber2"
        Me.txtBeforeRegistNumber2.ReadOnly = True
        Me.txtBeforeRegistNumber2.Size = New System.Drawing.Size(83, 22)
        Me.txtBeforeRegistNumber2.TabIndex = 645
        Me.txtBeforeRegistNumber2.TabStop = False
        '
        'txtBeforeRegistNumber1
        '
        Me.txtBeforeRegistNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeRegistNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBeforeRegistNumber1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBeforeRegistNumber1.Location = New System.Drawing.Point(153, 62)
        Me.txtBeforeRegistNumber1.Margin = New System.Windows.Forms.Padding(5)
        Me.txtBeforeRegistNumber1.MaxLength = 2
        Me.txtBeforeRegistNumber1.Name = "txtBeforeRegistNumber1"
        Me.txtBeforeRegistNumber1.ReadOnly = True
        Me.txtBeforeRegistNumber1.Size = New System.Drawing.Size(33, 22)
        Me.txtBeforeRegistNumber1.TabIndex = 644
        Me.txtBeforeRegistNumber1.TabStop = False
        '
        'lblExecutiveRetireStaff
        '
        Me.lblExecutiveRetireStaff.Location = New System.Drawing.Point(22, 117)
        Me.lblExecutiveRetireStaff.Name = "lblExecutiveRetireStaff"
        Me.lblExecutiveRetireStaff.Size = New System.Drawing.Size(128, 22)
        Me.lblExecutiveRetireStaff.TabIndex = 638
        Me.lblExecutiveRetireStaff.Text = "退任する役員"
        Me.lblExecutiveRetireStaff.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(153, 5)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 11
        Me.txtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(22, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 22)
        Me.Label43.TabIndex = 639
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(22, 146)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(128, 22)
        Me.Label16.TabIndex = 641
        Me.Label16.Text = "生年月日"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(22, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 22)
        Me.Label13.TabIndex = 643
        Me.Label13.Text = "フリガナ"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(22, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 22)
        Me.Label14.TabIndex = 642
        Me.Label14.Text = "登録番号"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearchRetireStaff
        '
        Me.btnSearchRetireStaff.Location = New System.Drawing.Point(325, 113)
        Me.btnSearchRetireStaff.Name = "btnSearchRetireStaff"
        Me.btnSearchRetireStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchRetireStaff.TabIndex = 13
        Me.btnSearchRetireStaff.Text = "検索"
        Me.btnSearchRetireStaff.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(22, 35)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(128, 22)
        Me.Label15.TabIndex = 640
        Me.Label15.Text = "役職名"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbExecutiveRetireStaffCD
        '
        Me.cmbExecutiveRetireStaffCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbExecutiveRetireStaffCD.FormattingEnabled = True
        Me.cmbExecutiveRetireStaffCD.Location = New System.Drawing.Point(153, 118)
        Me.cmbExecutiveRetireStaffCD.Name = "cmbExecutiveRetireStaffCD"
        Me.cmbExecutiveRetireStaffCD.Size = New System.Drawing.Size(164, 23)
        Me.cmbExecutiveRetireStaffCD.TabIndex = 12
        '
        'frmNewModDocSubExecutive
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(484, 541)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPrintSort)
        Me.Controls.Add(Me.TxtBefDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.cmbExecutiveStaffCD)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.panExecutiveTime)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.cmbAfterExecutiveNM)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.panExecutive)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.txtSubmit)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panModContent)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewModDocSubExecutive"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "役員の就退任"
        Me.panExecutiveTime.ResumeLayout(False)
        Me.panExecutive.ResumeLayout(False)
        Me.panModContent.ResumeLayout(False)
        Me.panModContent.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbExecutiveStaffCD As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents panExecutiveTime As System.Windows.Forms.Panel
    Friend WithEvents radExecutiveTime2 As System.Windows.Forms.RadioButton
    Friend WithEvents radExecutiveTime1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panExecutive As System.Windows.Forms.Panel
    Friend WithEvents radExecutive3 As System.Windows.Forms.RadioButton
    Friend WithEvents radExecutive2 As System.Windows.Forms.RadioButton
    Friend WithEvents radExecutive1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtSubmit As System.Windows.Forms.TextBox
    Friend WithEvents cmbAfterExecutiveNM As System.Windows.Forms.ComboBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents TxtBefDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPrintSort As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panModContent As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtAfterRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterExecutiveStaffKana As System.Windows.Forms.TextBox
    Friend WithEvents txtAfterBirthday As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtBeforeExecutiveNM As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeBirthday As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeExecutiveStaffKana As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeRegistNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtBeforeRegistNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents lblExecutiveRetireStaff As System.Windows.Forms.Label
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnSearchRetireStaff As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbExecutiveRetireStaffCD As System.Windows.Forms.ComboBox
End Class
