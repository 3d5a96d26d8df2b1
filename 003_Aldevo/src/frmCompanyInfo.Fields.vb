' Holds the shared state and query text for the company information form. It keeps helper and
' database objects, a set of DataSets and one DataTable for the company's related lists, and
' SELECT statements that each take the company code through a single ? placeholder. Several lists
' (trade, mediation, history, assets, business, group) have a pair of datasets, one prefixed mr
' and one prefixed cnt. The constructor builds the designer controls, validation is routed to the
' active control, and disposal releases the designer components before the base form.
Imports System.Data.SqlClient

Imports VB = Microsoft.VisualBasic
Imports CommonConst

Partial Public Class frmCompanyInfo
    Inherits System.Windows.Forms.Form

    '共通クラス
    Private mclsCP As New clsCommonProc
    '共通DBクラス
    Private mclsDB As New clsDatabase
    Private mdsBusiness As New DataSet
    Private mdsBusinessEngineer As New DataSet
    Private mdsOfficeMst As New DataSet
    ''' <summary>
    ''' Unlike its neighbours this is a DataTable, not a DataSet, so it holds one table directly
    ''' rather than a collection of tables.
    ''' </summary>
    Private mdsTender As New DataTable
    Private mdsStaff As New DataSet
    Private mdsStock As New DataSet
    Private mdsBusinessHistory As New DataSet

    ' 仲介実績追加用データセット
    Private mrmdsTrade As New DataSet
    ' 仲介実績追加用データセット
    Private cntmdsTrade As New DataSet
    '仲介情報用データセット
    Private mrmdsMediation As New DataSet
    Private cntmdsMediation As New DataSet
    '経歴用データセット
    Private mrmdsBusinessHistory As New DataSet
    Private cntmdsBusinessHistory As New DataSet
    '資産等記録用データセット
    Private mrmdsAssetRecord As New DataSet
    Private cntmdsAssetRecord As New DataSet
    ' 会社情報追加用データセット
    Private mrmdsBusiness As New DataSet
    '' 会社情報追加用データセット
    Private cntmdsBusiness As New DataSet
    '事業者情報追加用データセット
    Private mrmdsGroup As New DataSet
    '' 事業者情報追加用データセット
    Private cntmdsGroup As New DataSet
    Private mblnLoad As Boolean = True
    Private mds As New DataSet
    Private mdsr As New DataSet
    Private mdb As New DataSet
    Private mdg As New DataSet
    ''' <summary>
    ''' The adapter is created without a command, so a SelectCommand must be assigned before it can
    ''' fill anything.
    ''' </summary>
    Private T_CompanyInfoTableAdapter As New SqlDataAdapter
    ''' <summary>
    ''' The inner join on TB_UserStaff drops any company whose UserStaffCD has no matching staff
    ''' row, while the left join keeps companies with no corporate type and gives them null ShortNM
    ''' and CorporateNM. Code 0, deleted and portable-flagged rows are always excluded.
    ''' </summary>
    Private mstrCampanyInfoSQL As String = "" & "SELECT TB_CompanyInfo.*, TB_UserStaff.UserStaffNM, " & _
        "TB_CorporateType.ShortNM, TB_CorporateType.CorporateType AS CorporateNM " & _
        "FROM TB_CompanyInfo INNER JOIN TB_UserStaff " & _
        "ON TB_CompanyInfo.UserStaffCD = TB_UserStaff.UserStaffCD " & _
        "LEFT JOIN TB_CorporateType ON TB_CompanyInfo.CorporateType = TB_CorporateType.CorporateCD " & _
        "WHERE TB_CompanyInfo.CompanyCD <> 0 " & _
        "AND TB_CompanyInfo.DelFlg = 0 AND TB_CompanyInfo.PortableFlg = 0 " & _
        "AND TB_CompanyInfo.CompanyCD = ?"
    Private mstrBusinessSQL As String = "" & "SELECT TB_Business.* " & _
        "FROM TB_Business " & _
        "WHERE BelongCompanyCD = ?"
    Private mstrGroupSQL As String = "" & "SELECT TB_Group.* " & _
        "FROM TB_Group " & _
        "WHERE BelongCompanyCD = ?"
    ''' <summary>
    ''' Staff code 0 is filtered out. Joining on both OfficeCD and BelongCompanyCD stops an office
    ''' name from another company with the same office code from attaching to a staff row.
    ''' </summary>
    Private mstrStaffSQL As String = "" & "SELECT TB_StaffMst.*, TB_OfficeMst.OfficeNM " & _
        "FROM TB_StaffMst LEFT JOIN TB_OfficeMst " & _
        "ON TB_StaffMst.OfficeCD = TB_OfficeMst.OfficeCD " & _
        "AND TB_StaffMst.BelongCompanyCD = TB_OfficeMst.BelongCompanyCD " & _
        "WHERE TB_StaffMst.StaffCD > 0 " & _
        "AND TB_StaffMst.BelongCompanyCD = ?"
    ''' <summary>
    ''' Offices without a matching director still come back, with a null NM. Office code 0 is
    ''' excluded.
    ''' </summary>
    Private mstrOfficeMstSQL As String = "" & "SELECT TB_OfficeMst.*, TB_StaffMst.NM " & _
        "FROM TB_OfficeMst LEFT JOIN TB_StaffMst " & _
        "ON TB_OfficeMst.DirectorCD = TB_StaffMst.StaffCD " & _
        "AND TB_OfficeMst.BelongCompanyCD = TB_StaffMst.BelongCompanyCD " & _
        "WHERE TB_OfficeMst.OfficeCD > 0 " & _
        "AND TB_OfficeMst.BelongCompanyCD = ?"
    ''' <summary>
    ''' Kept apart from the query text, so it must be appended after any extra WHERE conditions,
    ''' because ORDER BY has to follow them.
    ''' </summary>
    Private mstrOfficeMstOrderby As String = " ORDER BY TB_OfficeMst.OfficeCD"

    ''' <summary>
    ''' Order is a reserved word in SQL, so the column needs brackets. Rows come back in that
    ''' column's sequence.
    ''' </summary>
    Private mstrAddMediationPerformanceSQL As String = "SELECT TB_MediationInfo.* " _
    & "FROM TB_MediationInfo " _
    & "WHERE TB_MediationInfo.BelongCompanyCD > 0 " _
    & "And TB_MediationInfo.BelongCompanyCD = ? ORDER BY [Order]"
    Private mstrTB_STOCKHOLDERSQL As String = "SELECT TB_STOCKHOLDER.* " _
    & "FROM TB_STOCKHOLDER " _
    & "WHERE TB_STOCKHOLDER.BelongCompanyCD > 0 " _
    & "And TB_STOCKHOLDER.BelongCompanyCD = ?"
    Private mstrBusinessHistorySQL As String = "SELECT TB_WORK.* " _
    & "FROM TB_WORK " _
    & "WHERE TB_WORK.BelongCompanyCD > 0 " _
    & "And TB_WORK.BelongCompanyCD = ?"
    Private mstrAddAssetRecordeSQL As String = "SELECT TB_FORTUNE.* " _
    & "FROM TB_FORTUNE " _
    & "WHERE TB_FORTUNE.BelongCompanyCD > 0 " _
    & "And TB_FORTUNE.BelongCompanyCD = ?"
    ''' <summary>
    ''' Has no placeholder and loads every regional bureau row, whatever the company.
    ''' </summary>
    Private mstrRegionalBureauSQL As String = "SELECT T_RegionalBureau.* " _
    & "FROM T_RegionalBureau"

    ' '' 会社情報変更 '' ''
    Private mstrAddTradePerformanceSQL As String = "SELECT TB_Trade_Info.* " _
        & "FROM TB_Trade_Info " _
        & "WHERE TB_Trade_Info.BelongCompanyCD > 0 " _
        & "And TB_Trade_Info.BelongCompanyCD = ? ORDER BY [Order]"
    ' 仲介実績追加用データセット
    Private cntmds As New DataSet

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Mono validates every box before the form closes, where .NET validates only the one being
    ''' left: an empty licence number box, bound to an int column, would refuse the close after a save.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return Validate()
    End Function

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when the designer added no non-control components, so the
            ' check prevents a null call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally means the base form is still disposed even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
