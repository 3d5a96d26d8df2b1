<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProxy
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbMst = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmdRepair = New System.Windows.Forms.Button()
        Me.txtSubmitTo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPurpose = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLegalDomicile = New System.Windows.Forms.TextBox()
        Me.lblLegalDomicile = New System.Windows.Forms.Label()
        Me.cmbPrivateID = New System.Windows.Forms.ComboBox()
        Me.chkPrivateFlg = New System.Windows.Forms.CheckBox()
        Me.txtProxyText = New System.Windows.Forms.TextBox()
        Me.txtProxyText2 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTitle = New System.Windows.Forms.TextBox()
        Me.lblTitile = New System.Windows.Forms.Label()
        Me.txtAddDate = New System.Windows.Forms.TextBox()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSaveClose = New System.Windows.Forms.Button()
        Me.btnSearchStaff = New System.Windows.Forms.Button()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(148, 603)
        Me.Label7.Margin = New System.Windows.Forms.Padding(0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(321, 36)
        Me.Label7.TabIndex = 77
        Me.Label7.Text = "※印刷時に改行位置が入力と変わってしまう場合に押下してください。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(357, 152)
        Me.Label5.Margin = New System.Windows.Forms.Padding(0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 22)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "※Enterキーで改行"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(11, 152)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(335, 22)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "内容"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbMst
        '
        Me.cmbMst.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMst.FormattingEnabled = True
        Me.cmbMst.Location = New System.Drawing.Point(148, 40)
        Me.cmbMst.Name = "cmbMst"
        Me.cmbMst.Size = New System.Drawing.Size(198, 23)
        Me.cmbMst.TabIndex = 73
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(11, 40)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 22)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "マスタ文章から読込"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdRepair
        '
        Me.cmdRepair.Location = New System.Drawing.Point(11, 606)
        Me.cmdRepair.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdRepair.Name = "cmdRepair"
        Me.cmdRepair.Size = New System.Drawing.Size(136, 30)
        Me.cmdRepair.TabIndex = 76
        Me.cmdRepair.Text = "改行位置修正"
        Me.cmdRepair.UseVisualStyleBackColor = True
        '
        'txtSubmitTo
        '
        Me.txtSubmitTo.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtSubmitTo.Location = New System.Drawing.Point(92, 576)
        Me.txtSubmitTo.Margin = New System.Windows.Forms.Padding(0)
        Me.txtSubmitTo.MaxLength = 40
        Me.txtSubmitTo.Name = "txtSubmitTo"
        Me.txtSubmitTo.Size = New System.Drawing.Size(321, 22)
        Me.txtSubmitTo.TabIndex = 71
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(11, 576)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 22)
        Me.Label4.TabIndex = 70
        Me.Label4.Text = "提出先"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPurpose
        '
        Me.txtPurpose.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtPurpose.Location = New System.Drawing.Point(92, 546)
        Me.txtPurpose.Margin = New System.Windows.Forms.Padding(0)
        Me.txtPurpose.MaxLength = 40
        Me.txtPurpose.Name = "txtPurpose"
        Me.txtPurpose.Size = New System.Drawing.Size(321, 22)
        Me.txtPurpose.TabIndex = 69
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(11, 546)
        Me.Label3.Margin = New System.Windows.Forms.Padding(0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 22)
        Me.Label3.TabIndex = 68
        Me.Label3.Text = "使用目的"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLegalDomicile
        '
        Me.txtLegalDomicile.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtLegalDomicile.Location = New System.Drawing.Point(92, 516)
        Me.txtLegalDomicile.Margin = New System.Windows.Forms.Padding(0)
        Me.txtLegalDomicile.MaxLength = 40
        Me.txtLegalDomicile.Name = "txtLegalDomicile"
        Me.txtLegalDomicile.Size = New System.Drawing.Size(321, 22)
        Me.txtLegalDomicile.TabIndex = 67
        '
        'lblLegalDomicile
        '
        Me.lblLegalDomicile.BackColor = System.Drawing.Color.Transparent
        Me.lblLegalDomicile.Location = New System.Drawing.Point(11, 516)
        Me.lblLegalDomicile.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLegalDomicile.Name = "lblLegalDomicile"
        Me.lblLegalDomicile.Size = New System.Drawing.Size(108, 22)
        Me.lblLegalDomicile.TabIndex = 66
        Me.lblLegalDomicile.Text = "本籍"
        Me.lblLegalDomicile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbPrivateID
        '
        Me.cmbPrivateID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrivateID.FormattingEnabled = True
        Me.cmbPrivateID.Location = New System.Drawing.Point(240, 485)
        Me.cmbPrivateID.Name = "cmbPrivateID"
        Me.cmbPrivateID.Size = New System.Drawing.Size(200, 23)
        Me.cmbPrivateID.TabIndex = 65
        Me.cmbPrivateID.Visible = False
        '
        'chkPrivateFlg
        '
        Me.chkPrivateFlg.AutoSize = True
        Me.chkPrivateFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkPrivateFlg.Location = New System.Drawing.Point(284, 457)
        Me.chkPrivateFlg.Name = "chkPrivateFlg"
        Me.chkPrivateFlg.Size = New System.Drawing.Size(235, 19)
        Me.chkPrivateFlg.TabIndex = 64
        Me.chkPrivateFlg.Text = "個人の情報を委任者欄に印刷する"
        Me.chkPrivateFlg.UseVisualStyleBackColor = False
        Me.chkPrivateFlg.Visible = False
        '
        'txtProxyText
        '
        Me.txtProxyText.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProxyText.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtProxyText.Location = New System.Drawing.Point(11, 182)
        Me.txtProxyText.Margin = New System.Windows.Forms.Padding(0)
        Me.txtProxyText.MaxLength = 1000
        Me.txtProxyText.Multiline = True
        Me.txtProxyText.Name = "txtProxyText"
        Me.txtProxyText.Size = New System.Drawing.Size(539, 266)
        Me.txtProxyText.TabIndex = 63
        '
        'txtProxyText2
        '
        Me.txtProxyText2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtProxyText2.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtProxyText2.Location = New System.Drawing.Point(11, 100)
        Me.txtProxyText2.Margin = New System.Windows.Forms.Padding(0)
        Me.txtProxyText2.MaxLength = 40
        Me.txtProxyText2.Multiline = True
        Me.txtProxyText2.Name = "txtProxyText2"
        Me.txtProxyText2.Size = New System.Drawing.Size(539, 44)
        Me.txtProxyText2.TabIndex = 62
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(11, 70)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(335, 22)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "私は、上記の者を代理人と定め、～を委任します。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTitle
        '
        Me.txtTitle.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtTitle.Location = New System.Drawing.Point(148, 10)
        Me.txtTitle.Margin = New System.Windows.Forms.Padding(0)
        Me.txtTitle.MaxLength = 40
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(401, 22)
        Me.txtTitle.TabIndex = 60
        '
        'lblTitile
        '
        Me.lblTitile.BackColor = System.Drawing.Color.Transparent
        Me.lblTitile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitile.Location = New System.Drawing.Point(11, 10)
        Me.lblTitile.Margin = New System.Windows.Forms.Padding(0)
        Me.lblTitile.Name = "lblTitile"
        Me.lblTitile.Size = New System.Drawing.Size(136, 22)
        Me.lblTitile.TabIndex = 59
        Me.lblTitile.Text = "題名"
        Me.lblTitile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAddDate
        '
        Me.txtAddDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtAddDate.Location = New System.Drawing.Point(92, 486)
        Me.txtAddDate.Margin = New System.Windows.Forms.Padding(0)
        Me.txtAddDate.MaxLength = 11
        Me.txtAddDate.Name = "txtAddDate"
        Me.txtAddDate.Size = New System.Drawing.Size(133, 22)
        Me.txtAddDate.TabIndex = 58
        Me.txtAddDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblInfo3
        '
        Me.lblInfo3.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo3.Location = New System.Drawing.Point(11, 486)
        Me.lblInfo3.Margin = New System.Windows.Forms.Padding(0)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.Size = New System.Drawing.Size(72, 22)
        Me.lblInfo3.TabIndex = 57
        Me.lblInfo3.Text = "作成日"
        Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPrint
        '
        Me.cmdPrint.Location = New System.Drawing.Point(250, 647)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 54
        Me.cmdPrint.Text = "印刷(&P)"
        Me.cmdPrint.UseVisualStyleBackColor = True
        Me.cmdPrint.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(351, 647)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 55
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSaveClose
        '
        Me.cmdSaveClose.Location = New System.Drawing.Point(452, 647)
        Me.cmdSaveClose.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdSaveClose.Name = "cmdSaveClose"
        Me.cmdSaveClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdSaveClose.TabIndex = 56
        Me.cmdSaveClose.Text = "登録(&C)"
        Me.cmdSaveClose.UseVisualStyleBackColor = True
        '
        'btnSearchStaff
        '
        Me.btnSearchStaff.Location = New System.Drawing.Point(446, 481)
        Me.btnSearchStaff.Name = "btnSearchStaff"
        Me.btnSearchStaff.Size = New System.Drawing.Size(66, 30)
        Me.btnSearchStaff.TabIndex = 78
        Me.btnSearchStaff.Text = "検索(&S)"
        Me.btnSearchStaff.UseVisualStyleBackColor = True
        Me.btnSearchStaff.Visible = False
        '
        'txtDate
        '
        Me.txtDate.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDate.Location = New System.Drawing.Point(92, 456)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(0)
        Me.txtDate.MaxLength = 11
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(133, 22)
        Me.txtDate.TabIndex = 80
        Me.txtDate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(11, 456)
        Me.Label8.Margin = New System.Windows.Forms.Padding(0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 22)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "委任期間"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(225, 456)
        Me.Label9.Margin = New System.Windows.Forms.Padding(0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 22)
        Me.Label9.TabIndex = 81
        Me.Label9.Text = "迄"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmProxy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(564, 686)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btnSearchStaff)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbMst)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmdRepair)
        Me.Controls.Add(Me.txtSubmitTo)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPurpose)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtLegalDomicile)
        Me.Controls.Add(Me.lblLegalDomicile)
        Me.Controls.Add(Me.cmbPrivateID)
        Me.Controls.Add(Me.chkPrivateFlg)
        Me.Controls.Add(Me.txtProxyText)
        Me.Controls.Add(Me.txtProxyText2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTitle)
        Me.Controls.Add(Me.lblTitile)
        Me.Controls.Add(Me.txtAddDate)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSaveClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProxy"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "委任状"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbMst As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmdRepair As System.Windows.Forms.Button
    Friend WithEvents txtSubmitTo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPurpose As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLegalDomicile As System.Windows.Forms.TextBox
    Friend WithEvents lblLegalDomicile As System.Windows.Forms.Label
    Friend WithEvents cmbPrivateID As System.Windows.Forms.ComboBox
    Friend WithEvents chkPrivateFlg As System.Windows.Forms.CheckBox
    Friend WithEvents txtProxyText As System.Windows.Forms.TextBox
    Friend WithEvents txtProxyText2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents lblTitile As System.Windows.Forms.Label
    Friend WithEvents txtAddDate As System.Windows.Forms.TextBox
    Friend WithEvents lblInfo3 As System.Windows.Forms.Label
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSaveClose As System.Windows.Forms.Button
    Friend WithEvents btnSearchStaff As System.Windows.Forms.Button
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
