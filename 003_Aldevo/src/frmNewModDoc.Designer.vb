<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDoc
    Inherits frmSelectNoticeBase

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdTRN = New System.Windows.Forms.Button()
        Me.cmdExecutive = New System.Windows.Forms.Button()
        Me.cmdDaihyou = New System.Windows.Forms.Button()
        Me.cmdNM = New System.Windows.Forms.Button()
        Me.cmdOfficeNM = New System.Windows.Forms.Button()
        Me.cmdEmployee = New System.Windows.Forms.Button()
        Me.cmdTrading = New System.Windows.Forms.Button()
        Me.panModContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdTRN
        '
        Me.cmdTRN.Location = New System.Drawing.Point(11, 10)
        Me.cmdTRN.Name = "cmdTRN"
        Me.cmdTRN.Size = New System.Drawing.Size(205, 30)
        Me.cmdTRN.TabIndex = 10
        Me.cmdTRN.Tag = 1
        Me.cmdTRN.Text = "商号又は名称"
        Me.cmdTRN.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdTRN)
        '
        'cmdExecutive
        '
        Me.cmdExecutive.Location = New System.Drawing.Point(222, 10)
        Me.cmdExecutive.Name = "cmdExecutive"
        Me.cmdExecutive.Size = New System.Drawing.Size(205, 30)
        Me.cmdExecutive.TabIndex = 11
        Me.cmdExecutive.Tag = 2
        Me.cmdExecutive.Text = "役員の就退任"
        Me.cmdExecutive.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdExecutive)
        '
        'cmdDaihyou
        '
        Me.cmdDaihyou.Location = New System.Drawing.Point(433, 10)
        Me.cmdDaihyou.Name = "cmdDaihyou"
        Me.cmdDaihyou.Size = New System.Drawing.Size(205, 30)
        Me.cmdDaihyou.TabIndex = 12
        Me.cmdDaihyou.Tag = 3
        Me.cmdDaihyou.Text = "代表者"
        Me.cmdDaihyou.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdDaihyou)
        '
        'cmdNM
        '
        Me.cmdNM.Location = New System.Drawing.Point(11, 44)
        Me.cmdNM.Name = "cmdNM"
        Me.cmdNM.Size = New System.Drawing.Size(205, 30)
        Me.cmdNM.TabIndex = 13
        Me.cmdNM.Tag = 4
        Me.cmdNM.Text = "役員の氏名"
        Me.cmdNM.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdNM)
        '
        'cmdOfficeNM
        '
        Me.cmdOfficeNM.Location = New System.Drawing.Point(222, 44)
        Me.cmdOfficeNM.Name = "cmdOfficeNM"
        Me.cmdOfficeNM.Size = New System.Drawing.Size(205, 30)
        Me.cmdOfficeNM.TabIndex = 14
        Me.cmdOfficeNM.Tag = 7
        Me.cmdOfficeNM.Text = "事務所の名称・所在地"
        Me.cmdOfficeNM.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdOfficeNM)
        '
        'cmdEmployee
        '
        Me.cmdEmployee.Location = New System.Drawing.Point(433, 44)
        Me.cmdEmployee.Name = "cmdEmployee"
        Me.cmdEmployee.Size = New System.Drawing.Size(205, 30)
        Me.cmdEmployee.TabIndex = 15
        Me.cmdEmployee.Tag = 9
        Me.cmdEmployee.Text = "政令第2条の2の使用人"
        Me.cmdEmployee.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdEmployee)
        '
        'cmdTrading
        '
        Me.cmdTrading.Location = New System.Drawing.Point(11, 78)
        Me.cmdTrading.Name = "cmdTrading"
        Me.cmdTrading.Size = New System.Drawing.Size(205, 30)
        Me.cmdTrading.TabIndex = 16
        Me.cmdTrading.Tag = 10
        Me.cmdTrading.Text = "専任の取引士"
        Me.cmdTrading.UseVisualStyleBackColor = True
        Me.panModContent.Controls.Add(Me.cmdTrading)
        '
        'frmNewModDoc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Name = "frmNewModDoc"
        Me.Text = "書類の選択ー宅地建物取引業者名簿登載事項変更届出書"
        Me.panModContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdTRN As System.Windows.Forms.Button
    Friend WithEvents cmdExecutive As System.Windows.Forms.Button
    Friend WithEvents cmdDaihyou As System.Windows.Forms.Button
    Friend WithEvents cmdNM As System.Windows.Forms.Button
    Friend WithEvents cmdOfficeNM As System.Windows.Forms.Button
    Friend WithEvents cmdEmployee As System.Windows.Forms.Button
    Friend WithEvents cmdTrading As System.Windows.Forms.Button
End Class
