<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuWorkSelect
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
        Me.lblVerupFile = New System.Windows.Forms.LinkLabel()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.lblHistory = New System.Windows.Forms.LinkLabel()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.cmdOfficeMap = New System.Windows.Forms.Button()
        Me.panChange = New System.Windows.Forms.Panel()
        Me.cmdNewModModDocList = New System.Windows.Forms.Button()
        Me.cmdModManegeAdminModAdd = New System.Windows.Forms.Button()
        Me.cmdNewModFullTimeEngineerList = New System.Windows.Forms.Button()
        Me.cmdNewModNationalQuali = New System.Windows.Forms.Button()
        Me.panEtc = New System.Windows.Forms.Panel()
        Me.cmd502 = New System.Windows.Forms.Button()
        Me.cmdReissue = New System.Windows.Forms.Button()
        Me.cmdNoOffer = New System.Windows.Forms.Button()
        Me.cmdRegain = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdSendCnfirmDocs = New System.Windows.Forms.Button()
        Me.cmdProxyList = New System.Windows.Forms.Button()
        Me.cmdNotRegistryCert = New System.Windows.Forms.Button()
        Me.cmdEtcDocCertificate = New System.Windows.Forms.Button()
        Me.cmdDeathList = New System.Windows.Forms.Button()
        Me.panNew = New System.Windows.Forms.Panel()
        Me.cmdMenuNo4 = New System.Windows.Forms.Button()
        Me.cmdMenuNo2 = New System.Windows.Forms.Button()
        Me.cmdMenuNo3 = New System.Windows.Forms.Button()
        Me.cmdMenuNo1 = New System.Windows.Forms.Button()
        Me.lblTitle1 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panChange.SuspendLayout()
        Me.panEtc.SuspendLayout()
        Me.panNew.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVerupFile
        '
        Me.lblVerupFile.AutoSize = True
        Me.lblVerupFile.BackColor = System.Drawing.Color.Transparent
        Me.lblVerupFile.Location = New System.Drawing.Point(171, 498)
        Me.lblVerupFile.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVerupFile.Name = "lblVerupFile"
        Me.lblVerupFile.Size = New System.Drawing.Size(154, 15)
        Me.lblVerupFile.TabIndex = 216
        Me.lblVerupFile.TabStop = True
        Me.lblVerupFile.Text = "最新バージョンアップ取得"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.BackColor = System.Drawing.Color.Transparent
        Me.lblVersion.Location = New System.Drawing.Point(11, 473)
        Me.lblVersion.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(29, 15)
        Me.lblVersion.TabIndex = 213
        Me.lblVersion.Text = "Ver"
        '
        'lblHistory
        '
        Me.lblHistory.AutoSize = True
        Me.lblHistory.BackColor = System.Drawing.Color.Transparent
        Me.lblHistory.Location = New System.Drawing.Point(11, 498)
        Me.lblHistory.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblHistory.Name = "lblHistory"
        Me.lblHistory.Size = New System.Drawing.Size(124, 15)
        Me.lblHistory.TabIndex = 215
        Me.lblHistory.TabStop = True
        Me.lblHistory.Text = "バージョンアップ履歴"
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(821, 482)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(150, 30)
        Me.cmdClose.TabIndex = 212
        Me.cmdClose.Text = "顧客選択へ戻る(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'cmdOfficeMap
        '
        Me.cmdOfficeMap.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOfficeMap.Location = New System.Drawing.Point(8, 324)
        Me.cmdOfficeMap.Name = "cmdOfficeMap"
        Me.cmdOfficeMap.Size = New System.Drawing.Size(220, 52)
        Me.cmdOfficeMap.Text = "事務所の案内図印刷"
        Me.cmdOfficeMap.UseVisualStyleBackColor = True
        '
        'panChange
        '
        Me.panChange.BackColor = System.Drawing.SystemColors.Menu
        Me.panChange.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panChange.Controls.Add(Me.cmdNewModModDocList)
        Me.panChange.Controls.Add(Me.cmdModManegeAdminModAdd)
        Me.panChange.Controls.Add(Me.cmdNewModFullTimeEngineerList)
        Me.panChange.Controls.Add(Me.cmdNewModNationalQuali)
        Me.panChange.Location = New System.Drawing.Point(258, 75)
        Me.panChange.Margin = New System.Windows.Forms.Padding(4)
        Me.panChange.Name = "panChange"
        Me.panChange.Size = New System.Drawing.Size(242, 327)
        Me.panChange.TabIndex = 257
        '
        'cmdNewModModDocList
        '
        Me.cmdNewModModDocList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNewModModDocList.Location = New System.Drawing.Point(11, 10)
        Me.cmdNewModModDocList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNewModModDocList.Name = "cmdNewModModDocList"
        Me.cmdNewModModDocList.Size = New System.Drawing.Size(220, 69)
        Me.cmdNewModModDocList.TabIndex = 255
        Me.cmdNewModModDocList.Text = "宅地建物取引業者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "名簿登載事項変更届出書"
        Me.cmdNewModModDocList.UseVisualStyleBackColor = True
        '
        'cmdModManegeAdminModAdd
        '
        Me.cmdModManegeAdminModAdd.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdModManegeAdminModAdd.Location = New System.Drawing.Point(11, 249)
        Me.cmdModManegeAdminModAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdModManegeAdminModAdd.Name = "cmdModManegeAdminModAdd"
        Me.cmdModManegeAdminModAdd.Size = New System.Drawing.Size(220, 69)
        Me.cmdModManegeAdminModAdd.TabIndex = 258
        Me.cmdModManegeAdminModAdd.Text = "宅地建物取引業者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "免許証書換え交付申請書"
        Me.cmdModManegeAdminModAdd.UseVisualStyleBackColor = True
        '
        'cmdNewModFullTimeEngineerList
        '
        Me.cmdNewModFullTimeEngineerList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNewModFullTimeEngineerList.Location = New System.Drawing.Point(11, 89)
        Me.cmdNewModFullTimeEngineerList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNewModFullTimeEngineerList.Name = "cmdNewModFullTimeEngineerList"
        Me.cmdNewModFullTimeEngineerList.Size = New System.Drawing.Size(220, 69)
        Me.cmdNewModFullTimeEngineerList.TabIndex = 256
        Me.cmdNewModFullTimeEngineerList.Text = "従業員変更届"
        Me.cmdNewModFullTimeEngineerList.UseVisualStyleBackColor = True
        '
        'cmdNewModNationalQuali
        '
        Me.cmdNewModNationalQuali.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNewModNationalQuali.Location = New System.Drawing.Point(11, 168)
        Me.cmdNewModNationalQuali.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNewModNationalQuali.Name = "cmdNewModNationalQuali"
        Me.cmdNewModNationalQuali.Size = New System.Drawing.Size(220, 69)
        Me.cmdNewModNationalQuali.TabIndex = 257
        Me.cmdNewModNationalQuali.Text = "宅地建物取引士資格登録簿" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更登録申請書"
        Me.cmdNewModNationalQuali.UseVisualStyleBackColor = True
        '
        'panEtc
        '
        Me.panEtc.BackColor = System.Drawing.SystemColors.Menu
        Me.panEtc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panEtc.Controls.Add(Me.cmdOfficeMap)
        Me.panEtc.Controls.Add(Me.cmd502)
        Me.panEtc.Controls.Add(Me.cmdReissue)
        Me.panEtc.Controls.Add(Me.cmdNoOffer)
        Me.panEtc.Controls.Add(Me.cmdRegain)
        Me.panEtc.Controls.Add(Me.Button1)
        Me.panEtc.Controls.Add(Me.cmdSendCnfirmDocs)
        Me.panEtc.Controls.Add(Me.cmdProxyList)
        Me.panEtc.Controls.Add(Me.cmdNotRegistryCert)
        Me.panEtc.Controls.Add(Me.cmdEtcDocCertificate)
        Me.panEtc.Controls.Add(Me.cmdDeathList)
        Me.panEtc.Location = New System.Drawing.Point(504, 75)
        Me.panEtc.Margin = New System.Windows.Forms.Padding(4)
        Me.panEtc.Name = "panEtc"
        Me.panEtc.Size = New System.Drawing.Size(467, 389)
        Me.panEtc.TabIndex = 258
        '
        'cmd502
        '
        Me.cmd502.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmd502.Location = New System.Drawing.Point(236, 262)
        Me.cmd502.Margin = New System.Windows.Forms.Padding(4)
        Me.cmd502.Name = "cmd502"
        Me.cmd502.Size = New System.Drawing.Size(220, 52)
        Me.cmd502.TabIndex = 260
        Me.cmd502.Text = "宅地建物取引業法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "第50条2項の届出"
        Me.cmd502.UseVisualStyleBackColor = True
        '
        'cmdReissue
        '
        Me.cmdReissue.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdReissue.Location = New System.Drawing.Point(236, 200)
        Me.cmdReissue.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdReissue.Name = "cmdReissue"
        Me.cmdReissue.Size = New System.Drawing.Size(220, 52)
        Me.cmdReissue.TabIndex = 259
        Me.cmdReissue.Text = "宅地建物取引業者" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "免許証再交付申請書"
        Me.cmdReissue.UseVisualStyleBackColor = True
        '
        'cmdNoOffer
        '
        Me.cmdNoOffer.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNoOffer.Location = New System.Drawing.Point(236, 138)
        Me.cmdNoOffer.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNoOffer.Name = "cmdNoOffer"
        Me.cmdNoOffer.Size = New System.Drawing.Size(220, 52)
        Me.cmdNoOffer.TabIndex = 258
        Me.cmdNoOffer.Text = "債権の申出のない" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "証明申請書"
        Me.cmdNoOffer.UseVisualStyleBackColor = True
        '
        'cmdRegain
        '
        Me.cmdRegain.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRegain.Location = New System.Drawing.Point(236, 76)
        Me.cmdRegain.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdRegain.Name = "cmdRegain"
        Me.cmdRegain.Size = New System.Drawing.Size(220, 52)
        Me.cmdRegain.TabIndex = 257
        Me.cmdRegain.Text = "営業保証金" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "取戻公告済届出書"
        Me.cmdRegain.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(236, 14)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(220, 52)
        Me.Button1.TabIndex = 254
        Me.Button1.Text = "営業保証金" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "供託済届出書"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdSendCnfirmDocs
        '
        Me.cmdSendCnfirmDocs.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSendCnfirmDocs.Location = New System.Drawing.Point(8, 138)
        Me.cmdSendCnfirmDocs.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSendCnfirmDocs.Name = "cmdSendCnfirmDocs"
        Me.cmdSendCnfirmDocs.Size = New System.Drawing.Size(220, 52)
        Me.cmdSendCnfirmDocs.TabIndex = 253
        Me.cmdSendCnfirmDocs.Text = "始末書"
        Me.cmdSendCnfirmDocs.UseVisualStyleBackColor = True
        '
        'cmdProxyList
        '
        Me.cmdProxyList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdProxyList.Location = New System.Drawing.Point(8, 262)
        Me.cmdProxyList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdProxyList.Name = "cmdProxyList"
        Me.cmdProxyList.Size = New System.Drawing.Size(220, 52)
        Me.cmdProxyList.TabIndex = 252
        Me.cmdProxyList.Text = "委任状"
        Me.cmdProxyList.UseVisualStyleBackColor = True
        '
        'cmdNotRegistryCert
        '
        Me.cmdNotRegistryCert.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNotRegistryCert.Location = New System.Drawing.Point(8, 200)
        Me.cmdNotRegistryCert.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNotRegistryCert.Name = "cmdNotRegistryCert"
        Me.cmdNotRegistryCert.Size = New System.Drawing.Size(220, 52)
        Me.cmdNotRegistryCert.TabIndex = 251
        Me.cmdNotRegistryCert.Text = "誓約書" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（第十四条の三関係）"
        Me.cmdNotRegistryCert.UseVisualStyleBackColor = True
        '
        'cmdEtcDocCertificate
        '
        Me.cmdEtcDocCertificate.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdEtcDocCertificate.Location = New System.Drawing.Point(8, 76)
        Me.cmdEtcDocCertificate.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdEtcDocCertificate.Name = "cmdEtcDocCertificate"
        Me.cmdEtcDocCertificate.Size = New System.Drawing.Size(220, 52)
        Me.cmdEtcDocCertificate.TabIndex = 250
        Me.cmdEtcDocCertificate.Text = "廃業届出書"
        Me.cmdEtcDocCertificate.UseVisualStyleBackColor = True
        '
        'cmdDeathList
        '
        Me.cmdDeathList.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDeathList.Location = New System.Drawing.Point(8, 14)
        Me.cmdDeathList.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDeathList.Name = "cmdDeathList"
        Me.cmdDeathList.Size = New System.Drawing.Size(220, 52)
        Me.cmdDeathList.TabIndex = 249
        Me.cmdDeathList.Text = "宅地建物取引士" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "死亡等届出書"
        Me.cmdDeathList.UseVisualStyleBackColor = True
        '
        'panNew
        '
        Me.panNew.BackColor = System.Drawing.SystemColors.Menu
        Me.panNew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panNew.Controls.Add(Me.cmdMenuNo4)
        Me.panNew.Controls.Add(Me.cmdMenuNo2)
        Me.panNew.Controls.Add(Me.cmdMenuNo3)
        Me.panNew.Controls.Add(Me.cmdMenuNo1)
        Me.panNew.Location = New System.Drawing.Point(11, 75)
        Me.panNew.Margin = New System.Windows.Forms.Padding(4)
        Me.panNew.Name = "panNew"
        Me.panNew.Size = New System.Drawing.Size(242, 327)
        Me.panNew.TabIndex = 259
        '
        'cmdMenuNo4
        '
        Me.cmdMenuNo4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMenuNo4.Location = New System.Drawing.Point(11, 170)
        Me.cmdMenuNo4.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMenuNo4.Name = "cmdMenuNo4"
        Me.cmdMenuNo4.Size = New System.Drawing.Size(220, 69)
        Me.cmdMenuNo4.TabIndex = 260
        Me.cmdMenuNo4.Text = "職員情報編集"
        Me.cmdMenuNo4.UseVisualStyleBackColor = True
        '
        'cmdMenuNo2
        '
        Me.cmdMenuNo2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMenuNo2.Location = New System.Drawing.Point(11, 10)
        Me.cmdMenuNo2.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMenuNo2.Name = "cmdMenuNo2"
        Me.cmdMenuNo2.Size = New System.Drawing.Size(220, 69)
        Me.cmdMenuNo2.TabIndex = 259
        Me.cmdMenuNo2.Text = "顧客基本情報編集"
        Me.cmdMenuNo2.UseVisualStyleBackColor = True
        '
        'cmdMenuNo3
        '
        Me.cmdMenuNo3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMenuNo3.Location = New System.Drawing.Point(11, 89)
        Me.cmdMenuNo3.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMenuNo3.Name = "cmdMenuNo3"
        Me.cmdMenuNo3.Size = New System.Drawing.Size(220, 69)
        Me.cmdMenuNo3.TabIndex = 259
        Me.cmdMenuNo3.Text = "事務所情報編集"
        Me.cmdMenuNo3.UseVisualStyleBackColor = True
        '
        'cmdMenuNo1
        '
        Me.cmdMenuNo1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMenuNo1.Location = New System.Drawing.Point(11, 249)
        Me.cmdMenuNo1.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMenuNo1.Name = "cmdMenuNo1"
        Me.cmdMenuNo1.Size = New System.Drawing.Size(220, 69)
        Me.cmdMenuNo1.TabIndex = 234
        Me.cmdMenuNo1.Text = "印刷"
        Me.cmdMenuNo1.UseVisualStyleBackColor = True
        '
        'lblTitle1
        '
        Me.lblTitle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblTitle1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTitle1.Location = New System.Drawing.Point(11, 10)
        Me.lblTitle1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle1.Name = "lblTitle1"
        Me.lblTitle1.Size = New System.Drawing.Size(242, 63)
        Me.lblTitle1.TabIndex = 260
        Me.lblTitle1.Text = "マスタ情報" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "免許申請書作成"
        Me.lblTitle1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(258, 10)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(242, 63)
        Me.Label1.TabIndex = 261
        Me.Label1.Text = "変更届作成"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(504, 10)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(467, 63)
        Me.Label2.TabIndex = 262
        Me.Label2.Text = "その他申請書作成"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(372, 473)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(425, 40)
        Me.Label3.TabIndex = 263
        Me.Label3.Text = "※職員情報や事務所情報を削除すると作成済の届出書等が正常に" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　 表示されない場合があります。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmMenuWorkSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(984, 527)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panChange)
        Me.Controls.Add(Me.lblTitle1)
        Me.Controls.Add(Me.lblVerupFile)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblHistory)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.panNew)
        Me.Controls.Add(Me.panEtc)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMenuWorkSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メニュー：業務選択[{0}]"
        Me.panChange.ResumeLayout(False)
        Me.panEtc.ResumeLayout(False)
        Me.panNew.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblVerupFile As LinkLabel
    Friend WithEvents lblVersion As Label
    Friend WithEvents lblHistory As LinkLabel
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdOfficeMap As Button
    Friend WithEvents panChange As Panel
    Friend WithEvents cmdNewModModDocList As Button
    Friend WithEvents cmdModManegeAdminModAdd As Button
    Friend WithEvents cmdNewModFullTimeEngineerList As Button
    Friend WithEvents cmdNewModNationalQuali As Button
    Friend WithEvents panEtc As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents cmdSendCnfirmDocs As Button
    Friend WithEvents cmdProxyList As Button
    Friend WithEvents cmdNotRegistryCert As Button
    Friend WithEvents cmdEtcDocCertificate As Button
    Friend WithEvents cmdDeathList As Button
    Friend WithEvents panNew As Panel
    Friend WithEvents cmdMenuNo1 As Button
    Friend WithEvents lblTitle1 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdReissue As Button
    Friend WithEvents cmdNoOffer As Button
    Friend WithEvents cmdRegain As Button
    Friend WithEvents cmd502 As Button
    Friend WithEvents cmdMenuNo2 As Button
    Friend WithEvents cmdMenuNo4 As Button
    Friend WithEvents cmdMenuNo3 As Button
    Friend WithEvents Label3 As Label
End Class
