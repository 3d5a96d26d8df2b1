<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDateBuilder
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
        Me.txtNen = New System.Windows.Forms.TextBox()
        Me.lstJPEra = New System.Windows.Forms.ListBox()
        Me.lblNen = New System.Windows.Forms.Label()
        Me.lblMon = New System.Windows.Forms.Label()
        Me.txtMon = New System.Windows.Forms.TextBox()
        Me.lblDay = New System.Windows.Forms.Label()
        Me.txtDay = New System.Windows.Forms.TextBox()
        Me.cmdNenPlus = New System.Windows.Forms.Button()
        Me.cmdNenMinus = New System.Windows.Forms.Button()
        Me.cmdMonMinus = New System.Windows.Forms.Button()
        Me.cmdMonPlus = New System.Windows.Forms.Button()
        Me.cmdDayMinus = New System.Windows.Forms.Button()
        Me.cmdDayPlus = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.cmdSetToday = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtNen
        '
        Me.txtNen.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtNen.Location = New System.Drawing.Point(72, 52)
        Me.txtNen.Margin = New System.Windows.Forms.Padding(4)
        Me.txtNen.MaxLength = 2
        Me.txtNen.Name = "txtNen"
        Me.txtNen.Size = New System.Drawing.Size(36, 26)
        Me.txtNen.TabIndex = 1
        Me.txtNen.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lstJPEra
        '
        Me.lstJPEra.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstJPEra.ItemHeight = 19
        Me.lstJPEra.Items.AddRange(New Object() {"令和", "平成", "昭和", "大正", "明治"})
        Me.lstJPEra.Location = New System.Drawing.Point(11, 15)
        Me.lstJPEra.Margin = New System.Windows.Forms.Padding(4)
        Me.lstJPEra.Name = "lstJPEra"
        Me.lstJPEra.Size = New System.Drawing.Size(49, 99)
        Me.lstJPEra.TabIndex = 0
        '
        'lblNen
        '
        Me.lblNen.AutoSize = True
        Me.lblNen.BackColor = System.Drawing.Color.Transparent
        Me.lblNen.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNen.Location = New System.Drawing.Point(109, 56)
        Me.lblNen.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNen.Name = "lblNen"
        Me.lblNen.Size = New System.Drawing.Size(28, 19)
        Me.lblNen.TabIndex = 2
        Me.lblNen.Text = "年"
        '
        'lblMon
        '
        Me.lblMon.AutoSize = True
        Me.lblMon.BackColor = System.Drawing.Color.Transparent
        Me.lblMon.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMon.Location = New System.Drawing.Point(181, 56)
        Me.lblMon.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMon.Name = "lblMon"
        Me.lblMon.Size = New System.Drawing.Size(28, 19)
        Me.lblMon.TabIndex = 6
        Me.lblMon.Text = "月"
        '
        'txtMon
        '
        Me.txtMon.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMon.Location = New System.Drawing.Point(144, 52)
        Me.txtMon.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMon.MaxLength = 2
        Me.txtMon.Name = "txtMon"
        Me.txtMon.Size = New System.Drawing.Size(36, 26)
        Me.txtMon.TabIndex = 5
        Me.txtMon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDay
        '
        Me.lblDay.AutoSize = True
        Me.lblDay.BackColor = System.Drawing.Color.Transparent
        Me.lblDay.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDay.Location = New System.Drawing.Point(253, 56)
        Me.lblDay.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDay.Name = "lblDay"
        Me.lblDay.Size = New System.Drawing.Size(28, 19)
        Me.lblDay.TabIndex = 10
        Me.lblDay.Text = "日"
        '
        'txtDay
        '
        Me.txtDay.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDay.Location = New System.Drawing.Point(216, 52)
        Me.txtDay.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDay.MaxLength = 2
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(36, 26)
        Me.txtDay.TabIndex = 9
        Me.txtDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdNenPlus
        '
        Me.cmdNenPlus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNenPlus.Location = New System.Drawing.Point(72, 15)
        Me.cmdNenPlus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNenPlus.Name = "cmdNenPlus"
        Me.cmdNenPlus.Size = New System.Drawing.Size(37, 30)
        Me.cmdNenPlus.TabIndex = 3
        Me.cmdNenPlus.TabStop = False
        Me.cmdNenPlus.Text = "▲"
        Me.cmdNenPlus.UseVisualStyleBackColor = True
        '
        'cmdNenMinus
        '
        Me.cmdNenMinus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdNenMinus.Location = New System.Drawing.Point(72, 84)
        Me.cmdNenMinus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdNenMinus.Name = "cmdNenMinus"
        Me.cmdNenMinus.Size = New System.Drawing.Size(37, 30)
        Me.cmdNenMinus.TabIndex = 4
        Me.cmdNenMinus.TabStop = False
        Me.cmdNenMinus.Text = "▼"
        Me.cmdNenMinus.UseVisualStyleBackColor = True
        '
        'cmdMonMinus
        '
        Me.cmdMonMinus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMonMinus.Location = New System.Drawing.Point(144, 84)
        Me.cmdMonMinus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMonMinus.Name = "cmdMonMinus"
        Me.cmdMonMinus.Size = New System.Drawing.Size(37, 30)
        Me.cmdMonMinus.TabIndex = 8
        Me.cmdMonMinus.TabStop = False
        Me.cmdMonMinus.Text = "▼"
        Me.cmdMonMinus.UseVisualStyleBackColor = True
        '
        'cmdMonPlus
        '
        Me.cmdMonPlus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdMonPlus.Location = New System.Drawing.Point(144, 15)
        Me.cmdMonPlus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdMonPlus.Name = "cmdMonPlus"
        Me.cmdMonPlus.Size = New System.Drawing.Size(37, 30)
        Me.cmdMonPlus.TabIndex = 7
        Me.cmdMonPlus.TabStop = False
        Me.cmdMonPlus.Text = "▲"
        Me.cmdMonPlus.UseVisualStyleBackColor = True
        '
        'cmdDayMinus
        '
        Me.cmdDayMinus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDayMinus.Location = New System.Drawing.Point(216, 84)
        Me.cmdDayMinus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDayMinus.Name = "cmdDayMinus"
        Me.cmdDayMinus.Size = New System.Drawing.Size(37, 30)
        Me.cmdDayMinus.TabIndex = 12
        Me.cmdDayMinus.TabStop = False
        Me.cmdDayMinus.Text = "▼"
        Me.cmdDayMinus.UseVisualStyleBackColor = True
        '
        'cmdDayPlus
        '
        Me.cmdDayPlus.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdDayPlus.Location = New System.Drawing.Point(216, 15)
        Me.cmdDayPlus.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdDayPlus.Name = "cmdDayPlus"
        Me.cmdDayPlus.Size = New System.Drawing.Size(37, 30)
        Me.cmdDayPlus.TabIndex = 11
        Me.cmdDayPlus.TabStop = False
        Me.cmdDayPlus.Text = "▲"
        Me.cmdDayPlus.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(288, 8)
        Me.cmdOk.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(132, 30)
        Me.cmdOk.TabIndex = 13
        Me.cmdOk.Text = "決定(&C)"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCancel.Location = New System.Drawing.Point(288, 36)
        Me.cmdCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(132, 30)
        Me.cmdCancel.TabIndex = 14
        Me.cmdCancel.Text = "ｷｬﾝｾﾙ"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(288, 64)
        Me.cmdClear.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(132, 30)
        Me.cmdClear.TabIndex = 15
        Me.cmdClear.TabStop = False
        Me.cmdClear.Text = "消去する(&D)"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdSetToday
        '
        Me.cmdSetToday.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSetToday.Location = New System.Drawing.Point(288, 92)
        Me.cmdSetToday.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdSetToday.Name = "cmdSetToday"
        Me.cmdSetToday.Size = New System.Drawing.Size(132, 30)
        Me.cmdSetToday.TabIndex = 16
        Me.cmdSetToday.TabStop = False
        Me.cmdSetToday.Text = "今日の日付"
        Me.cmdSetToday.UseVisualStyleBackColor = True
        '
        'frmDateBuilder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(429, 129)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdSetToday)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdDayMinus)
        Me.Controls.Add(Me.cmdDayPlus)
        Me.Controls.Add(Me.cmdMonMinus)
        Me.Controls.Add(Me.cmdMonPlus)
        Me.Controls.Add(Me.cmdNenMinus)
        Me.Controls.Add(Me.cmdNenPlus)
        Me.Controls.Add(Me.lblDay)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.lblMon)
        Me.Controls.Add(Me.txtMon)
        Me.Controls.Add(Me.lblNen)
        Me.Controls.Add(Me.lstJPEra)
        Me.Controls.Add(Me.txtNen)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDateBuilder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "日付入力ビルダ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNen As System.Windows.Forms.TextBox
    Friend WithEvents lstJPEra As System.Windows.Forms.ListBox
    Friend WithEvents lblNen As System.Windows.Forms.Label
    Friend WithEvents lblMon As System.Windows.Forms.Label
    Friend WithEvents txtMon As System.Windows.Forms.TextBox
    Friend WithEvents lblDay As System.Windows.Forms.Label
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents cmdNenPlus As System.Windows.Forms.Button
    Friend WithEvents cmdNenMinus As System.Windows.Forms.Button
    Friend WithEvents cmdMonMinus As System.Windows.Forms.Button
    Friend WithEvents cmdMonPlus As System.Windows.Forms.Button
    Friend WithEvents cmdDayMinus As System.Windows.Forms.Button
    Friend WithEvents cmdDayPlus As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdSetToday As System.Windows.Forms.Button
End Class
