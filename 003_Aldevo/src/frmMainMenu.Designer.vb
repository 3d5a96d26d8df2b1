<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainMenu))
        Me.lblHistory = New System.Windows.Forms.LinkLabel()
        Me.lblManual = New System.Windows.Forms.LinkLabel()
        Me.cmdBackImp = New System.Windows.Forms.Button()
        Me.cmdUserInfo = New System.Windows.Forms.Button()
        Me.picMOLink = New System.Windows.Forms.PictureBox()
        Me.picWebLink = New System.Windows.Forms.PictureBox()
        Me.lblVersionInfo = New System.Windows.Forms.Label()
        Me.rtxtSupport = New System.Windows.Forms.RichTextBox()
        Me.lblMenu = New System.Windows.Forms.Label()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.lblInfo6 = New System.Windows.Forms.Label()
        Me.lblInfo5 = New System.Windows.Forms.Label()
        Me.lblInfo4 = New System.Windows.Forms.Label()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUtility = New System.Windows.Forms.Button()
        Me.cmdMst = New System.Windows.Forms.Button()
        Me.cmdConfig = New System.Windows.Forms.Button()
        Me.cmdMenuVarietyList = New System.Windows.Forms.Button()
        Me.cmdCompanyInfo = New System.Windows.Forms.Button()
        Me.lblSupport = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.picMOLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picWebLink, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblHistory
        '
        Me.lblHistory.AutoSize = True
        Me.lblHistory.BackColor = System.Drawing.Color.Transparent
        Me.lblHistory.Location = New System.Drawing.Point(419, 336)
        Me.lblHistory.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHistory.Name = "lblHistory"
        Me.lblHistory.Size = New System.Drawing.Size(124, 15)
        Me.lblHistory.TabIndex = 231
        Me.lblHistory.TabStop = True
        Me.lblHistory.Text = "バージョンアップ履歴"
        '
        'lblManual
        '
        Me.lblManual.AutoSize = True
        Me.lblManual.BackColor = System.Drawing.Color.Transparent
        Me.lblManual.Location = New System.Drawing.Point(574, 336)
        Me.lblManual.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.Size = New System.Drawing.Size(150, 15)
        Me.lblManual.TabIndex = 230
        Me.lblManual.TabStop = True
        Me.lblManual.Text = "オンラインマニュアルを開く"
        '
        'cmdBackImp
        '
        Me.cmdBackImp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBackImp.Location = New System.Drawing.Point(418, 412)
        Me.cmdBackImp.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdBackImp.Name = "cmdBackImp"
        Me.cmdBackImp.Size = New System.Drawing.Size(308, 36)
        Me.cmdBackImp.TabIndex = 229
        Me.cmdBackImp.Text = "データのバックアップと復元(D)"
        Me.cmdBackImp.UseVisualStyleBackColor = True
        '
        'cmdUserInfo
        '
        Me.cmdUserInfo.BackColor = System.Drawing.Color.Silver
        Me.cmdUserInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUserInfo.Location = New System.Drawing.Point(16, 272)
        Me.cmdUserInfo.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdUserInfo.Name = "cmdUserInfo"
        Me.cmdUserInfo.Size = New System.Drawing.Size(205, 40)
        Me.cmdUserInfo.TabIndex = 226
        Me.cmdUserInfo.Text = "ユーザー情報登録(&O)"
        Me.cmdUserInfo.UseVisualStyleBackColor = True
        '
        'picMOLink
        '
        Me.picMOLink.BackColor = System.Drawing.Color.Transparent
        Me.picMOLink.Image = CType(resources.GetObject("picMOLink.Image"), System.Drawing.Image)
        Me.picMOLink.Location = New System.Drawing.Point(584, 356)
        Me.picMOLink.Margin = New System.Windows.Forms.Padding(4)
        Me.picMOLink.Name = "picMOLink"
        Me.picMOLink.Size = New System.Drawing.Size(142, 52)
        Me.picMOLink.TabIndex = 225
        Me.picMOLink.TabStop = False
        Me.picMOLink.Visible = False
        '
        'picWebLink
        '
        Me.picWebLink.BackColor = System.Drawing.Color.Transparent
        Me.picWebLink.Image = CType(resources.GetObject("picWebLink.Image"), System.Drawing.Image)
        Me.picWebLink.Location = New System.Drawing.Point(418, 356)
        Me.picWebLink.Margin = New System.Windows.Forms.Padding(4)
        Me.picWebLink.Name = "picWebLink"
        Me.picWebLink.Size = New System.Drawing.Size(142, 52)
        Me.picWebLink.TabIndex = 224
        Me.picWebLink.TabStop = False
        '
        'lblVersionInfo
        '
        Me.lblVersionInfo.BackColor = System.Drawing.Color.Gray
        Me.lblVersionInfo.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblVersionInfo.ForeColor = System.Drawing.Color.White
        Me.lblVersionInfo.Location = New System.Drawing.Point(575, 19)
        Me.lblVersionInfo.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblVersionInfo.Name = "lblVersionInfo"
        Me.lblVersionInfo.Size = New System.Drawing.Size(150, 18)
        Me.lblVersionInfo.TabIndex = 223
        Me.lblVersionInfo.Text = "Version 2016.04.07.1"
        Me.lblVersionInfo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rtxtSupport
        '
        Me.rtxtSupport.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rtxtSupport.Location = New System.Drawing.Point(418, 40)
        Me.rtxtSupport.Margin = New System.Windows.Forms.Padding(5)
        Me.rtxtSupport.Name = "rtxtSupport"
        Me.rtxtSupport.ReadOnly = True
        Me.rtxtSupport.Size = New System.Drawing.Size(308, 290)
        Me.rtxtSupport.TabIndex = 222
        Me.rtxtSupport.Text = ""
        '
        'lblMenu
        '
        Me.lblMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMenu.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMenu.ForeColor = System.Drawing.Color.Black
        Me.lblMenu.Location = New System.Drawing.Point(6, 10)
        Me.lblMenu.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblMenu.Name = "lblMenu"
        Me.lblMenu.Size = New System.Drawing.Size(405, 62)
        Me.lblMenu.TabIndex = 207
        Me.lblMenu.Text = "【宅建業】.NET メインメニュー"
        Me.lblMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblInfo1
        '
        Me.lblInfo1.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo1.Location = New System.Drawing.Point(224, 137)
        Me.lblInfo1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(185, 40)
        Me.lblInfo1.TabIndex = 210
        Me.lblInfo1.Text = "許可期限が迫っている" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "顧客のﾘｽﾄを閲覧します"
        Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo6
        '
        Me.lblInfo6.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo6.Location = New System.Drawing.Point(224, 407)
        Me.lblInfo6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo6.Name = "lblInfo6"
        Me.lblInfo6.Size = New System.Drawing.Size(185, 40)
        Me.lblInfo6.TabIndex = 220
        Me.lblInfo6.Text = "アプリを終了します"
        Me.lblInfo6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo5
        '
        Me.lblInfo5.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo5.Location = New System.Drawing.Point(224, 317)
        Me.lblInfo5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo5.Name = "lblInfo5"
        Me.lblInfo5.Size = New System.Drawing.Size(185, 40)
        Me.lblInfo5.TabIndex = 218
        Me.lblInfo5.Text = "各種ﾕｰﾃｨﾘﾃｨを使用します"
        Me.lblInfo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo4
        '
        Me.lblInfo4.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo4.Location = New System.Drawing.Point(224, 227)
        Me.lblInfo4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo4.Name = "lblInfo4"
        Me.lblInfo4.Size = New System.Drawing.Size(185, 40)
        Me.lblInfo4.TabIndex = 216
        Me.lblInfo4.Text = "各種ﾏｽﾀの登録をします"
        Me.lblInfo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo3
        '
        Me.lblInfo3.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo3.Location = New System.Drawing.Point(224, 182)
        Me.lblInfo3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.Size = New System.Drawing.Size(176, 40)
        Me.lblInfo3.TabIndex = 214
        Me.lblInfo3.Text = "ｿﾌﾄの環境の設定を登録・設定します"
        Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Silver
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(16, 407)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(205, 40)
        Me.cmdClose.TabIndex = 219
        Me.cmdClose.Text = "業務の終了(&C)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdUtility
        '
        Me.cmdUtility.BackColor = System.Drawing.Color.Silver
        Me.cmdUtility.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUtility.Location = New System.Drawing.Point(16, 317)
        Me.cmdUtility.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdUtility.Name = "cmdUtility"
        Me.cmdUtility.Size = New System.Drawing.Size(205, 40)
        Me.cmdUtility.TabIndex = 217
        Me.cmdUtility.Text = "ユーティリティ(&U)"
        Me.cmdUtility.UseVisualStyleBackColor = True
        '
        'cmdMst
        '
        Me.cmdMst.BackColor = System.Drawing.Color.Silver
        Me.cmdMst.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMst.Location = New System.Drawing.Point(16, 227)
        Me.cmdMst.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdMst.Name = "cmdMst"
        Me.cmdMst.Size = New System.Drawing.Size(205, 40)
        Me.cmdMst.TabIndex = 215
        Me.cmdMst.Text = "マスタ登録(&M)"
        Me.cmdMst.UseVisualStyleBackColor = True
        '
        'cmdConfig
        '
        Me.cmdConfig.BackColor = System.Drawing.Color.Silver
        Me.cmdConfig.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdConfig.Location = New System.Drawing.Point(16, 182)
        Me.cmdConfig.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdConfig.Name = "cmdConfig"
        Me.cmdConfig.Size = New System.Drawing.Size(205, 40)
        Me.cmdConfig.TabIndex = 213
        Me.cmdConfig.Text = "環境設定(&E)"
        Me.cmdConfig.UseVisualStyleBackColor = True
        '
        'cmdMenuVarietyList
        '
        Me.cmdMenuVarietyList.BackColor = System.Drawing.Color.Silver
        Me.cmdMenuVarietyList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMenuVarietyList.Location = New System.Drawing.Point(16, 137)
        Me.cmdMenuVarietyList.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdMenuVarietyList.Name = "cmdMenuVarietyList"
        Me.cmdMenuVarietyList.Size = New System.Drawing.Size(205, 40)
        Me.cmdMenuVarietyList.TabIndex = 209
        Me.cmdMenuVarietyList.Text = "免許更新対象者一覧表(&L)"
        Me.cmdMenuVarietyList.UseVisualStyleBackColor = True
        '
        'cmdCompanyInfo
        '
        Me.cmdCompanyInfo.BackColor = System.Drawing.Color.Silver
        Me.cmdCompanyInfo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCompanyInfo.Location = New System.Drawing.Point(16, 82)
        Me.cmdCompanyInfo.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdCompanyInfo.Name = "cmdCompanyInfo"
        Me.cmdCompanyInfo.Size = New System.Drawing.Size(384, 45)
        Me.cmdCompanyInfo.TabIndex = 208
        Me.cmdCompanyInfo.Text = "顧客を選択して書類作成をする(&N)"
        Me.cmdCompanyInfo.UseVisualStyleBackColor = True
        '
        'lblSupport
        '
        Me.lblSupport.BackColor = System.Drawing.Color.Gray
        Me.lblSupport.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSupport.ForeColor = System.Drawing.Color.White
        Me.lblSupport.Location = New System.Drawing.Point(418, 10)
        Me.lblSupport.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblSupport.Name = "lblSupport"
        Me.lblSupport.Size = New System.Drawing.Size(307, 30)
        Me.lblSupport.TabIndex = 221
        Me.lblSupport.Text = "サポート情報　　　　　　　　　　　　　　　　"
        Me.lblSupport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(224, 362)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(185, 40)
        Me.Label1.TabIndex = 233
        Me.Label1.Text = "各種データの取り込みをします"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdImport
        '
        Me.cmdImport.BackColor = System.Drawing.Color.Silver
        Me.cmdImport.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdImport.Location = New System.Drawing.Point(16, 362)
        Me.cmdImport.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(205, 40)
        Me.cmdImport.TabIndex = 218
        Me.cmdImport.Text = "データの取り込み(&I)"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(224, 272)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(185, 40)
        Me.Label2.TabIndex = 234
        Me.Label2.Text = "ユーザー情報を登録します"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(734, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.lblHistory)
        Me.Controls.Add(Me.lblManual)
        Me.Controls.Add(Me.cmdBackImp)
        Me.Controls.Add(Me.cmdUserInfo)
        Me.Controls.Add(Me.picMOLink)
        Me.Controls.Add(Me.picWebLink)
        Me.Controls.Add(Me.lblVersionInfo)
        Me.Controls.Add(Me.rtxtSupport)
        Me.Controls.Add(Me.lblMenu)
        Me.Controls.Add(Me.lblInfo1)
        Me.Controls.Add(Me.lblInfo6)
        Me.Controls.Add(Me.lblInfo5)
        Me.Controls.Add(Me.lblInfo4)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdUtility)
        Me.Controls.Add(Me.cmdMst)
        Me.Controls.Add(Me.cmdConfig)
        Me.Controls.Add(Me.cmdMenuVarietyList)
        Me.Controls.Add(Me.cmdCompanyInfo)
        Me.Controls.Add(Me.lblSupport)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMainMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "【宅建業】.NET"
        CType(Me.picMOLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picWebLink, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblHistory As System.Windows.Forms.LinkLabel
    Friend WithEvents lblManual As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdBackImp As System.Windows.Forms.Button
    Friend WithEvents cmdUserInfo As System.Windows.Forms.Button
    Friend WithEvents picMOLink As System.Windows.Forms.PictureBox
    Friend WithEvents picWebLink As System.Windows.Forms.PictureBox
    Friend WithEvents lblVersionInfo As System.Windows.Forms.Label
    Friend WithEvents rtxtSupport As System.Windows.Forms.RichTextBox
    Friend WithEvents lblMenu As System.Windows.Forms.Label
    Friend WithEvents lblInfo1 As System.Windows.Forms.Label
    Friend WithEvents lblInfo6 As System.Windows.Forms.Label
    Friend WithEvents lblInfo5 As System.Windows.Forms.Label
    Friend WithEvents lblInfo4 As System.Windows.Forms.Label
    Friend WithEvents lblInfo3 As System.Windows.Forms.Label
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdUtility As System.Windows.Forms.Button
    Friend WithEvents cmdMst As System.Windows.Forms.Button
    Friend WithEvents cmdConfig As System.Windows.Forms.Button
    Friend WithEvents cmdMenuVarietyList As System.Windows.Forms.Button
    Friend WithEvents cmdCompanyInfo As System.Windows.Forms.Button
    Friend WithEvents lblSupport As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
