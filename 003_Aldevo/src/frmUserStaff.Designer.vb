<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserStaff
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
        Me.dgvUserStaff = New System.Windows.Forms.DataGridView()
        Me.UserStaffCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserStaffNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZipCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Address = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tel = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.dgvUserStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(670, 467)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 5
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(771, 467)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 4
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'dgvUserStaff
        '
        Me.dgvUserStaff.AllowUserToResizeRows = False
        Me.dgvUserStaff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUserStaff.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UserStaffCD, Me.UserStaffNM, Me.ZipCD, Me.Address, Me.Tel, Me.Fax, Me.Pass, Me.ID})
        Me.dgvUserStaff.Location = New System.Drawing.Point(11, 41)
        Me.dgvUserStaff.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvUserStaff.Name = "dgvUserStaff"
        Me.dgvUserStaff.RowHeadersWidth = 26
        Me.dgvUserStaff.RowTemplate.Height = 21
        Me.dgvUserStaff.Size = New System.Drawing.Size(858, 418)
        Me.dgvUserStaff.TabIndex = 3
        '
        'UserStaffCD
        '
        Me.UserStaffCD.DataPropertyName = "UserStaffCD"
        Me.UserStaffCD.HeaderText = "コード"
        Me.UserStaffCD.Name = "UserStaffCD"
        Me.UserStaffCD.Width = 64
        '
        'UserStaffNM
        '
        Me.UserStaffNM.DataPropertyName = "UserStaffNM"
        Me.UserStaffNM.HeaderText = "職員名"
        Me.UserStaffNM.MaxInputLength = 20
        Me.UserStaffNM.Name = "UserStaffNM"
        '
        'ZipCD
        '
        Me.ZipCD.DataPropertyName = "ZipCD"
        Me.ZipCD.HeaderText = "郵便番号"
        Me.ZipCD.MaxInputLength = 8
        Me.ZipCD.Name = "ZipCD"
        Me.ZipCD.Width = 90
        '
        'Address
        '
        Me.Address.DataPropertyName = "Address"
        Me.Address.HeaderText = "住所"
        Me.Address.MaxInputLength = 40
        Me.Address.Name = "Address"
        Me.Address.Width = 250
        '
        'Tel
        '
        Me.Tel.DataPropertyName = "Tel"
        Me.Tel.HeaderText = "TEL"
        Me.Tel.MaxInputLength = 14
        Me.Tel.Name = "Tel"
        Me.Tel.Width = 115
        '
        'Fax
        '
        Me.Fax.DataPropertyName = "Fax"
        Me.Fax.HeaderText = "FAX"
        Me.Fax.MaxInputLength = 14
        Me.Fax.Name = "Fax"
        Me.Fax.Width = 115
        '
        'Pass
        '
        Me.Pass.DataPropertyName = "Pass"
        Me.Pass.HeaderText = "パスワード"
        Me.Pass.MaxInputLength = 10
        Me.Pass.Name = "Pass"
        Me.Pass.Width = 95
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(858, 28)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "ユーザー職員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUserStaff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(884, 507)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.dgvUserStaff)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUserStaff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "マスタ登録"
        CType(Me.dgvUserStaff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents dgvUserStaff As DataGridView
    Friend WithEvents UserStaffCD As DataGridViewTextBoxColumn
    Friend WithEvents UserStaffNM As DataGridViewTextBoxColumn
    Friend WithEvents ZipCD As DataGridViewTextBoxColumn
    Friend WithEvents Address As DataGridViewTextBoxColumn
    Friend WithEvents Tel As DataGridViewTextBoxColumn
    Friend WithEvents Fax As DataGridViewTextBoxColumn
    Friend WithEvents Pass As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Label6 As Label
End Class
