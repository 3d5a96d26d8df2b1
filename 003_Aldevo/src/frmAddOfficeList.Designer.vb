<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddOfficeList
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
        Me.OfficeNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Address1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CentralOfficeFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OfficeCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.cmdNext.TabIndex = 9
        Me.cmdNext.Text = "決定"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(347, 497)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OfficeNM, Me.Address1, Me.ID, Me.CentralOfficeFlg, Me.OfficeCD})
        Me.dgvList.Location = New System.Drawing.Point(11, 10)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(538, 482)
        Me.dgvList.TabIndex = 5
        '
        'OfficeNM
        '
        Me.OfficeNM.DataPropertyName = "OfficeNM"
        Me.OfficeNM.HeaderText = "事務所"
        Me.OfficeNM.Name = "OfficeNM"
        Me.OfficeNM.ReadOnly = True
        Me.OfficeNM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OfficeNM.Width = 200
        '
        'Address1
        '
        Me.Address1.DataPropertyName = "Address1"
        Me.Address1.HeaderText = "住所"
        Me.Address1.Name = "Address1"
        Me.Address1.ReadOnly = True
        Me.Address1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Address1.Width = 318
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        '
        'CentralOfficeFlg
        '
        Me.CentralOfficeFlg.DataPropertyName = "CentralOfficeFlg"
        Me.CentralOfficeFlg.HeaderText = "CentralOfficeFlg"
        Me.CentralOfficeFlg.Name = "CentralOfficeFlg"
        Me.CentralOfficeFlg.ReadOnly = True
        Me.CentralOfficeFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CentralOfficeFlg.Visible = False
        '
        'OfficeCD
        '
        Me.OfficeCD.DataPropertyName = "OfficeCD"
        Me.OfficeCD.HeaderText = "OfficeCD"
        Me.OfficeCD.Name = "OfficeCD"
        Me.OfficeCD.ReadOnly = True
        Me.OfficeCD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OfficeCD.Visible = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(11, 497)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(98, 30)
        Me.cmdAdd.TabIndex = 6
        Me.cmdAdd.Text = "新規作成(&N)"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(110, 497)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(98, 30)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.Text = "削除(&D)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'frmAddOfficeList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(554, 528)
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
        Me.Name = "frmAddOfficeList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "事務所登録ウィザード"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents dgvList As DataGridView
    Friend WithEvents cmdAdd As Button
    Friend WithEvents cmdDelete As Button
    Friend WithEvents OfficeNM As DataGridViewTextBoxColumn
    Friend WithEvents Address1 As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents CentralOfficeFlg As DataGridViewCheckBoxColumn
    Friend WithEvents OfficeCD As DataGridViewTextBoxColumn
End Class
