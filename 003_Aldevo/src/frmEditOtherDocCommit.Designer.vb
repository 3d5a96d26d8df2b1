<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditOtherDocCommit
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
        Me.txtGovernor = New System.Windows.Forms.TextBox()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.txtNM = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.panFullTimeFlg = New System.Windows.Forms.Panel()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.lblGov = New System.Windows.Forms.Label()
        Me.panFullTimeFlg.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtGovernor
        '
        Me.txtGovernor.BackColor = System.Drawing.SystemColors.Window
        Me.txtGovernor.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtGovernor.Location = New System.Drawing.Point(17, 108)
        Me.txtGovernor.MaxLength = 16
        Me.txtGovernor.Name = "txtGovernor"
        Me.txtGovernor.Size = New System.Drawing.Size(130, 22)
        Me.txtGovernor.TabIndex = 4
        Me.txtGovernor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate.Location = New System.Drawing.Point(287, 108)
        Me.txtDate.MaxLength = 13
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(138, 22)
        Me.txtDate.TabIndex = 5
        '
        'txtNM
        '
        Me.txtNM.BackColor = System.Drawing.SystemColors.Window
        Me.txtNM.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtNM.Location = New System.Drawing.Point(45, 78)
        Me.txtNM.MaxLength = 40
        Me.txtNM.Name = "txtNM"
        Me.txtNM.Size = New System.Drawing.Size(369, 22)
        Me.txtNM.TabIndex = 6
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(5, 77)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 22)
        Me.Label8.TabIndex = 770
        Me.Label8.Text = "氏名"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(230, 170)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(332, 170)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 7
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(249, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 22)
        Me.Label3.TabIndex = 772
        Me.Label3.Text = "日付"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(17, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(378, 45)
        Me.Label2.TabIndex = 775
        Me.Label2.Text = "私は宅地建物取引業法第18条第1項第4号から第8号までに該当しない者であることを誓約します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panFullTimeFlg
        '
        Me.panFullTimeFlg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panFullTimeFlg.Controls.Add(Me.txtNM)
        Me.panFullTimeFlg.Controls.Add(Me.Label8)
        Me.panFullTimeFlg.Location = New System.Drawing.Point(11, 57)
        Me.panFullTimeFlg.Name = "panFullTimeFlg"
        Me.panFullTimeFlg.Size = New System.Drawing.Size(419, 107)
        Me.panFullTimeFlg.TabIndex = 3
        Me.panFullTimeFlg.TabStop = True
        '
        'txtTitle
        '
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(114, 6)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 50
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(316, 22)
        Me.txtTitle.TabIndex = 1
        '
        'txtAddDate
        '
        Me.txtAddDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(114, 31)
        Me.txtAddDate.MaxLength = 13
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(140, 22)
        Me.txtAddDate.TabIndex = 2
        Me.txtAddDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Location = New System.Drawing.Point(11, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(113, 22)
        Me.Label14.TabIndex = 809
        Me.Label14.Text = "作成書類名"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Location = New System.Drawing.Point(11, 30)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(142, 22)
        Me.Label15.TabIndex = 808
        Me.Label15.Text = "作成日"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.SystemColors.Window
        Me.txtID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtID.Location = New System.Drawing.Point(387, 31)
        Me.txtID.MaxLength = 13
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(43, 22)
        Me.txtID.TabIndex = 810
        Me.txtID.TabStop = False
        '
        'lblGov
        '
        Me.lblGov.BackColor = System.Drawing.Color.Transparent
        Me.lblGov.Location = New System.Drawing.Point(150, 108)
        Me.lblGov.Name = "lblGov"
        Me.lblGov.Size = New System.Drawing.Size(96, 22)
        Me.lblGov.TabIndex = 813
        Me.lblGov.Text = "知事殿、長殿"
        Me.lblGov.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmEditOtherDocCommit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(442, 209)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblGov)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtGovernor)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.panFullTimeFlg)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditOtherDocCommit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "誓約書"
        Me.panFullTimeFlg.ResumeLayout(False)
        Me.panFullTimeFlg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtGovernor As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents txtNM As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents panFullTimeFlg As System.Windows.Forms.Panel
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents lblGov As System.Windows.Forms.Label
End Class
