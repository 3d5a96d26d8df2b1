<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditRewriteLicenseShogo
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
        Me.radPos2 = New System.Windows.Forms.RadioButton()
        Me.radPos1 = New System.Windows.Forms.RadioButton()
        Me.txtTRN = New System.Windows.Forms.TextBox()
        Me.txtTRNKana = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panCorporateTypePos = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbCorporateType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBeforeTRNKana = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtBeforeTRN = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panCorporateTypePos.SuspendLayout()
        Me.panFullTimeFlg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(290, 320)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(392, 320)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(142, 9)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 1
        Me.txtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Location = New System.Drawing.Point(11, 10)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 22)
        Me.Label43.TabIndex = 55
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radPos2
        '
        Me.radPos2.BackColor = System.Drawing.Color.Transparent
        Me.radPos2.Location = New System.Drawing.Point(76, 3)
        Me.radPos2.Name = "radPos2"
        Me.radPos2.Size = New System.Drawing.Size(44, 20)
        Me.radPos2.TabIndex = 4
        Me.radPos2.TabStop = True
        Me.radPos2.Text = "後"
        Me.radPos2.UseVisualStyleBackColor = False
        '
        'radPos1
        '
        Me.radPos1.BackColor = System.Drawing.Color.Transparent
        Me.radPos1.Checked = True
        Me.radPos1.Location = New System.Drawing.Point(12, 3)
        Me.radPos1.Name = "radPos1"
        Me.radPos1.Size = New System.Drawing.Size(44, 20)
        Me.radPos1.TabIndex = 3
        Me.radPos1.TabStop = True
        Me.radPos1.Text = "前"
        Me.radPos1.UseVisualStyleBackColor = False
        '
        'txtTRN
        '
        Me.txtTRN.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTRN.Location = New System.Drawing.Point(147, 116)
        Me.txtTRN.MaxLength = 40
        Me.txtTRN.Name = "txtTRN"
        Me.txtTRN.Size = New System.Drawing.Size(276, 22)
        Me.txtTRN.TabIndex = 4
        '
        'txtTRNKana
        '
        Me.txtTRNKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtTRNKana.Location = New System.Drawing.Point(147, 86)
        Me.txtTRNKana.MaxLength = 20
        Me.txtTRNKana.Name = "txtTRNKana"
        Me.txtTRNKana.Size = New System.Drawing.Size(276, 22)
        Me.txtTRNKana.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(16, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 22)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "フリガナ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(16, 116)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 57
        Me.Label7.Text = "商号又は名称"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panCorporateTypePos
        '
        Me.panCorporateTypePos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCorporateTypePos.Controls.Add(Me.radPos2)
        Me.panCorporateTypePos.Controls.Add(Me.radPos1)
        Me.panCorporateTypePos.Location = New System.Drawing.Point(147, 46)
        Me.panCorporateTypePos.Name = "panCorporateTypePos"
        Me.panCorporateTypePos.Size = New System.Drawing.Size(132, 28)
        Me.panCorporateTypePos.TabIndex = 3
        Me.panCorporateTypePos.TabStop = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(16, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 28)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "法人の種類の位置"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCorporateType
        '
        Me.cmbCorporateType.DisplayMember = "CorporateType"
        Me.cmbCorporateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCorporateType.FormattingEnabled = True
        Me.cmbCorporateType.Location = New System.Drawing.Point(147, 14)
        Me.cmbCorporateType.Name = "cmbCorporateType"
        Me.cmbCorporateType.Size = New System.Drawing.Size(132, 23)
        Me.cmbCorporateType.TabIndex = 2
        Me.cmbCorporateType.ValueMember = "CorporateCD"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(16, 14)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 22)
        Me.Label4.TabIndex = 52
        Me.Label4.Text = "法人の種類"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(23, 262)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 2)
        Me.Label12.TabIndex = 686
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(21, 214)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 50)
        Me.Label11.TabIndex = 685
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(13, 201)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 24)
        Me.Label10.TabIndex = 684
        Me.Label10.Text = "▲"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(36, 216)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 90)
        Me.Label2.TabIndex = 683
        Me.Label2.Text = "変更前"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Gray
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(11, 45)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 155)
        Me.Label13.TabIndex = 682
        Me.Label13.Text = "変更後"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.txtBeforeTRNKana)
        Me.panFullTimeFlg.Controls.Add(Me.Label8)
        Me.panFullTimeFlg.Controls.Add(Me.txtBeforeTRN)
        Me.panFullTimeFlg.Controls.Add(Me.Label3)
        Me.panFullTimeFlg.Location = New System.Drawing.Point(57, 216)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(433, 90)
        Me.panFullTimeFlg.TabIndex = 20
        Me.panFullTimeFlg.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmbCorporateType)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.panCorporateTypePos)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtTRNKana)
        Me.Panel1.Controls.Add(Me.txtTRN)
        Me.Panel1.Location = New System.Drawing.Point(32, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(458, 155)
        Me.Panel1.TabIndex = 10
        Me.Panel1.TabStop = True
        '
        'txtBeforeTRNKana
        '
        Me.txtBeforeTRNKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeTRNKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeTRNKana.Location = New System.Drawing.Point(142, 17)
        Me.txtBeforeTRNKana.MaxLength = 40
        Me.txtBeforeTRNKana.Name = "txtBeforeTRNKana"
        Me.txtBeforeTRNKana.ReadOnly = True
        Me.txtBeforeTRNKana.Size = New System.Drawing.Size(276, 22)
        Me.txtBeforeTRNKana.TabIndex = 93
        Me.txtBeforeTRNKana.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(13, 17)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 94
        Me.Label8.Text = "フリガナ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBeforeTRN
        '
        Me.txtBeforeTRN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeTRN.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBeforeTRN.Location = New System.Drawing.Point(142, 50)
        Me.txtBeforeTRN.MaxLength = 10
        Me.txtBeforeTRN.Name = "txtBeforeTRN"
        Me.txtBeforeTRN.ReadOnly = True
        Me.txtBeforeTRN.Size = New System.Drawing.Size(276, 22)
        Me.txtBeforeTRN.TabIndex = 92
        Me.txtBeforeTRN.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(13, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 22)
        Me.Label3.TabIndex = 91
        Me.Label3.Text = "商号又は名称"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEditRewriteLicenseShogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(504, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditRewriteLicenseShogo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商号又は名称の変更"
        Me.panCorporateTypePos.ResumeLayout(False)
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.panFullTimeFlg.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents radPos2 As System.Windows.Forms.RadioButton
    Friend WithEvents radPos1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtTRN As System.Windows.Forms.TextBox
    Friend WithEvents txtTRNKana As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents panCorporateTypePos As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCorporateType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents panFullTimeFlg As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txtBeforeTRNKana As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtBeforeTRN As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
