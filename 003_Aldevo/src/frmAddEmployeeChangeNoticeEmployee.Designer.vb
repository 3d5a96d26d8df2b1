<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddEmployeeChangeNoticeEmployee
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
        Me.txtSex = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtCityCD = New System.Windows.Forms.TextBox()
        Me.txtBefOfficeNM = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtEnpNumber = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbStaffNM = New System.Windows.Forms.ComboBox()
        Me.txtJobtype = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdOfficeMst = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtBirthday = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.txtCityNM = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtSex
        '
        Me.txtSex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSex.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSex.Location = New System.Drawing.Point(131, 64)
        Me.txtSex.MaxLength = 8
        Me.txtSex.Name = "txtSex"
        Me.txtSex.ReadOnly = True
        Me.txtSex.Size = New System.Drawing.Size(72, 22)
        Me.txtSex.TabIndex = 670
        Me.txtSex.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 22)
        Me.Label1.TabIndex = 669
        Me.Label1.Text = "性別"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(11, 117)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(111, 22)
        Me.lblAddress.TabIndex = 671
        Me.lblAddress.Text = "住所"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress.Location = New System.Drawing.Point(131, 140)
        Me.txtAddress.MaxLength = 40
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(276, 22)
        Me.txtAddress.TabIndex = 673
        Me.txtAddress.TabStop = False
        '
        'txtCityCD
        '
        Me.txtCityCD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityCD.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtCityCD.Location = New System.Drawing.Point(131, 117)
        Me.txtCityCD.MaxLength = 6
        Me.txtCityCD.Name = "txtCityCD"
        Me.txtCityCD.ReadOnly = True
        Me.txtCityCD.Size = New System.Drawing.Size(60, 22)
        Me.txtCityCD.TabIndex = 672
        Me.txtCityCD.TabStop = False
        '
        'txtBefOfficeNM
        '
        Me.txtBefOfficeNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBefOfficeNM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBefOfficeNM.Location = New System.Drawing.Point(131, 223)
        Me.txtBefOfficeNM.MaxLength = 13
        Me.txtBefOfficeNM.Name = "txtBefOfficeNM"
        Me.txtBefOfficeNM.ReadOnly = True
        Me.txtBefOfficeNM.Size = New System.Drawing.Size(128, 22)
        Me.txtBefOfficeNM.TabIndex = 681
        Me.txtBefOfficeNM.TabStop = False
        '
        'lblFax
        '
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.Location = New System.Drawing.Point(11, 223)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(114, 22)
        Me.lblFax.TabIndex = 680
        Me.lblFax.Text = "前事務所名"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEnpNumber
        '
        Me.txtEnpNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEnpNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEnpNumber.Location = New System.Drawing.Point(131, 195)
        Me.txtEnpNumber.MaxLength = 13
        Me.txtEnpNumber.Name = "txtEnpNumber"
        Me.txtEnpNumber.ReadOnly = True
        Me.txtEnpNumber.Size = New System.Drawing.Size(128, 22)
        Me.txtEnpNumber.TabIndex = 679
        Me.txtEnpNumber.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 195)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 678
        Me.Label8.Text = "証明書No."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(223, 251)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(325, 251)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 12
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 35)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(111, 22)
        Me.Label4.TabIndex = 666
        Me.Label4.Text = "氏名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStaffNM
        '
        Me.cmbStaffNM.DisplayMember = "OfficeNM"
        Me.cmbStaffNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaffNM.FormattingEnabled = True
        Me.cmbStaffNM.Location = New System.Drawing.Point(131, 35)
        Me.cmbStaffNM.Name = "cmbStaffNM"
        Me.cmbStaffNM.Size = New System.Drawing.Size(220, 23)
        Me.cmbStaffNM.TabIndex = 2
        Me.cmbStaffNM.ValueMember = "OfficeCD"
        '
        'txtJobtype
        '
        Me.txtJobtype.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtJobtype.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtJobtype.Location = New System.Drawing.Point(131, 168)
        Me.txtJobtype.MaxLength = 40
        Me.txtJobtype.Name = "txtJobtype"
        Me.txtJobtype.ReadOnly = True
        Me.txtJobtype.Size = New System.Drawing.Size(276, 22)
        Me.txtJobtype.TabIndex = 677
        Me.txtJobtype.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(15, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 22)
        Me.Label6.TabIndex = 676
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOfficeMst
        '
        Me.cmdOfficeMst.Location = New System.Drawing.Point(11, 251)
        Me.cmdOfficeMst.Name = "cmdOfficeMst"
        Me.cmdOfficeMst.Size = New System.Drawing.Size(111, 30)
        Me.cmdOfficeMst.TabIndex = 10
        Me.cmdOfficeMst.Text = "職員登録(&T)"
        Me.cmdOfficeMst.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 22)
        Me.Label2.TabIndex = 682
        Me.Label2.Text = "職務内容"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModDate
        '
        Me.txtModDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(131, 10)
        Me.txtModDate.MaxLength = 13
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(137, 22)
        Me.txtModDate.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 22)
        Me.Label3.TabIndex = 684
        Me.Label3.Text = "従事年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBirthday
        '
        Me.txtBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBirthday.Location = New System.Drawing.Point(131, 91)
        Me.txtBirthday.MaxLength = 8
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.ReadOnly = True
        Me.txtBirthday.Size = New System.Drawing.Size(137, 22)
        Me.txtBirthday.TabIndex = 686
        Me.txtBirthday.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 91)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 22)
        Me.Label5.TabIndex = 685
        Me.Label5.Text = "生年月日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(357, 31)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 3
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'txtCityNM
        '
        Me.txtCityNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityNM.Location = New System.Drawing.Point(191, 117)
        Me.txtCityNM.Name = "txtCityNM"
        Me.txtCityNM.ReadOnly = True
        Me.txtCityNM.Size = New System.Drawing.Size(216, 22)
        Me.txtCityNM.TabIndex = 688
        Me.txtCityNM.TabStop = False
        '
        'frmAddEmployeeChangeNoticeEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(434, 290)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCityNM)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtJobtype)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtSex)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtCityCD)
        Me.Controls.Add(Me.txtBefOfficeNM)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtEnpNumber)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdOfficeMst)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbStaffNM)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddEmployeeChangeNoticeEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新たに従事する者"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSex As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCityCD As System.Windows.Forms.TextBox
    Friend WithEvents txtBefOfficeNM As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtEnpNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdOfficeMst As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbStaffNM As System.Windows.Forms.ComboBox
    Friend WithEvents txtJobtype As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBirthday As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnSearchStaff As Button
    Friend WithEvents txtCityNM As TextBox
End Class
