<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReissue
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
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.radType4 = New System.Windows.Forms.RadioButton()
        Me.radType3 = New System.Windows.Forms.RadioButton()
        Me.radType2 = New System.Windows.Forms.RadioButton()
        Me.radType1 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.txtReason = New System.Windows.Forms.TextBox()
        Me.lblReason = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.lblAddDate = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.SuspendLayout()
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.radType4)
        Me.panFullTimeFlg.Controls.Add(Me.radType3)
        Me.panFullTimeFlg.Controls.Add(Me.radType2)
        Me.panFullTimeFlg.Controls.Add(Me.radType1)
        Me.panFullTimeFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.panFullTimeFlg.Location = New System.Drawing.Point(200, 70)
        Me.panFullTimeFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(388, 30)
        Me.panFullTimeFlg.TabIndex = 757
        Me.panFullTimeFlg.TabStop = True
        '
        'radType4
        '
        Me.radType4.BackColor = System.Drawing.Color.Transparent
        Me.radType4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType4.Location = New System.Drawing.Point(285, 0)
        Me.radType4.Margin = New System.Windows.Forms.Padding(4)
        Me.radType4.Name = "radType4"
        Me.radType4.Size = New System.Drawing.Size(112, 30)
        Me.radType4.TabIndex = 8
        Me.radType4.Text = "破損"
        Me.radType4.UseVisualStyleBackColor = False
        '
        'radType3
        '
        Me.radType3.BackColor = System.Drawing.Color.Transparent
        Me.radType3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType3.Location = New System.Drawing.Point(195, 0)
        Me.radType3.Margin = New System.Windows.Forms.Padding(4)
        Me.radType3.Name = "radType3"
        Me.radType3.Size = New System.Drawing.Size(100, 30)
        Me.radType3.TabIndex = 7
        Me.radType3.Text = "汚損"
        Me.radType3.UseVisualStyleBackColor = False
        '
        'radType2
        '
        Me.radType2.BackColor = System.Drawing.Color.Transparent
        Me.radType2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType2.Location = New System.Drawing.Point(105, 0)
        Me.radType2.Margin = New System.Windows.Forms.Padding(4)
        Me.radType2.Name = "radType2"
        Me.radType2.Size = New System.Drawing.Size(108, 30)
        Me.radType2.TabIndex = 5
        Me.radType2.Text = "滅失"
        Me.radType2.UseVisualStyleBackColor = False
        '
        'radType1
        '
        Me.radType1.BackColor = System.Drawing.Color.Transparent
        Me.radType1.Checked = True
        Me.radType1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType1.Location = New System.Drawing.Point(20, 0)
        Me.radType1.Margin = New System.Windows.Forms.Padding(4)
        Me.radType1.Name = "radType1"
        Me.radType1.Size = New System.Drawing.Size(79, 30)
        Me.radType1.TabIndex = 4
        Me.radType1.TabStop = True
        Me.radType1.Text = "亡失"
        Me.radType1.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 74)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(375, 22)
        Me.Label1.TabIndex = 763
        Me.Label1.Text = "再交付を申請する理由"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(389, 226)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 760
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(490, 226)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 759
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtReason
        '
        Me.txtReason.BackColor = System.Drawing.SystemColors.Window
        Me.txtReason.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtReason.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtReason.Location = New System.Drawing.Point(200, 108)
        Me.txtReason.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReason.MaxLength = 30
        Me.txtReason.Multiline = True
        Me.txtReason.Name = "txtReason"
        Me.txtReason.Size = New System.Drawing.Size(388, 110)
        Me.txtReason.TabIndex = 758
        '
        'lblReason
        '
        Me.lblReason.BackColor = System.Drawing.Color.Transparent
        Me.lblReason.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblReason.Location = New System.Drawing.Point(11, 108)
        Me.lblReason.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(148, 22)
        Me.lblReason.TabIndex = 764
        Me.lblReason.Text = "その他"
        Me.lblReason.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 10)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 22)
        Me.Label12.TabIndex = 762
        Me.Label12.Text = "作成書類名"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(200, 10)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(388, 22)
        Me.txtTitle.TabIndex = 755
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(200, 40)
        Me.txtAddDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddDate.MaxLength = 13
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(187, 22)
        Me.txtAddDate.TabIndex = 756
        '
        'lblAddDate
        '
        Me.lblAddDate.BackColor = System.Drawing.Color.Transparent
        Me.lblAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddDate.Location = New System.Drawing.Point(11, 40)
        Me.lblAddDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddDate.Name = "lblAddDate"
        Me.lblAddDate.Size = New System.Drawing.Size(89, 22)
        Me.lblAddDate.TabIndex = 761
        Me.lblAddDate.Text = "作成日付"
        Me.lblAddDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmReissue
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(605, 271)
        Me.ControlBox = False
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtReason)
        Me.Controls.Add(Me.lblReason)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.lblAddDate)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReissue"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "宅地建物取引業者免許証再交付申請書"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panFullTimeFlg As System.Windows.Forms.Panel
    Friend WithEvents radType4 As System.Windows.Forms.RadioButton
    Friend WithEvents radType3 As System.Windows.Forms.RadioButton
    Friend WithEvents radType2 As System.Windows.Forms.RadioButton
    Friend WithEvents radType1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents txtReason As System.Windows.Forms.TextBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents lblAddDate As System.Windows.Forms.Label

End Class
