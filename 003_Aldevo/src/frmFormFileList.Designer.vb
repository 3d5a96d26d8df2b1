<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFormFileList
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
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.Form = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrtDocListCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.cmdAllDisp = New System.Windows.Forms.Button()
        Me.cmbDocList = New System.Windows.Forms.ComboBox()
        Me.cmbPrefCD = New System.Windows.Forms.ComboBox()
        Me.radDocList = New System.Windows.Forms.RadioButton()
        Me.radPrefCD = New System.Windows.Forms.RadioButton()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeColumns = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Form, Me.DocName, Me.ID, Me.PrtDocListCD})
        Me.dgvList.Location = New System.Drawing.Point(11, 102)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(568, 368)
        Me.dgvList.TabIndex = 16
        '
        'Form
        '
        Me.Form.DataPropertyName = "Form"
        Me.Form.HeaderText = "様式ファイル名"
        Me.Form.Name = "Form"
        Me.Form.ReadOnly = True
        Me.Form.Width = 120
        '
        'DocName
        '
        Me.DocName.DataPropertyName = "DocName"
        Me.DocName.HeaderText = "用紙名"
        Me.DocName.Name = "DocName"
        Me.DocName.ReadOnly = True
        Me.DocName.Width = 428
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'PrtDocListCD
        '
        Me.PrtDocListCD.DataPropertyName = "PrtDocListCD"
        Me.PrtDocListCD.HeaderText = "PrtDocListCD"
        Me.PrtDocListCD.Name = "PrtDocListCD"
        Me.PrtDocListCD.ReadOnly = True
        Me.PrtDocListCD.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(481, 8)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(98, 30)
        Me.cmdSearch.TabIndex = 15
        Me.cmdSearch.Text = "検索(&F)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'cmdAllDisp
        '
        Me.cmdAllDisp.Location = New System.Drawing.Point(481, 38)
        Me.cmdAllDisp.Name = "cmdAllDisp"
        Me.cmdAllDisp.Size = New System.Drawing.Size(98, 30)
        Me.cmdAllDisp.TabIndex = 14
        Me.cmdAllDisp.Text = "全て表示(&A)"
        Me.cmdAllDisp.UseVisualStyleBackColor = True
        '
        'cmbDocList
        '
        Me.cmbDocList.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDocList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDocList.FormattingEnabled = True
        Me.cmbDocList.Location = New System.Drawing.Point(110, 40)
        Me.cmbDocList.Name = "cmbDocList"
        Me.cmbDocList.Size = New System.Drawing.Size(350, 23)
        Me.cmbDocList.TabIndex = 13
        Me.cmbDocList.Visible = False
        '
        'cmbPrefCD
        '
        Me.cmbPrefCD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrefCD.FormattingEnabled = True
        Me.cmbPrefCD.Location = New System.Drawing.Point(110, 12)
        Me.cmbPrefCD.Name = "cmbPrefCD"
        Me.cmbPrefCD.Size = New System.Drawing.Size(350, 23)
        Me.cmbPrefCD.TabIndex = 12
        '
        'radDocList
        '
        Me.radDocList.BackColor = System.Drawing.Color.Transparent
        Me.radDocList.Location = New System.Drawing.Point(11, 40)
        Me.radDocList.Name = "radDocList"
        Me.radDocList.Size = New System.Drawing.Size(100, 22)
        Me.radDocList.TabIndex = 11
        Me.radDocList.Text = "書類で検索"
        Me.radDocList.UseVisualStyleBackColor = False
        Me.radDocList.Visible = False
        '
        'radPrefCD
        '
        Me.radPrefCD.BackColor = System.Drawing.Color.Transparent
        Me.radPrefCD.Checked = True
        Me.radPrefCD.Location = New System.Drawing.Point(11, 10)
        Me.radPrefCD.Name = "radPrefCD"
        Me.radPrefCD.Size = New System.Drawing.Size(100, 22)
        Me.radPrefCD.TabIndex = 10
        Me.radPrefCD.TabStop = True
        Me.radPrefCD.Text = "手続で検索"
        Me.radPrefCD.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(377, 481)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 18
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(481, 481)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 17
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 71)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(568, 28)
        Me.Label6.TabIndex = 76
        Me.Label6.Text = "様式リスト"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmFormFileList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(590, 515)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.cmdSearch)
        Me.Controls.Add(Me.cmdAllDisp)
        Me.Controls.Add(Me.cmbDocList)
        Me.Controls.Add(Me.cmbPrefCD)
        Me.Controls.Add(Me.radDocList)
        Me.Controls.Add(Me.radPrefCD)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrint)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFormFileList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "プリンタブラウザ"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents cmdAllDisp As System.Windows.Forms.Button
    Friend WithEvents cmbDocList As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPrefCD As System.Windows.Forms.ComboBox
    Friend WithEvents radDocList As System.Windows.Forms.RadioButton
    Friend WithEvents radPrefCD As System.Windows.Forms.RadioButton
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents Form As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DocName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrtDocListCD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
