<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddDocForm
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
        Me.dgvDoc = New System.Windows.Forms.DataGridView()
        Me.GroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Form = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Invisible = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OldForm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBCityBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.T_CityTableBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.txtGroupID = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.dgvDoc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TBCityBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.T_CityTableBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvDoc
        '
        Me.dgvDoc.AllowUserToResizeRows = False
        Me.dgvDoc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDoc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GroupID, Me.DocName, Me.Form, Me.Invisible, Me.OldForm, Me.ID})
        Me.dgvDoc.Location = New System.Drawing.Point(11, 43)
        Me.dgvDoc.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvDoc.Name = "dgvDoc"
        Me.dgvDoc.RowHeadersWidth = 26
        Me.dgvDoc.RowTemplate.Height = 21
        Me.dgvDoc.Size = New System.Drawing.Size(777, 692)
        Me.dgvDoc.TabIndex = 13
        '
        'GroupID
        '
        Me.GroupID.DataPropertyName = "GroupID"
        Me.GroupID.HeaderText = "GID"
        Me.GroupID.Name = "GroupID"
        Me.GroupID.Width = 50
        '
        'DocName
        '
        Me.DocName.DataPropertyName = "DocName"
        Me.DocName.HeaderText = "ドキュメント名"
        Me.DocName.Name = "DocName"
        Me.DocName.Width = 500
        '
        'Form
        '
        Me.Form.DataPropertyName = "Form"
        Me.Form.HeaderText = "Form名"
        Me.Form.Name = "Form"
        '
        'Invisible
        '
        Me.Invisible.DataPropertyName = "Invisible"
        Me.Invisible.HeaderText = "非表示"
        Me.Invisible.Name = "Invisible"
        Me.Invisible.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Invisible.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Invisible.Width = 80
        '
        'OldForm
        '
        Me.OldForm.DataPropertyName = "OldForm"
        Me.OldForm.HeaderText = "旧Form名"
        Me.OldForm.Name = "OldForm"
        Me.OldForm.Visible = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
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
        Me.cmdSaveClose.Location = New System.Drawing.Point(690, 10)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 15
        Me.cmdSaveClose.Text = "登録（&C）"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtGroupID
        '
        Me.txtGroupID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGroupID.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtGroupID.Location = New System.Drawing.Point(75, 4)
        Me.txtGroupID.MaxLength = 2
        Me.txtGroupID.Name = "txtGroupID"
        Me.txtGroupID.Size = New System.Drawing.Size(75, 22)
        Me.txtGroupID.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(2, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "GroupID"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(586, 10)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 14
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.txtGroupID)
        Me.panSearch.Controls.Add(Me.Label1)
        Me.panSearch.Location = New System.Drawing.Point(11, 10)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(175, 30)
        Me.panSearch.TabIndex = 16
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo1.ForeColor = System.Drawing.Color.Red
        Me.lblInfo1.Location = New System.Drawing.Point(189, 10)
        Me.lblInfo1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(104, 28)
        Me.lblInfo1.TabIndex = 211
        Me.lblInfo1.Text = "※開発用"
        Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(482, 10)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 212
        Me.cmdPrint.Text = "印刷（&P）"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.DataPropertyName = "GroupID"
        Me.DataGridViewComboBoxColumn1.HeaderText = "GID"
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn1.Width = 50
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.DataPropertyName = "Invisible"
        Me.DataGridViewComboBoxColumn2.HeaderText = "Invisible"
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn2.Width = 80
        '
        'frmAddDocForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(799, 743)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.panSearch)
        Me.Controls.Add(Me.dgvDoc)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddDocForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "書類リストデータ"
        CType(Me.dgvDoc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBCityBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.T_CityTableBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSearch.ResumeLayout(False)
        Me.panSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvDoc As System.Windows.Forms.DataGridView
    Friend WithEvents TBCityBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents T_CityTableBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGroupID As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents panSearch As System.Windows.Forms.Panel
    Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents GroupID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Form As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Invisible As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents OldForm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
End Class
