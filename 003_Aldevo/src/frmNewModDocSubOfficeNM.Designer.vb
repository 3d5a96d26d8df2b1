<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewModDocSubOfficeNM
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbOfficeNM = New System.Windows.Forms.ComboBox()
        Me.txtModDate = New System.Windows.Forms.TextBox()
        Me.txtSubmit = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.txtOfficeNMAft = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOfficeNMKanaAft = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cmdOfficeMst = New System.Windows.Forms.Button()
        Me.TxtBefDate = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(11, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(131, 22)
        Me.Label3.TabIndex = 634
        Me.Label3.Text = "変更する事務所"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbOfficeNM
        '
        Me.cmbOfficeNM.DisplayMember = "ID"
        Me.cmbOfficeNM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOfficeNM.FormattingEnabled = True
        Me.cmbOfficeNM.Location = New System.Drawing.Point(142, 10)
        Me.cmbOfficeNM.Name = "cmbOfficeNM"
        Me.cmbOfficeNM.Size = New System.Drawing.Size(276, 23)
        Me.cmbOfficeNM.TabIndex = 1
        Me.cmbOfficeNM.ValueMember = "ID"
        '
        'txtModDate
        '
        Me.txtModDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtModDate.Location = New System.Drawing.Point(142, 182)
        Me.txtModDate.MaxLength = 11
        Me.txtModDate.Name = "txtModDate"
        Me.txtModDate.Size = New System.Drawing.Size(132, 22)
        Me.txtModDate.TabIndex = 6
        Me.txtModDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSubmit
        '
        Me.txtSubmit.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubmit.Location = New System.Drawing.Point(142, 130)
        Me.txtSubmit.MaxLength = 20
        Me.txtSubmit.Multiline = True
        Me.txtSubmit.Name = "txtSubmit"
        Me.txtSubmit.Size = New System.Drawing.Size(132, 44)
        Me.txtSubmit.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(11, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 22)
        Me.Label13.TabIndex = 625
        Me.Label13.Text = "届出事項"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(219, 212)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 8
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(320, 212)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 7
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'txtOfficeNMAft
        '
        Me.txtOfficeNMAft.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOfficeNMAft.Location = New System.Drawing.Point(142, 100)
        Me.txtOfficeNMAft.MaxLength = 40
        Me.txtOfficeNMAft.Name = "txtOfficeNMAft"
        Me.txtOfficeNMAft.Size = New System.Drawing.Size(276, 22)
        Me.txtOfficeNMAft.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(132, 22)
        Me.Label2.TabIndex = 640
        Me.Label2.Text = "変更後の名称"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOfficeNMKanaAft
        '
        Me.txtOfficeNMKanaAft.ImeMode = System.Windows.Forms.ImeMode.KatakanaHalf
        Me.txtOfficeNMKanaAft.Location = New System.Drawing.Point(142, 70)
        Me.txtOfficeNMKanaAft.MaxLength = 20
        Me.txtOfficeNMKanaAft.Name = "txtOfficeNMKanaAft"
        Me.txtOfficeNMKanaAft.Size = New System.Drawing.Size(276, 22)
        Me.txtOfficeNMKanaAft.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(11, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(132, 22)
        Me.Label22.TabIndex = 638
        Me.Label22.Text = "変更後の名称ﾌﾘｶﾞﾅ"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdOfficeMst
        '
        Me.cmdOfficeMst.Location = New System.Drawing.Point(11, 212)
        Me.cmdOfficeMst.Name = "cmdOfficeMst"
        Me.cmdOfficeMst.Size = New System.Drawing.Size(111, 30)
        Me.cmdOfficeMst.TabIndex = 9
        Me.cmdOfficeMst.Text = "事務所登録(&T)"
        Me.cmdOfficeMst.UseVisualStyleBackColor = True
        '
        'TxtBefDate
        '
        Me.TxtBefDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtBefDate.Location = New System.Drawing.Point(142, 40)
        Me.TxtBefDate.MaxLength = 11
        Me.TxtBefDate.Name = "TxtBefDate"
        Me.TxtBefDate.Size = New System.Drawing.Size(132, 22)
        Me.TxtBefDate.TabIndex = 2
        Me.TxtBefDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(11, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 22)
        Me.Label1.TabIndex = 642
        Me.Label1.Text = "変更年月日(前)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(11, 182)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(128, 22)
        Me.Label43.TabIndex = 643
        Me.Label43.Text = "変更年月日(後)"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmNewModDocSubOfficeNM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(435, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.TxtBefDate)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdOfficeMst)
        Me.Controls.Add(Me.txtOfficeNMAft)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtOfficeNMKanaAft)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbOfficeNM)
        Me.Controls.Add(Me.txtModDate)
        Me.Controls.Add(Me.txtSubmit)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewModDocSubOfficeNM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "事務所の名称"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbOfficeNM As System.Windows.Forms.ComboBox
    Friend WithEvents txtModDate As System.Windows.Forms.TextBox
    Friend WithEvents txtSubmit As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents txtOfficeNMAft As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtOfficeNMKanaAft As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmdOfficeMst As System.Windows.Forms.Button
    Friend WithEvents TxtBefDate As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
End Class
