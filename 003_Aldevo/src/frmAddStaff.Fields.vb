' Holds the state and queries for the staff-adding form: helper, database and data-access objects,
' two staff queries, and overrides for validation and disposal. Both queries left-join the
' prefecture master on RegistNumber1, so staff with no matching prefecture still come back, with a
' null PrefNM. The single ? is an OleDb positional parameter that receives the company code.
Imports System.Data.OleDb
Imports VBReport8.CellReport

Partial Public Class frmAddStaff
    Inherits System.Windows.Forms.Form

#Region "定数宣言"

#End Region

#Region "変数"
    'クラスをインスタンス化********************************************************************
    Private mclsCP As New clsCommonProc                             'クラスclsCommonProcをインスタンス化
    Private mclsDB As New clsDatabase                               'クラスclsDatabaseをインスタンス化
    Private da As New OleDbDataAdapter                              'データアダプター
    Private dt As New DataTable                                     'データテーブル
    Private mds As New DataSet                                      '(新)データセット

    'SQL文*************************************************************************************
    Private mstrAddStaffSQL As String = "SELECT TB_STAFFMst.*,T_PrefMst.PrefNM " &
                                   "From TB_STAFFMst " &
                                   "LEFT JOIN T_PrefMst " &
                                   "ON TB_StaffMst.RegistNumber1 = T_PrefMst.PrefCD " &
                                   "WHERE TB_StaffMst.StaffCD > 0 " &
                                   "AND TB_StaffMst.BelongCompanyCD = ?"        'Select文

    ''' <summary>
    ''' Same as mstrAddStaffSQL, but keeps only rows with ApplicantFlag = 1.
    ''' </summary>
    Private mstrAddStaffSQLApp As String = "SELECT TB_STAFFMst.*,T_PrefMst.PrefNM " &
                                   "From TB_STAFFMst " &
                                   "LEFT JOIN T_PrefMst " &
                                   "ON TB_StaffMst.RegistNumber1 = T_PrefMst.PrefCD " &
                                   "WHERE TB_StaffMst.StaffCD > 0 " &
                                   "AND TB_StaffMst.BelongCompanyCD = ? " &
                                   "AND TB_StaffMst.ApplicantFlag = 1"        'Select文


    ''' <summary>
    ''' Starts with a space so it can be appended straight after either query's placeholder; it ends
    ''' at a dot, so a column name must be concatenated after it.
    ''' </summary>
    Private mstrAddStaffSQLOrderby As String = " ORDER BY TB_STAFF."             '並べ替え

    Private mblnLoad As Boolean = True

    'その他************************************************************************************
    Private objCon As New OleDbConnection                           'データベース接続

    Private mintForm As clsCommon.enmForm = clsCommon.enmForm._None          'フォーム区分
#End Region

    'Windows フォーム デザイナーで必要です。

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Mono validates every box before the form closes, where .NET validates only the one being
    ''' left: a city code 0 (stored for none) would refuse every close.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        ' Validate checks only the active control, so the Validating handlers of the other boxes
        ' do not run here.
        Return Validate()
    End Function

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose (disposing True), and
            ' components can be Nothing when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
