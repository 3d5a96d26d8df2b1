<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintResume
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.dgvStaff = New System.Windows.Forms.DataGridView()
        Me.chkPrint = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birthday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnAllPrint = New System.Windows.Forms.Button()
        Me.btnNoPrint = New System.Windows.Forms.Button()
        Me.cmdStaffMst = New System.Windows.Forms.Button()
        Me.chkCurrent = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.dgvStaff, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(490, 338)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 40
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(389, 338)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 41
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'dgvStaff
        '
        Me.dgvStaff.AllowUserToAddRows = False
        Me.dgvStaff.AllowUserToDeleteRows = False
        Me.dgvStaff.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStaff.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkPrint, Me.ID, Me.NM, Me.Birthday})
        Me.dgvStaff.Location = New System.Drawing.Point(11, 41)
        Me.dgvStaff.Name = "dgvStaff"
        Me.dgvStaff.RowHeadersVisible = False
        Me.dgvStaff.RowTemplate.Height = 21
        Me.dgvStaff.Size = New System.Drawing.Size(577, 259)
        Me.dgvStaff.TabIndex = 42
        '
        'chkPrint
        '
        Me.chkPrint.HeaderText = "印刷"
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.chkPrint.Width = 50
        '
        'ID
        '
        Me.ID.DataPropertyName = "StaffCD"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'NM
        '
        Me.NM.DataPropertyName = "NM"
        Me.NM.HeaderText = "職員名"
        Me.NM.Name = "NM"
        Me.NM.Width = 280
        '
        'Birthday
        '
        Me.Birthday.DataPropertyName = "Birthday"
        DataGridViewCellStyle1.Format = "ggyy""年""MM""月""dd""日"""
        Me.Birthday.DefaultCellStyle = DataGridViewCellStyle1
        Me.Birthday.HeaderText = "生年月日"
        Me.Birthday.Name = "Birthday"
        Me.Birthday.ReadOnly = True
        Me.Birthday.Width = 200
        '
        'btnAllPrint
        '
        Me.btnAllPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllPrint.Location = New System.Drawing.Point(11, 338)
        Me.btnAllPrint.Name = "btnAllPrint"
        Me.btnAllPrint.Size = New System.Drawing.Size(98, 30)
        Me.btnAllPrint.TabIndex = 43
        Me.btnAllPrint.Text = "全選択(&A)"
        Me.btnAllPrint.UseVisualStyleBackColor = True
        '
        'btnNoPrint
        '
        Me.btnNoPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNoPrint.Location = New System.Drawing.Point(112, 338)
        Me.btnNoPrint.Name = "btnNoPrint"
        Me.btnNoPrint.Size = New System.Drawing.Size(98, 30)
        Me.btnNoPrint.TabIndex = 44
        Me.btnNoPrint.Text = "全解除(&N)"
        Me.btnNoPrint.UseVisualStyleBackColor = True
        '
        'cmdStaffMst
        '
        Me.cmdStaffMst.Location = New System.Drawing.Point(213, 338)
        Me.cmdStaffMst.Name = "cmdStaffMst"
        Me.cmdStaffMst.Size = New System.Drawing.Size(98, 30)
        Me.cmdStaffMst.TabIndex = 72
        Me.cmdStaffMst.Text = "職員一覧"
        Me.cmdStaffMst.UseVisualStyleBackColor = True
        '
        'chkCurrent
        '
        Me.chkCurrent.BackColor = System.Drawing.Color.Transparent
        Me.chkCurrent.Location = New System.Drawing.Point(11, 308)
        Me.chkCurrent.Name = "chkCurrent"
        Me.chkCurrent.Size = New System.Drawing.Size(306, 22)
        Me.chkCurrent.TabIndex = 73
        Me.chkCurrent.Text = "職歴の最後の行の「日」欄に""現在""と出力する"
        Me.chkCurrent.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(577, 28)
        Me.Label6.TabIndex = 75
        Me.Label6.Text = "印刷職員選択"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPrintResume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(599, 376)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.chkCurrent)
        Me.Controls.Add(Me.cmdStaffMst)
        Me.Controls.Add(Me.btnNoPrint)
        Me.Controls.Add(Me.btnAllPrint)
        Me.Controls.Add(Me.dgvStaff)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintResume"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "略歴書を印刷する職員の選択"
        CType(Me.dgvStaff, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cmdPrint As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents dgvStaff As DataGridView
    Friend WithEvents btnAllPrint As Button
    Friend WithEvents btnNoPrint As Button
    Friend WithEvents cmdStaffMst As Button
    Friend WithEvents chkCurrent As CheckBox
    Friend WithEvents chkPrint As DataGridViewCheckBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents NM As DataGridViewTextBoxColumn
    Friend WithEvents Birthday As DataGridViewTextBoxColumn
    Friend WithEvents Label6 As Label
End Class
