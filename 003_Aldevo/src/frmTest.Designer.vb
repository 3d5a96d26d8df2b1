<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTest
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CellReport1 = New AdvanceSoftware.VBReport8.CellReport(Me.components)
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ViewerControl1 = New AdvanceSoftware.VBReport8.ViewerControl()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.txtPrefNM = New System.Windows.Forms.TextBox()
        Me.IniPrefCD = New System.Windows.Forms.TextBox()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.txtCityNMShow = New System.Windows.Forms.TextBox()
        Me.txtOfficeCityCD = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.btnStockHolder = New System.Windows.Forms.Button()
        Me.btnAddStaff = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.txtStaffMN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(17, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "DB接続テスト"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(14, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "日付ビルダーテスト"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(109, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "環境設定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CellReport1
        '
        Me.CellReport1.TemporaryPath = Nothing
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(352, 18)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 4
        Me.Button3.Text = "印刷テスト"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(190, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 5
        Me.Button4.Text = "委任状"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox1.Location = New System.Drawing.Point(17, 90)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox1.MaxLength = 11
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(126, 19)
        Me.TextBox1.TabIndex = 6
        '
        'ViewerControl1
        '
        Me.ViewerControl1.Enabled = False
        Me.ViewerControl1.Location = New System.Drawing.Point(54, 433)
        Me.ViewerControl1.MinimumSize = New System.Drawing.Size(64, 64)
        Me.ViewerControl1.Name = "ViewerControl1"
        Me.ViewerControl1.ShowAllButton = False
        Me.ViewerControl1.ShowAsideButton = False
        Me.ViewerControl1.ShowLastButton = False
        Me.ViewerControl1.ShowLengthwiseButton = False
        Me.ViewerControl1.ShowNextButton = False
        Me.ViewerControl1.ShowReportFrame = CType(0, AdvanceSoftware.VBReport8.ReportFrame)
        Me.ViewerControl1.ShowZoomButton = False
        Me.ViewerControl1.Size = New System.Drawing.Size(207, 430)
        Me.ViewerControl1.TabIndex = 7
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(271, 18)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(75, 23)
        Me.Button5.TabIndex = 8
        Me.Button5.Text = "商号の登録"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(17, 47)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(211, 23)
        Me.Button6.TabIndex = 9
        Me.Button6.Text = "ACCESSからSQLSERVERにデータ移行"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(150, 86)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 23)
        Me.Button7.TabIndex = 10
        Me.Button7.Text = "モック開始"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'txtPrefNM
        '
        Me.txtPrefNM.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPrefNM.Location = New System.Drawing.Point(141, 72)
        Me.txtPrefNM.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPrefNM.MaxLength = 11
        Me.txtPrefNM.Name = "txtPrefNM"
        Me.txtPrefNM.Size = New System.Drawing.Size(126, 19)
        Me.txtPrefNM.TabIndex = 11
        '
        'IniPrefCD
        '
        Me.IniPrefCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.IniPrefCD.Location = New System.Drawing.Point(7, 72)
        Me.IniPrefCD.Margin = New System.Windows.Forms.Padding(4)
        Me.IniPrefCD.MaxLength = 11
        Me.IniPrefCD.Name = "IniPrefCD"
        Me.IniPrefCD.Size = New System.Drawing.Size(126, 19)
        Me.IniPrefCD.TabIndex = 12
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(274, 70)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(111, 23)
        Me.Button8.TabIndex = 13
        Me.Button8.Text = "都道府県ビルダ"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(274, 99)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(111, 23)
        Me.Button9.TabIndex = 14
        Me.Button9.Text = "市区町村ビルダ"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'txtCityNMShow
        '
        Me.txtCityNMShow.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCityNMShow.Location = New System.Drawing.Point(141, 99)
        Me.txtCityNMShow.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCityNMShow.MaxLength = 11
        Me.txtCityNMShow.Name = "txtCityNMShow"
        Me.txtCityNMShow.Size = New System.Drawing.Size(126, 19)
        Me.txtCityNMShow.TabIndex = 16
        '
        'txtOfficeCityCD
        '
        Me.txtOfficeCityCD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtOfficeCityCD.Location = New System.Drawing.Point(7, 99)
        Me.txtOfficeCityCD.Margin = New System.Windows.Forms.Padding(4)
        Me.txtOfficeCityCD.MaxLength = 11
        Me.txtOfficeCityCD.Name = "txtOfficeCityCD"
        Me.txtOfficeCityCD.Size = New System.Drawing.Size(126, 19)
        Me.txtOfficeCityCD.TabIndex = 15
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(274, 128)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(111, 23)
        Me.Button10.TabIndex = 17
        Me.Button10.Text = "ユーザー登録"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'btnStockHolder
        '
        Me.btnStockHolder.Location = New System.Drawing.Point(391, 128)
        Me.btnStockHolder.Name = "btnStockHolder"
        Me.btnStockHolder.Size = New System.Drawing.Size(70, 23)
        Me.btnStockHolder.TabIndex = 18
        Me.btnStockHolder.Text = "株主"
        Me.btnStockHolder.UseVisualStyleBackColor = True
        '
        'btnAddStaff
        '
        Me.btnAddStaff.Location = New System.Drawing.Point(391, 99)
        Me.btnAddStaff.Name = "btnAddStaff"
        Me.btnAddStaff.Size = New System.Drawing.Size(70, 23)
        Me.btnAddStaff.TabIndex = 19
        Me.btnAddStaff.Text = "職員編集"
        Me.btnAddStaff.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button11.Location = New System.Drawing.Point(274, 42)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(111, 23)
        Me.Button11.TabIndex = 20
        Me.Button11.Text = "市区町村マスタ"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button12.Location = New System.Drawing.Point(274, 16)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(111, 23)
        Me.Button12.TabIndex = 21
        Me.Button12.Text = "所属団体マスタ"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(391, 42)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(70, 23)
        Me.Button13.TabIndex = 22
        Me.Button13.Text = "職員一覧"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(234, 47)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(111, 23)
        Me.Button14.TabIndex = 23
        Me.Button14.Text = "multirowテスト"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(391, 70)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(70, 23)
        Me.Button15.TabIndex = 24
        Me.Button15.Text = "職員追加"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(391, 16)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(70, 23)
        Me.Button16.TabIndex = 25
        Me.Button16.Text = "事務一覧"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(467, 16)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(70, 23)
        Me.Button17.TabIndex = 26
        Me.Button17.Text = "略歴書"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(467, 42)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(70, 23)
        Me.Button18.TabIndex = 27
        Me.Button18.Text = "代理媒介"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(467, 70)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(70, 23)
        Me.Button19.TabIndex = 28
        Me.Button19.Text = "売買実績"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(467, 99)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(70, 23)
        Me.Button20.TabIndex = 29
        Me.Button20.Text = "資産調書"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(467, 128)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(70, 23)
        Me.Button21.TabIndex = 30
        Me.Button21.Text = "事業沿革"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(543, 16)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(70, 23)
        Me.Button22.TabIndex = 31
        Me.Button22.Text = "免許更新"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(543, 42)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(70, 23)
        Me.Button23.TabIndex = 32
        Me.Button23.Text = "変更届"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button28)
        Me.GroupBox1.Controls.Add(Me.Button26)
        Me.GroupBox1.Controls.Add(Me.Button25)
        Me.GroupBox1.Controls.Add(Me.Button12)
        Me.GroupBox1.Controls.Add(Me.Button23)
        Me.GroupBox1.Controls.Add(Me.txtPrefNM)
        Me.GroupBox1.Controls.Add(Me.Button22)
        Me.GroupBox1.Controls.Add(Me.IniPrefCD)
        Me.GroupBox1.Controls.Add(Me.Button21)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button20)
        Me.GroupBox1.Controls.Add(Me.Button9)
        Me.GroupBox1.Controls.Add(Me.Button19)
        Me.GroupBox1.Controls.Add(Me.txtOfficeCityCD)
        Me.GroupBox1.Controls.Add(Me.Button18)
        Me.GroupBox1.Controls.Add(Me.txtCityNMShow)
        Me.GroupBox1.Controls.Add(Me.Button17)
        Me.GroupBox1.Controls.Add(Me.Button10)
        Me.GroupBox1.Controls.Add(Me.Button16)
        Me.GroupBox1.Controls.Add(Me.btnStockHolder)
        Me.GroupBox1.Controls.Add(Me.Button15)
        Me.GroupBox1.Controls.Add(Me.btnAddStaff)
        Me.GroupBox1.Controls.Add(Me.Button11)
        Me.GroupBox1.Controls.Add(Me.Button13)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 184)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1131, 243)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "佐藤"
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(543, 128)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(70, 23)
        Me.Button28.TabIndex = 35
        Me.Button28.Text = "職員検索"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(543, 99)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(70, 23)
        Me.Button26.TabIndex = 34
        Me.Button26.Text = "Userマスタ"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(543, 70)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(70, 23)
        Me.Button25.TabIndex = 33
        Me.Button25.Text = "form一覧"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button31)
        Me.GroupBox2.Controls.Add(Me.Button30)
        Me.GroupBox2.Controls.Add(Me.txtStaffMN)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Button29)
        Me.GroupBox2.Controls.Add(Me.Button27)
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button14)
        Me.GroupBox2.Controls.Add(Me.Button2)
        Me.GroupBox2.Controls.Add(Me.TextBox1)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Button3)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(537, 166)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "鈴木"
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(242, 113)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(143, 23)
        Me.Button30.TabIndex = 28
        Me.Button30.Text = "市区町村ディジット"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'txtStaffMN
        '
        Me.txtStaffMN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtStaffMN.Location = New System.Drawing.Point(17, 140)
        Me.txtStaffMN.Margin = New System.Windows.Forms.Padding(4)
        Me.txtStaffMN.MaxLength = 11
        Me.txtStaffMN.Name = "txtStaffMN"
        Me.txtStaffMN.Size = New System.Drawing.Size(126, 19)
        Me.txtStaffMN.TabIndex = 27
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(14, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "職員検索"
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(242, 76)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(111, 23)
        Me.Button29.TabIndex = 25
        Me.Button29.Text = "DBバックアップ"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(351, 47)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(86, 23)
        Me.Button27.TabIndex = 24
        Me.Button27.Text = "改善要望書"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button24)
        Me.GroupBox3.Location = New System.Drawing.Point(634, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(509, 115)
        Me.GroupBox3.TabIndex = 35
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "高橋"
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(6, 18)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(119, 23)
        Me.Button24.TabIndex = 5
        Me.Button24.Text = "印刷テスト(A～系)"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TextBox2.Location = New System.Drawing.Point(403, 127)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.TextBox2.MaxLength = 11
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(126, 19)
        Me.TextBox2.TabIndex = 29
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(433, 18)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(164, 23)
        Me.Button31.TabIndex = 32
        Me.Button31.Text = "事務所の案内図"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'frmTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1155, 815)
        Me.ControlBox = False
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ViewerControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "テスト用フォーム"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents CellReport1 As AdvanceSoftware.VBReport8.CellReport
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ViewerControl1 As AdvanceSoftware.VBReport8.ViewerControl
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents txtPrefNM As TextBox
    Friend WithEvents IniPrefCD As TextBox
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents txtCityNMShow As TextBox
    Friend WithEvents txtOfficeCityCD As TextBox
    Friend WithEvents Button10 As Button
    Friend WithEvents btnStockHolder As Button
    Friend WithEvents btnAddStaff As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Button24 As Button
    Friend WithEvents Button25 As Button
    Friend WithEvents Button26 As Button
    Friend WithEvents Button27 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents txtStaffMN As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Button30 As Button
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Button31 As Button
End Class
