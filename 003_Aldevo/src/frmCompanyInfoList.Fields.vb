' Holds the state of a company list form: shared helper instances, a dataset, a base company query
' with its sort prefix, a load flag and a corporate name string.
Partial Public Class frmCompanyInfoList
    Inherits System.Windows.Forms.Form

#Region "インスタンス"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
#End Region

    Private mds As New DataSet
    ''' <summary>
    ''' The inner join drops companies whose staff code has no match, while the left join keeps
    ''' companies with no corporate type; rows with company code 0, deleted rows and portable rows
    ''' are filtered out.
    ''' </summary>
    Private mstrCpmpanyInfoSQL As String =
        "SELECT TB_CompanyInfo.*, TB_UserStaff.UserStaffNM, TB_CorporateType.ShortNM, " & _
        "TB_CorporateType.CorporateType AS CorporateNM " & _
        "FROM TB_CompanyInfo " & _
        "INNER JOIN TB_UserStaff ON TB_CompanyInfo.UserStaffCD = TB_UserStaff.UserStaffCD " & _
        "LEFT JOIN TB_CorporateType ON TB_CompanyInfo.CorporateType = TB_CorporateType.CorporateCD " & _
        "WHERE TB_CompanyInfo.CompanyCD <> 0 AND TB_CompanyInfo.DelFlg = 0" & _
        " AND TB_CompanyInfo.PortableFlg = 0"
    ''' <summary>
    ''' Ends at the table prefix, so a column name must be appended, placed after the base query's
    ''' WHERE clause.
    ''' </summary>
    Private mstrCpmpanyInfoOrderby As String = " ORDER BY TB_CompanyInfo."

    Private mblnLoad As Boolean = True
    Private mstrCorporateNM As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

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

End Class
