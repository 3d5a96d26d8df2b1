<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddStaffList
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
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StaffKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StaffCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutiveFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EngineerFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FullTimeEngineerFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CheifEngineerFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ManageAdminFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OnLoanFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNext.Location = New System.Drawing.Point(451, 497)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(98, 30)
        Me.cmdNext.TabIndex = 10
        Me.cmdNext.Text = "決定"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(347, 497)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NM, Me.StaffKana, Me.ID, Me.StaffCD, Me.ExecutiveFlg, Me.EngineerFlg, Me.FullTimeEngineerFlg, Me.CheifEngineerFlg, Me.ManageAdminFlg, Me.OnLoanFlg})
        Me.dgvList.Location = New System.Drawing.Point(11, 10)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(538, 482)
        Me.dgvList.TabIndex = 8
        '
        'NM
        '
        Me.NM.DataPropertyName = "NM"
        Me.NM.HeaderText = "氏名"
        Me.NM.Name = "NM"
        Me.NM.ReadOnly = True
        Me.NM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NM.Width = 258
        '
        'StaffKana
        '
        Me.StaffKana.DataPropertyName = "StaffKana"
        Me.StaffKana.HeaderText = "フリガナ"
        Me.StaffKana.Name = "StaffKana"
        Me.StaffKana.ReadOnly = True
        Me.StaffKana.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StaffKana.Width = 260
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'StaffCD
        '
        Me.StaffCD.DataPropertyName = "StaffCD"
        Me.StaffCD.HeaderText = "StaffCD"
        Me.StaffCD.Name = "StaffCD"
        Me.StaffCD.ReadOnly = True
        Me.StaffCD.Visible = False
        '
        'ExecutiveFlg
        '
        Me.ExecutiveFlg.DataPropertyName = "ExecutiveFlg"
        Me.ExecutiveFlg.HeaderText = "ExecutiveFlg"
        Me.ExecutiveFlg.Name = "ExecutiveFlg"
        Me.ExecutiveFlg.ReadOnly = True
        Me.ExecutiveFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExecutiveFlg.Visible = False
        '
        'EngineerFlg
        '
        Me.EngineerFlg.DataPropertyName = "EngineerFlg"
        Me.EngineerFlg.HeaderText = "EngineerFlg"
        Me.EngineerFlg.Name = "EngineerFlg"
        Me.EngineerFlg.ReadOnly = True
        Me.EngineerFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EngineerFlg.Visible = False
        '
        'FullTimeEngineerFlg
        '
        Me.FullTimeEngineerFlg.DataPropertyName = "FullTimeEngineerFlg"
        Me.FullTimeEngineerFlg.HeaderText = "FullTimeEngineerFlg"
        Me.FullTimeEngineerFlg.Name = "FullTimeEngineerFlg"
        Me.FullTimeEngineerFlg.ReadOnly = True
        Me.FullTimeEngineerFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FullTimeEngineerFlg.Visible = False
        '
        'CheifEngineerFlg
        '
        Me.CheifEngineerFlg.DataPropertyName = "CheifEngineerFlg"
        Me.CheifEngineerFlg.HeaderText = "CheifEngineerFlg"
        Me.CheifEngineerFlg.Name = "CheifEngineerFlg"
        Me.CheifEngineerFlg.ReadOnly = True
        Me.CheifEngineerFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CheifEngineerFlg.Visible = False
        '
        'ManageAdminFlg
        '
        Me.ManageAdminFlg.DataPropertyName = "ManageAdminFlg"
        Me.ManageAdminFlg.HeaderText = "ManageAdminFlg"
        Me.ManageAdminFlg.Name = "ManageAdminFlg"
        Me.ManageAdminFlg.ReadOnly = True
        Me.ManageAdminFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ManageAdminFlg.Visible = False
        '
        'OnLoanFlg
        '
        Me.OnLoanFlg.DataPropertyName = "OnLoanFlg"
        Me.OnLoanFlg.HeaderText = "OnLoanFlg"
        Me.OnLoanFlg.Name = "OnLoanFlg"
        Me.OnLoanFlg.ReadOnly = True
        Me.OnLoanFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.OnLoanFlg.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(11, 497)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(98, 30)
        Me.cmdAdd.TabIndex = 11
        Me.cmdAdd.Text = "新規作成(&N)"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(115, 497)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(98, 30)
        Me.cmdDelete.TabIndex = 12
        Me.cmdDelete.Text = "削除(&D)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'frmAddStaffList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(559, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddStaffList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "職員登録ウィザード"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents dgvList As DataGridView
    Friend WithEvents NM As DataGridViewTextBoxColumn
    Friend WithEvents StaffKana As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents StaffCD As DataGridViewTextBoxColumn
    Friend WithEvents ExecutiveFlg As DataGridViewCheckBoxColumn
    Friend WithEvents EngineerFlg As DataGridViewCheckBoxColumn
    Friend WithEvents FullTimeEngineerFlg As DataGridViewCheckBoxColumn
    Friend WithEvents CheifEngineerFlg As DataGridViewCheckBoxColumn
    Friend WithEvents ManageAdminFlg As DataGridViewCheckBoxColumn
    Friend WithEvents OnLoanFlg As DataGridViewCheckBoxColumn
    Friend WithEvents cmdAdd As Button
    Friend WithEvents cmdDelete As Button
End Class
