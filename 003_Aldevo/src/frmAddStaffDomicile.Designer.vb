<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddStaffDomicile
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
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtCityNMShow = New System.Windows.Forms.TextBox()
        Me.txtCityCD = New System.Windows.Forms.TextBox()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.txtZipCD = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.lblZipCD = New System.Windows.Forms.Label()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnCityCD = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 15)
        Me.Label5.TabIndex = 141
        Me.Label5.Text = "市区町村コード"
        '
        'txtCityNMShow
        '
        Me.txtCityNMShow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtCityNMShow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCityNMShow.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityNMShow.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txtCityNMShow.Location = New System.Drawing.Point(238, 40)
        Me.txtCityNMShow.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCityNMShow.Name = "txtCityNMShow"
        Me.txtCityNMShow.ReadOnly = True
        Me.txtCityNMShow.Size = New System.Drawing.Size(184, 22)
        Me.txtCityNMShow.TabIndex = 137
        Me.txtCityNMShow.TabStop = False
        '
        'txtCityCD
        '
        Me.txtCityCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCityCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCityCD.Location = New System.Drawing.Point(115, 40)
        Me.txtCityCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCityCD.MaxLength = 6
        Me.txtCityCD.Name = "txtCityCD"
        Me.txtCityCD.Size = New System.Drawing.Size(75, 22)
        Me.txtCityCD.TabIndex = 136
        '
        'txtAddress
        '
        Me.txtAddress.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddress.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtAddress.Location = New System.Drawing.Point(114, 69)
        Me.txtAddress.MaxLength = 80
        Me.txtAddress.Multiline = True
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(307, 44)
        Me.txtAddress.TabIndex = 138
        Me.txtAddress.Tag = ""
        '
        'txtZipCD
        '
        Me.txtZipCD.BackColor = System.Drawing.SystemColors.Window
        Me.txtZipCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtZipCD.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtZipCD.Location = New System.Drawing.Point(114, 12)
        Me.txtZipCD.MaxLength = 8
        Me.txtZipCD.Name = "txtZipCD"
        Me.txtZipCD.Size = New System.Drawing.Size(80, 22)
        Me.txtZipCD.TabIndex = 135
        Me.txtZipCD.Tag = ""
        '
        'lblAddress
        '
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddress.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblAddress.Location = New System.Drawing.Point(11, 71)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(126, 44)
        Me.lblAddress.TabIndex = 140
        Me.lblAddress.Text = "住所"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblZipCD
        '
        Me.lblZipCD.BackColor = System.Drawing.Color.Transparent
        Me.lblZipCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZipCD.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblZipCD.Location = New System.Drawing.Point(11, 10)
        Me.lblZipCD.Name = "lblZipCD"
        Me.lblZipCD.Size = New System.Drawing.Size(126, 22)
        Me.lblZipCD.TabIndex = 139
        Me.lblZipCD.Text = "郵便番号"
        Me.lblZipCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(323, 120)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 142
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(219, 120)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 143
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'btnCityCD
        '
        Me.btnCityCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCityCD.Location = New System.Drawing.Point(192, 39)
        Me.btnCityCD.Name = "btnCityCD"
        Me.btnCityCD.Size = New System.Drawing.Size(45, 24)
        Me.btnCityCD.TabIndex = 137
        Me.btnCityCD.Text = "参照"
        Me.btnCityCD.UseVisualStyleBackColor = True
        '
        'frmAddStaffDomicile
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(427, 153)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCityCD)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtCityNMShow)
        Me.Controls.Add(Me.txtCityCD)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.txtZipCD)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.lblZipCD)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddStaffDomicile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "職員の本籍登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As Label
    Friend WithEvents txtCityNMShow As TextBox
    Friend WithEvents txtCityCD As TextBox
    Friend WithEvents txtAddress As TextBox
    Friend WithEvents txtZipCD As TextBox
    Friend WithEvents lblAddress As Label
    Friend WithEvents lblZipCD As Label
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents btnCityCD As Button
End Class
