<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAutoUpdate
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
        Me.components = New System.ComponentModel.Container()
        Me.cmdExec = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.GBUpdate = New System.Windows.Forms.GroupBox()
        Me.lblVersionInfo = New System.Windows.Forms.Label()
        Me.rtxtSupport = New System.Windows.Forms.RichTextBox()
        Me.GBLbl = New System.Windows.Forms.GroupBox()
        Me.LblText = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblCon = New System.Windows.Forms.Label()
        Me.GBUpdate.SuspendLayout
        Me.GBLbl.SuspendLayout
        Me.SuspendLayout
        '
        'cmdExec
        '
        Me.cmdExec.Location = New System.Drawing.Point(440, 296)
        Me.cmdExec.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdExec.Name = "cmdExec"
        Me.cmdExec.Size = New System.Drawing.Size(100, 26)
        Me.cmdExec.TabIndex = 2
        Me.cmdExec.Text = "OK"
        Me.cmdExec.UseVisualStyleBackColor = true
        Me.cmdExec.Visible = false
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(336, 296)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(100, 26)
        Me.cmdCancel.TabIndex = 3
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = true
        Me.cmdCancel.Visible = false
        '
        'GBUpdate
        '
        Me.GBUpdate.Controls.Add(Me.lblVersionInfo)
        Me.GBUpdate.Controls.Add(Me.rtxtSupport)
        Me.GBUpdate.Controls.Add(Me.GBLbl)
        Me.GBUpdate.Location = New System.Drawing.Point(11, 6)
        Me.GBUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.GBUpdate.Name = "GBUpdate"
        Me.GBUpdate.Padding = New System.Windows.Forms.Padding(4)
        Me.GBUpdate.Size = New System.Drawing.Size(529, 282)
        Me.GBUpdate.TabIndex = 0
        Me.GBUpdate.TabStop = false
        Me.GBUpdate.Text = "自動更新"
        '
        'lblVersionInfo
        '
        Me.lblVersionInfo.Font = New System.Drawing.Font("MS UI Gothic", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.lblVersionInfo.Location = New System.Drawing.Point(258, 10)
        Me.lblVersionInfo.Name = "lblVersionInfo"
        Me.lblVersionInfo.Size = New System.Drawing.Size(262, 16)
        Me.lblVersionInfo.TabIndex = 2
        Me.lblVersionInfo.Text = "自動更新アプリケーション Version X.XXX"
        Me.lblVersionInfo.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'rtxtSupport
        '
        Me.rtxtSupport.BackColor = System.Drawing.Color.White
        Me.rtxtSupport.Location = New System.Drawing.Point(8, 84)
        Me.rtxtSupport.Name = "rtxtSupport"
        Me.rtxtSupport.ReadOnly = true
        Me.rtxtSupport.Size = New System.Drawing.Size(512, 190)
        Me.rtxtSupport.TabIndex = 1
        Me.rtxtSupport.Text = ""
        '
        'GBLbl
        '
        Me.GBLbl.Controls.Add(Me.LblText)
        Me.GBLbl.Location = New System.Drawing.Point(8, 21)
        Me.GBLbl.Margin = New System.Windows.Forms.Padding(4)
        Me.GBLbl.Name = "GBLbl"
        Me.GBLbl.Padding = New System.Windows.Forms.Padding(4)
        Me.GBLbl.Size = New System.Drawing.Size(512, 58)
        Me.GBLbl.TabIndex = 0
        Me.GBLbl.TabStop = false
        '
        'LblText
        '
        Me.LblText.AutoSize = true
        Me.LblText.Location = New System.Drawing.Point(8, 8)
        Me.LblText.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LblText.Name = "LblText"
        Me.LblText.Size = New System.Drawing.Size(48, 15)
        Me.LblText.TabIndex = 0
        Me.LblText.Text = "Label1"
        '
        'lblCon
        '
        Me.lblCon.AutoSize = true
        Me.lblCon.Location = New System.Drawing.Point(18, 298)
        Me.lblCon.Name = "lblCon"
        Me.lblCon.Size = New System.Drawing.Size(102, 15)
        Me.lblCon.TabIndex = 4
        Me.lblCon.Text = "WEBアップデート"
        '
        'frmAutoUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 332)
        Me.ControlBox = false
        Me.Controls.Add(Me.lblCon)
        Me.Controls.Add(Me.cmdExec)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.GBUpdate)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = true
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmAutoUpdate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "建設業.NET　バージョンアッププログラム"
        Me.GBUpdate.ResumeLayout(false)
        Me.GBLbl.ResumeLayout(false)
        Me.GBLbl.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents cmdExec As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents GBUpdate As System.Windows.Forms.GroupBox
    Friend WithEvents GBLbl As System.Windows.Forms.GroupBox
    Friend WithEvents LblText As System.Windows.Forms.Label
    Friend WithEvents rtxtSupport As System.Windows.Forms.RichTextBox
    Friend WithEvents lblVersionInfo As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblCon As System.Windows.Forms.Label

End Class
