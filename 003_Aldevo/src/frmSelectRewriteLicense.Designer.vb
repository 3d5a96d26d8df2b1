<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectRewriteLicense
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.panModContent = New System.Windows.Forms.Panel()
        Me.cmdNMChange = New System.Windows.Forms.Button()
        Me.cmdOfficeAddress = New System.Windows.Forms.Button()
        Me.cmdTRN = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdEditDoc = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdNewDoc = New System.Windows.Forms.Button()
        Me.cmdDeleteDoc = New System.Windows.Forms.Button()
        Me.dgvNewModModDocMain = New System.Windows.Forms.DataGridView()
        Me.sConvDataFlg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfficeCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvNewModModDocSub = New System.Windows.Forms.DataGridView()
        Me.ConvDataFlg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Submit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BefMod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AftMod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateDate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KbnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModJudgmentCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdMenuNo4 = New System.Windows.Forms.Button()
        Me.panModContent.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvNewModModDocMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvNewModModDocSub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panModContent
        '
        Me.panModContent.BackColor = System.Drawing.SystemColors.Control
        Me.panModContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panModContent.Controls.Add(Me.cmdNMChange)
        Me.panModContent.Controls.Add(Me.cmdOfficeAddress)
        Me.panModContent.Controls.Add(Me.cmdTRN)
        Me.panModContent.Location = New System.Drawing.Point(341, 20)
        Me.panModContent.Name = "panModContent"
        Me.panModContent.Size = New System.Drawing.Size(657, 83)
        Me.panModContent.TabIndex = 10
        Me.panModContent.TabStop = True
        '
        'cmdNMChange
        '
        Me.cmdNMChange.Location = New System.Drawing.Point(227, 29)
        Me.cmdNMChange.Name = "cmdNMChange"
        Me.cmdNMChange.Size = New System.Drawing.Size(203, 30)
        Me.cmdNMChange.TabIndex = 11
        Me.cmdNMChange.Text = "代表者氏名の変更"
        Me.cmdNMChange.UseVisualStyleBackColor = True
        '
        'cmdOfficeAddress
        '
        Me.cmdOfficeAddress.Location = New System.Drawing.Point(433, 29)
        Me.cmdOfficeAddress.Name = "cmdOfficeAddress"
        Me.cmdOfficeAddress.Size = New System.Drawing.Size(203, 30)
        Me.cmdOfficeAddress.TabIndex = 12
        Me.cmdOfficeAddress.Text = "主たる事務所の所在地の変更"
        Me.cmdOfficeAddress.UseVisualStyleBackColor = True
        '
        'cmdTRN
        '
        Me.cmdTRN.Location = New System.Drawing.Point(21, 29)
        Me.cmdTRN.Name = "cmdTRN"
        Me.cmdTRN.Size = New System.Drawing.Size(203, 30)
        Me.cmdTRN.TabIndex = 10
        Me.cmdTRN.Text = "商号又は名称の変更"
        Me.cmdTRN.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(360, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 20)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "③現在入力されている変更内容一覧"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(900, 507)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 31
        Me.cmdPrint.Text = "④ 印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(356, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 20)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "②変更内容の追加"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(795, 507)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 32
        Me.cmdSaveClose.Text = "戻る(&B)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(168, 344)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(152, 30)
        Me.cmdDelete.TabIndex = 23
        Me.cmdDelete.Text = "変更内容の削除(&R)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(11, 344)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(152, 30)
        Me.cmdEdit.TabIndex = 22
        Me.cmdEdit.Text = "変更内容の修正(&E)"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdEditDoc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmdNewDoc)
        Me.Panel1.Controls.Add(Me.cmdDeleteDoc)
        Me.Panel1.Controls.Add(Me.dgvNewModModDocMain)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 546)
        Me.Panel1.TabIndex = 1
        Me.Panel1.TabStop = True
        '
        'cmdEditDoc
        '
        Me.cmdEditDoc.Location = New System.Drawing.Point(116, 34)
        Me.cmdEditDoc.Name = "cmdEditDoc"
        Me.cmdEditDoc.Size = New System.Drawing.Size(98, 30)
        Me.cmdEditDoc.TabIndex = 2
        Me.cmdEditDoc.Text = "名称変更(&M)"
        Me.cmdEditDoc.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 20)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "①手続一覧"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdNewDoc
        '
        Me.cmdNewDoc.Location = New System.Drawing.Point(11, 34)
        Me.cmdNewDoc.Name = "cmdNewDoc"
        Me.cmdNewDoc.Size = New System.Drawing.Size(98, 30)
        Me.cmdNewDoc.TabIndex = 1
        Me.cmdNewDoc.Text = "新規(&N)"
        Me.cmdNewDoc.UseVisualStyleBackColor = True
        '
        'cmdDeleteDoc
        '
        Me.cmdDeleteDoc.Location = New System.Drawing.Point(221, 34)
        Me.cmdDeleteDoc.Name = "cmdDeleteDoc"
        Me.cmdDeleteDoc.Size = New System.Drawing.Size(98, 30)
        Me.cmdDeleteDoc.TabIndex = 3
        Me.cmdDeleteDoc.Text = "削除(&D)"
        Me.cmdDeleteDoc.UseVisualStyleBackColor = True
        '
        'dgvNewModModDocMain
        '
        Me.dgvNewModModDocMain.AllowUserToAddRows = False
        Me.dgvNewModModDocMain.AllowUserToDeleteRows = False
        Me.dgvNewModModDocMain.AllowUserToResizeRows = False
        Me.dgvNewModModDocMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNewModModDocMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sConvDataFlg, Me.Title, Me.UpdateDate, Me.sID, Me.DataGridViewTextBoxColumn7, Me.OfficeCD, Me.DataGridViewTextBoxColumn8})
        Me.dgvNewModModDocMain.Location = New System.Drawing.Point(11, 67)
        Me.dgvNewModModDocMain.MultiSelect = False
        Me.dgvNewModModDocMain.Name = "dgvNewModModDocMain"
        Me.dgvNewModModDocMain.ReadOnly = True
        Me.dgvNewModModDocMain.RowHeadersVisible = False
        Me.dgvNewModModDocMain.RowTemplate.Height = 21
        Me.dgvNewModModDocMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNewModModDocMain.Size = New System.Drawing.Size(308, 457)
        Me.dgvNewModModDocMain.TabIndex = 4
        '
        'sConvDataFlg
        '
        Me.sConvDataFlg.DataPropertyName = "ConvDataFlg"
        Me.sConvDataFlg.HeaderText = ""
        Me.sConvDataFlg.MinimumWidth = 2
        Me.sConvDataFlg.Name = "sConvDataFlg"
        Me.sConvDataFlg.ReadOnly = True
        Me.sConvDataFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.sConvDataFlg.Width = 2
        '
        'Title
        '
        Me.Title.DataPropertyName = "Title"
        Me.Title.HeaderText = "手続名"
        Me.Title.MaxInputLength = 20
        Me.Title.Name = "Title"
        Me.Title.ReadOnly = True
        Me.Title.Width = 150
        '
        'UpdateDate
        '
        Me.UpdateDate.DataPropertyName = "UpdateDate"
        DataGridViewCellStyle4.Format = "ggyy""年""MM""月""dd""日"""
        DataGridViewCellStyle4.NullValue = Nothing
        Me.UpdateDate.DefaultCellStyle = DataGridViewCellStyle4
        Me.UpdateDate.HeaderText = "更新日"
        Me.UpdateDate.Name = "UpdateDate"
        Me.UpdateDate.ReadOnly = True
        Me.UpdateDate.Width = 134
        '
        'sID
        '
        Me.sID.DataPropertyName = "ID"
        Me.sID.HeaderText = "ID"
        Me.sID.Name = "sID"
        Me.sID.ReadOnly = True
        Me.sID.Visible = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "ModType"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Visible = False
        '
        'OfficeCD
        '
        Me.OfficeCD.DataPropertyName = "DescribedBelow"
        Me.OfficeCD.HeaderText = "OfficeCD"
        Me.OfficeCD.Name = "OfficeCD"
        Me.OfficeCD.ReadOnly = True
        Me.OfficeCD.Visible = False
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "KbnType"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.dgvNewModModDocSub)
        Me.Panel2.Controls.Add(Me.cmdDelete)
        Me.Panel2.Controls.Add(Me.cmdEdit)
        Me.Panel2.Location = New System.Drawing.Point(341, 121)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(657, 380)
        Me.Panel2.TabIndex = 20
        Me.Panel2.TabStop = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(325, 343)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(321, 32)
        Me.Label2.TabIndex = 96
        Me.Label2.Text = "※取り込んだデータは赤字で表示されます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 編集・確認は【宅建業】2000か" & _
    "らお願いします。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dgvNewModModDocSub
        '
        Me.dgvNewModModDocSub.AllowUserToAddRows = False
        Me.dgvNewModModDocSub.AllowUserToDeleteRows = False
        Me.dgvNewModModDocSub.AllowUserToResizeRows = False
        Me.dgvNewModModDocSub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNewModModDocSub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ConvDataFlg, Me.Submit, Me.BefMod, Me.AftMod, Me.ModDate, Me.UpdateDate2, Me.ID, Me.ModType, Me.KbnType, Me.ModJudgmentCD})
        Me.dgvNewModModDocSub.Location = New System.Drawing.Point(11, 14)
        Me.dgvNewModModDocSub.MultiSelect = False
        Me.dgvNewModModDocSub.Name = "dgvNewModModDocSub"
        Me.dgvNewModModDocSub.ReadOnly = True
        Me.dgvNewModModDocSub.RowHeadersVisible = False
        Me.dgvNewModModDocSub.RowTemplate.Height = 21
        Me.dgvNewModModDocSub.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNewModModDocSub.Size = New System.Drawing.Size(635, 324)
        Me.dgvNewModModDocSub.TabIndex = 21
        '
        'ConvDataFlg
        '
        Me.ConvDataFlg.DataPropertyName = "ConvDataFlg"
        Me.ConvDataFlg.HeaderText = ""
        Me.ConvDataFlg.MinimumWidth = 2
        Me.ConvDataFlg.Name = "ConvDataFlg"
        Me.ConvDataFlg.ReadOnly = True
        Me.ConvDataFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.ConvDataFlg.Width = 2
        '
        'Submit
        '
        Me.Submit.DataPropertyName = "Submit"
        Me.Submit.HeaderText = "届出事項"
        Me.Submit.MaxInputLength = 20
        Me.Submit.Name = "Submit"
        Me.Submit.ReadOnly = True
        Me.Submit.Width = 150
        '
        'BefMod
        '
        Me.BefMod.DataPropertyName = "BefMod"
        Me.BefMod.HeaderText = "変更前"
        Me.BefMod.MaxInputLength = 40
        Me.BefMod.Name = "BefMod"
        Me.BefMod.ReadOnly = True
        Me.BefMod.Width = 170
        '
        'AftMod
        '
        Me.AftMod.DataPropertyName = "AftMod"
        Me.AftMod.HeaderText = "変更後"
        Me.AftMod.MaxInputLength = 40
        Me.AftMod.Name = "AftMod"
        Me.AftMod.ReadOnly = True
        Me.AftMod.Width = 170
        '
        'ModDate
        '
        Me.ModDate.DataPropertyName = "ModDate"
        DataGridViewCellStyle5.Format = "ggyy""年""MM""月""dd""日"""
        DataGridViewCellStyle5.NullValue = Nothing
        Me.ModDate.DefaultCellStyle = DataGridViewCellStyle5
        Me.ModDate.HeaderText = "変更日"
        Me.ModDate.Name = "ModDate"
        Me.ModDate.ReadOnly = True
        Me.ModDate.Visible = False
        Me.ModDate.Width = 140
        '
        'UpdateDate2
        '
        Me.UpdateDate2.DataPropertyName = "UpdateDate"
        DataGridViewCellStyle6.Format = "ggyy""年""MM""月""dd""日"""
        Me.UpdateDate2.DefaultCellStyle = DataGridViewCellStyle6
        Me.UpdateDate2.HeaderText = "更新日"
        Me.UpdateDate2.Name = "UpdateDate2"
        Me.UpdateDate2.ReadOnly = True
        Me.UpdateDate2.Width = 134
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Visible = False
        '
        'ModType
        '
        Me.ModType.DataPropertyName = "ModType"
        Me.ModType.HeaderText = "ModType"
        Me.ModType.Name = "ModType"
        Me.ModType.ReadOnly = True
        Me.ModType.Visible = False
        '
        'KbnType
        '
        Me.KbnType.HeaderText = "KbnType"
        Me.KbnType.Name = "KbnType"
        Me.KbnType.ReadOnly = True
        Me.KbnType.Visible = False
        '
        'ModJudgmentCD
        '
        Me.ModJudgmentCD.HeaderText = "ModJudgmentCD"
        Me.ModJudgmentCD.Name = "ModJudgmentCD"
        Me.ModJudgmentCD.ReadOnly = True
        Me.ModJudgmentCD.Visible = False
        '
        'cmdMenuNo4
        '
        Me.cmdMenuNo4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMenuNo4.Location = New System.Drawing.Point(341, 507)
        Me.cmdMenuNo4.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMenuNo4.Name = "cmdMenuNo4"
        Me.cmdMenuNo4.Size = New System.Drawing.Size(182, 30)
        Me.cmdMenuNo4.TabIndex = 262
        Me.cmdMenuNo4.Text = "職員・事務所等情報編集"
        Me.cmdMenuNo4.UseVisualStyleBackColor = True
        '
        'frmSelectRewriteLicense
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 546)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdMenuNo4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.panModContent)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectRewriteLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "書類の選択ー宅地建物取引業者免許証書換え交付申請書"
        Me.panModContent.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvNewModModDocMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvNewModModDocSub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panModContent As Panel
    Friend WithEvents cmdNMChange As Button
    Friend WithEvents cmdOfficeAddress As Button
    Friend WithEvents cmdTRN As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdPrint As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents cmdDelete As Button
    Friend WithEvents cmdEdit As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdEditDoc As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdNewDoc As Button
    Friend WithEvents cmdDeleteDoc As Button
    Friend WithEvents dgvNewModModDocMain As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents dgvNewModModDocSub As DataGridView
    Friend WithEvents ConvDataFlg As DataGridViewTextBoxColumn
    Friend WithEvents Submit As DataGridViewTextBoxColumn
    Friend WithEvents BefMod As DataGridViewTextBoxColumn
    Friend WithEvents AftMod As DataGridViewTextBoxColumn
    Friend WithEvents ModDate As DataGridViewTextBoxColumn
    Friend WithEvents UpdateDate2 As DataGridViewTextBoxColumn
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents ModType As DataGridViewTextBoxColumn
    Friend WithEvents KbnType As DataGridViewTextBoxColumn
    Friend WithEvents ModJudgmentCD As DataGridViewTextBoxColumn
    Friend WithEvents cmdMenuNo4 As Button
    Friend WithEvents sConvDataFlg As DataGridViewTextBoxColumn
    Friend WithEvents Title As DataGridViewTextBoxColumn
    Friend WithEvents UpdateDate As DataGridViewTextBoxColumn
    Friend WithEvents sID As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents OfficeCD As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents Label2 As Label
End Class
