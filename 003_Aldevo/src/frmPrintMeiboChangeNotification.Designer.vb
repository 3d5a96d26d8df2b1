<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintMeiboChangeNotification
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
        Me.Data = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblHint = New System.Windows.Forms.Label()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeColumns = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.BackgroundColor = System.Drawing.Color.White
        Me.dgvList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Form, Me.Data, Me.DocName, Me.ID, Me.Sort, Me.GroupID})
        Me.dgvList.Location = New System.Drawing.Point(11, 35)
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(760, 325)
        Me.dgvList.TabIndex = 80
        '
        'Form
        '
        Me.Form.DataPropertyName = "Form"
        Me.Form.HeaderText = "様式番号"
        Me.Form.Name = "Form"
        Me.Form.ReadOnly = True
        Me.Form.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Form.Width = 104
        '
        'Data
        '
        Me.Data.HeaderText = "データ"
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Width = 50
        '
        'DocName
        '
        Me.DocName.DataPropertyName = "DocName"
        Me.DocName.HeaderText = "書類名"
        Me.DocName.Name = "DocName"
        Me.DocName.ReadOnly = True
        Me.DocName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DocName.Width = 1000
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        Me.ID.Width = 5
        '
        'Sort
        '
        Me.Sort.DataPropertyName = "Sort"
        Me.Sort.HeaderText = "Sort"
        Me.Sort.Name = "Sort"
        Me.Sort.ReadOnly = True
        Me.Sort.Visible = False
        '
        'GroupID
        '
        Me.GroupID.DataPropertyName = "GroupID"
        Me.GroupID.HeaderText = "GroupID"
        Me.GroupID.Name = "GroupID"
        Me.GroupID.ReadOnly = True
        Me.GroupID.Visible = False
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(673, 371)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 79
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(760, 22)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "印刷様式名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(569, 371)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 81
        Me.cmdClose.Text = "閉じる(&C)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblHint
        '
        Me.lblHint.BackColor = System.Drawing.Color.Transparent
        Me.lblHint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHint.ForeColor = System.Drawing.Color.Blue
        Me.lblHint.Location = New System.Drawing.Point(11, 368)
        Me.lblHint.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(409, 36)
        Me.lblHint.TabIndex = 82
        Me.lblHint.Text = "キーボードのCtrlキーを押しながらマウスで選択していくと複数選択、Shiftキーを押しながらマウスで選択していく" &
    "と範囲選択が可能です。"
        '
        'frmPrintMeiboChangeNotification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(784, 408)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintMeiboChangeNotification"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "名簿登載事項変更届 印刷画面"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dgvList As DataGridView
    Friend WithEvents cmdPrint As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents Form As DataGridViewTextBoxColumn
    Friend WithEvents Data As DataGridViewCheckBoxColumn
    Friend WithEvents DocName As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents Sort As DataGridViewTextBoxColumn
    Friend WithEvents GroupID As DataGridViewTextBoxColumn
    Friend WithEvents lblHint As System.Windows.Forms.Label
End Class
