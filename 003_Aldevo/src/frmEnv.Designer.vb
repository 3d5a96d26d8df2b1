<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmEnv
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
    'Windows フォーム デザイナーを使用すると変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblComName = New System.Windows.Forms.Label()
        Me.txtComName = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.txtScreenSize = New System.Windows.Forms.TextBox()
        Me.lblScreenSize = New System.Windows.Forms.Label()
        Me.txtMemory = New System.Windows.Forms.TextBox()
        Me.lblMemory = New System.Windows.Forms.Label()
        Me.txtDrive = New System.Windows.Forms.TextBox()
        Me.txtBootDBPath = New System.Windows.Forms.TextBox()
        Me.lblBootDBPath = New System.Windows.Forms.Label()
        Me.txtDBPath = New System.Windows.Forms.TextBox()
        Me.lblDBPath = New System.Windows.Forms.Label()
        Me.lblYoshikiPath = New System.Windows.Forms.Label()
        Me.fbdYoshikiPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.txtYoshikiPath = New System.Windows.Forms.TextBox()
        Me.cmdYoshiPath = New System.Windows.Forms.Button()
        Me.chkCdeBoot = New System.Windows.Forms.CheckBox()
        Me.chkFirstBoot = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.chkDispErr = New System.Windows.Forms.CheckBox()
        Me.cdlScreenColor = New System.Windows.Forms.ColorDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pibScreenColor = New System.Windows.Forms.PictureBox()
        Me.cmdScreenColor = New System.Windows.Forms.Button()
        Me.cmdScreenColorDef = New System.Windows.Forms.Button()
        Me.chkLoginPass = New System.Windows.Forms.CheckBox()
        Me.tabEnvInfo = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblDrive = New System.Windows.Forms.Label()
        Me.chkClicksUserEntry = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtUpdateSitePW = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtUpdateSiteID = New System.Windows.Forms.TextBox()
        Me.chkCheckNewVer = New System.Windows.Forms.CheckBox()
        Me.chkAutoTitle = New System.Windows.Forms.CheckBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.cmdTeamViewer = New System.Windows.Forms.Button()
        Me.cmdAnySupport = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBackUpFolder = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdBackUpPath = New System.Windows.Forms.Button()
        Me.txtBackUpPath = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.optChild = New System.Windows.Forms.RadioButton()
        Me.optParent = New System.Windows.Forms.RadioButton()
        Me.optStandAlone = New System.Windows.Forms.RadioButton()
        Me.btnSetNetwork = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtDBConStr = New System.Windows.Forms.TextBox()
        Me.lblDBConStr = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtPathKeishinData = New System.Windows.Forms.TextBox()
        Me.txtPathZaimuData = New System.Windows.Forms.TextBox()
        Me.cmdPathFormPrtExcel = New System.Windows.Forms.Button()
        Me.txtPathFormPrtExcel = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdPathFormFileUser = New System.Windows.Forms.Button()
        Me.txtPathFormFileUser = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblKeisin3Path = New System.Windows.Forms.Label()
        Me.lblZaimu3Path = New System.Windows.Forms.Label()
        Me.cmdPathKeishinData = New System.Windows.Forms.Button()
        Me.cmdPathZaimuData = New System.Windows.Forms.Button()
        Me.cmdPathFormFile = New System.Windows.Forms.Button()
        Me.txtPathFormFile = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtLicense4 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtLicense3 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtLicense2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtLicense1 = New System.Windows.Forms.TextBox()
        Me.lblLicense = New System.Windows.Forms.Label()
        Me.TabVPN = New System.Windows.Forms.TabPage()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtPWD = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtVpnLicense = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.lblUraMenu = New System.Windows.Forms.Label()
        CType(Me.pibScreenColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEnvInfo.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabVPN.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblComName
        '
        Me.lblComName.AutoSize = True
        Me.lblComName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblComName.Location = New System.Drawing.Point(11, 10)
        Me.lblComName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblComName.Name = "lblComName"
        Me.lblComName.Size = New System.Drawing.Size(86, 15)
        Me.lblComName.TabIndex = 0
        Me.lblComName.Text = "コンピュータ名"
        '
        'txtComName
        '
        Me.txtComName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtComName.Enabled = False
        Me.txtComName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtComName.Location = New System.Drawing.Point(120, 10)
        Me.txtComName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtComName.Name = "txtComName"
        Me.txtComName.Size = New System.Drawing.Size(528, 22)
        Me.txtComName.TabIndex = 1
        '
        'txtUserName
        '
        Me.txtUserName.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtUserName.Enabled = False
        Me.txtUserName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUserName.Location = New System.Drawing.Point(120, 42)
        Me.txtUserName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(528, 22)
        Me.txtUserName.TabIndex = 3
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUserName.Location = New System.Drawing.Point(11, 42)
        Me.lblUserName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(70, 15)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Text = "ユーザー名"
        '
        'txtScreenSize
        '
        Me.txtScreenSize.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtScreenSize.Enabled = False
        Me.txtScreenSize.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtScreenSize.Location = New System.Drawing.Point(120, 74)
        Me.txtScreenSize.Margin = New System.Windows.Forms.Padding(4)
        Me.txtScreenSize.Name = "txtScreenSize"
        Me.txtScreenSize.Size = New System.Drawing.Size(528, 22)
        Me.txtScreenSize.TabIndex = 5
        '
        'lblScreenSize
        '
        Me.lblScreenSize.AutoSize = True
        Me.lblScreenSize.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblScreenSize.Location = New System.Drawing.Point(11, 74)
        Me.lblScreenSize.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblScreenSize.Name = "lblScreenSize"
        Me.lblScreenSize.Size = New System.Drawing.Size(72, 15)
        Me.lblScreenSize.TabIndex = 4
        Me.lblScreenSize.Text = "画面サイズ"
        '
        'txtMemory
        '
        Me.txtMemory.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtMemory.Enabled = False
        Me.txtMemory.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMemory.Location = New System.Drawing.Point(120, 106)
        Me.txtMemory.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMemory.Name = "txtMemory"
        Me.txtMemory.Size = New System.Drawing.Size(132, 22)
        Me.txtMemory.TabIndex = 7
        '
        'lblMemory
        '
        Me.lblMemory.AutoSize = True
        Me.lblMemory.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemory.Location = New System.Drawing.Point(11, 106)
        Me.lblMemory.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMemory.Name = "lblMemory"
        Me.lblMemory.Size = New System.Drawing.Size(79, 15)
        Me.lblMemory.TabIndex = 6
        Me.lblMemory.Text = "搭載メモリー"
        '
        'txtDrive
        '
        Me.txtDrive.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDrive.Enabled = False
        Me.txtDrive.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDrive.Location = New System.Drawing.Point(501, 106)
        Me.txtDrive.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDrive.Name = "txtDrive"
        Me.txtDrive.Size = New System.Drawing.Size(147, 22)
        Me.txtDrive.TabIndex = 9
        '
        'txtBootDBPath
        '
        Me.txtBootDBPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBootDBPath.Enabled = False
        Me.txtBootDBPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBootDBPath.Location = New System.Drawing.Point(120, 138)
        Me.txtBootDBPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBootDBPath.Name = "txtBootDBPath"
        Me.txtBootDBPath.Size = New System.Drawing.Size(528, 22)
        Me.txtBootDBPath.TabIndex = 11
        '
        'lblBootDBPath
        '
        Me.lblBootDBPath.AutoSize = True
        Me.lblBootDBPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBootDBPath.Location = New System.Drawing.Point(11, 138)
        Me.lblBootDBPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblBootDBPath.Name = "lblBootDBPath"
        Me.lblBootDBPath.Size = New System.Drawing.Size(80, 15)
        Me.lblBootDBPath.TabIndex = 10
        Me.lblBootDBPath.Text = "DB起動パス"
        '
        'txtDBPath
        '
        Me.txtDBPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtDBPath.Enabled = False
        Me.txtDBPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDBPath.Location = New System.Drawing.Point(120, 170)
        Me.txtDBPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDBPath.Name = "txtDBPath"
        Me.txtDBPath.Size = New System.Drawing.Size(528, 22)
        Me.txtDBPath.TabIndex = 13
        '
        'lblDBPath
        '
        Me.lblDBPath.AutoSize = True
        Me.lblDBPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDBPath.Location = New System.Drawing.Point(11, 170)
        Me.lblDBPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDBPath.Name = "lblDBPath"
        Me.lblDBPath.Size = New System.Drawing.Size(86, 15)
        Me.lblDBPath.TabIndex = 12
        Me.lblDBPath.Text = "データ接続先"
        '
        'lblYoshikiPath
        '
        Me.lblYoshikiPath.AutoSize = True
        Me.lblYoshikiPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblYoshikiPath.Location = New System.Drawing.Point(674, 369)
        Me.lblYoshikiPath.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblYoshikiPath.Name = "lblYoshikiPath"
        Me.lblYoshikiPath.Size = New System.Drawing.Size(60, 15)
        Me.lblYoshikiPath.TabIndex = 14
        Me.lblYoshikiPath.Text = "様式パス"
        Me.lblYoshikiPath.Visible = False
        '
        'txtYoshikiPath
        '
        Me.txtYoshikiPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtYoshikiPath.Location = New System.Drawing.Point(742, 369)
        Me.txtYoshikiPath.Margin = New System.Windows.Forms.Padding(4)
        Me.txtYoshikiPath.Name = "txtYoshikiPath"
        Me.txtYoshikiPath.Size = New System.Drawing.Size(63, 22)
        Me.txtYoshikiPath.TabIndex = 15
        Me.txtYoshikiPath.Visible = False
        '
        'cmdYoshiPath
        '
        Me.cmdYoshiPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdYoshiPath.Location = New System.Drawing.Point(813, 365)
        Me.cmdYoshiPath.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdYoshiPath.Name = "cmdYoshiPath"
        Me.cmdYoshiPath.Size = New System.Drawing.Size(29, 25)
        Me.cmdYoshiPath.TabIndex = 16
        Me.cmdYoshiPath.Text = "…"
        Me.cmdYoshiPath.UseVisualStyleBackColor = True
        Me.cmdYoshiPath.Visible = False
        '
        'chkCdeBoot
        '
        Me.chkCdeBoot.AutoSize = True
        Me.chkCdeBoot.Location = New System.Drawing.Point(677, 337)
        Me.chkCdeBoot.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCdeBoot.Name = "chkCdeBoot"
        Me.chkCdeBoot.Size = New System.Drawing.Size(152, 19)
        Me.chkCdeBoot.TabIndex = 17
        Me.chkCdeBoot.Text = "起動時にCDEを実行"
        Me.chkCdeBoot.UseVisualStyleBackColor = True
        Me.chkCdeBoot.Visible = False
        '
        'chkFirstBoot
        '
        Me.chkFirstBoot.AutoSize = True
        Me.chkFirstBoot.Location = New System.Drawing.Point(120, 202)
        Me.chkFirstBoot.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFirstBoot.Name = "chkFirstBoot"
        Me.chkFirstBoot.Size = New System.Drawing.Size(86, 19)
        Me.chkFirstBoot.TabIndex = 18
        Me.chkFirstBoot.Text = "初回起動"
        Me.chkFirstBoot.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(579, 476)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 19
        Me.cmdClose.Text = "登録(&C)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'chkDispErr
        '
        Me.chkDispErr.AutoSize = True
        Me.chkDispErr.Location = New System.Drawing.Point(224, 202)
        Me.chkDispErr.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDispErr.Name = "chkDispErr"
        Me.chkDispErr.Size = New System.Drawing.Size(179, 19)
        Me.chkDispErr.TabIndex = 20
        Me.chkDispErr.Text = "エラーメッセージを表示する"
        Me.chkDispErr.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 377)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 15)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "画面カラー"
        Me.Label1.Visible = False
        '
        'pibScreenColor
        '
        Me.pibScreenColor.Location = New System.Drawing.Point(130, 375)
        Me.pibScreenColor.Margin = New System.Windows.Forms.Padding(4)
        Me.pibScreenColor.Name = "pibScreenColor"
        Me.pibScreenColor.Size = New System.Drawing.Size(243, 28)
        Me.pibScreenColor.TabIndex = 22
        Me.pibScreenColor.TabStop = False
        Me.pibScreenColor.Visible = False
        '
        'cmdScreenColor
        '
        Me.cmdScreenColor.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdScreenColor.Location = New System.Drawing.Point(381, 375)
        Me.cmdScreenColor.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdScreenColor.Name = "cmdScreenColor"
        Me.cmdScreenColor.Size = New System.Drawing.Size(104, 30)
        Me.cmdScreenColor.TabIndex = 23
        Me.cmdScreenColor.Text = "色を選択"
        Me.cmdScreenColor.UseVisualStyleBackColor = True
        Me.cmdScreenColor.Visible = False
        '
        'cmdScreenColorDef
        '
        Me.cmdScreenColorDef.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdScreenColorDef.Location = New System.Drawing.Point(493, 375)
        Me.cmdScreenColorDef.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdScreenColorDef.Name = "cmdScreenColorDef"
        Me.cmdScreenColorDef.Size = New System.Drawing.Size(136, 30)
        Me.cmdScreenColorDef.TabIndex = 24
        Me.cmdScreenColorDef.Text = "初期値に戻す"
        Me.cmdScreenColorDef.UseVisualStyleBackColor = True
        Me.cmdScreenColorDef.Visible = False
        '
        'chkLoginPass
        '
        Me.chkLoginPass.AutoSize = True
        Me.chkLoginPass.Location = New System.Drawing.Point(120, 230)
        Me.chkLoginPass.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLoginPass.Name = "chkLoginPass"
        Me.chkLoginPass.Size = New System.Drawing.Size(217, 19)
        Me.chkLoginPass.TabIndex = 25
        Me.chkLoginPass.Text = "起動時、パスワード入力を求める"
        Me.chkLoginPass.UseVisualStyleBackColor = True
        '
        'tabEnvInfo
        '
        Me.tabEnvInfo.Controls.Add(Me.TabPage1)
        Me.tabEnvInfo.Controls.Add(Me.TabPage2)
        Me.tabEnvInfo.Controls.Add(Me.TabPage4)
        Me.tabEnvInfo.Controls.Add(Me.TabPage5)
        Me.tabEnvInfo.Controls.Add(Me.TabPage3)
        Me.tabEnvInfo.Controls.Add(Me.TabVPN)
        Me.tabEnvInfo.Font = New System.Drawing.Font("MS UI Gothic", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tabEnvInfo.Location = New System.Drawing.Point(13, 13)
        Me.tabEnvInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.tabEnvInfo.Name = "tabEnvInfo"
        Me.tabEnvInfo.SelectedIndex = 0
        Me.tabEnvInfo.Size = New System.Drawing.Size(664, 457)
        Me.tabEnvInfo.TabIndex = 26
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblDrive)
        Me.TabPage1.Controls.Add(Me.chkClicksUserEntry)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.txtUpdateSitePW)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtUpdateSiteID)
        Me.TabPage1.Controls.Add(Me.chkCheckNewVer)
        Me.TabPage1.Controls.Add(Me.chkAutoTitle)
        Me.TabPage1.Controls.Add(Me.cmdScreenColorDef)
        Me.TabPage1.Controls.Add(Me.chkLoginPass)
        Me.TabPage1.Controls.Add(Me.lblComName)
        Me.TabPage1.Controls.Add(Me.txtComName)
        Me.TabPage1.Controls.Add(Me.cmdScreenColor)
        Me.TabPage1.Controls.Add(Me.lblUserName)
        Me.TabPage1.Controls.Add(Me.pibScreenColor)
        Me.TabPage1.Controls.Add(Me.txtUserName)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.lblScreenSize)
        Me.TabPage1.Controls.Add(Me.chkDispErr)
        Me.TabPage1.Controls.Add(Me.txtScreenSize)
        Me.TabPage1.Controls.Add(Me.lblMemory)
        Me.TabPage1.Controls.Add(Me.chkFirstBoot)
        Me.TabPage1.Controls.Add(Me.txtMemory)
        Me.TabPage1.Controls.Add(Me.chkCdeBoot)
        Me.TabPage1.Controls.Add(Me.cmdYoshiPath)
        Me.TabPage1.Controls.Add(Me.txtDrive)
        Me.TabPage1.Controls.Add(Me.txtYoshikiPath)
        Me.TabPage1.Controls.Add(Me.lblBootDBPath)
        Me.TabPage1.Controls.Add(Me.lblYoshikiPath)
        Me.TabPage1.Controls.Add(Me.txtBootDBPath)
        Me.TabPage1.Controls.Add(Me.txtDBPath)
        Me.TabPage1.Controls.Add(Me.lblDBPath)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage1.Size = New System.Drawing.Size(656, 428)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "設定項目"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lblDrive
        '
        Me.lblDrive.BackColor = System.Drawing.Color.Transparent
        Me.lblDrive.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDrive.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDrive.Location = New System.Drawing.Point(259, 106)
        Me.lblDrive.Name = "lblDrive"
        Me.lblDrive.Size = New System.Drawing.Size(235, 15)
        Me.lblDrive.TabIndex = 40
        Me.lblDrive.Text = "HDD容量"
        Me.lblDrive.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkClicksUserEntry
        '
        Me.chkClicksUserEntry.Location = New System.Drawing.Point(11, 310)
        Me.chkClicksUserEntry.Name = "chkClicksUserEntry"
        Me.chkClicksUserEntry.Size = New System.Drawing.Size(576, 22)
        Me.chkClicksUserEntry.TabIndex = 39
        Me.chkClicksUserEntry.Text = "サンプルソフトユーザー登録済（チェックを外すとユーザー登録画面が起動時に表示されます）"
        Me.chkClicksUserEntry.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(217, 285)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 15)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "パスワード"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUpdateSitePW
        '
        Me.txtUpdateSitePW.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpdateSitePW.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUpdateSitePW.Location = New System.Drawing.Point(287, 282)
        Me.txtUpdateSitePW.MaxLength = 20
        Me.txtUpdateSitePW.Name = "txtUpdateSitePW"
        Me.txtUpdateSitePW.Size = New System.Drawing.Size(126, 22)
        Me.txtUpdateSitePW.TabIndex = 37
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(42, 285)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 15)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "ＩＤ"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUpdateSiteID
        '
        Me.txtUpdateSiteID.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUpdateSiteID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtUpdateSiteID.Location = New System.Drawing.Point(70, 282)
        Me.txtUpdateSiteID.MaxLength = 20
        Me.txtUpdateSiteID.Name = "txtUpdateSiteID"
        Me.txtUpdateSiteID.Size = New System.Drawing.Size(141, 22)
        Me.txtUpdateSiteID.TabIndex = 35
        '
        'chkCheckNewVer
        '
        Me.chkCheckNewVer.Location = New System.Drawing.Point(11, 254)
        Me.chkCheckNewVer.Name = "chkCheckNewVer"
        Me.chkCheckNewVer.Size = New System.Drawing.Size(200, 22)
        Me.chkCheckNewVer.TabIndex = 34
        Me.chkCheckNewVer.Text = "起動時に最新版を確認する"
        Me.chkCheckNewVer.UseVisualStyleBackColor = True
        '
        'chkAutoTitle
        '
        Me.chkAutoTitle.AutoSize = True
        Me.chkAutoTitle.Location = New System.Drawing.Point(346, 230)
        Me.chkAutoTitle.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAutoTitle.Name = "chkAutoTitle"
        Me.chkAutoTitle.Size = New System.Drawing.Size(313, 19)
        Me.chkAutoTitle.TabIndex = 26
        Me.chkAutoTitle.Text = "データ新規作成時に自動的にタイトルを挿入する"
        Me.chkAutoTitle.UseVisualStyleBackColor = True
        Me.chkAutoTitle.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4)
        Me.TabPage2.Size = New System.Drawing.Size(656, 428)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "リモート"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.cmdTeamViewer)
        Me.Panel3.Controls.Add(Me.cmdAnySupport)
        Me.Panel3.Controls.Add(Me.Label32)
        Me.Panel3.Controls.Add(Me.Label31)
        Me.Panel3.Location = New System.Drawing.Point(11, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(352, 84)
        Me.Panel3.TabIndex = 1
        '
        'cmdTeamViewer
        '
        Me.cmdTeamViewer.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdTeamViewer.Location = New System.Drawing.Point(110, 36)
        Me.cmdTeamViewer.Name = "cmdTeamViewer"
        Me.cmdTeamViewer.Size = New System.Drawing.Size(98, 30)
        Me.cmdTeamViewer.TabIndex = 40
        Me.cmdTeamViewer.Text = "TeamViewer"
        Me.cmdTeamViewer.UseVisualStyleBackColor = True
        Me.cmdTeamViewer.Visible = False
        '
        'cmdAnySupport
        '
        Me.cmdAnySupport.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdAnySupport.Location = New System.Drawing.Point(11, 36)
        Me.cmdAnySupport.Name = "cmdAnySupport"
        Me.cmdAnySupport.Size = New System.Drawing.Size(98, 30)
        Me.cmdAnySupport.TabIndex = 39
        Me.cmdAnySupport.Text = "AnySupport"
        Me.cmdAnySupport.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Blue
        Me.Label32.Location = New System.Drawing.Point(96, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(249, 30)
        Me.Label32.TabIndex = 38
        Me.Label32.Text = "サポートの指示に従って選択してください。"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(90, 22)
        Me.Label31.TabIndex = 5
        Me.Label31.Text = "リモート接続"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label4)
        Me.TabPage4.Controls.Add(Me.txtBackUpFolder)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.cmdBackUpPath)
        Me.TabPage4.Controls.Add(Me.txtBackUpPath)
        Me.TabPage4.Controls.Add(Me.Label5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(656, 428)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "バックアップ設定"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(372, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 15)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "）"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBackUpFolder
        '
        Me.txtBackUpFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBackUpFolder.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBackUpFolder.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBackUpFolder.Location = New System.Drawing.Point(232, 112)
        Me.txtBackUpFolder.MaxLength = 255
        Me.txtBackUpFolder.Name = "txtBackUpFolder"
        Me.txtBackUpFolder.ReadOnly = True
        Me.txtBackUpFolder.Size = New System.Drawing.Size(140, 22)
        Me.txtBackUpFolder.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(124, 115)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 15)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "（共有フォルダ名："
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(11, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(795, 71)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "データのバックアップの設定を行います。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※バックアップをネットワーク先に行う場合は、予めネットワーク先ＰＣのＣドライブ直下に共有フォル" &
    "ダ（フルアクセス）" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　を作成・設定を行い、データの書き込み、読み込みが行える状態にしておいて" &
    "ください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "　例えば「バックアップ」というフォルダを共有フォルダとする場合、「C:\バック" &
    "アップ」となるように作成します。"
        '
        'cmdBackUpPath
        '
        Me.cmdBackUpPath.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBackUpPath.Location = New System.Drawing.Point(592, 80)
        Me.cmdBackUpPath.Name = "cmdBackUpPath"
        Me.cmdBackUpPath.Size = New System.Drawing.Size(30, 30)
        Me.cmdBackUpPath.TabIndex = 13
        Me.cmdBackUpPath.Text = "･･･"
        Me.cmdBackUpPath.UseVisualStyleBackColor = True
        '
        'txtBackUpPath
        '
        Me.txtBackUpPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtBackUpPath.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBackUpPath.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBackUpPath.Location = New System.Drawing.Point(124, 84)
        Me.txtBackUpPath.MaxLength = 255
        Me.txtBackUpPath.Name = "txtBackUpPath"
        Me.txtBackUpPath.ReadOnly = True
        Me.txtBackUpPath.Size = New System.Drawing.Size(462, 22)
        Me.txtBackUpPath.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 22)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "バックアップ先"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.Panel1)
        Me.TabPage5.Controls.Add(Me.Panel4)
        Me.TabPage5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(656, 428)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "関連ファイルパス"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(259, 388)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(396, 22)
        Me.Label39.TabIndex = 13
        Me.Label39.Text = "※これらのデータはシステム管理者以外は変更しないでください。"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.lblMessage)
        Me.Panel1.Controls.Add(Me.optChild)
        Me.Panel1.Controls.Add(Me.optParent)
        Me.Panel1.Controls.Add(Me.optStandAlone)
        Me.Panel1.Controls.Add(Me.btnSetNetwork)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.txtDBConStr)
        Me.Panel1.Controls.Add(Me.lblDBConStr)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(6, 207)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(643, 167)
        Me.Panel1.TabIndex = 12
        '
        'lblMessage
        '
        Me.lblMessage.ForeColor = System.Drawing.Color.Blue
        Me.lblMessage.Location = New System.Drawing.Point(457, 72)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(185, 78)
        Me.lblMessage.TabIndex = 11
        Me.lblMessage.Text = "メッセージエリア"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optChild
        '
        Me.optChild.AutoSize = True
        Me.optChild.Location = New System.Drawing.Point(11, 102)
        Me.optChild.Name = "optChild"
        Me.optChild.Size = New System.Drawing.Size(196, 19)
        Me.optChild.TabIndex = 4
        Me.optChild.TabStop = True
        Me.optChild.Text = "パソコンを子機として使用する"
        Me.optChild.UseVisualStyleBackColor = True
        '
        'optParent
        '
        Me.optParent.AutoSize = True
        Me.optParent.Location = New System.Drawing.Point(11, 72)
        Me.optParent.Name = "optParent"
        Me.optParent.Size = New System.Drawing.Size(196, 19)
        Me.optParent.TabIndex = 2
        Me.optParent.TabStop = True
        Me.optParent.Text = "パソコンを親機として使用する"
        Me.optParent.UseVisualStyleBackColor = True
        '
        'optStandAlone
        '
        Me.optStandAlone.AutoSize = True
        Me.optStandAlone.Location = New System.Drawing.Point(11, 42)
        Me.optStandAlone.Name = "optStandAlone"
        Me.optStandAlone.Size = New System.Drawing.Size(243, 19)
        Me.optStandAlone.TabIndex = 1
        Me.optStandAlone.TabStop = True
        Me.optStandAlone.Text = "１台のパソコンのみで使用する（通常）"
        Me.optStandAlone.UseVisualStyleBackColor = True
        '
        'btnSetNetwork
        '
        Me.btnSetNetwork.Location = New System.Drawing.Point(249, 72)
        Me.btnSetNetwork.Name = "btnSetNetwork"
        Me.btnSetNetwork.Size = New System.Drawing.Size(200, 30)
        Me.btnSetNetwork.TabIndex = 3
        Me.btnSetNetwork.Text = "データ共有自動設定"
        Me.btnSetNetwork.UseVisualStyleBackColor = True
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(166, 22)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "複数台利用時の設定"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDBConStr
        '
        Me.txtDBConStr.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDBConStr.Location = New System.Drawing.Point(314, 102)
        Me.txtDBConStr.MaxLength = 255
        Me.txtDBConStr.Name = "txtDBConStr"
        Me.txtDBConStr.Size = New System.Drawing.Size(133, 22)
        Me.txtDBConStr.TabIndex = 5
        '
        'lblDBConStr
        '
        Me.lblDBConStr.Location = New System.Drawing.Point(249, 102)
        Me.lblDBConStr.Name = "lblDBConStr"
        Me.lblDBConStr.Size = New System.Drawing.Size(67, 22)
        Me.lblDBConStr.TabIndex = 4
        Me.lblDBConStr.Text = "サーバ名："
        Me.lblDBConStr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtPathKeishinData)
        Me.Panel4.Controls.Add(Me.txtPathZaimuData)
        Me.Panel4.Controls.Add(Me.cmdPathFormPrtExcel)
        Me.Panel4.Controls.Add(Me.txtPathFormPrtExcel)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.cmdPathFormFileUser)
        Me.Panel4.Controls.Add(Me.txtPathFormFileUser)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.lblKeisin3Path)
        Me.Panel4.Controls.Add(Me.lblZaimu3Path)
        Me.Panel4.Controls.Add(Me.cmdPathKeishinData)
        Me.Panel4.Controls.Add(Me.cmdPathZaimuData)
        Me.Panel4.Controls.Add(Me.cmdPathFormFile)
        Me.Panel4.Controls.Add(Me.txtPathFormFile)
        Me.Panel4.Controls.Add(Me.Label48)
        Me.Panel4.Controls.Add(Me.Label49)
        Me.Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel4.Location = New System.Drawing.Point(6, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(643, 190)
        Me.Panel4.TabIndex = 11
        '
        'txtPathKeishinData
        '
        Me.txtPathKeishinData.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPathKeishinData.Location = New System.Drawing.Point(131, 144)
        Me.txtPathKeishinData.MaxLength = 255
        Me.txtPathKeishinData.Name = "txtPathKeishinData"
        Me.txtPathKeishinData.Size = New System.Drawing.Size(462, 22)
        Me.txtPathKeishinData.TabIndex = 9
        Me.txtPathKeishinData.Visible = False
        '
        'txtPathZaimuData
        '
        Me.txtPathZaimuData.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPathZaimuData.Location = New System.Drawing.Point(131, 113)
        Me.txtPathZaimuData.MaxLength = 255
        Me.txtPathZaimuData.Name = "txtPathZaimuData"
        Me.txtPathZaimuData.Size = New System.Drawing.Size(462, 22)
        Me.txtPathZaimuData.TabIndex = 7
        Me.txtPathZaimuData.Visible = False
        '
        'cmdPathFormPrtExcel
        '
        Me.cmdPathFormPrtExcel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPathFormPrtExcel.Location = New System.Drawing.Point(599, 84)
        Me.cmdPathFormPrtExcel.Name = "cmdPathFormPrtExcel"
        Me.cmdPathFormPrtExcel.Size = New System.Drawing.Size(30, 30)
        Me.cmdPathFormPrtExcel.TabIndex = 6
        Me.cmdPathFormPrtExcel.Text = "･･･"
        Me.cmdPathFormPrtExcel.UseVisualStyleBackColor = True
        '
        'txtPathFormPrtExcel
        '
        Me.txtPathFormPrtExcel.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPathFormPrtExcel.Location = New System.Drawing.Point(131, 86)
        Me.txtPathFormPrtExcel.MaxLength = 255
        Me.txtPathFormPrtExcel.Name = "txtPathFormPrtExcel"
        Me.txtPathFormPrtExcel.Size = New System.Drawing.Size(462, 22)
        Me.txtPathFormPrtExcel.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(11, 84)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(124, 22)
        Me.Label26.TabIndex = 46
        Me.Label26.Text = "保存済み帳票パス"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdPathFormFileUser
        '
        Me.cmdPathFormFileUser.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPathFormFileUser.Location = New System.Drawing.Point(599, 56)
        Me.cmdPathFormFileUser.Name = "cmdPathFormFileUser"
        Me.cmdPathFormFileUser.Size = New System.Drawing.Size(30, 30)
        Me.cmdPathFormFileUser.TabIndex = 4
        Me.cmdPathFormFileUser.Text = "･･･"
        Me.cmdPathFormFileUser.UseVisualStyleBackColor = True
        '
        'txtPathFormFileUser
        '
        Me.txtPathFormFileUser.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPathFormFileUser.Location = New System.Drawing.Point(131, 58)
        Me.txtPathFormFileUser.MaxLength = 255
        Me.txtPathFormFileUser.Name = "txtPathFormFileUser"
        Me.txtPathFormFileUser.Size = New System.Drawing.Size(462, 22)
        Me.txtPathFormFileUser.TabIndex = 3
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(11, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(110, 22)
        Me.Label25.TabIndex = 43
        Me.Label25.Text = "ユーザー様式パス"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblKeisin3Path
        '
        Me.lblKeisin3Path.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblKeisin3Path.Location = New System.Drawing.Point(11, 142)
        Me.lblKeisin3Path.Name = "lblKeisin3Path"
        Me.lblKeisin3Path.Size = New System.Drawing.Size(331, 22)
        Me.lblKeisin3Path.TabIndex = 42
        Me.lblKeisin3Path.Text = "経審データパス"
        Me.lblKeisin3Path.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblKeisin3Path.Visible = False
        '
        'lblZaimu3Path
        '
        Me.lblZaimu3Path.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblZaimu3Path.Location = New System.Drawing.Point(11, 113)
        Me.lblZaimu3Path.Name = "lblZaimu3Path"
        Me.lblZaimu3Path.Size = New System.Drawing.Size(331, 22)
        Me.lblZaimu3Path.TabIndex = 41
        Me.lblZaimu3Path.Text = "財務データパス"
        Me.lblZaimu3Path.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblZaimu3Path.Visible = False
        '
        'cmdPathKeishinData
        '
        Me.cmdPathKeishinData.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPathKeishinData.Location = New System.Drawing.Point(599, 144)
        Me.cmdPathKeishinData.Name = "cmdPathKeishinData"
        Me.cmdPathKeishinData.Size = New System.Drawing.Size(30, 30)
        Me.cmdPathKeishinData.TabIndex = 10
        Me.cmdPathKeishinData.Text = "･･･"
        Me.cmdPathKeishinData.UseVisualStyleBackColor = True
        Me.cmdPathKeishinData.Visible = False
        '
        'cmdPathZaimuData
        '
        Me.cmdPathZaimuData.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPathZaimuData.Location = New System.Drawing.Point(599, 113)
        Me.cmdPathZaimuData.Name = "cmdPathZaimuData"
        Me.cmdPathZaimuData.Size = New System.Drawing.Size(30, 30)
        Me.cmdPathZaimuData.TabIndex = 8
        Me.cmdPathZaimuData.Text = "･･･"
        Me.cmdPathZaimuData.UseVisualStyleBackColor = True
        Me.cmdPathZaimuData.Visible = False
        '
        'cmdPathFormFile
        '
        Me.cmdPathFormFile.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPathFormFile.Location = New System.Drawing.Point(599, 28)
        Me.cmdPathFormFile.Name = "cmdPathFormFile"
        Me.cmdPathFormFile.Size = New System.Drawing.Size(30, 30)
        Me.cmdPathFormFile.TabIndex = 2
        Me.cmdPathFormFile.Text = "･･･"
        Me.cmdPathFormFile.UseVisualStyleBackColor = True
        '
        'txtPathFormFile
        '
        Me.txtPathFormFile.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPathFormFile.Location = New System.Drawing.Point(131, 30)
        Me.txtPathFormFile.MaxLength = 255
        Me.txtPathFormFile.Name = "txtPathFormFile"
        Me.txtPathFormFile.Size = New System.Drawing.Size(462, 22)
        Me.txtPathFormFile.TabIndex = 1
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label48.Location = New System.Drawing.Point(11, 28)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(110, 22)
        Me.Label48.TabIndex = 1
        Me.Label48.Text = "様式パス"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(166, 22)
        Me.Label49.TabIndex = 0
        Me.Label49.Text = "関連ファイルのパス"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblUraMenu)
        Me.TabPage3.Controls.Add(Me.txtLicense4)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.txtLicense3)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.txtLicense2)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.txtLicense1)
        Me.TabPage3.Controls.Add(Me.lblLicense)
        Me.TabPage3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(656, 428)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "ライセンスキー登録"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'txtLicense4
        '
        Me.txtLicense4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLicense4.Location = New System.Drawing.Point(428, 6)
        Me.txtLicense4.MaxLength = 4
        Me.txtLicense4.Name = "txtLicense4"
        Me.txtLicense4.Size = New System.Drawing.Size(76, 22)
        Me.txtLicense4.TabIndex = 49
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(400, 10)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 15)
        Me.Label20.TabIndex = 48
        Me.Label20.Text = "－"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicense3
        '
        Me.txtLicense3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLicense3.Location = New System.Drawing.Point(318, 6)
        Me.txtLicense3.MaxLength = 4
        Me.txtLicense3.Name = "txtLicense3"
        Me.txtLicense3.Size = New System.Drawing.Size(76, 22)
        Me.txtLicense3.TabIndex = 47
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(290, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 15)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "－"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicense2
        '
        Me.txtLicense2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLicense2.Location = New System.Drawing.Point(208, 6)
        Me.txtLicense2.MaxLength = 4
        Me.txtLicense2.Name = "txtLicense2"
        Me.txtLicense2.Size = New System.Drawing.Size(76, 22)
        Me.txtLicense2.TabIndex = 45
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(180, 10)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 15)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "－"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(11, 10)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(86, 15)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "ライセンスキー"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLicense1
        '
        Me.txtLicense1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtLicense1.Location = New System.Drawing.Point(98, 6)
        Me.txtLicense1.MaxLength = 4
        Me.txtLicense1.Name = "txtLicense1"
        Me.txtLicense1.Size = New System.Drawing.Size(76, 22)
        Me.txtLicense1.TabIndex = 42
        '
        'lblLicense
        '
        Me.lblLicense.ForeColor = System.Drawing.Color.Blue
        Me.lblLicense.Location = New System.Drawing.Point(11, 41)
        Me.lblLicense.Name = "lblLicense"
        Me.lblLicense.Size = New System.Drawing.Size(493, 26)
        Me.lblLicense.TabIndex = 50
        Me.lblLicense.Text = "ライセンスキー"
        Me.lblLicense.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabVPN
        '
        Me.TabVPN.Controls.Add(Me.Label29)
        Me.TabVPN.Controls.Add(Me.txtPWD)
        Me.TabVPN.Controls.Add(Me.Label28)
        Me.TabVPN.Controls.Add(Me.txtUID)
        Me.TabVPN.Controls.Add(Me.Label27)
        Me.TabVPN.Controls.Add(Me.txtVpnLicense)
        Me.TabVPN.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabVPN.Location = New System.Drawing.Point(4, 25)
        Me.TabVPN.Name = "TabVPN"
        Me.TabVPN.Padding = New System.Windows.Forms.Padding(3)
        Me.TabVPN.Size = New System.Drawing.Size(656, 428)
        Me.TabVPN.TabIndex = 5
        Me.TabVPN.Text = "VPN"
        Me.TabVPN.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(339, 41)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 15)
        Me.Label29.TabIndex = 46
        Me.Label29.Text = "パスワード"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPWD
        '
        Me.txtPWD.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPWD.Location = New System.Drawing.Point(405, 37)
        Me.txtPWD.MaxLength = 25
        Me.txtPWD.Name = "txtPWD"
        Me.txtPWD.Size = New System.Drawing.Size(146, 22)
        Me.txtPWD.TabIndex = 45
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(115, 42)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(70, 15)
        Me.Label28.TabIndex = 44
        Me.Label28.Text = "ユーザー名"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUID
        '
        Me.txtUID.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUID.Location = New System.Drawing.Point(187, 38)
        Me.txtUID.MaxLength = 25
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(146, 22)
        Me.txtUID.TabIndex = 43
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(11, 10)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(174, 15)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "ＶＰＮサーバー接続認証キー"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtVpnLicense
        '
        Me.txtVpnLicense.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtVpnLicense.Location = New System.Drawing.Point(187, 10)
        Me.txtVpnLicense.MaxLength = 15
        Me.txtVpnLicense.Name = "txtVpnLicense"
        Me.txtVpnLicense.Size = New System.Drawing.Size(146, 22)
        Me.txtVpnLicense.TabIndex = 41
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(474, 477)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 30)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "キャンセル"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblUraMenu
        '
        Me.lblUraMenu.Location = New System.Drawing.Point(594, 0)
        Me.lblUraMenu.Name = "lblUraMenu"
        Me.lblUraMenu.Size = New System.Drawing.Size(59, 46)
        Me.lblUraMenu.TabIndex = 51
        '
        'frmEnv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(687, 511)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.tabEnvInfo)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEnv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "環境設定"
        CType(Me.pibScreenColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEnvInfo.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabVPN.ResumeLayout(False)
        Me.TabVPN.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblComName As Label
    Friend WithEvents txtComName As TextBox
    Friend WithEvents txtUserName As TextBox
    Friend WithEvents lblUserName As Label
    Friend WithEvents txtScreenSize As TextBox
    Friend WithEvents lblScreenSize As Label
    Friend WithEvents txtMemory As TextBox
    Friend WithEvents lblMemory As Label
    Friend WithEvents txtDrive As TextBox
    Friend WithEvents txtBootDBPath As TextBox
    Friend WithEvents lblBootDBPath As Label
    Friend WithEvents txtDBPath As TextBox
    Friend WithEvents lblDBPath As Label
    Friend WithEvents lblYoshikiPath As Label
    Friend WithEvents fbdYoshikiPath As FolderBrowserDialog
    Friend WithEvents txtYoshikiPath As TextBox
    Friend WithEvents cmdYoshiPath As Button
    Friend WithEvents chkCdeBoot As CheckBox
    Friend WithEvents chkFirstBoot As CheckBox
    Friend WithEvents cmdClose As Button
    Friend WithEvents chkDispErr As CheckBox
    Friend WithEvents cdlScreenColor As ColorDialog
    Friend WithEvents Label1 As Label
    Friend WithEvents pibScreenColor As PictureBox
    Friend WithEvents cmdScreenColor As Button
    Friend WithEvents cmdScreenColorDef As Button
    Friend WithEvents chkLoginPass As CheckBox
    Friend WithEvents tabEnvInfo As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Panel3 As Panel
    Friend WithEvents cmdTeamViewer As Button
    Friend WithEvents cmdAnySupport As Button
    Friend WithEvents Label32 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label4 As Label
    Friend WithEvents txtBackUpFolder As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdBackUpPath As Button
    Friend WithEvents txtBackUpPath As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtLicense4 As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents txtLicense3 As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents txtLicense2 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents txtLicense1 As TextBox
    Friend WithEvents lblLicense As Label
    Friend WithEvents chkAutoTitle As CheckBox
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Label39 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblMessage As Label
    Friend WithEvents optChild As RadioButton
    Friend WithEvents optParent As RadioButton
    Friend WithEvents optStandAlone As RadioButton
    Friend WithEvents btnSetNetwork As Button
    Friend WithEvents Label36 As Label
    Friend WithEvents txtDBConStr As TextBox
    Friend WithEvents lblDBConStr As Label
    Friend WithEvents Panel4 As Panel
    Friend WithEvents txtPathKeishinData As TextBox
    Friend WithEvents txtPathZaimuData As TextBox
    Friend WithEvents cmdPathFormPrtExcel As Button
    Friend WithEvents txtPathFormPrtExcel As TextBox
    Friend WithEvents Label26 As Label
    Friend WithEvents cmdPathFormFileUser As Button
    Friend WithEvents txtPathFormFileUser As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents lblKeisin3Path As Label
    Friend WithEvents lblZaimu3Path As Label
    Friend WithEvents cmdPathKeishinData As Button
    Friend WithEvents cmdPathZaimuData As Button
    Friend WithEvents cmdPathFormFile As Button
    Friend WithEvents txtPathFormFile As TextBox
    Friend WithEvents Label48 As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents chkClicksUserEntry As CheckBox
    Friend WithEvents Label11 As Label
    Friend WithEvents txtUpdateSitePW As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents txtUpdateSiteID As TextBox
    Friend WithEvents chkCheckNewVer As CheckBox
    Friend WithEvents Button1 As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents TabVPN As TabPage
    Friend WithEvents Label29 As Label
    Friend WithEvents txtPWD As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents txtUID As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents txtVpnLicense As TextBox
    Friend WithEvents lblDrive As Label
    Friend WithEvents lblUraMenu As Label
End Class
