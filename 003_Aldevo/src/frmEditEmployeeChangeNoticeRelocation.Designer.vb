<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditEmployeeChangeNoticeRelocation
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
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBefOfficeNM = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.cmbOfficeNM = New System.Windows.Forms.ComboBox()
        Me.cmbStaffNM = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(365, 34)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 3
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(131, 22)
        Me.Label4.TabIndex = 669
        Me.Label4.Text = "氏名"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBefOfficeNM
        '
        Me.txtBefOfficeNM.BackColor = System.Drawing.SystemColors.Info
        Me.txtBefOfficeNM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBefOfficeNM.Location = New System.Drawing.Point(141, 97)
        Me.txtBefOfficeNM.MaxLength = 13
        Me.txtBefOfficeNM.Name = "txtBefOfficeNM"
        Me.txtBefOfficeNM.ReadOnly = True
        Me.txtBefOfficeNM.Size = New System.Drawing.Size(220, 22)
        Me.txtBefOfficeNM.TabIndex = 683
        Me.txtBefOfficeNM.TabStop = False
        '
        'lblFax
        '
        Me.lblFax.BackColor = System.Drawing.Color.Transparent
        Me.lblFax.Location = New System.Drawing.Point(11, 96)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Size = New System.Drawing.Size(128, 22)
        Me.lblFax.TabIndex = 682
        Me.lblFax.Text = "前事務所名"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 22)
        Me.Label1.TabIndex = 684
        Me.Label1.Text = "転勤後事務所名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(231, 131)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 11
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(333, 131)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 10
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 22)
        Me.Label3.TabIndex = 688
        Me.Label3.Text = "転勤年月日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtModDate
        '
        Me.txtModDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(141, 10)
        Me.txtModDate.MaxLength = 13
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(136, 22)
        Me.txtModDate.TabIndex = 1
        '
        'cmbOfficeNM
        '
        Me.cmbOfficeNM.DisplayMember = "OfficeCD"
        Me.cmbOfficeNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOfficeNM.FormattingEnabled = True
        Me.cmbOfficeNM.Location = New System.Drawing.Point(141, 67)
        Me.cmbOfficeNM.Name = "cmbOfficeNM"
        Me.cmbOfficeNM.Size = New System.Drawing.Size(220, 23)
        Me.cmbOfficeNM.TabIndex = 4
        Me.cmbOfficeNM.ValueMember = "OfficeCD"
        '
        'cmbStaffNM
        '
        Me.cmbStaffNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbStaffNM.FormattingEnabled = True
        Me.cmbStaffNM.Location = New System.Drawing.Point(141, 38)
        Me.cmbStaffNM.Name = "cmbStaffNM"
        Me.cmbStaffNM.Size = New System.Drawing.Size(220, 23)
        Me.cmbStaffNM.TabIndex = 2
        '
        'frmEditEmployeeChangeNoticeRelocation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(441, 169)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbStaffNM)
        Me.Controls.Add(Me.cmbOfficeNM)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.txtBefOfficeNM)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditEmployeeChangeNoticeRelocation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "転勤した者"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSearchStaff As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents txtBefOfficeNM As TextBox
    Friend WithEvents lblFax As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents txtModDate As TextBox
    Friend WithEvents cmbOfficeNM As ComboBox
    Friend WithEvents cmbStaffNM As ComboBox
End Class
