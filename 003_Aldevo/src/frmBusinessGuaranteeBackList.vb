''' <summary>
''' Lists the current company's rows from TB_BusinessGuaranteeBack, newest first, in a grid bound to
''' the single DataSet mdsDeath. Load fills that DataSet before binding the grid to its first table,
''' so Set_AllData must run before Set_Bindings. Add and edit open a modal detail form, then reload
''' the list and, after an edit, reselect the same ID. Delete and print act on the ID in the grid's
''' current row. Load and bind failures show an error and then raise the private exception, which
''' tells Load to close the form.
''' </summary>
Public Class frmBusinessGuaranteeBackList
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mdrv As DataRowView
    ''' <summary>
    ''' Shared by the fill and the grid; it is cleared and refilled in place, so the grid stays
    ''' bound to the same table across reloads.
    ''' </summary>
    Private mdsDeath As New DataSet
    ''' <summary>
    ''' The single positional ? is filled by the company code parameter that Set_AllData adds.
    ''' </summary>
    Private mstrSQLSel As String = "SELECT * FROM TB_BusinessGuaranteeBack WHERE BelongCompanyCD = ?"         'データ検索用SQL
    ''' <summary>
    ''' Appended after the WHERE clause; ID DESC orders rows that share the same AddDate.
    ''' </summary>
    Private mstrOrderby As String = " ORDER BY AddDate DESC, ID DESC"

    ''' <summary>
    ''' 例外定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Class BusinessGuaranteeBackListException
        Inherits System.ApplicationException
        '例外作成()
        Public Sub New()
            MyBase.New()
        End Sub
        '例外作成(String)
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        '例外作成(String, Exception)
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
    ''' <summary>
    ''' Fill comes before binding because Set_Bindings reads mdsDeath.Tables(0), which exists only
    ''' after the first Fill.
    ''' </summary>
    Private Sub frmBusinessGuaranteeBackList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            '全表示
            Set_AllData()

            'DBとのバインディング
            Set_Bindings()

            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If

            'ソート禁止
            For Each clmColumn As DataGridViewColumn In dgvList.Columns
                ' With header sorting off, the grid keeps the order given by mstrOrderby.
                clmColumn.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As BusinessGuaranteeBackListException
            ' The failing method has already shown its error message, so the form only closes
            ' here.
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - frmBusinessGuaranteeBackList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' キーダウン(Enterキーでのフォーカス移動)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmBusinessGuaranteeBackList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter is marked handled and replaced by a Tab keystroke, so it moves focus to the
            ' next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - frmBusinessGuaranteeBackList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' ダブルクリック(編集)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        ' CurrentRow is Nothing on an empty grid, and Go_Form reads it when editing.
        If dgvList.RowCount > 0 Then
            Go_Form(clsCommon.enmBtnEvent._Edit)    '編集フォーム表示
        End If
    End Sub

    ''' <summary>
    ''' 新規作成ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Go_Form(clsCommon.enmBtnEvent._Add)        '新規作成フォーム表示
    End Sub

    ''' <summary>
    ''' 編集ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvList.RowCount > 0 Then
            Go_Form(clsCommon.enmBtnEvent._Edit)    '編集フォーム表示
        End If
    End Sub

    ''' <summary>
    ''' 削除ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            If dgvList.RowCount > 0 Then
                If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") = True Then
                    ' Deletes the row whose ID matches the current grid row, then reloads. No row
                    ' is reselected, because the deleted ID is gone.
                    mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_BusinessGuaranteeBack")   '条件に一致するデータを削除
                    Set_AllData()   '全表示
                End If
            End If
        Catch ex As BusinessGuaranteeBackListException
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 印刷ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            ' An empty grid has no current row ID to print.
            If dgvList.RowCount = 0 Then Exit Sub

            Dim dtCondition As New DataTable("table")
            Dim dr As DataRow = Nothing

            dtCondition.Columns.Add("Form")
            dtCondition.Columns.Add("DocName")
            dtCondition.Columns.Add("2")
            dtCondition.Columns.Add("3")

            dr = dtCondition.NewRow()
            dr("Form") = "Z04"
            dr("DocName") = "営業保証金取戻し公告済届出書"
            dr("2") = "営業保証金取戻し公告済届出書"
            dr("3") = "Z04"

            ' Printing goes ahead only when OpenPrintOption returns True. ExecPrint then receives
            ' the same option row and the current row's ID.
            If mclsCP.OpenPrintOption(3003, dr, True) = True Then
                mclsCP.ExecPrint(dr, CLng(dgvList.CurrentRow.Cells("ID").Value), "", False, Nothing, 0)
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' フォーム表示
    ''' </summary>
    ''' <param name="intBtnEvent">_Add:新規作成 _Edit:編集</param>
    ''' <remarks></remarks>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)

        Try
            Dim clsChild As New frmBusinessGuaranteeBack
            ' Stays 0 for an add, which later skips reselection.
            Dim lngSelectID As Long = 0

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                ' 選択されている行のリストの項目ID
                lngSelectID = CLng(dgvList.CurrentRow.Cells("ID").Value)
                clsChild.SelectID = lngSelectID
            End If

            '新規作成フォーム表示
            clsChild.btnEvent = intBtnEvent
            ' ShowDialog blocks until the child form closes, so the reload below sees whatever it
            ' saved.
            clsChild.ShowDialog()
            clsChild.Dispose()

            '全表示
            Set_AllData()

            ' Zero means there is no row to reselect, as with an add.
            If lngSelectID > 0 Then
                'データグリッドに選択を設定
                Set_SelectDataGridView(lngSelectID)
            End If

        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 一覧に表示するデータを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            cn.ConnectionString = gstrCon
            ' Only the two fixed strings are joined; the company code goes in through the
            ' parameter.
            da.SelectCommand = New OleDb.OleDbCommand(mstrSQLSel & mstrOrderby, cn)
            Dim prm1 As New OleDb.OleDbParameter("@BelongCompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prm1)
            ' Fill adds rows to the existing table, so without Clear every reload would repeat the
            ' list.
            mdsDeath.Clear()
            da.Fill(mdsDeath)

        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - Set_AllData_Death", ex.StackTrace, enmErrMsg.errStop, "")
            ' Thrown after the message has been shown. Load catches it to close the form;
            ' Go_Form's general catch would report it a second time.
            Throw New BusinessGuaranteeBackListException
        Finally
            ' Runs on success and on failure, so the connection and adapter are released either
            ' way.
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' DBとのバインディング
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Bindings()
        Try
            ' With AutoGenerateColumns off, only the designer columns Title, AddDate and ID
            ' appear, each mapped by DataPropertyName.
            dgvList.AutoGenerateColumns = False
            dgvList.Columns("Title").DataPropertyName = "Title"
            dgvList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvList.Columns("ID").DataPropertyName = "ID"
            dgvList.DataSource = mdsDeath.Tables(0)

        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New BusinessGuaranteeBackListException
        End Try
    End Sub

    ''' <summary>
    ''' データグリッドに選択を設定
    ''' </summary>
    ''' <param name="lngID"></param>
    ''' <remarks></remarks>
    Private Sub Set_SelectDataGridView(ByVal lngID As Long)
        Try
            ' Scans every row with no early exit, so if more than one row matches, the last one
            ' becomes current. For example, after editing ID 42, the reload places it by its new
            ' AddDate, and the loop finds the cell holding 42 and selects that row.
            For i As Integer = 0 To dgvList.RowCount - 1
                If dgvList.Rows(i).Cells("ID").Value = lngID Then
                    dgvList.Rows(i).Selected = True
                    ' Making column 0 of the row current moves CurrentRow there, so the edit,
                    ' delete and print buttons act on it next.
                    dgvList.CurrentCell = dgvList(0, i)
                End If
            Next
        Catch ex As Exception
            gErrMsg("frmBusinessGuaranteeBackList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' 戻るボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Closes the list without saving anything; rows change only through the detail form and
        ' the delete button.
        Me.Close()
    End Sub
End Class
