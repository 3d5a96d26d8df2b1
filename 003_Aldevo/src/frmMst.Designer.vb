<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMst
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cmdGroupCode = New System.Windows.Forms.Button()
        Me.cmdCityCode = New System.Windows.Forms.Button()
        Me.cmdDocList = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdUserStaff = New System.Windows.Forms.Button()
        Me.cmdProxyTextMst = New System.Windows.Forms.Button()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDocList = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblHidden = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdGroupCode
        '
        Me.cmdGroupCode.BackColor = System.Drawing.Color.Silver
        Me.cmdGroupCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdGroupCode.Location = New System.Drawing.Point(11, 10)
        Me.cmdGroupCode.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdGroupCode.Name = "cmdGroupCode"
        Me.cmdGroupCode.Size = New System.Drawing.Size(205, 40)
        Me.cmdGroupCode.TabIndex = 211
        Me.cmdGroupCode.Text = "所属団体マスタ"
        Me.cmdGroupCode.UseVisualStyleBackColor = True
        '
        'cmdCityCode
        '
        Me.cmdCityCode.BackColor = System.Drawing.Color.Silver
        Me.cmdCityCode.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCityCode.Location = New System.Drawing.Point(11, 75)
        Me.cmdCityCode.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdCityCode.Name = "cmdCityCode"
        Me.cmdCityCode.Size = New System.Drawing.Size(205, 40)
        Me.cmdCityCode.TabIndex = 212
        Me.cmdCityCode.Text = "市区町村マスタ"
        Me.cmdCityCode.UseVisualStyleBackColor = True
        '
        'cmdDocList
        '
        Me.cmdDocList.BackColor = System.Drawing.Color.Silver
        Me.cmdDocList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDocList.Location = New System.Drawing.Point(11, 270)
        Me.cmdDocList.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdDocList.Name = "cmdDocList"
        Me.cmdDocList.Size = New System.Drawing.Size(205, 40)
        Me.cmdDocList.TabIndex = 213
        Me.cmdDocList.Text = "書類マスタ"
        Me.cmdDocList.UseVisualStyleBackColor = True
        Me.cmdDocList.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Silver
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(572, 427)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(155, 30)
        Me.cmdClose.TabIndex = 214
        Me.cmdClose.Text = "ﾒｲﾝﾒﾆｭｰへ(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdUserStaff
        '
        Me.cmdUserStaff.BackColor = System.Drawing.Color.Silver
        Me.cmdUserStaff.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdUserStaff.Location = New System.Drawing.Point(11, 140)
        Me.cmdUserStaff.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdUserStaff.Name = "cmdUserStaff"
        Me.cmdUserStaff.Size = New System.Drawing.Size(205, 40)
        Me.cmdUserStaff.TabIndex = 215
        Me.cmdUserStaff.Text = "ユーザー職員"
        Me.cmdUserStaff.UseVisualStyleBackColor = True
        '
        'cmdProxyTextMst
        '
        Me.cmdProxyTextMst.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdProxyTextMst.Location = New System.Drawing.Point(11, 205)
        Me.cmdProxyTextMst.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdProxyTextMst.Name = "cmdProxyTextMst"
        Me.cmdProxyTextMst.Size = New System.Drawing.Size(205, 40)
        Me.cmdProxyTextMst.TabIndex = 216
        Me.cmdProxyTextMst.Text = "委任状文章(&I)"
        Me.cmdProxyTextMst.UseVisualStyleBackColor = True
        '
        'lblInfo3
        '
        Me.lblInfo3.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo3.Location = New System.Drawing.Point(230, 10)
        Me.lblInfo3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.Size = New System.Drawing.Size(475, 40)
        Me.lblInfo3.TabIndex = 217
        Me.lblInfo3.Text = "所属団体マスタを閲覧・編集をします。"
        Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 75)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(475, 40)
        Me.Label1.TabIndex = 218
        Me.Label1.Text = "市区町村マスタを閲覧・編集をします。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDocList
        '
        Me.lblDocList.BackColor = System.Drawing.Color.Transparent
        Me.lblDocList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDocList.Location = New System.Drawing.Point(230, 270)
        Me.lblDocList.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblDocList.Name = "lblDocList"
        Me.lblDocList.Size = New System.Drawing.Size(475, 40)
        Me.lblDocList.TabIndex = 219
        Me.lblDocList.Text = "書類マスタを閲覧・編集をします。(隠し機能)"
        Me.lblDocList.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDocList.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(229, 140)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(475, 40)
        Me.Label3.TabIndex = 220
        Me.Label3.Text = "顧客を担当する職員を登録することができます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "担当者ごとにシステムを使用する際のパスワ" &
    "ードを登録することができます。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(230, 205)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(475, 40)
        Me.Label4.TabIndex = 221
        Me.Label4.Text = "委任状文章の追加・編集をします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "こちらで登録した委任状の内容を呼び出し" &
    "て委任状を作成することができます。"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblHidden
        '
        Me.lblHidden.AutoSize = True
        Me.lblHidden.Location = New System.Drawing.Point(0, 433)
        Me.lblHidden.Name = "lblHidden"
        Me.lblHidden.Size = New System.Drawing.Size(77, 30)
        Me.lblHidden.TabIndex = 222
        Me.lblHidden.Text = "　　　　　" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　　　　　　　"
        '
        'frmMst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(734, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblHidden)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblDocList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me.cmdProxyTextMst)
        Me.Controls.Add(Me.cmdUserStaff)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdDocList)
        Me.Controls.Add(Me.cmdCityCode)
        Me.Controls.Add(Me.cmdGroupCode)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMst"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "マスタ登録"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdGroupCode As Windows.Forms.Button
    Friend WithEvents cmdCityCode As Windows.Forms.Button
    Friend WithEvents cmdDocList As Windows.Forms.Button
    Friend WithEvents cmdClose As Windows.Forms.Button
    Friend WithEvents cmdUserStaff As Windows.Forms.Button
    Friend WithEvents cmdProxyTextMst As Windows.Forms.Button
    Friend WithEvents lblInfo3 As Windows.Forms.Label
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents lblDocList As Windows.Forms.Label
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents lblHidden As Windows.Forms.Label
End Class
