<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditOtherDocClosed
    Inherits frmEditDocBase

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
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNotificationDate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbReason = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbRelation = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtNotificationPersonAddress = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNotificationPersonExecutiveNM = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNotificationPersonName = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTRN = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtRepresentativeName = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtAddress = New System.Windows.Forms.TextBox()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(20, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 22)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "作成書類名"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(195, 20)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(380, 22)
        Me.txtTitle.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(170, 22)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "作成日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddDate
        '
        Me.txtAddDate.Location = New System.Drawing.Point(195, 50)
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(200, 22)
        Me.txtAddDate.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(170, 22)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "届出日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotificationDate
        '
        Me.txtNotificationDate.Location = New System.Drawing.Point(195, 80)
        Me.txtNotificationDate.Name = "txtNotificationDate"
        Me.txtNotificationDate.Size = New System.Drawing.Size(200, 22)
        Me.txtNotificationDate.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(20, 110)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 22)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "届出の理由"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbReason
        '
        Me.cmbReason.Location = New System.Drawing.Point(195, 110)
        Me.cmbReason.Name = "cmbReason"
        Me.cmbReason.Size = New System.Drawing.Size(200, 23)
        Me.cmbReason.TabIndex = 8
        Me.cmbReason.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(20, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 22)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "届出者の続柄"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbRelation
        '
        Me.cmbRelation.Location = New System.Drawing.Point(195, 140)
        Me.cmbRelation.Name = "cmbRelation"
        Me.cmbRelation.Size = New System.Drawing.Size(200, 23)
        Me.cmbRelation.TabIndex = 10
        Me.cmbRelation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 170)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 22)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "届出者の住所"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotificationPersonAddress
        '
        Me.txtNotificationPersonAddress.Location = New System.Drawing.Point(195, 170)
        Me.txtNotificationPersonAddress.Name = "txtNotificationPersonAddress"
        Me.txtNotificationPersonAddress.Size = New System.Drawing.Size(380, 22)
        Me.txtNotificationPersonAddress.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(170, 22)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "届出者の役職"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotificationPersonExecutiveNM
        '
        Me.txtNotificationPersonExecutiveNM.Location = New System.Drawing.Point(195, 200)
        Me.txtNotificationPersonExecutiveNM.Name = "txtNotificationPersonExecutiveNM"
        Me.txtNotificationPersonExecutiveNM.Size = New System.Drawing.Size(380, 22)
        Me.txtNotificationPersonExecutiveNM.TabIndex = 14
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(20, 230)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(170, 22)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "届出者の氏名"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNotificationPersonName
        '
        Me.txtNotificationPersonName.Location = New System.Drawing.Point(195, 230)
        Me.txtNotificationPersonName.Name = "txtNotificationPersonName"
        Me.txtNotificationPersonName.Size = New System.Drawing.Size(380, 22)
        Me.txtNotificationPersonName.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(20, 260)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 22)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "商号又は名称"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTRN
        '
        Me.txtTRN.Location = New System.Drawing.Point(195, 260)
        Me.txtTRN.Name = "txtTRN"
        Me.txtTRN.Size = New System.Drawing.Size(380, 22)
        Me.txtTRN.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 290)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(170, 22)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "代表者の氏名"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRepresentativeName
        '
        Me.txtRepresentativeName.Location = New System.Drawing.Point(195, 290)
        Me.txtRepresentativeName.Name = "txtRepresentativeName"
        Me.txtRepresentativeName.Size = New System.Drawing.Size(380, 22)
        Me.txtRepresentativeName.TabIndex = 20
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(20, 320)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(170, 22)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "主たる事務所の所在地"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddress
        '
        Me.txtAddress.Location = New System.Drawing.Point(195, 320)
        Me.txtAddress.Name = "txtAddress"
        Me.txtAddress.Size = New System.Drawing.Size(380, 22)
        Me.txtAddress.TabIndex = 22
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(370, 360)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 23
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(475, 360)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 24
        Me.cmdClose.Text = "閉じる(&X)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'frmEditOtherDocClosed
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(590, 425)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtAddress)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtRepresentativeName)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTRN)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtNotificationPersonName)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtNotificationPersonExecutiveNM)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtNotificationPersonAddress)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbRelation)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbReason)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtNotificationDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditOtherDocClosed"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "廃業等届出書"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNotificationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbReason As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbRelation As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtNotificationPersonAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNotificationPersonExecutiveNM As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNotificationPersonName As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTRN As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtRepresentativeName As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAddress As System.Windows.Forms.TextBox
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
End Class
