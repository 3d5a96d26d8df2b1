<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddGroupCode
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
        Me.components = New System.ComponentModel.Container()
        Me.MBGROUPBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvGroupCode = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Code = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.MBGROUPBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvGroupCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MBGROUPBindingSource
        '
        Me.MBGROUPBindingSource.DataMember = "TB_Group"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(415, 651)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 3
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(517, 651)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 2
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(11, 609)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(603, 41)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "※この画面で入力した内容は、バージョンアップ時に上書きされます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "   ご了承ください。"
        '
        'dgvGroupCode
        '
        Me.dgvGroupCode.AllowUserToResizeRows = False
        Me.dgvGroupCode.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGroupCode.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Code, Me.GroupName})
        Me.dgvGroupCode.Location = New System.Drawing.Point(11, 10)
        Me.dgvGroupCode.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvGroupCode.Name = "dgvGroupCode"
        Me.dgvGroupCode.RowHeadersWidth = 26
        Me.dgvGroupCode.RowTemplate.Height = 21
        Me.dgvGroupCode.Size = New System.Drawing.Size(604, 599)
        Me.dgvGroupCode.TabIndex = 1
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'Code
        '
        Me.Code.DataPropertyName = "Code"
        Me.Code.HeaderText = "No."
        Me.Code.Name = "Code"
        Me.Code.Width = 40
        '
        'GroupName
        '
        Me.GroupName.DataPropertyName = "Name"
        Me.GroupName.HeaderText = "所属団体名"
        Me.GroupName.Name = "GroupName"
        Me.GroupName.Width = 385
        '
        'frmAddGroupCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(627, 690)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvGroupCode)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddGroupCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "所属団体コード登録、追加"
        CType(Me.MBGROUPBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvGroupCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MBGROUPBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents IDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvGroupCode As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Code As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
