<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPrintRequestList
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.dgvPrintRequest = New System.Windows.Forms.DataGridView()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.BUG_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SendDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Symptom = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Operation = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Display = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Printer = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Other = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.flgPrint = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.flgSend = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.dgvPrintRequest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Gray
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(11, 10)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(923, 22)
        Me.lblTitle.TabIndex = 2
        Me.lblTitle.Text = "お問合せ"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvPrintRequest
        '
        Me.dgvPrintRequest.AllowUserToAddRows = False
        Me.dgvPrintRequest.AllowUserToDeleteRows = False
        Me.dgvPrintRequest.AllowUserToResizeRows = False
        Me.dgvPrintRequest.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrintRequest.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BUG_ID, Me.SendDate, Me.Symptom, Me.Operation, Me.Display, Me.Printer, Me.Other, Me.flgPrint, Me.flgSend})
        Me.dgvPrintRequest.Location = New System.Drawing.Point(11, 35)
        Me.dgvPrintRequest.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvPrintRequest.MultiSelect = False
        Me.dgvPrintRequest.Name = "dgvPrintRequest"
        Me.dgvPrintRequest.ReadOnly = True
        Me.dgvPrintRequest.RowHeadersVisible = False
        Me.dgvPrintRequest.RowTemplate.Height = 21
        Me.dgvPrintRequest.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvPrintRequest.Size = New System.Drawing.Size(923, 424)
        Me.dgvPrintRequest.TabIndex = 3
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAdd.Location = New System.Drawing.Point(11, 467)
        Me.cmdAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(98, 30)
        Me.cmdAdd.TabIndex = 7
        Me.cmdAdd.Text = "新規作成(&N)"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDelete.Location = New System.Drawing.Point(213, 467)
        Me.cmdDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(98, 30)
        Me.cmdDelete.TabIndex = 9
        Me.cmdDelete.Text = "削除(&D)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdEdit.Location = New System.Drawing.Point(112, 467)
        Me.cmdEdit.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(98, 30)
        Me.cmdEdit.TabIndex = 8
        Me.cmdEdit.Text = "編集(&E)"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(1513, 590)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(131, 38)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(836, 467)
        Me.btnCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(98, 30)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'BUG_ID
        '
        Me.BUG_ID.DataPropertyName = "BUG_ID"
        Me.BUG_ID.Frozen = True
        Me.BUG_ID.HeaderText = "ID"
        Me.BUG_ID.Name = "BUG_ID"
        Me.BUG_ID.ReadOnly = True
        Me.BUG_ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BUG_ID.Width = 60
        '
        'SendDate
        '
        Me.SendDate.DataPropertyName = "Date"
        DataGridViewCellStyle6.Format = "ggyy""年""MM""月""dd""日"""
        DataGridViewCellStyle6.NullValue = Nothing
        Me.SendDate.DefaultCellStyle = DataGridViewCellStyle6
        Me.SendDate.Frozen = True
        Me.SendDate.HeaderText = "日付"
        Me.SendDate.Name = "SendDate"
        Me.SendDate.ReadOnly = True
        Me.SendDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SendDate.Width = 140
        '
        'Symptom
        '
        Me.Symptom.DataPropertyName = "Symptom"
        Me.Symptom.HeaderText = "症状"
        Me.Symptom.Name = "Symptom"
        Me.Symptom.ReadOnly = True
        Me.Symptom.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Symptom.Width = 200
        '
        'Operation
        '
        Me.Operation.DataPropertyName = "Operation"
        Me.Operation.HeaderText = "操作上"
        Me.Operation.Name = "Operation"
        Me.Operation.ReadOnly = True
        Me.Operation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Operation.Width = 75
        '
        'Display
        '
        Me.Display.DataPropertyName = "Display"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.Format = "ggyy""年""MM""月""dd""日"""
        DataGridViewCellStyle7.NullValue = False
        Me.Display.DefaultCellStyle = DataGridViewCellStyle7
        Me.Display.HeaderText = "表示上"
        Me.Display.Name = "Display"
        Me.Display.ReadOnly = True
        Me.Display.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Display.Width = 75
        '
        'Printer
        '
        Me.Printer.DataPropertyName = "Printer"
        Me.Printer.HeaderText = "印刷上"
        Me.Printer.Name = "Printer"
        Me.Printer.ReadOnly = True
        Me.Printer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Printer.Width = 75
        '
        'Other
        '
        Me.Other.DataPropertyName = "Other"
        Me.Other.HeaderText = "その他"
        Me.Other.Name = "Other"
        Me.Other.ReadOnly = True
        Me.Other.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Other.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Other.Width = 75
        '
        'flgPrint
        '
        Me.flgPrint.DataPropertyName = "flgPrint"
        Me.flgPrint.HeaderText = "印刷済"
        Me.flgPrint.Name = "flgPrint"
        Me.flgPrint.ReadOnly = True
        '
        'flgSend
        '
        Me.flgSend.DataPropertyName = "flgSend"
        Me.flgSend.HeaderText = "送信済"
        Me.flgSend.Name = "flgSend"
        Me.flgSend.ReadOnly = True
        '
        'frmPrintRequestList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(946, 507)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdEdit)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.dgvPrintRequest)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintRequestList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "お問合せ一覧"
        CType(Me.dgvPrintRequest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents dgvPrintRequest As System.Windows.Forms.DataGridView
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents BUG_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SendDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Symptom As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Operation As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Display As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Printer As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Other As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents flgPrint As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents flgSend As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
