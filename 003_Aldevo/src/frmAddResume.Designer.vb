<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddResume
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStaffCD = New System.Windows.Forms.Label()
        Me.txtStaffCD = New System.Windows.Forms.TextBox()
        Me.lblNM = New System.Windows.Forms.Label()
        Me.txtNM = New System.Windows.Forms.TextBox()
        Me.lblStaffKana = New System.Windows.Forms.Label()
        Me.txtStaffKana = New System.Windows.Forms.TextBox()
        Me.lblBirthday = New System.Windows.Forms.Label()
        Me.txtBirthday = New System.Windows.Forms.TextBox()
        Me.lblJobType = New System.Windows.Forms.Label()
        Me.txtJobTitle = New System.Windows.Forms.TextBox()
        Me.lblTEl = New System.Windows.Forms.Label()
        Me.txtTEL = New System.Windows.Forms.TextBox()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtRegistNumber1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtRegistNumber2 = New System.Windows.Forms.TextBox()
        Me.txtRegistNumber3 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mrowAddResume = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.cmdSort = New System.Windows.Forms.Button()
        Me.cmdMenuNo1 = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        CType(Me.mrowAddResume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStaffCD
        '
        Me.lblStaffCD.Location = New System.Drawing.Point(10, 10)
        Me.lblStaffCD.Name = "lblStaffCD"
        Me.lblStaffCD.Size = New System.Drawing.Size(110, 22)
        Me.lblStaffCD.TabIndex = 1
        Me.lblStaffCD.Text = "職員ｺｰﾄﾞ"
        Me.lblStaffCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStaffCD
        '
        Me.txtStaffCD.Location = New System.Drawing.Point(125, 10)
        Me.txtStaffCD.Name = "txtStaffCD"
        Me.txtStaffCD.Size = New System.Drawing.Size(80, 22)
        Me.txtStaffCD.TabIndex = 2
        Me.txtStaffCD.ReadOnly = True
        '
        'lblNM
        '
        Me.lblNM.Location = New System.Drawing.Point(220, 10)
        Me.lblNM.Name = "lblNM"
        Me.lblNM.Size = New System.Drawing.Size(60, 22)
        Me.lblNM.TabIndex = 3
        Me.lblNM.Text = "氏名"
        Me.lblNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNM
        '
        Me.txtNM.Location = New System.Drawing.Point(285, 10)
        Me.txtNM.Name = "txtNM"
        Me.txtNM.Size = New System.Drawing.Size(200, 22)
        Me.txtNM.TabIndex = 4
        Me.txtNM.ReadOnly = True
        '
        'lblStaffKana
        '
        Me.lblStaffKana.Location = New System.Drawing.Point(500, 10)
        Me.lblStaffKana.Name = "lblStaffKana"
        Me.lblStaffKana.Size = New System.Drawing.Size(70, 22)
        Me.lblStaffKana.TabIndex = 5
        Me.lblStaffKana.Text = "フリガナ"
        Me.lblStaffKana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStaffKana
        '
        Me.txtStaffKana.Location = New System.Drawing.Point(575, 10)
        Me.txtStaffKana.Name = "txtStaffKana"
        Me.txtStaffKana.Size = New System.Drawing.Size(200, 22)
        Me.txtStaffKana.TabIndex = 6
        Me.txtStaffKana.ReadOnly = True
        '
        'lblBirthday
        '
        Me.lblBirthday.Location = New System.Drawing.Point(10, 40)
        Me.lblBirthday.Name = "lblBirthday"
        Me.lblBirthday.Size = New System.Drawing.Size(110, 22)
        Me.lblBirthday.TabIndex = 7
        Me.lblBirthday.Text = "生年月日"
        Me.lblBirthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBirthday
        '
        Me.txtBirthday.Location = New System.Drawing.Point(125, 40)
        Me.txtBirthday.Name = "txtBirthday"
        Me.txtBirthday.Size = New System.Drawing.Size(180, 22)
        Me.txtBirthday.TabIndex = 8
        Me.txtBirthday.ReadOnly = True
        '
        'lblJobType
        '
        Me.lblJobType.Location = New System.Drawing.Point(320, 40)
        Me.lblJobType.Name = "lblJobType"
        Me.lblJobType.Size = New System.Drawing.Size(60, 22)
        Me.lblJobType.TabIndex = 9
        Me.lblJobType.Text = "職名"
        Me.lblJobType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtJobTitle
        '
        Me.txtJobTitle.Location = New System.Drawing.Point(385, 40)
        Me.txtJobTitle.Name = "txtJobTitle"
        Me.txtJobTitle.Size = New System.Drawing.Size(150, 22)
        Me.txtJobTitle.TabIndex = 10
        Me.txtJobTitle.ReadOnly = True
        '
        'lblTEl
        '
        Me.lblTEl.Location = New System.Drawing.Point(550, 40)
        Me.lblTEl.Name = "lblTEl"
        Me.lblTEl.Size = New System.Drawing.Size(70, 22)
        Me.lblTEl.TabIndex = 11
        Me.lblTEl.Text = "電話番号"
        Me.lblTEl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTEL
        '
        Me.txtTEL.Location = New System.Drawing.Point(625, 40)
        Me.txtTEL.Name = "txtTEL"
        Me.txtTEL.Size = New System.Drawing.Size(150, 22)
        Me.txtTEL.TabIndex = 12
        Me.txtTEL.ReadOnly = True
        '
        'lblAddress
        '
        Me.lblAddress.Location = New System.Drawing.Point(10, 70)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(110, 22)
        Me.lblAddress.TabIndex = 13
        Me.lblAddress.Text = "住所"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress1
        '
        Me.txtAddress1.Location = New System.Drawing.Point(125, 70)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(320, 22)
        Me.txtAddress1.TabIndex = 14
        Me.txtAddress1.ReadOnly = True
        '
        'txtAddress2
        '
        Me.txtAddress2.Location = New System.Drawing.Point(450, 70)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(325, 22)
        Me.txtAddress2.TabIndex = 15
        Me.txtAddress2.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 22)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "登録番号"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistNumber1
        '
        Me.txtRegistNumber1.Location = New System.Drawing.Point(125, 100)
        Me.txtRegistNumber1.Name = "txtRegistNumber1"
        Me.txtRegistNumber1.Size = New System.Drawing.Size(60, 22)
        Me.txtRegistNumber1.TabIndex = 17
        Me.txtRegistNumber1.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(190, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 22)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "第"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRegistNumber2
        '
        Me.txtRegistNumber2.Location = New System.Drawing.Point(215, 100)
        Me.txtRegistNumber2.Name = "txtRegistNumber2"
        Me.txtRegistNumber2.Size = New System.Drawing.Size(80, 22)
        Me.txtRegistNumber2.TabIndex = 19
        Me.txtRegistNumber2.ReadOnly = True
        '
        'txtRegistNumber3
        '
        Me.txtRegistNumber3.Location = New System.Drawing.Point(300, 100)
        Me.txtRegistNumber3.Name = "txtRegistNumber3"
        Me.txtRegistNumber3.Size = New System.Drawing.Size(100, 22)
        Me.txtRegistNumber3.TabIndex = 20
        Me.txtRegistNumber3.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(405, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 22)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "号"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 22)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "略歴"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mrowAddResume
        '
        Me.mrowAddResume.Location = New System.Drawing.Point(10, 160)
        Me.mrowAddResume.Name = "mrowAddResume"
        Me.mrowAddResume.Size = New System.Drawing.Size(765, 400)
        Me.mrowAddResume.TabIndex = 23
        '
        'cmdSort
        '
        Me.cmdSort.Location = New System.Drawing.Point(10, 570)
        Me.cmdSort.Name = "cmdSort"
        Me.cmdSort.Size = New System.Drawing.Size(120, 30)
        Me.cmdSort.TabIndex = 24
        Me.cmdSort.Text = "並べ替え(&S)"
        Me.cmdSort.UseVisualStyleBackColor = True
        '
        'cmdMenuNo1
        '
        Me.cmdMenuNo1.Location = New System.Drawing.Point(140, 570)
        Me.cmdMenuNo1.Name = "cmdMenuNo1"
        Me.cmdMenuNo1.Size = New System.Drawing.Size(150, 30)
        Me.cmdMenuNo1.TabIndex = 25
        Me.cmdMenuNo1.Text = "略歴書の印刷(&P)"
        Me.cmdMenuNo1.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(575, 570)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 26
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(680, 570)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 27
        Me.cmdClose.Text = "閉じる(&X)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmAddResume
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(790, 635)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.cmdMenuNo1)
        Me.Controls.Add(Me.cmdSort)
        Me.Controls.Add(Me.mrowAddResume)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtRegistNumber3)
        Me.Controls.Add(Me.txtRegistNumber2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRegistNumber1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.txtTEL)
        Me.Controls.Add(Me.lblTEl)
        Me.Controls.Add(Me.txtJobTitle)
        Me.Controls.Add(Me.lblJobType)
        Me.Controls.Add(Me.txtBirthday)
        Me.Controls.Add(Me.lblBirthday)
        Me.Controls.Add(Me.txtStaffKana)
        Me.Controls.Add(Me.lblStaffKana)
        Me.Controls.Add(Me.txtNM)
        Me.Controls.Add(Me.lblNM)
        Me.Controls.Add(Me.txtStaffCD)
        Me.Controls.Add(Me.lblStaffCD)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddResume"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "略歴書"
        CType(Me.mrowAddResume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents mrowAddResume As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents txtBirthday As TextBox
    Friend WithEvents lblBirthday As Label
    Friend WithEvents txtNM As TextBox
    Friend WithEvents lblNM As Label
    Friend WithEvents txtStaffKana As TextBox
    Friend WithEvents lblStaffKana As Label
    Friend WithEvents txtStaffCD As TextBox
    Friend WithEvents lblStaffCD As Label
    Friend WithEvents txtAddress2 As TextBox
    Friend WithEvents txtAddress1 As TextBox
    Friend WithEvents lblAddress As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRegistNumber3 As TextBox
    Friend WithEvents txtRegistNumber2 As TextBox
    Friend WithEvents txtRegistNumber1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTEL As TextBox
    Friend WithEvents lblTEl As Label
    Friend WithEvents txtJobTitle As TextBox
    Friend WithEvents lblJobType As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdSort As Button
    Friend WithEvents cmdMenuNo1 As Button
End Class
