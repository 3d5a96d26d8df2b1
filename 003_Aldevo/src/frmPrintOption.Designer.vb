<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintOption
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
        Me.chkExcelPrint = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdEnd = New System.Windows.Forms.Button()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdEdit = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkFormalityAgent = New System.Windows.Forms.CheckBox()
        Me.chkNMOnlyPrt = New System.Windows.Forms.CheckBox()
        Me.chkApplyAgent = New System.Windows.Forms.CheckBox()
        Me.chkProxyApply = New System.Windows.Forms.CheckBox()
        Me.cmbUserInfoID = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.radUserForm2 = New System.Windows.Forms.RadioButton()
        Me.radUserForm1 = New System.Windows.Forms.RadioButton()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdAdjustment = New System.Windows.Forms.Button()
        Me.chkApplicant = New System.Windows.Forms.CheckBox()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkExcelPrint
        '
        Me.chkExcelPrint.AutoSize = True
        Me.chkExcelPrint.Location = New System.Drawing.Point(283, 143)
        Me.chkExcelPrint.Name = "chkExcelPrint"
        Me.chkExcelPrint.Size = New System.Drawing.Size(126, 19)
        Me.chkExcelPrint.TabIndex = 42
        Me.chkExcelPrint.Text = "Excelで起動する"
        Me.chkExcelPrint.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmdEnd)
        Me.Panel3.Controls.Add(Me.cmdDelete)
        Me.Panel3.Controls.Add(Me.cmdSave)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.cmdEdit)
        Me.Panel3.Location = New System.Drawing.Point(11, 238)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(392, 63)
        Me.Panel3.TabIndex = 45
        '
        'cmdEnd
        '
        Me.cmdEnd.Enabled = False
        Me.cmdEnd.Location = New System.Drawing.Point(202, 27)
        Me.cmdEnd.Name = "cmdEnd"
        Me.cmdEnd.Size = New System.Drawing.Size(80, 25)
        Me.cmdEnd.TabIndex = 25
        Me.cmdEnd.Text = "終了"
        Me.cmdEnd.UseVisualStyleBackColor = True
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(288, 27)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(80, 25)
        Me.cmdDelete.TabIndex = 24
        Me.cmdDelete.Text = "削除"
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Enabled = False
        Me.cmdSave.Location = New System.Drawing.Point(116, 27)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 25)
        Me.cmdSave.TabIndex = 21
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 15)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "ユーザー帳票メンテナンス"
        '
        'cmdEdit
        '
        Me.cmdEdit.Location = New System.Drawing.Point(30, 27)
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(80, 25)
        Me.cmdEdit.TabIndex = 20
        Me.cmdEdit.Text = "編集"
        Me.cmdEdit.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.chkFormalityAgent)
        Me.Panel1.Controls.Add(Me.chkNMOnlyPrt)
        Me.Panel1.Controls.Add(Me.chkApplyAgent)
        Me.Panel1.Controls.Add(Me.chkProxyApply)
        Me.Panel1.Controls.Add(Me.cmbUserInfoID)
        Me.Panel1.Location = New System.Drawing.Point(11, 70)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(256, 162)
        Me.Panel1.TabIndex = 41
        '
        'chkFormalityAgent
        '
        Me.chkFormalityAgent.BackColor = System.Drawing.Color.Transparent
        Me.chkFormalityAgent.Location = New System.Drawing.Point(11, 131)
        Me.chkFormalityAgent.Name = "chkFormalityAgent"
        Me.chkFormalityAgent.Size = New System.Drawing.Size(181, 22)
        Me.chkFormalityAgent.TabIndex = 4
        Me.chkFormalityAgent.Text = "手続代行者欄を印刷する"
        Me.chkFormalityAgent.UseVisualStyleBackColor = False
        '
        'chkNMOnlyPrt
        '
        Me.chkNMOnlyPrt.BackColor = System.Drawing.Color.Transparent
        Me.chkNMOnlyPrt.Location = New System.Drawing.Point(31, 70)
        Me.chkNMOnlyPrt.Name = "chkNMOnlyPrt"
        Me.chkNMOnlyPrt.Size = New System.Drawing.Size(110, 22)
        Me.chkNMOnlyPrt.TabIndex = 3
        Me.chkNMOnlyPrt.Text = "氏名だけ印刷"
        Me.chkNMOnlyPrt.UseVisualStyleBackColor = False
        '
        'chkApplyAgent
        '
        Me.chkApplyAgent.BackColor = System.Drawing.Color.Transparent
        Me.chkApplyAgent.Location = New System.Drawing.Point(11, 40)
        Me.chkApplyAgent.Name = "chkApplyAgent"
        Me.chkApplyAgent.Size = New System.Drawing.Size(238, 22)
        Me.chkApplyAgent.TabIndex = 2
        Me.chkApplyAgent.Text = "申請者欄に申請代行者を印刷する"
        Me.chkApplyAgent.UseVisualStyleBackColor = False
        '
        'chkProxyApply
        '
        Me.chkProxyApply.BackColor = System.Drawing.Color.Transparent
        Me.chkProxyApply.Location = New System.Drawing.Point(11, 10)
        Me.chkProxyApply.Name = "chkProxyApply"
        Me.chkProxyApply.Size = New System.Drawing.Size(146, 22)
        Me.chkProxyApply.TabIndex = 1
        Me.chkProxyApply.Text = "代理申請対応書式"
        Me.chkProxyApply.UseVisualStyleBackColor = False
        '
        'cmbUserInfoID
        '
        Me.cmbUserInfoID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUserInfoID.DropDownWidth = 350
        Me.cmbUserInfoID.Location = New System.Drawing.Point(31, 100)
        Me.cmbUserInfoID.Name = "cmbUserInfoID"
        Me.cmbUserInfoID.Size = New System.Drawing.Size(192, 23)
        Me.cmbUserInfoID.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.radUserForm2)
        Me.Panel2.Controls.Add(Me.radUserForm1)
        Me.Panel2.Location = New System.Drawing.Point(273, 70)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(130, 63)
        Me.Panel2.TabIndex = 44
        '
        'radUserForm2
        '
        Me.radUserForm2.AutoSize = True
        Me.radUserForm2.BackColor = System.Drawing.Color.Transparent
        Me.radUserForm2.Checked = True
        Me.radUserForm2.Location = New System.Drawing.Point(9, 7)
        Me.radUserForm2.Name = "radUserForm2"
        Me.radUserForm2.Size = New System.Drawing.Size(85, 19)
        Me.radUserForm2.TabIndex = 1
        Me.radUserForm2.TabStop = True
        Me.radUserForm2.Text = "標準帳票"
        Me.radUserForm2.UseVisualStyleBackColor = False
        '
        'radUserForm1
        '
        Me.radUserForm1.AutoSize = True
        Me.radUserForm1.Location = New System.Drawing.Point(9, 32)
        Me.radUserForm1.Name = "radUserForm1"
        Me.radUserForm1.Size = New System.Drawing.Size(103, 19)
        Me.radUserForm1.TabIndex = 0
        Me.radUserForm1.Text = "ユーザー帳票"
        Me.radUserForm1.UseVisualStyleBackColor = True
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(87, 10)
        Me.txtAddDate.MaxLength = 11
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(150, 22)
        Me.txtAddDate.TabIndex = 27
        Me.txtAddDate.Tag = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(11, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 22)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "作成日付"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNext.Location = New System.Drawing.Point(305, 320)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(98, 30)
        Me.cmdNext.TabIndex = 38
        Me.cmdNext.Text = "決定(&A)"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(204, 320)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 39
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdAdjustment
        '
        Me.cmdAdjustment.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAdjustment.Location = New System.Drawing.Point(11, 320)
        Me.cmdAdjustment.Name = "cmdAdjustment"
        Me.cmdAdjustment.Size = New System.Drawing.Size(109, 30)
        Me.cmdAdjustment.TabIndex = 37
        Me.cmdAdjustment.Text = "印刷位置調整"
        Me.cmdAdjustment.UseVisualStyleBackColor = True
        '
        'chkApplicant
        '
        Me.chkApplicant.BackColor = System.Drawing.Color.Transparent
        Me.chkApplicant.Location = New System.Drawing.Point(11, 42)
        Me.chkApplicant.Name = "chkApplicant"
        Me.chkApplicant.Size = New System.Drawing.Size(151, 22)
        Me.chkApplicant.TabIndex = 31
        Me.chkApplicant.Text = "申請者欄を印刷する"
        Me.chkApplicant.UseVisualStyleBackColor = False
        '
        'frmPrintOption
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(416, 361)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkExcelPrint)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdAdjustment)
        Me.Controls.Add(Me.chkApplicant)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintOption"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷オプション"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkExcelPrint As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents cmdEnd As Button
    Friend WithEvents cmdDelete As Button
    Friend WithEvents cmdSave As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdEdit As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents chkFormalityAgent As CheckBox
    Friend WithEvents chkNMOnlyPrt As CheckBox
    Friend WithEvents chkApplyAgent As CheckBox
    Friend WithEvents chkProxyApply As CheckBox
    Friend WithEvents cmbUserInfoID As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents radUserForm2 As RadioButton
    Friend WithEvents radUserForm1 As RadioButton
    Friend WithEvents txtAddDate As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdNext As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdAdjustment As Button
    Friend WithEvents chkApplicant As CheckBox
End Class
