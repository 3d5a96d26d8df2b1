<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuUtility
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdBackImp = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.cmdDBBrowser = New System.Windows.Forms.Button()
        Me.cmdFormFileList = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdMdbCov = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdRequestList = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdApplyNetCov = New System.Windows.Forms.Button()
        Me.lblMente = New System.Windows.Forms.Label()
        Me.cmdMente = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdCSVImport2 = New System.Windows.Forms.Button()
        Me.lblUraMenu = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(678, 264)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(475, 40)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "データのバックアップと復元を行います。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'cmdBackImp
        '
        Me.cmdBackImp.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBackImp.Location = New System.Drawing.Point(462, 264)
        Me.cmdBackImp.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdBackImp.Name = "cmdBackImp"
        Me.cmdBackImp.Size = New System.Drawing.Size(205, 40)
        Me.cmdBackImp.TabIndex = 6
        Me.cmdBackImp.Text = "データのバックアップと復元（&S)"
        Me.cmdBackImp.UseVisualStyleBackColor = True
        Me.cmdBackImp.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.cmdClose.Location = New System.Drawing.Point(605, 422)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(116, 30)
        Me.cmdClose.TabIndex = 9
        Me.cmdClose.Text = "ﾒｲﾝﾒﾆｭｰへ(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblInfo3
        '
        Me.lblInfo3.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo3.Location = New System.Drawing.Point(230, 10)
        Me.lblInfo3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.Size = New System.Drawing.Size(475, 40)
        Me.lblInfo3.TabIndex = 39
        Me.lblInfo3.Text = "ﾃﾞｰﾀﾍﾞｰｽに直接ｱｸｾｽして閲覧・編集をします。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※管理者以外の方は使用しないでください。"
        Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblInfo2
        '
        Me.lblInfo2.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblInfo2.Location = New System.Drawing.Point(230, 60)
        Me.lblInfo2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(475, 40)
        Me.lblInfo2.TabIndex = 43
        Me.lblInfo2.Text = "データを出力せず各申請書類を出力します。印刷テストや空の書類を作成するのに使用します。"
        Me.lblInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdDBBrowser
        '
        Me.cmdDBBrowser.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDBBrowser.Location = New System.Drawing.Point(11, 10)
        Me.cmdDBBrowser.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdDBBrowser.Name = "cmdDBBrowser"
        Me.cmdDBBrowser.Size = New System.Drawing.Size(205, 40)
        Me.cmdDBBrowser.TabIndex = 1
        Me.cmdDBBrowser.Text = "データベースブラウザ(&D)"
        Me.cmdDBBrowser.UseVisualStyleBackColor = True
        '
        'cmdFormFileList
        '
        Me.cmdFormFileList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdFormFileList.Location = New System.Drawing.Point(11, 60)
        Me.cmdFormFileList.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdFormFileList.Name = "cmdFormFileList"
        Me.cmdFormFileList.Size = New System.Drawing.Size(205, 40)
        Me.cmdFormFileList.TabIndex = 2
        Me.cmdFormFileList.Text = "プリンタブラウザ(&P)"
        Me.cmdFormFileList.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(681, 314)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(475, 40)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "許認可プロシリーズ②【宅建業】2000からデータを引き継ぐ場合に使用します。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'cmdMdbCov
        '
        Me.cmdMdbCov.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMdbCov.Location = New System.Drawing.Point(462, 314)
        Me.cmdMdbCov.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdMdbCov.Name = "cmdMdbCov"
        Me.cmdMdbCov.Size = New System.Drawing.Size(205, 40)
        Me.cmdMdbCov.TabIndex = 3
        Me.cmdMdbCov.Text = "【宅建業】2000からの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データ取り込み(&C)"
        Me.cmdMdbCov.UseVisualStyleBackColor = True
        Me.cmdMdbCov.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(230, 160)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(475, 40)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "お問合せの印刷、メール送信を行います。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdRequestList
        '
        Me.cmdRequestList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRequestList.Location = New System.Drawing.Point(14, 160)
        Me.cmdRequestList.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdRequestList.Name = "cmdRequestList"
        Me.cmdRequestList.Size = New System.Drawing.Size(205, 40)
        Me.cmdRequestList.TabIndex = 7
        Me.cmdRequestList.Text = "お問合せ(&Q)"
        Me.cmdRequestList.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(681, 369)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(475, 40)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "【建設業】.NETからのデータを取り込む場合に使用します。"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label4.Visible = False
        '
        'cmdApplyNetCov
        '
        Me.cmdApplyNetCov.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdApplyNetCov.Location = New System.Drawing.Point(462, 369)
        Me.cmdApplyNetCov.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdApplyNetCov.Name = "cmdApplyNetCov"
        Me.cmdApplyNetCov.Size = New System.Drawing.Size(205, 40)
        Me.cmdApplyNetCov.TabIndex = 4
        Me.cmdApplyNetCov.Text = "【建設業】.NETからの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データ取り込み(&A)"
        Me.cmdApplyNetCov.UseVisualStyleBackColor = True
        Me.cmdApplyNetCov.Visible = False
        '
        'lblMente
        '
        Me.lblMente.BackColor = System.Drawing.Color.Transparent
        Me.lblMente.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMente.Location = New System.Drawing.Point(230, 210)
        Me.lblMente.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.lblMente.Name = "lblMente"
        Me.lblMente.Size = New System.Drawing.Size(320, 40)
        Me.lblMente.TabIndex = 51
        Me.lblMente.Text = "DBの不整合やプログラムの修復を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※開発版のみ常に表示"
        Me.lblMente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMente.Visible = False
        '
        'cmdMente
        '
        Me.cmdMente.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMente.Location = New System.Drawing.Point(14, 210)
        Me.cmdMente.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdMente.Name = "cmdMente"
        Me.cmdMente.Size = New System.Drawing.Size(205, 40)
        Me.cmdMente.TabIndex = 8
        Me.cmdMente.Text = "メンテナンス(&M)"
        Me.cmdMente.UseVisualStyleBackColor = True
        Me.cmdMente.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(230, 110)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(467, 40)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "CSVファイル形式で作成された会社情報、職員情報等を汎用的に取り込みを行います。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdCSVImport2
        '
        Me.cmdCSVImport2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCSVImport2.Location = New System.Drawing.Point(11, 110)
        Me.cmdCSVImport2.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdCSVImport2.Name = "cmdCSVImport2"
        Me.cmdCSVImport2.Size = New System.Drawing.Size(205, 40)
        Me.cmdCSVImport2.TabIndex = 5
        Me.cmdCSVImport2.Text = "汎用CSV形式データの取り込み" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（&H）"
        Me.cmdCSVImport2.UseVisualStyleBackColor = True
        '
        'lblUraMenu
        '
        Me.lblUraMenu.Location = New System.Drawing.Point(-6, 422)
        Me.lblUraMenu.Name = "lblUraMenu"
        Me.lblUraMenu.Size = New System.Drawing.Size(59, 46)
        Me.lblUraMenu.TabIndex = 56
        '
        'frmMenuUtility
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(734, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblUraMenu)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdCSVImport2)
        Me.Controls.Add(Me.lblMente)
        Me.Controls.Add(Me.cmdMente)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdApplyNetCov)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdRequestList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdMdbCov)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdBackImp)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblInfo3)
        Me.Controls.Add(Me.lblInfo2)
        Me.Controls.Add(Me.cmdDBBrowser)
        Me.Controls.Add(Me.cmdFormFileList)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenuUtility"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メニュー：ユーティリティ"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdBackImp As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents lblInfo3 As Label
    Friend WithEvents lblInfo2 As Label
    Friend WithEvents cmdDBBrowser As Button
    Friend WithEvents cmdFormFileList As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdMdbCov As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdRequestList As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdApplyNetCov As Button
    Friend WithEvents lblMente As Label
    Friend WithEvents cmdMente As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents cmdCSVImport2 As Button
    Friend WithEvents lblUraMenu As Label
End Class
