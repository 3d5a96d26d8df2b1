''' <summary>
''' 略歴書を印刷する職員の選択画面
''' </summary>
''' <remarks></remarks>
Public Class frmPrintResume
    Private Class PrintResumeException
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
    Dim mclsCP As New clsCommonProc
    Dim mclsDB As New clsDatabase
    Dim mds As New DataSet
    Dim mstrStaffResumeSQL As String = "SELECT NM,StaffCD,Birthday From TB_StaffMst AS StaffTable WHERE BelongCompanyCD = " & gCompanyInfo.lngCompanyCD & " AND EXISTS ( SELECT * FROM TB_History WHERE TB_History.StaffCD=StaffTable.StaffCD )"
    Dim mstrCpmpanyInfoOrderby As String = " ORDER BY TB_StaffMst."
    Dim mblnLoad As Boolean = True
    Dim mstrCorporateNM As String = String.Empty
    Dim mdsPrintList As DataTable
    Public Property PrintList() As DataTable
        Get
            Return mdsPrintList
        End Get
        Set(ByVal value As DataTable)
            mdsPrintList = value
        End Set
    End Property
    Dim blnCancel As Boolean
    Public Property IsCancel() As Boolean
        Get
            Return blnCancel
        End Get
        Set(ByVal value As Boolean)
            blnCancel = value
        End Set
    End Property
    Dim blnCurrent As Boolean
    Public Property Current() As Boolean
        Get
            Return blnCurrent
        End Get
        Set(ByVal value As Boolean)
            blnCurrent = value
        End Set
    End Property
    Dim mlngPrintStaffID As Integer
    Public WriteOnly Property PrintStaffID() As Integer
        Set(ByVal value As Integer)
            mlngPrintStaffID = value
        End Set
    End Property
    ''' <summary>
    ''' Load runs after the caller has set PrintStaffID, so that property must be assigned before
    ''' the form is shown. The grid binds to the first table filled by Set_AllData, which must
    ''' therefore succeed before any grid setup.
    ''' </summary>
    Private Sub frmPrintResume_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Call Set_AllData()
            Me.KeyPreview = True
            'データグリッドビューの初期設定
            'プロパティをプログラムで使用するため
            dgvStaff.AutoGenerateColumns = False
            'データソースをデータテーブルに
            dgvStaff.DataSource = mds.Tables(0)
            For Each Column As DataGridViewColumn In dgvStaff.Columns
                'ソートを禁止
                Column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            ' Zero is the field's default and means no staff member was requested, so every row is
            ' checked. For example, with PrintStaffID = 15, only the row whose ID cell equals 15
            ' starts checked and all others stay unchecked.
            If mlngPrintStaffID <> 0 Then
                For Ctr As Integer = 0 To dgvStaff.Rows.Count - 1
                    If dgvStaff.Rows(Ctr).Cells("ID").Value = mlngPrintStaffID Then
                        dgvStaff.Rows(Ctr).Cells("chkPrint").Value = True
                    End If
                Next
            Else
                For Ctr As Integer = 0 To dgvStaff.Rows.Count - 1
                    dgvStaff.Rows(Ctr).Cells("chkPrint").Value = True
                Next
            End If
            mblnLoad = False
        Catch ex As PrintResumeException
            Me.Close()
        Catch ex As Exception
            Call gErrMsg("frmPrintResume - frmCity_Load", ex.StackTrace)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Fills mds with the staff rows of the current company that have at least one TB_History row.
    ''' It is called at load and again after the staff list dialog closes.
    ''' </summary>
    Private Sub Set_AllData()
        Dim cn As New OleDb.OleDbConnection
        Dim da As New OleDb.OleDbDataAdapter
        Try
            ' Clearing the existing rows first lets a second Fill reuse the same table without
            ' duplicating rows, so the grid's DataSource stays valid on refresh.
            mds.Clear()
            cn.ConnectionString = gstrCon
            da.SelectCommand = New OleDb.OleDbCommand(mstrStaffResumeSQL, cn)
            da.Fill(mds)

            ' An empty result only shows a notice and does not throw, so the form still opens with
            ' an empty grid.
            If mds.Tables(0).Rows.Count <= 0 Then
                MsgBox("略歴書を登録している職員データがありません。" & vbCrLf & "職員一覧より登録してください。", MsgBoxStyle.Question, "確認")
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintResume - Set_AllData", ex.StackTrace)
            ' Callers catch this type to tell an already-reported data failure apart from other
            ' exceptions.
            Throw New PrintResumeException
        Finally
            cn.Dispose()
            da.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Collects the checked grid rows into a new two-column table and hands it back to the caller
    ''' through PrintList. The form closes only when at least one row was checked.
    ''' </summary>
    Private Sub Set_PrintData()
        Const cstrID As String = "ID"
        Const cstrNM As String = "NM"

        Try
            Dim PrintTable As DataTable = New DataTable("table")
            Dim PrintRow As DataRow = Nothing
            Dim blnBack As Boolean = False
            Dim blnOther As Boolean = False
            ' Columns.Add with only a name creates String columns, so the caller receives ID as
            ' text.
            PrintTable.Columns.Add(cstrID)
            PrintTable.Columns.Add(cstrNM)

            For Ctr As Integer = 0 To dgvStaff.Rows.Count - 1
                ' An unset check cell holds Nothing, and CBool turns that into False, so rows
                ' never touched count as unchecked.
                If CBool(dgvStaff.Rows(Ctr).Cells("chkPrint").Value) Then
                    PrintRow = PrintTable.NewRow
                    PrintRow(cstrID) = dgvStaff.Rows(Ctr).Cells(cstrID).Value
                    PrintRow(cstrNM) = dgvStaff.Rows(Ctr).Cells(cstrNM).Value
                    PrintTable.Rows.Add(PrintRow)
                    blnBack = True
                End If
            Next
            ' This sets blnCurrent from the box before the empty-selection check, so Current
            ' follows the box state at the last print.
            blnCurrent = chkCurrent.Checked
            If Not blnBack Then
                MsgBox("印刷対象が選択されていません。", MsgBoxStyle.Question, "確認")
                Exit Sub
            Else
                ' IsCancel is left unchanged on this path, so a caller can read PrintList after a
                ' successful print and IsCancel after the close button.
                mdsPrintList = PrintTable
                Me.Close()
            End If
        Catch ex As Exception
            Call gErrMsg("frmPrintResume - Set_AllData", ex.StackTrace)
            Throw New PrintResumeException
        End Try
    End Sub

    Private Sub frmPrintResume_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyPreview is enabled at load, so Enter pressed in any control is turned into Tab
            ' and moves focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As PrintResumeException
            Call gErrMsg("frmPrintResume - frmPrintResume_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            Call Set_PrintData()
        Catch ex As PrintResumeException
            ' Set_PrintData has already reported the failure through gErrMsg.
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        ' Only a confirmed close sets IsCancel. The print path closes the form without touching
        ' it.
        If gMsgbox(enmMsgbox.msgQuestion, gstrCancelClose, gstrCancelCloseTitle) Then
            Me.IsCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub DdgvCity_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles dgvStaff.DataError
        If Not e.Exception Is Nothing Then
            ' The message text is shown with the StaffCD column reference replaced by the Japanese
            ' label for staff code.
            gMsgbox(enmMsgbox.msgStop, Replace(e.Exception.Message, "列 'StaffCD'", "職員コード"))
        End If
    End Sub

    ''' <summary>
    ''' Opens the staff list dialog for the current company, then reloads the grid so that staff
    ''' members given a TB_History row in the dialog appear.
    ''' </summary>
    Private Sub cmdStaffMst_Click(sender As Object, e As EventArgs) Handles cmdStaffMst.Click
        Try
            Dim frmNew As New frmAddStaffList
            frmNew.FormInfo = clsCommon.enmForm._OfficeMst
            frmNew.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            frmNew.ShowDialog()
            frmNew.Dispose()
            Call Set_AllData()
        Catch ex As PrintResumeException
            Call gErrMsg("frmPrintResume - cmdStaffMst_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub


    Private Sub btnAllPrint_Click(sender As Object, e As EventArgs) Handles btnAllPrint.Click
        Try
            For Ctr As Integer = 0 To dgvStaff.Rows.Count - 1
                dgvStaff.Rows(Ctr).Cells("chkPrint").Value = True
            Next
        Catch ex As PrintResumeException
            Call gErrMsg("frmPrintResume - btnAllPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub


    Private Sub btnNoPrint_Click(sender As Object, e As EventArgs) Handles btnNoPrint.Click
        Try
            For Ctr As Integer = 0 To dgvStaff.Rows.Count - 1
                dgvStaff.Rows(Ctr).Cells("chkPrint").Value = False
            Next
        Catch ex As PrintResumeException
            Call gErrMsg("frmPrintResume - btnNoPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub dgvCity_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvStaff.CellClick
        Const cstrName As String = "CityName"
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Dim array() As String = {cstrName}

            ' A header click reports index -1, so it leaves the IME setting unchanged.
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then
                ' Hiragana input is enabled only for a column named CityName. Every other cell
                ' turns the IME off.
                If array.Contains(dgv.Columns(e.ColumnIndex).Name) Then
                    dgv.ImeMode = ImeMode.Hiragana
                Else
                    dgv.ImeMode = ImeMode.Off
                End If

            End If
        Catch ex As PrintResumeException
            Call gErrMsg("frmPrintResume - dgvCity_CellClick", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub chkCurrent_CheckedChanged(sender As Object, e As EventArgs) Handles chkCurrent.CheckedChanged
        If chkCurrent.Checked = True Then
            ' Assigning the value the box already has does not raise CheckedChanged again, so this
            ' handler does not recurse.
            chkCurrent.Checked = True
        Else
            chkCurrent.Checked = False
        End If
    End Sub

    Private Sub frmPrintResume_Click(sender As Object, e As EventArgs) Handles Me.Click

    End Sub
End Class
