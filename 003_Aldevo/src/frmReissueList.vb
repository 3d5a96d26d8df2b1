' Lists the current company's reissue records in a grid and routes the add, edit, delete and print
' actions. On load, Set_AllData_Reissue fills the shared DataSet mdsReissue. Set_Bindings then
' binds the grid to its first table, so it must run second. After a dialog closes or a row is
' deleted, the same DataSet is cleared and refilled, and the bound grid shows the change without
' rebinding. When a helper fails, it shows the error through gErrMsg and then throws
' ReissueListException, which tells the caller to stop or close without a second message.
Imports System.Data.OleDb

Public Class frmReissueList
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase

    Private mdrv As DataRowView

    Private mdsReissue As New DataSet

    ''' <summary>
    ''' OleDb fills the single ? placeholder by position, so the parameter added in
    ''' Set_AllData_Reissue supplies it whatever its name. The ORDER BY puts the newest AddDate
    ''' first, with the higher ID first on ties.
    ''' </summary>
    Private mstrReissueSQLSel As String = "SELECT * FROM TB_Reissue WHERE BelongCompanyCD = ?"
    Private mstrReissueOrderby As String = " ORDER BY AddDate DESC, ID DESC"

    Private Sub frmReissueList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call Set_AllData_Reissue()  '再交付全体データ
            Call Set_Bindings()     '再交付バインド

            ' Rows(0) exists only when the query returned records, so an empty result skips the
            ' selection.
            If dgvList.RowCount > 0 Then
                dgvList.Rows(0).Selected = True
            End If
            ' With sorting disabled, the grid keeps the order given by the SQL ORDER BY.
            For Each Column As DataGridViewColumn In dgvList.Columns
                Column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch evReissue As ReissueListException
            Close()

        Catch ex As Exception
            Call gErrMsg("frmReissueList - frmReissueList_Load", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")

            Close()
        End Try

    End Sub
    Private Sub frmReissueList_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            'エンターキー押下でタブキー押下と同値の処理を行う
            If e.KeyCode = Keys.Enter Then
                ' Marking the key handled and then sending Tab moves focus to the next control.
                e.Handled = True
                SendKeys.Send(vbTab)
            End If

        Catch ex As Exception
            Call gErrMsg("frmReissueList - frmReissueList_KeyDown", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    Private Sub dgvList_DoubleClick(sender As Object, e As EventArgs) Handles dgvList.DoubleClick
        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub
#Region " ボタン・イベント処理部 "
#Region "追加ボタン"
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Call Go_Form(clsCommon.enmBtnEvent._Add)
    End Sub
#End Region
#Region "　編集ボタン"
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        If dgvList.RowCount > 0 Then
            Call Go_Form(clsCommon.enmBtnEvent._Edit)
        End If
    End Sub
#End Region
#Region " 削除ボタン "
    Private Sub cmdDelete_Click(sender As Object, e As EventArgs) Handles cmdDel.Click
        Try
            If dgvList.RowCount > 0 Then
                If gMsgbox(mdlMassage.enmMsgbox.msgQuestion, "削除します。よろしいですか？", "") Then
                    ' Deletes from TB_Reissue by the ID cell of the grid's current row, then
                    ' refills the DataSet so the removed row disappears from the grid.
                    Call mclsCP.Exec_Delete(dgvList.CurrentRow.Cells("ID").Value, "ID", "TB_Reissue")
                    Call Set_AllData_Reissue()
                End If
            End If
        Catch evReissue As ReissueListException
            ' Set_AllData_Reissue has already shown the error.
        Catch ex As Exception
            Call gErrMsg("frmReissueList - cmdDelete_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region
#Region " 印刷ボタン "
    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try

            If dgvList.RowCount = 0 Then
                Exit Sub
            End If

            ' Builds a one-row table that describes the report: form code Z07 and the document
            ' name, repeated in columns "2" and "3". The row goes to the print option dialog, and
            ' ExecPrint runs with the current row's ID only when that dialog returns True.
            Dim dtbDefault As DataTable = New DataTable("table")
            Dim drwNew As DataRow = Nothing

            dtbDefault.Columns.Add("Form")
            dtbDefault.Columns.Add("DocName")
            dtbDefault.Columns.Add("2")
            dtbDefault.Columns.Add("3")

            drwNew = dtbDefault.NewRow()
            drwNew("Form") = "Z07"
            drwNew("DocName") = "宅地建物取引業者免許証再交付申請書"
            drwNew("2") = "宅地建物取引業者免許証再交付申請書"
            drwNew("3") = "Z07"

            If mclsCP.OpenPrintOption(3003, drwNew, True) Then
                Call mclsCP.ExecPrint(drwNew, CLng(dgvList.CurrentRow.Cells("ID").Value), "", False, Nothing, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmReissueList - cmdPrint_Click", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub
#End Region
#Region "フォーム表示制御"
    Private Sub Go_Form(intBtnEvent As clsCommon.enmBtnEvent)
        Try
            Dim objfrmReissue As New frmReissue
            Dim lngID As Long = 0

            ' Only Edit passes an ID. For Add, lngID stays 0, and the reselection below is
            ' skipped.
            If intBtnEvent = clsCommon.enmBtnEvent._Edit Then   '編集ならID
                lngID = CLng(dgvList.CurrentRow.Cells("ID").Value)
                objfrmReissue.SelectID = lngID
            End If
            ''↓ボタンイベントを追加することによりAdd,Edit制御してる
            objfrmReissue.btnEvent = intBtnEvent
            Call objfrmReissue.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            Call objfrmReissue.Dispose()

            ' The refill runs whatever the dialog returned. After editing ID 42, for example, the
            ' row whose ID cell equals 42 is selected again.
            Call Set_AllData_Reissue()
            If lngID > 0 Then
                Call Set_SelectDataGridView(lngID)
            End If

        Catch ex As Exception
            Call gErrMsg("frmReissueList - Go_Form", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#End Region
#Region "Readロジック処理部"

#Region "再交付全体データ"
    Private Sub Set_AllData_Reissue()
        Dim con As New OleDbConnection
        Dim da As New OleDbDataAdapter

        Try
            con.ConnectionString = gstrCon

            da.SelectCommand = New OleDbCommand(mstrReissueSQLSel & mstrReissueOrderby, con)

            Dim prmCompNCD As New OleDbParameter("@CompanyCD", gCompanyInfo.lngCompanyCD)
            da.SelectCommand.Parameters.Add(prmCompNCD)

            ' Clear empties the existing table instead of replacing the DataSet, so the grid bound
            ' to Tables(0) stays bound. On the first load no table exists yet, and Fill creates
            ' it.
            mdsReissue.Clear()

            Call da.Fill(mdsReissue)

        Catch ex As Exception
            Call gErrMsg("frmReissueList - Set_AllData_Reissue", ex.StackTrace, enmErrMsg.errStop, "")
            ' Raised after the message so the caller can stop: Load closes the form, and the
            ' delete handler ignores it.
            Throw New ReissueListException
        Finally
            ' Runs on success and on failure. Fill opens and closes the connection by itself.
            con.Dispose()
            da.Dispose()
        End Try

    End Sub
#End Region

#Region "再交付バインド"
    Private Sub Set_Bindings()
        Try

            ' Keeps only the designer's columns. Each one is mapped to the field of the same name.
            dgvList.AutoGenerateColumns = False

            dgvList.Columns("Title").DataPropertyName = "Title"
            dgvList.Columns("AddDate").DataPropertyName = "AddDate"
            dgvList.Columns("ID").DataPropertyName = "ID"
            dgvList.DataSource = mdsReissue.Tables(0)

        Catch ex As Exception
            Call gErrMsg("frmReissueList - Set_Binding", ex.StackTrace, mdlMassage.enmErrMsg.errStop, "")
            Throw New ReissueListException
        End Try
    End Sub
#End Region

#Region "IDの行を選択する"
    Private Sub Set_SelectDataGridView(ByVal lngID As Long)
        Try
            Dim RowCount As Integer = dgvList.RowCount - 1
            For i As Integer = 0 To RowCount
                ' Every row whose ID equals lngID is selected and made current. If no row matches,
                ' the selection is left as it was.
                If dgvList.Rows(i).Cells("ID").Value = lngID Then
                    dgvList.Rows(i).Selected = True
                    dgvList.CurrentCell = dgvList(0, i)
                End If
            Next
        Catch ex As Exception
            Call gErrMsg("frmReissueList - Set_SelectDataGridView", ex.StackTrace, mdlMassage.enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#End Region

#End Region
#Region "例外処理クラス"
    ''' <summary>
    ''' Used as a marker that the error was already shown. It carries no data beyond an optional
    ''' message and inner exception.
    ''' </summary>
    Private Class ReissueListException
        Inherits ApplicationException

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String,
                       innerException As Exception)
            MyBase.New(message,
                       innerException)
        End Sub
    End Class
#End Region
End Class
