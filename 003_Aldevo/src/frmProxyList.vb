''' <summary>
''' Shows the current company's TB_Proxy records in a grid, newest first, and lets the user add,
''' edit, delete and print them. On load, Set_AllData_Proxy fills mdsProxy, and then Set_Bindings
''' binds the grid's designer columns to that DataSet's first table. Each later reload clears and
''' refills the same DataSet, so the binding is set up only once. Add and edit open frmProxy
''' modally, then reload the list, and an edit also reselects the record by ID. When loading or
''' binding fails, the error is shown first and then ProxyListException is thrown; callers catch it
''' to close the form or to carry on quietly.
''' </summary>
Public Class frmProxyList
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Private mdrv As DataRowView
    Private mdsProxy As New DataSet

    ''' <summary>
    ''' The single positional ? is filled by the one parameter that Set_AllData_Proxy adds, so the
    ''' company filter is never built into the SQL text.
    ''' </summary>
    Private mstrProxySQLSel As String = "SELECT * FROM TB_Proxy WHERE CompanyCD = ?"
    ''' <summary>
    ''' ID DESC breaks ties between rows that have the same AddDate, so the order stays stable
    ''' across reloads.
    ''' </summary>
    Private mstrProxyOrderby As String = " ORDER BY AddDate DESC, ID DESC"

#Region " フォームロード "
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmProxyList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loading must come before binding, because Set_Bindings reads mdsProxy.Tables(0), and
        ' that table exists only after Fill has run.
        Try
            '全データ取得
            Set_AllData_Proxy()

            'データセット
            Call Set_Bindings()

            If dgvProxyList.RowCount > 0 Then
                dgvProxyList.Rows(0).Selected = True
            End If

            ' Turning off column sorting keeps the rows in the SQL order.
            For Each column As DataGridViewColumn In dgvProxyList.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As ProxyListException
            ' The error has already been shown by the method that threw, so the form just closes
            ' without a second message.
            Call Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmProxyList - frmProxyList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Call Me.Close()
        End Try
    End Sub
#End Region

#Region " フォーム制御(Esc,Return,Tab) "
    Private Sub frmProxyList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' Enter is marked handled and sent on as Tab, so pressing Enter moves focus to the
            ' next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmProxyList - frmProxyList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " ダブルクリック時の処理 "
    ''' <summary>
    ''' ダブルクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvProxyList.DoubleClick
        ' The row check matters because an edit reads CurrentRow's ID, and there is none in an
        ' empty grid.
        If dgvProxyList.RowCount > 0 Then
            Call Me.Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub
#End Region

#Region " 新規作成ボタン押下時の処理 "
    ''' <summary>
    ''' 新規作成ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Call Me.Go_Form(clsCommon.enmBtnEvent._Add)
    End Sub
#End Region

#Region " 編集ボタン押下時の処理 "
    ''' <summary>
    ''' 編集ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvProxyList.RowCount > 0 Then
            Call Me.Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub
#End Region

#Region " 削除ボタン押下時の処理 "
    ''' <summary>
    ''' 削除ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            If dgvProxyList.RowCount > 0 Then
                ' The delete runs only when the confirmation returns True, and it removes the
                ' record whose ID is in the current row.
                If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") Then
                    mclsCP.Exec_Delete(dgvProxyList.CurrentRow.Cells("ID").Value, "ID", "TB_Proxy")
                    '全データ取得
                    Set_AllData_Proxy()
                End If
            End If
        Catch ex As ProxyListException
            ' Set_AllData_Proxy has already shown the error.
        Catch ex As Exception
            Call gErrMsg("frmProxyList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " 印刷ボタン押下時の処理 "
    ''' <summary>
    ''' 印刷ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            ' Printing needs CurrentRow's ID, so an empty grid ends here.
            If dgvProxyList.RowCount = 0 Then Exit Sub

            ' A one-row table gives the form code and document name, the same pair is stored again
            ' under columns "2" and "3", and only the row itself is passed on.
            Dim dt As New DataTable("table")
            Dim dr As DataRow = Nothing

            dt.Columns.Add("Form")
            dt.Columns.Add("DocName")
            dt.Columns.Add("2")
            dt.Columns.Add("3")

            dr = dt.NewRow
            dr.Item("Form") = "E05"
            dr.Item("DocName") = "委任状"
            dr.Item("2") = "委任状"
            dr.Item("3") = "E05"

            ' ExecPrint runs only if OpenPrintOption returns True, and it prints the currently
            ' selected record's ID.
            If mclsCP.OpenPrintOption(3003, dr, True) Then
                Call mclsCP.ExecPrint(dr, CLng(dgvProxyList.CurrentRow.Cells("ID").Value), "", False, Nothing, 0)
            End If
        Catch ex As Exception
            Call gErrMsg("frmProxyList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " 戻るボタン押下時の処理 "
    ''' <summary>
    ''' 戻るボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Call Me.Close()
    End Sub
#End Region

#Region " フォーム起動 "
    ''' <summary>
    ''' フォーム起動
    ''' </summary>
    ''' <param name="intBtnEvent"></param>
    ''' <remarks></remarks>
    Private Sub Go_Form(intBtnEvent As clsCommon.enmBtnEvent)
        Try
            Dim frm As New frmProxy()
            Dim lngSelectedID As Long
            ' For an add the ID stays 0, so nothing is reselected after the reload.
            lngSelectedID = 0

            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngSelectedID = CLng(dgvProxyList.CurrentRow.Cells("ID").Value)
                frm.SelectID = lngSelectedID
            End If

            frm.btnEvent = intBtnEvent
            ' ShowDialog blocks until frmProxy closes, so the reload below sees its saved changes,
            ' and the modal form is disposed here because closing it does not dispose it.
            frm.ShowDialog()
            frm.Dispose()

            '全データ取得
            Set_AllData_Proxy()

            If lngSelectedID > 0 Then
                Call Set_SelectDataGridView(lngSelectedID)
            End If
        Catch ex As Exception
            Call gErrMsg("frmProxyList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " 全データ取得 "
    ''' <summary>
    ''' 全データ取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData_Proxy()
        ' The connection is never opened directly, because Fill opens a closed connection itself
        ' and closes it again when it is done.
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter

        Try
            cn.ConnectionString = gstrCon

            da.SelectCommand = New OleDb.OleDbCommand(mstrProxySQLSel & mstrProxyOrderby, cn)
            'パラメータを追加
            Dim prmA As New OleDb.OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prmA)

            ' Clearing before Fill replaces the rows instead of adding to them, and it keeps the
            ' same DataTable that the grid is bound to.
            mdsProxy.Clear()
            da.Fill(mdsProxy)

        Catch ex As Exception
            ' The error message is shown here, and the exception tells callers to stop without
            ' showing it again.
            Call gErrMsg("frmProxyList - Set_AllData_Proxy", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New ProxyListException()
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
#End Region

#Region " DataGridViewとTableをBindings "
    ''' <summary>
    ''' DataGridViewとTableをBindings
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_Bindings()
        Try
            dgvProxyList.AutoGenerateColumns = False
            dgvProxyList.Columns("Title").DataPropertyName = "Title"
            dgvProxyList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvProxyList.Columns("ID").DataPropertyName = "ID"
            dgvProxyList.DataSource = mdsProxy.Tables(0)
        Catch ex As Exception
            Call gErrMsg("frmProxyList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New ProxyListException()
        End Try
    End Sub
#End Region

#Region " 登録後の任意の行の選択 "
    ''' <summary>
    ''' 登録後の任意の行の選択
    ''' </summary>
    ''' <param name="lngID"></param>
    ''' <remarks></remarks>
    Private Sub Set_SelectDataGridView(lngID As Long)
        Try
            ' Every row whose ID matches is selected and made current, so CurrentRow follows the
            ' record after a reload; if no row matches, the selection from the reload is kept.
            For i As Integer = 0 To dgvProxyList.RowCount - 1
                If dgvProxyList.Rows(i).Cells("ID").Value = lngID Then
                    dgvProxyList.Rows(i).Selected = True
                    ' Setting CurrentCell to column 0 of the matching row moves CurrentRow, which
                    ' edit, delete and print all read.
                    dgvProxyList.CurrentCell = dgvProxyList(0, i)
                End If
            Next
        Catch ex As Exception
            Call gErrMsg("frmProxyList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region "Exception"
    ''' <summary>
    ''' This private type marks an error that has already been reported, so catch blocks can react
    ''' to it without showing another message.
    ''' </summary>
    Private Class ProxyListException
        Inherits ApplicationException
        Public Sub New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#End Region
End Class
