<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditChiefChangeNoticeMatters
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
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtTRN = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLicenseNumber2 = New System.Windows.Forms.TextBox()
        Me.txtLicenseNumber3 = New System.Windows.Forms.TextBox()
        Me.txtLicenseNumber1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.txtModDateBef = New System.Windows.Forms.TextBox()
        Me.txtOldTRN = New System.Windows.Forms.TextBox()
        Me.txtOldLicenseNumber1 = New System.Windows.Forms.TextBox()
        Me.txtOldLicenseNumber2 = New System.Windows.Forms.TextBox()
        Me.txtOldLicenseNumber3 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(290, 265)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(392, 265)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(131, 13)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 6
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(44, 26)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(106, 22)
        Me.Label43.TabIndex = 79
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTRN
        '
        Me.txtTRN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtTRN.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTRN.Location = New System.Drawing.Point(131, 41)
        Me.txtTRN.MaxLength = 10
        Me.txtTRN.Name = "txtTRN"
        Me.txtTRN.ReadOnly = True
        Me.txtTRN.Size = New System.Drawing.Size(282, 22)
        Me.txtTRN.TabIndex = 82
        Me.txtTRN.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(12, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(401, 22)
        Me.Label1.TabIndex = 81
        Me.Label1.Text = "商号又は名称"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 22)
        Me.Label3.TabIndex = 83
        Me.Label3.Text = "免許証番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 22)
        Me.Label4.TabIndex = 86
        Me.Label4.Text = "商号又は名称"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(106, 22)
        Me.Label5.TabIndex = 88
        Me.Label5.Text = "免許証番号"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicenseNumber2
        '
        Me.txtLicenseNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLicenseNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicenseNumber2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLicenseNumber2.Location = New System.Drawing.Point(178, 69)
        Me.txtLicenseNumber2.MaxLength = 20
        Me.txtLicenseNumber2.Name = "txtLicenseNumber2"
        Me.txtLicenseNumber2.ReadOnly = True
        Me.txtLicenseNumber2.Size = New System.Drawing.Size(38, 22)
        Me.txtLicenseNumber2.TabIndex = 96
        Me.txtLicenseNumber2.TabStop = False
        '
        'txtLicenseNumber3
        '
        Me.txtLicenseNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLicenseNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicenseNumber3.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLicenseNumber3.Location = New System.Drawing.Point(224, 69)
        Me.txtLicenseNumber3.MaxLength = 20
        Me.txtLicenseNumber3.Name = "txtLicenseNumber3"
        Me.txtLicenseNumber3.ReadOnly = True
        Me.txtLicenseNumber3.Size = New System.Drawing.Size(96, 22)
        Me.txtLicenseNumber3.TabIndex = 94
        Me.txtLicenseNumber3.TabStop = False
        '
        'txtLicenseNumber1
        '
        Me.txtLicenseNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtLicenseNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtLicenseNumber1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtLicenseNumber1.Location = New System.Drawing.Point(131, 69)
        Me.txtLicenseNumber1.MaxLength = 20
        Me.txtLicenseNumber1.Name = "txtLicenseNumber1"
        Me.txtLicenseNumber1.ReadOnly = True
        Me.txtLicenseNumber1.Size = New System.Drawing.Size(36, 22)
        Me.txtLicenseNumber1.TabIndex = 93
        Me.txtLicenseNumber1.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(167, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 22)
        Me.Label6.TabIndex = 95
        Me.Label6.Text = "（　　　　）"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.Label7)
        Me.panFullTimeFlg.Controls.Add(Me.txtModDateBef)
        Me.panFullTimeFlg.Controls.Add(Me.txtOldTRN)
        Me.panFullTimeFlg.Controls.Add(Me.txtOldLicenseNumber1)
        Me.panFullTimeFlg.Controls.Add(Me.txtOldLicenseNumber2)
        Me.panFullTimeFlg.Controls.Add(Me.txtOldLicenseNumber3)
        Me.panFullTimeFlg.Controls.Add(Me.Label21)
        Me.panFullTimeFlg.Controls.Add(Me.Label9)
        Me.panFullTimeFlg.Controls.Add(Me.Label1)
        Me.panFullTimeFlg.Controls.Add(Me.Label3)
        Me.panFullTimeFlg.Location = New System.Drawing.Point(57, 131)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(433, 128)
        Me.panFullTimeFlg.TabIndex = 10
        Me.panFullTimeFlg.TabStop = True
        '
        'txtModDateBef
        '
        Me.txtModDateBef.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDateBef.Location = New System.Drawing.Point(131, 10)
        Me.txtModDateBef.MaxLength = 11
        Me.txtModDateBef.Name = "txtModDateBef"
        Me.txtModDateBef.Size = New System.Drawing.Size(132, 22)
        Me.txtModDateBef.TabIndex = 102
        '
        'txtOldTRN
        '
        Me.txtOldTRN.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtOldTRN.Location = New System.Drawing.Point(131, 38)
        Me.txtOldTRN.MaxLength = 40
        Me.txtOldTRN.Name = "txtOldTRN"
        Me.txtOldTRN.Size = New System.Drawing.Size(282, 22)
        Me.txtOldTRN.TabIndex = 103
        '
        'txtOldLicenseNumber1
        '
        Me.txtOldLicenseNumber1.BackColor = System.Drawing.Color.White
        Me.txtOldLicenseNumber1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOldLicenseNumber1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOldLicenseNumber1.Location = New System.Drawing.Point(131, 88)
        Me.txtOldLicenseNumber1.MaxLength = 2
        Me.txtOldLicenseNumber1.Name = "txtOldLicenseNumber1"
        Me.txtOldLicenseNumber1.Size = New System.Drawing.Size(36, 22)
        Me.txtOldLicenseNumber1.TabIndex = 104
        '
        'txtOldLicenseNumber2
        '
        Me.txtOldLicenseNumber2.BackColor = System.Drawing.SystemColors.Window
        Me.txtOldLicenseNumber2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOldLicenseNumber2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOldLicenseNumber2.Location = New System.Drawing.Point(176, 88)
        Me.txtOldLicenseNumber2.MaxLength = 4
        Me.txtOldLicenseNumber2.Name = "txtOldLicenseNumber2"
        Me.txtOldLicenseNumber2.Size = New System.Drawing.Size(38, 22)
        Me.txtOldLicenseNumber2.TabIndex = 105
        '
        'txtOldLicenseNumber3
        '
        Me.txtOldLicenseNumber3.BackColor = System.Drawing.SystemColors.Window
        Me.txtOldLicenseNumber3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtOldLicenseNumber3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtOldLicenseNumber3.Location = New System.Drawing.Point(230, 88)
        Me.txtOldLicenseNumber3.MaxLength = 6
        Me.txtOldLicenseNumber3.Name = "txtOldLicenseNumber3"
        Me.txtOldLicenseNumber3.Size = New System.Drawing.Size(96, 22)
        Me.txtOldLicenseNumber3.TabIndex = 106
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(165, 87)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(65, 22)
        Me.Label21.TabIndex = 107
        Me.Label21.Text = "（　　　　）"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(12, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 22)
        Me.Label9.TabIndex = 101
        Me.Label9.Text = "変更年月日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtLicenseNumber3)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtModDate)
        Me.Panel1.Controls.Add(Me.txtLicenseNumber2)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtTRN)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtLicenseNumber1)
        Me.Panel1.Location = New System.Drawing.Point(32, 10)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(458, 105)
        Me.Panel1.TabIndex = 1
        Me.Panel1.TabStop = True
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(23, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 2)
        Me.Label12.TabIndex = 679
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(21, 129)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 55)
        Me.Label11.TabIndex = 678
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 24)
        Me.Label10.TabIndex = 677
        Me.Label10.Text = "▲"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(36, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 128)
        Me.Label2.TabIndex = 676
        Me.Label2.Text = "変更前"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(11, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 105)
        Me.Label13.TabIndex = 675
        Me.Label13.Text = "変更後"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(12, 63)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(401, 22)
        Me.Label7.TabIndex = 680
        Me.Label7.Text = "※商号又は名称は株式〇〇と会社の種類から入力してください。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEditChiefChangeNoticeMatters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(504, 297)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditChiefChangeNoticeMatters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "業務に従事する宅地建物取引業者に関する事項"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.panFullTimeFlg.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtTRN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLicenseNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents txtLicenseNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents panFullTimeFlg As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtModDateBef As System.Windows.Forms.TextBox
    Friend WithEvents txtOldTRN As System.Windows.Forms.TextBox
    Friend WithEvents txtOldLicenseNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldLicenseNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtOldLicenseNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
End Class
