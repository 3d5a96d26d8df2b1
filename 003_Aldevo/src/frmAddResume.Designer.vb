<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddResume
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

    Friend WithEvents mrowAddResume As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents cmdClose As Button
    Friend WithEvents cmdSaveClose As Button
    Friend WithEvents txtBirthday As TextBox
    Friend WithEvents lblBirthday As Label
    Friend WithEvents txtNM As TextBox
    Friend WithEvents lblNM As Label
    Friend WithEvents txtStaffKana As TextBox
    Friend WithEvents lblStaffKana As Label
    Friend WithEvents txtStaffCD As TextBox
    Friend WithEvents lblStaffCD As Label
    Friend WithEvents txtAddress2 As TextBox
    Friend WithEvents txtAddress1 As TextBox
    Friend WithEvents lblAddress As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents txtRegistNumber3 As TextBox
    Friend WithEvents txtRegistNumber2 As TextBox
    Friend WithEvents txtRegistNumber1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtTEL As TextBox
    Friend WithEvents lblTEl As Label
    Friend WithEvents txtJobTitle As TextBox
    Friend WithEvents lblJobType As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents cmdSort As Button
    Friend WithEvents cmdMenuNo1 As Button
End Class
