Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

    'Microsoft Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Declared WithEvents so that methods elsewhere in this partial class can bind to the
    ''' control's events with a Handles clause, while Friend lets other code in the same assembly
    ''' reach each control directly.
    ''' </summary>
    Friend WithEvents cmdSearchStaffMst As Button
    Friend WithEvents txtAddress2 As TextBox
    Friend WithEvents txtAddress1 As TextBox
    Friend WithEvents txtShortNM_TRN As TextBox
    Friend WithEvents txtTRNKana As TextBox
    Friend WithEvents txtZipCD As TextBox
    Friend WithEvents txtKessanDate As TextBox
    Friend WithEvents txtTEL As TextBox
    Friend WithEvents lblOfficeClose As Label
    Friend WithEvents cmdDelete As Button
    Friend WithEvents cmdEdit As Button
    Friend WithEvents cmdAdd As Button
    Friend WithEvents cmdClose As Button
    ''' <summary>
    ''' Reassigning this WithEvents field moves any Handles-bound handlers from the old grid to the
    ''' new one, which matters for the column fields below.
    ''' </summary>
    Friend WithEvents dgvCompanyInfo As DataGridView
    Friend WithEvents txtDaihyouNM As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents txtExpirationDateFrom As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents txtExpirationDateTo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtCorporatePrivate As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents txtLicenseHolders As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents txtLicenseNumber As TextBox
    Friend WithEvents txtLicenseHoldersCD As TextBox
    ''' <summary>
    ''' These grid columns are class fields, so code can reach them by name and not only through the
    ''' grid's Columns collection.
    ''' </summary>
    Friend WithEvents CompanyCD As DataGridViewTextBoxColumn
    Friend WithEvents TRN As DataGridViewTextBoxColumn
    Friend WithEvents TRNKana As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Like every field here, this column is Nothing until something assigns it, so touching it
    ''' earlier raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn

End Class
