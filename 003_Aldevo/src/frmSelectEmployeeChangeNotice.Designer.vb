<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectEmployeeChangeNotice
    Inherits frmSelectNoticeBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdAddEmployee = New System.Windows.Forms.Button()
        Me.cmdDeleteEmployee = New System.Windows.Forms.Button()
        Me.cmdName = New System.Windows.Forms.Button()
        Me.cmdRelocation = New System.Windows.Forms.Button()
        Me.panModContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdAddEmployee
        '
        Me.cmdAddEmployee.Location = New System.Drawing.Point(11, 10)
        Me.cmdAddEmployee.Name = "cmdAddEmployee"
        Me.cmdAddEmployee.Size = New System.Drawing.Size(205, 30)
        Me.cmdAddEmployee.TabIndex = 10
        Me.cmdAddEmployee.Tag = 21
        Me.cmdAddEmployee.Text = "新たに従事する者"
        Me.cmdAddEmployee.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdAddEmployee)
        '
        'cmdDeleteEmployee
        '
        Me.cmdDeleteEmployee.Location = New System.Drawing.Point(222, 10)
        Me.cmdDeleteEmployee.Name = "cmdDeleteEmployee"
        Me.cmdDeleteEmployee.Size = New System.Drawing.Size(205, 30)
        Me.cmdDeleteEmployee.TabIndex = 11
        Me.cmdDeleteEmployee.Tag = 22
        Me.cmdDeleteEmployee.Text = "従事しなくなった者"
        Me.cmdDeleteEmployee.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdDeleteEmployee)
        '
        'cmdName
        '
        Me.cmdName.Location = New System.Drawing.Point(433, 10)
        Me.cmdName.Name = "cmdName"
        Me.cmdName.Size = New System.Drawing.Size(205, 30)
        Me.cmdName.TabIndex = 12
        Me.cmdName.Tag = 23
        Me.cmdName.Text = "氏名変更"
        Me.cmdName.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdName)
        '
        'cmdRelocation
        '
        Me.cmdRelocation.Location = New System.Drawing.Point(11, 44)
        Me.cmdRelocation.Name = "cmdRelocation"
        Me.cmdRelocation.Size = New System.Drawing.Size(205, 30)
        Me.cmdRelocation.TabIndex = 13
        Me.cmdRelocation.Tag = 24
        Me.cmdRelocation.Text = "転勤した者"
        Me.cmdRelocation.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdRelocation)
        '
        'frmSelectEmployeeChangeNotice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "frmSelectEmployeeChangeNotice"
        Me.Text = "書類の選択ー従業員変更届"
        Me.panModContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdAddEmployee As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteEmployee As System.Windows.Forms.Button
    Friend WithEvents cmdName As System.Windows.Forms.Button
    Friend WithEvents cmdRelocation As System.Windows.Forms.Button
End Class
