<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddStaffSearch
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
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdNext = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdSearchClear = New System.Windows.Forms.Button()
        Me.dgvList = New System.Windows.Forms.DataGridView()
        Me.chkS_FullTimeTradingChiefFlag = New System.Windows.Forms.CheckBox()
        Me.chkS_ResidentBuildingTradingChiefFlag = New System.Windows.Forms.CheckBox()
        Me.chkS_DecreeNo2ServantFlag = New System.Windows.Forms.CheckBox()
        Me.chkS_ApplicantFlag = New System.Windows.Forms.CheckBox()
        Me.chkS_ExecutiveFlg = New System.Windows.Forms.CheckBox()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtS_EmployeeNo = New System.Windows.Forms.TextBox()
        Me.txtS_Birthday = New System.Windows.Forms.TextBox()
        Me.txtS_StaffKana = New System.Windows.Forms.TextBox()
        Me.txtS_NM = New System.Windows.Forms.TextBox()
        Me.lblS_EmployeeNo = New System.Windows.Forms.Label()
        Me.lblS_Birthday = New System.Windows.Forms.Label()
        Me.lblS_StaffKana = New System.Windows.Forms.Label()
        Me.lblS_NM = New System.Windows.Forms.Label()
        Me.lblCountInfo = New System.Windows.Forms.Label()
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.chkS_EmployeeFlag = New System.Windows.Forms.CheckBox()
        Me.StaffCD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StaffKana = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutiveNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FullTimeNm = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Birthday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExecutiveFlg = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ApplicantFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DecreeNo2ServantFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ResidentBuildingTradingChiefFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FullTimeTradingChiefFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EmployeeFlag = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OfficeNM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(867, 584)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(98, 30)
        Me.cmdNext.TabIndex = 11
        Me.cmdNext.Text = "決定(&A)"
        Me.cmdNext.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Location = New System.Drawing.Point(767, 584)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdSearchClear
        '
        Me.cmdSearchClear.Location = New System.Drawing.Point(663, 584)
        Me.cmdSearchClear.Name = "cmdSearchClear"
        Me.cmdSearchClear.Size = New System.Drawing.Size(98, 30)
        Me.cmdSearchClear.TabIndex = 9
        Me.cmdSearchClear.Text = "条件クリア(&L)"
        Me.cmdSearchClear.UseVisualStyleBackColor = True
        '
        'dgvList
        '
        Me.dgvList.AllowUserToAddRows = False
        Me.dgvList.AllowUserToDeleteRows = False
        Me.dgvList.AllowUserToResizeRows = False
        Me.dgvList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StaffCD, Me.NM, Me.StaffKana, Me.ExecutiveNM, Me.FullTimeNm, Me.Birthday, Me.EmployeeNo, Me.ExecutiveFlg, Me.ApplicantFlag, Me.DecreeNo2ServantFlag, Me.ResidentBuildingTradingChiefFlag, Me.FullTimeTradingChiefFlag, Me.EmployeeFlag, Me.OfficeNM, Me.ID})
        Me.dgvList.Location = New System.Drawing.Point(11, 79)
        Me.dgvList.MultiSelect = False
        Me.dgvList.Name = "dgvList"
        Me.dgvList.ReadOnly = True
        Me.dgvList.RowHeadersVisible = False
        Me.dgvList.RowTemplate.Height = 21
        Me.dgvList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvList.Size = New System.Drawing.Size(954, 499)
        Me.dgvList.TabIndex = 7
        '
        'chkS_FullTimeTradingChiefFlag
        '
        Me.chkS_FullTimeTradingChiefFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkS_FullTimeTradingChiefFlag.Location = New System.Drawing.Point(357, 36)
        Me.chkS_FullTimeTradingChiefFlag.Name = "chkS_FullTimeTradingChiefFlag"
        Me.chkS_FullTimeTradingChiefFlag.Size = New System.Drawing.Size(81, 22)
        Me.chkS_FullTimeTradingChiefFlag.TabIndex = 12
        Me.chkS_FullTimeTradingChiefFlag.Tag = "FullTimeTradingChiefFlag"
        Me.chkS_FullTimeTradingChiefFlag.Text = "専任(&F)"
        Me.chkS_FullTimeTradingChiefFlag.UseVisualStyleBackColor = False
        '
        'chkS_ResidentBuildingTradingChiefFlag
        '
        Me.chkS_ResidentBuildingTradingChiefFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkS_ResidentBuildingTradingChiefFlag.Location = New System.Drawing.Point(270, 36)
        Me.chkS_ResidentBuildingTradingChiefFlag.Name = "chkS_ResidentBuildingTradingChiefFlag"
        Me.chkS_ResidentBuildingTradingChiefFlag.Size = New System.Drawing.Size(81, 22)
        Me.chkS_ResidentBuildingTradingChiefFlag.TabIndex = 11
        Me.chkS_ResidentBuildingTradingChiefFlag.Tag = "ResidentBuildingTradingChiefFlag"
        Me.chkS_ResidentBuildingTradingChiefFlag.Text = "宅地(&T)"
        Me.chkS_ResidentBuildingTradingChiefFlag.UseVisualStyleBackColor = False
        '
        'chkS_DecreeNo2ServantFlag
        '
        Me.chkS_DecreeNo2ServantFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkS_DecreeNo2ServantFlag.Location = New System.Drawing.Point(183, 36)
        Me.chkS_DecreeNo2ServantFlag.Name = "chkS_DecreeNo2ServantFlag"
        Me.chkS_DecreeNo2ServantFlag.Size = New System.Drawing.Size(81, 22)
        Me.chkS_DecreeNo2ServantFlag.TabIndex = 10
        Me.chkS_DecreeNo2ServantFlag.Tag = "DecreeNo2ServantFlag"
        Me.chkS_DecreeNo2ServantFlag.Text = "使用(&S)"
        Me.chkS_DecreeNo2ServantFlag.UseVisualStyleBackColor = False
        '
        'chkS_ApplicantFlag
        '
        Me.chkS_ApplicantFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkS_ApplicantFlag.Location = New System.Drawing.Point(95, 36)
        Me.chkS_ApplicantFlag.Name = "chkS_ApplicantFlag"
        Me.chkS_ApplicantFlag.Size = New System.Drawing.Size(82, 22)
        Me.chkS_ApplicantFlag.TabIndex = 9
        Me.chkS_ApplicantFlag.Tag = "ApplicantFlag"
        Me.chkS_ApplicantFlag.Text = "申請(&A)"
        Me.chkS_ApplicantFlag.UseVisualStyleBackColor = False
        '
        'chkS_ExecutiveFlg
        '
        Me.chkS_ExecutiveFlg.BackColor = System.Drawing.Color.Transparent
        Me.chkS_ExecutiveFlg.Location = New System.Drawing.Point(8, 36)
        Me.chkS_ExecutiveFlg.Name = "chkS_ExecutiveFlg"
        Me.chkS_ExecutiveFlg.Size = New System.Drawing.Size(81, 22)
        Me.chkS_ExecutiveFlg.TabIndex = 8
        Me.chkS_ExecutiveFlg.Tag = "ExecutiveFlg"
        Me.chkS_ExecutiveFlg.Text = "役員(&Y)"
        Me.chkS_ExecutiveFlg.UseVisualStyleBackColor = False
        '
        'cmdSearch
        '
        Me.cmdSearch.Location = New System.Drawing.Point(774, 4)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(98, 30)
        Me.cmdSearch.TabIndex = 13
        Me.cmdSearch.Text = "検索(&F)"
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtS_EmployeeNo
        '
        Me.txtS_EmployeeNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtS_EmployeeNo.Location = New System.Drawing.Point(664, 8)
        Me.txtS_EmployeeNo.MaxLength = 9
        Me.txtS_EmployeeNo.Name = "txtS_EmployeeNo"
        Me.txtS_EmployeeNo.Size = New System.Drawing.Size(100, 22)
        Me.txtS_EmployeeNo.TabIndex = 7
        Me.txtS_EmployeeNo.Tag = "EmployeeNo"
        '
        'txtS_Birthday
        '
        Me.txtS_Birthday.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtS_Birthday.Location = New System.Drawing.Point(448, 8)
        Me.txtS_Birthday.MaxLength = 11
        Me.txtS_Birthday.Name = "txtS_Birthday"
        Me.txtS_Birthday.Size = New System.Drawing.Size(134, 22)
        Me.txtS_Birthday.TabIndex = 5
        Me.txtS_Birthday.Tag = ""
        '
        'txtS_StaffKana
        '
        Me.txtS_StaffKana.ImeMode = System.Windows.Forms.ImeMode.Katakana
        Me.txtS_StaffKana.Location = New System.Drawing.Point(266, 8)
        Me.txtS_StaffKana.MaxLength = 20
        Me.txtS_StaffKana.Name = "txtS_StaffKana"
        Me.txtS_StaffKana.Size = New System.Drawing.Size(100, 22)
        Me.txtS_StaffKana.TabIndex = 3
        Me.txtS_StaffKana.Tag = "StaffKana"
        '
        'txtS_NM
        '
        Me.txtS_NM.ImeMode = System.Windows.Forms.ImeMode.[On]
        Me.txtS_NM.Location = New System.Drawing.Point(84, 8)
        Me.txtS_NM.MaxLength = 20
        Me.txtS_NM.Name = "txtS_NM"
        Me.txtS_NM.Size = New System.Drawing.Size(100, 22)
        Me.txtS_NM.TabIndex = 1
        Me.txtS_NM.Tag = "NM"
        '
        'lblS_EmployeeNo
        '
        Me.lblS_EmployeeNo.BackColor = System.Drawing.Color.Gray
        Me.lblS_EmployeeNo.ForeColor = System.Drawing.Color.White
        Me.lblS_EmployeeNo.Location = New System.Drawing.Point(588, 8)
        Me.lblS_EmployeeNo.Name = "lblS_EmployeeNo"
        Me.lblS_EmployeeNo.Size = New System.Drawing.Size(70, 22)
        Me.lblS_EmployeeNo.TabIndex = 6
        Me.lblS_EmployeeNo.Text = "社員番号"
        Me.lblS_EmployeeNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblS_Birthday
        '
        Me.lblS_Birthday.BackColor = System.Drawing.Color.Gray
        Me.lblS_Birthday.ForeColor = System.Drawing.Color.White
        Me.lblS_Birthday.Location = New System.Drawing.Point(372, 8)
        Me.lblS_Birthday.Name = "lblS_Birthday"
        Me.lblS_Birthday.Size = New System.Drawing.Size(70, 22)
        Me.lblS_Birthday.TabIndex = 4
        Me.lblS_Birthday.Text = "生年月日"
        Me.lblS_Birthday.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblS_StaffKana
        '
        Me.lblS_StaffKana.BackColor = System.Drawing.Color.Gray
        Me.lblS_StaffKana.ForeColor = System.Drawing.Color.White
        Me.lblS_StaffKana.Location = New System.Drawing.Point(190, 8)
        Me.lblS_StaffKana.Name = "lblS_StaffKana"
        Me.lblS_StaffKana.Size = New System.Drawing.Size(70, 22)
        Me.lblS_StaffKana.TabIndex = 2
        Me.lblS_StaffKana.Text = "フリガナ"
        Me.lblS_StaffKana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblS_NM
        '
        Me.lblS_NM.BackColor = System.Drawing.Color.Gray
        Me.lblS_NM.ForeColor = System.Drawing.Color.White
        Me.lblS_NM.Location = New System.Drawing.Point(8, 8)
        Me.lblS_NM.Name = "lblS_NM"
        Me.lblS_NM.Size = New System.Drawing.Size(70, 22)
        Me.lblS_NM.TabIndex = 0
        Me.lblS_NM.Text = "氏名"
        Me.lblS_NM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCountInfo
        '
        Me.lblCountInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblCountInfo.Location = New System.Drawing.Point(11, 588)
        Me.lblCountInfo.Name = "lblCountInfo"
        Me.lblCountInfo.Size = New System.Drawing.Size(366, 22)
        Me.lblCountInfo.TabIndex = 8
        Me.lblCountInfo.Text = "検索結果：{0}件のデータが見つかりました。"
        Me.lblCountInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.chkS_EmployeeFlag)
        Me.panSearch.Controls.Add(Me.chkS_FullTimeTradingChiefFlag)
        Me.panSearch.Controls.Add(Me.chkS_ResidentBuildingTradingChiefFlag)
        Me.panSearch.Controls.Add(Me.chkS_DecreeNo2ServantFlag)
        Me.panSearch.Controls.Add(Me.chkS_ApplicantFlag)
        Me.panSearch.Controls.Add(Me.chkS_ExecutiveFlg)
        Me.panSearch.Controls.Add(Me.cmdSearch)
        Me.panSearch.Controls.Add(Me.txtS_EmployeeNo)
        Me.panSearch.Controls.Add(Me.txtS_Birthday)
        Me.panSearch.Controls.Add(Me.txtS_StaffKana)
        Me.panSearch.Controls.Add(Me.txtS_NM)
        Me.panSearch.Controls.Add(Me.lblS_EmployeeNo)
        Me.panSearch.Controls.Add(Me.lblS_Birthday)
        Me.panSearch.Controls.Add(Me.lblS_StaffKana)
        Me.panSearch.Controls.Add(Me.lblS_NM)
        Me.panSearch.Location = New System.Drawing.Point(11, 10)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(954, 63)
        Me.panSearch.TabIndex = 6
        '
        'chkS_EmployeeFlag
        '
        Me.chkS_EmployeeFlag.BackColor = System.Drawing.Color.Transparent
        Me.chkS_EmployeeFlag.Location = New System.Drawing.Point(444, 36)
        Me.chkS_EmployeeFlag.Name = "chkS_EmployeeFlag"
        Me.chkS_EmployeeFlag.Size = New System.Drawing.Size(81, 22)
        Me.chkS_EmployeeFlag.TabIndex = 14
        Me.chkS_EmployeeFlag.Tag = "EmployeeFlag"
        Me.chkS_EmployeeFlag.Text = "従事(&E)"
        Me.chkS_EmployeeFlag.UseVisualStyleBackColor = False
        '
        'StaffCD
        '
        Me.StaffCD.DataPropertyName = "StaffCD"
        Me.StaffCD.HeaderText = "コード"
        Me.StaffCD.Name = "StaffCD"
        Me.StaffCD.ReadOnly = True
        Me.StaffCD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StaffCD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StaffCD.Width = 47
        '
        'NM
        '
        Me.NM.DataPropertyName = "NM"
        Me.NM.HeaderText = "氏名"
        Me.NM.Name = "NM"
        Me.NM.ReadOnly = True
        Me.NM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.NM.Width = 120
        '
        'StaffKana
        '
        Me.StaffKana.DataPropertyName = "StaffKana"
        Me.StaffKana.HeaderText = "フリガナ"
        Me.StaffKana.Name = "StaffKana"
        Me.StaffKana.ReadOnly = True
        Me.StaffKana.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.StaffKana.Width = 120
        '
        'ExecutiveNM
        '
        Me.ExecutiveNM.DataPropertyName = "ExecutiveNM"
        Me.ExecutiveNM.HeaderText = "役職名"
        Me.ExecutiveNM.Name = "ExecutiveNM"
        Me.ExecutiveNM.ReadOnly = True
        Me.ExecutiveNM.Width = 90
        '
        'FullTimeNm
        '
        Me.FullTimeNm.DataPropertyName = "FullTimeNm"
        Me.FullTimeNm.HeaderText = "常勤"
        Me.FullTimeNm.Name = "FullTimeNm"
        Me.FullTimeNm.ReadOnly = True
        Me.FullTimeNm.Width = 55
        '
        'Birthday
        '
        Me.Birthday.DataPropertyName = "Birthday"
        DataGridViewCellStyle19.Format = "ggyy""年""MM""月""dd""日"""
        Me.Birthday.DefaultCellStyle = DataGridViewCellStyle19
        Me.Birthday.HeaderText = "生年月日"
        Me.Birthday.Name = "Birthday"
        Me.Birthday.ReadOnly = True
        Me.Birthday.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Birthday.Width = 134
        '
        'EmployeeNo
        '
        Me.EmployeeNo.DataPropertyName = "EmployeeNo"
        Me.EmployeeNo.HeaderText = "社員" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "番号"
        Me.EmployeeNo.Name = "EmployeeNo"
        Me.EmployeeNo.ReadOnly = True
        Me.EmployeeNo.Width = 51
        '
        'ExecutiveFlg
        '
        Me.ExecutiveFlg.DataPropertyName = "ExecutiveFlg"
        Me.ExecutiveFlg.HeaderText = " 役  員"
        Me.ExecutiveFlg.Name = "ExecutiveFlg"
        Me.ExecutiveFlg.ReadOnly = True
        Me.ExecutiveFlg.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ExecutiveFlg.Width = 36
        '
        'ApplicantFlag
        '
        Me.ApplicantFlag.DataPropertyName = "ApplicantFlag"
        Me.ApplicantFlag.HeaderText = " 申  請"
        Me.ApplicantFlag.Name = "ApplicantFlag"
        Me.ApplicantFlag.ReadOnly = True
        Me.ApplicantFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ApplicantFlag.Width = 36
        '
        'DecreeNo2ServantFlag
        '
        Me.DecreeNo2ServantFlag.DataPropertyName = "DecreeNo2ServantFlag"
        Me.DecreeNo2ServantFlag.HeaderText = " 使  用"
        Me.DecreeNo2ServantFlag.Name = "DecreeNo2ServantFlag"
        Me.DecreeNo2ServantFlag.ReadOnly = True
        Me.DecreeNo2ServantFlag.Width = 36
        '
        'ResidentBuildingTradingChiefFlag
        '
        Me.ResidentBuildingTradingChiefFlag.DataPropertyName = "ResidentBuildingTradingChiefFlag"
        Me.ResidentBuildingTradingChiefFlag.HeaderText = " 宅  地"
        Me.ResidentBuildingTradingChiefFlag.Name = "ResidentBuildingTradingChiefFlag"
        Me.ResidentBuildingTradingChiefFlag.ReadOnly = True
        Me.ResidentBuildingTradingChiefFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ResidentBuildingTradingChiefFlag.Width = 36
        '
        'FullTimeTradingChiefFlag
        '
        Me.FullTimeTradingChiefFlag.DataPropertyName = "FullTimeTradingChiefFlag"
        Me.FullTimeTradingChiefFlag.HeaderText = " 専  任"
        Me.FullTimeTradingChiefFlag.Name = "FullTimeTradingChiefFlag"
        Me.FullTimeTradingChiefFlag.ReadOnly = True
        Me.FullTimeTradingChiefFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.FullTimeTradingChiefFlag.Width = 36
        '
        'EmployeeFlag
        '
        Me.EmployeeFlag.DataPropertyName = "EmployeeFlag"
        Me.EmployeeFlag.HeaderText = " 従  事"
        Me.EmployeeFlag.Name = "EmployeeFlag"
        Me.EmployeeFlag.ReadOnly = True
        Me.EmployeeFlag.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EmployeeFlag.Width = 36
        '
        'OfficeNM
        '
        Me.OfficeNM.DataPropertyName = "OfficeNM"
        Me.OfficeNM.HeaderText = "営業所"
        Me.OfficeNM.Name = "OfficeNM"
        Me.OfficeNM.ReadOnly = True
        Me.OfficeNM.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OfficeNM.Width = 118
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        '
        'frmAddStaffSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(973, 617)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.cmdSearchClear)
        Me.Controls.Add(Me.dgvList)
        Me.Controls.Add(Me.lblCountInfo)
        Me.Controls.Add(Me.panSearch)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddStaffSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ファインダ：職員情報"
        CType(Me.dgvList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panSearch.ResumeLayout(False)
        Me.panSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdSearchClear As System.Windows.Forms.Button
    Friend WithEvents dgvList As System.Windows.Forms.DataGridView
    Friend WithEvents chkS_FullTimeTradingChiefFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkS_ResidentBuildingTradingChiefFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkS_DecreeNo2ServantFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkS_ApplicantFlag As System.Windows.Forms.CheckBox
    Friend WithEvents chkS_ExecutiveFlg As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents txtS_EmployeeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtS_Birthday As System.Windows.Forms.TextBox
    Friend WithEvents txtS_StaffKana As System.Windows.Forms.TextBox
    Friend WithEvents txtS_NM As System.Windows.Forms.TextBox
    Friend WithEvents lblS_EmployeeNo As System.Windows.Forms.Label
    Friend WithEvents lblS_Birthday As System.Windows.Forms.Label
    Friend WithEvents lblS_StaffKana As System.Windows.Forms.Label
    Friend WithEvents lblS_NM As System.Windows.Forms.Label
    Friend WithEvents lblCountInfo As System.Windows.Forms.Label
    Friend WithEvents panSearch As System.Windows.Forms.Panel
    Friend WithEvents chkS_EmployeeFlag As System.Windows.Forms.CheckBox
    Friend WithEvents StaffCD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StaffKana As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExecutiveNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FullTimeNm As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Birthday As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExecutiveFlg As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ApplicantFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DecreeNo2ServantFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ResidentBuildingTradingChiefFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FullTimeTradingChiefFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents EmployeeFlag As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents OfficeNM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
