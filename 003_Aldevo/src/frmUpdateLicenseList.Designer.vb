<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdateLicenseList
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
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.txtPeriodFrom = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panSearch = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtPeriodTo = New System.Windows.Forms.TextBox()
        Me.mrowUpdateLicense = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.MrowUpdateLicenseList1 = New Aldevo.mrowUpdateLicenseList()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.panSearch.SuspendLayout()
        CType(Me.mrowUpdateLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdPrint.Location = New System.Drawing.Point(873, 559)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(98, 30)
        Me.cmdPrint.TabIndex = 5
        Me.cmdPrint.Text = "印刷（&P）"
        Me.cmdPrint.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdClose.Location = New System.Drawing.Point(772, 559)
        Me.cmdClose.Margin = New System.Windows.Forms.Padding(4)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(98, 30)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Text = "閉じる"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'txtPeriodFrom
        '
        Me.txtPeriodFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodFrom.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPeriodFrom.Location = New System.Drawing.Point(125, 10)
        Me.txtPeriodFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPeriodFrom.MaxLength = 2
        Me.txtPeriodFrom.Name = "txtPeriodFrom"
        Me.txtPeriodFrom.Size = New System.Drawing.Size(167, 22)
        Me.txtPeriodFrom.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Gray
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(11, 9)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 22)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "検索期間"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panSearch
        '
        Me.panSearch.Controls.Add(Me.Label2)
        Me.panSearch.Controls.Add(Me.btnSearch)
        Me.panSearch.Controls.Add(Me.txtPeriodTo)
        Me.panSearch.Controls.Add(Me.txtPeriodFrom)
        Me.panSearch.Controls.Add(Me.Label1)
        Me.panSearch.Location = New System.Drawing.Point(11, 554)
        Me.panSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.panSearch.Name = "panSearch"
        Me.panSearch.Size = New System.Drawing.Size(632, 40)
        Me.panSearch.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(301, 14)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 15)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "～"
        '
        'btnSearch
        '
        Me.btnSearch.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSearch.Location = New System.Drawing.Point(516, 5)
        Me.btnSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(98, 30)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "検索（&S）"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtPeriodTo
        '
        Me.txtPeriodTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPeriodTo.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPeriodTo.Location = New System.Drawing.Point(330, 10)
        Me.txtPeriodTo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPeriodTo.MaxLength = 2
        Me.txtPeriodTo.Name = "txtPeriodTo"
        Me.txtPeriodTo.Size = New System.Drawing.Size(167, 22)
        Me.txtPeriodTo.TabIndex = 3
        '
        'mrowUpdateLicense
        '
        Me.mrowUpdateLicense.AllowUserToAddRows = False
        Me.mrowUpdateLicense.Location = New System.Drawing.Point(11, 41)
        Me.mrowUpdateLicense.Margin = New System.Windows.Forms.Padding(4)
        Me.mrowUpdateLicense.Name = "mrowUpdateLicense"
        Me.mrowUpdateLicense.Size = New System.Drawing.Size(960, 508)
        Me.mrowUpdateLicense.TabIndex = 1
        Me.mrowUpdateLicense.Template = Me.MrowUpdateLicenseList1
        Me.mrowUpdateLicense.Text = "GcMultiRow1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Gray
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(11, 10)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(960, 28)
        Me.Label6.TabIndex = 78
        Me.Label6.Text = "免許更新対象者"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmUpdateLicenseList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(984, 601)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.mrowUpdateLicense)
        Me.Controls.Add(Me.panSearch)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdClose)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdateLicenseList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "免許更新対象者リスト"
        Me.panSearch.ResumeLayout(False)
        Me.panSearch.PerformLayout()
        CType(Me.mrowUpdateLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdPrint As Button
    Friend WithEvents cmdClose As Button
    Friend WithEvents txtPeriodFrom As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents panSearch As Panel
    Friend WithEvents mrowUpdateLicense As GrapeCity.Win.MultiRow.GcMultiRow
    Private WithEvents MrowUpdateLicenseList1 As mrowUpdateLicenseList
    Friend WithEvents btnSearch As Button
    Friend WithEvents txtPeriodTo As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label6 As Label
End Class
