''' <summary>
''' Shows the current company's offices as a grid of checkboxes and returns the ticked ones through
''' PrintList as a two-column ID/NM table. Load calls Set_AllData to fill mds from the office
''' master, binds its first table to dgvOffice and ticks every row. The print button calls
''' Set_PrintData, which copies the ticked rows out and closes the form, while the close button sets
''' IsCancel only after the user confirms. The office master button opens the editor modally and
''' then reruns Set_AllData. A failed load reports the error and throws the private exception type,
''' which Load catches to close the form.
''' </summary>
Public Class frmPrintOfficeTitle
    '----------------------------------------------------------------------------
    ' 全体で使う変数
    '----------------------------------------------------------------------------
    ' クラス
    Private mclsCP As New clsCommonProc
    Private mclsDB As New clsDatabase
    ' データセット
    Dim mds As DataSet = New DataSet            ' メインテーブル
    '印刷目的
    Private mstrOfficeTitleSQL As String = "SELECT OfficeNM,OfficeCD From TB_OfficeMst WHERE BelongCompanyCD = " & gCompanyInfo.lngCompanyCD & " Order By seq"
    '事務所
    Private mstrCpmpanyInfoOrderby As String = " ORDER BY TB_OfficeMst."
    ' スタート
    Private mblnLoad As Boolean = True
    ' 宛名
    Private mstrCorporateNM As String = String.Empty

    '内部変数
    Public Property PrintList() As DataTable
        Get
            Return mdsPrintList
        End Get
        Set(ByVal value As DataTable)
            mdsPrintList = value
        End Set
    End Property
    ''' <summary>
    ''' Stays as set by the caller, or Nothing, unless Set_PrintData finds at least one ticked row.
    ''' </summary>
    Private mdsPrintList As DataTable
    Public Property IsCancel() As Boolean
        Get
            Return blnCancel
        End Get
        Set(ByVal value As Boolean)
            blnCancel = value
        End Set
    End Property
    ''' <summary>
    ''' Only the confirmed close button sets this to True, so closing after printing leaves it
    ''' False.
    ''' </summary>
    Private blnCancel As Boolean
    Public Property FormTitle() As String
        Get
            Return strFormTitle
        End Get
        Set(ByVal value As String)
            strFormTitle = value
        End Set
    End Property
    Private strFormTitle As String

    ''' <summary>
    ''' Set_AllData and Set_PrintData throw this only after gErrMsg has already been called, so
    ''' catchers can tell a reported failure from other errors.
    ''' </summary>
    Private Class PrintOfficeTitleException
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
    ''' 画面ロード処理関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub frmPrintOfficeTitle_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try
            'すべてのデータセット
            Call Set_AllData()

            'キーイベント
            Me.KeyPreview = True

            'タイトル
            Me.Text = strFormTitle

            '自動的にカラム作成falseの設定
            Me.dgvOffice.AutoGenerateColumns = False

            'データソース設定
            Me.dgvOffice.DataSource = mds.Tables(0)


            'ソートさせない
            For Each column As DataGridViewColumn In dgvOffice.Columns
                ' Set_PrintData walks the grid in display order, so turning sorting off keeps
                ' PrintList in the seq order from the query.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            '様式のチェックすべてONにする
            For intRow = 0 To dgvOffice.Rows.Count - 1 Step 1
                ' Every office starts out selected for printing.
                dgvOffice.Rows(intRow).Cells("chkPrint").Value = True
            Next

            mblnLoad = False

        Catch ex As PrintOfficeTitleException
            ' Set_AllData has already shown the error, so the form only closes here.
            Close()

        Catch ex As Exception
            ' Any other failure during setup is reported and the form closes.
            Call gErrMsg("frmPrintOfficeTitle - frmCity_Load", ex.StackTrace, enmErrMsg.errStop)
            Close()

        End Try
    End Sub

    ''' <summary>
    ''' すべてのデータの読み込み
    ''' </summary>
    ''' <remarks>フォームの初期設定時に使用する、全てのデータを読み込む</remarks>
    Private Sub Set_AllData()
        Dim conDB As New OleDb.OleDbConnection
        Dim adpDA As New OleDb.OleDbDataAdapter

        Try
            ' Clear empties the rows but keeps the tables, so a refill after the office master
            ' editor reuses Tables(0), which the grid is already bound to.
            mds.Clear()

            ' 各データセット
            ' データセット
            conDB.ConnectionString = gstrCon

            '印刷様式
            adpDA.SelectCommand = New OleDb.OleDbCommand(mstrOfficeTitleSQL, conDB)
            ' The connection is closed at this point, so Fill opens it for the query and closes it
            ' again.
            adpDA.Fill(mds)

            ' An empty result only shows a warning, and the form still opens with an empty grid.
            If mds.Tables(0).Rows.Count <= 0 Then
                MsgBox("事務所データがありません。" & vbCrLf & "事務所一覧より登録してください。", MsgBoxStyle.Question, "確認")
            End If

        Catch ex As Exception
            Call gErrMsg("frmPrintOfficeTitle - Set_AllData", ex.StackTrace, enmErrMsg.errStop)
            ' Any failure, including a bad connection string, becomes PrintOfficeTitleException
            ' for the calling handler.
            Throw New PrintOfficeTitleException

        Finally
            ' Runs on success and on failure, so the connection and adapter are always released.
            conDB.Dispose()
            adpDA.Dispose()
        End Try
    End Sub
    Private Sub Set_PrintData()
        Try
            '印刷対象のテーブルを作り戻す
            Dim dtPrintTmp As DataTable = New DataTable("table")

            Dim dr As DataRow = Nothing
            Dim blnCheck As Boolean = False

            ' Columns added by name alone are String columns, so the ID and NM cell values are
            ' stored as text.
            dtPrintTmp.Columns.Add("ID")
            dtPrintTmp.Columns.Add("NM")

            For intRow = 0 To dgvOffice.Rows.Count - 1 Step 1
                ' CBool turns an unset cell value (Nothing) into False, so those rows are skipped.
                If CBool(dgvOffice.Rows(intRow).Cells("chkPrint").Value) = True Then
                    dr = dtPrintTmp.NewRow

                    dr("ID") = dgvOffice.Rows(intRow).Cells("ID").Value
                    dr("NM") = dgvOffice.Rows(intRow).Cells("NM").Value

                    dtPrintTmp.Rows.Add(dr)

                    blnCheck = True
                End If
            Next

            '１件も印刷対象が選ばれていない場合
            If blnCheck = False Then
                MsgBox("印刷対象が選択されていません。", MsgBoxStyle.Question, "確認")
                ' Leaves the form open and PrintList unchanged, so the user can tick rows and
                ' press print again.
                Exit Sub
            Else
                mdsPrintList = dtPrintTmp
            End If

            ' Closes only after a non-empty list has been stored.
            Close()

        Catch ex As Exception
            Call gErrMsg("frmPrintOfficeTitle - Set_AllData", ex.StackTrace, enmErrMsg.errStop)
            Throw New PrintOfficeTitleException

        End Try

    End Sub

    Private Sub frmPrintOfficeTitle_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Try
            ' With KeyPreview on, the form sees Enter before the focused control and turns it into
            ' Tab to move focus to the next control.
            If e.KeyCode = Keys.Enter Then
                e.Handled = True
                SendKeys.Send(vbTab)
            End If
        Catch ex As PrintOfficeTitleException
            Call gErrMsg("frmPrintOfficeTitle - frmPrintOfficeTitle_KeyDown", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        Try
            Call Set_PrintData()
        Catch ex As PrintOfficeTitleException
            Call gErrMsg("frmPrintOfficeTitle - cmdPrint_Click", ex.StackTrace, enmErrMsg.errStop)
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Dim objResult As enmMsgbox
        '問い合わせメッセージ
        objResult = enmMsgbox.msgQuestion
        ' IsCancel is set and the form closes only when gMsgbox returns True. Otherwise the dialog
        ' stays open.
        If gMsgbox(objResult, gstrCancelClose, gstrCancelCloseTitle) Then
            IsCancel = True

            Me.Close()
        End If
    End Sub
    Private Sub DdgvCity_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgvOffice.DataError
        ' Replaces the column label in the exception text before showing it.
        If Not e.Exception Is Nothing Then
            ' DB例外の場合
            gMsgbox(enmMsgbox.msgStop, Replace(e.Exception.Message, "列 'StaffCD'", "職員コード"))
        End If
    End Sub

    Private Sub cmdOfficeMst_Click(sender As Object, e As EventArgs) Handles cmdOfficeMst.Click
        Try
            Dim objSubForm As frmAddOfficeList
            objSubForm = New frmAddOfficeList
            objSubForm.FormInfo = clsCommon.enmForm._OfficeMst
            objSubForm.CompanyCDInfo = gCompanyInfo.lngCompanyCD
            ' The editor is modal, so the refresh below runs only after it is closed.
            objSubForm.ShowDialog()
            objSubForm.Dispose()

            '更新を反映させる
            Call Set_AllData()

        Catch ex As PrintOfficeTitleException
            Call gErrMsg("frmPrintOfficeTitle - cmdOfficeMst_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub btnAllPrint_Click(sender As Object, e As EventArgs) Handles btnAllPrint.Click
        Try
            'すべて選択
            For intRow = 0 To dgvOffice.Rows.Count - 1 Step 1
                dgvOffice.Rows(intRow).Cells("chkPrint").Value = True
            Next
        Catch ex As PrintOfficeTitleException
            Call gErrMsg("frmPrintOfficeTitle - btnAllPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub btnNoPrint_Click(sender As Object, e As EventArgs) Handles btnNoPrint.Click
        Try
            'すべての解除
            For intRow = 0 To dgvOffice.Rows.Count - 1 Step 1
                dgvOffice.Rows(intRow).Cells("chkPrint").Value = False
            Next

        Catch ex As PrintOfficeTitleException
            Call gErrMsg("frmPrintOfficeTitle - btnNoPrint_Click", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

    Private Sub dgvCity_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvOffice.CellClick
        Try
            Dim dgv As DataGridView = DirectCast(sender, DataGridView)
            Dim japaneseCols() As String = {"CityName"}

            ' Header clicks have an index of -1 and leave the IME setting alone.
            If e.ColumnIndex > -1 And e.RowIndex > -1 Then
                ' A click in a column listed in japaneseCols switches the grid to Hiragana input,
                ' and a click in any other column turns input conversion off.
                If japaneseCols.Contains(dgv.Columns(e.ColumnIndex).Name) Then
                    '日本語入力に設定
                    dgv.ImeMode = Windows.Forms.ImeMode.Hiragana
                Else
                    '日本語入力をオフ
                    dgv.ImeMode = ImeMode.Off
                End If
            End If

        Catch ex As PrintOfficeTitleException
            Call gErrMsg("frmPrintOfficeTitle - dgvCity_CellClick", ex.StackTrace, enmErrMsg.errResumeNext)
        End Try
    End Sub

End Class
