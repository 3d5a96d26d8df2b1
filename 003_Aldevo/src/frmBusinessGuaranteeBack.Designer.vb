<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmBusinessGuaranteeBack
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.lblAddDate = New System.Windows.Forms.Label()
        Me.txtBackDate = New System.Windows.Forms.TextBox()
        Me.cmbOffice1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.radType5 = New System.Windows.Forms.RadioButton()
        Me.radType4 = New System.Windows.Forms.RadioButton()
        Me.radType3 = New System.Windows.Forms.RadioButton()
        Me.radType2 = New System.Windows.Forms.RadioButton()
        Me.radType1 = New System.Windows.Forms.RadioButton()
        Me.txtRelationOther = New System.Windows.Forms.TextBox()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbOffice3 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbOffice2 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAbolitionDate = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBelongs = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtTEL = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBackMoney = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(11, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(113, 22)
        Me.Label12.TabIndex = 729
        Me.Label12.Text = "作成書類名"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(152, 9)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(292, 22)
        Me.txtTitle.TabIndex = 1
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(152, 35)
        Me.txtAddDate.MaxLength = 13
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(141, 22)
        Me.txtAddDate.TabIndex = 2
        '
        'lblAddDate
        '
        Me.lblAddDate.BackColor = System.Drawing.Color.Transparent
        Me.lblAddDate.Location = New System.Drawing.Point(11, 34)
        Me.lblAddDate.Name = "lblAddDate"
        Me.lblAddDate.Size = New System.Drawing.Size(67, 22)
        Me.lblAddDate.TabIndex = 728
        Me.lblAddDate.Text = "作成日付"
        Me.lblAddDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBackDate
        '
        Me.txtBackDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtBackDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBackDate.Location = New System.Drawing.Point(139, 13)
        Me.txtBackDate.MaxLength = 13
        Me.txtBackDate.Name = "txtBackDate"
        Me.txtBackDate.Size = New System.Drawing.Size(141, 22)
        Me.txtBackDate.TabIndex = 6
        '
        'cmbOffice1
        '
        Me.cmbOffice1.DisplayMember = "OfficeNM"
        Me.cmbOffice1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice1.FormattingEnabled = True
        Me.cmbOffice1.Location = New System.Drawing.Point(139, 41)
        Me.cmbOffice1.Name = "cmbOffice1"
        Me.cmbOffice1.Size = New System.Drawing.Size(220, 23)
        Me.cmbOffice1.TabIndex = 7
        Me.cmbOffice1.ValueMember = "OfficeCD"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(8, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 22)
        Me.Label3.TabIndex = 727
        Me.Label3.Text = "免許の失効・取消"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(301, 474)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 21
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(403, 474)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 20
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(281, 28)
        Me.Label1.TabIndex = 732
        Me.Label1.Text = "届出者と営業保証金を供託した者との関係"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.radType5)
        Me.panFullTimeFlg.Controls.Add(Me.radType4)
        Me.panFullTimeFlg.Controls.Add(Me.radType3)
        Me.panFullTimeFlg.Controls.Add(Me.radType2)
        Me.panFullTimeFlg.Controls.Add(Me.radType1)
        Me.panFullTimeFlg.Location = New System.Drawing.Point(152, 87)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(359, 30)
        Me.panFullTimeFlg.TabIndex = 3
        Me.panFullTimeFlg.TabStop = True
        '
        'radType5
        '
        Me.radType5.BackColor = System.Drawing.Color.Transparent
        Me.radType5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType5.Location = New System.Drawing.Point(294, 3)
        Me.radType5.Name = "radType5"
        Me.radType5.Size = New System.Drawing.Size(64, 22)
        Me.radType5.TabIndex = 8
        Me.radType5.TabStop = True
        Me.radType5.Text = "その他"
        Me.radType5.UseVisualStyleBackColor = False
        '
        'radType4
        '
        Me.radType4.BackColor = System.Drawing.Color.Transparent
        Me.radType4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType4.Location = New System.Drawing.Point(194, 3)
        Me.radType4.Name = "radType4"
        Me.radType4.Size = New System.Drawing.Size(105, 22)
        Me.radType4.TabIndex = 7
        Me.radType4.TabStop = True
        Me.radType4.Text = "破産管財人"
        Me.radType4.UseVisualStyleBackColor = False
        '
        'radType3
        '
        Me.radType3.BackColor = System.Drawing.Color.Transparent
        Me.radType3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType3.Location = New System.Drawing.Point(128, 3)
        Me.radType3.Name = "radType3"
        Me.radType3.Size = New System.Drawing.Size(70, 22)
        Me.radType3.TabIndex = 6
        Me.radType3.TabStop = True
        Me.radType3.Text = "清算人"
        Me.radType3.UseVisualStyleBackColor = False
        '
        'radType2
        '
        Me.radType2.BackColor = System.Drawing.Color.Transparent
        Me.radType2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType2.Location = New System.Drawing.Point(61, 3)
        Me.radType2.Name = "radType2"
        Me.radType2.Size = New System.Drawing.Size(81, 22)
        Me.radType2.TabIndex = 5
        Me.radType2.TabStop = True
        Me.radType2.Text = "相続人"
        Me.radType2.UseVisualStyleBackColor = False
        '
        'radType1
        '
        Me.radType1.BackColor = System.Drawing.Color.Transparent
        Me.radType1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType1.Location = New System.Drawing.Point(4, 3)
        Me.radType1.Name = "radType1"
        Me.radType1.Size = New System.Drawing.Size(59, 22)
        Me.radType1.TabIndex = 4
        Me.radType1.TabStop = True
        Me.radType1.Text = "本人"
        Me.radType1.UseVisualStyleBackColor = False
        '
        'txtRelationOther
        '
        Me.txtRelationOther.BackColor = System.Drawing.SystemColors.Window
        Me.txtRelationOther.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRelationOther.Location = New System.Drawing.Point(152, 124)
        Me.txtRelationOther.MaxLength = 30
        Me.txtRelationOther.Name = "txtRelationOther"
        Me.txtRelationOther.Size = New System.Drawing.Size(348, 22)
        Me.txtRelationOther.TabIndex = 4
        '
        'lblOther
        '
        Me.lblOther.BackColor = System.Drawing.Color.Transparent
        Me.lblOther.Location = New System.Drawing.Point(11, 123)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(111, 22)
        Me.lblOther.TabIndex = 735
        Me.lblOther.Text = "その他"
        Me.lblOther.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmbOffice3)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cmbOffice2)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.cmbOffice1)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.txtAbolitionDate)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtBackDate)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(12, 187)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(488, 167)
        Me.Panel1.TabIndex = 6
        Me.Panel1.TabStop = True
        '
        'cmbOffice3
        '
        Me.cmbOffice3.DisplayMember = "OfficeNM"
        Me.cmbOffice3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice3.FormattingEnabled = True
        Me.cmbOffice3.Location = New System.Drawing.Point(139, 99)
        Me.cmbOffice3.Name = "cmbOffice3"
        Me.cmbOffice3.Size = New System.Drawing.Size(220, 23)
        Me.cmbOffice3.TabIndex = 9
        Me.cmbOffice3.ValueMember = "OfficeCD"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(8, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 22)
        Me.Label8.TabIndex = 734
        Me.Label8.Text = "事務所３"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbOffice2
        '
        Me.cmbOffice2.DisplayMember = "OfficeNM"
        Me.cmbOffice2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOffice2.FormattingEnabled = True
        Me.cmbOffice2.Location = New System.Drawing.Point(139, 70)
        Me.cmbOffice2.Name = "cmbOffice2"
        Me.cmbOffice2.Size = New System.Drawing.Size(220, 23)
        Me.cmbOffice2.TabIndex = 8
        Me.cmbOffice2.ValueMember = "OfficeCD"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(8, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 22)
        Me.Label7.TabIndex = 732
        Me.Label7.Text = "事務所２"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(8, 42)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 22)
        Me.Label6.TabIndex = 730
        Me.Label6.Text = "事務所１"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAbolitionDate
        '
        Me.txtAbolitionDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAbolitionDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAbolitionDate.Location = New System.Drawing.Point(139, 128)
        Me.txtAbolitionDate.MaxLength = 13
        Me.txtAbolitionDate.Name = "txtAbolitionDate"
        Me.txtAbolitionDate.Size = New System.Drawing.Size(141, 22)
        Me.txtAbolitionDate.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(8, 129)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 22)
        Me.Label5.TabIndex = 729
        Me.Label5.Text = "廃止日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(21, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(102, 22)
        Me.Label4.TabIndex = 728
        Me.Label4.Text = "取り戻しの原因"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBelongs
        '
        Me.txtBelongs.BackColor = System.Drawing.SystemColors.Window
        Me.txtBelongs.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBelongs.Location = New System.Drawing.Point(139, 15)
        Me.txtBelongs.MaxLength = 13
        Me.txtBelongs.Name = "txtBelongs"
        Me.txtBelongs.Size = New System.Drawing.Size(247, 22)
        Me.txtBelongs.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(24, 357)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 22)
        Me.Label9.TabIndex = 737
        Me.Label9.Text = "申請事務担当者"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtTEL)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.txtName)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtBelongs)
        Me.Panel2.Location = New System.Drawing.Point(12, 368)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(488, 98)
        Me.Panel2.TabIndex = 11
        Me.Panel2.TabStop = True
        '
        'txtTEL
        '
        Me.txtTEL.BackColor = System.Drawing.SystemColors.Window
        Me.txtTEL.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTEL.Location = New System.Drawing.Point(139, 67)
        Me.txtTEL.MaxLength = 13
        Me.txtTEL.Name = "txtTEL"
        Me.txtTEL.Size = New System.Drawing.Size(141, 22)
        Me.txtTEL.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Location = New System.Drawing.Point(8, 67)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 22)
        Me.Label13.TabIndex = 739
        Me.Label13.Text = "電話番号"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.SystemColors.Window
        Me.txtName.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtName.Location = New System.Drawing.Point(139, 41)
        Me.txtName.MaxLength = 13
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(247, 22)
        Me.txtName.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(8, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(109, 22)
        Me.Label11.TabIndex = 737
        Me.Label11.Text = "氏名"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(8, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(109, 22)
        Me.Label10.TabIndex = 735
        Me.Label10.Text = "所属"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 149)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(134, 22)
        Me.Label2.TabIndex = 735
        Me.Label2.Text = "取戻営業保証金"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBackMoney
        '
        Me.txtBackMoney.BackColor = System.Drawing.SystemColors.Window
        Me.txtBackMoney.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBackMoney.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBackMoney.Location = New System.Drawing.Point(152, 150)
        Me.txtBackMoney.MaxLength = 13
        Me.txtBackMoney.Name = "txtBackMoney"
        Me.txtBackMoney.Size = New System.Drawing.Size(141, 22)
        Me.txtBackMoney.TabIndex = 5
        Me.txtBackMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(294, 149)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(61, 22)
        Me.Label14.TabIndex = 739
        Me.Label14.Text = "百万円"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmBusinessGuaranteeBack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(513, 506)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtBackMoney)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtRelationOther)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblOther)
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.lblAddDate)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBusinessGuaranteeBack"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "営業保証金取戻し公告済届出書"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label12 As Label
    Friend WithEvents txtTitle As TextBox
    Friend WithEvents txtAddDate As TextBox
    Friend WithEvents lblAddDate As Label
    Friend WithEvents txtBackDate As TextBox
    Friend WithEvents cmbOffice1 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents panFullTimeFlg As Panel
    Friend WithEvents radType5 As RadioButton
    Friend WithEvents radType4 As RadioButton
    Friend WithEvents radType3 As RadioButton
    Friend WithEvents radType2 As RadioButton
    Friend WithEvents radType1 As RadioButton
    Friend WithEvents txtRelationOther As TextBox
    Friend WithEvents lblOther As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmbOffice3 As ComboBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmbOffice2 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents txtAbolitionDate As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents txtBelongs As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents txtTEL As TextBox
    Friend WithEvents Label13 As Label
    Friend WithEvents txtName As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtBackMoney As TextBox
    Friend WithEvents Label14 As Label
End Class
