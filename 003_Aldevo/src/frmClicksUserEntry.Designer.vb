<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClicksUserEntry
    Inherits System.Windows.Forms.Form

    'Form は dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClicksUserEntry))
        Me.chkClient = New System.Windows.Forms.CheckBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtZipCD = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPersonKana = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdFaxPrt = New System.Windows.Forms.Button()
        Me.chkSave = New System.Windows.Forms.CheckBox()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPersonName = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCorpName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSend = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkClient
        '
        Me.chkClient.AutoSize = True
        Me.chkClient.BackColor = System.Drawing.Color.Transparent
        Me.chkClient.Location = New System.Drawing.Point(136, 544)
        Me.chkClient.Margin = New System.Windows.Forms.Padding(4)
        Me.chkClient.Name = "chkClient"
        Me.chkClient.Size = New System.Drawing.Size(299, 19)
        Me.chkClient.TabIndex = 51
        Me.chkClient.Text = "このパソコンを子機（クライアント）として使用する"
        Me.chkClient.UseVisualStyleBackColor = False
        '
        'txtAddress2
        '
        Me.txtAddress2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress2.Location = New System.Drawing.Point(436, 242)
        Me.txtAddress2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress2.MaxLength = 20
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(309, 22)
        Me.txtAddress2.TabIndex = 34
        '
        'txtAddress1
        '
        Me.txtAddress1.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress1.Location = New System.Drawing.Point(117, 242)
        Me.txtAddress1.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddress1.MaxLength = 20
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(309, 22)
        Me.txtAddress1.TabIndex = 32
        '
        'txtZipCD
        '
        Me.txtZipCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtZipCD.Location = New System.Drawing.Point(117, 218)
        Me.txtZipCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtZipCD.MaxLength = 8
        Me.txtZipCD.Name = "txtZipCD"
        Me.txtZipCD.Size = New System.Drawing.Size(99, 22)
        Me.txtZipCD.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(11, 239)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 28)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "住所"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(11, 216)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 28)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "郵便番号"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPersonKana
        '
        Me.txtPersonKana.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPersonKana.Location = New System.Drawing.Point(117, 170)
        Me.txtPersonKana.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPersonKana.MaxLength = 20
        Me.txtPersonKana.Name = "txtPersonKana"
        Me.txtPersonKana.Size = New System.Drawing.Size(309, 22)
        Me.txtPersonKana.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 174)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(69, 15)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "（ふりがな）"
        '
        'cmdFaxPrt
        '
        Me.cmdFaxPrt.Enabled = False
        Me.cmdFaxPrt.Location = New System.Drawing.Point(136, 577)
        Me.cmdFaxPrt.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdFaxPrt.Name = "cmdFaxPrt"
        Me.cmdFaxPrt.Size = New System.Drawing.Size(98, 30)
        Me.cmdFaxPrt.TabIndex = 45
        Me.cmdFaxPrt.Text = "FAXで登録"
        Me.cmdFaxPrt.UseVisualStyleBackColor = True
        '
        'chkSave
        '
        Me.chkSave.AutoSize = True
        Me.chkSave.BackColor = System.Drawing.Color.Transparent
        Me.chkSave.Location = New System.Drawing.Point(13, 544)
        Me.chkSave.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSave.Name = "chkSave"
        Me.chkSave.Size = New System.Drawing.Size(122, 19)
        Me.chkSave.TabIndex = 42
        Me.chkSave.Text = "規約に同意する"
        Me.chkSave.UseVisualStyleBackColor = False
        '
        'txtMail
        '
        Me.txtMail.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMail.Location = New System.Drawing.Point(645, 267)
        Me.txtMail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMail.MaxLength = 40
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(283, 22)
        Me.txtMail.TabIndex = 39
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(575, 270)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 15)
        Me.Label7.TabIndex = 47
        Me.Label7.Text = "E-Mail"
        '
        'txtFax
        '
        Me.txtFax.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFax.Location = New System.Drawing.Point(365, 267)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFax.MaxLength = 14
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(176, 22)
        Me.txtFax.TabIndex = 37
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(309, 270)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 15)
        Me.Label6.TabIndex = 44
        Me.Label6.Text = "ＦＡＸ"
        '
        'txtTel
        '
        Me.txtTel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTel.Location = New System.Drawing.Point(117, 267)
        Me.txtTel.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTel.MaxLength = 14
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(176, 22)
        Me.txtTel.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(13, 270)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 15)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "ＴＥＬ"
        '
        'txtPersonName
        '
        Me.txtPersonName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtPersonName.Location = New System.Drawing.Point(117, 194)
        Me.txtPersonName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPersonName.MaxLength = 10
        Me.txtPersonName.Name = "txtPersonName"
        Me.txtPersonName.Size = New System.Drawing.Size(176, 22)
        Me.txtPersonName.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 199)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 38
        Me.Label4.Text = "担当者名"
        '
        'txtCorpName
        '
        Me.txtCorpName.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCorpName.Location = New System.Drawing.Point(117, 146)
        Me.txtCorpName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCorpName.MaxLength = 40
        Me.txtCorpName.Name = "txtCorpName"
        Me.txtCorpName.Size = New System.Drawing.Size(808, 22)
        Me.txtCorpName.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 148)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "事務所名"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(11, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(353, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "宅建業.NETを使用するにはユーザー登録が必要です。"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 35)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(668, 90)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(13, 306)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(917, 230)
        Me.TextBox1.TabIndex = 40
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(829, 577)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 46
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSend
        '
        Me.cmdSend.Enabled = False
        Me.cmdSend.Location = New System.Drawing.Point(13, 577)
        Me.cmdSend.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSend.Name = "cmdSend"
        Me.cmdSend.Size = New System.Drawing.Size(115, 30)
        Me.cmdSend.TabIndex = 43
        Me.cmdSend.Text = "オンライン登録"
        Me.cmdSend.UseVisualStyleBackColor = True
        '
        'frmClicksUserEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(941, 611)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkClient)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.txtZipCD)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtPersonKana)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdFaxPrt)
        Me.Controls.Add(Me.chkSave)
        Me.Controls.Add(Me.txtMail)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtTel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPersonName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtCorpName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSend)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmClicksUserEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ユーザー情報登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkClient As CheckBox
    Friend WithEvents txtAddress2 As TextBox
    Friend WithEvents txtAddress1 As TextBox
    Friend WithEvents txtZipCD As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents txtPersonKana As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdFaxPrt As Button
    Friend WithEvents chkSave As CheckBox
    Friend WithEvents txtMail As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents txtFax As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtTel As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtPersonName As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtCorpName As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSend As Button
End Class
