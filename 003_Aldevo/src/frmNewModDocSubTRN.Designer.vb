<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDocSubTRN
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
        Me.radPos1 = New System.Windows.Forms.RadioButton()
        Me.radPos2 = New System.Windows.Forms.RadioButton()
        Me.panCorporateTypePos = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbCorporateType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSubmit = New System.Windows.Forms.TextBox()
        Me.txtAfterTRN = New System.Windows.Forms.TextBox()
        Me.txtAfterTRNKana = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.panModContent = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtBeforeTRN = New System.Windows.Forms.TextBox()
        Me.txtBeforeTRNKana = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.panCorporateTypePos.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(316, 288)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(418, 288)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 22
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(174, 18)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 1
        Me.txtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(42, 18)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 22)
        Me.Label43.TabIndex = 32
        Me.Label43.Text = "変更年月日"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'radPos1
        '
        Me.radPos1.Checked = True
        Me.radPos1.Location = New System.Drawing.Point(8, 4)
        Me.radPos1.Name = "radPos1"
        Me.radPos1.Size = New System.Drawing.Size(44, 20)
        Me.radPos1.TabIndex = 3
        Me.radPos1.TabStop = True
        Me.radPos1.Text = "前"
        Me.radPos1.UseVisualStyleBackColor = True
        '
        'radPos2
        '
        Me.radPos2.Location = New System.Drawing.Point(72, 4)
        Me.radPos2.Name = "radPos2"
        Me.radPos2.Size = New System.Drawing.Size(44, 20)
        Me.radPos2.TabIndex = 4
        Me.radPos2.TabStop = True
        Me.radPos2.Text = "後"
        Me.radPos2.UseVisualStyleBackColor = True
        '
        'panCorporateTypePos
        '
        Me.panCorporateTypePos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panCorporateTypePos.Controls.Add(Me.radPos2)
        Me.panCorporateTypePos.Controls.Add(Me.radPos1)
        Me.panCorporateTypePos.Location = New System.Drawing.Point(174, 78)
        Me.panCorporateTypePos.Name = "panCorporateTypePos"
        Me.panCorporateTypePos.Size = New System.Drawing.Size(124, 28)
        Me.panCorporateTypePos.TabIndex = 3
        Me.panCorporateTypePos.TabStop = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(42, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 28)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "法人の種類の位置"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbCorporateType
        '
        Me.cmbCorporateType.DisplayMember = "CorporateType"
        Me.cmbCorporateType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCorporateType.FormattingEnabled = True
        Me.cmbCorporateType.Location = New System.Drawing.Point(174, 48)
        Me.cmbCorporateType.Name = "cmbCorporateType"
        Me.cmbCorporateType.Size = New System.Drawing.Size(124, 23)
        Me.cmbCorporateType.TabIndex = 2
        Me.cmbCorporateType.ValueMember = "CorporateCD"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(42, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 22)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "法人の種類"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(315, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 22)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "届出事項"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'txtSubmit
        '
        Me.txtSubmit.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubmit.Location = New System.Drawing.Point(389, 48)
        Me.txtSubmit.MaxLength = 20
        Me.txtSubmit.Multiline = True
        Me.txtSubmit.Name = "txtSubmit"
        Me.txtSubmit.Size = New System.Drawing.Size(61, 22)
        Me.txtSubmit.TabIndex = 7
        Me.txtSubmit.Visible = False
        '
        'txtAfterTRN
        '
        Me.txtAfterTRN.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAfterTRN.Location = New System.Drawing.Point(174, 144)
        Me.txtAfterTRN.MaxLength = 40
        Me.txtAfterTRN.Name = "txtAfterTRN"
        Me.txtAfterTRN.Size = New System.Drawing.Size(276, 22)
        Me.txtAfterTRN.TabIndex = 5
        '
        'txtAfterTRNKana
        '
        Me.txtAfterTRNKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtAfterTRNKana.Location = New System.Drawing.Point(174, 114)
        Me.txtAfterTRNKana.MaxLength = 40
        Me.txtAfterTRNKana.Name = "txtAfterTRNKana"
        Me.txtAfterTRNKana.Size = New System.Drawing.Size(276, 22)
        Me.txtAfterTRNKana.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(42, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 22)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "フリガナ"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(42, 144)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 22)
        Me.Label7.TabIndex = 43
        Me.Label7.Text = "商号・名称"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panModContent
        '
        Me.panModContent.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panModContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panModContent.Location = New System.Drawing.Point(32, 10)
        Me.panModContent.Name = "panModContent"
        Me.panModContent.Size = New System.Drawing.Size(481, 164)
        Me.panModContent.TabIndex = 44
        Me.panModContent.TabStop = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.txtBeforeTRN)
        Me.Panel1.Controls.Add(Me.txtBeforeTRNKana)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Location = New System.Drawing.Point(55, 189)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(458, 88)
        Me.Panel1.TabIndex = 45
        Me.Panel1.TabStop = True
        '
        'txtBeforeTRN
        '
        Me.txtBeforeTRN.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeTRN.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtBeforeTRN.Location = New System.Drawing.Point(145, 44)
        Me.txtBeforeTRN.MaxLength = 40
        Me.txtBeforeTRN.Name = "txtBeforeTRN"
        Me.txtBeforeTRN.ReadOnly = True
        Me.txtBeforeTRN.Size = New System.Drawing.Size(276, 22)
        Me.txtBeforeTRN.TabIndex = 44
        Me.txtBeforeTRN.TabStop = False
        '
        'txtBeforeTRNKana
        '
        Me.txtBeforeTRNKana.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBeforeTRNKana.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtBeforeTRNKana.Location = New System.Drawing.Point(145, 14)
        Me.txtBeforeTRNKana.MaxLength = 40
        Me.txtBeforeTRNKana.Name = "txtBeforeTRNKana"
        Me.txtBeforeTRNKana.ReadOnly = True
        Me.txtBeforeTRNKana.Size = New System.Drawing.Size(276, 22)
        Me.txtBeforeTRNKana.TabIndex = 45
        Me.txtBeforeTRNKana.TabStop = False
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(13, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "フリガナ"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(13, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 22)
        Me.Label9.TabIndex = 47
        Me.Label9.Text = "商号・名称"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Gray
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(34, 189)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 88)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "変更前"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Gray
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(11, 10)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 164)
        Me.Label5.TabIndex = 47
        Me.Label5.Text = "変更後"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(11, 174)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 24)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "▲"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Location = New System.Drawing.Point(19, 187)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(2, 54)
        Me.Label11.TabIndex = 49
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label12.Location = New System.Drawing.Point(21, 239)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 2)
        Me.Label12.TabIndex = 50
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNewModDocSubTRN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(524, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtAfterTRN)
        Me.Controls.Add(Me.txtAfterTRNKana)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.txtSubmit)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.panCorporateTypePos)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbCorporateType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.panModContent)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewModDocSubTRN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商号・名称"
        Me.panCorporateTypePos.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents txtModDate As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents radPos1 As RadioButton
    Friend WithEvents radPos2 As RadioButton
    Friend WithEvents panCorporateTypePos As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents cmbCorporateType As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtSubmit As TextBox
    Friend WithEvents txtAfterTRN As TextBox
    Friend WithEvents txtAfterTRNKana As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents panModContent As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents txtBeforeTRN As TextBox
    Friend WithEvents txtBeforeTRNKana As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
End Class
