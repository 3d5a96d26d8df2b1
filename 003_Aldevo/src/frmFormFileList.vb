''' <summary>
''' Lists the documents in TB_Doc that have a non-empty Form column, lets the user narrow that list
''' by procedure group or by a single document, and prints the selected document. Load fills the
''' shared DataSet mds and its view mdv first, binds the grid to mdv, and then fills both combo
''' boxes. Searching and showing all only change mdv.RowFilter, so the database is not queried again
''' after load. Printing looks the selected grid row back up in mds by ID, hands it to
''' clsPrintDocment and shows the result in frmPrintViewer. The loading helpers report their own
''' errors and then throw FormFileListException, which makes Load close the form.
''' </summary>
Public Class frmFormFileList

    Private mclsCP As New clsCommonProc
    Private mds As New DataSet
    Private mdv As DataView
    ''' <summary>
    ''' Stays True until Load has finished everything, and Set_AllData uses it to pick errStop over
    ''' errResumeNext when reporting an error.
    ''' </summary>
    Private mblnLoad As Boolean = True
    ''' <summary>
    ''' Keeps only rows whose Form column is non-empty; Set_AllData appends mstrOrderby to this
    ''' text.
    ''' </summary>
    Private mstrSQL As String = "SELECT * FROM TB_Doc WHERE Form !=''"
    Private mstrOrderby As String = " ORDER BY GroupID, Sort, ID"

    ''' <summary>
    ''' Used only as a signal: a helper that has already shown its error throws this, so the first
    ''' Catch in Load closes the form without a second message.
    ''' </summary>
    Private Class FormFileListException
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

#Region "イベント"

    Private Sub frmFormFileList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Try
            ' Has to run before the grid is bound, because mdv is only assigned inside Set_AllData
            ' and is Nothing until then.
            Call Set_AllData()

            ' Only the columns defined on the grid are shown; cmdPrint_Click reads the cells "ID"
            ' and "DocName", so those columns must exist.
            dgvList.AutoGenerateColumns = False
            dgvList.DataSource = mdv

            If (dgvList.RowCount > 0) Then
                dgvList.Rows(0).Selected = True
            End If

            Call Set_ComboBox_Procedure()
            Call Set_ComboBox_PrtDocList()

            ' 印刷書類区分
            cmbPrefCD.Enabled = radPrefCD.Checked
            ' Applies the rule from rad_CheckedChanged to the radio states the form starts with.
            cmbDocList.Enabled = radDocList.Checked

            ' Cleared only after every load step has succeeded.
            mblnLoad = False

        Catch ex As FormFileListException
            Me.Close()
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try

    End Sub

    Private Sub frmFormFileList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            'エンターキーで次のコントロールにフォーカス移動
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

#Region " 手続・検索区分ラジオボタン押下 "
    ''' <summary>
    ''' Shared by both radio buttons; each combo box is enabled only while its own radio button is
    ''' checked.
    ''' </summary>
    Private Sub rad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radPrefCD.CheckedChanged, radDocList.CheckedChanged

        Try
            cmbPrefCD.Enabled = radPrefCD.Checked
            cmbDocList.Enabled = radDocList.Checked

        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
#End Region

#Region " 全て表示ボタン押下 "
    Private Sub cmdAllDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAllDisp.Click
        Try
            ' An empty filter shows every row loaded at start again, without a new query.
            mdv.RowFilter = String.Empty

        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try

    End Sub
#End Region

#Region " 検索ボタン押下 "
    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click

        Try
            Dim strFilter As String = String.Empty

            If radPrefCD.Checked Then
                ' The filter text comes from the combo's SelectedValue. For example, a procedure
                ' whose GroupID is 3 gives "GroupID = 3". If neither radio is checked the filter
                ' stays empty and all rows show. If SelectedValue is Nothing, ToString throws, and
                ' the Catch below reports it.
                strFilter = "GroupID = " & cmbPrefCD.SelectedValue.ToString
            ElseIf radDocList.Checked Then
                strFilter = "ID = " & cmbDocList.SelectedValue.ToString
            End If

            mdv.RowFilter = strFilter

        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " 印刷ボタン押下 "
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Try
            If dgvList.Rows.Count > 0 Then
                ' The grid may show a filtered subset, but mds holds every loaded row. The row is
                ' found by the ID of the first selected grid row, and the first match is taken.
                Dim dr As DataRow = mds.Tables(0).Select("ID = " & dgvList.SelectedRows(0).Cells("ID").Value)(0)
                Dim prtXls As New clsPrintDocment
                Dim blnRtn As Boolean = False
                Dim rd As AdvanceSoftware.VBReport8.Document = Nothing
                ' rd is checked after the call, and the viewer opens only when the call returns
                ' True and rd is set.
                blnRtn = prtXls.PrintXls_Frame(rd, dr)
                If blnRtn And Not rd Is Nothing Then
                    With New frmPrintViewer
                        ' Spaces in the document name become underscores in the save name given to
                        ' the viewer.
                        .SaveFileNMInfo = CStr(dgvList.SelectedRows(0).Cells("DocName").Value).Replace(" ", "_")
                        .ReportDocument = rd
                        .ShowDialog()
                        .Dispose()
                    End With
                Else
                    Call gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
                End If
            End If
        Catch ex As Exception
            Call mdlMassage.gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
#End Region

#Region " 戻るボタン押下 "
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Call Me.Close()
    End Sub
#End Region

#End Region

#Region "プライベートメソッド"

    ''' <summary>
    ''' 書類一覧情報データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_AllData()
        Dim objConnection As New OleDb.OleDbConnection
        Dim objDataAdapter As New OleDb.OleDbDataAdapter

        Try
            objConnection.ConnectionString = gstrCon

            objDataAdapter.SelectCommand = New OleDb.OleDbCommand(mstrSQL & mstrOrderby, objConnection)
            ' Clearing first keeps a repeated call from adding rows to those already loaded.
            mds.Clear()
            objDataAdapter.Fill(mds)

            mdv = mds.Tables(0).DefaultView

        Catch ex As Exception
            ' Reports with errStop during load and with errResumeNext after it.
            Call gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, IIf(mblnLoad, enmErrMsg.errStop, enmErrMsg.errResumeNext))
            Throw New FormFileListException
        Finally
            ' Runs on success and on failure. Fill opens and closes the connection itself when it
            ' is closed.
            objConnection.Dispose()
            objDataAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 手続補助情報データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_ComboBox_Procedure()
        Dim objConnection As New OleDb.OleDbConnection
        Dim objDataAdapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As DataTable

        Try
            objConnection.ConnectionString = gstrCon

            ' Only visible procedures are listed, in SortNo order. Their GroupID becomes the
            ' value, so a search filters the grid by group.
            objDataAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT ID, GroupID, ProcedureNM FROM TB_Procedure WHERE Visible = 1 ORDER BY SortNo", objConnection)
            objDataAdapter.Fill(ds)

            dt = ds.Tables(0)

            cmbPrefCD.DataSource = dt
            cmbPrefCD.ValueMember = "GroupID"
            cmbPrefCD.DisplayMember = "ProcedureNM"

        Catch ex As Exception
            Call gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errStop)
            Throw New FormFileListException
        Finally
            objConnection.Dispose()
            objDataAdapter.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' 出力書類情報データセット
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Set_ComboBox_PrtDocList()
        Dim objConnection As New OleDb.OleDbConnection
        Dim objDataAdapter As New OleDb.OleDbDataAdapter
        Dim ds As New DataSet
        Dim dt As DataTable

        Try
            objConnection.ConnectionString = gstrCon

            ' Invisible is compared with the text 'False'. This query does not require a non-empty
            ' Form, so choosing a document that has none gives an empty grid after a search.
            objDataAdapter.SelectCommand = New OleDb.OleDbCommand("SELECT ID, GroupID, DocName FROM TB_Doc WHERE Invisible = 'False' ORDER BY Sort", objConnection)
            objDataAdapter.Fill(ds)

            dt = ds.Tables(0)

            cmbDocList.DataSource = dt
            ' ID is the value, so a search narrows the grid to this one document.
            cmbDocList.ValueMember = "ID"
            cmbDocList.DisplayMember = "DocName"

        Catch ex As Exception
            Call gErrMsg("frmFormFileList - " & System.Reflection.MethodInfo.GetCurrentMethod.Name, ex.StackTrace, enmErrMsg.errStop)
            Throw New FormFileListException
        Finally
            objConnection.Dispose()
            objDataAdapter.Dispose()
        End Try
    End Sub

#End Region

End Class
