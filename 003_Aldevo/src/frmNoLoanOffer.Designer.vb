<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNoLoanOffer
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.txtRelationOther = New System.Windows.Forms.TextBox()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.radType6 = New System.Windows.Forms.RadioButton()
        Me.radType5 = New System.Windows.Forms.RadioButton()
        Me.radType4 = New System.Windows.Forms.RadioButton()
        Me.radType3 = New System.Windows.Forms.RadioButton()
        Me.radType2 = New System.Windows.Forms.RadioButton()
        Me.radType1 = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.lblAddDate = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(11, 70)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(375, 22)
        Me.Label1.TabIndex = 752
        Me.Label1.Text = "届出者と営業保証金を供託した者との関係"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(383, 179)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 748
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSaveClose.Location = New System.Drawing.Point(493, 179)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 747
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtRelationOther
        '
        Me.txtRelationOther.BackColor = System.Drawing.SystemColors.Window
        Me.txtRelationOther.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtRelationOther.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtRelationOther.Location = New System.Drawing.Point(203, 149)
        Me.txtRelationOther.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRelationOther.MaxLength = 30
        Me.txtRelationOther.Name = "txtRelationOther"
        Me.txtRelationOther.Size = New System.Drawing.Size(388, 22)
        Me.txtRelationOther.TabIndex = 743
        '
        'lblOther
        '
        Me.lblOther.BackColor = System.Drawing.Color.Transparent
        Me.lblOther.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOther.Location = New System.Drawing.Point(11, 149)
        Me.lblOther.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(148, 22)
        Me.lblOther.TabIndex = 754
        Me.lblOther.Text = "その他"
        Me.lblOther.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.radType6)
        Me.panFullTimeFlg.Controls.Add(Me.radType5)
        Me.panFullTimeFlg.Controls.Add(Me.radType4)
        Me.panFullTimeFlg.Controls.Add(Me.radType3)
        Me.panFullTimeFlg.Controls.Add(Me.radType2)
        Me.panFullTimeFlg.Controls.Add(Me.radType1)
        Me.panFullTimeFlg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.panFullTimeFlg.Location = New System.Drawing.Point(11, 100)
        Me.panFullTimeFlg.Margin = New System.Windows.Forms.Padding(4)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(580, 41)
        Me.panFullTimeFlg.TabIndex = 742
        Me.panFullTimeFlg.TabStop = True
        '
        'radType6
        '
        Me.radType6.BackColor = System.Drawing.Color.Transparent
        Me.radType6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType6.Location = New System.Drawing.Point(495, 6)
        Me.radType6.Margin = New System.Windows.Forms.Padding(4)
        Me.radType6.Name = "radType6"
        Me.radType6.Size = New System.Drawing.Size(112, 28)
        Me.radType6.TabIndex = 9
        Me.radType6.Text = "その他"
        Me.radType6.UseVisualStyleBackColor = False
        '
        'radType5
        '
        Me.radType5.BackColor = System.Drawing.Color.Transparent
        Me.radType5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType5.Location = New System.Drawing.Point(403, 6)
        Me.radType5.Margin = New System.Windows.Forms.Padding(4)
        Me.radType5.Name = "radType5"
        Me.radType5.Size = New System.Drawing.Size(112, 28)
        Me.radType5.TabIndex = 8
        Me.radType5.Text = "清算者"
        Me.radType5.UseVisualStyleBackColor = False
        '
        'radType4
        '
        Me.radType4.BackColor = System.Drawing.Color.Transparent
        Me.radType4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType4.Location = New System.Drawing.Point(305, 6)
        Me.radType4.Margin = New System.Windows.Forms.Padding(4)
        Me.radType4.Name = "radType4"
        Me.radType4.Size = New System.Drawing.Size(100, 28)
        Me.radType4.TabIndex = 7
        Me.radType4.Text = "元役人"
        Me.radType4.UseVisualStyleBackColor = False
        '
        'radType3
        '
        Me.radType3.BackColor = System.Drawing.Color.Transparent
        Me.radType3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType3.Location = New System.Drawing.Point(174, 6)
        Me.radType3.Margin = New System.Windows.Forms.Padding(4)
        Me.radType3.Name = "radType3"
        Me.radType3.Size = New System.Drawing.Size(147, 28)
        Me.radType3.TabIndex = 6
        Me.radType3.Text = "破産管財人"
        Me.radType3.UseVisualStyleBackColor = False
        '
        'radType2
        '
        Me.radType2.BackColor = System.Drawing.Color.Transparent
        Me.radType2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType2.Location = New System.Drawing.Point(82, 6)
        Me.radType2.Margin = New System.Windows.Forms.Padding(4)
        Me.radType2.Name = "radType2"
        Me.radType2.Size = New System.Drawing.Size(108, 28)
        Me.radType2.TabIndex = 5
        Me.radType2.Text = "相続人"
        Me.radType2.UseVisualStyleBackColor = False
        '
        'radType1
        '
        Me.radType1.BackColor = System.Drawing.Color.Transparent
        Me.radType1.Checked = True
        Me.radType1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.radType1.Location = New System.Drawing.Point(5, 6)
        Me.radType1.Margin = New System.Windows.Forms.Padding(4)
        Me.radType1.Name = "radType1"
        Me.radType1.Size = New System.Drawing.Size(79, 28)
        Me.radType1.TabIndex = 4
        Me.radType1.TabStop = True
        Me.radType1.Text = "本人"
        Me.radType1.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(11, 10)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 22)
        Me.Label12.TabIndex = 751
        Me.Label12.Text = "作成書類名"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(203, 10)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(388, 22)
        Me.txtTitle.TabIndex = 740
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(203, 40)
        Me.txtAddDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAddDate.MaxLength = 13
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(187, 22)
        Me.txtAddDate.TabIndex = 741
        '
        'lblAddDate
        '
        Me.lblAddDate.BackColor = System.Drawing.Color.Transparent
        Me.lblAddDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblAddDate.Location = New System.Drawing.Point(11, 40)
        Me.lblAddDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblAddDate.Name = "lblAddDate"
        Me.lblAddDate.Size = New System.Drawing.Size(89, 22)
        Me.lblAddDate.TabIndex = 750
        Me.lblAddDate.Text = "作成日付"
        Me.lblAddDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNoLoanOffer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(614, 231)
        Me.ControlBox = False
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtRelationOther)
        Me.Controls.Add(Me.lblOther)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.lblAddDate)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNoLoanOffer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "債権の申出のない証明申請書"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents txtRelationOther As System.Windows.Forms.TextBox
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents panFullTimeFlg As System.Windows.Forms.Panel
    Friend WithEvents radType5 As System.Windows.Forms.RadioButton
    Friend WithEvents radType4 As System.Windows.Forms.RadioButton
    Friend WithEvents radType3 As System.Windows.Forms.RadioButton
    Friend WithEvents radType2 As System.Windows.Forms.RadioButton
    Friend WithEvents radType1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents lblAddDate As System.Windows.Forms.Label
    Friend WithEvents radType6 As System.Windows.Forms.RadioButton
End Class
