' Holds the form's shared state: helper and database objects, datasets with their views, and the
' SQL text for the company queries, plus disposal of designer components. The query strings carry
' no ordering, so each is meant to be joined with the ORDER BY prefix for the same table.
Partial Public Class frmApplyNetConvert
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer components are released only on an explicit dispose, and only if any
            ' were created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits inside Finally so the base form is still disposed if releasing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。

#Region " Private MemberVariavles "
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mds As New DataSet               '顧客情報DATASET
    '2019.07.27 UPDATE START
    Private mdsApply As New DataSet
    Private mdsApplyOffice As New DataSet
    Private mdsApplyStaff As New DataSet
    Private dvApply As New DataView
    Private dvApplyOffice As New DataView
    Private dvApplyStaff As New DataView
    '2019.07.27 UPDATE END

    '追加 2022.04.19
    'Ctrl+Aの全選択時に、件数が不足する可能性の修正
    Private mdsBulld18 As New DataSet               '顧客情報DATASET

    ''' <summary>
    ''' Selects live companies, meaning a non-zero code, not deleted and not portable; the LEFT JOIN
    ''' keeps companies with no corporate type, leaving ShortNM and CorporateNM null.
    ''' </summary>
    Private mstrCpmpanyInfoSQL As String = "SELECT T_CompanyInfo.*, T_CorporateType.ShortNM, T_CorporateType.CorporateType AS CorporateNM FROM T_CompanyInfo " &
                                             " LEFT JOIN T_CorporateType ON T_CompanyInfo.CorporateType = T_CorporateType.CorporateCD " &
                                             "WHERE T_CompanyInfo.CompanyCD <> 0 AND T_CompanyInfo.DelFlg = 0 AND T_CompanyInfo.PortableFlg = 0"

    '変更 2022.04.21
    Private mstrAldevoCpmpanyInfoSQL As String = "SELECT TB_CompanyInfo.*, TB_UserStaff.UserStaffNM, TB_CorporateType.ShortNM, TB_CorporateType.CorporateType AS CorporateNM FROM TB_CompanyInfo " &
                                                    "INNER JOIN TB_UserStaff ON TB_CompanyInfo.UserStaffCD = TB_UserStaff.UserStaffCD " &
                                                    "LEFT JOIN TB_CorporateType ON TB_CompanyInfo.CorporateType = TB_CorporateType.CorporateCD " &
                                                    "WHERE TB_CompanyInfo.CompanyCD <> 0 AND TB_CompanyInfo.DelFlg = 0 AND TB_CompanyInfo.PortableFlg = 0"

    ''' <summary>
    ''' This ends with the table name and a dot, so a column must be appended: adding CompanyCD
    ''' gives " ORDER BY T_CompanyInfo.CompanyCD".
    ''' </summary>
    Private mstrCpmpanyInfoOrderby As String = " ORDER BY T_CompanyInfo."
    ''' <summary>
    ''' This pairs with the TB_ query, whose INNER JOIN drops companies with no matching UserStaffCD
    ''' row.
    ''' </summary>
    Private mstrAldevoCpmpanyInfoOrderby As String = " ORDER BY TB_CompanyInfo." '変更 2022.04.21
    Private mblnLoad As Boolean = True
    Private mstrCorporateNM As String = String.Empty
    Private mblnAll As Boolean = False
    '終了 2022.04.19
#End Region 'Private MemberVariavles

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
