' A Windows form that lists the paper print forms from TB_Doc, preselects the ones that match a
' notification, and prints the rows the user selects. On load, Set_Doc fills the shared DataSet
' through Set_Data_Doc and binds it to the grid. It then calls Set_DocType, which maps each
' ModType row of TB_NewModModDocSub to a form code and selects the grid row with that Form value.
' The print button puts the selected rows into grid order, asks for print options once through
' clsCommonProc, and prints each row with the same notification ID. PrintDocID must be set before
' the form loads, because loading reads it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports VBReport8

Public Class frmPrintEmployeeChangeNotification
    Inherits System.Windows.Forms.Form
#Region "End Clsss"
    ''' <summary>
    ''' The Load handler catches this type on its own and closes the form without calling gErrMsg.
    ''' </summary>
    Private Class PrtDocListException
        Inherits ApplicationException
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#End Region

    ''' <summary>
    ''' The query is fixed to GroupID 3 and visible rows, ordered by SORT and then Form. Because
    ''' grid sorting is disabled, this order is both the grid order and the print order.
    ''' </summary>
    Private mstrDocSQL As String = "SELECT * FROM TB_Doc WHERE GroupID = " & 3 & " AND Invisible=0 ORDER BY SORT,Form"              'Mod 2018/04/17 for VB6-13    紙印刷の様式のみ表示するように追加
    ''' <summary>
    ''' Set_Data_Doc fills this DataSet and Set_Doc binds its first table. cmdPrint_Click reads the
    ''' rows back through the grid's DataSource.
    ''' </summary>
    Private mdsDoc As DataSet = New DataSet                                                                                                     'Mod 2018/04/17 for VB6-13    紙印刷の様式のみ表示するように追加
    Private mclsCP As clsCommonProc = New clsCommonProc
    Private Const mVisibleColumn As Integer = 4

    Private mblnKyokaGaeFlg As Boolean

    '印刷する届出
    Private mlngPrintDocID As Integer

    '提出部数入力
    Private mintPrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD
    ''' <summary>
    ''' The value set here is the AttachCD filter in Set_DocType and also the ID passed to
    ''' ExecPrint.
    ''' </summary>
    Public WriteOnly Property PrintDocID() As Integer
        Set(ByVal Value As Integer)
            mlngPrintDocID = Value
        End Set
    End Property

    Public WriteOnly Property PrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD
        Set(ByVal Value As clsCommon.enmPrtDocCategoryCD)
            mintPrtDocCategoryCD = Value
        End Set
    End Property

    '==================================================
    ' 処 理 概 要    : フォームロード時の処理
    ' 作 成 日 付    : 2011/01/22
    ' 変 更 履 歴    :
    '==================================================
    Private Sub frmPrintLicenseApplicationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using cls As New clsApplication
            End Using
            Call Set_Doc()
        Catch ex As PrtDocListException
            ' The form closes quietly here, with no error message.
            Me.Close()                          '2018/07/25 for VB6-37
        Catch ex As Exception
            ' Any other failure is reported with errStop before the form closes.
            Call gErrMsg("frmPrintMeiboChangeNotification - " & "frmNewModDocList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()                          '2018/07/25 for VB6-37
        End Try

    End Sub

    '==================================================
    ' 処 理 概 要    : データの取得
    ' 作 成 日 付    : 2011/01/22
    ' 変 更 履 歴    :
    '==================================================
    Private Sub Set_Data_Doc()
        Dim Cn As New OleDb.OleDbConnection
        Dim Da As New OleDb.OleDbDataAdapter

        Try
            Cn.ConnectionString = gstrCon
            Da.SelectCommand = New OleDb.OleDbCommand(mstrDocSQL, Cn)
            ' The DataSet is cleared before Fill so that a reload replaces the rows instead of
            ' appending duplicates. Fill opens and closes the connection itself.
            mdsDoc.Clear()
            Da.Fill(mdsDoc)
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - " & "Set_Data_Doc", ex.StackTrace, enmErrMsg.errStop, "")
        Finally
            ' Both objects are disposed even when Fill fails. If Fill fails on the first load,
            ' mdsDoc has no table, so Tables(0) in Set_Doc throws and that method reports the
            ' error.
            Cn.Dispose()
            Da.Dispose()
        End Try
    End Sub

    '==================================================
    ' 処 理 概 要    : 様式一覧の作成
    ' 作 成 日 付    : 2011/01/22
    ' 変 更 履 歴    :
    '==================================================
    Private Sub Set_Doc()
        Try
            Call Set_Data_Doc()                         'データの取得
            ' The grid uses its designer-defined columns, so extra columns from SELECT * are not
            ' shown.
            dgvList.AutoGenerateColumns = False
            dgvList.DataSource = mdsDoc.Tables(0)       '表示

            ' The row the grid selects after binding is cleared, so only the rows matched by
            ' Set_DocType start out selected.
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = False
            End If

            ' This call must come after binding, because it searches the grid rows.
            Call Set_DocType(mlngPrintDocID)

            ' With sorting disabled, a grid row index always equals its DataTable row index, which
            ' cmdPrint_Click depends on.
            For Each C As DataGridViewColumn In dgvList.Columns
                'ソート機能を削除(様式の順番で並ぶため)
                C.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - " & "Set_Doc", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    '==================================================
    ' 処 理 概 要    : 届出に対応する様式の選択
    ' 作 成 日 付    : 2011/02/01
    ' 変 更 履 歴    : 
    '==================================================
    Private Overloads Sub Set_DocType(ByVal intMainID As Integer)
        Dim dsDocList As New DataSet
        Dim Cn As New OleDb.OleDbConnection
        Dim Da As New OleDb.OleDbDataAdapter
        Dim strForm As String = ""

        Try
            Cn.ConnectionString = gstrCon
            dsDocList.Clear()
            ' OleDb binds "?" by position, so the name "@AttachCD" only labels the parameter.
            Da.SelectCommand = New OleDb.OleDbCommand("SELECT ModType,Yobi5 FROM TB_NewModModDocSub WHERE AttachCD = ? ORDER BY ModType", Cn)
            Da.SelectCommand.Parameters.Add("@AttachCD", OleDb.OleDbType.Integer)
            Da.SelectCommand.Parameters("@AttachCD").Value = intMainID
            Da.Fill(dsDocList)

            For i As Integer = 0 To dsDocList.Tables(0).Rows.Count - 1

                strForm = ""
                ' Each ModType maps to one form code; for example, ModType 4 with Yobi5 2 gives
                ' "B01". A ModType or Yobi5 value that is not listed leaves strForm empty.
                Select Case dsDocList.Tables(0).Rows(i).Item("ModType")
                    '雇入時
                    Case 1, 3
                        strForm = "B01"
                        '喪失時
                    Case 2
                        strForm = "B02"
                        '資格取得時
                    Case 5, 6, 7, 8, 9
                        strForm = "B03"
                        '事業主等控
                    Case 10
                        strForm = "B04"
                        '種類変更時
                    Case 4
                        Select Case dsDocList.Tables(0).Rows(i).Item("Yobi5")
                            Case 1
                                strForm = "B02"
                            Case 2
                                strForm = "B01"
                            Case 3
                                strForm = "B03"
                            Case 4
                                strForm = "B04"
                        End Select
                    Case 41, 42, 43
                        strForm = "B05"
                    Case 21, 22, 23, 24
                        strForm = "C01"
                    Case 31, 32, 33, 34
                        strForm = "D01"
                End Select
                ' The first grid row whose Form equals the code is selected and its Data cell is
                ' set to True. Several ModType rows that map to the same code simply hit that same
                ' row again.
                If dgvList.RowCount > 0 Then
                    For j As Integer = 0 To dgvList.RowCount - 1
                        If dgvList.Rows(j).Cells("Form").Value = strForm Then
                            dgvList.Rows(j).Selected = True
                            dgvList.Rows(j).Cells("Data").Value = True
                            Exit For
                        End If
                    Next
                End If

            Next
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - " & "Set_Doc", ex.StackTrace, enmErrMsg.errStop, "")
        End Try
    End Sub

    '==================================================
    ' 処 理 概 要    : 印刷処理
    ' 作 成 日 付    : 2011/01/22
    ' 変 更 履 歴    :
    '==================================================
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        Dim p() As DataRow
        Dim Row(), i As Integer
        Dim Selcted As Boolean = False

        Try
            '選択された行数を取得し、格納する配列を初期化
            ReDim p(dgvList.SelectedRows.Count - 1)
            ReDim Row(dgvList.SelectedRows.Count - 1)

            Selcted = False

            For i = 0 To dgvList.SelectedRows.Count - 1
                ' SelectedRows follows the order in which the user selected rows, so the indices
                ' are collected and sorted. For example, selecting row 3 and then row 0 gives
                ' {3,0}, which is sorted to {0,3}.
                Row(i) = dgvList.SelectedRows(i).Index
            Next

            '届出一覧の行順序に並び替える
            Array.Sort(Row)
            For i = 0 To dgvList.SelectedRows.Count - 1
                '選択行から様式情報を取得
                p(i) = CType(Me.dgvList.DataSource, DataTable).Rows(Row(i))

                ' The options dialog is shown only for the first selected row, and the later rows
                ' reuse its result. If the dialog returns False, the loop exits and nothing is
                ' printed.
                If Selcted = False Then
                    '印刷オプション入力初回時
                    '提出部数選択画面を表示し、印刷オプション入力
                    Selcted = mclsCP.OpenPrintOption(1, p(i), True)
                    If Selcted = False Then
                        Exit For
                    End If
                End If
                ' Each row is printed with the form's notification ID.
                If Selcted = True Then
                    '印刷データ作成
                    Call mclsCP.ExecPrint(p(i), mlngPrintDocID, "", False, Nothing, 0)
                End If
            Next
        Catch ex As Exception
            ' Print errors are reported with errResumeNext.
            Call gErrMsg("frmPrintMeiboChangeNotification - " & "cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    '==================================================
    ' 処 理 概 要    : 閉じるボタンクリック時の処理.
    ' 作 成 日 付    : 2011/03/14
    ' 変 更 履 歴    : 
    '==================================================
    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - " & "cmdClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
End Class
