''' <summary>
''' Shows a grid of the printable documents in group 4 of TB_Doc, pre-selects the ones that match
''' the current record, and prints the rows the user selects. The caller sets PrintDocID before the
''' form loads. Load calls Set_Doc, which fills mdsDoc through Set_Data_Doc, binds it to dgvList,
''' and then calls Set_DocType. Set_DocType reads the ModType rows for that ID from
''' TB_NewModModDocSub and ticks the grid rows whose Form code matches. cmdPrint_Click relies on
''' grid row indexes matching mdsDoc row indexes, so the grid is never sorted.
''' </summary>
Public Class frmPrintChiefChangeNotification

    ''' <summary>
    ''' Load catches this type apart from other exceptions and closes the form without calling
    ''' gErrMsg.
    ''' </summary>
    Private Class PrtDocListException : Inherits System.ApplicationException

        Public Sub New()
            Call MyBase.New
        End Sub

        Public Sub New(ByVal message As String)
            Call MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
            Call MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>
    ''' Selects only the visible documents of group 4, ordered by SORT, so the grid order and the
    ''' print order follow that column.
    ''' </summary>
    Private mstrDocSQL As String = "SELECT * FROM TB_Doc WHERE GroupID = " & 4 & " AND Invisible=0 ORDER BY SORT"   '書類取得用SQL文
    Private mdsDoc As New DataSet                       '書類マスタデータセット
    Private mclsCP As New clsCommonProc
    Private Const mVisibleColumn As Integer = 4         '背景色設定列数
    Private mblnKyokaGaeFlg As Boolean              '許可後作成受験資格該当の場合(true)
    ''' <summary>
    ''' Key of the record being printed. It is used as the AttachCD filter in Set_DocType and passed
    ''' to each ExecPrint call.
    ''' </summary>
    Private mlngPrintDocID As Integer

    Private mintPrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD

    Public WriteOnly Property PrintDocID As Integer
        Set(value As Integer)
            mlngPrintDocID = value
        End Set
    End Property

    Public WriteOnly Property PrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD
        Set(value As clsCommon.enmPrtDocCategoryCD)
            mintPrtDocCategoryCD = value
        End Set
    End Property


    Private Sub frmPrintLicenseApplicationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Using clsCom As New clsApplication
            End Using
            ' 書類一覧の作成
            Call Set_Doc()
        Catch ex As PrtDocListException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - frmNewModDocList_Load", ex.StackTrace, enmErrMsg.errStop)
            Me.Close()
        End Try
    End Sub


    ''' <summary>
    ''' データ用データテーブル作成
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Data_Doc()
        Dim cn As OleDb.OleDbConnection = New OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter = New OleDb.OleDbDataAdapter
        Try
            'コネクションオープン
            cn.ConnectionString = gstrCon
            'データの取得
            da.SelectCommand = New OleDb.OleDbCommand(mstrDocSQL, cn)
            ' Clearing first keeps a repeated load from appending duplicate rows to the dataset.
            mdsDoc.Clear()
            ' Fill opens the closed connection itself and closes it again afterwards, so no
            ' explicit Open is needed.
            da.Fill(mdsDoc)
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - Set_Data_Doc", ex.StackTrace, enmErrMsg.errStop)
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    Private Sub Set_Doc()
        Try
            Call Set_Data_Doc()
            ' With auto-generation off, only the designer's columns are shown, including the
            ' "Form" and "Data" cells that Set_DocType reads by name.
            dgvList.AutoGenerateColumns = False
            dgvList.DataSource = mdsDoc.Tables(0)
            ' 初期選択を外す
            If dgvList.RowCount > 0 Then dgvList.Rows(0).Selected = False
            ' 書類にチェックを付ける
            Call Set_DocType(mlngPrintDocID)
            ' ソート機能を使用不可にする
            For Each dgvc As DataGridViewColumn In dgvList.Columns
                ' Sorting is disabled so that a grid row index keeps pointing at the same
                ' DataTable row, which cmdPrint_Click depends on.
                dgvc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - Set_Doc", ex.StackTrace, enmErrMsg.errStop)
        End Try
    End Sub

    ''' <summary>
    ''' 書類にチェックを付ける
    ''' </summary>
    ''' <param name="intMainID">ファイルコード </param>
    ''' <remarks></remarks>
    Private Sub Set_DocType(ByVal intMainID As Integer)

        Dim ds As New DataSet
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim strForm As String = ""
        Dim varModType As Object

        Try
            'コネクションオープン
            cn.ConnectionString = gstrCon
            ds.Clear()

            'データ取得
            da.SelectCommand = New OleDb.OleDbCommand("SELECT ModType,Yobi5 FROM TB_NewModModDocSub WHERE AttachCD = ? ORDER BY ModType", cn)
            ' OleDb binds parameters by position to the "?" placeholder. The name is only used to
            ' set the value on the next line.
            da.SelectCommand.Parameters.Add("@AttachCD", OleDb.OleDbType.Integer)
            da.SelectCommand.Parameters("@AttachCD").Value = intMainID
            da.Fill(ds)

            ' Each sub row can select at most one grid row. Rows that map to the same form code
            ' just select the same grid row again.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                strForm = ""
                varModType = ds.Tables(0).Rows(i).Item("ModType")
                ' Maps ModType to a form code. For example, ModType 6 gives "B03" and ModType 22
                ' gives "C01".
                If varModType = 1 OrElse varModType = 3 Then
                    '防衛大学校、防衛医科大学校、自衛隊生徒、自衛官の事務員・技術員）採用試験の場合
                    '入校区分(1.防衛大学校課程学生、2.防衛医科大学校課程学生、3.一般陸曹候補生(内部),4.航空学生、5.一般曹候補生(内部))
                    strForm = "B01"
                ElseIf varModType = 2 Then
                    '防衛医科大学校（医学科学生・看護学科学生）採用試験の場合
                    '入校区分(1.防衛大学校課程学生、2.防衛医科大学校課程学生、3.一般陸曹候補生(内部),4.航空学生、5.一般曹候補生(内部))
                    strForm = "B02"
                ElseIf varModType = 5 OrElse varModType = 6 OrElse varModType = 7 OrElse varModType = 8 OrElse varModType = 9 Then
                    '自衛隊生徒の場合	陸、海、空にかかわらず
                    strForm = "B03"
                ElseIf varModType = 10 Then
                    '３等陸士または３等海士の爆発物取扱	
                    strForm = "B04"
                ElseIf varModType = 4 Then
                    '一般曹候補生（内部）・一般試験(2019/04/30以前)・一般試験（前期）・一般試験（後期）
                    '入校区分(1.防衛大学校課程学生、2.防衛医科大学校課程学生、3.一般陸曹候補生(内部),4.航空学生、5.一般曹候補生(内部))
                    varModType = ds.Tables(0).Rows(i).Item("Yobi5")
                    ' For ModType 4 the code comes from Yobi5 instead, reusing varModType. For
                    ' example, Yobi5 = 2 gives "B01", and Yobi5 = 1 gives "B02".
                    If varModType = 1 Then
                        strForm = "B02"
                    ElseIf varModType = 2 Then
                        strForm = "B01"
                    ElseIf varModType = 3 Then
                        strForm = "B03"
                    ElseIf varModType = 4 Then
                        strForm = "B04"
                    End If
                ElseIf varModType = 41 OrElse varModType = 42 OrElse varModType = 43 Then
                    strForm = "B05"
                ElseIf varModType = 21 OrElse varModType = 22 OrElse varModType = 23 OrElse varModType = 24 Then
                    '自衛官候補生	陸、海、空にかかわらず
                    strForm = "C01"
                ElseIf varModType = 31 OrElse varModType = 32 OrElse varModType = 33 OrElse varModType = 34 Then
                    'ジュニア	
                    strForm = "D01"
                End If
                ' データグリッドから該当のデータを検索
                If dgvList.RowCount > 0 Then
                    For intCount As Integer = 0 To dgvList.RowCount - 1
                        ' Only the first grid row with a matching Form value is selected and has
                        ' its Data cell set to True.
                        If dgvList.Rows(intCount).Cells("Form").Value = strForm Then
                            dgvList.Rows(intCount).Selected = True
                            dgvList.Rows(intCount).Cells("Data").Value = True
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - Set_Doc", ex.StackTrace, enmErrMsg.errStop)
        End Try

    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            ' When nothing is selected, the upper bound is -1, so both arrays are empty and
            ' neither loop runs.
            Dim dr(dgvList.SelectedRows.Count - 1) As DataRow
            Dim intListNo(dgvList.SelectedRows.Count - 1) As Integer
            Dim blnOpenFlg As Boolean = False

            ' 選択されている帳票の印刷実行
            For i As Integer = 0 To dgvList.SelectedRows.Count - 1
                '選択行の取得
                intListNo(i) = dgvList.SelectedRows.Item(i).Index
            Next
            ' SelectedRows can be in any order, so the indexes are sorted to print in grid order.
            ' For example, selections 3, 0, 2 print as 0, 2, 3.
            Array.Sort(intListNo)

            '選択行のデータ取得
            For i As Integer = 0 To dgvList.SelectedRows.Count - 1
                ' The grid index is used directly as the DataTable row index. This only works
                ' because sorting is disabled in Set_Doc.
                dr(i) = CType(dgvList.DataSource, DataTable).Rows(intListNo(i))
                '印刷設定画面で初回設定処理
                If blnOpenFlg = False Then
                    ' The print options dialog is opened only once, using the first row. If it
                    ' returns False, the loop stops and nothing is printed.
                    blnOpenFlg = mclsCP.OpenPrintOption(1, dr(i))
                    If blnOpenFlg = False Then Exit For
                End If

                If blnOpenFlg = True Then
                    ' Every later row is printed with the options chosen for the first row.
                    mclsCP.ExecPrint(dr(i), mlngPrintDocID)
                End If

            Next
        Catch ex As Exception
            ' errResumeNext is used here, so after the error is reported the form stays open.
            Call gErrMsg("frmPrintMeiboChangeNotification - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmPrintMeiboChangeNotification - cmdClose_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

End Class
