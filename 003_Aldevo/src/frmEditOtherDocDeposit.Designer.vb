<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditOtherDocDeposit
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
        Me.txtDepositDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbReason = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDepositYear = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLegalBureau = New System.Windows.Forms.TextBox()
        Me.txtBranchOffice = New System.Windows.Forms.TextBox()
        Me.txtBranchPlace = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMoney = New System.Windows.Forms.TextBox()
        Me.txtSecurities = New System.Windows.Forms.TextBox()
        Me.txtAppropriatedAmount = New System.Windows.Forms.TextBox()
        Me.txtTransferGovbonds = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.btnDeposit = New System.Windows.Forms.Button()
        Me.btnOffice = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtDepositNumber = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.radNumber3 = New System.Windows.Forms.RadioButton()
        Me.radNumber2 = New System.Windows.Forms.RadioButton()
        Me.radNumber1 = New System.Windows.Forms.RadioButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtNotificationDate = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDepositDate
        '
        Me.txtDepositDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepositDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDepositDate.Location = New System.Drawing.Point(120, 128)
        Me.txtDepositDate.MaxLength = 13
        Me.txtDepositDate.Name = "txtDepositDate"
        Me.txtDepositDate.Size = New System.Drawing.Size(135, 22)
        Me.txtDepositDate.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 126)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 22)
        Me.Label3.TabIndex = 774
        Me.Label3.Text = "供託年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbReason
        '
        Me.cmbReason.DisplayMember = "OfficeNM"
        Me.cmbReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbReason.FormattingEnabled = True
        Me.cmbReason.Location = New System.Drawing.Point(120, 69)
        Me.cmbReason.Name = "cmbReason"
        Me.cmbReason.Size = New System.Drawing.Size(277, 23)
        Me.cmbReason.TabIndex = 3
        Me.cmbReason.ValueMember = "OfficeCD"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(11, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 775
        Me.Label7.Text = "供託の原因"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDepositYear
        '
        Me.txtDepositYear.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepositYear.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDepositYear.Location = New System.Drawing.Point(120, 99)
        Me.txtDepositYear.MaxLength = 13
        Me.txtDepositYear.Name = "txtDepositYear"
        Me.txtDepositYear.Size = New System.Drawing.Size(83, 22)
        Me.txtDepositYear.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 22)
        Me.Label1.TabIndex = 778
        Me.Label1.Text = "供託番号"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 22)
        Me.Label2.TabIndex = 779
        Me.Label2.Text = "供託所"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLegalBureau
        '
        Me.txtLegalBureau.BackColor = System.Drawing.SystemColors.Window
        Me.txtLegalBureau.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtLegalBureau.Location = New System.Drawing.Point(120, 157)
        Me.txtLegalBureau.MaxLength = 40
        Me.txtLegalBureau.Name = "txtLegalBureau"
        Me.txtLegalBureau.Size = New System.Drawing.Size(130, 22)
        Me.txtLegalBureau.TabIndex = 8
        '
        'txtBranchOffice
        '
        Me.txtBranchOffice.BackColor = System.Drawing.SystemColors.Window
        Me.txtBranchOffice.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBranchOffice.Location = New System.Drawing.Point(306, 157)
        Me.txtBranchOffice.MaxLength = 40
        Me.txtBranchOffice.Name = "txtBranchOffice"
        Me.txtBranchOffice.Size = New System.Drawing.Size(130, 22)
        Me.txtBranchOffice.TabIndex = 9
        '
        'txtBranchPlace
        '
        Me.txtBranchPlace.BackColor = System.Drawing.SystemColors.Window
        Me.txtBranchPlace.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBranchPlace.Location = New System.Drawing.Point(120, 186)
        Me.txtBranchPlace.MaxLength = 40
        Me.txtBranchPlace.Name = "txtBranchPlace"
        Me.txtBranchPlace.Size = New System.Drawing.Size(130, 22)
        Me.txtBranchPlace.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(250, 155)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 22)
        Me.Label4.TabIndex = 783
        Me.Label4.Text = "法務局"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(442, 155)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 22)
        Me.Label5.TabIndex = 784
        Me.Label5.Text = "支局"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(250, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 22)
        Me.Label6.TabIndex = 785
        Me.Label6.Text = "出張所"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 211)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 22)
        Me.Label8.TabIndex = 786
        Me.Label8.Text = "金銭の場合の供託額(円)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(11, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(204, 22)
        Me.Label9.TabIndex = 787
        Me.Label9.Text = "有価証券の場合の供託額(円)"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(11, 267)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(328, 24)
        Me.Label10.TabIndex = 788
        Me.Label10.Text = "有価証券の場合の営業保証金に充当される額(円)"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(11, 295)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(211, 22)
        Me.Label11.TabIndex = 789
        Me.Label11.Text = "振替国債の場合の供託額(円)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMoney
        '
        Me.txtMoney.BackColor = System.Drawing.SystemColors.Window
        Me.txtMoney.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMoney.Location = New System.Drawing.Point(333, 211)
        Me.txtMoney.MaxLength = 13
        Me.txtMoney.Name = "txtMoney"
        Me.txtMoney.Size = New System.Drawing.Size(169, 22)
        Me.txtMoney.TabIndex = 11
        Me.txtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSecurities
        '
        Me.txtSecurities.BackColor = System.Drawing.SystemColors.Window
        Me.txtSecurities.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSecurities.Location = New System.Drawing.Point(333, 239)
        Me.txtSecurities.MaxLength = 13
        Me.txtSecurities.Name = "txtSecurities"
        Me.txtSecurities.Size = New System.Drawing.Size(169, 22)
        Me.txtSecurities.TabIndex = 12
        Me.txtSecurities.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtAppropriatedAmount
        '
        Me.txtAppropriatedAmount.BackColor = System.Drawing.SystemColors.Window
        Me.txtAppropriatedAmount.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAppropriatedAmount.Location = New System.Drawing.Point(333, 267)
        Me.txtAppropriatedAmount.MaxLength = 13
        Me.txtAppropriatedAmount.Name = "txtAppropriatedAmount"
        Me.txtAppropriatedAmount.Size = New System.Drawing.Size(169, 22)
        Me.txtAppropriatedAmount.TabIndex = 13
        Me.txtAppropriatedAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTransferGovbonds
        '
        Me.txtTransferGovbonds.BackColor = System.Drawing.SystemColors.Window
        Me.txtTransferGovbonds.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTransferGovbonds.Location = New System.Drawing.Point(333, 295)
        Me.txtTransferGovbonds.MaxLength = 13
        Me.txtTransferGovbonds.Name = "txtTransferGovbonds"
        Me.txtTransferGovbonds.Size = New System.Drawing.Size(169, 22)
        Me.txtTransferGovbonds.TabIndex = 14
        Me.txtTransferGovbonds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(302, 395)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(404, 395)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 17
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'btnDeposit
        '
        Me.btnDeposit.Location = New System.Drawing.Point(11, 323)
        Me.btnDeposit.Name = "btnDeposit"
        Me.btnDeposit.Size = New System.Drawing.Size(491, 30)
        Me.btnDeposit.TabIndex = 15
        Me.btnDeposit.Text = "変換の場合には、変換前の供託物に関する事項"
        Me.btnDeposit.UseVisualStyleBackColor = True
        '
        'btnOffice
        '
        Me.btnOffice.Location = New System.Drawing.Point(11, 359)
        Me.btnOffice.Name = "btnOffice"
        Me.btnOffice.Size = New System.Drawing.Size(491, 30)
        Me.btnOffice.TabIndex = 16
        Me.btnOffice.Text = "今回の供託に関わる事務所に関する事項"
        Me.btnOffice.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(375, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 22)
        Me.Label12.TabIndex = 798
        Me.Label12.Text = "第"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDepositNumber
        '
        Me.txtDepositNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtDepositNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDepositNumber.Location = New System.Drawing.Point(399, 97)
        Me.txtDepositNumber.MaxLength = 7
        Me.txtDepositNumber.Name = "txtDepositNumber"
        Me.txtDepositNumber.Size = New System.Drawing.Size(82, 22)
        Me.txtDepositNumber.TabIndex = 6
        Me.txtDepositNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(482, 97)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 22)
        Me.Label13.TabIndex = 800
        Me.Label13.Text = "号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.radNumber3)
        Me.Panel1.Controls.Add(Me.radNumber2)
        Me.Panel1.Controls.Add(Me.radNumber1)
        Me.Panel1.Location = New System.Drawing.Point(209, 95)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(161, 25)
        Me.Panel1.TabIndex = 5
        Me.Panel1.TabStop = True
        '
        'radNumber3
        '
        Me.radNumber3.AutoSize = True
        Me.radNumber3.BackColor = System.Drawing.Color.Transparent
        Me.radNumber3.Location = New System.Drawing.Point(107, 2)
        Me.radNumber3.Name = "radNumber3"
        Me.radNumber3.Size = New System.Drawing.Size(40, 19)
        Me.radNumber3.TabIndex = 2
        Me.radNumber3.TabStop = True
        Me.radNumber3.Tag = ""
        Me.radNumber3.Text = "国"
        Me.radNumber3.UseVisualStyleBackColor = False
        '
        'radNumber2
        '
        Me.radNumber2.AutoSize = True
        Me.radNumber2.BackColor = System.Drawing.Color.Transparent
        Me.radNumber2.Location = New System.Drawing.Point(61, 2)
        Me.radNumber2.Name = "radNumber2"
        Me.radNumber2.Size = New System.Drawing.Size(40, 19)
        Me.radNumber2.TabIndex = 1
        Me.radNumber2.TabStop = True
        Me.radNumber2.Tag = ""
        Me.radNumber2.Text = "証"
        Me.radNumber2.UseVisualStyleBackColor = False
        '
        'radNumber1
        '
        Me.radNumber1.AutoSize = True
        Me.radNumber1.BackColor = System.Drawing.Color.Transparent
        Me.radNumber1.Location = New System.Drawing.Point(14, 2)
        Me.radNumber1.Name = "radNumber1"
        Me.radNumber1.Size = New System.Drawing.Size(40, 19)
        Me.radNumber1.TabIndex = 0
        Me.radNumber1.TabStop = True
        Me.radNumber1.Tag = ""
        Me.radNumber1.Text = "金"
        Me.radNumber1.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(11, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 22)
        Me.Label14.TabIndex = 805
        Me.Label14.Text = "作成書類名"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(120, 11)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(277, 22)
        Me.txtTitle.TabIndex = 1
        '
        'txtNotificationDate
        '
        Me.txtNotificationDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotificationDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtNotificationDate.Location = New System.Drawing.Point(120, 40)
        Me.txtNotificationDate.MaxLength = 13
        Me.txtNotificationDate.Name = "txtNotificationDate"
        Me.txtNotificationDate.Size = New System.Drawing.Size(135, 22)
        Me.txtNotificationDate.TabIndex = 2
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(11, 39)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(142, 22)
        Me.Label15.TabIndex = 803
        Me.Label15.Text = "作成日"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtID.Location = New System.Drawing.Point(441, 12)
        Me.txtID.MaxLength = 13
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(43, 22)
        Me.txtID.TabIndex = 806
        Me.txtID.TabStop = False
        '
        'frmEditOtherDocDeposit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(514, 431)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtNotificationDate)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtDepositNumber)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtBranchPlace)
        Me.Controls.Add(Me.txtBranchOffice)
        Me.Controls.Add(Me.txtLegalBureau)
        Me.Controls.Add(Me.btnOffice)
        Me.Controls.Add(Me.btnDeposit)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtTransferGovbonds)
        Me.Controls.Add(Me.txtAppropriatedAmount)
        Me.Controls.Add(Me.txtSecurities)
        Me.Controls.Add(Me.txtMoney)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtDepositYear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbReason)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtDepositDate)
        Me.Controls.Add(Me.Label3)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditOtherDocDeposit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "営業保証金供託済届出書"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDepositDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbReason As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDepositYear As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLegalBureau As System.Windows.Forms.TextBox
    Friend WithEvents txtBranchOffice As System.Windows.Forms.TextBox
    Friend WithEvents txtBranchPlace As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtMoney As System.Windows.Forms.TextBox
    Friend WithEvents txtSecurities As System.Windows.Forms.TextBox
    Friend WithEvents txtAppropriatedAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtTransferGovbonds As System.Windows.Forms.TextBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents btnDeposit As System.Windows.Forms.Button
    Friend WithEvents btnOffice As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtDepositNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents radNumber3 As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber2 As System.Windows.Forms.RadioButton
    Friend WithEvents radNumber1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtNotificationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
End Class
