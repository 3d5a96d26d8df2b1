<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCSVImport2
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtItemExplanation = New System.Windows.Forms.TextBox()
        Me.cmdParSave = New System.Windows.Forms.Button()
        Me.cmdParRead = New System.Windows.Forms.Button()
        Me.cmdAllRelease = New System.Windows.Forms.Button()
        Me.cmdRelease = New System.Windows.Forms.Button()
        Me.cmdAutoSelect = New System.Windows.Forms.Button()
        Me.cmdSelect = New System.Windows.Forms.Button()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DBId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DbItem_E = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DbCsvItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdTmpWrite = New System.Windows.Forms.Button()
        Me.DbCsvNumBer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DbCheck = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvDB = New System.Windows.Forms.DataGridView()
        Me.DbItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblSintyoku = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.CsvItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CsvNumBer = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvCSV = New System.Windows.Forms.DataGridView()
        Me.cmbTable = New System.Windows.Forms.ComboBox()
        Me.lblTableSelect = New System.Windows.Forms.Label()
        Me.cmdOpenPath = New System.Windows.Forms.Button()
        Me.lblCSVFileSelect = New System.Windows.Forms.Label()
        Me.lblCSVPath = New System.Windows.Forms.Label()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.dgvDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCSV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtItemExplanation
        '
        Me.txtItemExplanation.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtItemExplanation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtItemExplanation.Location = New System.Drawing.Point(415, 606)
        Me.txtItemExplanation.Multiline = True
        Me.txtItemExplanation.Name = "txtItemExplanation"
        Me.txtItemExplanation.ReadOnly = True
        Me.txtItemExplanation.Size = New System.Drawing.Size(572, 50)
        Me.txtItemExplanation.TabIndex = 35
        '
        'cmdParSave
        '
        Me.cmdParSave.Location = New System.Drawing.Point(415, 663)
        Me.cmdParSave.Name = "cmdParSave"
        Me.cmdParSave.Size = New System.Drawing.Size(120, 30)
        Me.cmdParSave.TabIndex = 37
        Me.cmdParSave.Text = "取込パターン登録"
        Me.cmdParSave.UseVisualStyleBackColor = True
        '
        'cmdParRead
        '
        Me.cmdParRead.Location = New System.Drawing.Point(542, 663)
        Me.cmdParRead.Name = "cmdParRead"
        Me.cmdParRead.Size = New System.Drawing.Size(120, 30)
        Me.cmdParRead.TabIndex = 38
        Me.cmdParRead.Text = "取込パターン選択"
        Me.cmdParRead.UseVisualStyleBackColor = True
        '
        'cmdAllRelease
        '
        Me.cmdAllRelease.Location = New System.Drawing.Point(287, 285)
        Me.cmdAllRelease.Name = "cmdAllRelease"
        Me.cmdAllRelease.Size = New System.Drawing.Size(120, 30)
        Me.cmdAllRelease.TabIndex = 32
        Me.cmdAllRelease.Text = "≪全指定解除"
        Me.cmdAllRelease.UseVisualStyleBackColor = True
        '
        'cmdRelease
        '
        Me.cmdRelease.Location = New System.Drawing.Point(287, 256)
        Me.cmdRelease.Name = "cmdRelease"
        Me.cmdRelease.Size = New System.Drawing.Size(120, 30)
        Me.cmdRelease.TabIndex = 31
        Me.cmdRelease.Text = "< 指定解除"
        Me.cmdRelease.UseVisualStyleBackColor = True
        '
        'cmdAutoSelect
        '
        Me.cmdAutoSelect.Location = New System.Drawing.Point(287, 174)
        Me.cmdAutoSelect.Name = "cmdAutoSelect"
        Me.cmdAutoSelect.Size = New System.Drawing.Size(120, 30)
        Me.cmdAutoSelect.TabIndex = 30
        Me.cmdAutoSelect.Text = "自動変換指定≫"
        Me.cmdAutoSelect.UseVisualStyleBackColor = True
        '
        'cmdSelect
        '
        Me.cmdSelect.Location = New System.Drawing.Point(287, 145)
        Me.cmdSelect.Name = "cmdSelect"
        Me.cmdSelect.Size = New System.Drawing.Size(120, 30)
        Me.cmdSelect.TabIndex = 29
        Me.cmdSelect.Text = "変換指定 >"
        Me.cmdSelect.UseVisualStyleBackColor = True
        '
        'Description
        '
        Me.Description.HeaderText = "項目説明"
        Me.Description.Name = "Description"
        Me.Description.ReadOnly = True
        Me.Description.Visible = False
        '
        'DBId
        '
        Me.DBId.HeaderText = "DBID"
        Me.DBId.Name = "DBId"
        Me.DBId.ReadOnly = True
        Me.DBId.Visible = False
        '
        'DbItem_E
        '
        Me.DbItem_E.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DbItem_E.HeaderText = "DB項目名_E"
        Me.DbItem_E.Name = "DbItem_E"
        Me.DbItem_E.ReadOnly = True
        Me.DbItem_E.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DbItem_E.Visible = False
        '
        'DbCsvItem
        '
        Me.DbCsvItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DbCsvItem.HeaderText = "CSV項目名"
        Me.DbCsvItem.Name = "DbCsvItem"
        Me.DbCsvItem.ReadOnly = True
        Me.DbCsvItem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DbCsvItem.Width = 230
        '
        'cmdTmpWrite
        '
        Me.cmdTmpWrite.Location = New System.Drawing.Point(306, 52)
        Me.cmdTmpWrite.Name = "cmdTmpWrite"
        Me.cmdTmpWrite.Size = New System.Drawing.Size(101, 30)
        Me.cmdTmpWrite.TabIndex = 27
        Me.cmdTmpWrite.Text = "ﾃﾝﾌﾟﾚｰﾄ出力"
        Me.cmdTmpWrite.UseVisualStyleBackColor = True
        '
        'DbCsvNumBer
        '
        Me.DbCsvNumBer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DbCsvNumBer.DefaultCellStyle = DataGridViewCellStyle1
        Me.DbCsvNumBer.HeaderText = "CSVNo."
        Me.DbCsvNumBer.Name = "DbCsvNumBer"
        Me.DbCsvNumBer.ReadOnly = True
        Me.DbCsvNumBer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DbCsvNumBer.Width = 62
        '
        'DbCheck
        '
        Me.DbCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DbCheck.DefaultCellStyle = DataGridViewCellStyle2
        Me.DbCheck.HeaderText = "チェック"
        Me.DbCheck.Name = "DbCheck"
        Me.DbCheck.ReadOnly = True
        Me.DbCheck.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DbCheck.Width = 60
        '
        'dgvDB
        '
        Me.dgvDB.AllowUserToAddRows = False
        Me.dgvDB.AllowUserToDeleteRows = False
        Me.dgvDB.AllowUserToResizeRows = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvDB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvDB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvDB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DbCheck, Me.DbItem, Me.DbCsvNumBer, Me.DbCsvItem, Me.DbItem_E, Me.DBId, Me.Description})
        Me.dgvDB.Location = New System.Drawing.Point(415, 80)
        Me.dgvDB.MultiSelect = False
        Me.dgvDB.Name = "dgvDB"
        Me.dgvDB.ReadOnly = True
        Me.dgvDB.RowHeadersVisible = False
        Me.dgvDB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvDB.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvDB.RowTemplate.Height = 21
        Me.dgvDB.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvDB.Size = New System.Drawing.Size(572, 523)
        Me.dgvDB.TabIndex = 34
        '
        'DbItem
        '
        Me.DbItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DbItem.HeaderText = "DB項目名"
        Me.DbItem.Name = "DbItem"
        Me.DbItem.ReadOnly = True
        Me.DbItem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DbItem.Width = 218
        '
        'lblSintyoku
        '
        Me.lblSintyoku.BackColor = System.Drawing.Color.Transparent
        Me.lblSintyoku.Location = New System.Drawing.Point(11, 667)
        Me.lblSintyoku.Name = "lblSintyoku"
        Me.lblSintyoku.Size = New System.Drawing.Size(393, 23)
        Me.lblSintyoku.TabIndex = 36
        Me.lblSintyoku.Text = "進捗・・・・"
        Me.lblSintyoku.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImport
        '
        Me.cmdImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImport.Location = New System.Drawing.Point(889, 663)
        Me.cmdImport.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(98, 30)
        Me.cmdImport.TabIndex = 40
        Me.cmdImport.Text = "実行（&E）"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'CsvItem
        '
        Me.CsvItem.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CsvItem.HeaderText = "項目名"
        Me.CsvItem.Name = "CsvItem"
        Me.CsvItem.ReadOnly = True
        Me.CsvItem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CsvItem.Width = 230
        '
        'CsvNumBer
        '
        Me.CsvNumBer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.CsvNumBer.DefaultCellStyle = DataGridViewCellStyle7
        Me.CsvNumBer.HeaderText = "No."
        Me.CsvNumBer.Name = "CsvNumBer"
        Me.CsvNumBer.ReadOnly = True
        Me.CsvNumBer.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.CsvNumBer.Width = 40
        '
        'dgvCSV
        '
        Me.dgvCSV.AllowUserToAddRows = False
        Me.dgvCSV.AllowUserToDeleteRows = False
        Me.dgvCSV.AllowUserToResizeRows = False
        Me.dgvCSV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCSV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvCSV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCSV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CsvNumBer, Me.CsvItem})
        Me.dgvCSV.Cursor = System.Windows.Forms.Cursors.Default
        Me.dgvCSV.Location = New System.Drawing.Point(11, 83)
        Me.dgvCSV.MultiSelect = False
        Me.dgvCSV.Name = "dgvCSV"
        Me.dgvCSV.ReadOnly = True
        Me.dgvCSV.RowHeadersVisible = False
        Me.dgvCSV.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgvCSV.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCSV.RowTemplate.Height = 21
        Me.dgvCSV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvCSV.Size = New System.Drawing.Size(270, 573)
        Me.dgvCSV.TabIndex = 28
        '
        'cmbTable
        '
        Me.cmbTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTable.FormattingEnabled = True
        Me.cmbTable.Location = New System.Drawing.Point(548, 28)
        Me.cmbTable.Name = "cmbTable"
        Me.cmbTable.Size = New System.Drawing.Size(439, 23)
        Me.cmbTable.TabIndex = 25
        '
        'lblTableSelect
        '
        Me.lblTableSelect.AutoSize = True
        Me.lblTableSelect.BackColor = System.Drawing.Color.Transparent
        Me.lblTableSelect.Location = New System.Drawing.Point(548, 10)
        Me.lblTableSelect.Name = "lblTableSelect"
        Me.lblTableSelect.Size = New System.Drawing.Size(83, 15)
        Me.lblTableSelect.TabIndex = 24
        Me.lblTableSelect.Text = "テーブル選択"
        '
        'cmdOpenPath
        '
        Me.cmdOpenPath.Location = New System.Drawing.Point(415, 26)
        Me.cmdOpenPath.Name = "cmdOpenPath"
        Me.cmdOpenPath.Size = New System.Drawing.Size(98, 30)
        Me.cmdOpenPath.TabIndex = 23
        Me.cmdOpenPath.Text = "参照"
        Me.cmdOpenPath.UseVisualStyleBackColor = True
        '
        'lblCSVFileSelect
        '
        Me.lblCSVFileSelect.AutoSize = True
        Me.lblCSVFileSelect.BackColor = System.Drawing.Color.Transparent
        Me.lblCSVFileSelect.Location = New System.Drawing.Point(11, 10)
        Me.lblCSVFileSelect.Name = "lblCSVFileSelect"
        Me.lblCSVFileSelect.Size = New System.Drawing.Size(107, 15)
        Me.lblCSVFileSelect.TabIndex = 21
        Me.lblCSVFileSelect.Text = "CSVファイル選択"
        '
        'lblCSVPath
        '
        Me.lblCSVPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblCSVPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCSVPath.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCSVPath.Location = New System.Drawing.Point(11, 27)
        Me.lblCSVPath.Name = "lblCSVPath"
        Me.lblCSVPath.Size = New System.Drawing.Size(395, 22)
        Me.lblCSVPath.TabIndex = 22
        Me.lblCSVPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(787, 663)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 39
        Me.cmdSaveClose.Text = "戻る（&B）"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Gray
        Me.lblTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(415, 55)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(573, 22)
        Me.lblTitle.TabIndex = 41
        Me.lblTitle.Text = "テーブルデータ項目"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 22)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "CSVファイルデータ項目"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmCSVImport2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(1001, 696)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtItemExplanation)
        Me.Controls.Add(Me.cmdParSave)
        Me.Controls.Add(Me.cmdParRead)
        Me.Controls.Add(Me.cmdAllRelease)
        Me.Controls.Add(Me.cmdRelease)
        Me.Controls.Add(Me.cmdAutoSelect)
        Me.Controls.Add(Me.cmdSelect)
        Me.Controls.Add(Me.cmdTmpWrite)
        Me.Controls.Add(Me.dgvDB)
        Me.Controls.Add(Me.lblSintyoku)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.dgvCSV)
        Me.Controls.Add(Me.cmbTable)
        Me.Controls.Add(Me.lblTableSelect)
        Me.Controls.Add(Me.cmdOpenPath)
        Me.Controls.Add(Me.lblCSVFileSelect)
        Me.Controls.Add(Me.lblCSVPath)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCSVImport2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CSVファイル形式取り込み"
        CType(Me.dgvDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCSV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtItemExplanation As System.Windows.Forms.TextBox
    Friend WithEvents cmdParSave As System.Windows.Forms.Button
    Friend WithEvents cmdParRead As System.Windows.Forms.Button
    Friend WithEvents cmdAllRelease As System.Windows.Forms.Button
    Friend WithEvents cmdRelease As System.Windows.Forms.Button
    Friend WithEvents cmdAutoSelect As System.Windows.Forms.Button
    Friend WithEvents cmdSelect As System.Windows.Forms.Button
    Friend WithEvents Description As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DBId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DbItem_E As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DbCsvItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdTmpWrite As System.Windows.Forms.Button
    Friend WithEvents DbCsvNumBer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DbCheck As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvDB As System.Windows.Forms.DataGridView
    Friend WithEvents DbItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblSintyoku As System.Windows.Forms.Label
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents CsvItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CsvNumBer As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCSV As System.Windows.Forms.DataGridView
    Friend WithEvents cmbTable As System.Windows.Forms.ComboBox
    Friend WithEvents lblTableSelect As System.Windows.Forms.Label
    Friend WithEvents cmdOpenPath As System.Windows.Forms.Button
    Friend WithEvents lblCSVFileSelect As System.Windows.Forms.Label
    Friend WithEvents lblCSVPath As System.Windows.Forms.Label
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
