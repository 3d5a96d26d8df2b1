<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackUp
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
        Me.lblNote = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblStrageTerm = New System.Windows.Forms.Label()
        Me.lblTiming = New System.Windows.Forms.Label()
        Me.lblBackUp = New System.Windows.Forms.Label()
        Me.optBackUpNo = New System.Windows.Forms.RadioButton()
        Me.optBackUpYes = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmdBackUp = New System.Windows.Forms.Button()
        Me.optBakuUpTimingC = New System.Windows.Forms.RadioButton()
        Me.optStrageTermA = New System.Windows.Forms.RadioButton()
        Me.optBakuUpTimingB = New System.Windows.Forms.RadioButton()
        Me.optBakuUpTimingA = New System.Windows.Forms.RadioButton()
        Me.optStrageTermC = New System.Windows.Forms.RadioButton()
        Me.optStrageTermB = New System.Windows.Forms.RadioButton()
        Me.chkDayOneExe = New System.Windows.Forms.CheckBox()
        Me.plStrageTerm = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.plTiming = New System.Windows.Forms.Panel()
        Me.cmdShowDialog = New System.Windows.Forms.Button()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.plStrageTerm.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.plTiming.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNote
        '
        Me.lblNote.ForeColor = System.Drawing.Color.Blue
        Me.lblNote.Location = New System.Drawing.Point(12, 264)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(628, 18)
        Me.lblNote.TabIndex = 53
        Me.lblNote.Text = "※終了時のバックアップは、ログイン認証画面又はメインメニュー[業務終了]から終了した際に実行されます"
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(555, 311)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 52
        Me.cmdClose.Text = "閉じる（&C）"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblStrageTerm
        '
        Me.lblStrageTerm.BackColor = System.Drawing.Color.Gray
        Me.lblStrageTerm.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblStrageTerm.ForeColor = System.Drawing.Color.White
        Me.lblStrageTerm.Location = New System.Drawing.Point(20, 144)
        Me.lblStrageTerm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStrageTerm.Name = "lblStrageTerm"
        Me.lblStrageTerm.Size = New System.Drawing.Size(170, 28)
        Me.lblStrageTerm.TabIndex = 42
        Me.lblStrageTerm.Text = "データ保管期間"
        Me.lblStrageTerm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTiming
        '
        Me.lblTiming.BackColor = System.Drawing.Color.Gray
        Me.lblTiming.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTiming.ForeColor = System.Drawing.Color.White
        Me.lblTiming.Location = New System.Drawing.Point(20, 81)
        Me.lblTiming.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTiming.Name = "lblTiming"
        Me.lblTiming.Size = New System.Drawing.Size(170, 28)
        Me.lblTiming.TabIndex = 41
        Me.lblTiming.Text = "バックアップのタイミング"
        Me.lblTiming.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBackUp
        '
        Me.lblBackUp.BackColor = System.Drawing.Color.Gray
        Me.lblBackUp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBackUp.ForeColor = System.Drawing.Color.White
        Me.lblBackUp.Location = New System.Drawing.Point(20, 31)
        Me.lblBackUp.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBackUp.Name = "lblBackUp"
        Me.lblBackUp.Size = New System.Drawing.Size(170, 28)
        Me.lblBackUp.TabIndex = 40
        Me.lblBackUp.Text = "定期的な自動バックアップ"
        Me.lblBackUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optBackUpNo
        '
        Me.optBackUpNo.AutoSize = True
        Me.optBackUpNo.Location = New System.Drawing.Point(112, 2)
        Me.optBackUpNo.Margin = New System.Windows.Forms.Padding(4)
        Me.optBackUpNo.Name = "optBackUpNo"
        Me.optBackUpNo.Size = New System.Drawing.Size(52, 16)
        Me.optBackUpNo.TabIndex = 1
        Me.optBackUpNo.TabStop = True
        Me.optBackUpNo.Text = "しない"
        Me.optBackUpNo.UseVisualStyleBackColor = True
        '
        'optBackUpYes
        '
        Me.optBackUpYes.AutoSize = True
        Me.optBackUpYes.Location = New System.Drawing.Point(12, 2)
        Me.optBackUpYes.Margin = New System.Windows.Forms.Padding(4)
        Me.optBackUpYes.Name = "optBackUpYes"
        Me.optBackUpYes.Size = New System.Drawing.Size(42, 16)
        Me.optBackUpYes.TabIndex = 0
        Me.optBackUpYes.TabStop = True
        Me.optBackUpYes.Text = "する"
        Me.optBackUpYes.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optBackUpNo)
        Me.Panel1.Controls.Add(Me.optBackUpYes)
        Me.Panel1.Location = New System.Drawing.Point(190, 31)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(196, 30)
        Me.Panel1.TabIndex = 43
        '
        'cmdBackUp
        '
        Me.cmdBackUp.Location = New System.Drawing.Point(9, 313)
        Me.cmdBackUp.Name = "cmdBackUp"
        Me.cmdBackUp.Size = New System.Drawing.Size(278, 30)
        Me.cmdBackUp.TabIndex = 51
        Me.cmdBackUp.Text = "今すぐバックアップ／リストア（復元）実行"
        Me.cmdBackUp.UseVisualStyleBackColor = True
        '
        'optBakuUpTimingC
        '
        Me.optBakuUpTimingC.AutoSize = True
        Me.optBakuUpTimingC.Location = New System.Drawing.Point(212, 3)
        Me.optBakuUpTimingC.Margin = New System.Windows.Forms.Padding(4)
        Me.optBakuUpTimingC.Name = "optBakuUpTimingC"
        Me.optBakuUpTimingC.Size = New System.Drawing.Size(103, 16)
        Me.optBakuUpTimingC.TabIndex = 3
        Me.optBakuUpTimingC.TabStop = True
        Me.optBakuUpTimingC.Text = "起動時と終了時"
        Me.optBakuUpTimingC.UseVisualStyleBackColor = True
        '
        'optStrageTermA
        '
        Me.optStrageTermA.AutoSize = True
        Me.optStrageTermA.Location = New System.Drawing.Point(14, 3)
        Me.optStrageTermA.Margin = New System.Windows.Forms.Padding(4)
        Me.optStrageTermA.Name = "optStrageTermA"
        Me.optStrageTermA.Size = New System.Drawing.Size(47, 16)
        Me.optStrageTermA.TabIndex = 2
        Me.optStrageTermA.TabStop = True
        Me.optStrageTermA.Text = "30日"
        Me.optStrageTermA.UseVisualStyleBackColor = True
        '
        'optBakuUpTimingB
        '
        Me.optBakuUpTimingB.AutoSize = True
        Me.optBakuUpTimingB.Location = New System.Drawing.Point(112, 3)
        Me.optBakuUpTimingB.Margin = New System.Windows.Forms.Padding(4)
        Me.optBakuUpTimingB.Name = "optBakuUpTimingB"
        Me.optBakuUpTimingB.Size = New System.Drawing.Size(59, 16)
        Me.optBakuUpTimingB.TabIndex = 2
        Me.optBakuUpTimingB.TabStop = True
        Me.optBakuUpTimingB.Text = "終了時"
        Me.optBakuUpTimingB.UseVisualStyleBackColor = True
        '
        'optBakuUpTimingA
        '
        Me.optBakuUpTimingA.AutoSize = True
        Me.optBakuUpTimingA.Location = New System.Drawing.Point(12, 3)
        Me.optBakuUpTimingA.Margin = New System.Windows.Forms.Padding(4)
        Me.optBakuUpTimingA.Name = "optBakuUpTimingA"
        Me.optBakuUpTimingA.Size = New System.Drawing.Size(59, 16)
        Me.optBakuUpTimingA.TabIndex = 1
        Me.optBakuUpTimingA.TabStop = True
        Me.optBakuUpTimingA.Text = "起動時"
        Me.optBakuUpTimingA.UseVisualStyleBackColor = True
        '
        'optStrageTermC
        '
        Me.optStrageTermC.AutoSize = True
        Me.optStrageTermC.Location = New System.Drawing.Point(212, 3)
        Me.optStrageTermC.Margin = New System.Windows.Forms.Padding(4)
        Me.optStrageTermC.Name = "optStrageTermC"
        Me.optStrageTermC.Size = New System.Drawing.Size(90, 16)
        Me.optStrageTermC.TabIndex = 4
        Me.optStrageTermC.TabStop = True
        Me.optStrageTermC.Text = "期限設定なし"
        Me.optStrageTermC.UseVisualStyleBackColor = True
        '
        'optStrageTermB
        '
        Me.optStrageTermB.AutoSize = True
        Me.optStrageTermB.Location = New System.Drawing.Point(112, 3)
        Me.optStrageTermB.Margin = New System.Windows.Forms.Padding(4)
        Me.optStrageTermB.Name = "optStrageTermB"
        Me.optStrageTermB.Size = New System.Drawing.Size(47, 16)
        Me.optStrageTermB.TabIndex = 3
        Me.optStrageTermB.TabStop = True
        Me.optStrageTermB.Text = "90日"
        Me.optStrageTermB.UseVisualStyleBackColor = True
        '
        'chkDayOneExe
        '
        Me.chkDayOneExe.AutoSize = True
        Me.chkDayOneExe.Location = New System.Drawing.Point(204, 118)
        Me.chkDayOneExe.Name = "chkDayOneExe"
        Me.chkDayOneExe.Size = New System.Drawing.Size(295, 16)
        Me.chkDayOneExe.TabIndex = 47
        Me.chkDayOneExe.Text = "起動時のバックアップはその日の初回起動時のみ実行する"
        Me.chkDayOneExe.UseVisualStyleBackColor = True
        '
        'plStrageTerm
        '
        Me.plStrageTerm.Controls.Add(Me.optStrageTermC)
        Me.plStrageTerm.Controls.Add(Me.optStrageTermB)
        Me.plStrageTerm.Controls.Add(Me.optStrageTermA)
        Me.plStrageTerm.Location = New System.Drawing.Point(190, 144)
        Me.plStrageTerm.Margin = New System.Windows.Forms.Padding(4)
        Me.plStrageTerm.Name = "plStrageTerm"
        Me.plStrageTerm.Size = New System.Drawing.Size(349, 30)
        Me.plStrageTerm.TabIndex = 45
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDayOneExe)
        Me.GroupBox1.Controls.Add(Me.plStrageTerm)
        Me.GroupBox1.Controls.Add(Me.plTiming)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.lblStrageTerm)
        Me.GroupBox1.Controls.Add(Me.lblTiming)
        Me.GroupBox1.Controls.Add(Me.lblBackUp)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 66)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(645, 194)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "スケジュール"
        '
        'plTiming
        '
        Me.plTiming.Controls.Add(Me.optBakuUpTimingC)
        Me.plTiming.Controls.Add(Me.optBakuUpTimingB)
        Me.plTiming.Controls.Add(Me.optBakuUpTimingA)
        Me.plTiming.Location = New System.Drawing.Point(190, 81)
        Me.plTiming.Margin = New System.Windows.Forms.Padding(4)
        Me.plTiming.Name = "plTiming"
        Me.plTiming.Size = New System.Drawing.Size(349, 30)
        Me.plTiming.TabIndex = 44
        '
        'cmdShowDialog
        '
        Me.cmdShowDialog.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdShowDialog.Location = New System.Drawing.Point(613, 30)
        Me.cmdShowDialog.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdShowDialog.Name = "cmdShowDialog"
        Me.cmdShowDialog.Size = New System.Drawing.Size(40, 28)
        Me.cmdShowDialog.TabIndex = 49
        Me.cmdShowDialog.Text = "･･･"
        Me.cmdShowDialog.UseVisualStyleBackColor = True
        '
        'txtFilePath
        '
        Me.txtFilePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtFilePath.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtFilePath.Location = New System.Drawing.Point(6, 33)
        Me.txtFilePath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFilePath.MaxLength = 255
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.ReadOnly = True
        Me.txtFilePath.Size = New System.Drawing.Size(605, 19)
        Me.txtFilePath.TabIndex = 48
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gray
        Me.Label21.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(6, 6)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(171, 28)
        Me.Label21.TabIndex = 47
        Me.Label21.Text = "バックアップ先指定"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmBackUp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(664, 353)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdBackUp)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdShowDialog)
        Me.Controls.Add(Me.txtFilePath)
        Me.Controls.Add(Me.Label21)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackUp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "データのバックアップ／復元メニュー"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.plStrageTerm.ResumeLayout(False)
        Me.plStrageTerm.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.plTiming.ResumeLayout(False)
        Me.plTiming.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNote As Label
    Friend WithEvents cmdClose As Button
    Friend WithEvents lblStrageTerm As Label
    Friend WithEvents lblTiming As Label
    Friend WithEvents lblBackUp As Label
    Friend WithEvents optBackUpNo As RadioButton
    Friend WithEvents optBackUpYes As RadioButton
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmdBackUp As Button
    Friend WithEvents optBakuUpTimingC As RadioButton
    Friend WithEvents optStrageTermA As RadioButton
    Friend WithEvents optBakuUpTimingB As RadioButton
    Friend WithEvents optBakuUpTimingA As RadioButton
    Friend WithEvents optStrageTermC As RadioButton
    Friend WithEvents optStrageTermB As RadioButton
    Friend WithEvents chkDayOneExe As CheckBox
    Friend WithEvents plStrageTerm As Panel
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents plTiming As Panel
    Friend WithEvents cmdShowDialog As Button
    Friend WithEvents txtFilePath As TextBox
    Friend WithEvents Label21 As Label
End Class
