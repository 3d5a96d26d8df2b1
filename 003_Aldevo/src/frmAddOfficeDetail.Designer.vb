<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddOfficeDetail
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
        Me.lblOfficeCD = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtOwner = New System.Windows.Forms.TextBox()
        Me.txtCountractPartner = New System.Windows.Forms.TextBox()
        Me.txtContractDate = New System.Windows.Forms.TextBox()
        Me.chkAutoUpdate = New System.Windows.Forms.CheckBox()
        Me.txtContractFrom = New System.Windows.Forms.TextBox()
        Me.txtUsedata = New System.Windows.Forms.TextBox()
        Me.txtContractTo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOfficeCD
        '
        Me.lblOfficeCD.BackColor = System.Drawing.Color.Transparent
        Me.lblOfficeCD.Location = New System.Drawing.Point(11, 10)
        Me.lblOfficeCD.Name = "lblOfficeCD"
        Me.lblOfficeCD.Size = New System.Drawing.Size(90, 22)
        Me.lblOfficeCD.TabIndex = 42
        Me.lblOfficeCD.Text = "所有者"
        Me.lblOfficeCD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(11, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 22)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "契約相手"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(11, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 22)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "契約日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 89)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 22)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "契約期間"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(90, 22)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "用途"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtOwner
        '
        Me.txtOwner.BackColor = System.Drawing.SystemColors.Window
        Me.txtOwner.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtOwner.Location = New System.Drawing.Point(108, 9)
        Me.txtOwner.MaxLength = 40
        Me.txtOwner.Name = "txtOwner"
        Me.txtOwner.Size = New System.Drawing.Size(331, 22)
        Me.txtOwner.TabIndex = 1
        '
        'txtCountractPartner
        '
        Me.txtCountractPartner.BackColor = System.Drawing.SystemColors.Window
        Me.txtCountractPartner.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtCountractPartner.Location = New System.Drawing.Point(108, 37)
        Me.txtCountractPartner.MaxLength = 40
        Me.txtCountractPartner.Name = "txtCountractPartner"
        Me.txtCountractPartner.Size = New System.Drawing.Size(331, 22)
        Me.txtCountractPartner.TabIndex = 2
        '
        'txtContractDate
        '
        Me.txtContractDate.BackColor = System.Drawing.SystemColors.Window
        Me.txtContractDate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtContractDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtContractDate.Location = New System.Drawing.Point(108, 63)
        Me.txtContractDate.MaxLength = 11
        Me.txtContractDate.Name = "txtContractDate"
        Me.txtContractDate.Size = New System.Drawing.Size(150, 22)
        Me.txtContractDate.TabIndex = 3
        Me.txtContractDate.Tag = ""
        Me.txtContractDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkAutoUpdate
        '
        Me.chkAutoUpdate.AutoSize = True
        Me.chkAutoUpdate.BackColor = System.Drawing.Color.Transparent
        Me.chkAutoUpdate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkAutoUpdate.Location = New System.Drawing.Point(300, 65)
        Me.chkAutoUpdate.Name = "chkAutoUpdate"
        Me.chkAutoUpdate.Size = New System.Drawing.Size(86, 19)
        Me.chkAutoUpdate.TabIndex = 4
        Me.chkAutoUpdate.Text = "自動更新"
        Me.chkAutoUpdate.UseVisualStyleBackColor = False
        '
        'txtContractFrom
        '
        Me.txtContractFrom.BackColor = System.Drawing.SystemColors.Window
        Me.txtContractFrom.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtContractFrom.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtContractFrom.Location = New System.Drawing.Point(108, 89)
        Me.txtContractFrom.MaxLength = 11
        Me.txtContractFrom.Name = "txtContractFrom"
        Me.txtContractFrom.Size = New System.Drawing.Size(150, 22)
        Me.txtContractFrom.TabIndex = 5
        Me.txtContractFrom.Tag = ""
        Me.txtContractFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtUsedata
        '
        Me.txtUsedata.BackColor = System.Drawing.SystemColors.Window
        Me.txtUsedata.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUsedata.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtUsedata.Location = New System.Drawing.Point(108, 117)
        Me.txtUsedata.MaxLength = 12
        Me.txtUsedata.Name = "txtUsedata"
        Me.txtUsedata.Size = New System.Drawing.Size(99, 22)
        Me.txtUsedata.TabIndex = 7
        Me.txtUsedata.Tag = ""
        '
        'txtContractTo
        '
        Me.txtContractTo.BackColor = System.Drawing.SystemColors.Window
        Me.txtContractTo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtContractTo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtContractTo.Location = New System.Drawing.Point(289, 89)
        Me.txtContractTo.MaxLength = 11
        Me.txtContractTo.Name = "txtContractTo"
        Me.txtContractTo.Size = New System.Drawing.Size(150, 22)
        Me.txtContractTo.TabIndex = 6
        Me.txtContractTo.Tag = ""
        Me.txtContractTo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Location = New System.Drawing.Point(264, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 22)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "～"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(239, 142)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(341, 142)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 8
        Me.cmdSaveClose.Text = "登録(&C）"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'frmAddOfficeDetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(451, 179)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Controls.Add(Me.txtContractTo)
        Me.Controls.Add(Me.txtUsedata)
        Me.Controls.Add(Me.txtContractFrom)
        Me.Controls.Add(Me.chkAutoUpdate)
        Me.Controls.Add(Me.txtContractDate)
        Me.Controls.Add(Me.txtCountractPartner)
        Me.Controls.Add(Me.txtOwner)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblOfficeCD)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddOfficeDetail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "事業所詳細登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOfficeCD As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtOwner As System.Windows.Forms.TextBox
    Friend WithEvents txtCountractPartner As System.Windows.Forms.TextBox
    Friend WithEvents txtContractDate As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoUpdate As System.Windows.Forms.CheckBox
    Friend WithEvents txtContractFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtUsedata As System.Windows.Forms.TextBox
    Friend WithEvents txtContractTo As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
End Class
