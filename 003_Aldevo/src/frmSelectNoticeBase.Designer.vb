<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectNoticeBase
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdNewDoc = New System.Windows.Forms.Button()
        Me.cmdEditDoc = New System.Windows.Forms.Button()
        Me.cmdDeleteDoc = New System.Windows.Forms.Button()
        Me.sConvDataFlg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Title = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sDescribedBelow = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNewModModDocMain = New System.Windows.Forms.DataGridView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panModContent = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ConvDataFlg = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Submit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BefMod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AftMod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UpdateDate2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ModType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvNewModModDocSub = New System.Windows.Forms.DataGridView()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvNewModModDocMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panModContent.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvNewModModDocSub, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvNewModModDocMain)
        Me.Panel1.Controls.Add(Me.cmdDeleteDoc)
        Me.Panel1.Controls.Add(Me.cmdEditDoc)
        Me.Panel1.Controls.Add(Me.cmdNewDoc)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(330, 546)
        Me.Panel1.TabIndex = 1
        Me.Panel1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "①手続一覧"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdNewDoc
        '
        Me.cmdNewDoc.Location = New System.Drawing.Point(11, 34)
        Me.cmdNewDoc.Name = "cmdNewDoc"
        Me.cmdNewDoc.Size = New System.Drawing.Size(98, 30)
        Me.cmdNewDoc.TabIndex = 3
        Me.cmdNewDoc.Text = "新規(&N)"
        Me.cmdNewDoc.UseVisualStyleBackColor = True
        '
        'cmdEditDoc
        '
        Me.cmdEditDoc.Location = New System.Drawing.Point(116, 34)
        Me.cmdEditDoc.Name = "cmdEditDoc"
        Me.cmdEditDoc.Size = New System.Drawing.Size(98, 30)
        Me.cmdEditDoc.TabIndex = 4
        Me.cmdEditDoc.Text = "名称変更(&M)"
        Me.cmdEditDoc.UseVisualStyleBackColor = True
        '
        'cmdDeleteDoc
        '
        Me.cmdDeleteDoc.Location = New System.Drawing.Point(221, 34)
        Me.cmdDeleteDoc.Name = "cmdDeleteDoc"
        Me.cmdDeleteDoc.Size = New System.Drawing.Size(98, 30)
        Me.cmdDeleteDoc.TabIndex = 5
        Me.cmdDeleteDoc.Text = "削除(&D)"
        Me.cmdDeleteDoc.UseVisualStyleBackColor = True
        '
        'dgvNewModModDocMain
        '
        Me.dgvNewModModDocMain.AllowUserToAddRows = False
        Me.dgvNewModModDocMain.AllowUserToDeleteRows = False
        Me.dgvNewModModDocMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNewModModDocMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.sConvDataFlg, Me.Title, Me.UpdateDate, Me.sID, Me.sDescribedBelow})
        Me.dgvNewModModDocMain.Location = New System.Drawing.Point(11, 67)
        Me.dgvNewModModDocMain.Name = "dgvNewModModDocMain"
        Me.dgvNewModModDocMain.MultiSelect = False
        Me.dgvNewModModDocMain.ReadOnly = True
        Me.dgvNewModModDocMain.RowHeadersVisible = False
        Me.dgvNewModModDocMain.RowTemplate.Height = 21
        Me.dgvNewModModDocMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNewModModDocMain.Size = New System.Drawing.Size(308, 457)
        Me.dgvNewModModDocMain.TabIndex = 6
        '
        'sConvDataFlg
        '
        Me.sConvDataFlg.DataPropertyName = "ConvDataFlg"
        Me.sConvDataFlg.HeaderText = ""
        Me.sConvDataFlg.Name = "sConvDataFlg"
        Me.sConvDataFlg.MinimumWidth = 2
        Me.sConvDataFlg.Width = 2
        '
        'Title
        '
        Me.Title.DataPropertyName = "Title"
        Me.Title.HeaderText = "手続名"
        Me.Title.Name = "Title"
        Me.Title.Width = 150
        '
        'UpdateDate
        '
        Me.UpdateDate.DataPropertyName = "UpdateDate"
        Me.UpdateDate.HeaderText = "更新日"
        Me.UpdateDate.Name = "UpdateDate"
        Me.UpdateDate.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "ggyy""年""MM""月""dd""日"""}
        Me.UpdateDate.Width = 134
        '
        'sID
        '
        Me.sID.DataPropertyName = "ID"
        Me.sID.HeaderText = "ID"
        Me.sID.Name = "sID"
        Me.sID.Visible = False
        '
        'sDescribedBelow
        '
        Me.sDescribedBelow.DataPropertyName = "DescribedBelow"
        Me.sDescribedBelow.HeaderText = "DescribedBelow"
        Me.sDescribedBelow.Name = "sDescribedBelow"
        Me.sDescribedBelow.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(356, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 22)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "②変更内容の追加"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panModContent
        '
        Me.panModContent.Location = New System.Drawing.Point(341, 20)
        Me.panModContent.Name = "panModContent"
        Me.panModContent.Size = New System.Drawing.Size(657, 112)
        Me.panModContent.TabIndex = 8
        Me.panModContent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(356, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 22)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "③現在入力されている変更内容一覧"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cmdDelete)
        Me.Panel2.Controls.Add(Me.cmdEdit)
        Me.Panel2.Controls.Add(Me.dgvNewModModDocSub)
        Me.Panel2.Location = New System.Drawing.Point(341, 157)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(657, 344)
        Me.Panel2.TabIndex = 10
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'dgvNewModModDocSub
        '
        Me.dgvNewModModDocSub.AllowUserToAddRows = False
        Me.dgvNewModModDocSub.AllowUserToDeleteRows = False
        Me.dgvNewModModDocSub.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNewModModDocSub.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ConvDataFlg, Me.Submit, Me.BefMod, Me.AftMod, Me.UpdateDate2, Me.ID, Me.ModType})
        Me.dgvNewModModDocSub.Location = New System.Drawing.Point(11, 10)
        Me.dgvNewModModDocSub.Name = "dgvNewModModDocSub"
        Me.dgvNewModModDocSub.MultiSelect = False
        Me.dgvNewModModDocSub.ReadOnly = True
        Me.dgvNewModModDocSub.RowHeadersVisible = False
        Me.dgvNewModModDocSub.RowTemplate.Height = 21
        Me.dgvNewModModDocSub.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvNewModModDocSub.Size = New System.Drawing.Size(635, 290)
        Me.dgvNewModModDocSub.TabIndex = 11
        '
        'ConvDataFlg
        '
        Me.ConvDataFlg.DataPropertyName = "ConvDataFlg"
        Me.ConvDataFlg.HeaderText = ""
        Me.ConvDataFlg.Name = "ConvDataFlg"
        Me.ConvDataFlg.MinimumWidth = 2
        Me.ConvDataFlg.Width = 2
        '
        'Submit
        '
        Me.Submit.DataPropertyName = "Submit"
        Me.Submit.HeaderText = "届出事項"
        Me.Submit.Name = "Submit"
        Me.Submit.Width = 150
        '
        'BefMod
        '
        Me.BefMod.DataPropertyName = "BefMod"
        Me.BefMod.HeaderText = "変更前"
        Me.BefMod.Name = "BefMod"
        Me.BefMod.Width = 170
        '
        'AftMod
        '
        Me.AftMod.DataPropertyName = "AftMod"
        Me.AftMod.HeaderText = "変更後"
        Me.AftMod.Name = "AftMod"
        Me.AftMod.Width = 170
        '
        'UpdateDate2
        '
        Me.UpdateDate2.DataPropertyName = "UpdateDate"
        Me.UpdateDate2.HeaderText = "更新日"
        Me.UpdateDate2.Name = "UpdateDate2"
        Me.UpdateDate2.DefaultCellStyle = New System.Windows.Forms.DataGridViewCellStyle() With {.Format = "ggyy""年""MM""月""dd""日"""}
        Me.UpdateDate2.Width = 134
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.Visible = False
        '
        'ModType
        '
        Me.ModType.DataPropertyName = "ModType"
        Me.ModType.HeaderText = "ModType"
        Me.ModType.Name = "ModType"
        Me.ModType.Visible = False
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(11, 306)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(152, 30)
        Me.cmdEdit.TabIndex = 12
        Me.cmdEdit.Text = "変更内容の修正(&E)"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(168, 306)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(152, 30)
        Me.cmdDelete.TabIndex = 13
        Me.cmdDelete.Text = "変更内容の削除(&R)"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(795, 507)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 14
        Me.cmdSaveClose.Text = "戻る(&B)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(900, 507)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 15
        Me.cmdPrint.Text = "④ 印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'frmSelectNoticeBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1014, 566)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.panModContent)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectNoticeBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "書類の選択"
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvNewModModDocMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panModContent.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvNewModModDocSub, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdNewDoc As System.Windows.Forms.Button
    Friend WithEvents cmdEditDoc As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteDoc As System.Windows.Forms.Button
    Friend WithEvents dgvNewModModDocMain As System.Windows.Forms.DataGridView
    Friend WithEvents sConvDataFlg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Title As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents sDescribedBelow As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panModContent As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents dgvNewModModDocSub As System.Windows.Forms.DataGridView
    Friend WithEvents ConvDataFlg As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Submit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BefMod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AftMod As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UpdateDate2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ModType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cmdEdit As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
End Class
