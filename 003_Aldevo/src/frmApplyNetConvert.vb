<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmApplyNetConvert
	Inherits System.Windows.Forms.Form

	'Windows フォーム デザイナーで必要です。
	Private components As System.ComponentModel.IContainer

	''' <summary>
	''' Each control field is declared WithEvents, so a method with a Handles clause for it receives
	''' that control's events, and assigning a different instance to the field moves those handlers
	''' to the new object.
	''' </summary>
	Friend WithEvents radS_Kana62 As RadioButton
	Friend WithEvents radS_Kana12 As RadioButton
	Friend WithEvents radS_Kana52 As RadioButton
	Friend WithEvents radS_Kana02 As RadioButton
	Friend WithEvents radS_Kana91 As RadioButton
	Friend WithEvents radS_Kana41 As RadioButton
	Friend WithEvents radS_Kana81 As RadioButton
	Friend WithEvents radS_Kana31 As RadioButton
	Friend WithEvents radS_Kana71 As RadioButton
	Friend WithEvents radS_Kana21 As RadioButton
	Friend WithEvents radS_Kana61 As RadioButton
	Friend WithEvents radS_Kana11 As RadioButton
	Friend WithEvents radS_Kana51 As RadioButton
	Friend WithEvents radS_Kana01 As RadioButton
	''' <summary>
	''' Friend access lets any code in the same assembly read or change these controls, not only
	''' this form.
	''' </summary>
	Friend WithEvents cmbSort As ComboBox
	Friend WithEvents txtAddress2 As TextBox
	Friend WithEvents txtAddress1 As TextBox
	Friend WithEvents txtShortNM_TRN As TextBox
	Friend WithEvents txtTRNKana As TextBox
	Friend WithEvents txtZipCD As TextBox
	Friend WithEvents txtKessanDate As TextBox
	Friend WithEvents txtTEL As TextBox
	Friend WithEvents lblOfficeClose As Label
	Friend WithEvents txtDaihyouNM As TextBox
	''' <summary>
	''' This check box column is declared as a field, so code can refer to it directly instead of
	''' looking it up by name or index.
	''' </summary>
	Friend WithEvents ExistCorp As DataGridViewCheckBoxColumn
	''' <summary>
	''' The grid column fields follow the same WithEvents rule, so the column object held in each
	''' field is the one whose events reach Handles-clause methods.
	''' </summary>
	Friend WithEvents CompanyCD As DataGridViewTextBoxColumn
	Friend WithEvents TRN As DataGridViewTextBoxColumn
	Friend WithEvents TRNKana As DataGridViewTextBoxColumn
	Friend WithEvents ID As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
	''' <summary>
	''' Renaming any field here also requires updating every Handles clause and reference that uses
	''' it, because WithEvents binding is by field name.
	''' </summary>
	Friend WithEvents cmdAllImport As Button
	Friend WithEvents Label10 As Label
	Friend WithEvents Label11 As Label

End Class
