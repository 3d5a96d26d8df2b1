<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDBBrowserList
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
        Me.COMMENT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TABLE_NAME = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.COMMENT, Me.TABLE_NAME})
        Me.dgvList.Location = New System.Drawing.Point(11, 43)
        Me.dgvList.Margin = New System.Windows.Forms.Padding(0)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowHeadersWidth = 4
        Me.dgvList.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(640, 472)
        Me.dgvList.TabIndex = 6
        '
        'COMMENT
        '
        Me.COMMENT.DataPropertyName = "COMMENT"
        Me.COMMENT.HeaderText = "テーブル名"
        Me.COMMENT.Name = "COMMENT"
        Me.COMMENT.ReadOnly = True
        Me.COMMENT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.COMMENT.Width = 310
        '
        'TABLE_NAME
        '
        Me.TABLE_NAME.DataPropertyName = "TABLE_NAME"
        Me.TABLE_NAME.HeaderText = "リンク先"
        Me.TABLE_NAME.Name = "TABLE_NAME"
        Me.TABLE_NAME.ReadOnly = True
        Me.TABLE_NAME.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TABLE_NAME.Width = 310
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(553, 523)
        Me.cmdNext.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(98, 30)
        Me.cmdNext.TabIndex = 8
        Me.cmdNext.Text = "決定"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(444, 523)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 7
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(11, 523)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 7
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        Me.cmdPrint.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(461, 33)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "データベースブラウザはデータベースの中を直接、編集できるモードです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ただし、緊急の場合以外は操作しない" &
    "でください"
        '
        'frmDBBrowserList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(656, 561)
        Me.ControlBox = False
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBBrowserList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "データベースブラウザ"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents COMMENT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TABLE_NAME As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
