<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserInfo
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.chkCorporateFlg = New System.Windows.Forms.CheckBox()
        Me.txtDaihyouExecutive = New System.Windows.Forms.TextBox()
        Me.chkDaihyouExecutiveFlg = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtHomeAddress2 = New System.Windows.Forms.TextBox()
        Me.txtHomeAddress1 = New System.Windows.Forms.TextBox()
        Me.txtDaihyouNM = New System.Windows.Forms.TextBox()
        Me.txtDaihyouKana = New System.Windows.Forms.TextBox()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtZipCD = New System.Windows.Forms.TextBox()
        Me.txtUserNM = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtMemberNo1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.T_UserInfoBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        CType(Me.T_UserInfoBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(488, 406)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 64
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(589, 406)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 63
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'chkCorporateFlg
        '
        Me.chkCorporateFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkCorporateFlg.Location = New System.Drawing.Point(13, 376)
        Me.chkCorporateFlg.Name = "chkCorporateFlg"
        Me.chkCorporateFlg.Size = New System.Drawing.Size(516, 22)
        Me.chkCorporateFlg.TabIndex = 60
        Me.chkCorporateFlg.Text = "代理申請の場合は、代理人の欄に「ユーザー名」と「代表者名」の両方を記載する。"
        Me.chkCorporateFlg.UseVisualStyleBackColor = False
        '
        'txtDaihyouExecutive
        '
        Me.txtDaihyouExecutive.BackColor = System.Drawing.SystemColors.Control
        Me.txtDaihyouExecutive.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDaihyouExecutive.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDaihyouExecutive.Location = New System.Drawing.Point(300, 346)
        Me.txtDaihyouExecutive.MaxLength = 8
        Me.txtDaihyouExecutive.Name = "txtDaihyouExecutive"
        Me.txtDaihyouExecutive.Size = New System.Drawing.Size(139, 22)
        Me.txtDaihyouExecutive.TabIndex = 58
        '
        'chkDaihyouExecutiveFlg
        '
        Me.chkDaihyouExecutiveFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkDaihyouExecutiveFlg.Location = New System.Drawing.Point(13, 346)
        Me.chkDaihyouExecutiveFlg.Name = "chkDaihyouExecutiveFlg"
        Me.chkDaihyouExecutiveFlg.Size = New System.Drawing.Size(281, 22)
        Me.chkDaihyouExecutiveFlg.TabIndex = 57
        Me.chkDaihyouExecutiveFlg.Text = "申請者欄の「行政書士」の文字を変更する"
        Me.chkDaihyouExecutiveFlg.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(509, 264)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(178, 44)
        Me.Label15.TabIndex = 65
        Me.Label15.Text = "←委任状で使用する場合が" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 あります。"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(509, 234)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(168, 22)
        Me.Label14.TabIndex = 61
        Me.Label14.Text = "←手続代行者名となります"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtHomeAddress2
        '
        Me.txtHomeAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHomeAddress2.Location = New System.Drawing.Point(131, 286)
        Me.txtHomeAddress2.MaxLength = 40
        Me.txtHomeAddress2.Name = "txtHomeAddress2"
        Me.txtHomeAddress2.Size = New System.Drawing.Size(372, 22)
        Me.txtHomeAddress2.TabIndex = 49
        '
        'txtHomeAddress1
        '
        Me.txtHomeAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtHomeAddress1.Location = New System.Drawing.Point(131, 264)
        Me.txtHomeAddress1.MaxLength = 40
        Me.txtHomeAddress1.Name = "txtHomeAddress1"
        Me.txtHomeAddress1.Size = New System.Drawing.Size(372, 22)
        Me.txtHomeAddress1.TabIndex = 48
        '
        'txtDaihyouNM
        '
        Me.txtDaihyouNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtDaihyouNM.Location = New System.Drawing.Point(131, 234)
        Me.txtDaihyouNM.MaxLength = 20
        Me.txtDaihyouNM.Name = "txtDaihyouNM"
        Me.txtDaihyouNM.Size = New System.Drawing.Size(372, 22)
        Me.txtDaihyouNM.TabIndex = 45
        '
        'txtDaihyouKana
        '
        Me.txtDaihyouKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtDaihyouKana.Location = New System.Drawing.Point(131, 212)
        Me.txtDaihyouKana.MaxLength = 50
        Me.txtDaihyouKana.Name = "txtDaihyouKana"
        Me.txtDaihyouKana.Size = New System.Drawing.Size(372, 22)
        Me.txtDaihyouKana.TabIndex = 44
        '
        'txtFax
        '
        Me.txtFax.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFax.Location = New System.Drawing.Point(131, 152)
        Me.txtFax.MaxLength = 13
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(120, 22)
        Me.txtFax.TabIndex = 42
        '
        'txtTel
        '
        Me.txtTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTel.Location = New System.Drawing.Point(131, 122)
        Me.txtTel.MaxLength = 13
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(120, 22)
        Me.txtTel.TabIndex = 41
        '
        'txtAddress2
        '
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress2.Location = New System.Drawing.Point(131, 92)
        Me.txtAddress2.MaxLength = 40
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(454, 22)
        Me.txtAddress2.TabIndex = 39
        '
        'txtAddress1
        '
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress1.Location = New System.Drawing.Point(131, 70)
        Me.txtAddress1.MaxLength = 40
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(454, 22)
        Me.txtAddress1.TabIndex = 37
        '
        'txtZipCD
        '
        Me.txtZipCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtZipCD.Location = New System.Drawing.Point(131, 40)
        Me.txtZipCD.MaxLength = 8
        Me.txtZipCD.Name = "txtZipCD"
        Me.txtZipCD.Size = New System.Drawing.Size(75, 22)
        Me.txtZipCD.TabIndex = 36
        '
        'txtUserNM
        '
        Me.txtUserNM.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtUserNM.Location = New System.Drawing.Point(131, 10)
        Me.txtUserNM.MaxLength = 40
        Me.txtUserNM.Name = "txtUserNM"
        Me.txtUserNM.Size = New System.Drawing.Size(454, 22)
        Me.txtUserNM.TabIndex = 35
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(11, 264)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 22)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "自宅住所"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 234)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 22)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "代表者名"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(11, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 22)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "代表者カナ"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(11, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 22)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "ＦＡＸ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 22)
        Me.Label5.TabIndex = 46
        Me.Label5.Text = "ＴＥＬ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 22)
        Me.Label3.TabIndex = 40
        Me.Label3.Text = "住所"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 22)
        Me.Label2.TabIndex = 38
        Me.Label2.Text = "郵便番号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 22)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "ユーザー名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(11, 316)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 22)
        Me.Label11.TabIndex = 53
        Me.Label11.Text = "登録番号"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMemberNo1
        '
        Me.txtMemberNo1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMemberNo1.Location = New System.Drawing.Point(131, 316)
        Me.txtMemberNo1.MaxLength = 8
        Me.txtMemberNo1.Name = "txtMemberNo1"
        Me.txtMemberNo1.Size = New System.Drawing.Size(75, 22)
        Me.txtMemberNo1.TabIndex = 51
        Me.txtMemberNo1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(212, 316)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(243, 22)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "←8桁までの行政書士登録番号です。"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMail
        '
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtMail.Location = New System.Drawing.Point(131, 182)
        Me.txtMail.MaxLength = 40
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(372, 22)
        Me.txtMail.TabIndex = 43
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(11, 182)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 22)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "メールアドレス"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUserInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(699, 447)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtMail)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.chkCorporateFlg)
        Me.Controls.Add(Me.txtDaihyouExecutive)
        Me.Controls.Add(Me.chkDaihyouExecutiveFlg)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtMemberNo1)
        Me.Controls.Add(Me.txtHomeAddress2)
        Me.Controls.Add(Me.txtHomeAddress1)
        Me.Controls.Add(Me.txtDaihyouNM)
        Me.Controls.Add(Me.txtDaihyouKana)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.txtTel)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtZipCD)
        Me.Controls.Add(Me.txtUserNM)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ユーザー情報登録"
        CType(Me.T_UserInfoBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents chkCorporateFlg As CheckBox
    Friend WithEvents txtDaihyouExecutive As TextBox
    Friend WithEvents chkDaihyouExecutiveFlg As CheckBox
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents txtHomeAddress2 As TextBox
    Friend WithEvents txtHomeAddress1 As TextBox
    Friend WithEvents txtDaihyouNM As TextBox
    Friend WithEvents txtDaihyouKana As TextBox
    Friend WithEvents txtFax As TextBox
    Friend WithEvents txtTel As TextBox
    Friend WithEvents txtAddress2 As TextBox
    Friend WithEvents txtAddress1 As TextBox
    Friend WithEvents txtZipCD As TextBox
    Friend WithEvents txtUserNM As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents txtMemberNo1 As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents T_UserInfoBindingSource1 As BindingSource
    Friend WithEvents txtMail As TextBox
    Friend WithEvents Label12 As Label
End Class
