' A print form that lists the printable documents of group 2 from TB_Doc, pre-selects the ones
' that match the change records stored for the given ID, and prints the rows the user selects. On
' load, Set_Doc fills mdsDoc through Set_Data_Doc, binds it to dgvList and then calls Set_DocType,
' which maps each record's ModType (and Yobi5) to a Form code and marks the matching grid row.
' PrintDocID has to be set before the form is shown, because Load reads it. cmdPrint_Click sorts
' the selected rows into grid order, opens the print option dialog once and passes each row to
' clsCommonProc.ExecPrint.
Imports Aldevo.mdlPublicDefinition
Imports Aldevo.mdlPublicFunction
Imports Aldevo.mdlPublicVariables
Imports Aldevo.mdlValueCheck
Imports Aldevo.mdlMakeDataTable
Imports Aldevo.mdlMassage
Imports Aldevo.MathTools
Imports VBReport8.CellReport
Imports VBReport8.Document
Imports Aldevo.DataTable.dsDocTable
Imports System.Data.OleDb

Public Class frmPrintMeiboChangeNotification

    '印刷書類SQL格納バッファ
    Private mstrDocSQL As String = "SELECT * FROM TB_Doc WHERE GroupID = " & 2 & " AND Invisible=0 ORDER BY SORT,Form"
    '印刷書類データセット格納バッファ
    Private mdsDoc As New DataSet
    Private mclsCP As New clsCommonProc         'フォームロジック共通印刷処理
    Private Const mVisibleColumn As Integer = 4 '書類一覧でチェックボックスから非表示にする列数（'ID'と'Sort'と'GroupID'と'Form'）
    Private mblnKyokaGaeFlg As Boolean 'True:許可換え False:通常
    Private mlngPrintDocID As Integer '印刷書類ID
    Private mintPrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD '印刷書類一覧カテゴリーCD

    ''' <summary>
    ''' Raised by Set_Doc after the error has already been reported, so Load only closes the form
    ''' and does not show a second message.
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

    ''' <summary>
    ''' Used as the AttachCD key in Set_DocType and passed to every ExecPrint call.
    ''' </summary>
    Public WriteOnly Property PrintDocID As Integer
        Set(ByVal value As Integer)
            mlngPrintDocID = value
        End Set
    End Property

    Public WriteOnly Property PrtDocCategoryCD As clsCommon.enmPrtDocCategoryCD
        Set(value As clsCommon.enmPrtDocCategoryCD)
            mintPrtDocCategoryCD = value
        End Set
    End Property


    ''' <summary>
    ''' ロード時処理.
    ''' </summary>
    Private Sub frmPrintLicenseApplicationForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Try
            'カスタマイズ始まり---------------
            ' ｱﾌﾟﾘｹｰｼｮﾝごと
            Using cls As New clsApplication()

            End Using
            ' A PrtDocListException from Set_Doc ends in a silent Close, since gErrMsg has already
            ' run inside Set_Doc.
            Set_Doc()

        Catch ex As PrtDocListException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmPrintMeiboChangeNotification - frmNewModDocList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    Private Sub Set_Data_Doc()

        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter
        Try
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDbCommand(mstrDocSQL, cn)

            ' Clearing first keeps a repeated load from appending duplicate document rows.
            mdsDoc.Clear()

            da.Fill(mdsDoc)
        Catch ex As Exception
            ' The error is reported but not rethrown, so Set_Doc goes on with whatever mdsDoc
            ' holds.
            gErrMsg("frmPrintMeiboChangeNotification - Set_Data_Doc", ex.StackTrace, enmErrMsg.errStop, "")

        Finally
            cn.Dispose()
            da.Dispose()
        End Try

    End Sub

    Private Sub Set_Doc()

        Try
            Set_Data_Doc()
            'グリッドに書類名一覧をセット
            dgvList.AutoGenerateColumns = False
            dgvList.DataSource = mdsDoc.Tables(0)
            If dgvList.RowCount > 0 Then
                ' Clears the default first-row selection, so that only rows matched by Set_DocType
                ' start out selected.
                dgvList.Rows(0).Selected = False
            End If

            ' Must run after the binding, because it searches the grid rows for Form codes.
            Set_DocType(mlngPrintDocID)

            '印刷書類設定欄の印刷書類一覧からの機能追加の為ソートを無効にする
            Dim column As Windows.Forms.DataGridViewColumn
            ' cmdPrint_Click reads DataTable.Rows by grid row index, so a user sort would make
            ' those indexes point at the wrong documents.
            For Each column In dgvList.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            gErrMsg("frmPrintMeiboChangeNotification - Set_Doc", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New PrtDocListException(ex.Message, ex)
        End Try

    End Sub

    Private Sub Set_DocType(ByVal intMainID As Integer)

        Dim ds As New DataSet
        Dim cn As New OleDbConnection
        Dim da As New OleDbDataAdapter

        Dim strDoc As String = ""
        Try

            cn.ConnectionString = gstrCon
            ds.Clear()
            ' OleDb binds the ? placeholder by position; the name "@AttachCD" is only a label.
            da.SelectCommand = New OleDbCommand("SELECT ModType,Yobi5 FROM TB_NewModModDocSub WHERE AttachCD = ? ORDER BY ModType", cn)
            da.SelectCommand.Parameters.Add("@AttachCD", OleDbType.Integer)
            da.SelectCommand.Parameters("@AttachCD").Value = intMainID
            da.Fill(ds)

            ' Each change record yields one Form code. For example, ModType 7 gives B03, and
            ' ModType 4 with Yobi5 1 gives B02. Several records may give the same code, and
            ' marking that row again changes nothing.
            For i As Integer = 0 To ds.Tables(0).Rows.Count - 1
                strDoc = ""
                Select Case ds.Tables(0).Rows(i)("ModType")
                    Case 1, 3
                        '変更点①印のとき
                        strDoc = "B01"
                    Case 2
                        '変更点②印のとき
                        strDoc = "B02"
                    Case 5, 6, 7, 8, 9
                        '任意継続に関する変更のとき
                        strDoc = "B03"
                    Case 10
                        '子被扶養者に関する変更のとき
                        strDoc = "B04"
                    ' For ModType 4 the code comes from Yobi5, and the order differs from the
                    ' ModType cases: 1 gives B02 and 2 gives B01.
                    Case 4
                        'その他の変更のとき
                        Select Case ds.Tables(0).Rows(i)("Yobi5")
                            Case 1
                                strDoc = "B02"
                            Case 2
                                strDoc = "B01"
                            Case 3
                                strDoc = "B03"
                            Case 4
                                strDoc = "B04"
                        End Select
                    Case 41, 42, 43
                        strDoc = "B05"
                    Case 21, 22, 23, 24
                        strDoc = "C01"
                    Case 31, 32, 33, 34
                        strDoc = "D01"
                End Select

                If dgvList.RowCount > 0 Then
                    For ii = 0 To dgvList.RowCount - 1
                        ' Only the first row with a matching Form is marked; both the selection
                        ' and the Data checkbox are set.
                        If dgvList.Rows(ii).Cells("Form").Value = strDoc Then
                            dgvList.Rows(ii).Selected = True
                            dgvList.Rows(ii).Cells("Data").Value = True
                            Exit For
                        End If
                    Next
                End If


            Next


        Catch ex As Exception
            ' Not rethrown, so the form still opens with whatever rows were marked before the
            ' failure.
            gErrMsg("frmPrintMeiboChangeNotification - Set_Doc", ex.StackTrace, enmErrMsg.errStop, "")
        End Try


    End Sub


    ''' <summary>
    '''  印刷イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click

        Try

            ' Both arrays are sized from the selection count; when nothing is selected they are
            ' empty and the loops do not run.
            Dim rows(dgvList.SelectedRows.Count - 1) As DataRow
            Dim intArr(dgvList.SelectedRows.Count - 1) As Integer
            Dim blnIsCancel As Boolean = False

            Dim i As Integer

            'データグリッドビューで選択されている行のインデックスを配列に格納。
            For i = 0 To dgvList.SelectedRows.Count - 1
                ' SelectedRows is not in display order, so the indexes are sorted next; for
                ' example, indexes 3, 0, 2 become 0, 2, 3.
                intArr(i) = dgvList.SelectedRows(i).Index
            Next

            '印刷帳票名は格納順に印刷されるため、あらかじめソート
            Array.Sort(intArr)

            For i = 0 To dgvList.SelectedRows.Count - 1
                'データグリッドビューの並び順で配列に書類マスタ行を格納。
                'DataRowViewへのDirectCastで例外が発生するケースがあったため、DataSourceから取得
                rows(i) = DirectCast(dgvList.DataSource, System.Data.DataTable).Rows(intArr(i))

                If Not blnIsCancel Then
                    ' The dialog is opened only for the first row. After it returns True,
                    ' blnIsCancel stays True and the dialog is not shown again for the remaining
                    ' rows.
                    blnIsCancel = mclsCP.OpenPrintOption(1, rows(i), True) '印刷条件設定ダイアログ（1=初期選択市町）
                    ' キャンセル時のループは抜ける
                    If blnIsCancel = False Then
                        Exit For
                    End If

                End If

                If blnIsCancel Then
                    ' Every document is printed with the same mlngPrintDocID that was used to
                    ' pre-select the rows.
                    mclsCP.ExecPrint(rows(i), mlngPrintDocID, "", False, Nothing, 0) '印刷処理
                End If

            Next

        Catch ex As Exception
            ' An exception stops the loop at the failing row; rows printed before it are not
            ' undone.
            gErrMsg("frmPrintMeiboChangeNotification - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub


    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmPrintMeiboChangeNotification - cmdClose_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
