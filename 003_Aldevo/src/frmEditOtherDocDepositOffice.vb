' Lets the user edit the deposit offices stored in TB_SecurityOffice for one document, whose ID
' must be given through SelectID before the form loads. On load, the document's rows are read
' twice: into mrmds, which the grid binds to and the user edits, and into cntmds, which stays as a
' snapshot of what is stored. The company's offices are read into mdtOfficeMst and bound to the
' office combo of the row template. On save, the grid is compared with the snapshot: rows whose ID
' is in the snapshot are updated, others are inserted with a fresh ID, and stored rows missing
' from the grid are deleted.
Imports System.Data.SqlClient
Imports Aldevo.Extensions
Imports GrapeCity.Win.MultiRow
Public Class frmEditOtherDocDepositOffice
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mds As New DataSet
    Private mrmds As New DataSet
    ''' <summary>
    ''' Snapshot of the document's stored rows as loaded; it is never bound to the grid, so on save
    ''' it tells which IDs already exist in the table.
    ''' </summary>
    Private cntmds As New DataSet
    ''' <summary>
    ''' Office list for the combo cells, also used on save to look up the plain office name of a
    ''' newly added row.
    ''' </summary>
    Private mdtOfficeMst As DataTable
    ''' <summary>
    ''' OleDb binds the ? placeholder by position, so the name given to the parameter in Set_AllData
    ''' does not matter.
    ''' </summary>
    Private mstrDepositSQL As String = "SELECT TB_SecurityOffice.* FROM TB_SecurityOffice WHERE TB_SecurityOffice.DocID = ?"
    Private mlngCompanyCD As Long
    Private mlngSelectID As Long

    Public WriteOnly Property CompanyCDInfo As Long
        Set(ByVal value As Long)
            mlngCompanyCD = value
        End Set
    End Property

    Public WriteOnly Property SelectID As Long
        Set(ByVal value As Long)
            mlngSelectID = value
        End Set
    End Property

    ''' <summary>
    ''' Set_CmbOffice must run before Set_TemplateControl, because the template's combo cell takes
    ''' mdtOfficeMst as its data source.
    ''' </summary>
    Private Sub frmEditOtherDocDepositOffice_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Set_AllData()
            Set_CmbOffice()
            dgvDepositOffice.DataSource = mrmds.Tables(0)
            Set_TemplateControl()
            ' Escape is rebound to CustomCancelAction, so the grid's default Escape handling is
            ' replaced.
            dgvDepositOffice.ShortcutKeyManager.Unregister(Keys.Escape)
            dgvDepositOffice.ShortcutKeyManager.Register(New CustomCancelAction(), Keys.Escape)
            ' Lets the form's KeyDown handler see Enter before the focused control does.
            KeyPreview = True
        Catch ex As EditOtherDocDepositOfficeException
            Me.Close()
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - frmEditOtherDocDepositOffice_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub
    Private Sub Set_AllData()
        Dim mcnDB As New OleDb.OleDbConnection
        Dim mdaDB As New OleDb.OleDbDataAdapter
        Try
            mcnDB.ConnectionString = gstrCon
            mdaDB.SelectCommand = New OleDb.OleDbCommand(mstrDepositSQL, mcnDB)
            Dim prmDocID As New OleDb.OleDbParameter("@DocID", (mlngSelectID))
            mdaDB.SelectCommand.Parameters.Add(prmDocID)
            ' The same query fills both data sets, giving the grid an editable copy and the save
            ' logic an untouched copy of the stored rows; Fill opens and closes the connection
            ' itself.
            mdaDB.Fill(mrmds)
            mdaDB.Fill(cntmds)
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - Set_AllData", ex.StackTrace)
            Throw New EditOtherDocDepositOfficeException()
        Finally
            mcnDB.Dispose()
            mdaDB.Dispose()
        End Try
    End Sub
    Private Sub Set_CmbOffice()
        Dim mcnDB As New OleDb.OleDbConnection
        Dim mdaDB As New OleDb.OleDbDataAdapter
        Dim tmp As DataTable
        Try
            mcnDB.ConnectionString = gstrCon
            ' Clearing first keeps a repeated call from merging a second copy of the office rows
            ' into the table.
            mds.Clear()
            ' NM is what the combo shows: the office name, four spaces, then Address1 in brackets.
            mdaDB.SelectCommand = New OleDb.OleDbCommand("SELECT OfficeCD,OfficeNM,OfficeNM + '    (' + Address1 + ')' AS NM FROM TB_OfficeMst WHERE BelongCompanyCD = ?", mcnDB)
            Dim prmOfficeCD As New OleDb.OleDbParameter("@BelongCompanyCD", (gCompanyInfo.lngCompanyCD))
            mdaDB.SelectCommand.Parameters.Add(prmOfficeCD)
            mdaDB.Fill(mds)
            tmp = mds.Tables(0)
            mdtOfficeMst = tmp
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - Set_CmbOffice", ex.StackTrace)
            Throw New EditOtherDocDepositOfficeException()
        Finally
            mcnDB.Dispose()
            mdaDB.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Changing the template's cell before it is assigned gives every grid row the same office
    ''' list; the row keeps OfficeCD as its value and shows NM.
    ''' </summary>
    Private Sub Set_ComboBoxCell(tmp As mrowEditOtherDocDepositOffice)
        Dim cmbOffice = CType(tmp.Row.Cells("cmbOffice"), ComboBoxCell)

        cmbOffice.DataSource = mdtOfficeMst
        cmbOffice.ValueMember = "OfficeCD"
        cmbOffice.DisplayMember = "NM"
    End Sub

    Private Sub frmEditOtherDocDepositOffice_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Enter is turned into Tab, so it moves focus to the next control instead of
                ' acting on the grid.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - frmEditOtherDocDepositOffice_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub dgvDepositOffice_UserDeletingRow(sender As Object, e As RowCancelEventArgs) Handles dgvDepositOffice.UserDeletingRow
        Try
            Dim gc = CType(sender, GcMultiRow)
            ' Confirmation is asked only when rows are selected; answering no cancels the delete.
            ' Deleting only changes the grid, and the table changes on save.
            If gc.SelectedRows.Count > 0 Then
                If Not gMsgbox(enmMsgbox.msgQuestion, gstrDelete, "") Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - dgvDepositOffice_UserDeletingRow", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
    Private Sub dgvDepositOffice_DataError(sender As Object, e As DataErrorEventArgs) Handles dgvDepositOffice.DataError
        ' Shows the message of any binding error the grid reports, such as a value it cannot
        ' accept.
        If e.Exception Is Nothing = False Then gMsgbox(enmMsgbox.msgStop, e.Exception.Message)
    End Sub

    Private Sub Set_TemplateControl()
        Try
            Dim tmp As New mrowEditOtherDocDepositOffice
            ' The combo binding is set on the new template before it is handed to the grid.
            Call Set_ComboBoxCell(tmp)
            dgvDepositOffice.Template = tmp
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - Set_TemplateControl", ex.StackTrace)
            Throw New EditOtherDocDepositOfficeException()
        End Try
    End Sub
    Private Sub dgvDepositOffice_DefaultValuesNeeded(sender As Object, e As RowEventArgs) Handles dgvDepositOffice.DefaultValuesNeeded
        Try
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - dgvDepositOffice_DefaultValuesNeeded", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub
    ''' <summary>
    ''' Escape only throws away an edit that is in progress and has changed the cell; in every other
    ''' case the key does nothing.
    ''' </summary>
    Private Class CustomCancelAction
        Implements IAction

        Public Function CanExecute(target As GcMultiRow) As Boolean Implements IAction.CanExecute
            Return True
        End Function
        Public ReadOnly Property DisplayName As String Implements IAction.DisplayName
            Get
                Return ToString()
            End Get
        End Property
        Public Sub Execute(target As GcMultiRow) Implements IAction.Execute
            If target.IsCurrentCellInEditMode Then
                If target.IsCurrentCellDirty = True Then
                    EditingActions.CancelEdit.Execute(target)
                    Return
                End If
            End If
        End Sub
    End Class
    Private Sub cmdSaveClose_Click(sender As Object, e As EventArgs) Handles cmdSaveClose.Click
        Try
            ' UpDateSQL holds the INSERT statement and InsertSQL holds the UPDATE statement.
            Dim UpDateSQL = "INSERT INTO TB_SecurityOffice (ID,DocID,OfficeCD,OfficeNM,Address) VALUES (@ID,@DocID,@OfficeCD,@OfficeNM,@Address)"
            Dim InsertSQL = "UPDATE TB_SecurityOffice SET DocID=@DocID,OfficeCD=@OfficeCD,OfficeNM=@OfficeNM,Address=@Address WHERE ID=@ID"
            Dim DeleteSQL = "DELETE FROM TB_SecurityOffice WHERE ID = @ID"
            Dim DeleteSQLAll = "DELETE FROM TB_SecurityOffice WHERE DocID = @DocID"
            Dim mcnDB As New clsDatabase

            ' The code treats the grid's last row as the empty new-row line, so a count of 1 means
            ' the user left no offices; every stored row of the document is then removed.
            If dgvDepositOffice.Rows.Count = 1 And cntmds.Tables(0).Rows.Count > 0 Then
                For i As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    Dim mprmDB As New List(Of SqlParameter)

                    mprmDB.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                    mcnDB.ExecuteScalar(DeleteSQLAll, mprmDB)
                Next
            ElseIf cntmds.Tables(0).Rows.Count = 0 And dgvDepositOffice.Rows.Count > 1 Then
                ' Stopping at Count - 2 leaves out the new-row line. Rows without an office are
                ' skipped and never saved.
                For j As Integer = 0 To dgvDepositOffice.Rows.Count - 2
                    If IsDBNull(dgvDepositOffice.Rows(j).Cells("cmbOffice").Value) Then
                        Continue For
                    End If
                    If IsDBNull(dgvDepositOffice.Rows(j).Cells("txtID").Value) Then
                        ' A row added in the grid has no ID yet; the next ID is written back to
                        ' the cell before the insert, so the following call sees this row in
                        ' MAX(ID).
                        dgvDepositOffice.Rows(j).Cells("txtID").Value = GetSecurityOfficeID()
                    End If
                    Dim mprmDB As New List(Of SqlParameter)
                    mprmDB.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("txtID").Value
                    mprmDB.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                    mprmDB.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("cmbOffice").Value
                    mprmDB.AddSqlParameter(New SqlParameter("@OfficeNM", SqlDbType.NVarChar)).Value = dgvDepositOffice.Rows(j).Cells("txtOfficeNM").Value
                    mprmDB.AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = DBNull.Value

                    mcnDB.ExecuteScalar(UpDateSQL, mprmDB)
                Next
            Else
                ' Mixed case: each row is updated or inserted, then stored rows no longer in the
                ' grid are deleted.
                For j As Integer = 0 To dgvDepositOffice.Rows.Count - 2
                    If IsDBNull(dgvDepositOffice.Rows(j).Cells("cmbOffice").Value) Then
                        Continue For
                    End If
                    If IsDBNull(dgvDepositOffice.Rows(j).Cells("txtID").Value()) Then
                        dgvDepositOffice.Rows(j).Cells("txtID").Value = GetSecurityOfficeID()
                    End If
                    ' An ID found in the snapshot means the row already exists in the table and is
                    ' updated; a fresh ID from GetSecurityOfficeID is larger than any stored ID,
                    ' so it always leads to the insert.
                    If cntmds.Tables(0).Select("ID = '" & dgvDepositOffice.Rows(j).Cells("txtID").Value & "'").Length > 0 Then
                        Dim mprmDB As New List(Of SqlParameter)
                        mprmDB.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("txtID").Value
                        mprmDB.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                        mprmDB.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("cmbOffice").Value
                        mprmDB.AddSqlParameter(New SqlParameter("@OfficeNM", SqlDbType.NVarChar)).Value = dgvDepositOffice.Rows(j).Cells("txtOfficeNM").Value
                        mprmDB.AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = DBNull.Value

                        mcnDB.ExecuteScalar(InsertSQL, mprmDB)
                    Else
                        Dim mprmDB As New List(Of SqlParameter)

                        mprmDB.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("txtID").Value
                        mprmDB.AddSqlParameter(New SqlParameter("@DocID", SqlDbType.Int)).Value = mlngSelectID
                        mprmDB.AddSqlParameter(New SqlParameter("@OfficeCD", SqlDbType.Int)).Value = dgvDepositOffice.Rows(j).Cells("cmbOffice").Value
                        ' New rows take the plain office name of the office chosen, without the address
                        ' that the combo shows.
                        mprmDB.AddSqlParameter(New SqlParameter("@OfficeNM", SqlDbType.NVarChar)).Value = mdtOfficeMst.Select("OfficeCD = " & dgvDepositOffice.Rows(j).Cells("cmbOffice").Value)(0)("OfficeNM")
                        mprmDB.AddSqlParameter(New SqlParameter("@Address", SqlDbType.NVarChar)).Value = DBNull.Value

                        mcnDB.ExecuteScalar(UpDateSQL, mprmDB)
                    End If
                Next
                ' For each stored row, the grid is scanned for the same ID; only when the scan
                ' reaches the last data row without a match is the row deleted. Example: stored
                ' IDs 5 and 7, grid rows with IDs 5 and 9 plus the new-row line (Count 3), so ID 7
                ' reaches j = 1 unmatched and is deleted.
                For q As Integer = 0 To cntmds.Tables(0).Rows.Count - 1
                    For j As Integer = 0 To dgvDepositOffice.Rows.Count - 2
                        If Not IsDBNull(dgvDepositOffice.Rows(j).Cells("txtID").Value) AndAlso cntmds.Tables(0).Rows(q).Item("ID") = dgvDepositOffice.Rows(j).Cells("txtID").Value Then
                            Exit For
                        Else
                            If j = dgvDepositOffice.Rows.Count - 2 Then
                                Dim mprmDB As New List(Of SqlParameter)
                                mprmDB.AddSqlParameter(New SqlParameter("@ID", SqlDbType.Int)).Value = cntmds.Tables(0).Rows(q).Item("ID")
                                mcnDB.ExecuteScalar(DeleteSQL, mprmDB)
                            End If
                        End If
                    Next

                Next
            End If
            ' The form closes only when every statement succeeded; on an error the message is
            ' shown and the form stays open.
            Me.Close()
        Catch ex As System.Data.DBConcurrencyException
            gErrMsg("frmEditOtherDocDepositOffice - cmdSaveClose_Click", (gstrDBConcurrencyException & vbCrLf & ex.StackTrace))
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - cmdSaveClose_Click", (ex.StackTrace))
        End Try
    End Sub
    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Try
            If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
                Me.Close()
            End If
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - cmdCancel_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Function GetSecurityOfficeID() As Long
        Dim mcmdDB As New OleDb.OleDbCommand
        Dim mcnDB As New OleDb.OleDbConnection
        Try
            mcnDB.ConnectionString = gstrCon
            mcmdDB.Connection = mcnDB
            ' Gives one more than the highest ID in the whole table, or 1 when the table is empty.
            mcmdDB.CommandText = "SELECT ISNULL(MAX(ID),0)+1 FROM TB_SecurityOffice"
            mclsDB.dbConnect(mcnDB)
            GetSecurityOfficeID = mcmdDB.ExecuteScalar
        Catch ex As Exception
            gErrMsg("frmEditOtherDocDepositOffice - GetMediationInfoID", ex.StackTrace)
            GetSecurityOfficeID = 0
            ' Raised after the error is reported, so the save handler's general catch stops the
            ' save before the row is written.
            Throw New EditOtherDocDepositOfficeException()
        Finally
            mclsDB.dbClose(mcnDB)
            mcnDB.Dispose()
            mcmdDB.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Marks a failure that the helper has already shown to the user, so the catch blocks that
    ''' receive it only close the form.
    ''' </summary>
    Private Class EditOtherDocDepositOfficeException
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

End Class
