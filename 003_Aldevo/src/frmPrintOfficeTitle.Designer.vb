<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOfficeTitle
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdOfficeMst = New System.Windows.Forms.Button()
        Me.btnNoPrint = New System.Windows.Forms.Button()
        Me.btnAllPrint = New System.Windows.Forms.Button()
        Me.dgvOffice = New System.Windows.Forms.DataGridView()
        Me.chkPrint = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.dgvOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOfficeMst
        '
        Me.cmdOfficeMst.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOfficeMst.Location = New System.Drawing.Point(215, 500)
        Me.cmdOfficeMst.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOfficeMst.Name = "cmdOfficeMst"
        Me.cmdOfficeMst.Size = New System.Drawing.Size(98, 30)
        Me.cmdOfficeMst.TabIndex = 78
        Me.cmdOfficeMst.Text = "事務所一覧"
        Me.cmdOfficeMst.UseVisualStyleBackColor = True
        '
        'btnNoPrint
        '
        Me.btnNoPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnNoPrint.Location = New System.Drawing.Point(113, 500)
        Me.btnNoPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnNoPrint.Name = "btnNoPrint"
        Me.btnNoPrint.Size = New System.Drawing.Size(98, 30)
        Me.btnNoPrint.TabIndex = 77
        Me.btnNoPrint.Text = "全解除(&N)"
        Me.btnNoPrint.UseVisualStyleBackColor = True
        '
        'btnAllPrint
        '
        Me.btnAllPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllPrint.Location = New System.Drawing.Point(11, 500)
        Me.btnAllPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.btnAllPrint.Name = "btnAllPrint"
        Me.btnAllPrint.Size = New System.Drawing.Size(98, 30)
        Me.btnAllPrint.TabIndex = 76
        Me.btnAllPrint.Text = "全選択(&A)"
        Me.btnAllPrint.UseVisualStyleBackColor = True
        '
        'dgvOffice
        '
        Me.dgvOffice.AllowUserToAddRows = False
        Me.dgvOffice.AllowUserToDeleteRows = False
        Me.dgvOffice.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOffice.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chkPrint, Me.ID, Me.NM})
        Me.dgvOffice.Location = New System.Drawing.Point(11, 42)
        Me.dgvOffice.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvOffice.Name = "dgvOffice"
        Me.dgvOffice.RowHeadersVisible = False
        Me.dgvOffice.RowTemplate.Height = 21
        Me.dgvOffice.Size = New System.Drawing.Size(678, 450)
        Me.dgvOffice.TabIndex = 75
        '
        'chkPrint
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.NullValue = False
        Me.chkPrint.DefaultCellStyle = DataGridViewCellStyle1
        Me.chkPrint.HeaderText = "印刷"
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.chkPrint.Width = 50
        '
        'ID
        '
        Me.ID.DataPropertyName = "OfficeCD"
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ID.DefaultCellStyle = DataGridViewCellStyle2
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'NM
        '
        Me.NM.DataPropertyName = "OfficeNM"
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NM.DefaultCellStyle = DataGridViewCellStyle3
        Me.NM.HeaderText = "事務所名"
        Me.NM.Name = "NM"
        Me.NM.Width = 280
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(591, 500)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 73
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(485, 500)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 74
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(678, 28)
        Me.Label6.TabIndex = 83
        Me.Label6.Text = "印刷様式名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPrintOfficeTitle
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(700, 537)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdOfficeMst)
        Me.Controls.Add(Me.btnNoPrint)
        Me.Controls.Add(Me.btnAllPrint)
        Me.Controls.Add(Me.dgvOffice)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOfficeTitle"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "事務所を使用する権原に関する書面 印刷する事務所の選択"
        CType(Me.dgvOffice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdOfficeMst As Button
    Friend WithEvents btnNoPrint As Button
    Friend WithEvents btnAllPrint As Button
    Friend WithEvents dgvOffice As DataGridView
    Friend WithEvents cmdPrint As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents chkPrint As DataGridViewCheckBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents NM As DataGridViewTextBoxColumn
    Friend WithEvents Label6 As Label
End Class
