<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintViewer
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
        Me.ViewerControlReport = New AdvanceSoftware.VBReport8.ViewerControl()
        Me.SuspendLayout()
        '
        'ViewerControlReport
        '
        Me.ViewerControlReport.Enabled = False
        Me.ViewerControlReport.Location = New System.Drawing.Point(0, 0)
        Me.ViewerControlReport.Margin = New System.Windows.Forms.Padding(4)
        Me.ViewerControlReport.MinimumSize = New System.Drawing.Size(85, 80)
        Me.ViewerControlReport.Name = "ViewerControlReport"
        Me.ViewerControlReport.ShowReportFrame = AdvanceSoftware.VBReport8.ReportFrame.None
        Me.ViewerControlReport.Size = New System.Drawing.Size(1088, 898)
        Me.ViewerControlReport.TabIndex = 0
        '
        'frmPrintViewer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ClientSize = New System.Drawing.Size(1087, 895)
        Me.Controls.Add(Me.ViewerControlReport)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmPrintViewer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "印刷プレビュー"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ViewerControlReport As AdvanceSoftware.VBReport8.ViewerControl
End Class
