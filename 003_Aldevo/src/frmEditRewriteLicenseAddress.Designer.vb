<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditRewriteLicenseAddress
    Inherits frmEditDocBase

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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtBeforeAddress = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtZipCD = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtCityCD = New System.Windows.Forms.TextBox()
        Me.cmdCity = New System.Windows.Forms.Button()
        Me.txtCityNM = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTel = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(150, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "変更前の所在地"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeforeAddress
        '
        Me.txtBeforeAddress.Location = New System.Drawing.Point(175, 15)
        Me.txtBeforeAddress.Name = "txtBeforeAddress"
        Me.txtBeforeAddress.Size = New System.Drawing.Size(420, 22)
        Me.txtBeforeAddress.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 22)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "【変更後】"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 22)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "郵便番号"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZipCD
        '
        Me.txtZipCD.Location = New System.Drawing.Point(175, 80)
        Me.txtZipCD.Name = "txtZipCD"
        Me.txtZipCD.Size = New System.Drawing.Size(100, 22)
        Me.txtZipCD.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(150, 22)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "市区町村コード"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCityCD
        '
        Me.txtCityCD.Location = New System.Drawing.Point(175, 110)
        Me.txtCityCD.Name = "txtCityCD"
        Me.txtCityCD.Size = New System.Drawing.Size(100, 22)
        Me.txtCityCD.TabIndex = 7
        '
        'cmdCity
        '
        Me.cmdCity.Location = New System.Drawing.Point(280, 108)
        Me.cmdCity.Name = "cmdCity"
        Me.cmdCity.Size = New System.Drawing.Size(60, 26)
        Me.cmdCity.TabIndex = 8
        Me.cmdCity.Text = "選択"
        Me.cmdCity.UseVisualStyleBackColor = True
        '
        'txtCityNM
        '
        Me.txtCityNM.Location = New System.Drawing.Point(345, 110)
        Me.txtCityNM.Name = "txtCityNM"
        Me.txtCityNM.Size = New System.Drawing.Size(250, 22)
        Me.txtCityNM.TabIndex = 9
        Me.txtCityNM.ReadOnly = True
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(150, 22)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "所在地"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(175, 140)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(420, 22)
        Me.txtAddress1.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(150, 22)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "所在地（建物名等）"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(175, 170)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(420, 22)
        Me.txtAddress2.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(150, 22)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "電話番号"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTel
        '
        Me.txtTel.Location = New System.Drawing.Point(175, 200)
        Me.txtTel.Name = "txtTel"
        Me.txtTel.Size = New System.Drawing.Size(160, 22)
        Me.txtTel.TabIndex = 15
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(150, 22)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "FAX番号"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(175, 230)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.Size = New System.Drawing.Size(160, 22)
        Me.txtFax.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 260)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(150, 22)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "変更年月日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModDate
        '
        Me.txtModDate.Location = New System.Drawing.Point(175, 260)
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(200, 22)
        Me.txtModDate.TabIndex = 19
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(390, 300)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 20
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(495, 300)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmEditRewriteLicenseAddress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(610, 365)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtTel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCityNM)
        Me.Controls.Add(Me.cmdCity)
        Me.Controls.Add(Me.txtCityCD)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtZipCD)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBeforeAddress)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditRewriteLicenseAddress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "主たる事務所の所在地の変更"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtZipCD As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCityCD As System.Windows.Forms.TextBox
    Friend WithEvents cmdCity As System.Windows.Forms.Button
    Friend WithEvents txtCityNM As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTel As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
