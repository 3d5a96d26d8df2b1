<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMapPrefSelect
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
        Me.cmdPref24 = New System.Windows.Forms.Button()
        Me.cmdPref30 = New System.Windows.Forms.Button()
        Me.cmdPref27 = New System.Windows.Forms.Button()
        Me.cmdPref26 = New System.Windows.Forms.Button()
        Me.cmdPref29 = New System.Windows.Forms.Button()
        Me.cmdPref25 = New System.Windows.Forms.Button()
        Me.cmdPref18 = New System.Windows.Forms.Button()
        Me.cmdPref17 = New System.Windows.Forms.Button()
        Me.cmdPref21 = New System.Windows.Forms.Button()
        Me.cmdPref23 = New System.Windows.Forms.Button()
        Me.cmdPref16 = New System.Windows.Forms.Button()
        Me.cmdPref20 = New System.Windows.Forms.Button()
        Me.cmdPref19 = New System.Windows.Forms.Button()
        Me.cmdPref22 = New System.Windows.Forms.Button()
        Me.cmdPref14 = New System.Windows.Forms.Button()
        Me.cmdPref13 = New System.Windows.Forms.Button()
        Me.cmdPref11 = New System.Windows.Forms.Button()
        Me.cmdPref10 = New System.Windows.Forms.Button()
        Me.cmdPref15 = New System.Windows.Forms.Button()
        Me.cmdPref06 = New System.Windows.Forms.Button()
        Me.cmdPref05 = New System.Windows.Forms.Button()
        Me.cmdPref07 = New System.Windows.Forms.Button()
        Me.cmdPref04 = New System.Windows.Forms.Button()
        Me.cmdPref03 = New System.Windows.Forms.Button()
        Me.cmdPref12 = New System.Windows.Forms.Button()
        Me.cmdPref08 = New System.Windows.Forms.Button()
        Me.cmdPref09 = New System.Windows.Forms.Button()
        Me.cmdPref02 = New System.Windows.Forms.Button()
        Me.cmdPref01 = New System.Windows.Forms.Button()
        Me.cmdPref37 = New System.Windows.Forms.Button()
        Me.cmdPref38 = New System.Windows.Forms.Button()
        Me.cmdPref39 = New System.Windows.Forms.Button()
        Me.cmdPref36 = New System.Windows.Forms.Button()
        Me.cmdPref31 = New System.Windows.Forms.Button()
        Me.cmdPref33 = New System.Windows.Forms.Button()
        Me.cmdPref28 = New System.Windows.Forms.Button()
        Me.cmdPref32 = New System.Windows.Forms.Button()
        Me.cmdPref34 = New System.Windows.Forms.Button()
        Me.cmdPref35 = New System.Windows.Forms.Button()
        Me.cmdPref45 = New System.Windows.Forms.Button()
        Me.cmdPref44 = New System.Windows.Forms.Button()
        Me.cmdPref40 = New System.Windows.Forms.Button()
        Me.cmdPref43 = New System.Windows.Forms.Button()
        Me.cmdPref42 = New System.Windows.Forms.Button()
        Me.cmdPref41 = New System.Windows.Forms.Button()
        Me.cmdPref46 = New System.Windows.Forms.Button()
        Me.cmdPref47 = New System.Windows.Forms.Button()
        Me.cmdPref00 = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.mcmbCity = New MultiColumnCC.Extentions.MultiColumnComboBox()
        Me.SuspendLayout()
        '
        'cmdPref24
        '
        Me.cmdPref24.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref24.Location = New System.Drawing.Point(356, 272)
        Me.cmdPref24.Name = "cmdPref24"
        Me.cmdPref24.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref24.TabIndex = 23
        Me.cmdPref24.Tag = "24"
        Me.cmdPref24.Text = "三重県"
        Me.cmdPref24.UseVisualStyleBackColor = False
        '
        'cmdPref30
        '
        Me.cmdPref30.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref30.Location = New System.Drawing.Point(296, 272)
        Me.cmdPref30.Name = "cmdPref30"
        Me.cmdPref30.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref30.TabIndex = 29
        Me.cmdPref30.Tag = "30"
        Me.cmdPref30.Text = "和歌山"
        Me.cmdPref30.UseVisualStyleBackColor = False
        '
        'cmdPref27
        '
        Me.cmdPref27.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref27.Location = New System.Drawing.Point(296, 244)
        Me.cmdPref27.Name = "cmdPref27"
        Me.cmdPref27.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref27.TabIndex = 26
        Me.cmdPref27.Tag = "27"
        Me.cmdPref27.Text = "大阪府"
        Me.cmdPref27.UseVisualStyleBackColor = False
        '
        'cmdPref26
        '
        Me.cmdPref26.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref26.Location = New System.Drawing.Point(296, 216)
        Me.cmdPref26.Name = "cmdPref26"
        Me.cmdPref26.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref26.TabIndex = 25
        Me.cmdPref26.Tag = "26"
        Me.cmdPref26.Text = "京都府"
        Me.cmdPref26.UseVisualStyleBackColor = False
        '
        'cmdPref29
        '
        Me.cmdPref29.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref29.Location = New System.Drawing.Point(356, 244)
        Me.cmdPref29.Name = "cmdPref29"
        Me.cmdPref29.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref29.TabIndex = 28
        Me.cmdPref29.Tag = "29"
        Me.cmdPref29.Text = "奈良県"
        Me.cmdPref29.UseVisualStyleBackColor = False
        '
        'cmdPref25
        '
        Me.cmdPref25.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref25.Location = New System.Drawing.Point(356, 216)
        Me.cmdPref25.Name = "cmdPref25"
        Me.cmdPref25.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref25.TabIndex = 24
        Me.cmdPref25.Tag = "25"
        Me.cmdPref25.Text = "滋賀県"
        Me.cmdPref25.UseVisualStyleBackColor = False
        '
        'cmdPref18
        '
        Me.cmdPref18.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref18.Location = New System.Drawing.Point(356, 188)
        Me.cmdPref18.Name = "cmdPref18"
        Me.cmdPref18.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref18.TabIndex = 17
        Me.cmdPref18.Tag = "18"
        Me.cmdPref18.Text = "福井県"
        Me.cmdPref18.UseVisualStyleBackColor = False
        '
        'cmdPref17
        '
        Me.cmdPref17.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref17.Location = New System.Drawing.Point(416, 188)
        Me.cmdPref17.Name = "cmdPref17"
        Me.cmdPref17.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref17.TabIndex = 16
        Me.cmdPref17.Tag = "17"
        Me.cmdPref17.Text = "石川県"
        Me.cmdPref17.UseVisualStyleBackColor = False
        '
        'cmdPref21
        '
        Me.cmdPref21.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref21.Location = New System.Drawing.Point(416, 216)
        Me.cmdPref21.Name = "cmdPref21"
        Me.cmdPref21.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref21.TabIndex = 20
        Me.cmdPref21.Tag = "21"
        Me.cmdPref21.Text = "岐阜県"
        Me.cmdPref21.UseVisualStyleBackColor = False
        '
        'cmdPref23
        '
        Me.cmdPref23.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref23.Location = New System.Drawing.Point(416, 244)
        Me.cmdPref23.Name = "cmdPref23"
        Me.cmdPref23.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref23.TabIndex = 22
        Me.cmdPref23.Tag = "23"
        Me.cmdPref23.Text = "愛知県"
        Me.cmdPref23.UseVisualStyleBackColor = False
        '
        'cmdPref16
        '
        Me.cmdPref16.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref16.Location = New System.Drawing.Point(476, 160)
        Me.cmdPref16.Name = "cmdPref16"
        Me.cmdPref16.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref16.TabIndex = 15
        Me.cmdPref16.Tag = "16"
        Me.cmdPref16.Text = "富山県"
        Me.cmdPref16.UseVisualStyleBackColor = False
        '
        'cmdPref20
        '
        Me.cmdPref20.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref20.Location = New System.Drawing.Point(476, 188)
        Me.cmdPref20.Name = "cmdPref20"
        Me.cmdPref20.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref20.TabIndex = 19
        Me.cmdPref20.Tag = "20"
        Me.cmdPref20.Text = "長野県"
        Me.cmdPref20.UseVisualStyleBackColor = False
        '
        'cmdPref19
        '
        Me.cmdPref19.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref19.Location = New System.Drawing.Point(476, 216)
        Me.cmdPref19.Name = "cmdPref19"
        Me.cmdPref19.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref19.TabIndex = 18
        Me.cmdPref19.Tag = "19"
        Me.cmdPref19.Text = "山梨県"
        Me.cmdPref19.UseVisualStyleBackColor = False
        '
        'cmdPref22
        '
        Me.cmdPref22.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref22.Location = New System.Drawing.Point(476, 244)
        Me.cmdPref22.Name = "cmdPref22"
        Me.cmdPref22.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref22.TabIndex = 21
        Me.cmdPref22.Tag = "22"
        Me.cmdPref22.Text = "静岡県"
        Me.cmdPref22.UseVisualStyleBackColor = False
        '
        'cmdPref14
        '
        Me.cmdPref14.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref14.Location = New System.Drawing.Point(536, 244)
        Me.cmdPref14.Name = "cmdPref14"
        Me.cmdPref14.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref14.TabIndex = 13
        Me.cmdPref14.Tag = "14"
        Me.cmdPref14.Text = "神奈川"
        Me.cmdPref14.UseVisualStyleBackColor = False
        '
        'cmdPref13
        '
        Me.cmdPref13.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref13.Location = New System.Drawing.Point(536, 216)
        Me.cmdPref13.Name = "cmdPref13"
        Me.cmdPref13.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref13.TabIndex = 12
        Me.cmdPref13.Tag = "13"
        Me.cmdPref13.Text = "東京都"
        Me.cmdPref13.UseVisualStyleBackColor = False
        '
        'cmdPref11
        '
        Me.cmdPref11.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref11.Location = New System.Drawing.Point(536, 188)
        Me.cmdPref11.Name = "cmdPref11"
        Me.cmdPref11.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref11.TabIndex = 10
        Me.cmdPref11.Tag = "11"
        Me.cmdPref11.Text = "埼玉県"
        Me.cmdPref11.UseVisualStyleBackColor = False
        '
        'cmdPref10
        '
        Me.cmdPref10.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref10.Location = New System.Drawing.Point(536, 160)
        Me.cmdPref10.Name = "cmdPref10"
        Me.cmdPref10.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref10.TabIndex = 9
        Me.cmdPref10.Tag = "10"
        Me.cmdPref10.Text = "群馬県"
        Me.cmdPref10.UseVisualStyleBackColor = False
        '
        'cmdPref15
        '
        Me.cmdPref15.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref15.Location = New System.Drawing.Point(536, 132)
        Me.cmdPref15.Name = "cmdPref15"
        Me.cmdPref15.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref15.TabIndex = 14
        Me.cmdPref15.Tag = "15"
        Me.cmdPref15.Text = "新潟県"
        Me.cmdPref15.UseVisualStyleBackColor = False
        '
        'cmdPref06
        '
        Me.cmdPref06.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref06.Location = New System.Drawing.Point(536, 104)
        Me.cmdPref06.Name = "cmdPref06"
        Me.cmdPref06.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref06.TabIndex = 5
        Me.cmdPref06.Tag = "6"
        Me.cmdPref06.Text = "山形県"
        Me.cmdPref06.UseVisualStyleBackColor = False
        '
        'cmdPref05
        '
        Me.cmdPref05.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref05.Location = New System.Drawing.Point(536, 76)
        Me.cmdPref05.Name = "cmdPref05"
        Me.cmdPref05.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref05.TabIndex = 4
        Me.cmdPref05.Tag = "5"
        Me.cmdPref05.Text = "秋田県"
        Me.cmdPref05.UseVisualStyleBackColor = False
        '
        'cmdPref07
        '
        Me.cmdPref07.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref07.Location = New System.Drawing.Point(596, 132)
        Me.cmdPref07.Name = "cmdPref07"
        Me.cmdPref07.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref07.TabIndex = 6
        Me.cmdPref07.Tag = "7"
        Me.cmdPref07.Text = "福島県"
        Me.cmdPref07.UseVisualStyleBackColor = False
        '
        'cmdPref04
        '
        Me.cmdPref04.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref04.Location = New System.Drawing.Point(596, 104)
        Me.cmdPref04.Name = "cmdPref04"
        Me.cmdPref04.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref04.TabIndex = 3
        Me.cmdPref04.Tag = "4"
        Me.cmdPref04.Text = "宮城県"
        Me.cmdPref04.UseVisualStyleBackColor = False
        '
        'cmdPref03
        '
        Me.cmdPref03.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref03.Location = New System.Drawing.Point(596, 76)
        Me.cmdPref03.Name = "cmdPref03"
        Me.cmdPref03.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref03.TabIndex = 2
        Me.cmdPref03.Tag = "3"
        Me.cmdPref03.Text = "岩手県"
        Me.cmdPref03.UseVisualStyleBackColor = False
        '
        'cmdPref12
        '
        Me.cmdPref12.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref12.Location = New System.Drawing.Point(596, 216)
        Me.cmdPref12.Name = "cmdPref12"
        Me.cmdPref12.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref12.TabIndex = 11
        Me.cmdPref12.Tag = "12"
        Me.cmdPref12.Text = "千葉県"
        Me.cmdPref12.UseVisualStyleBackColor = False
        '
        'cmdPref08
        '
        Me.cmdPref08.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref08.Location = New System.Drawing.Point(596, 188)
        Me.cmdPref08.Name = "cmdPref08"
        Me.cmdPref08.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref08.TabIndex = 7
        Me.cmdPref08.Tag = "8"
        Me.cmdPref08.Text = "茨城県"
        Me.cmdPref08.UseVisualStyleBackColor = False
        '
        'cmdPref09
        '
        Me.cmdPref09.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref09.Location = New System.Drawing.Point(596, 160)
        Me.cmdPref09.Name = "cmdPref09"
        Me.cmdPref09.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref09.TabIndex = 8
        Me.cmdPref09.Tag = "9"
        Me.cmdPref09.Text = "栃木県"
        Me.cmdPref09.UseVisualStyleBackColor = False
        '
        'cmdPref02
        '
        Me.cmdPref02.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref02.Location = New System.Drawing.Point(564, 48)
        Me.cmdPref02.Name = "cmdPref02"
        Me.cmdPref02.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref02.TabIndex = 1
        Me.cmdPref02.Tag = "2"
        Me.cmdPref02.Text = "青森県"
        Me.cmdPref02.UseVisualStyleBackColor = False
        '
        'cmdPref01
        '
        Me.cmdPref01.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref01.Location = New System.Drawing.Point(596, 8)
        Me.cmdPref01.Name = "cmdPref01"
        Me.cmdPref01.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref01.TabIndex = 0
        Me.cmdPref01.Tag = "1"
        Me.cmdPref01.Text = "北海道"
        Me.cmdPref01.UseVisualStyleBackColor = False
        '
        'cmdPref37
        '
        Me.cmdPref37.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref37.Location = New System.Drawing.Point(200, 284)
        Me.cmdPref37.Name = "cmdPref37"
        Me.cmdPref37.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref37.TabIndex = 36
        Me.cmdPref37.Tag = "37"
        Me.cmdPref37.Text = "香川県"
        Me.cmdPref37.UseVisualStyleBackColor = False
        '
        'cmdPref38
        '
        Me.cmdPref38.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref38.Location = New System.Drawing.Point(140, 284)
        Me.cmdPref38.Name = "cmdPref38"
        Me.cmdPref38.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref38.TabIndex = 37
        Me.cmdPref38.Tag = "38"
        Me.cmdPref38.Text = "愛媛県"
        Me.cmdPref38.UseVisualStyleBackColor = False
        '
        'cmdPref39
        '
        Me.cmdPref39.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref39.Location = New System.Drawing.Point(140, 312)
        Me.cmdPref39.Name = "cmdPref39"
        Me.cmdPref39.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref39.TabIndex = 38
        Me.cmdPref39.Tag = "39"
        Me.cmdPref39.Text = "高知県"
        Me.cmdPref39.UseVisualStyleBackColor = False
        '
        'cmdPref36
        '
        Me.cmdPref36.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref36.Location = New System.Drawing.Point(200, 312)
        Me.cmdPref36.Name = "cmdPref36"
        Me.cmdPref36.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref36.TabIndex = 35
        Me.cmdPref36.Tag = "36"
        Me.cmdPref36.Text = "徳島県"
        Me.cmdPref36.UseVisualStyleBackColor = False
        '
        'cmdPref31
        '
        Me.cmdPref31.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref31.Location = New System.Drawing.Point(200, 216)
        Me.cmdPref31.Name = "cmdPref31"
        Me.cmdPref31.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref31.TabIndex = 30
        Me.cmdPref31.Tag = "31"
        Me.cmdPref31.Text = "鳥取県"
        Me.cmdPref31.UseVisualStyleBackColor = False
        '
        'cmdPref33
        '
        Me.cmdPref33.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref33.Location = New System.Drawing.Point(200, 244)
        Me.cmdPref33.Name = "cmdPref33"
        Me.cmdPref33.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref33.TabIndex = 32
        Me.cmdPref33.Tag = "33"
        Me.cmdPref33.Text = "岡山県"
        Me.cmdPref33.UseVisualStyleBackColor = False
        '
        'cmdPref28
        '
        Me.cmdPref28.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref28.Location = New System.Drawing.Point(260, 216)
        Me.cmdPref28.Name = "cmdPref28"
        Me.cmdPref28.Size = New System.Drawing.Size(36, 56)
        Me.cmdPref28.TabIndex = 27
        Me.cmdPref28.Tag = "28"
        Me.cmdPref28.Text = "兵庫県"
        Me.cmdPref28.UseVisualStyleBackColor = False
        '
        'cmdPref32
        '
        Me.cmdPref32.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref32.Location = New System.Drawing.Point(140, 216)
        Me.cmdPref32.Name = "cmdPref32"
        Me.cmdPref32.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref32.TabIndex = 31
        Me.cmdPref32.Tag = "32"
        Me.cmdPref32.Text = "島根県"
        Me.cmdPref32.UseVisualStyleBackColor = False
        '
        'cmdPref34
        '
        Me.cmdPref34.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref34.Location = New System.Drawing.Point(140, 244)
        Me.cmdPref34.Name = "cmdPref34"
        Me.cmdPref34.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref34.TabIndex = 33
        Me.cmdPref34.Tag = "34"
        Me.cmdPref34.Text = "広島県"
        Me.cmdPref34.UseVisualStyleBackColor = False
        '
        'cmdPref35
        '
        Me.cmdPref35.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref35.Location = New System.Drawing.Point(80, 216)
        Me.cmdPref35.Name = "cmdPref35"
        Me.cmdPref35.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref35.TabIndex = 34
        Me.cmdPref35.Tag = "35"
        Me.cmdPref35.Text = "山口県"
        Me.cmdPref35.UseVisualStyleBackColor = False
        '
        'cmdPref45
        '
        Me.cmdPref45.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref45.Location = New System.Drawing.Point(68, 312)
        Me.cmdPref45.Name = "cmdPref45"
        Me.cmdPref45.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref45.TabIndex = 44
        Me.cmdPref45.Tag = "45"
        Me.cmdPref45.Text = "宮崎県"
        Me.cmdPref45.UseVisualStyleBackColor = False
        '
        'cmdPref44
        '
        Me.cmdPref44.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref44.Location = New System.Drawing.Point(68, 284)
        Me.cmdPref44.Name = "cmdPref44"
        Me.cmdPref44.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref44.TabIndex = 43
        Me.cmdPref44.Tag = "44"
        Me.cmdPref44.Text = "大分県"
        Me.cmdPref44.UseVisualStyleBackColor = False
        '
        'cmdPref40
        '
        Me.cmdPref40.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref40.Location = New System.Drawing.Point(68, 256)
        Me.cmdPref40.Name = "cmdPref40"
        Me.cmdPref40.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref40.TabIndex = 39
        Me.cmdPref40.Tag = "40"
        Me.cmdPref40.Text = "福岡県"
        Me.cmdPref40.UseVisualStyleBackColor = False
        '
        'cmdPref43
        '
        Me.cmdPref43.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref43.Location = New System.Drawing.Point(8, 284)
        Me.cmdPref43.Name = "cmdPref43"
        Me.cmdPref43.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref43.TabIndex = 42
        Me.cmdPref43.Tag = "43"
        Me.cmdPref43.Text = "熊本県"
        Me.cmdPref43.UseVisualStyleBackColor = False
        '
        'cmdPref42
        '
        Me.cmdPref42.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref42.Location = New System.Drawing.Point(8, 256)
        Me.cmdPref42.Name = "cmdPref42"
        Me.cmdPref42.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref42.TabIndex = 41
        Me.cmdPref42.Tag = "42"
        Me.cmdPref42.Text = "長崎県"
        Me.cmdPref42.UseVisualStyleBackColor = False
        '
        'cmdPref41
        '
        Me.cmdPref41.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref41.Location = New System.Drawing.Point(8, 228)
        Me.cmdPref41.Name = "cmdPref41"
        Me.cmdPref41.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref41.TabIndex = 40
        Me.cmdPref41.Tag = "41"
        Me.cmdPref41.Text = "佐賀県"
        Me.cmdPref41.UseVisualStyleBackColor = False
        '
        'cmdPref46
        '
        Me.cmdPref46.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref46.Location = New System.Drawing.Point(8, 312)
        Me.cmdPref46.Name = "cmdPref46"
        Me.cmdPref46.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref46.TabIndex = 45
        Me.cmdPref46.Tag = "46"
        Me.cmdPref46.Text = "鹿児島"
        Me.cmdPref46.UseVisualStyleBackColor = False
        '
        'cmdPref47
        '
        Me.cmdPref47.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref47.Location = New System.Drawing.Point(8, 352)
        Me.cmdPref47.Name = "cmdPref47"
        Me.cmdPref47.Size = New System.Drawing.Size(60, 28)
        Me.cmdPref47.TabIndex = 46
        Me.cmdPref47.Tag = "47"
        Me.cmdPref47.Text = "沖縄県"
        Me.cmdPref47.UseVisualStyleBackColor = False
        '
        'cmdPref00
        '
        Me.cmdPref00.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPref00.Location = New System.Drawing.Point(558, 356)
        Me.cmdPref00.Name = "cmdPref00"
        Me.cmdPref00.Size = New System.Drawing.Size(98, 30)
        Me.cmdPref00.TabIndex = 48
        Me.cmdPref00.Tag = "0"
        Me.cmdPref00.Text = "未選択にする"
        Me.cmdPref00.UseVisualStyleBackColor = False
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.SystemColors.Control
        Me.cmdClose.Location = New System.Drawing.Point(456, 356)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 47
        Me.cmdClose.Text = "キャンセル"
        Me.cmdClose.UseVisualStyleBackColor = False
        '
        'mcmbCity
        '
        Me.mcmbCity.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawVariable
        Me.mcmbCity.DropDownHeight = 358
        Me.mcmbCity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mcmbCity.DropDownWidth = 130
        Me.mcmbCity.FormattingEnabled = True
        Me.mcmbCity.IntegralHeight = False
        Me.mcmbCity.Location = New System.Drawing.Point(470, 11)
        Me.mcmbCity.Name = "mcmbCity"
        Me.mcmbCity.Size = New System.Drawing.Size(114, 23)
        Me.mcmbCity.TabIndex = 50
        Me.mcmbCity.Visible = False
        '
        'frmMapPrefSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(664, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.mcmbCity)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdPref00)
        Me.Controls.Add(Me.cmdPref47)
        Me.Controls.Add(Me.cmdPref46)
        Me.Controls.Add(Me.cmdPref43)
        Me.Controls.Add(Me.cmdPref42)
        Me.Controls.Add(Me.cmdPref41)
        Me.Controls.Add(Me.cmdPref45)
        Me.Controls.Add(Me.cmdPref44)
        Me.Controls.Add(Me.cmdPref40)
        Me.Controls.Add(Me.cmdPref35)
        Me.Controls.Add(Me.cmdPref32)
        Me.Controls.Add(Me.cmdPref34)
        Me.Controls.Add(Me.cmdPref28)
        Me.Controls.Add(Me.cmdPref31)
        Me.Controls.Add(Me.cmdPref33)
        Me.Controls.Add(Me.cmdPref37)
        Me.Controls.Add(Me.cmdPref38)
        Me.Controls.Add(Me.cmdPref39)
        Me.Controls.Add(Me.cmdPref36)
        Me.Controls.Add(Me.cmdPref01)
        Me.Controls.Add(Me.cmdPref02)
        Me.Controls.Add(Me.cmdPref07)
        Me.Controls.Add(Me.cmdPref04)
        Me.Controls.Add(Me.cmdPref03)
        Me.Controls.Add(Me.cmdPref12)
        Me.Controls.Add(Me.cmdPref08)
        Me.Controls.Add(Me.cmdPref09)
        Me.Controls.Add(Me.cmdPref15)
        Me.Controls.Add(Me.cmdPref06)
        Me.Controls.Add(Me.cmdPref05)
        Me.Controls.Add(Me.cmdPref14)
        Me.Controls.Add(Me.cmdPref13)
        Me.Controls.Add(Me.cmdPref11)
        Me.Controls.Add(Me.cmdPref10)
        Me.Controls.Add(Me.cmdPref22)
        Me.Controls.Add(Me.cmdPref19)
        Me.Controls.Add(Me.cmdPref20)
        Me.Controls.Add(Me.cmdPref16)
        Me.Controls.Add(Me.cmdPref23)
        Me.Controls.Add(Me.cmdPref21)
        Me.Controls.Add(Me.cmdPref17)
        Me.Controls.Add(Me.cmdPref18)
        Me.Controls.Add(Me.cmdPref25)
        Me.Controls.Add(Me.cmdPref29)
        Me.Controls.Add(Me.cmdPref26)
        Me.Controls.Add(Me.cmdPref27)
        Me.Controls.Add(Me.cmdPref30)
        Me.Controls.Add(Me.cmdPref24)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMapPrefSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "選択：都道府県"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdPref24 As Button
    Friend WithEvents cmdPref30 As Button
    Friend WithEvents cmdPref27 As Button
    Friend WithEvents cmdPref26 As Button
    Friend WithEvents cmdPref29 As Button
    Friend WithEvents cmdPref25 As Button
    Friend WithEvents cmdPref18 As Button
    Friend WithEvents cmdPref17 As Button
    Friend WithEvents cmdPref21 As Button
    Friend WithEvents cmdPref23 As Button
    Friend WithEvents cmdPref16 As Button
    Friend WithEvents cmdPref20 As Button
    Friend WithEvents cmdPref19 As Button
    Friend WithEvents cmdPref22 As Button
    Friend WithEvents cmdPref14 As Button
    Friend WithEvents cmdPref13 As Button
    Friend WithEvents cmdPref11 As Button
    Friend WithEvents cmdPref10 As Button
    Friend WithEvents cmdPref15 As Button
    Friend WithEvents cmdPref06 As Button
    Friend WithEvents cmdPref05 As Button
    Friend WithEvents cmdPref07 As Button
    Friend WithEvents cmdPref04 As Button
    Friend WithEvents cmdPref03 As Button
    Friend WithEvents cmdPref12 As Button
    Friend WithEvents cmdPref08 As Button
    Friend WithEvents cmdPref09 As Button
    Friend WithEvents cmdPref02 As Button
    Friend WithEvents cmdPref01 As Button
    Friend WithEvents cmdPref37 As Button
    Friend WithEvents cmdPref38 As Button
    Friend WithEvents cmdPref39 As Button
    Friend WithEvents cmdPref36 As Button
    Friend WithEvents cmdPref31 As Button
    Friend WithEvents cmdPref33 As Button
    Friend WithEvents cmdPref28 As Button
    Friend WithEvents cmdPref32 As Button
    Friend WithEvents cmdPref34 As Button
    Friend WithEvents cmdPref35 As Button
    Friend WithEvents cmdPref45 As Button
    Friend WithEvents cmdPref44 As Button
    Friend WithEvents cmdPref40 As Button
    Friend WithEvents cmdPref43 As Button
    Friend WithEvents cmdPref42 As Button
    Friend WithEvents cmdPref41 As Button
    Friend WithEvents cmdPref46 As Button
    Friend WithEvents cmdPref47 As Button
    Friend WithEvents cmdPref00 As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents mcmbCity As MultiColumnCC.Extentions.MultiColumnComboBox
End Class
