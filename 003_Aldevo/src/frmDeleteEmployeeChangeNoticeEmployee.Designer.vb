<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeleteEmployeeChangeNoticeEmployee
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.txtBirthday = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtJobtype = New System.Windows.Forms.TextBox()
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
        Me.txtCityNM = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(362, 31)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 3
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'txtBirthday
        '
        Me.txtBirthday.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBirthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBirthday.Location = New System.Drawing.Point(136, 89)
        Me.txtBirthday.MaxLength = 8
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.ReadOnly = True
        Me.txtBirthday.Size = New System.Drawing.Size(138, 22)
        Me.txtBirthday.TabIndex = 708
        Me.txtBirthday.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(11, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 22)
        Me.Label5.TabIndex = 707
        Me.Label5.Text = "生年月日"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 22)
        Me.Label3.TabIndex = 706
        Me.Label3.Text = "変更年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModDate
        '
        Me.txtModDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(136, 10)
        Me.txtModDate.MaxLength = 13
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(138, 22)
        Me.txtModDate.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 163)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(94, 22)
        Me.Label2.TabIndex = 704
        Me.Label2.Text = "職務内容"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJobtype
        '
        Me.txtJobtype.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtJobtype.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtJobtype.Location = New System.Drawing.Point(136, 163)
        Me.txtJobtype.MaxLength = 40
        Me.txtJobtype.Name = "txtJobtype"
        Me.txtJobtype.ReadOnly = True
        Me.txtJobtype.Size = New System.Drawing.Size(276, 22)
        Me.txtJobtype.TabIndex = 699
        Me.txtJobtype.TabStop = False
        '
        'txtSex
        '
        Me.txtSex.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtSex.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSex.Location = New System.Drawing.Point(136, 63)
        Me.txtSex.MaxLength = 8
        Me.txtSex.Name = "txtSex"
        Me.txtSex.ReadOnly = True
        Me.txtSex.Size = New System.Drawing.Size(72, 22)
        Me.txtSex.TabIndex = 694
        Me.txtSex.TabStop = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 22)
        Me.Label1.TabIndex = 693
        Me.Label1.Text = "性別"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(11, 115)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(107, 22)
        Me.lblAddress.TabIndex = 695
        Me.lblAddress.Text = "住所"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtAddress.Location = New System.Drawing.Point(136, 137)
        Me.txtAddress.MaxLength = 40
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.ReadOnly = True
        Me.txtAddress.Size = New System.Drawing.Size(276, 22)
        Me.txtAddress.TabIndex = 697
        Me.txtAddress.TabStop = False
        '
        'txtCityCD
        '
        Me.txtCityCD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityCD.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtCityCD.Location = New System.Drawing.Point(136, 115)
        Me.txtCityCD.MaxLength = 40
        Me.txtCityCD.Name = "txtCityCD"
        Me.txtCityCD.ReadOnly = True
        Me.txtCityCD.Size = New System.Drawing.Size(60, 22)
        Me.txtCityCD.TabIndex = 696
        Me.txtCityCD.TabStop = False
        '
        'txtBefOfficeNM
        '
        Me.txtBefOfficeNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBefOfficeNM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBefOfficeNM.Location = New System.Drawing.Point(136, 215)
        Me.txtBefOfficeNM.MaxLength = 13
        Me.txtBefOfficeNM.Name = "txtBefOfficeNM"
        Me.txtBefOfficeNM.ReadOnly = True
        Me.txtBefOfficeNM.Size = New System.Drawing.Size(128, 22)
        Me.txtBefOfficeNM.TabIndex = 703
        Me.txtBefOfficeNM.TabStop = False
        '
        'lblFax
        '
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.Location = New System.Drawing.Point(11, 215)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(128, 22)
        Me.lblFax.TabIndex = 702
        Me.lblFax.Text = "前事務所名"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEnpNumber
        '
        Me.txtEnpNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtEnpNumber.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEnpNumber.Location = New System.Drawing.Point(136, 189)
        Me.txtEnpNumber.MaxLength = 13
        Me.txtEnpNumber.Name = "txtEnpNumber"
        Me.txtEnpNumber.ReadOnly = True
        Me.txtEnpNumber.Size = New System.Drawing.Size(128, 22)
        Me.txtEnpNumber.TabIndex = 701
        Me.txtEnpNumber.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 189)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(128, 22)
        Me.Label8.TabIndex = 700
        Me.Label8.Text = "証明書No."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(228, 243)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(330, 243)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 12
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 22)
        Me.Label4.TabIndex = 692
        Me.Label4.Text = "氏名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbStaffNM
        '
        Me.cmbStaffNM.DisplayMember = "OfficeNM"
        Me.cmbStaffNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaffNM.FormattingEnabled = True
        Me.cmbStaffNM.Location = New System.Drawing.Point(136, 36)
        Me.cmbStaffNM.Name = "cmbStaffNM"
        Me.cmbStaffNM.Size = New System.Drawing.Size(220, 23)
        Me.cmbStaffNM.TabIndex = 2
        Me.cmbStaffNM.ValueMember = "OfficeCD"
        '
        'txtCityNM
        '
        Me.txtCityNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityNM.Location = New System.Drawing.Point(196, 115)
        Me.txtCityNM.Name = "txtCityNM"
        Me.txtCityNM.ReadOnly = True
        Me.txtCityNM.Size = New System.Drawing.Size(216, 22)
        Me.txtCityNM.TabIndex = 709
        Me.txtCityNM.TabStop = False
        '
        'frmDeleteEmployeeChangeNoticeEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(435, 275)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtCityNM)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtJobtype)
        Me.Controls.Add(Me.txtSex)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtCityCD)
        Me.Controls.Add(Me.txtBefOfficeNM)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtEnpNumber)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbStaffNM)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDeleteEmployeeChangeNoticeEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "従事しなくなった者"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents txtBirthday As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtJobtype As System.Windows.Forms.TextBox
    Friend WithEvents txtSex As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents txtCityCD As System.Windows.Forms.TextBox
    Friend WithEvents txtBefOfficeNM As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtEnpNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbStaffNM As System.Windows.Forms.ComboBox
    Friend WithEvents txtCityNM As TextBox
End Class
