<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddCityCode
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
        Me.dgvCity = New System.Windows.Forms.DataGridView()
        Me.TBCityBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.T_CityTableBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtPrefCD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.PrefCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CityName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TBCityBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T_CityTableBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvCity
        '
        Me.dgvCity.AllowUserToResizeRows = False
        Me.dgvCity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCity.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.PrefCode, Me.CityCode, Me.CityName})
        Me.dgvCity.Location = New System.Drawing.Point(9, 46)
        Me.dgvCity.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvCity.Name = "dgvCity"
        Me.dgvCity.RowHeadersWidth = 26
        Me.dgvCity.RowTemplate.Height = 21
        Me.dgvCity.Size = New System.Drawing.Size(659, 600)
        Me.dgvCity.TabIndex = 2
        '
        'TBCityBindingSource
        '
        Me.TBCityBindingSource.DataMember = "TB_City"
        '
        'T_CityTableBindingSource1
        '
        Me.T_CityTableBindingSource1.DataMember = "T_City"
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(570, 660)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 10
        Me.cmdSaveClose.Text = "登録（&C）"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(196, 7)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(289, 28)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "←１～４７の数字を入力してください"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPrefCD
        '
        Me.txtPrefCD.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPrefCD.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPrefCD.Location = New System.Drawing.Point(89, 10)
        Me.txtPrefCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrefCD.MaxLength = 2
        Me.txtPrefCD.Name = "txtPrefCD"
        Me.txtPrefCD.Size = New System.Drawing.Size(99, 22)
        Me.txtPrefCD.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "県コード"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(467, 660)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.Label5)
        Me.panSearch.Controls.Add(Me.txtPrefCD)
        Me.panSearch.Controls.Add(Me.Label1)
        Me.panSearch.Location = New System.Drawing.Point(-1, 6)
        Me.panSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(504, 38)
        Me.panSearch.TabIndex = 11
        '
        'PrefCode
        '
        Me.PrefCode.DataPropertyName = "PrefCode"
        Me.PrefCode.HeaderText = "県コード"
        Me.PrefCode.Name = "PrefCode"
        Me.PrefCode.Width = 80
        '
        'CityCode
        '
        Me.CityCode.DataPropertyName = "CityCode"
        Me.CityCode.HeaderText = "市区町村コード"
        Me.CityCode.Name = "CityCode"
        Me.CityCode.Width = 130
        '
        'CityName
        '
        Me.CityName.DataPropertyName = "CityName"
        Me.CityName.HeaderText = "市区町村名"
        Me.CityName.Name = "CityName"
        Me.CityName.Width = 300
        '
        'frmAddCityCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(680, 701)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvCity)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.panSearch)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddCityCode"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "市区町村コード登録、追加"
        CType(Me.dgvCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBCityBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T_CityTableBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSearch.ResumeLayout(False)
        Me.panSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvCity As DataGridView
    Friend WithEvents T_CityTableBindingSource1 As BindingSource
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents txtPrefCD As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents panSearch As Panel
    Friend WithEvents TBCityBindingSource As BindingSource
    Friend WithEvents 県コードDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents 市区町村コードDataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents 市区町村名DataGridViewTextBoxColumn As DataGridViewTextBoxColumn
    Friend WithEvents PrefCode As DataGridViewTextBoxColumn
    Friend WithEvents CityCode As DataGridViewTextBoxColumn
    Friend WithEvents CityName As DataGridViewTextBoxColumn
End Class
