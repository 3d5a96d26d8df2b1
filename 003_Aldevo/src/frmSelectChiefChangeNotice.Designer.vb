<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectChiefChangeNotice
    Inherits frmSelectNoticeBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdMatters = New System.Windows.Forms.Button()
        Me.panModContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdMatters
        '
        Me.cmdMatters.Location = New System.Drawing.Point(11, 10)
        Me.cmdMatters.Name = "cmdMatters"
        Me.cmdMatters.Size = New System.Drawing.Size(205, 30)
        Me.cmdMatters.TabIndex = 10
        Me.cmdMatters.Tag = 34
        Me.cmdMatters.Text = "業務に従事する宅建業者に関する事項"
        Me.cmdMatters.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdMatters)
        '
        'frmSelectChiefChangeNotice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "frmSelectChiefChangeNotice"
        Me.Text = "書類の選択ー宅地建物取引士資格登録簿変更登録申請書"
        Me.panModContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdMatters As System.Windows.Forms.Button
End Class
