''' <summary>
''' Lists the database's tables that carry a table-level extended property, one row per table name
''' and property value, sorted by that value, and lets the user open or print the selected table. On
''' load, Set_AllData fills the shared DataSet from the catalog query, and the grid binds to its
''' first table with column sorting turned off. Double-click and the Next button both check the
''' selection, refuse the table T_CIICFS, then call Go_Form, which opens a modal browser form for
''' the chosen table. Printing refuses the same table and shows a print viewer only when a report
''' was produced. A load failure is reported inside Set_AllData and rethrown as the private
''' exception type, which makes the load handler close the form.
''' </summary>
Public Class frmDBBrowserList
#Region "表示用例外クラス定義"
    ''' <summary>
    ''' Separate type so the load handler can tell an already-reported data failure from other
    ''' errors and close the form without showing a second message.
    ''' </summary>
    Private Class DBBrowserListException
        Inherits System.ApplicationException

        Public Sub New()
            MyBase.New()
        End Sub
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class
#End Region
    '情報公開クラス
    Private mclsCP As New clsCommonProc
    '=========2006/10/02
    Private mds As New DataSet
    ''' <summary>
    ''' Stays True until the load handler finishes. Set_AllData reads it to choose errStop rather
    ''' than errResumeNext when reporting a query failure.
    ''' </summary>
    Private mblnLoad As Boolean = True
    '=========2006/10/02
    Private mstrSQL As String = "SELECT t.name AS TABLE_NAME, ep.value AS COMMENT FROM sys.tables t, sys.extended_properties ep WHERE t.object_id = ep.major_id AND ep.minor_id = 0"
    ''' <summary>
    ''' Kept apart from the query text and appended to it in Set_AllData.
    ''' </summary>
    Private mstrOrderby As String = " ORDER BY COMMENT"

    Private Sub frmDBBrowserList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call Set_AllData()
            '2006/10/02 START
            Me.dgvList.AutoGenerateColumns = False
            ' Tables(0) exists only after a successful Fill. If the fill failed, Set_AllData has
            ' already thrown before this line.
            Me.dgvList.DataSource = mds.Tables(0)
            For Each clmTemp As DataGridViewColumn In Me.dgvList.Columns
                clmTemp.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Selects the first row only when the list is not empty.
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If
            '2006/10/02 END
            mblnLoad = False
        Catch ex As DBBrowserListException
            Me.Close()
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmDBBrowserList - frmDBBrowserList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub


    Private Sub frmDBBrowserList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                ' Handled stops the default Enter processing, and the Tab keystroke sent next
                ' moves focus to the next control.
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmDBBrowserList - frmDBBrowserList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    Private Sub dgvList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvList.DoubleClick
        ' Without a current row there is no table name to read.
        If dgvList.CurrentRow Is Nothing Then Exit Sub
        '2006/10/02 START
        '財務諸表テーブルはデータ量が多いため表示しない
        If dgvList.CurrentRow.Cells("TABLE_NAME").Value = "T_CIICFS" Then
            MsgBox("財務諸表テーブルはデータ量が多いため表示できません", , "確認")
            Exit Sub
        End If
        '2006/10/02 END
        Call Go_Form()
    End Sub


    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            If dgvList.RowCount = 0 Then Exit Sub

            If dgvList.CurrentRow.Cells("TABLE_NAME").Value = "T_CIICFS" Then
                MsgBox("財務諸表テーブルはデータ量が多いため印刷できません", , "確認")
                Exit Sub
            End If

            Dim strFile As String = "DBBrowser"
            Dim pd As New clsPrintDocment
            Dim blnRet As Boolean = False

            Dim frm As frmPrintViewer

            Dim rpt As AdvanceSoftware.VBReport8.Document = Nothing
            ' rpt starts as Nothing and is passed to the call, so the result is tested both by the
            ' return value and by whether rpt is still Nothing.
            blnRet = pd.PrintXls_DBTable(rpt, strFile, dgvList.CurrentRow.Cells("TABLE_NAME").Value)

            '印刷実行
            If blnRet And rpt IsNot Nothing Then
                frm = New frmPrintViewer
                ' Spaces in the table name become underscores in the file name info handed to the
                ' viewer, e.g. "A B" becomes "A_B".
                frm.SaveFileNMInfo = CStr(dgvList.CurrentRow.Cells("TABLE_NAME").Value).Replace(" ", "_")
                frm.ReportDocument = rpt
                frm.ShowDialog()
                frm.Dispose()
            Else
                Call gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmDBBrowserList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub


    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        If dgvList.CurrentRow Is Nothing Then Exit Sub
        '2006/10/02 START
        '財務諸表テーブルはデータ量が多いため表示しない
        If dgvList.CurrentRow.Cells("TABLE_NAME").Value = "T_CIICFS" Then
            MsgBox("財務諸表テーブルはデータ量が多いため表示できません", , "確認")
            Exit Sub
        End If
        '2006/10/02 END
        Call Go_Form()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub Set_AllData()
        Dim Con As OleDb.OleDbConnection
        Dim da As OleDb.OleDbDataAdapter

        Con = New OleDb.OleDbConnection
        da = New OleDb.OleDbDataAdapter

        Try
            Con.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrSQL & mstrOrderby, Con)

            ' Empties the DataSet first, so a refill replaces the rows instead of adding to them.
            mds.Clear()
            da.Fill(mds)
            '==========2006/10/02
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmDBBrowserList - Set_AllData", ex.StackTrace, CType(IIf(mblnLoad, enmErrMsg.errStop, enmErrMsg.errResumeNext), enmErrMsg), "")
            ' The message has already been shown, so the load handler catches this type and only
            ' closes the form.
            Throw New DBBrowserListException
        Finally
            ' Runs whether the fill succeeded or failed, releasing the connection and the adapter.
            Con.Dispose()
            da.Dispose()
        End Try
    End Sub

    Private Sub Go_Form()
        Try
            If dgvList.RowCount = 0 Then Exit Sub

            Dim frmDBB As New frmDBBrowser
            Dim strTable As String = CStr(dgvList.CurrentRow.Cells("TABLE_NAME").Value)
            ' Wraps the name in brackets and doubles any closing bracket inside it, so a name like
            ' a]b becomes [a]]b] and stays one identifier.
            frmDBB.SelectCommandText = "SELECT * FROM [" & strTable.Replace("]", "]]") & "]"
            frmDBB.TableName = dgvList.CurrentRow.Cells("TABLE_NAME").Value
            frmDBB.ShowDialog()
            frmDBB.Dispose()
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmDBBrowserList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

End Class
