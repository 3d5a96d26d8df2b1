<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMenuImport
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
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdCSVImport2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmdApplyNetCov = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdMdbCov = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdBothCov = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmdRepair = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(230, 303)
        Me.Label7.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(463, 40)
        Me.Label7.TabIndex = 61
        Me.Label7.Text = "CSVファイル形式で作成された会社情報、職員情報等を汎用的に取り込みを行います。"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'cmdCSVImport2
        '
        Me.cmdCSVImport2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCSVImport2.Location = New System.Drawing.Point(11, 303)
        Me.cmdCSVImport2.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdCSVImport2.Name = "cmdCSVImport2"
        Me.cmdCSVImport2.Size = New System.Drawing.Size(205, 40)
        Me.cmdCSVImport2.TabIndex = 60
        Me.cmdCSVImport2.Text = "汎用CSV形式データの取り込み" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（&H）"
        Me.cmdCSVImport2.UseVisualStyleBackColor = True
        Me.cmdCSVImport2.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(230, 74)
        Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(475, 40)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "【建設業】.NETからの顧客基本情報データを追加取り込みします。"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdApplyNetCov
        '
        Me.cmdApplyNetCov.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdApplyNetCov.Location = New System.Drawing.Point(11, 74)
        Me.cmdApplyNetCov.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdApplyNetCov.Name = "cmdApplyNetCov"
        Me.cmdApplyNetCov.Size = New System.Drawing.Size(205, 40)
        Me.cmdApplyNetCov.TabIndex = 58
        Me.cmdApplyNetCov.Text = "【建設業】.NETから取り込み"
        Me.cmdApplyNetCov.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(230, 14)
        Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(475, 40)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "許認可プロシリーズ②【宅建業】2000から初回利用時のみデータを取り込みます。"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdMdbCov
        '
        Me.cmdMdbCov.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMdbCov.Location = New System.Drawing.Point(11, 14)
        Me.cmdMdbCov.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdMdbCov.Name = "cmdMdbCov"
        Me.cmdMdbCov.Size = New System.Drawing.Size(205, 40)
        Me.cmdMdbCov.TabIndex = 56
        Me.cmdMdbCov.Text = "【宅建業】2000から取り込み"
        Me.cmdMdbCov.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(230, 253)
        Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(475, 40)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "【宅建業】2000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【建設業】.NET両方のデータを取り込みます。"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'cmdBothCov
        '
        Me.cmdBothCov.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBothCov.Location = New System.Drawing.Point(11, 253)
        Me.cmdBothCov.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdBothCov.Name = "cmdBothCov"
        Me.cmdBothCov.Size = New System.Drawing.Size(205, 40)
        Me.cmdBothCov.TabIndex = 62
        Me.cmdBothCov.Text = "両ソフトをお持ちの方"
        Me.cmdBothCov.UseVisualStyleBackColor = True
        Me.cmdBothCov.Visible = False
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!)
        Me.cmdClose.Location = New System.Drawing.Point(605, 422)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(116, 30)
        Me.cmdClose.TabIndex = 64
        Me.cmdClose.Text = "ﾒｲﾝﾒﾆｭｰへ(&B)"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(230, 354)
        Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(475, 40)
        Me.Label3.TabIndex = 66
        Me.Label3.Text = "サポートセンターから指示があった場合のみ使用してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "【宅建業】2000のデータをご" &
    "用意ください。"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdRepair
        '
        Me.cmdRepair.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdRepair.Location = New System.Drawing.Point(11, 354)
        Me.cmdRepair.Margin = New System.Windows.Forms.Padding(5)
        Me.cmdRepair.Name = "cmdRepair"
        Me.cmdRepair.Size = New System.Drawing.Size(205, 40)
        Me.cmdRepair.TabIndex = 65
        Me.cmdRepair.Text = "データベース修正"
        Me.cmdRepair.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "【宅建業】2000のデータベースを選択してください。"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.Location = New System.Drawing.Point(11, 134)
        Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(710, 107)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "[【建設業】.NETから取り込み]は、【宅建業】.NETに【建設業】.NETの顧客基本情報を追加する場合に実行してください。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "データは同一顧客デ" &
    "ータであっても上書きされません。取り込みを行う度に同一顧客が追加されていきます。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※【宅建業】.NETと【建設業】.NETのデータは同期はされていないため、取" &
    "込後のデータを共有して利用することはできません。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmMenuImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(734, 465)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdRepair)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdBothCov)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdCSVImport2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmdApplyNetCov)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdMdbCov)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenuImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "メニュー：各種データの取り込み"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label7 As Label
    Friend WithEvents cmdCSVImport2 As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents cmdApplyNetCov As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdMdbCov As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents cmdBothCov As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents cmdRepair As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents Label5 As Label
End Class
