''' <summary>
''' Lists the current company's no-loan-offer records in a grid, newest first, and handles add,
''' edit, delete and print from that list. On load, Set_AllData_NoLoanOffer fills the shared dataset
''' mdsNoLoanOffer and Set_Bindings then binds its first table to the grid; the order matters
''' because that table only exists after a fill. Each action that can change data refills the same
''' dataset, so the bound grid refreshes in place. Fill and binding failures are reported once
''' through gErrMsg and then raised as NoLoanOfferListException, so callers can close or stop
''' without showing a second message.
''' </summary>
Public Class frmNoLoanOfferList
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase

    Dim mdrv As DataRowView

    '変数
    Dim mdsNoLoanOffer As New DataSet

    ''' <summary>
    ''' The single ? is a positional OleDb placeholder, filled by the one parameter added in
    ''' Set_AllData_NoLoanOffer; the parameter's name plays no part in matching.
    ''' </summary>
    Dim mstrNoLoanOfferSQLSel As String = "SELECT * FROM TB_NoLoanOffer WHERE BelongCompanyCD = ?"
    ''' <summary>
    ''' Appended after the WHERE clause; ID breaks ties between rows with the same AddDate, so the
    ''' order stays stable across reloads.
    ''' </summary>
    Dim mstrNoLoanOfferOrderby As String = " ORDER BY AddDate DESC, ID DESC"

    Private Sub frmNoLoansOfferList_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try

            Set_AllData_NoLoanOffer()

            Set_Bindings()

            ' Rows(0) would throw on an empty grid, so the first row is selected only when there
            ' is one.
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If

            ' Header-click sorting is turned off so the grid keeps the order set by the SQL ORDER
            ' BY.
            For Each clmdgvList As DataGridViewColumn In dgvList.Columns
                clmdgvList.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As NoLoanOfferListException
            Me.Close()

        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - frmNoLoansOfferList_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()

        End Try

    End Sub

    Private Sub frmNoLoansOfferList_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try

            ' Enter moves focus to the next control, as Tab does; setting Handled suppresses the
            ' default Enter handling.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - frmNoLoansOfferList_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try

    End Sub

    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        If dgvList.RowCount > 0 Then Call Go_Form(clsCommon.enmBtnEvent._Edit)
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Call Go_Form(clsCommon.enmBtnEvent._Add)
    End Sub

    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvList.RowCount > 0 Then Call Go_Form(clsCommon.enmBtnEvent._Edit)
    End Sub

    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            If dgvList.RowCount > 0 Then
                If gMsgbox(enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") = True Then
                    ' レコード削除
                    mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_NoLoanOffer")
                    Call Set_AllData_NoLoanOffer()
                End If
            End If
        Catch ex As NoLoanOfferListException
            ' gErrMsg has already reported the error.
        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - cmdDelete_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try


            ' With no rows there is no current ID to print.
            If dgvList.RowCount = 0 Then Exit Sub
            ' One-row parameter table for the print routines; columns "2" and "3" carry the same
            ' two values as Form and DocName, in swapped order.
            Dim cmdParam As New DataTable("table")
            Dim selctParam As DataRow = Nothing
            cmdParam.Columns.Add("Form")
            cmdParam.Columns.Add("DocName")
            ' 予備 --------------------
            cmdParam.Columns.Add("2")
            cmdParam.Columns.Add("3")
            '--------------------------
            selctParam = cmdParam.NewRow

            selctParam.Item("Form") = "Z05"
            selctParam.Item("DocName") = "債権の申出のない証明申請書"

            selctParam.Item("2") = "債権の申出のない証明申請書"
            selctParam.Item("3") = "Z05"


            ' A False result from the option dialog cancels printing; otherwise the current row's
            ' ID is printed.
            If mclsCP.OpenPrintOption(3003, selctParam, True) = False Then Exit Sub
            mclsCP.ExecPrint(selctParam, dgvList.CurrentRow.Cells("ID").Value, "", False, Nothing, 0)

        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - cmdPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#Region "各ボタン押下処理"

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

#End Region

#Region "画面遷移"

    ''' <summary>
    ''' Opens the detail form modally, passing the current row's ID through SelectID only for Edit.
    ''' After it closes, the list is reloaded and the edited row is selected again. For example,
    ''' editing ID 57 reloads the list and selects the row whose ID is 57; for Add, lngID stays 0
    ''' and no row is reselected.
    ''' </summary>
    Private Sub Go_Form(ByVal intBtnEvent As clsCommon.enmBtnEvent)
        Try

            Dim frm As frmNoLoanOffer

            Dim lngID As Long

            frm = New frmNoLoanOffer

            lngID = 0
            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then
                lngID = dgvList.CurrentRow.Cells("ID").Value
                frm.SelectID = lngID
            End If

            frm.btnEvent = intBtnEvent
            frm.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            frm.Dispose()

            Set_AllData_NoLoanOffer()

            If lngID > 0 Then Call Set_SelectDataGridView(lngID)

        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - Go_Form", ex.StackTrace, enmErrMsg.errResumeNext, "")

        End Try
    End Sub

#End Region

#Region "画面情報名設定"

    Private Sub Set_AllData_NoLoanOffer()
        ' *****************************************************************************
        '   機能：全データ登録
        ' *****************************************************************************
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Dim pm As OleDb.OleDbParameter
        Try

            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrNoLoanOfferSQLSel & mstrNoLoanOfferOrderby, cn)

            pm = New OleDb.OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(pm)

            ' Clearing first stops Fill from appending duplicate rows. Clear keeps the same table
            ' object, so the grid's binding stays valid.
            mdsNoLoanOffer.Clear()
            da.Fill(mdsNoLoanOffer)

        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - Set_AllData_NoLoanOffer", ex.StackTrace, enmErrMsg.errStop, "")
            ' Any failure is reported first, then converted to the private exception, so callers
            ' skip their own message.
            Throw New NoLoanOfferListException
        Finally
            ' Runs even on failure. Fill opens and closes the connection itself, so disposing here
            ' is enough.
            cn.Dispose()
            da.Dispose()

        End Try
    End Sub

#End Region

#Region "画面への値設定"

    Private Sub Set_Bindings()
        ' *****************************************************************************
        '   機能：画面に値を設定する
        ' *****************************************************************************
        Try

            ' Only the designer-defined columns appear; each one is mapped to its field by name.
            dgvList.AutoGenerateColumns = False

            dgvList.Columns("Title").DataPropertyName = "Title"
            dgvList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvList.Columns("ID").DataPropertyName = "ID"
            ' Binding to the table itself lets later Clear and Fill calls show up in the grid
            ' without rebinding.
            dgvList.DataSource = mdsNoLoanOffer.Tables(0)

        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - Set_Binding", ex.StackTrace, enmErrMsg.errStop, "")
            Throw New NoLoanOfferListException
        End Try
    End Sub

#End Region

    Private Sub Set_SelectDataGridView(ByVal lngID As Long)
        Try
            ' Scans every row. Each row whose ID matches is selected and made current; if none
            ' match, the selection is left as it is.
            For rowcnt As Integer = 0 To dgvList.RowCount - 1
                If dgvList.Rows(rowcnt).Cells("ID").Value = lngID Then
                    dgvList.Rows(rowcnt).Selected = True
                    dgvList.CurrentCell = dgvList(0, rowcnt)
                End If
            Next
        Catch ex As Exception
            Call gErrMsg("frmNoLoansOfferList - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#Region "例外"


    ''' <summary>
    ''' Private marker exception, thrown only after an error has already been reported.
    ''' </summary>
    Private Class NoLoanOfferListException
        Inherits System.ApplicationException

        '例外を生成する
        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(ByVal message As String, _
                       ByVal innerException As System.Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

#End Region

End Class
