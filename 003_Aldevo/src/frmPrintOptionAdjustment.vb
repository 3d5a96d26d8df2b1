' Lets the user adjust the left and top print margins of the document forms listed in a grid,
' whose rows are read from TB_Doc. Margins come either from a per-machine registry value named
' after the row's Form (when chkLocal is checked) or from the row's XlsMarginLeft and XlsMarginTop
' columns. Load fills the dataset, binds the grid, selects the row given by SelectID and shows its
' margins. Selection and checkbox changes refresh the text boxes through setTextMargin. Exec
' stores the margins in gPrtOption and then in the registry or the database, and can open a print
' preview.
Imports System.Data.OleDb
Imports Microsoft.Win32

Public Class frmPrintOptionAdjustment

    ''' <summary>
    ''' Signals an error that gErrMsg has already reported. Set_AllData and Exec_Update throw it
    ''' after reporting, so the outer handlers can close or stop without a second message.
    ''' </summary>
    Private Class PrintOptionAdjustmentException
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

#Region "メンバー変数"
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    Private mds As New DataSet
    ''' <summary>
    ''' Stays True until Load finishes. Set_AllData uses it to choose errStop during loading and
    ''' errResumeNext afterwards.
    ''' </summary>
    Private mblnLoad As Boolean = True
    ''' <summary>
    ''' The query, the column bindings, the database update and the save-name setting are prepared
    ''' only when this equals _PrintOption.
    ''' </summary>
    Private mintForm As clsCommon.enmForm
    ''' <summary>
    ''' ID of the row to preselect on load. Values of 0 or less leave the grid's default selection.
    ''' </summary>
    Private mlngSelectID As Long = 0
#End Region

#Region "プロパティ"
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it.
    ''' </summary>
    Public WriteOnly Property FromInfo() As clsCommon.enmForm
        Set(ByVal value As clsCommon.enmForm)
            mintForm = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form is shown. Load only uses it when it is greater than 0.
    ''' </summary>
    Public WriteOnly Property SelectID() As Long
        Set(ByVal value As Long)
            mlngSelectID = value
        End Set
    End Property

#End Region

#Region "フォームデータ処理"
    Private Sub frmPrintOptionAdjustment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Detached so that binding the DataSource and selecting rows do not call setTextMargin
            ' while the grid is half set up. It is attached again at the end of the Try block.
            RemoveHandler dgvFormFileList.SelectionChanged, AddressOf dgvFormFileList_SelectionChanged

            Call Set_AllData()

            If mintForm = clsCommon.enmForm._PrintOption Then
                ' Binds the designer columns to the TB_Doc fields by name. With
                ' AutoGenerateColumns off, only these columns appear.
                dgvFormFileList.Columns("DocName").DataPropertyName = "DocName"
                dgvFormFileList.Columns("Form").DataPropertyName = "Form"
                dgvFormFileList.Columns("ID").DataPropertyName = "ID"
                dgvFormFileList.Columns("GroupID").DataPropertyName = "GroupID"
                dgvFormFileList.Columns("Sort").DataPropertyName = "Sort"
                dgvFormFileList.Columns("XlsMarginLeft").DataPropertyName = "XlsMarginLeft"
                dgvFormFileList.Columns("XlsMarginTop").DataPropertyName = "XlsMarginTop"
            End If

            ' Detached so that restoring the saved checkbox state does not refresh the margins
            ' before the grid has data.
            RemoveHandler chkLocal.CheckedChanged, AddressOf chkLocal_CheckedChanged
            chkLocal.Checked = gPrtOption.blnMarginLocal
            AddHandler chkLocal.CheckedChanged, AddressOf chkLocal_CheckedChanged

            dgvFormFileList.AutoGenerateColumns = False
            dgvFormFileList.DataSource = mds.Tables(0)

            For Each c As DataGridViewColumn In dgvFormFileList.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            If dgvFormFileList.RowCount > 0 Then
                If mlngSelectID > 0 Then
                    ' Called directly because the SelectionChanged handler is still detached at
                    ' this point.
                    Call Set_SelectDataGridView(mlngSelectID)

                    Call setTextMargin()
                End If
            End If

            AddHandler dgvFormFileList.SelectionChanged, AddressOf dgvFormFileList_SelectionChanged

            mblnLoad = False
        Catch ex As PrintOptionAdjustmentException
            ' Set_AllData has already reported the failure, so the form only closes.
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - frmPrintOptionAdjustment_Load", ex.StackTrace, enmErrMsg.errStop, "")
            Me.Close()
        End Try
    End Sub

    Private Sub frmPrintOptionAdjustment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                ' Makes Enter move focus to the next control, as Tab does.
                SendKeys.Send(vbTab)
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - frmPrintOptionAdjustment_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub NumericText_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtTop.Validating, txtLeft.Validating
        ' A True result from Chk_TextFormat is treated as a bad format and keeps focus in the box.
        ' An empty box is allowed and counts as 0 in cmdExec_Click.
        If mclsCP.Chk_TextFormat(sender.Text.ToString, clsCommon.enmFormatType._Numeric) Then
            e.Cancel = True
        Else
            If sender.Text = String.Empty Then Exit Sub

            Dim intWk As Integer

            If Integer.TryParse(sender.Text, intWk) Then
                ' Accepts whole numbers from 0 to 100 inclusive. For example, "150" shows the
                ' range message and keeps focus, while "12.5" fails TryParse and is rejected
                ' without a message.
                If intWk < 0 Or intWk > 100 Then
                    Call gMsgbox(enmMsgbox.msgInfo, "有効範囲は0～100です。", "")
                    e.Cancel = True
                Else
                End If
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub dgvFormFileList_SelectionChanged(sender As Object, e As EventArgs) Handles dgvFormFileList.SelectionChanged
        Call setTextMargin()
    End Sub

    Private Sub chkLocal_CheckedChanged(sender As Object, e As EventArgs) Handles chkLocal.CheckedChanged
        Call setTextMargin()
    End Sub

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExec.Click
        Try
            If dgvFormFileList.SelectedRows.Count > 0 Then
                ' A blank box is stored as 0. For example, Left "" and Top "5" give left 0 and top
                ' 5. CInt depends on Validating having rejected non-numeric text.
                If txtLeft.Text = String.Empty And txtTop.Text = String.Empty Then
                    gPrtOption.intMarginLeft = 0
                    gPrtOption.intMarginTop = 0
                ElseIf txtLeft.Text = String.Empty Then
                    gPrtOption.intMarginLeft = 0
                    gPrtOption.intMarginTop = CInt(txtTop.Text)
                ElseIf txtTop.Text = String.Empty Then
                    gPrtOption.intMarginLeft = CInt(txtLeft.Text)
                    gPrtOption.intMarginTop = 0
                Else
                    gPrtOption.intMarginLeft = CInt(txtLeft.Text)
                    gPrtOption.intMarginTop = CInt(txtTop.Text)
                End If

                If chkLocal.Checked Then
                    ' Stored per machine under gRegKeyBase\PrtAdjust as a value named after the
                    ' row's Form, in the form "left,top", for example "3,7". The database is not
                    ' touched and the grid is not reloaded.
                    Registry.SetValue(gRegKeyBase & "\PrtAdjust\", dgvFormFileList.CurrentRow.Cells("Form").Value, gPrtOption.intMarginLeft & "," & gPrtOption.intMarginTop)
                Else
                    Dim lngID As Long = 0

                    lngID = CLng(dgvFormFileList.CurrentRow.Cells("ID").Value)

                    If mintForm = clsCommon.enmForm._PrintOption Then
                        ' Updates the row by ID, then reloads the whole table and reselects the
                        ' same ID so the boxes show the values now stored.
                        Call Exec_Update(lngID, "TB_Doc", gPrtOption.intMarginLeft, gPrtOption.intMarginTop)
                    End If

                    Call Set_AllData()
                    Call Set_SelectDataGridView(lngID)

                    setTextMargin()
                End If

                If chkPreview.Checked Then
                    Dim lngRowID As Long = CLng(dgvFormFileList.CurrentRow.Cells("ID").Value)
                    ' Finds the DataRow in mds by the current row's ID and passes the first match
                    ' to the preview.
                    Call ExecPrint(mds.Tables(0).Select("ID = " & lngRowID.ToString)(0))
                End If
                Call gMsgbox(enmMsgbox.msgInfo, "位置調整が完了しました。", "")
            Else
                Call gMsgbox(enmMsgbox.msgInfo, "様式が選択されていません。", "")
            End If
        Catch ex As PrintOptionAdjustmentException
            ' The error has already been reported where it occurred.
        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - cmdExec_Click", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Only this button copies the checkbox into the global setting, so the choice carries over
        ' to the next time the form opens.
        gPrtOption.blnMarginLocal = chkLocal.Checked

        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the forms that have a non-empty Form, ordered by GroupID, Sort, Form and ID. Clear
    ''' empties the existing table before Fill, which keeps mds.Tables(0) as the table bound to the
    ''' grid. On failure it reports the error and throws PrintOptionAdjustmentException, which stops
    ''' the caller.
    ''' </summary>
    Private Sub Set_AllData()
        Dim objConn As New OleDbConnection
        Dim oleAdp As New OleDbDataAdapter
        Dim strSelect As String = String.Empty
        Dim strOrder As String = String.Empty

        Try
            objConn.ConnectionString = gstrCon

            If mintForm = clsCommon.enmForm._PrintOption Then
                strSelect = "SELECT * FROM TB_Doc WHERE Form != ''"
                strOrder = " ORDER BY GroupID, Sort,Form, ID"
            End If

            oleAdp.SelectCommand = New OleDbCommand(strSelect & strOrder, objConn)

            mds.Clear()

            oleAdp.Fill(mds)
        Catch ex As Exception
            ' During loading the message is errStop and Load then closes the form. After loading
            ' it is errResumeNext.
            Call gErrMsg("frmPrintOptionAdjustment - Set_AllData", ex.StackTrace, IIf(mblnLoad, enmErrMsg.errStop, enmErrMsg.errResumeNext), "")
            Throw New PrintOptionAdjustmentException
        Finally
            objConn.Dispose()
            oleAdp.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a report from the given row. The viewer opens only when PrintXls_Frame returns True
    ''' and crReportDoc is no longer Nothing; otherwise gstrPrintViewerError is shown.
    ''' </summary>
    Private Sub ExecPrint(ByVal drFromFile As DataRow)
        Try
            Dim objPD As New clsPrintDocment
            Dim blnResult As Boolean = False
            Dim crReportDoc As AdvanceSoftware.VBReport8.Document = Nothing

            blnResult = objPD.PrintXls_Frame(crReportDoc, drFromFile)

            If blnResult And crReportDoc IsNot Nothing Then

                Dim intPrtFrm As New frmPrintViewer

                '自動保存フォルダ指定
                If mintForm = clsCommon.enmForm._PrintOption Then
                    ' Uses the Form name with spaces replaced by underscores as the save name, for
                    ' example "A B" becomes "A_B".
                    intPrtFrm.SaveFileNMInfo = CStr(drFromFile("Form")).Replace(" ", "_")
                End If
                intPrtFrm.ReportDocument = crReportDoc

                ' The viewer is modal, so it is disposed only after the user closes it.
                intPrtFrm.ShowDialog()
                intPrtFrm.Dispose()
            Else
                Call gMsgbox(enmMsgbox.msgInfo, gstrPrintViewerError, "")
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - ExecPrint", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Searches the grid row by row and selects the first row whose ID matches. The current cell
    ''' moves to that row in the same column, which requires CurrentCell to be set already.
    ''' </summary>
    Private Sub Set_SelectDataGridView(ByVal lngID As Long)
        Try
            Dim blnSelectRowfalg As Boolean = False

            For i As Integer = 0 To dgvFormFileList.RowCount - 1

                If dgvFormFileList.Rows(i).Cells("ID").Value = lngID Then
                    dgvFormFileList.Rows(i).Selected = True
                    dgvFormFileList.CurrentCell = dgvFormFileList(dgvFormFileList.CurrentCell.ColumnIndex, i)
                    blnSelectRowfalg = True
                    Exit For
                End If
            Next

            ' If no row matches, for example when the ID was deleted, the first row is selected
            ' instead.
            If dgvFormFileList.RowCount > 0 And blnSelectRowfalg = False Then
                dgvFormFileList.Rows(0).Selected = True
                dgvFormFileList.CurrentCell = dgvFormFileList(dgvFormFileList.CurrentCell.ColumnIndex, 0)
            End If

        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - Set_SelectDataGridView", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub

    ''' <summary>
    ''' Fills txtLeft and txtTop from the registry or from the current row, depending on chkLocal.
    ''' Nothing changes when no row is selected.
    ''' </summary>
    Private Sub setTextMargin()
        Try
            If dgvFormFileList.SelectedRows.Count > 0 Then
                If chkLocal.Checked Then
                    ' A missing registry value defaults to "0,0".
                    Dim strWKMargin As String = Registry.GetValue(gRegKeyBase & "\PrtAdjust\", mclsCP.gvarNullToEmpty(dgvFormFileList.CurrentRow.Cells("Form").Value), "0,0")

                    If strWKMargin <> "" Then
                        Dim arrWKMargin As String() = strWKMargin.Split(","c)

                        ' A 0,0 pair is shown as two blank boxes, matching cmdExec_Click, which
                        ' saves blanks as 0. A pair such as "0,4" is shown as 0 and 4.
                        If CDbl(arrWKMargin(0)) = 0 And CDbl(arrWKMargin(1)) = 0 Then
                            txtLeft.Text = String.Empty
                            txtTop.Text = String.Empty
                        Else
                            txtLeft.Text = arrWKMargin(0)
                            txtTop.Text = arrWKMargin(1)
                        End If
                    End If
                Else
                    ' If either database margin is DBNull, both boxes are cleared.
                    If Not IsDBNull(dgvFormFileList.CurrentRow.Cells("XlsMarginLeft").Value) And Not IsDBNull(dgvFormFileList.CurrentRow.Cells("XlsMarginTOP").Value) Then
                        If dgvFormFileList.CurrentRow.Cells("XlsMarginLeft").Value = 0 And dgvFormFileList.CurrentRow.Cells("XlsMarginTOP").Value = 0 Then
                            txtLeft.Text = String.Empty
                            txtTop.Text = String.Empty
                        Else
                            txtLeft.Text = dgvFormFileList.CurrentRow.Cells("XlsMarginLeft").Value
                            txtTop.Text = dgvFormFileList.CurrentRow.Cells("XlsMarginTOP").Value
                        End If
                    Else
                        txtLeft.Text = String.Empty
                        txtTop.Text = String.Empty
                    End If
                End If
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - setTextMargin", ex.StackTrace, enmErrMsg.errResumeNext, "")
        End Try
    End Sub
    ''' <summary>
    ''' Writes both margins for the row with the given ID in strTableName. OleDb binds "?"
    ''' placeholders by position, so the parameters must be added in the order left, top, ID.
    ''' </summary>
    Private Sub Exec_Update(ByVal objID As Object, ByVal strTableName As String, ByVal intLeftMargin As Integer, ByVal intTopMargin As Integer)
        Dim objCmd As New OleDbCommand
        Dim objConn As New OleDbConnection
        Dim objPrm As OleDbParameter
        Dim strSQL As New System.Text.StringBuilder

        Try
            objConn.ConnectionString = gstrCon
            objCmd.Connection = objConn

            strSQL.Append("UPDATE " & strTableName)
            strSQL.Append(" SET XlsMarginLeft = ?, XlsMarginTop = ?")
            strSQL.Append(" WHERE ID = ?")
            objCmd.CommandText = strSQL.ToString

            objPrm = New OleDbParameter("@XlsMarginLeft", intLeftMargin)
            objCmd.Parameters.Add(objPrm)
            objPrm = New OleDbParameter("@XlsMarginTop", intTopMargin)
            objCmd.Parameters.Add(objPrm)
            objPrm = New OleDbParameter("@ID", objID)
            objCmd.Parameters.Add(objPrm)

            ' The connection is opened through mclsDB and closed in Finally, whether the update
            ' succeeds or fails.
            mclsDB.dbConnect(objConn)

            Dim res As Integer = objCmd.ExecuteNonQuery
        Catch ex As Exception
            Call gErrMsg("frmPrintOptionAdjustment - Exec_Update", ex.StackTrace, enmErrMsg.errResumeNext, "")
            ' Rethrown after reporting, so cmdExec_Click skips the reload, the preview and the
            ' completion message.
            Throw New PrintOptionAdjustmentException
        Finally
            mclsDB.dbClose(objConn)

            objConn.Dispose()
            objCmd.Dispose()
        End Try
    End Sub
#End Region
End Class
