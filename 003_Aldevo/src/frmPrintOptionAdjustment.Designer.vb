<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOptionAdjustment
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
        Me.chkLocal = New System.Windows.Forms.CheckBox()
        Me.cmdExec = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkPreview = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtLeft = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTop = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvFormFileList = New System.Windows.Forms.DataGridView()
        Me.DocName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Form = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sort = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XlsMarginLeft = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.XlsMarginTop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label7 = New System.Windows.Forms.Label()
        CType(Me.dgvFormFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkLocal
        '
        Me.chkLocal.BackColor = System.Drawing.Color.Transparent
        Me.chkLocal.Location = New System.Drawing.Point(635, 330)
        Me.chkLocal.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLocal.Name = "chkLocal"
        Me.chkLocal.Size = New System.Drawing.Size(224, 28)
        Me.chkLocal.TabIndex = 23
        Me.chkLocal.Text = "ローカル参照・設定"
        Me.chkLocal.UseVisualStyleBackColor = False
        '
        'cmdExec
        '
        Me.cmdExec.Location = New System.Drawing.Point(787, 442)
        Me.cmdExec.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExec.Name = "cmdExec"
        Me.cmdExec.Size = New System.Drawing.Size(98, 30)
        Me.cmdExec.TabIndex = 25
        Me.cmdExec.Text = "調整実行(&A)"
        Me.cmdExec.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(681, 442)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 24
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'chkPreview
        '
        Me.chkPreview.BackColor = System.Drawing.Color.Transparent
        Me.chkPreview.Checked = True
        Me.chkPreview.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPreview.Location = New System.Drawing.Point(635, 289)
        Me.chkPreview.Margin = New System.Windows.Forms.Padding(4)
        Me.chkPreview.Name = "chkPreview"
        Me.chkPreview.Size = New System.Drawing.Size(220, 28)
        Me.chkPreview.TabIndex = 22
        Me.chkPreview.Text = "調整後にプレビューする"
        Me.chkPreview.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(789, 237)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(132, 40)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "有効範囲" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " 0～100"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(789, 203)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(132, 28)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "単位はﾐﾘ"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLeft
        '
        Me.txtLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLeft.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLeft.Location = New System.Drawing.Point(663, 241)
        Me.txtLeft.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLeft.MaxLength = 3
        Me.txtLeft.Name = "txtLeft"
        Me.txtLeft.Size = New System.Drawing.Size(118, 22)
        Me.txtLeft.TabIndex = 20
        Me.txtLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Gray
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(635, 241)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 22)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "横"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtTop
        '
        Me.txtTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtTop.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTop.Location = New System.Drawing.Point(663, 206)
        Me.txtTop.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTop.MaxLength = 3
        Me.txtTop.Name = "txtTop"
        Me.txtTop.Size = New System.Drawing.Size(118, 22)
        Me.txtTop.TabIndex = 17
        Me.txtTop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Gray
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(635, 206)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 22)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "縦"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(635, 45)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(250, 154)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "ここではプリンターによる印刷の余白を設定します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "縦の欄を入れると下にずれます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "横の欄を入れると右にずれます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "誤った数値を入力して実行すると印刷できなくなる可能性もあります。" &
    "十分注意して下さい。"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(635, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 27)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "印刷位置調整"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'dgvFormFileList
        '
        Me.dgvFormFileList.AllowUserToAddRows = False
        Me.dgvFormFileList.AllowUserToDeleteRows = False
        Me.dgvFormFileList.AllowUserToResizeRows = False
        Me.dgvFormFileList.BackgroundColor = System.Drawing.Color.White
        Me.dgvFormFileList.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        Me.dgvFormFileList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFormFileList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DocName, Me.Form, Me.ID, Me.GroupID, Me.Sort, Me.XlsMarginLeft, Me.XlsMarginTop})
        Me.dgvFormFileList.Location = New System.Drawing.Point(11, 35)
        Me.dgvFormFileList.Margin = New System.Windows.Forms.Padding(4)
        Me.dgvFormFileList.MultiSelect = False
        Me.dgvFormFileList.Name = "dgvFormFileList"
        Me.dgvFormFileList.ReadOnly = True
        Me.dgvFormFileList.RowHeadersVisible = False
        Me.dgvFormFileList.RowTemplate.Height = 21
        Me.dgvFormFileList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFormFileList.Size = New System.Drawing.Size(616, 437)
        Me.dgvFormFileList.TabIndex = 13
        '
        'DocName
        '
        Me.DocName.HeaderText = "様式名"
        Me.DocName.Name = "DocName"
        Me.DocName.ReadOnly = True
        Me.DocName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DocName.Width = 490
        '
        'Form
        '
        Me.Form.HeaderText = "様式ファイル名"
        Me.Form.Name = "Form"
        Me.Form.ReadOnly = True
        Me.Form.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ID
        '
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'GroupID
        '
        Me.GroupID.HeaderText = "GroupID"
        Me.GroupID.Name = "GroupID"
        Me.GroupID.ReadOnly = True
        Me.GroupID.Visible = False
        '
        'Sort
        '
        Me.Sort.HeaderText = "FormFileDate"
        Me.Sort.Name = "Sort"
        Me.Sort.ReadOnly = True
        Me.Sort.Visible = False
        '
        'XlsMarginLeft
        '
        Me.XlsMarginLeft.HeaderText = "XlsMarginLeft"
        Me.XlsMarginLeft.Name = "XlsMarginLeft"
        Me.XlsMarginLeft.ReadOnly = True
        Me.XlsMarginLeft.Visible = False
        '
        'XlsMarginTop
        '
        Me.XlsMarginTop.HeaderText = "XlsMarginTop"
        Me.XlsMarginTop.Name = "XlsMarginTop"
        Me.XlsMarginTop.ReadOnly = True
        Me.XlsMarginTop.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Gray
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(11, 10)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(616, 27)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "様式リスト"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmPrintOptionAdjustment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(894, 479)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkLocal)
        Me.Controls.Add(Me.cmdExec)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.chkPreview)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtLeft)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtTop)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgvFormFileList)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOptionAdjustment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷調整"
        CType(Me.dgvFormFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkLocal As CheckBox
    Friend WithEvents cmdExec As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents chkPreview As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents txtLeft As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtTop As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents dgvFormFileList As DataGridView
    Friend WithEvents Label7 As Label
    Friend WithEvents DocName As DataGridViewTextBoxColumn
    Friend WithEvents Form As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents GroupID As DataGridViewTextBoxColumn
    Friend WithEvents Sort As DataGridViewTextBoxColumn
    Friend WithEvents XlsMarginLeft As DataGridViewTextBoxColumn
    Friend WithEvents XlsMarginTop As DataGridViewTextBoxColumn
End Class
